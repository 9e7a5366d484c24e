Imports System.ComponentModel
Imports System.IO
Imports PWMOUT_Wizard

Public Class PwmoutTests

    Private Shared Function Open() As PWMOUT_Wizard.PWMOUT_Wizard
        Dim form As New PWMOUT_Wizard.PWMOUT_Wizard()
        ' The same 08M2 chip file as the CGRAM tests is used, read from their folder.
        SetCommandLine(form, Path.Combine(CgramTests.ChipFolder, "PICAXE-08M2.xml"))
        form.Show()
        Return form
    End Function

    ''' <summary>
    ''' Types text into a box and leaves it, as a user does, returning the text the box then holds.
    ''' </summary>
    Private Shared Function EnterAndLeave(box As TextBox, text As String) As String
        box.Text = text
        CallPrivate(box, "OnValidating", New CancelEventArgs())
        Return box.Text
    End Function

    <Fact>
    Public Sub LoadsPinsClocksAndDividersOfTheChip()
        Using form = Open()
            Assert.Equal("PWMOUT Wizard (PICAXE-08M2)", form.Text)
            Assert.Equal({"C.2"}, form.cboPins.Items.Cast(Of String)())
            Assert.Equal({"4 MHz", "8 MHz", "16 MHz", "32 MHz"}, form.cboClock.Items.Cast(Of String)())
            Assert.Equal({"None (PWMDIV1)", "PWMDIV4", "PWMDIV16"}, form.cboPwmDiv.Items.Cast(Of String)())
            ' The frequency is clock / (4 × (period + 1) × divider). At 4 MHz, the lowest is
            ' 4,000,000 / (4 × 256 × 16), about 244, and the highest is 4,000,000 / (4 × 2) =
            ' 500000. At 8 MHz both limits double.
            Assert.Equal("Frequency (244Hz to 500000Hz):", form.labFrequency.Text)
            Assert.True(form.btnCalculate.Enabled)

            form.cboClock.SelectedItem = "8 MHz"
            Assert.Equal("Frequency (488Hz to 1000000Hz):", form.labFrequency.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CalculateBuildsThePwmoutCommandAndItsCharacteristics()
        Using form = Open()
            form.btnCalculate.PerformClick()
            ' 10000 Hz at 4 MHz needs 4 × (period + 1) = 400, so the period is 99. At 50% the duty
            ' value is one below half of 400, which is 199. 199 / 400 is 49.75%, shown as 50.
            Assert.Equal("pwmout C.2, 99, 199", form.txtResult.Text)
            Assert.True(form.btnCopyToClipboard.Enabled)
            Assert.Equal("99", form.txtPeriodValue.Text)
            Assert.Equal("10000", form.txtGeneratedFrequency.Text)
            Assert.Equal("50", form.txtGeneratedDuty.Text)

            ' Below clock/4/256 a divider is needed.
            form.txtFrequency.Text = "1000"
            ' Changing the frequency disables Copy until Calculate is run again, so a result that
            ' no longer fits cannot be copied.
            Assert.False(form.btnCopyToClipboard.Enabled)
            form.btnCalculate.PerformClick()
            ' 4,000,000 / 4 / 256 is about 3906, above 1000, so a divider is needed. PWMDIV4 is
            ' chosen: 4,000,000 / (4 × 4 × 250) = 1000, so the period is 249 and the duty value is
            ' 2 × 250 − 1 = 499.
            Assert.Equal("pwmout pwmdiv4, C.2, 249, 499", form.txtResult.Text)
            Assert.Equal("PWMDIV4", form.cboPwmDiv.Text)
            Assert.Equal("1000", form.txtGeneratedFrequency.Text)

            ClickOn(form.chkAddComment)
            ' The comment appends the frequency, the duty and the clock to the command.
            Assert.Equal("pwmout pwmdiv4, C.2, 249, 499 ; 1000Hz at 50% @ 4MHz", form.txtResult.Text)

            Assert.Single(CloseMessageBoxes(Sub() form.btnCopyToClipboard.PerformClick()))
            Assert.Equal(form.txtResult.Text, Clipboard.GetText())

            form.txtFrequency.Text = "20000"
            form.btnCalculate.PerformClick()
            ' 20000 Hz needs no divider: 4,000,000 / (4 × 50) gives period 49 and duty 99. The
            ' comment box stays ticked from before.
            Assert.Equal("pwmout C.2, 49, 99 ; 20000Hz at 50% @ 4MHz", form.txtResult.Text)
            Assert.Equal("20000", form.txtGeneratedFrequency.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FieldsAreDefaultedOrClampedWhenLeft()
        Using form = Open()
            Assert.Equal("10000", EnterAndLeave(form.txtFrequency, ""))
            Assert.Equal("500000", EnterAndLeave(form.txtFrequency, "900000"))
            Assert.Equal("244", EnterAndLeave(form.txtFrequency, "100"))
            Assert.Equal("50", EnterAndLeave(form.txtDutyPercent, ""))
            Assert.Equal("100", EnterAndLeave(form.txtDutyPercent, "150"))
            Assert.Equal("255", EnterAndLeave(form.txtPeriodValue, "300"))
            Assert.Equal("1023", EnterAndLeave(form.txtDutyValue, "2000"))
            ' On leaving a field, an empty frequency becomes 10000, values outside 244 to 500000
            ' are clamped, and an empty duty percent becomes 50, capped at 100. The period is
            ' capped at 255 and the duty value at 1023, and text that is not a number becomes 0.
            Assert.Equal("0", EnterAndLeave(form.txtDutyValue, "x"))

            Dim letter As New KeyPressEventArgs("a"c)
            CallPrivate(form.txtFrequency, "OnKeyPress", letter)
            Assert.True(letter.Handled)
            Dim digit As New KeyPressEventArgs("7"c)
            CallPrivate(form.txtDutyValue, "OnKeyPress", digit)
            ' Letters are swallowed by marking the key press as handled; digits go through.
            Assert.False(digit.Handled)
        End Using
    End Sub

    <Fact>
    Public Sub AChipWithoutPwmoutPinsIsRefusedAndTheProgramEnds()
        ' End would end the test run too, so the program runs on its own, as its starter runs it.
        Dim exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PWMOUTWizard.exe")
        Dim chip = Path.Combine(CgramTests.ChipFolder, "PICAXE-08.xml")
        ' The window is found by its title with xdotool and answered with Return. The program must
        ' then exit within 10 seconds.
        Using program = Process.Start(New ProcessStartInfo("mono", $"""{exe}"" ""{chip}""") With {.UseShellExecute = False})
            Dim message As String = ""
            ' Polling 100 times at 100 ms waits up to about 10 seconds for the message to appear.
            For i = 1 To 100
                message = Xdotool("search --name ""Incorrect PICAXE Type""")
                If message <> "" Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.NotEqual("", message)
            Xdotool("windowfocus " & message)
            Xdotool("key Return")
            Assert.True(program.WaitForExit(10000))
        End Using
    End Sub

    Private Shared Function Xdotool(arguments As String) As String
        Using tool = Process.Start(New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' The output is read to the end before WaitForExit, so a full output pipe cannot hold
            ' the tool up. Trim removes the trailing newline, so an empty result means no window
            ' was found.
            Dim output = tool.StandardOutput.ReadToEnd()
            tool.WaitForExit()
            Return output.Trim()
        End Using
    End Function

    <Fact>
    Public Sub CharacteristicsComeFromClockDividerPeriodAndDutyValue()
        Using form = Open()
            form.TabControl1.SelectedTab = form.TabPage2
            form.cboPwmDivClock.SelectedItem = "8 MHz"
            form.cboPwmDiv.SelectedItem = "PWMDIV16"
            form.txtPeriodValue.Text = "99"
            form.txtDutyValue.Text = "200"
            form.btnCalculateGeneratedOutput.PerformClick()
            ' At 8 MHz with PWMDIV16 and period 99: 8,000,000 / (4 × 100 × 16) = 1250 Hz, and the
            ' duty is 200 / 400 = 50%.
            Assert.Equal("1250", form.txtGeneratedFrequency.Text)
            Assert.Equal("50", form.txtGeneratedDuty.Text)

            form.txtDutyValue.Text = "0"
            form.btnCalculateGeneratedOutput.PerformClick()
            ' A duty value of 0 gives no output, so the frequency is shown as 0.
            Assert.Equal("0", form.txtGeneratedFrequency.Text)
        End Using
    End Sub

End Class
