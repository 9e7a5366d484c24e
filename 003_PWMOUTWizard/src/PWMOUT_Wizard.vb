' A form that turns a chosen pin, clock, frequency and duty percentage into a pwmout command line,
' and also turns raw period, duty and divisor values back into the frequency and duty they
' produce. The chip file path comes from the first command-line argument. LoadLists reads it into
' ChipToLoad, and that chip's pin, clock and divisor lists fill the combo boxes. Calculate picks
' the smallest divisor that can reach the requested frequency and derives period and duty. It then
' copies those values into the reverse panel and calls CalculateGeneratedOutput, so both panels
' agree. Any input change clears the matching output, and btnCopyToClipboard.Enabled doubles as
' the marker that txtResult holds a current result.
Imports System.ComponentModel

Public Class PWMOUT_Wizard

    ''' <summary>
    ''' Chip description set by LoadLists. It stays Nothing when loading fails, and btnCalculate
    ''' then stays disabled.
    ''' </summary>
    Private ChipToLoad As Chip
    ''' <summary>
    ''' Frequency bounds for the selected clock, set by ShowMinMaxFrequency and used to clamp
    ''' txtFrequency. Calculate has its own local minFrequency and never changes these.
    ''' </summary>
    Private minFrequency, maxFrequency As Integer

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Args(0) throws when no argument is given. The empty Catch then leaves both buttons
        ' disabled and every list empty.
        Dim Args As ObjectModel.ReadOnlyCollection(Of String) = My.Application.CommandLineArgs
        Try
            btnCalculate.Enabled = False
            btnCopyToClipboard.Enabled = False

            LoadLists(Args(0))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cboPins_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPins.SelectedIndexChanged
        txtResult.Text = ""
        btnCopyToClipboard.Enabled = False
    End Sub

    Private Sub cboClock_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboClock.SelectedIndexChanged
        txtResult.Text = ""
        btnCopyToClipboard.Enabled = False
        Try
            ShowMinMaxFrequency(cboClock.Text)
            ' Re-clamps the frequency box to the new clock's range, using the minimum as the
            ' default when the text is empty or not a number.
            ValidateTextBox(txtFrequency, minFrequency, minFrequency, maxFrequency)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtFrequency_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFrequency.KeyPress
        ' Only digits and backspace (character 8) are accepted; every other key press is
        ' discarded.
        If Not (IsNumeric(e.KeyChar)) AndAlso e.KeyChar <> Chr(Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtFrequency_Validating(sender As Object, e As CancelEventArgs) Handles txtFrequency.Validating
        ' Empty or unparseable text becomes 10000 Hz, and values outside the range from
        ' ShowMinMaxFrequency are clamped to it.
        ValidateTextBox(txtFrequency, minFrequency, 10000, maxFrequency)
    End Sub

    Private Sub txtFrequency_TextChanged(sender As Object, e As EventArgs) Handles txtFrequency.TextChanged
        txtResult.Text = ""
        btnCopyToClipboard.Enabled = False
    End Sub

    Private Sub txtDutyPercent_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDutyPercent.KeyPress
        If Not (IsNumeric(e.KeyChar)) AndAlso e.KeyChar <> Chr(Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtDutyPercent_Validating(sender As Object, e As CancelEventArgs) Handles txtDutyPercent.Validating
        ' Duty percentage is clamped to 0..100 and defaults to 50.
        ValidateTextBox(txtDutyPercent, 0, 50, 100)
    End Sub

    Private Sub txtDutyPercent_TextChanged(sender As Object, e As EventArgs) Handles txtDutyPercent.TextChanged
        txtResult.Text = ""
        btnCopyToClipboard.Enabled = False
    End Sub

    Private Sub btnCalculate_Click(sender As Object, e As EventArgs) Handles btnCalculate.Click
        Try
            txtResult.Text = ""
            btnCopyToClipboard.Enabled = False
            ' The text boxes are converted implicitly to Calculate's Integer parameters. An empty
            ' or non-numeric value throws before Calculate runs, and the empty Catch leaves the
            ' result blank.
            Dim sResult As String = Calculate(cboPins.Text, cboClock.Text, txtFrequency.Text, txtDutyPercent.Text, chkAddComment.Checked, ChipToLoad)
            If sResult <> "" Then
                txtResult.Text = sResult
                btnCopyToClipboard.Enabled = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub chkAddComment_CheckStateChanged(sender As Object, e As EventArgs) Handles chkAddComment.CheckStateChanged
        Try
            ' An enabled copy button means txtResult holds a current result, so only then is it
            ' rebuilt with or without the trailing comment.
            If btnCopyToClipboard.Enabled Then
                txtResult.Text = Calculate(cboPins.Text, cboClock.Text, txtFrequency.Text, txtDutyPercent.Text, chkAddComment.Checked, ChipToLoad)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnCopyToClipboard_Click(sender As Object, e As EventArgs) Handles btnCopyToClipboard.Click
        Try
            Clipboard.SetText(txtResult.Text)
            MsgBox("The BASIC code has been copied to the clipboard and can now be pasted into the PICAXE Editor.", MsgBoxStyle.Information, "Copy")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cboPwmDivClock_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPwmDivClock.SelectedIndexChanged
        txtGeneratedFrequency.Text = ""
        txtGeneratedDuty.Text = ""
    End Sub

    Private Sub cboPwmDiv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPwmDiv.SelectedIndexChanged
        txtGeneratedFrequency.Text = ""
        txtGeneratedDuty.Text = ""
    End Sub

    Private Sub txtPeriodValue_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPeriodValue.KeyPress
        If Not (IsNumeric(e.KeyChar)) AndAlso e.KeyChar <> Chr(Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtPeriodValue_Validating(sender As Object, e As CancelEventArgs) Handles txtPeriodValue.Validating
        ' Period range is 0..255, with a default of 0.
        ValidateTextBox(txtPeriodValue, 0, 0, 255)
    End Sub

    Private Sub txtPeriodValue_TextChanged(sender As Object, e As EventArgs) Handles txtPeriodValue.TextChanged
        txtGeneratedFrequency.Text = ""
        txtGeneratedDuty.Text = ""
    End Sub

    Private Sub txtDutyValue_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDutyValue.KeyPress
        If Not (IsNumeric(e.KeyChar)) AndAlso e.KeyChar <> Chr(Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtDutyValue_Validating(sender As Object, e As CancelEventArgs) Handles txtDutyValue.Validating
        ' Duty value range is 0..1023, with a default of 0. CalculateGeneratedOutput further caps
        ' it at period*4+3.
        ValidateTextBox(txtDutyValue, 0, 0, 1023)
    End Sub

    Private Sub txtDutyValue_TextChanged(sender As Object, e As EventArgs) Handles txtDutyValue.TextChanged
        txtGeneratedFrequency.Text = ""
        txtGeneratedDuty.Text = ""
    End Sub

    Private Sub btnCalculateGeneratedOutput_Click(sender As Object, e As EventArgs) Handles btnCalculateGeneratedOutput.Click
        Try
            CalculateGeneratedOutput()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Try
            Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub LoadLists(xFilePath As String)
        Try
            ' When LoadProperties returns Nothing, every combo box is left empty and Calculate
            ' stays disabled.
            ChipToLoad = Chip.LoadProperties(xFilePath)

            If ChipToLoad Is Nothing Then
                Chip.ClearComboBox(cboPins)
                Chip.ClearComboBox(cboClock)
                Chip.ClearComboBox(cboPwmDivClock)
                Chip.ClearComboBox(cboPwmDiv)
                btnCalculate.Enabled = False
                Return
            End If

            ' A chip with no PWM pins ends the whole application after the message, not just this
            ' form.
            If ChipToLoad.PwmOut_Pins.Count = 0 Then
                MsgBox("This wizard does not support the " & ChipToLoad.PicaxeName, MsgBoxStyle.Critical, "Incorrect PICAXE Type")
                End
            End If
            Me.Text = "PWMOUT Wizard (" & ChipToLoad.PicaxeName & ")"

            Chip.LoadComboBox(cboPins, ChipToLoad.PwmOut_Pins, "", "")
            Chip.LoadComboBox(cboClock, ChipToLoad.Pwmout_ClockSpeeds_GetAsBindingListOfString("MHz"), "", "")
            Chip.LoadComboBox(cboPwmDivClock, ChipToLoad.Pwmout_ClockSpeeds_GetAsBindingListOfString("MHz"), "", "")

            ' Item text must match what Calculate writes into cboPwmDiv and what
            ' CalculateGeneratedOutput parses: either 'None (PWMDIV1)' or 'PWMDIV' followed by the
            ' number.
            cboPwmDiv.Items.Clear()
            cboPwmDiv.Items.Add("None (PWMDIV1)")
            cboPwmDiv.Text = "None (PWMDIV1)"
            ' Index 0 is skipped, matching Calculate, which starts at divisor 1 and reads divisors
            ' only from index 1 on. Later entries equal to 1 are also left out, so divisor 1
            ' appears only as the None item.
            For i As Integer = 1 To ChipToLoad.Pwmout_DivValues.Count - 1 'skip 1st
                Dim xDiv As Integer = ChipToLoad.Pwmout_DivValues(i)
                If xDiv <> 1 Then
                    cboPwmDiv.Items.Add("PWMDIV" & xDiv)
                End If
            Next

            btnCalculate.Enabled = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ShowMinMaxFrequency(sClock As String)
        Try
            ' A clock item such as '4MHz' is cut to '4' before Val. Text of three characters or
            ' fewer goes to Val unchanged.
            If sClock.Length > 3 Then
                If sClock.Substring(sClock.Length - 3, 3).ToUpper = "MHZ" Then
                    sClock = Trim(sClock.Substring(0, sClock.Length - 3))
                End If
            End If
            Dim SystemClock As Integer = Val(sClock)
            Dim divisor As Integer = 1

            ' The highest frequency is computed while divisor is still 1: 4 MHz gives 4 * 250000 /
            ' 2 = 500000 Hz.
            maxFrequency = SystemClock * 250000 / 2 / divisor

            If ChipToLoad.Pwmout_DivValues.Count > 0 Then
                ' The lowest frequency uses the last divisor and the full 256-count period. If
                ' that entry were 64, 4 MHz would give 1000000 / 256 / 64 = 61.03, stored as 61.
                divisor = ChipToLoad.Pwmout_DivValues(ChipToLoad.Pwmout_DivValues.Count - 1)
            Else
                divisor = 1
            End If
            minFrequency = SystemClock * 250000 / 256 / divisor
            ' Str puts a leading space before positive numbers, so only the minimum is LTrimmed
            ' and the maximum keeps the space after 'to'.
            labFrequency.Text = Foreign(0, "Frequency (") & LTrim(Str(minFrequency)) & Foreign(0, "Hz to") & Str(maxFrequency) & Foreign(0, "Hz):")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' ChipToLoad and minFrequency here are a parameter and a local that hide the fields of the
    ''' same names, so the label's bounds are left untouched.
    ''' </summary>
    Private Function Calculate(sPin As String, sClock As String, frequency As Integer, percent As Integer, flgAddComment As Boolean, ByRef ChipToLoad As Chip) As String
        Try
            'clock
            If sClock.Length > 3 Then
                If sClock.Substring(sClock.Length - 3, 3).ToUpper = "MHZ" Then
                    sClock = Trim(sClock.Substring(0, sClock.Length - 3))
                End If
            End If
            Dim SystemClock As Integer = Val(sClock)
            Dim divisor As Integer
            Dim period As Integer
            Dim duty As Integer
            Dim prescaleIndex As Integer = 0
            Dim minFrequency As Integer

            'calc prescaler
            divisor = 1
            Dim xDivValue As Boolean = True
            ' Steps through Pwmout_DivValues from index 1 until the frequency reaches the minimum
            ' for the current divisor, or the list ends and the last divisor is kept. At 4 MHz and
            ' 1000 Hz, divisor 1 gives a minimum of 3906, which is too high; if DivValues(1) were
            ' 4, the minimum would become 977 and the loop would stop.
            While xDivValue = True
                xDivValue = False
                minFrequency = SystemClock * 250000 / 256 / divisor
                If frequency < minFrequency Then
                    prescaleIndex += 1
                    If prescaleIndex < ChipToLoad.Pwmout_DivValues.Count Then
                        divisor = ChipToLoad.Pwmout_DivValues(prescaleIndex)
                        xDivValue = True                                        'check again
                    End If
                End If
            End While

            'TON = (PERIOD+1) * PRE-SCALER / CLOCK
            'PERIOD = (TON * CLOCK / PRESCALER) - 1
            'DUTY = (PWM VALUE / PERIOD PLUS 3) * 100% = PWM VALUE / PERIOD PLUS 3 * 4(BITS)
            period = (SystemClock * 250000) / (frequency * divisor) - 1

            ' Frequencies outside the reachable range are pinned to the nearest usable period
            ' instead of failing.
            If period < 1 Then period = 1
            If period > 255 Then period = 255
            ' Multiplication binds tighter than integer division, so 50% with period 249 gives 50
            ' * 999 \ 100 = 499.
            duty = percent * (period * 4 + 3) \ 100
            If duty > period * 4 + 3 Then duty = period * 4 + 3

            ' For the example above this builds pwmout pwmdiv4, then the pin, then , 249, 499.
            ' Str's leading spaces supply the space after each comma.
            Dim sResult As String = "pwmout"
            If divisor <> 1 Then
                sResult &= " pwmdiv" & LTrim(Str(divisor)) & ","
            End If
            sResult &= " " & sPin & ","
            sResult &= Str(period) & ","
            sResult &= Str(duty)
            If flgAddComment Then
                sResult &= " ;"
                sResult &= Str(frequency)
                sResult &= Foreign(0, "Hz at")
                sResult &= Str(percent) & "%"
                sResult &= " @" & Str(SystemClock) & "MHz"
            End If

            ' Copies the results into the reverse panel. The TextChanged handlers of the period
            ' and duty boxes clear the generated fields, so CalculateGeneratedOutput must run
            ' after these assignments to refill them.
            cboPwmDivClock.Text = cboClock.Text
            ' cboPwmDiv is a drop-down list, so the text must be one of the items LoadLists added.
            If divisor = 1 Then
                cboPwmDiv.Text = "None (PWMDIV1)"
            Else
                cboPwmDiv.Text = "PWMDIV" & divisor
            End If
            txtPeriodValue.Text = period
            txtDutyValue.Text = duty
            CalculateGeneratedOutput()

            Calculate = sResult
        Catch ex As Exception
            ' Any failure inside returns an empty string, which the callers treat as no result.
            ' One example is a frequency of zero, where the division yields infinity and the
            ' Integer assignment overflows.
            Calculate = ""
        End Try
    End Function

    Private Sub CalculateGeneratedOutput()
        Try
            Dim SystemClock As Integer
            Dim DivisorValue As Integer

            'divisor value
            Dim sDivisorValue As String = cboPwmDiv.Text
            ' 'None' or 'None (PWMDIV1)' means divisor 1. Any other text is read as the number
            ' after the six characters 'PWMDIV', so 'PWMDIV16' gives 16.
            Select Case sDivisorValue
                Case "None"
                    DivisorValue = 1
                Case "None (PWMDIV1)"
                    DivisorValue = 1
                Case Else
                    DivisorValue = CInt(sDivisorValue.Substring(6, sDivisorValue.Length - 6))
            End Select

            'clock
            Dim sClock As String = cboPwmDivClock.Text
            If sClock.Length > 3 Then
                If sClock.Substring(sClock.Length - 3, 3).ToUpper = "MHZ" Then
                    sClock = Trim(sClock.Substring(0, sClock.Length - 3))
                End If
            End If
            ' The implicit conversion throws for a non-numeric clock, and the empty Catch exits
            ' without writing the generated fields.
            SystemClock = sClock

            'period
            Dim period As Integer = txtPeriodValue.Text
            Dim duty As Integer = txtDutyValue.Text

            ' A zero period or duty shows 0 for both outputs instead of computing.
            If period = 0 Or duty = 0 Then
                txtGeneratedFrequency.Text = "0"
                txtGeneratedDuty.Text = "0"
                Exit Sub
            End If
            Dim Hz As Double
            ' Reverses the period formula: 4 MHz, period 249 and divisor 4 give 1000000 / 250 / 4
            ' = 1000 Hz.
            Hz = (SystemClock * 250000) / (period + 1)
            Hz = Hz / DivisorValue
            Dim maxDutyValue As Integer = period * 4 + 3
            If duty > maxDutyValue Then duty = maxDutyValue
            ' Duty 499 out of 999 is 49.95%, shown as 50.
            Dim percentDuty As Double = (duty * 100) / (maxDutyValue)
            txtGeneratedFrequency.Text = CInt(Math.Round(Hz))
            txtGeneratedDuty.Text = CInt(Math.Round(percentDuty))
        Catch
        End Try
    End Sub

    'Foreign function
    '--------------------------------------------------------------------------------------------------
    Public Function Foreign(ByVal n As Integer, ByVal s As String) As String
        ' Returns the text unchanged; n is not used.
        Foreign = s
    End Function

    ''' <summary>
    ''' Parses the box, using defaultValue for empty or unparseable text, then clamps to
    ''' minValue..maxValue. Only when something changed does it write the value back, select it and
    ''' refocus the box. Returns True when the text was altered; no caller here uses the return
    ''' value.
    ''' </summary>
    Public Function ValidateTextBox(ByRef t As TextBox, minValue As Integer, defaultValue As Integer, maxValue As Integer) As Boolean
        Dim bBeenChanged As Boolean = False
        Dim result As Integer = defaultValue
        With t
            If .Text = "" Then
                result = defaultValue
                bBeenChanged = True
            Else
                Try
                    result = CInt(.Text)
                Catch
                    'error
                    result = defaultValue
                    bBeenChanged = True
                End Try
            End If
            If result < minValue Then
                result = minValue
                bBeenChanged = True
            ElseIf result > maxValue Then
                result = maxValue
                bBeenChanged = True
            End If
            If bBeenChanged Then
                .Text = result
                .Select(0, .Text.Length)    'SelectAll
                .Focus()
            End If
        End With
        Return bBeenChanged
    End Function

End Class
