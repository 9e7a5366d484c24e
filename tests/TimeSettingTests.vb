Imports RTC_Time_Setting_Wizard

''' <summary>
''' Drives the time-setting form through its controls, then checks its on-screen state and the
''' program text it builds for each clock chip.
''' </summary>
Public Class TimeSettingTests

    ''' <summary>
    ''' Shows the form, switches to manual mode, then picks each value; day is set after year and
    ''' month because the day list depends on both.
    ''' </summary>
    Private Shared Function OpenManual(year As Integer, month As Integer, day As Integer, hour As Integer, minute As Integer, second As Integer) As Time_Setting_Wizard
        Dim form As New Time_Setting_Wizard()
        form.Show()
        form.optSetTimeManually.Checked = True
        form.cboYear.SelectedItem = year
        form.cboMonth.SelectedItem = month
        form.cboDay.SelectedItem = day
        form.cboHour.SelectedItem = hour
        form.cboMinute.SelectedItem = minute
        form.cboSeconds.SelectedItem = second
        Return form
    End Function

    <Theory>
    <InlineData(2024, 2, 29)>
    <InlineData(2023, 2, 28)>
    <InlineData(2000, 2, 29)>
    <InlineData(2023, 4, 30)>
    <InlineData(2023, 12, 31)>
    Public Sub DayListFollowsMonthAndLeapYear(year As Integer, month As Integer, days As Integer)
        ' Starting on 31 January forces the fallback: switching 2023 to April leaves 30 items and
        ' moves the selection from 31 to 30. The year 2000 keeps 29 February because it is
        ' divisible by 400.
        Using form = OpenManual(year, 1, 31, 0, 0, 0)
            form.cboMonth.SelectedItem = month
            Assert.Equal(days, form.cboDay.Items.Count)
            ' A day past the month's end falls back to its last day.
            Assert.Equal(days, form.cboDay.SelectedItem)
        End Using
    End Sub

    ''' <summary>
    ''' In PC-clock mode the timer runs and the lists are disabled but show today's date; manual
    ''' mode stops the timer and enables the lists, and going back reverses both.
    ''' </summary>
    <Fact>
    Public Sub StartsOnThePcClockAndManualModeFreesTheLists()
        Using form As New Time_Setting_Wizard()
            form.Show()
            Assert.True(form.optSetTimeFromPc.Checked)
            Assert.True(form.timerTicker.Enabled)
            Assert.False(form.cboYear.Enabled)
            Assert.Equal(Date.Now.Year, form.cboYear.SelectedItem)
            Assert.Equal(Date.Now.Month, form.cboMonth.SelectedItem)
            Assert.Equal(Date.Now.Day, form.cboDay.SelectedItem)

            form.optSetTimeManually.Checked = True
            Assert.False(form.timerTicker.Enabled)
            Assert.True(form.cboYear.Enabled)
            Assert.True(form.cboSeconds.Enabled)

            form.optSetTimeFromPc.Checked = True
            Assert.True(form.timerTicker.Enabled)
            Assert.False(form.cboSeconds.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub CopyPutsTheDs1307ProgramOnTheClipboard()
        Using form = OpenManual(2024, 3, 5, 14, 7, 9)
            ' Assert.Single requires the Copy click to show exactly one message box.
            Dim shown = CloseMessageBoxes(Sub() form.btnCopy.PerformClick())
            Assert.Single(shown)
            Dim code As String = Clipboard.GetText()
            ' Each field is written as its decimal digits after a $, so 14:07:09 gives $14, $07
            ' and $09, and 2024 splits into century $20 and year $24.
            Assert.Contains("  century = $20" & vbCrLf & "  year    = $24" & vbCrLf & "  month   = $03" & vbCrLf &
                            "  day     = $05" & vbCrLf & "  dow     = $03" & vbCrLf & "  hour    = $14" & vbCrLf &
                            "  mins    = $07" & vbCrLf & "  secs    = $09" & vbCrLf & "  control = $00" & vbCrLf, code)
            ' The DS1307 gets its control byte in the same write as the time, starting at register
            ' 0.
            Assert.Contains("  hi2cout 0, (secs, mins, hour, dow, day, month, year, control)", code)
            Assert.DoesNotContain("high 5", code)
        End Using
    End Sub

    <Theory>
    <InlineData(False, "  control = $04")>
    <InlineData(True, "  control = $00")>
    Public Sub Ds3231WritesItsControlRegisterApart(flashAt1Hz As Boolean, control As String)
        Using form = OpenManual(2024, 3, 5, 14, 7, 9)
            form.optDs3231.Checked = True
            form.chkFlashOutputAt1Hz.Checked = flashAt1Hz
            Dim code = CStr(CallPrivate(form, "GenerateCode"))
            Assert.Contains(control & vbCrLf, code)
            Assert.Contains("  hi2cout 0, (secs, mins, hour, dow, day, month, year)" & vbCrLf & "  hi2cout $0E, (control,0)", code)
        End Using
    End Sub

    <Fact>
    Public Sub Ds1307On1HzAndOnTheDataloggerDrivesItsLeds()
        Using form = OpenManual(2024, 3, 5, 14, 7, 9)
            form.optDS1307_OnAxe110_DataLogger.Checked = True
            form.chkFlashOutputAt1Hz.Checked = True
            Dim code = CStr(CallPrivate(form, "GenerateCode"))
            Assert.StartsWith("symbol secs", code)
            Assert.Contains("  high 5  ' write protect eeprom", code)
            Assert.Contains("  control = $10", code)
            Assert.Contains("ok:" & vbCrLf & "  high 3", code)
            Assert.Contains("fail:" & vbCrLf & "  high 2", code)
        End Using
    End Sub

End Class
