' Holds the description of one chip (clock speed lists, the pins for each peripheral function, pin
' and leg maps, and debug packet layout) and moves it to and from an XML file. LoadProperties
' builds a Chip from a file through XmlSerializer, and Save writes one back. The nested
' SerializableDictionary supplies the XML form for every map property. The read-only accessors
' turn the stored lists and maps into comma-separated text or BindingLists of strings. The shared
' LoadComboBox and LoadListBox helpers then fill form controls from those lists.
Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Linq
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization

''' <summary>
''' XmlSerializer creates the object through the parameterless constructor, so every initializer
''' below runs first. Any element missing from the file therefore keeps its default of "", 0 or an
''' empty collection.
''' </summary>
Public Class Chip
#Region "linkage to picaxe database xml file"
    ''' <summary>
    ''' Scalar settings read straight from the file. An empty string or 0 is what remains when the
    ''' file has no element for that setting.
    ''' </summary>
    Public Property PicaxeName As String = ""
    Public Property ChipLabel As String = ""
    Public Property Compiler As String = ""
    Public Property SupersededBy As String = ""
    Public Property PicMicroDatasheet As String = ""
    Public Property PinSize As Integer = 0
    Public Property DefaultSimulation As String = ""
    Public Property DefaultClockSpeed As Integer = 0
    ''' <summary>
    ''' Starts as an empty list, so both conversion accessors can loop over it even when no speeds
    ''' were loaded. An empty list gives an empty result.
    ''' </summary>
    Public Property InternalClockSpeeds As New BindingList(Of Integer)()
    ''' <summary>
    ''' Builds a new list on every read, so editing the returned list does not change the stored
    ''' integers. For speeds 4 and 8 with suffix "u", the result is "4 u" and "8 u".
    ''' </summary>
    Public ReadOnly Property InternalClockSpeeds_GetAsBindingListOfString(Optional suffix As String = "") As BindingList(Of String)
        Get
            ' _InternalClockSpeeds is the backing field of the auto-property above, so this reads
            ' the same list as InternalClockSpeeds.
            Return ConvertBindingListOfIntegerToBindingListOfString(_InternalClockSpeeds, suffix)
        End Get
    End Property
    Public ReadOnly Property InternalClockSpeeds_GetAsCommaSeparatedString() As String
        Get
            ' For stored speeds 4, 8 and 16, the result is "4, 8, 16". With no speeds, the result
            ' is "".
            Return ConvertBindingListOfIntegerToCommaSeparatedString(_InternalClockSpeeds)
        End Get
    End Property
    ''' <summary>
    ''' Follows the same pattern as the internal list: a stored integer list plus two derived views
    ''' that are rebuilt on each read.
    ''' </summary>
    Public Property ExternalClockSpeeds As New BindingList(Of Integer)()
    Public ReadOnly Property ExternalClockSpeeds_GetAsBindingListOfString(Optional suffix As String = "") As BindingList(Of String)
        Get
            Return ConvertBindingListOfIntegerToBindingListOfString(_ExternalClockSpeeds, suffix)
        End Get
    End Property
    Public ReadOnly Property ExternalClockSpeeds_GetAsCommaSeparatedString() As String
        Get
            Return ConvertBindingListOfIntegerToCommaSeparatedString(_ExternalClockSpeeds)
        End Get
    End Property
    ''' <summary>
    ''' A third integer list with the same paired accessors.
    ''' </summary>
    Public Property Pwmout_ClockSpeeds As New BindingList(Of Integer)()
    Public ReadOnly Property Pwmout_ClockSpeeds_GetAsBindingListOfString(Optional suffix As String = "") As BindingList(Of String)
        Get
            Return ConvertBindingListOfIntegerToBindingListOfString(_Pwmout_ClockSpeeds, suffix)
        End Get
    End Property
    Public ReadOnly Property Pwmout_ClockSpeeds_GetAsCommaSeparatedString() As String
        Get
            Return ConvertBindingListOfIntegerToCommaSeparatedString(_Pwmout_ClockSpeeds)
        End Get
    End Property
    ''' <summary>
    ''' The fourth and last integer list with the same string and comma-separated views.
    ''' </summary>
    Public Property Pwmout_DivValues As New BindingList(Of Integer)()
    Public ReadOnly Property Pwmout_DivValues_GetAsBindingListOfString(Optional suffix As String = "") As BindingList(Of String)
        Get
            Return ConvertBindingListOfIntegerToBindingListOfString(_Pwmout_DivValues, suffix)
        End Get
    End Property
    Public ReadOnly Property Pwmout_DivValues_GetAsCommaSeparatedString() As String
        Get
            Return ConvertBindingListOfIntegerToCommaSeparatedString(_Pwmout_DivValues)
        End Get
    End Property
    Public Property Tune_Cmd_Args As String = ""
    Public Property Tune_Cmd_Text As String = ""
    ''' <summary>
    ''' Maps a string key to an integer, stored in XML through SerializableDictionary's
    ''' Item/Key/Value layout.
    ''' </summary>
    Public Property Tune_Led_Pin_Values As New SerializableDictionary(Of String, Integer)
    ''' <summary>
    ''' Copies the keys into a new BindingList in the dictionary's enumeration order. The copy is a
    ''' snapshot, so adding to it does not add keys to the map.
    ''' </summary>
    Public ReadOnly Property Tune_Led_Pin_Values_GetKeysAsBindingListOfString() As BindingList(Of String)
        Get
            Return ConvertListOfStringToBindingListOfString(Tune_Led_Pin_Values.Keys.ToList)
        End Get
    End Property
    ''' <summary>
    ''' Returns 0 both when the map is Nothing and when the key is absent, so a caller cannot tell a
    ''' stored 0 apart from a missing key.
    ''' </summary>
    Public ReadOnly Property Tune_Led_Pin_Values_GetValueForKeyAsInteger(key As String) As Integer
        Get
            ' Default value
            If Tune_Led_Pin_Values Is Nothing Then
                Return 0
            End If
            ' Test for key
            If Tune_Led_Pin_Values.ContainsKey(key) Then
                Return Tune_Led_Pin_Values(key)
            End If
            ' Default value
            Return 0
        End Get
    End Property
    ''' <summary>
    ''' Each *_Pins list keeps pin names as text, and its accessor joins them with ", ". For
    ''' example, "A" and "B" become "A, B".
    ''' </summary>
    Public Property Adc_Pins As New BindingList(Of String)()
    Public ReadOnly Property Adc_Pins_GetAsCommaSeparatedString() As String
        Get
            Return String.Join(", ", Adc_Pins.ToArray())
        End Get
    End Property
    ''' <summary>
    ''' Single-pin assignments. An empty string is left when the file names no pin for that role.
    ''' </summary>
    Public Property Comp1Plus_Pin As String = ""
    Public Property Comp1Minus_Pin As String = ""
    Public Property Comp1Output_Pin As String = ""
    Public Property Comp2Plus_Pin As String = ""
    Public Property Comp2Minus_Pin As String = ""
    Public Property Comp2Output_Pin As String = ""
    Public Property Dac_Pin As String = ""
    Public Property HI2cScl_Pin As String = ""
    Public Property HI2cSda_Pin As String = ""
    Public Property HPwm_Pins As New BindingList(Of String)()
    Public ReadOnly Property HPwm_Pins_GetAsCommaSeparatedString() As String
        Get
            Return String.Join(", ", HPwm_Pins.ToArray())
        End Get
    End Property
    Public Property HSerIn_Pin As String = ""
    Public Property HSerOut_Pin As String = ""
    Public Property HSpiClock_Pin As String = ""
    Public Property HSpiDataIn_Pin As String = ""
    Public Property HSpiDataOut_Pin As String = ""
    Public Property InfraIn_Pin As String = ""
    Public Property InfraOut_Pin As String = ""
    Public Property Input_Pins As New BindingList(Of String)()
    Public ReadOnly Property Input_Pins_GetAsCommaSeparatedString() As String
        Get
            Return String.Join(", ", Input_Pins.ToArray())
        End Get
    End Property
    Public Property InputAndOutput_Pins As New BindingList(Of String)()
    Public ReadOnly Property InputAndOutput_Pins_GetAsCommaSeparatedString() As String
        Get
            Return String.Join(", ", InputAndOutput_Pins.ToArray())
        End Get
    End Property
    Public Property InputOnly_Pins As New BindingList(Of String)()
    Public ReadOnly Property InputOnly_Pins_GetAsCommaSeparatedString() As String
        Get
            Return String.Join(", ", InputOnly_Pins.ToArray())
        End Get
    End Property
    Public Property KeyboardClock_Pin As String = ""
    Public Property KeyboardData_Pin As String = ""
    Public Property MCLR_Pin As String = ""
    Public Property Output_Pins As New BindingList(Of String)()
    Public ReadOnly Property Output_Pins_GetAsCommaSeparatedString() As String
        Get
            Return String.Join(", ", Output_Pins.ToArray())
        End Get
    End Property
    Public Property OutputOnly_Pins As New BindingList(Of String)()
    Public ReadOnly Property OutputOnly_Pins_GetAsCommaSeparatedString() As String
        Get
            Return String.Join(", ", OutputOnly_Pins.ToArray())
        End Get
    End Property
    Public Property PwmOut_Pins As New BindingList(Of String)()
    Public ReadOnly Property PwmOut_Pins_GetAsCommaSeparatedString() As String
        Get
            Return String.Join(", ", PwmOut_Pins.ToArray())
        End Get
    End Property
    Public Property SerRxd_Pin As String = ""
    Public Property SerTxd_Pin As String = ""
    Public Property SrI_Pin As String = ""
    Public Property SrQ_Pin As String = ""
    Public Property SrNQ_Pin As String = ""
    Public Property SetTimerClock_Pin As String = ""
    Public Property Touch_Pins As New BindingList(Of String)()
    Public ReadOnly Property Touch_Pins_GetAsCommaSeparatedString() As String
        Get
            Return String.Join(", ", Touch_Pins.ToArray())
        End Get
    End Property
    Public Property Tune_Pins As New BindingList(Of String)()
    Public ReadOnly Property Tune_Pins_GetAsCommaSeparatedString() As String
        Get
            Return String.Join(", ", Tune_Pins.ToArray())
        End Get
    End Property
    Public Property VrefPlus_Pin As String = ""
    Public Property VrefMinus_Pin As String = ""
    ''' <summary>
    ''' Joined the same way as the pin lists, giving one display string per call.
    ''' </summary>
    Public Property ChipTextIcon As New BindingList(Of String)()
    Public ReadOnly Property ChipTextIcon_GetAsCommaSeparatedString() As String
        Get
            Return String.Join(", ", ChipTextIcon.ToArray())
        End Get
    End Property
    ''' <summary>
    ''' Maps a pin name to the list of function names that pin can take.
    ''' </summary>
    Public Property PinToFunctionMap As New SerializableDictionary(Of String, BindingList(Of String))
    Public ReadOnly Property PinToFunctionMap_GetKeysAsBindingListOfString() As BindingList(Of String)
        Get
            ' Returns a fresh copy of the pin names, suitable for passing to LoadComboBox or
            ' LoadListBox.
            Return ConvertListOfStringToBindingListOfString(PinToFunctionMap.Keys.ToList)
        End Get
    End Property
    ''' <summary>
    ''' Returns Nothing rather than an empty list when the map is Nothing or the pin is unknown.
    ''' Callers must test for Nothing before reading Count or passing the result on.
    ''' </summary>
    Public ReadOnly Property PinToFunctionMap_GetValueForKeyAsBindingListOfString(Key As String) As BindingList(Of String)
        Get
            ' Default value
            If PinToFunctionMap Is Nothing Then
                Return Nothing
            End If
            ' Test for key
            If PinToFunctionMap.ContainsKey(Key) Then
                Return PinToFunctionMap(Key)
            End If
            ' Default value
            Return Nothing
        End Get
    End Property
    ''' <summary>
    ''' Unlike the list accessor above, this returns "" for a missing map or pin. A pin mapped to
    ''' "x" and "y" gives "x, y".
    ''' </summary>
    Public ReadOnly Property PinToFunctionMap_GetValueForKeyAsCommaSeparatedString(Key As String) As String
        Get
            ' Default value
            If PinToFunctionMap Is Nothing Then Return ""
            ' Test for key
            If PinToFunctionMap.ContainsKey(Key) Then Return String.Join(", ", PinToFunctionMap(Key).ToArray())
            ' Default value
            Return ""
        End Get
    End Property
    ''' <summary>
    ''' PinToLegMap and LegToPinMap are two separate maps filled independently from the file.
    ''' Nothing here derives one from the other or checks that they agree.
    ''' </summary>
    Public Property PinToLegMap As New SerializableDictionary(Of String, Integer)
    Public ReadOnly Property PinToLegMap_GetKeysAsBindingListOfString() As BindingList(Of String)
        Get
            Return ConvertListOfStringToBindingListOfString(PinToLegMap.Keys.ToList)
        End Get
    End Property
    ''' <summary>
    ''' An unknown pin name, or a map set to Nothing, yields 0.
    ''' </summary>
    Public ReadOnly Property PinToLegMap_GetValueForKeyAsInteger(key As String) As Integer
        Get
            ' Default value
            If PinToLegMap Is Nothing Then Return 0
            ' Test for key
            If PinToLegMap.ContainsKey(key) Then Return PinToLegMap(key)
            ' Default value
            Return 0
        End Get
    End Property
    Public Property LegToPinMap As New SerializableDictionary(Of Integer, String)
    ''' <summary>
    ''' An unknown leg number, or a map set to Nothing, yields "".
    ''' </summary>
    Public ReadOnly Property LegToPinMap_GetValueForKeyAsString(key As Integer) As String
        Get
            ' Default value
            If LegToPinMap Is Nothing Then Return ""
            ' Test for key
            If LegToPinMap.ContainsKey(key) Then Return LegToPinMap(key)
            ' Default value
            Return ""
        End Get
    End Property
    ''' <summary>
    ''' Integer debug settings, left at 0 when the file omits them.
    ''' </summary>
    Public Property Debug_BaudRate As Integer = 0
    Public Property Debug_HeaderSize As Integer = 0
    Public Property Debug_DataSize As Integer = 0
    Public Property Debug_MaxVars As Integer = 0
    Public Property Debug_Variables As New BindingList(Of String)()
    Public ReadOnly Property Debug_Variables_GetAsCommaSeparatedString() As String
        Get
            Return String.Join(", ", Debug_Variables.ToArray())
        End Get
    End Property
    Public Property Debug_ByteVariables As New BindingList(Of String)()
    Public ReadOnly Property Debug_ByteVariables_GetAsCommaSeparatedString() As String
        Get
            Return String.Join(", ", Debug_ByteVariables.ToArray())
        End Get
    End Property
    Public Property Debug_WordVariables As New BindingList(Of String)()
    Public ReadOnly Property Debug_WordVariables_GetAsCommaSeparatedString() As String
        Get
            Return String.Join(", ", Debug_WordVariables.ToArray())
        End Get
    End Property
    ''' <summary>
    ''' Maps a variable name to its DebugInfo record, and serializes each record as nested elements
    ''' inside the Value element.
    ''' </summary>
    Public Property Debug_VariableInfo As New SerializableDictionary(Of String, DebugInfo)
    Public ReadOnly Property Debug_VariableInfo_GetKeysAsBindingListOfString() As BindingList(Of String)
        Get
            Return ConvertListOfStringToBindingListOfString(Debug_VariableInfo.Keys.ToList)
        End Get
    End Property
    ''' <summary>
    ''' Integer-keyed text entries. A missing key, or a map set to Nothing, reads as "".
    ''' </summary>
    Public Property Debug_PacketContents As New SerializableDictionary(Of Integer, String)
    Public ReadOnly Property Debug_PacketContents_GetValueForKeyAsString(key As Integer) As String
        Get
            ' Default value
            If Debug_PacketContents Is Nothing Then Return ""
            ' Test for key
            If Debug_PacketContents.ContainsKey(key) Then Return Debug_PacketContents(key)
            ' Default value
            Return ""
        End Get
    End Property
#End Region
#Region "Load, Save, & Convert"
    ''' <summary>
    ''' Returns a populated Chip on success. It returns Nothing, after showing a message box, when
    ''' the file is missing or deserialization fails, so every caller must check for Nothing. The
    ''' whole file is read into memory first and parsed from a StringReader.
    ''' </summary>
    Public Shared Function LoadProperties(xFilePath As String) As Chip
        Dim Result As New Chip
        ' Test file existance
        If (File.Exists(xFilePath)) Then
            Try
                Dim xs As New System.Xml.Serialization.XmlSerializer(GetType(Chip))
                Dim sr As New StringReader(File.ReadAllText(xFilePath))
                Dim r As New XmlTextReader(sr)
                ' With no resolver, the parser does not fetch external entities or DTD references
                ' from disk or the network.
                r.XmlResolver = Nothing
                ' Deserialize returns Object, and the assignment to Result relies on an implicit
                ' conversion to Chip. This replaces the default Chip created above.
                Result = xs.Deserialize(r)
                r.Close()
                sr.Close()
                ' Return with the object casted to strongly typed class object
                Return Result
            Catch ex As Exception
                ' Return default value
                MsgBox("Did not work " & ex.ToString, MsgBoxStyle.Critical, "Chip.vb")
                Return Nothing
            End Try
        Else
            ' Chip file not found
            MsgBox("File not found", MsgBoxStyle.Critical, "Chip.vb")
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Serializes the xChip argument, not the instance it is called on. Because the XML is built in
    ''' a StringWriter before any file operation, an exception from the serializer returns False
    ''' while the existing file is still in place.
    ''' </summary>
    Public Function Save(ByVal xFilePath As String, xChip As Chip) As Boolean
        Try
            Dim xs As New System.Xml.Serialization.XmlSerializer(GetType(Chip))
            Dim sw As New StringWriter
            xs.Serialize(sw, xChip)
            ' An existing file at the path is deleted before the new text is written.
            If IO.File.Exists(xFilePath) Then IO.File.Delete(xFilePath)
            IO.File.WriteAllText(xFilePath, sw.ToString)
            Return True
        Catch ex As Exception

            Return False
        End Try
    End Function
#End Region
#Region "Convert Value to pattern"
    ''' <summary>
    ''' Copies each integer as text. When a suffix is given, it is appended after one space, so 8
    ''' with "u" becomes "8 u". The list is only read; the ByRef parameter is never reassigned.
    ''' </summary>
    Public Function ConvertBindingListOfIntegerToBindingListOfString(ByRef x As BindingList(Of Integer), Optional suffix As String = "") As BindingList(Of String)
        Dim Result As New BindingList(Of String)
        For idx As Integer = 0 To x.Count - 1
            If suffix = "" Then
                ' The integer is converted to its string form implicitly on Add.
                Result.Add(x(idx))
            Else
                Result.Add(x(idx) & " " & suffix)
            End If
        Next
        Return Result
    End Function
    ''' <summary>
    ''' Puts ", " before every element except the first. For the list [4, 8], idx 0 gives "4", and
    ''' idx 1 appends ", 8" to give "4, 8".
    ''' </summary>
    Public Function ConvertBindingListOfIntegerToCommaSeparatedString(ByRef x As BindingList(Of Integer)) As String
        Dim Result As String = ""
        For idx As Integer = 0 To x.Count - 1
            If idx <> 0 Then Result += ", "
            Result &= x(idx)
        Next
        Return Result
    End Function
    ''' <summary>
    ''' Copies the strings into a new BindingList, so the result is independent of the source list.
    ''' </summary>
    Public Function ConvertListOfStringToBindingListOfString(los As List(Of String)) As BindingList(Of String)
        Dim bls As New BindingList(Of String)
        For Each s As String In los
            bls.Add(s)
        Next
        Return bls
    End Function
#End Region
#Region "ComboBox and ListBox related"
    ''' <summary>
    ''' Puts the combo back into its empty state: editable DropDown style and disabled. LoadComboBox
    ''' switches it to DropDownList only once it has items.
    ''' </summary>
    Public Shared Sub ClearComboBox(ByRef obj As ComboBox)
        obj.Items.Clear()
        obj.DropDownStyle = ComboBoxStyle.DropDown
        obj.Enabled = False
    End Sub
    ''' <summary>
    ''' Empties the ListBox and disables it. LoadListBox relies on this whenever no items get
    ''' through.
    ''' </summary>
    Public Shared Sub ClearListBox(ByRef obj As ListBox)
        obj.Items.Clear()
        obj.Enabled = False
    End Sub
    ''' <summary>
    ''' Skips any item equal to exclude. When allow is non-empty, it keeps only items that start
    ''' with allow under a case-sensitive ordinal comparison. For ["B.0", "B.1", "C.0"] with allow
    ''' "B" and exclude "B.1", only "B.0" is added. Because exclude defaults to "", an empty item is
    ''' always skipped.
    ''' </summary>
    Public Shared Sub LoadComboBox(ByRef obj As ComboBox, ByRef objBindingList As BindingList(Of String), Optional allow As String = "", Optional exclude As String = "")
        If objBindingList.Count > 0 Then
            Dim count As Integer
            Dim loListItem As String
            obj.Items.Clear()
            count = 0
            For Each t As String In objBindingList
                loListItem = t
                If loListItem <> exclude Then
                    If allow = "" Then
                        obj.Items.Add(loListItem)
                        count = count + 1
                    ElseIf loListItem.StartsWith(allow, StringComparison.Ordinal) Then
                        obj.Items.Add(loListItem)
                        count = count + 1
                    End If
                End If
            Next
            ' count holds the number of items that passed both filters. With none, the combo is
            ' reset instead of being left enabled and empty.
            If count = 0 Then
                ClearComboBox(obj)
            Else
                ' DropDownList stops free typing, and selecting index 0 guarantees a valid
                ' selection whenever the control is enabled.
                obj.DropDownStyle = ComboBoxStyle.DropDownList
                obj.SelectedIndex = 0
                obj.Enabled = True
            End If
        Else
            ' An empty source list resets the control the same way as a list whose items were all
            ' filtered out.
            ClearComboBox(obj)
        End If
    End Sub
    ''' <summary>
    ''' Uses the same filtering as LoadComboBox, but a ListBox has no DropDownStyle, so only the
    ''' selection and the enabled state change.
    ''' </summary>
    Public Shared Sub LoadListBox(ByRef obj As ListBox, ByRef objBindingList As BindingList(Of String), Optional allow As String = "", Optional exclude As String = "")
        If objBindingList.Count > 0 Then
            Dim count As Integer
            Dim loListItem As String
            obj.Items.Clear()
            count = 0
            For Each s As String In objBindingList
                loListItem = s
                If loListItem <> exclude Then
                    If allow = "" Then
                        obj.Items.Add(loListItem)
                        count = count + 1
                    ElseIf loListItem.StartsWith(allow, StringComparison.Ordinal) Then
                        obj.Items.Add(loListItem)
                        count = count + 1
                    End If
                End If
            Next
            If count = 0 Then
                ClearListBox(obj)
            Else
                obj.SelectedIndex = 0
                obj.Enabled = True
            End If
        Else
            ClearListBox(obj)
        End If
    End Sub
#End Region
#Region "SerializableDictionary"
    ''' <summary>
    ''' Class to be used as xml tree
    ''' </summary>
    ''' <remarks>
    ''' Cannot use dictionary because .net does not support
    ''' dictionary serialization for Xml
    ''' </remarks>
    <XmlRoot("dictionary")> _
    Public Class SerializableDictionary(Of TKey, TValue)
        Inherits Dictionary(Of TKey, TValue)
        Implements IXmlSerializable
#Region "IXmlSerializable Members"
        ''' <summary>
        ''' Returns Nothing, so the serializer gets no schema from this type.
        ''' </summary>
        Public Function GetSchema() As System.Xml.Schema.XmlSchema Implements IXmlSerializable.GetSchema
            Return Nothing
        End Function
        ''' <summary>
        ''' Reads the layout that WriteXml produces: Item elements, each holding a Key element and
        ''' then a Value element. The reader starts on the wrapper element that the enclosing
        ''' serializer opened.
        ''' </summary>
        Public Sub ReadXml(ByVal reader As XmlReader) Implements IXmlSerializable.ReadXml
            Dim keySerializer As New XmlSerializer(GetType(TKey))
            Dim valueSerializer As New XmlSerializer(GetType(TValue))
            ' The empty check must happen before Read, because after Read the reader has left the
            ' wrapper element. For a self-closing wrapper, this single Read consumes it and
            ' nothing else.
            Dim wasEmpty As Boolean = reader.IsEmptyElement
            reader.Read()
            If wasEmpty Then
                Return
            End If
            While reader.NodeType <> XmlNodeType.EndElement
                reader.ReadStartElement("Item")
                reader.ReadStartElement("Key")
                Dim key As TKey = CType(keySerializer.Deserialize(reader), TKey)
                reader.ReadEndElement()
                reader.ReadStartElement("Value")
                Dim value As TValue = CType(valueSerializer.Deserialize(reader), TValue)
                reader.ReadEndElement()
                ' On a duplicate key, a message box is shown and the first value stays in the
                ' dictionary. The later value is discarded.
                If Me.ContainsKey(key) Then
                    MsgBox("DUPLICATE KEY : Key=" & key.ToString & ", Value=" & value.ToString, MsgBoxStyle.Critical, "Chip.vb")
                Else
                    Me.Add(key, value)
                End If
                reader.ReadEndElement()
                ' Skips whitespace and comments, so the loop test sees either the next Item start
                ' or the wrapper's end element.
                reader.MoveToContent()
            End While
            ' Consumes the wrapper's end element so the enclosing serializer resumes at the next
            ' sibling property.
            reader.ReadEndElement()

        End Sub
        ''' <summary>
        ''' Writes only the Item elements. The enclosing serializer has already opened the wrapper
        ''' element and closes it afterwards. The order follows the dictionary's key enumeration.
        ''' </summary>
        Public Sub WriteXml(ByVal writer As XmlWriter) Implements IXmlSerializable.WriteXml
            Dim keySerializer As New XmlSerializer(GetType(TKey))
            Dim valueSerializer As New XmlSerializer(GetType(TValue))
            For Each key As TKey In Me.Keys
                writer.WriteStartElement("Item")
                writer.WriteStartElement("Key")
                ' A separate XmlSerializer writes each key with its own root element inside Key.
                ' ReadXml reads it back through the matching serializer.
                keySerializer.Serialize(writer, key)
                writer.WriteEndElement()
                writer.WriteStartElement("Value")
                Dim value As Object = Me(key)
                valueSerializer.Serialize(writer, value)
                writer.WriteEndElement()
                writer.WriteEndElement()
            Next
        End Sub
#End Region
    End Class
#End Region
#Region "Internal class - DebugInfo"
    ''' <summary>
    ''' Holds per-variable debug details as public fields, which XmlSerializer writes as child
    ''' elements. Fields missing from the file keep these defaults.
    ''' </summary>
    Public Class DebugInfo
        Public isByteVariable As Boolean = True
        Public alternativeName As String = ""
        Public msbPtr As Integer = -1
        Public lsbPtr As Integer = -1
    End Class
#End Region
End Class
