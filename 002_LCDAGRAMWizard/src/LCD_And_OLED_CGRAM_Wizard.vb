' Lets the user draw an 8-row by 5-column custom character on a grid of clickable squares and
' turns it into two serout lines of BASIC: one that sends only the chosen address and one that
' sends 254, a value built from that address, and eight row bytes. On load, the chip file named by
' the first command-line argument supplies the pin list, the address list is built, the grid is
' laid over picPixels, and then the option buttons are set, and their handlers recolour the grid
' and regenerate the code. Each pixel's on/off state lives only in its square's BackColor, so the
' click toggle, the mode handlers and PixelIsSet all rely on the same two colour pairs. Any change
' to pin, address, number base, chip or a square calls CalculateResults to rebuild both text
' boxes.
Option Strict On
Option Explicit On 

Imports System.Collections.ObjectModel
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms


Public Class LCD_And_OLED_CGRAM_Wizard


    ''' <summary>
    ''' Chip read from the file given on the command line, or Nothing when loading returned nothing;
    ''' only its Output_Pins are used here.
    ''' </summary>
    Private ChipToLoad As Chip

    ''' <summary>
    ''' Grid squares indexed (row 0-7, column 0-4); entries stay Nothing until PlaceSquare fills
    ''' them, and PixelIsSet treats those as unset.
    ''' </summary>
    Private picBoxes(7, 4) As PictureBox

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim args As ReadOnlyCollection(Of String) = My.Application.CommandLineArgs

        Try
            ' With no argument the chip file is "", which LoadLists reports as not found.
            LoadLists(If(args.Count > 0, args.Item(0), ""))
            SetCboAddress()

            ' The grid is built before the option buttons are set below, because their handlers
            ' read and recolour every square.
            Dim ud As Integer
            Dim lr As Integer
            For ud = 0 To 7
                For lr = 0 To 4
                    PlaceSquare(ud, lr)
                Next
            Next

            ' Setting these can raise the CheckedChanged handlers, which refresh the address list,
            ' the colours and the generated code.
            Me.optAXE033.Checked = True
            Me.optLCD.Checked = True
            Me.optDecimal.Checked = True

        Catch ex As Exception
        End Try
    End Sub

    Private Sub optAXE033_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAXE033.CheckedChanged
        Try
            ' The button being unchecked also raises CheckedChanged, so only the newly checked one
            ' acts.
            If optAXE033.Checked = True Then
                SetCboAddress()
                CalculateResults()
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub optAXE133_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAXE133.CheckedChanged
        Try
            If optAXE133.Checked = True Then
                ' The chip choice changes the address labels (0-7 here, 8-15 for AXE033) and the
                ' row bytes, so both are redone.
                SetCboAddress()
                CalculateResults()
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub optLCD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optLCD.CheckedChanged
        Try
            If optLCD.Checked = True Then

                Dim ud As Integer
                Dim lr As Integer
                For ud = 0 To 7
                    For lr = 0 To 4
                        With picBoxes(ud, lr)
                            ' Each square is read before it is recoloured, and PixelIsSet counts
                            ' both Yellow and DarkGreen as on, so the drawn pattern survives the
                            ' switch from OLED colours to LCD colours.
                            If PixelIsSet(ud, lr) Then
                                .BackColor = Color.DarkGreen
                            Else
                                .BackColor = Color.LightGray
                            End If

                        End With
                    Next
                Next

                optAXE033.Text = "AXE033"
                optAXE133.Text = "AXE133"

            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub optOLED_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optOLED.CheckedChanged
        Try
            If optOLED.Checked = True Then

                Dim ud As Integer
                Dim lr As Integer
                For ud = 0 To 7
                    For lr = 0 To 4
                        With picBoxes(ud, lr)
                            ' Same carry-over as in LCD mode, mapping the pattern onto the
                            ' Yellow/DarkGray pair.
                            If PixelIsSet(ud, lr) Then
                                .BackColor = Color.Yellow
                            Else
                                .BackColor = Color.DarkGray
                            End If

                        End With
                    Next
                Next

                optAXE033.Text = "AXE033Y"
                optAXE133.Text = "AXE133Y"

            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub optDecimal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDecimal.CheckedChanged
        Try
            If optDecimal.Checked = True Then
                CalculateResults()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub optHexadecimal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optHexadecimal.CheckedChanged
        Try
            If optHexadecimal.Checked = True Then
                CalculateResults()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Typing a pin and picking one from the list both regenerate the code.
    ''' </summary>
    Private Sub cboPins_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPins.TextChanged, cboPins.SelectedIndexChanged
        Try

            CalculateResults()

        Catch ex As Exception
        End Try
    End Sub

    Private Sub cboAddress_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAddress.TextChanged, cboAddress.SelectedIndexChanged
        Try

            CalculateResults()

        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtUseCgRam_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUseCgRam.TextChanged
        Try
            ' Copying is offered only when there is generated text.
            btnCopyUseCgRam.Enabled = (txtUseCgRam.Text <> "")

        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtSetCgRam_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSetCgRam.TextChanged
        Try
            Me.btnCopySetCgRam.Enabled = (Me.txtUseCgRam.Text <> "")

        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnCopyUseCgRam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyUseCgRam.Click
        Try
            ' The clipboard is emptied first, then the generated line is placed on it.
            System.Windows.Forms.Clipboard.Clear()
            System.Windows.Forms.Clipboard.SetText(Me.txtUseCgRam.Text)
            MsgBox("The BASIC code has been copied to the clipboard and can now be pasted into the PICAXE Editor.", MsgBoxStyle.Exclamation, "Copy")

        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnCopySetCgRam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopySetCgRam.Click
        Try
            System.Windows.Forms.Clipboard.Clear()
            System.Windows.Forms.Clipboard.SetText(Me.txtSetCgRam.Text)
            MsgBox("The BASIC code has been copied to the clipboard and can now be pasted into the PICAXE Editor.", MsgBoxStyle.Exclamation, "Copy")

        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Try
            Me.Close()

        Catch ex As Exception
        End Try
    End Sub

    Private Sub LoadLists(ByVal xFilePath As String)
        Try
            ' When nothing is loaded the pin list is emptied, and CalculateResults then writes no
            ' code because it needs a pin.
            ChipToLoad = Chip.LoadProperties(xFilePath)

            If ChipToLoad Is Nothing Then
                Chip.ClearComboBox(cboPins)
            Else
                With ChipToLoad
                    Chip.LoadComboBox(cboPins, .Output_Pins, "", "")
                End With
            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Fills the address list with 8-15 when AXE033 is checked and 0-7 otherwise; Str puts a
    ''' leading space before positive numbers, hence LTrim.
    ''' </summary>
    Public Sub SetCboAddress()

        Try

            With Me.cboAddress
                Dim ud As Integer
                If .Items.Count = 0 Then
                    For ud = 0 To 7
                        If Me.optAXE033.Checked Then
                            .Items.Add(VB.LTrim(Str(ud + 8)))
                        Else
                            .Items.Add(VB.LTrim(Str(ud)))
                        End If
                    Next
                    .SelectedIndex = 0
                Else

                    ' Later calls relabel the items in place so the selected position is kept,
                    ' e.g. index 1 shows 9 for AXE033 and 1 otherwise.
                    For ud = 0 To 7
                        If Me.optAXE033.Checked Then
                            .Items(ud) = VB.LTrim(Str(ud + 8))
                        Else
                            .Items(ud) = VB.LTrim(Str(ud))
                        End If
                    Next
                    ' Text is reset from the kept index so the box shows the relabelled value;
                    ' with no selection the index lookup throws and the Catch leaves Text as it
                    ' was.
                    .Text = .Items.Item(.SelectedIndex).ToString
                End If
            End With 'cboAddress

        Catch ex As Exception
        End Try
    End Sub

#Region "Pictures & Clicks"
    ''' <summary>
    ''' Creates one grid square sized to an eighth of picPixels' height and a fifth of its width
    ''' (integer division) and positions it at row ud, column lr over picPixels.
    ''' </summary>
    Public Sub PlaceSquare(ByVal ud As Integer, ByVal lr As Integer)
        Try

            picBoxes(ud, lr) = New PictureBox

            With picBoxes(ud, lr)
                .Visible = True
                .Height = Me.picPixels.Height \ 8
                .Width = Me.picPixels.Width \ 5
                .Top = ud * .Height + Me.picPixels.Top
                .Left = lr * .Width + Me.picPixels.Left
                .BorderStyle = BorderStyle.Fixed3D
                .BackColor = Color.LightGray
                .Cursor = Cursors.Hand

                ' Both events go to the same toggle.
                AddHandler .Click, AddressOf ClickedOnSquare
                AddHandler .DoubleClick, AddressOf ClickedOnSquare
            End With

            Me.Controls.Add(picBoxes(ud, lr))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ClickedOnSquare(ByVal sender As Object, ByVal e As EventArgs)
        Try

            Dim p As PictureBox = CType(sender, PictureBox)

            ' Toggles within the current mode's colour pair (OLED DarkGray/Yellow, LCD
            ' LightGray/DarkGreen); any other colour is left as it is.
            Select Case p.BackColor
                Case Color.DarkGray
                    p.BackColor = Color.Yellow
                Case Color.Yellow
                    p.BackColor = Color.DarkGray
                Case Color.LightGray
                    p.BackColor = Color.DarkGreen
                Case Color.DarkGreen
                    p.BackColor = Color.LightGray
            End Select

            CalculateResults()

        Catch ex As Exception
        End Try
    End Sub

    Public Sub CalculateResults()
        Dim s As String
        Dim n As Integer

        Try
            ' Both a pin and an address are required; otherwise both text boxes keep their
            ' previous contents.
            If Me.cboPins.Text <> "" AndAlso Me.cboAddress.Text <> "" Then
                ' Only the address value is sent, e.g. pin text 1 and address 9 give "serout 1,
                ' N2400, (9)".
                s = "serout " + Me.cboPins.Text + ", N2400, (" + Me.cboAddress.Text + ")"
                Me.txtUseCgRam.Text = s

                ' After 254 comes 64 plus eight times the low three bits of the address, so
                ' addresses 9 and 1 both give 64 + 1*8 = 72 ($48); a non-numeric address throws
                ' here, after txtUseCgRam has already been set.
                s = "serout " + Me.cboPins.Text + ", N2400, (254," + _
                    FNnum(64 + (CType(Me.cboAddress.Text, Integer) And 7) * 8)
                ' One byte per grid row follows, top row first.
                For n = 0 To 7
                    s = s + "," + FNnum(PixelByteValue(n))
                Next
                s += ")"
                Me.txtSetCgRam.Text = s
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Packs one row into a 5-bit value with the leftmost column worth 16 and the rightmost worth
    ''' 1, e.g. columns 0 and 4 set give 17.
    ''' </summary>
    Private Function PixelByteValue(ByVal ud As Integer) As Integer
        PixelByteValue = 0

        Try
            If PixelIsSet(ud, 0) Then PixelByteValue += 16
            If PixelIsSet(ud, 1) Then PixelByteValue += 8
            If PixelIsSet(ud, 2) Then PixelByteValue += 4
            If PixelIsSet(ud, 3) Then PixelByteValue += 2
            If PixelIsSet(ud, 4) Then PixelByteValue += 1

            ' With AXE033 chosen, a row value below 8 (columns 0 and 1 both off) gets &H20 added,
            ' e.g. a row with only the rightmost pixel gives 33 instead of 1.
            If Me.optAXE033.Checked = True AndAlso PixelByteValue < 8 Then
                PixelByteValue += &H20
            End If

        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Formats a value for the BASIC text, either as decimal without Str's leading space or as "$"
    ''' and two hex digits. The "0" pad covers single-digit hex, e.g. 5 becomes "05" and then "$05",
    ''' and 72 becomes "048" and then "$48"; only the last two digits are kept.
    ''' </summary>
    Private Function FNnum(ByVal n As Integer) As String
        Try
            If Me.optHexadecimal.Checked = True Then
                Dim ss As String
                ss = "0" + Hex(n)
                Return "$" + ss.Substring(ss.Length - 2, 2)
            Else
                Return VB.LTrim(Str(n))
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Reads on/off from the square's colour: DarkGray and LightGray mean off, and every other
    ''' colour counts as on.
    ''' </summary>
    Private Function PixelIsSet(ByVal ud As Integer, ByVal lr As Integer) As Boolean

        Try
            Dim p As PictureBox
            p = picBoxes(ud, lr)

            If p Is Nothing Then
                Return False
            End If

            Select Case p.BackColor
                Case Color.DarkGray
                    Return False
                Case Color.LightGray
                    Return False
                Case Else
                    Return True
            End Select

        Catch ex As Exception
        End Try

    End Function
#End Region

End Class
