''' <summary>
''' Collects datalogger settings on a tabbed form and turns them into a PICAXE BASIC program for an
''' AXE110 board. Every change handler calls Updated, which sets which controls are enabled and
''' enables the Show and Copy buttons only while every tab's validity check passes. GenerateCode
''' clears the shared buffer o and the indent string, then emits the program section by section
''' through Gen. Gen formats each statement, places its comment and tracks the nesting depth.
''' Gen_MemoryAccess and Gen_LoadOrSave add the memory-specific code and share the direction flag
''' flgLoading, while Pin and SensorName adapt pin names and labels to the chosen chip and the
''' user's text.
''' </summary>
Public Class AXE110_DataLogger_Wizard

    ''' <summary>
    ''' Each GenIndent adds this many spaces, and each GenOutdent removes the same number, when tabs
    ''' are not selected.
    ''' </summary>
    Private Const INDENT_SPACES As Integer = 8
    ''' <summary>
    ''' Gen pads a statement with spaces to this length before adding " ; comment", so the comments
    ''' on code lines line up.
    ''' </summary>
    Private Const COMMENT_COLUMN As Integer = 42

    ''' <summary>
    ''' Shared text buffer: GenerateCode resets it to empty and every Gen call appends one or more
    ''' CRLF-terminated lines to it.
    ''' </summary>
    Dim o As String         ' created output
    ''' <summary>
    ''' Current leading whitespace. Labels and banner comments reset it, and block keywords grow or
    ''' shrink it by one level.
    ''' </summary>
    Dim indent As String    ' indentation level
    ''' <summary>
    ''' Set by Gen_MemoryAccess before it calls Gen_LoadOrSave: True emits read code, False emits
    ''' write-and-verify code.
    ''' </summary>
    Dim flgLoading As Boolean

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each tab fills its own controls first. Updated runs last so the enable states and button
        ' states reflect every tab's defaults once all of them are set.
        tabMission_Init()
        tabMemory_Init()
        tabTiming_Init()
        tabInputSensors_Init()
        tabOutputs_Init()
        tabAdvanced_init()
        Updated()
    End Sub

    ''' <summary>
    ''' Called from every change handler, so the enabled state of dependent controls and of the two
    ''' code buttons is always recomputed from the current selections.
    ''' </summary>
    Public Sub Updated()
        ' Check Memory * 4, *8 only available if expansion selected
        selMemory_4x24LC256.Enabled = tabMission_UsingAxe111MemoryExpansion()
        selMemory_8x24LC256.Enabled = tabMission_UsingAxe111MemoryExpansion()

        ' The serrxd/sertxd option applies only to the two 18M2 hardware choices, index 0 or 1 in
        ' cboMission_Hardware.
        chkAdvanced_UseSerRxdAndSerTxd.Enabled = tabMission_Using18M2()

        ' Write protect is offered only for the 4x and 8x AXE111 memory options, and only when the
        ' serial LCD is off, because the generated code drives both the LCD and the AXE111
        ' write-protect line from pin B.6.
        chkOutputs_UseEepromWriteProtect.Enabled = ( _
            selMemory_4x24LC256.Checked Or selMemory_8x24LC256.Checked _
            ) And Not chkOutputs_UseSerialLcd.Checked

        ' Buttons only enabled if the form is valid
        btnShowCode.Enabled = Check_IsValid()
        ' Check_IsValid is evaluated twice, and the Show and Copy buttons always get the same
        ' result.
        btnCopyCode.Enabled = Check_IsValid()
    End Sub

    Private Function Check_IsValid() As Boolean
        ' Uses And rather than AndAlso, so every tab's check runs even after one has already
        ' failed; the result is True only if all of them pass.
        Dim ok As Boolean = True
        ok = ok And tabMission_IsValid()
        ok = ok And tabMemory_IsValid()
        ok = ok And tabTiming_IsValid()
        ok = ok And tabInputSensors_IsValid()
        ok = ok And tabOutputs_IsValid()
        Return ok
    End Function

    Private Sub Translate()

    End Sub

    Private Sub btnShowCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowCode.Click
        ' The program is rebuilt on each click, so it always reflects the form's current state.
        MsgBox(GenerateCode(), MsgBoxStyle.Information, Me.Text)
    End Sub

    Private Sub btnCopyCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyCode.Click
        ' The clipboard is cleared first, then replaced with a freshly generated program.
        Clipboard.Clear()
        Clipboard.SetText(GenerateCode())
        MsgBox("The BASIC code has been copied to the clipboard and can now be pasted into the PICAXE Editor.", MsgBoxStyle.Exclamation, "Copy")
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ' Force a number to be two digits by adding a leading zero if required
    Private Function TwoDigit(ByVal n As Integer) As String
        ' Str puts a leading space before non-negative numbers, and LTrim removes it: 7 gives "07"
        ' and 23 gives "23". Callers pass day, month, hour, minute and second values.
        If n < 10 Then
            Return "0" & LTrim(Str(n))
        Else
            Return LTrim(Str(n))
        End If
    End Function

#Region "Mission Functions"

    Private Sub tabMission_Init()
        ' The item order matters: tabMission_Using18M2 and tabMission_UsingAxe111MemoryExpansion
        ' test SelectedIndex against these positions.
        With cboMission_Hardware
            .Items.Clear()
            .Items.Add("AXE110 with PICAXE-18M2")
            .Items.Add("AXE110 with PICAXE-18M2 and AXE111 memory expansion")
            .Items.Add("AXE110 with PICAXE-18X")
            .Items.Add("AXE110 with PICAXE-18X and AXE111 memory expansion")
            ' The default is the 18M2 with AXE111 expansion. Setting SelectedIndex fires the
            ' handler below, which calls Updated.
            .SelectedIndex = 1
        End With
    End Sub

    ''' <summary>
    ''' The hardware combo always has a selection, so this tab never blocks code generation.
    ''' </summary>
    Private Function tabMission_IsValid() As Boolean
        ' always valid
        tabMission_IsValid = True
    End Function

    Private Function tabMission_Using18M2() As Boolean
        ' Indexes 0 and 1 are the 18M2 entries. Pin uses this result to choose between "B.6" style
        ' names and bare digits.
        Select Case cboMission_Hardware.SelectedIndex
            Case 0 : Return True   ' 18M2 without expansion
            Case 1 : Return True   ' 18M2 with expansion
        End Select
        Return False
    End Function

    Private Function tabMission_UsingAxe111MemoryExpansion() As Boolean
        ' Indexes 1 and 3 are the entries with AXE111 expansion. Updated uses this to enable the
        ' 4x and 8x 24LC256 options.
        Select Case cboMission_Hardware.SelectedIndex
            Case 1 : Return True    ' 18M2 with memory expansion
            Case 3 : Return True    ' 18X with memory expansion
        End Select
        Return False            ' FALSE otherwise
    End Function

    Private Sub cboMission_Hardware_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMission_Hardware.TextChanged, cboMission_Hardware.SelectedIndexChanged
        ' Runs for both typed text and list selection changes, so any change of hardware updates
        ' the dependent controls.
        Updated()
    End Sub

#End Region

#Region "Tab - Memory"

    Private Sub tabMemory_Init()
        ' Checking this option normally fires its CheckedChanged handler, which fills
        ' cboMemory_Readings with 1 to 512. The next step then picks the largest entry as the
        ' default.
        selMemory_1x24LC16B.Checked = True
        ' Select last entry in combo box
        With cboMemory_Readings
            ' Selects the maximum reading count, for example 512 for the 24LC16B, whereas later
            ' memory changes reset the selection to the smallest count.
            .SelectedIndex = .Items.Count - 1
        End With
    End Sub

    Private Function tabMemory_IsValid() As Boolean
        ' VB's And binds tighter than Or, so each line adds (Enabled And Checked). If the 4x
        ' option is checked and the hardware is then switched to one without expansion, the option
        ' becomes disabled and the tab is invalid.
        Dim ok As Boolean = False
        ok = ok Or selMemory_1x24LC16B.Enabled And selMemory_1x24LC16B.Checked
        ok = ok Or selMemory_1x24LC256.Enabled And selMemory_1x24LC256.Checked
        ok = ok Or selMemory_4x24LC256.Enabled And selMemory_4x24LC256.Checked
        ok = ok Or selMemory_8x24LC256.Enabled And selMemory_8x24LC256.Checked
        Return ok
    End Function

    Private Sub selMemory_1x24LC16B_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles selMemory_1x24LC16B.CheckedChanged
        ' Each memory size gets its own range and step for the reading-count list: 1 to 512 in
        ' steps of 1 here.
        SetCboMemory_Readings(1, 512, 1)
        Updated()
    End Sub

    Private Sub selMemory_1x24LC256_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles selMemory_1x24LC256.CheckedChanged
        ' 1 to 4096 readings in steps of 1, which matches the four 4096-byte regions used for the
        ' 1x24LC256 layout in Gen_MemoryAccess.
        SetCboMemory_Readings(1, 4096, 1)
        Updated()
    End Sub

    Private Sub selMemory_4x24LC256_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles selMemory_4x24LC256.CheckedChanged
        ' Offers 10, 20, ... 16380, which is 1638 entries.
        SetCboMemory_Readings(10, 16380, 10)
        Updated()
    End Sub

    Private Sub selMemory_8x24LC256_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles selMemory_8x24LC256.CheckedChanged
        ' Offers 50, 100, ... 32750, which is 655 entries.
        SetCboMemory_Readings(50, 32750, 50)
        Updated()
    End Sub

    Private Sub SetCboMemory_Readings(ByVal iMinValue As Integer, ByVal iMaxValue As Integer, ByVal iStep As Integer)
        ' Clear old values and then add new ones
        With cboMemory_Readings
            ' Rebuilds the list from scratch, so entries from a previous memory choice never
            ' remain.
            .Items.Clear()
            ' Adds values from iMinValue up to and including iMaxValue; a minimum greater than the
            ' maximum gives an empty list.
            While iMinValue <= iMaxValue
                .Items.Add(LTrim(Str(iMinValue)))
                ' If the start is below the step, the next value snaps to the step: start 1 with
                ' step 10 gives 1, 10, 20 and so on. With the calls in this file, the start equals
                ' the step or the step is 1.
                If iMinValue < iStep Then
                    iMinValue = iStep
                Else
                    iMinValue = iMinValue + iStep
                End If
            End While
            ' After a memory change the smallest reading count is selected.
            .SelectedIndex = 0
        End With
    End Sub

#End Region

#Region "Tab - Timing"

    Private Sub tabTiming_Init()
        Dim Ihours, Imins, Isecs, Iday, Ihour, Imin As Integer

        ' 0 to 255 fits the byte variables hours and mins that the generated for loops count with.
        With cboTiming_Hours
            .Items.Clear()
            For Ihours = 0 To 255
                .Items.Add(LTrim(Str(Ihours)))
            Next
            .SelectedIndex = 0
        End With

        With cboTiming_Mins
            .Items.Clear()
            For Imins = 0 To 255
                .Items.Add(LTrim(Str(Imins)))
            Next
            ' The default interval is 1 minute, so the timing tab starts out valid.
            .SelectedIndex = 1
        End With

        ' Seconds stop at 59; larger spans use the hours and minutes boxes.
        With cboTiming_Secs
            .Items.Clear()
            For Isecs = 0 To 59
                .Items.Add(LTrim(Str(Isecs)))
            Next
            .SelectedIndex = 0
        End With

        ' The month names must stay in this spelling and order: tabTiming_IsValid matches them as
        ' text and GenerateCode finds their position in a packed name string.
        With cboTiming_Month
            .Items.Clear()
            .Items.Add("All")
            .Items.Add("Jan")
            .Items.Add("Feb")
            .Items.Add("Mar")
            .Items.Add("Apr")
            .Items.Add("May")
            .Items.Add("Jun")
            .Items.Add("Jul")
            .Items.Add("Aug")
            .Items.Add("Sep")
            .Items.Add("Oct")
            .Items.Add("Nov")
            .Items.Add("Dec")
            .SelectedIndex = 0
        End With

        ' "All" means any day. Day numbers are two digits so GenerateCode can prefix "$" and
        ' compare them directly with the clock's BCD value.
        With cboTiming_Day
            .Items.Clear()
            .Items.Add("All")
            For Iday = 1 To 31
                .Items.Add(TwoDigit(Iday))
            Next
            .SelectedIndex = 0
        End With

        ' Hour and minute of the set-time alarm are also two digits for the same "$" comparison in
        ' the generated code.
        With cboTiming_Hour
            .Items.Clear()
            For Ihour = 0 To 23
                .Items.Add(TwoDigit(Ihour))
            Next
            .SelectedIndex = 0
        End With

        With cboTiming_Min
            .Items.Clear()
            For Imin = 0 To 59
                .Items.Add(TwoDigit(Imin))
            Next
            .SelectedIndex = 0
        End With

        ' Pause is the default timing method.
        selTiming_UsePauseCommand.Checked = True
    End Sub

    Private Function tabTiming_IsValid() As Boolean
        Dim ok As Boolean = False

        ' In set-time mode the Day and Month choices must form a possible date; in every other
        ' timing mode the interval must be nonzero.
        If selTiming_UseDs1307AtSetTime.Checked Then
            ' Not "ALL" combinations? Check the number of days in a month
            If cboTiming_Day.Text = "All" Then
                ok = True   ' all days of the month
            Else
                ' "All" months, or months with 31 days, accept any day. February allows up to 29
                ' because the year is not checked.
                Select Case cboTiming_Month.Text
                    Case "All" : ok = True
                    Case "Feb"
                        ' Val turns the two-digit text into a number: Feb with "30" gives 30 <=
                        ' 29, which is False, so the form is invalid and the buttons are disabled.
                        ok = Val(cboTiming_Day.Text) <= 29
                    Case "Apr", "Jun", "Sep", "Nov"
                        ' 30 days only
                        ok = Val(cboTiming_Day.Text) <= 30
                    Case Else
                        ' 31 days always OK for any other month
                        ok = True
                End Select
            End If
        Else
            ' TimeSpan - must be not all zero
            ok = ok Or cboTiming_Hours.Text <> "0"
            ' Any one nonzero field is enough: 0 h 0 m 5 s is valid, while 0 h 0 m 0 s is not.
            ok = ok Or cboTiming_Mins.Text <> "0"
            ok = ok Or cboTiming_Secs.Text <> "0"
        End If

        Return ok
    End Function

    Private Sub cboTiming_Hours_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTiming_Hours.TextChanged, cboTiming_Hours.SelectedIndexChanged
        Updated()
    End Sub

    Private Sub cboTiming_Mins_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTiming_Mins.TextChanged, cboTiming_Mins.SelectedIndexChanged
        Updated()
    End Sub

    Private Sub cboTiming_Secs_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTiming_Secs.TextChanged, cboTiming_Secs.SelectedIndexChanged
        Updated()
    End Sub

    Private Sub selTiming_UseDs1307AtSetTime_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles selTiming_UseDs1307AtSetTime.CheckedChanged
        ' CheckedChanged fires when this option is checked and when it is unchecked, so both
        ' branches are needed: one box set is for a repeating interval and the other for a
        ' calendar time.
        If selTiming_UseDs1307AtSetTime.Checked Then
            cboTiming_Hours.Enabled = False
            cboTiming_Mins.Enabled = False
            cboTiming_Secs.Enabled = False
            cboTiming_Month.Enabled = True
            cboTiming_Day.Enabled = True
            cboTiming_Hour.Enabled = True
            cboTiming_Min.Enabled = True
        Else
            cboTiming_Hours.Enabled = True
            cboTiming_Mins.Enabled = True
            cboTiming_Secs.Enabled = True
            cboTiming_Month.Enabled = False
            cboTiming_Day.Enabled = False
            cboTiming_Hour.Enabled = False
            cboTiming_Min.Enabled = False
        End If
        Updated()
    End Sub

    Private Sub cboTiming_Month_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTiming_Month.TextChanged, cboTiming_Month.SelectedIndexChanged
        Updated()
    End Sub

    Private Sub cboTiming_Day_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTiming_Day.TextChanged, cboTiming_Day.SelectedIndexChanged
        Updated()
    End Sub

#End Region

    Private Sub tabInputSensors_Init()
        ' Pins 0 and 7 start selected so the input tab is valid by default.
        chkInputSensor_Pin0.Checked = True
        chkInputSensor_Pin7.Checked = True
    End Sub

    Private Function tabInputSensors_IsValid() As Boolean
        ' At least one of the four sensors must be selected, or the logger would have nothing to
        ' record.
        Dim ok As Boolean = False
        ok = ok Or chkInputSensor_Pin0.Checked
        ok = ok Or chkInputSensor_Pin1.Checked
        ok = ok Or chkInputSensor_Pin2.Checked
        ok = ok Or chkInputSensor_Pin7.Checked
        Return ok
    End Function

    Private Sub chkInputSensor_Pin0_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInputSensor_Pin0.CheckStateChanged
        Updated()
    End Sub

    Private Sub chkInputSensor_Pin1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInputSensor_Pin1.CheckStateChanged
        Updated()
    End Sub

    Private Sub chkInputSensor_Pin2_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInputSensor_Pin2.CheckStateChanged
        Updated()
    End Sub

    Private Sub chkInputSensor_Pin7_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInputSensor_Pin7.CheckStateChanged
        Updated()
    End Sub

    Private Sub tabOutputs_Init()
        ' The bi-colour LED flash is on by default.
        chkOutputs_UseBicolourLed.Checked = True
    End Sub

    Private Function tabOutputs_IsValid() As Boolean
        Return True
    End Function

    Private Sub chkOutputs_UseSerialLcd_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOutputs_UseSerialLcd.CheckStateChanged
        Updated()
    End Sub

    Private Sub tabAdvanced_init()
        ' Removing the page only hides it; the Checked values of its controls still steer
        ' GenerateCode.
        If chkAdvanced_DoNotShowAdvancedTab.Checked Then
            ' Remove tab
            Me.TabControl1.TabPages.Remove(tabAdvanced)
        End If
    End Sub

#Region "Code generation Functions"

    ''' <summary>
    ''' Builds the whole program in a fixed order: header comments, symbols, eeprom data,
    ''' initialisation, main loop, then the subroutines. Several generated routines end without
    ''' return and run on into the next label, so moving a block changes the generated program's
    ''' control flow.
    ''' </summary>
    Private Function GenerateCode() As String

        ' clear generation globals
        o = ""              ' output
        ' Both shared variables must be reset here because Gen only appends to o and changes
        ' indent relative to its current value.
        indent = ""         ' indentation level

        ' Make the header, giving the reader some clues as to the meaning of the code
        Gen("; AXE110 PICAXE - New Datalogger Mission Program")
        ' Gen with a string starting ";" followed by a space is split into the ";" comment case
        ' and printed at the current indent.
        Gen("; Automatically generated by AXE110 Datalogger Wizard")
        Gen("")
        ' The directive reflects the hardware choice, and Pin uses the same test to format pin
        ' names.
        If tabMission_Using18M2() Then Gen("#picaxe 18m2") Else Gen("#picaxe 18x")
        Gen("")
        If chkOutputs_UseBicolourLed.Checked Then Gen("; LED will flash green as readings are taken.")
        If chkOutputs_UsePiezoSounder.Checked Then Gen("; Piezo will beep as readings are taken.")
        If chkOutputs_UseSerialLcd.Checked Then Gen("; Readings taken will be shown on serial LCD.")
        Gen("")
        Gen("; Data can be retrieved after mission (LED red) by Datalink tool (F9).")
        ' Fixed Datalink settings: the transfer code below uses N4800 and waits for "G".
        Gen("; Use Datalink options: Baud rate - 4800, Sensors - 2, Send G - Enabled")
        Gen("; * Options")
        ' The mission name is copied verbatim; SensorName(-1) gives the trimmed version for
        ' eeprom.
        Gen("; Title - " & txtMission_MissionName.Text)
        Dim dt As DateTime = DateTime.Now
        ' Each part is zero-padded with TwoDigit: 9:05:07 is written as 09:05:07, with the date in
        ' year-month-day order.
        Gen("; Date  - " & dt.Year.ToString & "-" & TwoDigit(dt.Month) & "-" & TwoDigit(dt.Day))
        Gen("; Time  - " & TwoDigit(dt.Hour) & ":" & TwoDigit(dt.Minute) & ":" & TwoDigit(dt.Second))
        Gen("")
        Gen("; Options Selected")
        Gen("")
        Gen("; Sensors:")
        ' For each of the four sensor pins: a blank name prints "Unknown sensor" and an unchecked
        ' pin prints "Not used".
        If chkInputSensor_Pin0.Checked Then
            If txtInputSensor_Pin0.Text = "" Then
                Gen("; Sensor 0 - Unknown sensor")
            Else
                Gen("; Sensor 0 - " & txtInputSensor_Pin0.Text)
            End If
        Else
            Gen("; Sensor 0 - Not used")
        End If
        If chkInputSensor_Pin1.Checked Then
            If txtInputSensor_Pin1.Text = "" Then
                Gen("; Sensor 1 - Unknown sensor")
            Else
                Gen("; Sensor 1 - " & txtInputSensor_Pin1.Text)
            End If
        Else
            Gen("; Sensor 1 - Not used")
        End If
        If chkInputSensor_Pin2.Checked Then
            If txtInputSensor_Pin2.Text = "" Then
                Gen("; Sensor 2 - Unknown sensor")
            Else
                Gen("; Sensor 2 - " & txtInputSensor_Pin2.Text)
            End If
        Else
            Gen("; Sensor 2 - Not used")
        End If
        If chkInputSensor_Pin7.Checked Then
            If txtInputSensor_Pin7.Text = "" Then
                Gen("; Sensor 7 - Unknown sensor")
            Else
                Gen("; Sensor 7 - " & txtInputSensor_Pin7.Text)
            End If
        Else
            Gen("; Sensor 7 - Not used")
        End If
        Gen("")
        Gen("; Memory:")
        ' The same reading count is later used as the limit in check_if_full.
        Gen("; No of readings = " & cboMemory_Readings.Text)
        If selMemory_1x24LC16B.Checked Then Gen("; 1 x 24LC16B")
        If selMemory_1x24LC256.Checked Then Gen("; 1 x 24LC256")
        If selMemory_4x24LC256.Checked Then Gen("; 4 x 24LC256")
        If selMemory_8x24LC256.Checked Then Gen("; 8 x 24LC256")

        Gen("")
        Gen("; Outputs:")
        If chkOutputs_UseBicolourLed.Checked Then Gen("; Bi-colour LED")
        If chkOutputs_UsePiezoSounder.Checked Then Gen("; Piezo sounder.")
        ' Both the LCD and the AXE111 write protect use B.6 (plain 6 on the 18X); Updated keeps
        ' the two options from both being checked and enabled.
        If chkOutputs_UseSerialLcd.Checked Then Gen("; Serial LCD on output pin " & Pin("B.6"))
        ' This comment line follows the checkbox alone, while the code emitted by Gen_WriteProtect
        ' also depends on the option being enabled and a 4x or 8x memory being selected.
        If chkOutputs_UseEepromWriteProtect.Checked Then Gen("; AXE111 EE WP on output pin " & Pin("B.6"))

        Gen("")
        Gen("; Logging Period:")
        If selTiming_UsePauseCommand.Checked Then Gen("; Pause command")
        If selTiming_UseSleepCommand.Checked Then Gen("; Sleep command")
        If selTiming_UseDs1307.Checked Then Gen("; DS1307 RTC")
        ' Set-time mode records the calendar alarm; the other three modes record the interval.
        If selTiming_UseDs1307AtSetTime.Checked Then
            Gen("; DS1307 RTC Date/Time")
            Gen(";Month: " & cboTiming_Month.Text & " Day: " & cboTiming_Day.Text & " Hours: " & cboTiming_Hour.Text & " Mins: " & cboTiming_Min.Text)
        Else
            Gen("; Hours: " & cboTiming_Hours.Text & " Mins: " & cboTiming_Mins.Text & " Secs: " & cboTiming_Secs.Text)
        End If

        Gen("; * Symbols")
        ' The opc "symbol" has no space, so Gen keeps it whole; a symbol's comment stays on the
        ' same line even when comments are moved to the left.
        Gen("symbol", "data0           = b0", SensorName(0))
        Gen("symbol", "data1           = b1", SensorName(1))
        Gen("symbol", "data2           = b2", SensorName(2))
        Gen("symbol", "data7           = b3", SensorName(7))
        ' w2 is the word made of b4 and b5; the lsb and msb symbols let the generated code read
        ' and write it one byte at a time.
        Gen("symbol", "top_address     = w2", "(b4 + b5)")
        Gen("symbol", "top_address.lsb = b4")
        Gen("symbol", "top_address.msb = b5")
        Gen("symbol", "address         = w3", "(b6 + b7)")
        Gen("symbol", "address.lsb     = b6")
        Gen("symbol", "address.msb     = b7")
        Gen("symbol", "temp_word       = w4", "(b8 + b9)")
        Gen("symbol", "temp_byte       = b10")
        Gen("symbol", "hours           = b11")
        Gen("symbol", "mins            = b12")
        Gen("symbol", "secs            = b13")
        ' On the 18M2, day and month get their own registers, whereas on the 18X they share b0 and
        ' b1 with data0 and data1.
        If tabMission_Using18M2() Then
            Gen("symbol", "day             = b14")
            Gen("symbol", "month           = b15")
        Else
            ' these temporary variables take the place of Day and Month
            Gen("symbol", "day             = b0")
            Gen("symbol", "month           = b1")
        End If
        Gen("")
        ' COM is used as the separator in the Datalink header and data rows.
        Gen("symbol", "COM             = 44", "comma")

        ' Initialisation of eeprom data (so it will display on Datalink if no logging has been done yet)
        Gen("; * Initialise Internal Eeprom On Download")
        ' Bytes 0 and 1 hold the next write address, starting at 0 after download, so a fresh
        ' program starts logging at the beginning of memory.
        Gen("eeprom  0, ( 0, 0 )", "no eeprom data stored after download")
        Gen("eeprom 16, ( """ + SensorName(0, True) + """ )", "Sensor 0")
        Gen("eeprom 32, ( """ + SensorName(1, True) + """ )", "Sensor 1")
        Gen("eeprom 48, ( """ + SensorName(2, True) + """ )", "Sensor 2")
        Gen("eeprom 64, ( """ + SensorName(7, True) + """ )", "Sensor 7")
        ' The names start 16 bytes apart, at 16 to 80. Sensor names use the short form ("Sensor 0"
        ' when blank), and -1 makes SensorName return the trimmed mission name.
        Gen("eeprom 80, ( """ + SensorName(-1) + """ )", "Mission Name")

        ' Initialisation
        Gen("; * Intialisation")
        Gen("initialisation:")
        ' Only the 18M2 needs port B set to outputs explicitly.
        If tabMission_Using18M2() Then Gen("let dirsB = $FF", "set outputs")
        ' Memory starts out write protected; save_data enables writing only around each save.
        Gen_WriteProtect()
        ' The saved address is reloaded, so after a reset logging resumes where it stopped instead
        ' of overwriting old readings.
        Gen("read 0, address.lsb", "get address to write to")
        Gen("read 1, address.msb")
        If chkOutputs_UseSerialLcd.Checked Then
            Gen("serout", Pin("B.6") & ", N2400, (254,1)", "clear LCD")
            Gen("pause 30")
        End If
        ' If memory is already full, this jumps straight to the Datalink transfer and no new
        ' readings are taken.
        Gen("gosub check_if_full", "check if memmory already full")
        ' In set-time mode the first reading waits for the alarm; the label is entered directly,
        ' skipping the sleep 30 that starts wait_time.
        If selTiming_UseDs1307AtSetTime.Checked Then
            Gen("")
            Gen("gosub wait_for_time_match", "wait for first sampling time")
        End If

        ' Main Program Loop
        Gen("; * Main Program Loop")
        Gen("main:")
        ' Advanced mode wraps the body in do/loop, and Gen indents it; otherwise a goto closes the
        ' loop.
        If chkAdvanced_GenerateAdvancedCode.Checked Then Gen("do")
        Gen("gosub read_sensors", "read the sensors")
        Gen("gosub save_data", "save sensor readings in eeprom")
        Gen("gosub inc_address", "update address to save to")
        Gen("gosub wait_time", "wait until ready for next reading")
        If chkAdvanced_GenerateAdvancedCode.Checked Then
            Gen("loop", "", "take next reading")
        Else
            Gen("goto main", "take next reading")
        End If


        ' Read Sensors
        Gen("; * Read sensor data")
        ' The LED goes high before and low after the readings, so it flashes once per reading.
        Gen("read_sensors:")
        If chkOutputs_UseBicolourLed.Checked Then
            Gen("high", Pin("B.3"), "flash green LED")
            Gen("")
        End If
        ' Gen_If skips pins that are not selected. Pins 0 to 2 use readadc, while pin 7 uses
        ' readtemp.
        Gen_If(chkInputSensor_Pin0.Checked, "readadc", Pin("C.0") & ", data0", "read " & SensorName(0))
        Gen_If(chkInputSensor_Pin1.Checked, "readadc", Pin("C.1") & ", data1", "read " & SensorName(1))
        Gen_If(chkInputSensor_Pin2.Checked, "readadc", Pin("C.2") & ", data2", "read " & SensorName(2))
        ' On the 18X, Pin reduces "C.7" to "7".
        Gen_If(chkInputSensor_Pin7.Checked, "readtemp", Pin("C.7") & ", data7", "read " & SensorName(7))
        If chkOutputs_UseBicolourLed.Checked Then
            Gen("")
            Gen("low", Pin("B.3"), "end of green LED flash")
        End If

        ' display_on_lcd and beep_piezo are labels inside read_sensors and run on to its single
        ' return.
        If chkOutputs_UseSerialLcd.Checked Then
            Gen("; * Display Sensor Values On LCD")
            Gen("display_on_lcd:")
            ' All four values are sent to the LCD whether or not each sensor is selected.
            Gen("serout", Pin("B.6") & ", N2400, (254,128,""In0="",#data0,""   "")")
            Gen("serout", Pin("B.6") & ", N2400, (254,136,""In2="",#data2,""   "")")
            Gen("serout", Pin("B.6") & ", N2400, (254,192,""In1="",#data1,""   "")")
            Gen("serout", Pin("B.6") & ", N2400, (254,200,""In7="",#data7,""   "")")
        End If

        If chkOutputs_UsePiezoSounder.Checked Then
            Gen("; * Beep the piezo every reading")
            Gen("beep_piezo:")
            Gen("sound", Pin("B.0") & ", (50,50)")
        End If

        ' Ends read_sensors together with any LCD and piezo sections emitted above.
        Gen("return")

        ' Save Data To Eeprom Routine
        Gen("; * Save Data to Eeprom")
        ' Write protect is lifted, each selected sensor is written and verified, and protection is
        ' restored. A failed check jumps to ee_error and never returns.
        Gen("save_data:")
        Gen_WriteEnable()
        ' False makes Gen_MemoryAccess emit write-and-verify code; read_data below emits the
        ' matching read code with True.
        Gen_MemoryAccess(False)
        Gen_WriteProtect()
        Gen("return")

        ' Write Error on Eeprom
        Gen("; * Write Error")
        Gen("; flash the red and green LED alternatively")
        Gen("")
        ' Endless loop reached only by a goto from a failed write verification, so the gosub from
        ' main never returns.
        Gen("ee_error:")
        If chkAdvanced_GenerateAdvancedCode.Checked Then Gen("do")
        Gen("high", Pin("B.2"), "turn on red LED")
        Gen("low", Pin("B.3"))
        Gen("pause 500")
        Gen("high", Pin("B.3"), "turn on green LED")
        Gen("low", Pin("B.2"))
        Gen("pause 500")
        ' Either form loops forever, alternating the two LEDs every 500 ms.
        If chkAdvanced_GenerateAdvancedCode.Checked Then
            Gen("loop")
        Else
            Gen("goto ee_error")
        End If

        ' Time Delay
        Gen("; * Time Delay")
        ' Only one timing option can be checked, so one of the following blocks supplies this
        ' routine's body.
        Gen("wait_time:")

        ' Sleep command usable to 140 seconds. Pause randomly shorter.
        If selTiming_UseSleepCommand.Checked Then
            ' Each hour is 60 passes of the one-minute sleep 26; unlike pause mode, there is no
            ' separate single-hour case here.
            If cboTiming_Hours.Text <> "0" Then
                Gen("; sleep for " & cboTiming_Hours.Text & " hours")
                ' The leading spaces in these strings are removed by Gen; the nesting comes from
                ' its for/next indent handling.
                Gen("for hours = 1 to " & cboTiming_Hours.Text)
                Gen(" for mins = 1 to 60")
                Gen("  sleep 26")
                Gen(" next mins")
                Gen("next hours")
            End If

            ' A single minute is written as one sleep instead of a loop of one.
            If cboTiming_Mins.Text <> "0" Then
                If cboTiming_Mins.Text = "1" Then
                    Gen("; sleep for 1 minute")
                    Gen("sleep 26")
                Else
                    Gen("; sleep for " & cboTiming_Mins.Text & " minutes")
                    Gen("for mins = 1 to " & cboTiming_Mins.Text)
                    Gen(" sleep 26")
                    Gen("next mins")
                End If

            End If

            ' Seconds are converted to sleep units of 2.4 s with CInt, which rounds halves to
            ' even: 45 s gives 18.75, written as "sleep 19"; 6 s gives 2.5, written as "sleep 2".
            If cboTiming_Secs.Text <> "0" Then
                Dim Isecs As Integer = CInt(Val(cboTiming_Secs.Text) / 2.4)    ' 2.4 seconds per sleep command
                ' A result of 0, for example from 1 s (0.42), is treated as False and no sleep is
                ' written.
                If Isecs Then
                    Gen("; sleep for " & cboTiming_Secs.Text & " seconds")
                    ' Str supplies the space between the command and the number.
                    Gen("sleep" & Str(Isecs))
                End If
            End If

            Gen("return")
        End If

        If selTiming_UsePauseCommand.Checked Then
            ' Hours use a 60-minute loop of pause 60000 (60 seconds per pause in PICAXE
            ' milliseconds); one hour needs no outer loop.
            If cboTiming_Hours.Text <> "0" Then
                ' The test is on the combo text, so only the exact text "1" selects the
                ' single-hour form.
                If cboTiming_Hours.Text = "1" Then
                    Gen("; pause for 1 hour")
                    Gen("for mins = 1 to 60")
                    Gen(" pause 60000")
                    Gen("next mins")
                Else
                    Gen("; pause for " & cboTiming_Hours.Text & " hours")
                    Gen("for hours = 1 to " & cboTiming_Hours.Text)
                    Gen(" for mins = 1 to 60")
                    Gen("  pause 60000")
                    Gen(" next mins")
                    Gen("next hours")
                End If
            End If

            If cboTiming_Mins.Text <> "0" Then
                If cboTiming_Mins.Text = "1" Then
                    Gen("; pause for 1 minute")
                    Gen("pause 60000")
                Else
                    Gen("; pause for " & cboTiming_Mins.Text & " minutes")
                    ' Gen strips the leading space, and "for" then indents the pause one level.
                    Gen(" for mins = 1 to " & cboTiming_Mins.Text)
                    Gen("  pause 60000")
                    Gen("next mins")
                End If
            End If

            If cboTiming_Secs.Text <> "0" Then
                Gen("; pause for " & cboTiming_Secs.Text & " seconds")
                ' Appending "000" turns seconds into milliseconds: "45" becomes "pause 45000".
                Gen("pause " & cboTiming_Secs.Text & "000")
            End If

            Gen("return")
        End If

        ' Read real Time Clock
        If selTiming_UseDs1307.Checked Then
            ' Reads seconds, minutes and hours as raw BCD bytes from register 0 of the DS1307.
            Gen("hi2csetup i2cmaster, %11010000, i2cslow, i2cbyte")
            Gen("hi2cin 0, (secs,mins,hours)")
            ' Bit 7 of the raw seconds byte makes its value $80 or more, and the generated code
            ' then jumps to the time-not-set routine.
            If chkAdvanced_CheckDs1307IsSet.Checked Then
                Gen("; check DS1307 time has been set")
                Gen("if secs >= $80 then rtc_time_not_set", "time not set")
            End If
            Gen("")
            Gen("; Convert to decimal then add offset")
            ' The current time is converted to decimal so the interval can be added to it.
            Gen("gosub bcd_decimal")
            Gen("")
            Gen("let data0 = secs")
            Gen("let data1 = mins")
            Gen("let data2 = hours")
            Gen("")
            ' data0 to data2 hold the target time; the sensor readings in them were already saved
            ' by save_data before wait_time runs.
            Gen("Add_Secs:")
            ' Adds the interval to the current time with one carry per field. For 23:59:50 plus 15
            ' s this gives 05 s, then 60 minutes becomes 00 with a carry, then 24 hours becomes 0.
            ' Whole hours in the minutes and whole days in the hours are taken out here, so that
            ' one carry is enough: 90 minutes adds 1 hour and 30 minutes, 50 hours adds 2 hours.
            Gen("let data0 = data0 + " & cboTiming_Secs.Text)
            ' Seconds are at most 59 + 59 = 118, so one subtraction of 60 is enough.
            If chkAdvanced_GenerateAdvancedCode.Checked Then
                ' just check if we actually need to add a minute
                Gen("if data0 >= 60 then")
                Gen("  let data0 = data0 - 60")
                Gen("  let data1 = data1 + 1")
                Gen("end if")
            Else
                ' just check if we actually need to add a minute
                Gen("if data0 < 60 then Add_Mins")
                Gen("; Secs is now greater than 60 so add 1 to minute instead")
                Gen("let data0 = data0 - 60")
                Gen("let data1 = data1 + 1")
            End If
            Gen("")
            Gen("Add_Mins:")
            ' The combo text goes through Val and Mod 60: 90 minutes adds 30 here, and the whole
            ' hour is added below.
            Gen("let data1 = data1 + " & (Val(cboTiming_Mins.Text) Mod 60))
            If chkAdvanced_GenerateAdvancedCode.Checked Then
                ' just check if we actually need to add an hour
                Gen("if data1 >= 60 then")
                Gen("  let data1 = data1 - 60")
                Gen("  let data2 = data2 + 1")
                Gen("end if")
            Else
                ' just check if we actually need to add an hour
                Gen("if data1 < 60 then Add_Hours")
                Gen("; Mins is now greater than 60 so add 1 to hour instead")
                Gen("let data1 = data1 - 60")
                Gen("let data2 = data2 + 1")
            End If

            Gen("")
            Gen("Add_Hours:")
            ' \ binds tighter than +, so this is hours + minutes \ 60, then Mod 24: 1 hour and 90
            ' minutes gives (1 + 1) Mod 24 = 2.
            Gen("let data2 = data2 + " & ((Val(cboTiming_Hours.Text) + Val(cboTiming_Mins.Text) \ 60) Mod 24))
            If chkAdvanced_GenerateAdvancedCode.Checked Then
                Gen("if data2 >= 24 then")
                Gen("  let data2 = data2 - 24")
                Gen("end if")
            Else
                ' In the non-advanced form, a result below 24 jumps to read_rtc, skipping the
                ' correction.
                Gen("if data2 < 24 then read_rtc")
                Gen("; Hours is now greater than 24 so correct")
                Gen("let data2 = data2 - 24")
            End If
            Gen("")
            Gen("; Read rtc to test alarm")
            ' Advanced mode uses do ... loop until; otherwise read_rtc is both the loop label and
            ' the jump target above.
            If chkAdvanced_GenerateAdvancedCode.Checked Then
                Gen("do")
            Else
                Gen("read_rtc:")
            End If
            ' The clock is polled again and converted to decimal on each pass, so it can be
            ' compared with the decimal target.
            Gen("hi2csetup i2cmaster, %11010000, i2cslow, i2cbyte")
            Gen("hi2cin 0, (secs,mins,hours)")
            Gen("")
            Gen("gosub bcd_decimal")
            Gen("")
            ' Hours, minutes and seconds must all match, so the wait ends only on the exact target
            ' second.
            If chkAdvanced_GenerateAdvancedCode.Checked Then
                '  Only alarm at exact time set.
                Gen("loop until hours = data2 and mins = data1 and secs = data0")
            Else
                ' Any mismatch goes back to read_rtc.
                Gen("if secs <> data0 then read_rtc")
                Gen("if mins <> data1 then read_rtc")
                Gen("if hours <> data2 then read_rtc")
            End If
            Gen("")
            Gen("return")

            ' Create Decimals From BCD Numbers
            Gen("; * Convert BCD to decimal")
            ' Shared by both DS1307 reads in this routine; it converts secs, mins and hours in
            ' place, using temp_byte as scratch space.
            Gen("bcd_decimal:")
            ' Convert the numbers from BCD to decimals
            Gen("let temp_byte = secs & %11110000 / 16 * 10")
            ' PICAXE evaluates expressions strictly left to right. For $45, masking gives 64, /16
            ' gives 4 and *10 gives 40; masking with %00001111 gives 5, and adding temp_byte gives
            ' 45.
            Gen("let secs = secs & %00001111 + temp_byte")
            Gen("let temp_byte = mins & %11110000 / 16 * 10")
            Gen("let mins = mins & %00001111 + temp_byte")
            Gen("let temp_byte = hours & %11110000 / 16 * 10")
            Gen("let hours = hours & %00001111 + temp_byte")
            Gen("return")

        End If


        ' Read real Time Clock and wait for desired time
        If selTiming_UseDs1307AtSetTime.Checked Then
            ' Set-time mode: wait_time begins with this sleep and then runs into
            ' wait_for_time_match, while initialisation calls the label directly.
            Gen("sleep 30", "wait a minute so no re-trigger")
            Gen("")
            ' Polls the clock until the chosen month, day, hour and minute match; "All" fields are
            ' left out of the test.
            Gen("wait_for_time_match:")
            If chkAdvanced_GenerateAdvancedCode.Checked Then
                Gen("do")
            End If
            ' Each pass sleeps before reading, so the clock is not polled continuously.
            Gen("sleep 10")
            Gen("hi2csetup i2cmaster, %11010000, i2cslow, i2cbyte")
            ' Reads six registers starting at 0; the fourth goes into temp_byte and is not used
            ' afterwards.
            Gen("hi2cin 0,(secs,mins,hours,temp_byte,day,month)")
            If chkAdvanced_CheckDs1307IsSet.Checked Then
                Gen("; check DS1307 time has been set")
                Gen("if secs >= $80 then rtc_time_not_set", "time not set")
            End If
            ' The comparisons use the raw BCD registers, so the two-digit decimal text with "$" in
            ' front is a hex literal equal to the clock value: day "15" becomes $15.
            Dim sDay As String = cboTiming_Day.Text
            Dim sHour As String = cboTiming_Hour.Text
            Dim sMin As String = cboTiming_Min.Text
            Dim sMonth As String = cboTiming_Month.Text
            ' InStr finds the month's position in the packed string, and (position + 2) \ 3 gives
            ' 1 to 12: "Mar" is found at 7, and (7 + 2) \ 3 = 3, written as "03".
            If sMonth <> "All" Then
                ' Set to a number from 1-12
                sMonth = TwoDigit((InStr("JanFebMarAprMayJunJulAugSepOctNovDec", sMonth) + 2) \ 3)
            End If

            ' Both forms test the same fields; advanced mode joins them into one loop until
            ' condition.
            If chkAdvanced_GenerateAdvancedCode.Checked Then
                Gen(";if alarm not correct just loop")
                ' Month and day clauses each end with " and " and are added only when not "All";
                ' hours and minutes are always included, so the condition is always well formed.
                Dim oprAlarm As String = "loop until "
                If sMonth <> "All" Then oprAlarm &= "month=$" & sMonth & " and "
                If sDay <> "All" Then oprAlarm &= "day=$" & sDay & " and "
                oprAlarm &= "hours=$" & sHour & " and "
                oprAlarm &= "mins=$" & sMin
                Gen(oprAlarm)
            Else
                Gen(";if alarm not correct just loop")
                ' Any mismatch goes back to the top of the routine for another sleep and read.
                If sMonth <> "All" Then Gen("if month <> $" & sMonth & " then wait_for_time_match")
                If sDay <> "All" Then Gen("if day   <> $" & sDay & " then wait_for_time_match")
                Gen("if hours <> $" & sHour & " then wait_for_time_match")
                Gen("if mins  <> $" & sMin & " then wait_for_time_match")
            End If
            ' Returns to main once the minute matches.
            Gen("return")
        End If

        ' Check DS1307 is set
        If chkAdvanced_CheckDs1307IsSet.Checked Then
            ' Emitted only under the same option that emits the jumps to rtc_time_not_set, so the
            ' label exists whenever something jumps to it.
            Gen("; * DS1307 Time Is Not Set")
            Gen("; fast flash the red LED")
            ' Endless fast red flash; a program that reaches this label takes no readings.
            Gen("rtc_time_not_set:")
            If chkAdvanced_GenerateAdvancedCode.Checked Then
                Gen("do")
            End If
            Gen("high", Pin("B.2"), "turn on red LED")
            Gen("pause 250")
            Gen("low", Pin("B.2"), "turn off red LED")
            Gen("pause 250")
            If chkAdvanced_GenerateAdvancedCode.Checked Then
                Gen("loop")
            Else
                Gen("goto rtc_time_not_set")
            End If
        End If

        ' Increment Address
        Gen("; * Increment Address")
        ' inc_address has no return of its own; it runs on into check_if_full, whose return ends
        ' the call from main.
        Gen("inc_address:")
        ' The address is written to internal eeprom after each reading, so it survives a reset and
        ' marks the top of the data for read_init.
        Gen("let address = address + 1", "increment address")
        Gen("write 0, address.lsb", "remember address in internal eeprom")
        Gen("write 1, address.msb")

        'Check If Memory Is Full
        Gen("; * Check If Memory Is Full")
        Gen("check_if_full:")
        ' With 512 readings, address 511 returns and address 512 goes on to memory_is_full.
        If chkAdvanced_GenerateAdvancedCode.Checked Then
            Gen("if address < " & cboMemory_Readings.Text & " then")
            Gen("return")
            Gen("end if")
        Else
            Gen("if address >= " & cboMemory_Readings.Text & " then memory_is_full")
            Gen("return")
        End If

        ' Memory Is Full
        Gen("; * Memory Is Full")
        ' The red LED stays on, then this code runs on into read_init and never goes back to main.
        Gen("memory_is_full:")
        Gen("high", Pin("B.2"), "turn on red LED")


        ' Data Transfer
        Gen("; * Datalink Transfer")
        ' After memory fills, the program serves Datalink downloads indefinitely.
        Gen("read_init:")
        Gen("")
        ' top_address is loaded from the same internal eeprom bytes that inc_address updates.
        Gen("read 0, top_address.lsb", "determine top address of memory used")
        Gen("read 1, top_address.msb")
        Gen("")
        ' The serrxd option counts only while it is enabled (18M2 hardware), so a tick left from
        ' an 18M2 choice is ignored for the 18X.
        If chkAdvanced_UseSerRxdAndSerTxd.Enabled And chkAdvanced_UseSerRxdAndSerTxd.Checked Then
            Gen("serrxd (""G"")", "Wait for GO signal")
        Else
            ' Otherwise the program waits on a serin pin for the "G" request.
            Gen("serin", Pin("C.6") & ", N4800, (""G"")", "Wait for GO signal")
        End If
        Gen("")
        Gen("; send sensor information")
        Dim opr As String
        ' The header and the data rows choose their output command with the same test, so both go
        ' to the same port.
        If chkAdvanced_UseSerRxdAndSerTxd.Enabled And chkAdvanced_UseSerRxdAndSerTxd.Checked Then
            opr = "sertxd"
        Else
            opr = "serout " & Pin("B.7") & ", N4800,"
        End If
        ' Header columns follow the same checkbox tests as the data rows below, so the names line
        ' up with the values.
        opr &= " ( ""Address"","
        If chkInputSensor_Pin0.Checked Then opr &= "COM,""" & SensorName(0, True) & ""","
        If chkInputSensor_Pin1.Checked Then opr &= "COM,""" & SensorName(1, True) & ""","
        If chkInputSensor_Pin2.Checked Then opr &= "COM,""" & SensorName(2, True) & ""","
        If chkInputSensor_Pin7.Checked Then opr &= "COM,""" & SensorName(7, True) & ""","
        ' The header is one line: "Address" followed by a comma and name for each selected sensor.
        opr &= "CR,LF )"
        Gen(opr)
        Gen("")
        ' Data is sent from address 0 up to, but not including, top_address.
        Gen("let address = 0", "start with first sensor data")
        Gen("")
        ' Both loop forms test the address only after sending, so the row for address 0 is sent
        ' even when nothing has been logged.
        If chkAdvanced_GenerateAdvancedCode.Checked Then
            Gen("do")
        Else
            Gen("send_data:")
        End If
        ' read_data loads data0 to data7 for the current address using the same memory layout that
        ' save_data wrote.
        Gen("gosub read_data", "retrieve the data and send it")
        If chkAdvanced_UseSerRxdAndSerTxd.Enabled And chkAdvanced_UseSerRxdAndSerTxd.Checked Then
            opr = "sertxd"
        Else
            opr = "serout " & Pin("B.7") & ",N4800,"
        End If
        opr &= " (#address,"
        If chkInputSensor_Pin0.Checked Then opr &= "COM,#data0,"
        If chkInputSensor_Pin1.Checked Then opr &= "COM,#data1,"
        If chkInputSensor_Pin2.Checked Then opr &= "COM,#data2,"
        If chkInputSensor_Pin7.Checked Then opr &= "COM,#data7,"
        opr &= "CR,LF)"
        Gen(opr)
        ' Both loop forms stop once address reaches top_address.
        Gen("let address = address + 1", "point to next data")
        If chkAdvanced_GenerateAdvancedCode.Checked Then
            Gen("loop until address >= top_address")
            Gen("")
        Else
            ' In the non-advanced form, the loop jumps back to send_data until the end is reached.
            Gen("if address < top_address then send_data")
            Gen("")
            Gen("all_done:")
        End If
        Gen("")
        Gen("; after all data sent then send a null character")
        Gen("pause 10")
        ' A zero byte follows the last row, sent on the same port as the data.
        If chkAdvanced_UseSerRxdAndSerTxd.Enabled And chkAdvanced_UseSerRxdAndSerTxd.Checked Then
            Gen("sertxd (0)")
        Else
            Gen("serout", Pin("B.7") & ", N4800, (0)")
        End If
        Gen("")
        Gen("; ready for another datalink download")
        ' Returns to wait for the next "G", so the data can be downloaded more than once.
        Gen("goto read_init")

        ' Read Data From Eeprom
        Gen("; * Read Data From Eeprom")
        Gen("read_data:")
        ' True makes each Gen_LoadOrSave call emit hi2cin reads into data0 to data7.
        Gen_MemoryAccess(True)
        Gen("return")

        Gen("; * End of Program")

        Return o
    End Function

    ' Condtionally generate code if the Generate option is checked
    Public Sub Gen_If(ByVal generate As Boolean, Optional ByVal opc As String = "", Optional ByVal opr As String = "", Optional ByVal comment As String = "")
        ' Lets callers skip a line based on a checkbox without their own If block.
        If generate Then
            Gen(opc, opr, comment)
        End If
    End Sub

    ' Generate a BASIC statement from the parts
    Public Sub Gen(Optional ByVal opc As String = "", Optional ByVal opr As String = "", Optional ByVal comment As String = "")

        ' Each call ends in one of these ways: a blank line, a label line, a comment or banner, a
        ' recursive call on a split opc, or one formatted statement with indent changes before and
        ' after it.
        Dim s As String

        ' The label must be on its own line but the comment can follow it
        ' To keep the lines short move comments onto their own line
        ' except for comments following a symbol definition as they tend
        ' to be short.
        If opc.Length = 0 Then
            ' Just a carriage return on its own line
            o = o & vbCrLf
            ' An empty opc always gives a blank line, whatever opr and comment hold.
            Exit Sub
        End If

        ' When this option is ticked, a statement's comment is written as its own line above the
        ' statement instead of at COMMENT_COLUMN.
        If chkAdvanced_PutCommentsOnTheLeft.Checked Then
            ' If a comment is specified and it is not a symbol definition then put
            ' the comment on a line of its own
            If Len(comment) Then
                ' Symbol lines keep their comment inline. For other lines, the recursive call with
                ' "; comment" is split at the space and printed as a plain comment at the current
                ' indent.
                If opc <> "symbol" Then
                    ' Generate the comment as a separate line and then don't process 
                    ' it after this if statement
                    Gen("; " & comment, "", "")
                    ' Cleared so the statement below is written without a trailing comment.
                    comment = ""
                End If
            End If
        End If

        ' Text starting with ";" is never treated as a label, even if it ends with a colon.
        If opc.Substring(0, 1) <> ";" Then
            ' A label such as "main:" is written at column 0, and indent is then set to one level
            ' so the routine body below it is indented.
            If opc.Substring(opc.Length - 1, 1) = ":" Then
                ' A label on ots own and always with no indent
                o = o & opc & vbCrLf
                indent = ""
                ' Labels therefore also reset any nesting left open before them.
                GenIndent()
                Exit Sub
            End If
        End If

        ' Remove all leading spaces from the opc
        While opc.Substring(0, 1) = " "
            ' Leading spaces in caller strings, such as " for mins", are removed here; the indent
            ' comes only from the indent field.
            opc = opc.Substring(1, opc.Length - 1)
        End While

        ' InStr is 1-based, so Ipos - 1 is the length of the first word and Substring(Ipos) is the
        ' rest after the space.
        Dim Ipos As Integer = InStr(opc, " ")
        ' Gen("read 0, address.lsb", "get address to write to") becomes Gen("read", "0,
        ' address.lsb", "get address to write to"): the old opr becomes the comment, and the third
        ' argument of this call is not passed on.
        If Ipos Then
            ' The command and rest of line occur together e.g. "gosub address"
            ' Split into the two commands and then regenerate the line
            Gen(opc.Substring(0, Ipos - 1), opc.Substring(Ipos, opc.Length - Ipos), opr)
            ' The recursive call may split again only when the new opc still contains a space; the
            ' first word has none, so it runs the statement path.
            Exit Sub
        End If

        ' Process keywords that start a block: If, Else, For
        Select Case opc
            ' Only a bare ";" opc reaches here. Text like ";if alarm" splits into ";if", which
            ' goes through the ordinary statement path instead.
            Case ";"
                ' A comment line - don't indent. If comment is preceded by * on its own
                ' then put a blank line before it
                If (opr.Substring(0, 1) = "*") Then
                    ' A comment starting with "*" opens a new section: a blank line, a three-line
                    ' banner, another blank line, and indent reset to column 0.
                    o = o & vbCrLf
                    indent = ""
                    ' Drops the "* " prefix, so "* Symbols" becomes "Symbols".
                    opr = Trim(opr.Substring(2, opr.Length - 2))
                    s = ""
                    ' Builds a row of stars as long as the title, so all three banner lines have
                    ' the same width.
                    While s.Length < opr.Length
                        s = s & "*"
                    End While
                    ' For "Symbols" (7 characters), the top and bottom lines are "; " plus 19
                    ' stars and the middle line is "; ***** Symbols *****", all 21 characters
                    ' wide.
                    o = o & "; ******" & s & "******" & vbCrLf
                    o = o & "; ***** " & opr & " *****" & vbCrLf
                    o = o & "; ******" & s & "******" & vbCrLf
                    o = o & vbCrLf
                    Exit Sub
                Else
                    ' generate the comment and leave the indent alone
                    o = o & indent & "; " & opr & vbCrLf
                    Exit Sub
                End If

            ' "next" closes a for block, so it steps back one level before being written, in line
            ' with its "for".
            Case "next"
                GenOutdent()
                ' In advanced mode "next mins" is written as plain "next".
                If chkAdvanced_GenerateAdvancedCode.Checked Then opr = "" ' don't use the loop counter if in advanced mode

            ' These are written one level out, in line with their do or if; "else" then indents
            ' again below.
            Case "loop", "else"
                GenOutdent()

            ' Only "end if" closes a block; the split has already moved "if" into opr.
            Case "end"
                If opr = "if" Then GenOutdent()

        End Select

        ' Start this line with current indentation level
        s = indent
        ' Advanced mode writes "let data0 = secs" as "data0 = secs". The test is on the exact
        ' keyword, after any split.
        If opc = "let" And chkAdvanced_GenerateAdvancedCode.Checked Then
            ' In advanced mode don't use "let"
            If opr.Length Then s = s & opr
        Else
            ' Add the command and the operand to the start of the line
            s = s & opc
            ' If there is an operand then add it
            If opr.Length Then s = s & " " & opr
        End If

            ' Comments (if present) follow at the comment column
            If comment.Length Then
                ' Pads to COMMENT_COLUMN: "high B.3" (8 characters) gets 34 spaces, so " ; "
                ' starts at position 42. Longer lines get no padding.
                While s.Length < COMMENT_COLUMN
                    s = s & " "
                End While
                ' The comment may have been cleared above when comments are moved onto their own
                ' line.
                s = s & " ; " & comment
            End If

        ' Add this generated line to the output
        o = o & s & vbCrLf

        ' Process keywords that start a block: If, Else, For, Do
        Select Case opc
            ' The lines after these keywords are indented one level until the matching next, loop
            ' or else steps back.
            Case "for", "do", "else"
                GenIndent()
            ' Only a block "if ... then" with nothing after "then" opens a level: "if data0 >= 60
            ' then" indents, while "if data0 < 60 then Add_Mins" is a jump and does not.
            Case "if"
                ' Only generate an indent for a block if statements, not a simple test
                If opr.Substring(opr.Length - 5, 5) = " then" Then GenIndent()
        End Select

    End Sub

    ''' <summary>
    ''' B.5 is always emitted. B.6 follows the same three conditions Updated uses for the
    ''' write-protect checkbox, so a box left ticked while disabled adds nothing.
    ''' </summary>
    Private Sub Gen_WriteProtect()
        Gen("high", Pin("B.5"), "write protect AXE110 eeprom")
        ' Pin B.6 is also the LCD line, which is why this depends on the option being enabled.
        If chkOutputs_UseEepromWriteProtect.Enabled Then
            If (selMemory_4x24LC256.Checked Or selMemory_8x24LC256.Checked) Then
                If chkOutputs_UseEepromWriteProtect.Checked Then
                    ' write protect AXE111
                    Gen("high", Pin("B.6"), "write protect AXE111 eeprom")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The exact counterpart of Gen_WriteProtect, driving the same pins low; save_data emits it
    ''' before the writes and Gen_WriteProtect after them.
    ''' </summary>
    Private Sub Gen_WriteEnable()
        Gen("low", Pin("B.5"), "write enable AXE110 eeprom")
        If chkOutputs_UseEepromWriteProtect.Enabled Then
            If (selMemory_4x24LC256.Checked Or selMemory_8x24LC256.Checked) Then
                If chkOutputs_UseEepromWriteProtect.Checked Then
                    ' write enable AXE111
                    Gen("low", Pin("B.6"), "write enable AXE111 eeprom")
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' flgLoading is a field rather than a parameter of Gen_LoadOrSave, so it must be set here
    ''' before any of those calls. Only one memory option can be checked, so exactly one block below
    ''' runs and its labels appear once per direction.
    ''' </summary>
    Private Sub Gen_MemoryAccess(ByVal loading As Boolean)
        ' Loading eeprom data
        flgLoading = loading

        ' Separates the memory code from the preceding write-enable lines or label.
        Gen("")

        ' Single 24LC16B - 512 by readings only maximum
        If selMemory_1x24LC16B.Checked Then
            ' The 24LC16B holds 512 readings: addresses 0 to 255 use the first group of slave
            ' addresses and 256 to 511 use the second, one block per sensor in each group.
            Gen("; Single 24LC16B. Input0 in block 0,4, input1 in block 1,5")
            Gen("; Single 24LC16B. Input2 in block 2,6, input7 in block 3,7")
            Gen("")
            ' Advanced mode emits if/else/end if. Otherwise, jumps to separate read or save labels
            ' split the two halves, because read_data and save_data each need their own label
            ' names.
            If chkAdvanced_GenerateAdvancedCode.Checked Then
                Gen("if address <= 255 then")
            Else
                ' Reading uses read_high_address, and saving uses save_high_address.
                If flgLoading Then
                    Gen("if address > 255 then read_high_address")
                Else
                    Gen("if address > 255 then save_high_address")
                End If
                Gen("")
            End If
            ' Low half: each selected sensor gets its own hi2csetup with byte addressing, then
            ' accesses the shared address.
            Gen_LoadOrSave(chkInputSensor_Pin0.Checked, "address", "0", "%10100000", "i2cslow", "i2cbyte")
            Gen_LoadOrSave(chkInputSensor_Pin1.Checked, "address", "1", "%10100010", "i2cslow", "i2cbyte")
            Gen_LoadOrSave(chkInputSensor_Pin2.Checked, "address", "2", "%10100100", "i2cslow", "i2cbyte")
            Gen_LoadOrSave(chkInputSensor_Pin7.Checked, "address", "7", "%10100110", "i2cslow", "i2cbyte")
            ' For reads, the low half ends with return and the caller's return ends the high half.
            ' For saves, a goto skips to save_done so the caller's write-protect step still runs.
            If chkAdvanced_GenerateAdvancedCode.Checked Then
                Gen("else")
            ElseIf flgLoading Then
                Gen("return")
                Gen("")
                Gen("read_high_address:")
            Else
                Gen("goto save_done")
                Gen("")
                Gen("save_high_address:")
            End If
            ' Maps 256 to 511 back to 0 to 255: address 300 is stored at 44 in the upper blocks.
            Gen("let temp_word = address - 256")
            ' Same sensors and order as the low half, using the second group of slave addresses.
            Gen_LoadOrSave(chkInputSensor_Pin0.Checked, "temp_word", "0", "%10101000", "i2cslow", "i2cbyte")
            Gen_LoadOrSave(chkInputSensor_Pin1.Checked, "temp_word", "1", "%10101010", "i2cslow", "i2cbyte")
            Gen_LoadOrSave(chkInputSensor_Pin2.Checked, "temp_word", "2", "%10101100", "i2cslow", "i2cbyte")
            Gen_LoadOrSave(chkInputSensor_Pin7.Checked, "temp_word", "7", "%10101110", "i2cslow", "i2cbyte")
            If chkAdvanced_GenerateAdvancedCode.Checked Then
                Gen("end if")
            Else
                ' save_done is emitted only for saving, as the target of the goto above.
                If Not flgLoading Then
                    Gen("")
                    Gen("save_done:")
                End If
            End If
        End If

        ' Single 24LC256. Input0 from address 0, input1 from address 4096
        ' This allows a maximum of 4096 readings
        If selMemory_1x24LC256.Checked Then
            ' One chip, four 4096-byte regions, one per sensor, which is why this choice offers at
            ' most 4096 readings.
            Gen("; Single 24LC256. Input0 from address 0, input1 from address 4096")
            Gen("; Single 24LC256. Input2 from address 8192, input7 from address 12288")
            Gen("")
            ' Set once; the calls below pass an offset but no bus speed, so Gen_LoadOrSave emits
            ' no hi2csetup of its own.
            Gen("i2cslave %10100000, i2cslow, i2cword")
            ' Sensor 0 uses address unchanged, because an empty offset emits no let.
            Gen_LoadOrSave(chkInputSensor_Pin0.Checked, "address", "0")
            ' Each later sensor reads or writes at address + offset in temp_word: address 10 for
            ' sensor 1 means byte 4106.
            Gen_LoadOrSave(chkInputSensor_Pin1.Checked, "temp_word", "1", "4096")
            Gen_LoadOrSave(chkInputSensor_Pin2.Checked, "temp_word", "2", "8192")
            Gen_LoadOrSave(chkInputSensor_Pin7.Checked, "temp_word", "7", "12288")
        End If

        ' 4x 24LC256. Input0 in IC0, input1 in IC1
        ' 4x 24LC256. Input2 in IC2, input7 in IC3
        ' This allows a maximum of 16380 readings (4 x 4095)
        If selMemory_4x24LC256.Checked Then
            ' Each sensor has its own chip and all four use the same word address, so the reading
            ' count stays within one chip.
            Gen("; 4x 24LC256. Input0 in IC0, input1 in IC1")
            Gen("; 4x 24LC256. Input2 in IC2, input7 in IC3")
            Gen("")
            ' Word addressing (i2cword) is used because these addresses go beyond one byte.
            Gen_LoadOrSave(chkInputSensor_Pin0.Checked, "address", "0", "%10100000", "i2cslow", "i2cword")
            Gen_LoadOrSave(chkInputSensor_Pin1.Checked, "address", "1", "%10100010", "i2cslow", "i2cword")
            Gen_LoadOrSave(chkInputSensor_Pin2.Checked, "address", "2", "%10100100", "i2cslow", "i2cword")
            Gen_LoadOrSave(chkInputSensor_Pin7.Checked, "address", "7", "%10100110", "i2cslow", "i2cword")
        End If

        ' 8x 24LC256. Input0 in IC0,4, input1 in IC1,5
        ' 8x 24LC256. Input2 in IC2,6, input7 in IC3,7
        ' This allows a maximum of 32750 readings (8 x 4095)
        If selMemory_8x24LC256.Checked Then
            ' Eight chips in two banks: addresses up to 16383 use chips 0 to 3, and higher
            ' addresses use chips 4 to 7.
            Gen("; 8x 24LC256. Input0 in IC0,4, input1 in IC1,5")
            Gen("; 8x 24LC256. Input2 in IC2,6, input7 in IC3,7")
            Gen("")
            ' Same split pattern and labels as the 24LC16B block, with the boundary at 16384.
            If chkAdvanced_GenerateAdvancedCode.Checked Then
                Gen("if address <= 16383 then")
            Else
                If flgLoading Then
                    Gen("if address > 16383 then read_high_address")
                Else
                    Gen("if address > 16383 then save_high_address")
                End If
                Gen("")
            End If
            ' Low bank: one chip per sensor, accessed directly by address.
            Gen_LoadOrSave(chkInputSensor_Pin0.Checked, "address", "0", "%10100000", "i2cslow", "i2cword")
            Gen_LoadOrSave(chkInputSensor_Pin1.Checked, "address", "1", "%10100010", "i2cslow", "i2cword")
            Gen_LoadOrSave(chkInputSensor_Pin2.Checked, "address", "2", "%10100100", "i2cslow", "i2cword")
            Gen_LoadOrSave(chkInputSensor_Pin7.Checked, "address", "7", "%10100110", "i2cslow", "i2cword")
            If chkAdvanced_GenerateAdvancedCode.Checked Then
                Gen("else")
            ElseIf flgLoading Then
                Gen("return")
                Gen("")
                Gen("read_high_address:")
            Else
                Gen("goto save_done")
                Gen("")
                Gen("save_high_address:")
            End If
            ' Maps the high bank back to zero: address 16390 becomes 6 on chips 4 to 7.
            Gen("let temp_word = address - 16384")
            Gen_LoadOrSave(chkInputSensor_Pin0.Checked, "temp_word", "0", "%10101000", "i2cslow", "i2cword")
            Gen_LoadOrSave(chkInputSensor_Pin1.Checked, "temp_word", "1", "%10101010", "i2cslow", "i2cword")
            Gen_LoadOrSave(chkInputSensor_Pin2.Checked, "temp_word", "2", "%10101100", "i2cslow", "i2cword")
            Gen_LoadOrSave(chkInputSensor_Pin7.Checked, "temp_word", "7", "%10101110", "i2cslow", "i2cword")
            If chkAdvanced_GenerateAdvancedCode.Checked Then
                Gen("end if")
            Else
                If Not flgLoading Then
                    Gen("")
                    Gen("save_done:")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Emits the access code for one sensor value. The direction comes from flgLoading, and the
    ''' optional arguments choose between a bus setup and an address offset.
    ''' </summary>
    Private Sub Gen_LoadOrSave(ByVal generate As Boolean, _
            ByVal address As String, ByVal dataNum As String, _
            Optional ByVal i2cAddr As String = "", _
            Optional ByVal i2cSlow As String = "", _
            Optional ByVal i2cByte As String = "")

        ' Unselected sensors produce no code, so their dataN variables are neither read nor
        ' written.
        If generate Then
            ' Reading emits one hi2cin into dataN; saving writes it and reads it back to check.
            If flgLoading Then

                Gen("; read " & SensorName(Val(dataNum)))
                ' With a bus speed given, i2cAddr is the slave address for hi2csetup; without one,
                ' a non-empty i2cAddr is a byte offset added to address.
                If i2cSlow <> "" Then
                    Gen("hi2csetup i2cmaster, " & i2cAddr & ", " & i2cSlow & ", " & i2cByte)
                Else
                    If i2cAddr <> "" Then
                        ' Emits "let temp_word = address + 4096". In advanced mode Gen drops the
                        ' "let".
                        Gen("let", address & " = address + " & i2cAddr)
                    End If
                End If
                ' The address expression is either the shared address or the offset temp_word set
                ' just above.
                Gen("hi2cin " & address & ", (data" & dataNum & ")")
            Else
                Gen("; save " & SensorName(Val(dataNum)))
                If i2cSlow <> "" Then
                    Gen("hi2csetup i2cmaster, " & i2cAddr & ", " & i2cSlow & ", " & i2cByte)
                Else
                    If i2cAddr <> "" Then
                        Gen("let", address & " = address + " & i2cAddr)
                    End If
                End If
                ' Writes the reading and, after the pause, reads it back into temp_byte.
                Gen("hi2cout " & address & ", (data" & dataNum & ")")
                ' Gives the EEPROM time to finish its internal write before the read-back.
                Gen("pause 10")
                ' The read-back uses the same address expression as the write.
                Gen("hi2cin " & address & ", (temp_byte)")
                ' A mismatch jumps to ee_error, which never returns, so a failed write stops
                ' logging.
                Gen("if temp_byte <> data" & dataNum & " then ee_error")
            End If
        End If
    End Sub

#End Region

#Region "Utility Functions"

    ''' <summary>
    ''' Turns "B.6" into "6" for the 18X and leaves it unchanged for the 18M2, so callers always
    ''' pass the 18M2 port.pin form.
    ''' </summary>
    Private Function Pin(ByVal s As String) As String
        If tabMission_Using18M2() Then Return s
        ' Keeps only the last character, which assumes single-digit pin numbers such as those used
        ' in this file.
        Return s.Substring(s.Length - 1, 1)
    End Function

    ''' <summary>
    ''' Returns the trimmed user name for a sensor channel, or a fallback. The short form is used
    ''' inside eeprom and serial strings, and the long form in generated comments.
    ''' </summary>
    Private Function SensorName(ByVal channel As Integer, Optional ByVal shortName As Boolean = False)
        ' If no name is available return a meaningful description
        Dim s As String = ""
        ' Only channels 0, 1, 2 and 7 have name boxes.
        Select Case channel
            Case 0 : s = txtInputSensor_Pin0.Text
            Case 1 : s = txtInputSensor_Pin1.Text
            Case 2 : s = txtInputSensor_Pin2.Text
            Case 7 : s = txtInputSensor_Pin7.Text
            ' Any other channel, -1 in GenerateCode, returns the trimmed mission name with no
            ' fallback when it is blank.
            Case Else : Return Trim(txtMission_MissionName.Text)
        End Select
        ' A name of only spaces counts as blank.
        s = Trim(s)
        If Len(s) = 0 Then
            If shortName Then
                ' Str adds a leading space, so channel 0 gives "Sensor 0".
                s = "Sensor" & Str(channel)
            Else
                ' Gives "sensor on pin C.0" on the 18M2 and "sensor on pin 0" on the 18X.
                s = "sensor on pin " & Pin("C." & LTrim(Str(channel)))
            End If
        End If
        Return s
    End Function

#End Region

#Region "Add Indentation To Lines"

    ''' <summary>
    ''' Called after labels and block-opening keywords; each call adds exactly one level.
    ''' </summary>
    Private Sub GenIndent()

        ' Add indentation
        If chkAdvanced_UseTabForIndentation.Checked Then
            ' One tab per level when tab indentation is ticked; otherwise INDENT_SPACES spaces.
            indent = indent & vbTab
        Else
            For n = 1 To INDENT_SPACES : indent = indent & " " : Next n
        End If

    End Sub

    ''' <summary>
    ''' Removes one level by length, so it assumes the same tab-or-space choice as when the level
    ''' was added.
    ''' </summary>
    Private Sub GenOutdent()

        If chkAdvanced_UseTabForIndentation.Checked Then
            ' Drops one tab character.
            indent = indent.Substring(0, indent.Length - 1)
        Else
            ' Drops INDENT_SPACES characters, which is one level added by GenIndent in space mode.
            indent = indent.Substring(0, indent.Length - INDENT_SPACES)
        End If

    End Sub

#End Region

End Class
