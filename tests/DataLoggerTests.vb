Imports AXE110_DataLogger_Wizard

Public Class DataLoggerTests

    ''' <summary>
    ''' Opens the wizard and ticks sensor 1 beside the two sensors ticked at start.
    ''' </summary>
    Private Shared Function Open() As AXE110_DataLogger_Wizard.AXE110_DataLogger_Wizard
        Dim form As New AXE110_DataLogger_Wizard.AXE110_DataLogger_Wizard()
        form.Show()
        ' ClickOn is used so that the tick reaches the form's handlers. Every test built on Open
        ' starts with three sensors, which the header line below lists as Light, Sensor 1 and
        ' Temperature.
        ClickOn(form.chkInputSensor_Pin1)
        Return form
    End Function

    Private Shared Function Code(form As AXE110_DataLogger_Wizard.AXE110_DataLogger_Wizard) As String
        ' GenerateCode is private, so it is reached by reflection. This returns the program text
        ' without going through the clipboard or a message box.
        Return CStr(CallPrivate(form, "GenerateCode"))
    End Function

    ''' <summary>
    ''' The Show and Copy buttons are switched on and off together, so checking both tells whether
    ''' the form takes its current settings as valid.
    ''' </summary>
    Private Shared Sub AssertButtons(form As AXE110_DataLogger_Wizard.AXE110_DataLogger_Wizard, enabled As Boolean)
        Assert.Equal(enabled, form.btnShowCode.Enabled)
        Assert.Equal(enabled, form.btnCopyCode.Enabled)
    End Sub

    <Fact>
    Public Sub HardwareDecidesTheMemoryAndDownloadOptions()
        Using form = Open()
            form.selMemory_4x24LC256.Checked = True
            AssertButtons(form, True)
            Assert.True(form.chkAdvanced_UseSerRxdAndSerTxd.Enabled)

            ' Index 2 is the hardware that PinsFollowThePicaxe shows producing #picaxe 18x. It
            ' disables both multi-chip memories and the serial-pin option, and the code buttons go
            ' off with them.
            form.cboMission_Hardware.SelectedIndex = 2
            Assert.False(form.selMemory_4x24LC256.Enabled)
            Assert.False(form.selMemory_8x24LC256.Enabled)
            Assert.False(form.chkAdvanced_UseSerRxdAndSerTxd.Enabled)
            AssertButtons(form, False)

            ' Index 3 enables the 8x memory again, and the code buttons come back.
            form.cboMission_Hardware.SelectedIndex = 3
            Assert.True(form.selMemory_8x24LC256.Enabled)
            AssertButtons(form, True)
        End Using
    End Sub

    <Fact>
    Public Sub AnIntervalOfZeroDisablesTheCode()
        Using form = Open()
            ' The interval is hours plus minutes plus seconds, starting at 0, 1 and 0 judging by
            ' the one-minute pause in EachTimingWaitsItsOwnWay. Setting minutes to 0 gives a total
            ' of 0, which turns the buttons off; 2 hours turns them on; 0 hours turns them off
            ' again; 45 seconds turns them on.
            form.cboTiming_Mins.SelectedItem = "0"
            AssertButtons(form, False)
            form.cboTiming_Hours.SelectedItem = "2"
            AssertButtons(form, True)
            form.cboTiming_Hours.SelectedItem = "0"
            AssertButtons(form, False)
            form.cboTiming_Secs.SelectedItem = "45"
            AssertButtons(form, True)
        End Using
    End Sub

    <Fact>
    Public Sub TheSetTimeDayMustFitItsMonth()
        Using form = Open()
            form.selTiming_UseDs1307AtSetTime.Checked = True
            ' Waiting for a set time replaces the interval, so the interval hours are disabled and
            ' the date fields are enabled.
            Assert.False(form.cboTiming_Hours.Enabled)
            Assert.True(form.cboTiming_Month.Enabled)
            form.cboTiming_Month.SelectedItem = "Feb"
            ' February has no 30th, so the buttons go off. March 30 is valid, April 31 is not, and
            ' "All" passes whatever the month.
            form.cboTiming_Day.SelectedItem = "30"
            AssertButtons(form, False)
            form.cboTiming_Month.SelectedItem = "Mar"
            AssertButtons(form, True)
            form.cboTiming_Month.SelectedItem = "Apr"
            form.cboTiming_Day.SelectedItem = "31"
            AssertButtons(form, False)
            form.cboTiming_Day.SelectedItem = "All"
            AssertButtons(form, True)
        End Using
    End Sub

    <Fact>
    Public Sub TheSerialLcdTakesTheWriteProtectPin()
        Using form = Open()
            form.selMemory_8x24LC256.Checked = True
            Assert.True(form.chkOutputs_UseEepromWriteProtect.Enabled)
            ClickOn(form.chkOutputs_UseSerialLcd)
            ' Both options use pin B.6: write protect in EachMemorySavesAndReadsItsOwnWay, and the
            ' serial LCD in SerialLcdAndPiezoFollowTheReadings. Ticking the LCD therefore takes
            ' the pin away from write protect.
            Assert.False(form.chkOutputs_UseEepromWriteProtect.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub CopyCodeGivesTheProgramForTheStartValues()
        ' A fresh form, not Open, leaves sensor 1 unticked, so the program marks it as not used.
        Using form As New AXE110_DataLogger_Wizard.AXE110_DataLogger_Wizard()
            form.Show()
            AssertButtons(form, True)
            form.txtMission_MissionName.Text = "Pond"
            Assert.Single(CloseMessageBoxes(Sub() form.btnCopyCode.PerformClick()))
            Dim copied = Clipboard.GetText()
            Assert.StartsWith("; AXE110 PICAXE - New Datalogger Mission Program", copied)
            ' The mission name is written into EEPROM starting at address 80.
            Assert.Contains("eeprom 80, ( ""Pond"" )", copied)
            Assert.Contains("; Sensor 1 - Not used", copied)
            ' The program ends with a blank line after the closing banner.
            Assert.EndsWith("; ***** End of Program *****" & vbCrLf & "; **************************" & vbCrLf & vbCrLf, copied)
        End Using
    End Sub

    <Fact>
    Public Sub PinsFollowThePicaxe()
        Using form = Open()
            ' On the default hardware the code is for the 18M2. Pins carry port letters such as
            ' C.1 and B.7, port B is made all outputs with $FF, day is kept in b14, and the header
            ' line lists the ticked sensors in order.
            Dim m2 = Code(form)
            Assert.Contains("#picaxe 18m2", m2)
            Assert.Contains("        let dirsB = $FF", m2)
            Assert.Contains("        readadc C.1, data1", m2)
            Assert.Contains("symbol day             = b14", m2)
            Assert.Contains("        serout B.7, N4800, ( ""Address"",COM,""Light"",COM,""Sensor 1"",COM,""Temperature"",CR,LF )", m2)

            form.cboMission_Hardware.SelectedIndex = 2
            ' On the 18X the pins are plain numbers, there is no dirsB line, day moves to b0, and
            ' the start signal is read with serin on pin 6.
            Dim x = Code(form)
            Assert.Contains("#picaxe 18x", x)
            Assert.DoesNotContain("dirsB", x)
            Assert.Contains("        readadc 1, data1", x)
            Assert.Contains("symbol day             = b0", x)
            Assert.Contains("        serin 6, N4800, (""G"")", x)
        End Using
    End Sub

    <Fact>
    Public Sub EachMemorySavesAndReadsItsOwnWay()
        Using form = Open()
            ' On the default memory, addresses above 255 branch to save_high_address or
            ' read_high_address, which subtract 256. Address 300, for example, is stored at 44
            ' under a different slave byte. Addressing here is i2cbyte.
            Dim single16 = Code(form)
            Assert.Contains("        if address > 255 then save_high_address", single16)
            Assert.Contains("        hi2csetup i2cmaster, %10100010, i2cslow, i2cbyte" & vbCrLf & "        hi2cout address, (data1)", single16)
            Assert.Contains("save_high_address:" & vbCrLf & "        let temp_word = address - 256", single16)
            Assert.Contains("read_high_address:" & vbCrLf & "        let temp_word = address - 256", single16)
            Assert.Contains("        hi2csetup i2cmaster, %10101010, i2cslow, i2cbyte" & vbCrLf & "        hi2cin temp_word, (data1)", single16)

            form.selMemory_1x24LC256.Checked = True
            ' The 1x24LC256 offers 4096 reading counts and uses word addressing. Both saving and
            ' reading add 4096 to the address, so address 0 becomes 4096, and there is no
            ' high-address branch.
            Assert.Equal(4096, form.cboMemory_Readings.Items.Count)
            Dim single256 = Code(form)
            Assert.Contains("        i2cslave %10100000, i2cslow, i2cword", single256)
            Assert.Contains("        let temp_word = address + 4096" & vbCrLf & "        hi2cout temp_word, (data1)", single256)
            Assert.Contains("        let temp_word = address + 4096" & vbCrLf & "        hi2cin temp_word, (data1)", single256)
            Assert.DoesNotContain("high_address", single256)

            form.selMemory_4x24LC256.Checked = True
            Assert.Equal("10", form.cboMemory_Readings.Text)
            ' With four chips the readings count shows 10, and the memory-full test compares the
            ' address against that same count: address 10 is already full.
            Dim four = Code(form)
            Assert.Contains("        hi2csetup i2cmaster, %10100110, i2cslow, i2cword" & vbCrLf & "        hi2cout address, (data7)", four)
            Assert.Contains("        hi2csetup i2cmaster, %10100110, i2cslow, i2cword" & vbCrLf & "        hi2cin address, (data7)", four)
            Assert.Contains("        if address >= 10 then memory_is_full", four)

            ClickOn(form.chkOutputs_UseEepromWriteProtect)
            form.selMemory_8x24LC256.Checked = True
            ' The write-protect box, ticked before the switch, stays ticked for the 8x memory, so
            ' writes are bracketed by high and low on B.6. Addresses above 16383 go to the upper
            ' half, so 16384 becomes 0 there.
            Dim eight = Code(form)
            Assert.Contains("        if address > 16383 then read_high_address", eight)
            Assert.Contains("save_high_address:" & vbCrLf & "        let temp_word = address - 16384", eight)
            Assert.Contains("        high B.6                           ; write protect AXE111 eeprom", eight)
            Assert.Contains("        low B.6                            ; write enable AXE111 eeprom", eight)
        End Using
    End Sub

    <Fact>
    Public Sub EachTimingWaitsItsOwnWay()
        Using form = Open()
            form.cboTiming_Hours.SelectedItem = "2"
            form.cboTiming_Secs.SelectedItem = "20"
            ' Hours 2, minutes 1 and seconds 20 give a loop over the two hours, one pause of 60000
            ' ms for the minute and a pause of 20000 ms for the seconds.
            Dim pause = Code(form)
            Assert.Contains("wait_time:" & vbCrLf & "        ; pause for 2 hours" & vbCrLf & "        for hours = 1 to 2", pause)
            Assert.Contains("        ; pause for 1 minute" & vbCrLf & "        pause 60000", pause)
            Assert.Contains("        pause 20000" & vbCrLf & "        return", pause)

            form.selTiming_UseSleepCommand.Checked = True
            ' PICAXE sleep counts in units of about 2.3 seconds, and the count is cut down to a
            ' whole number: 60 / 2.3 is about 26.1, giving 26, and 20 / 2.3 is about 8.7, giving
            ' 8.
            Dim sleep = Code(form)
            Assert.Contains("        ; sleep for 1 minute" & vbCrLf & "        sleep 26", sleep)
            Assert.Contains("        ; sleep for 20 seconds" & vbCrLf & "        sleep 8", sleep)

            form.selTiming_UseDs1307.Checked = True
            ' With the DS1307, the seconds are added to data0 and the hours to data2, and the loop
            ' compares against the clock until the target hour is reached. The bcd_decimal routine
            ' is included because the clock's values need converting.
            Dim rtc = Code(form)
            Assert.Contains("        let data0 = data0 + 20", rtc)
            Assert.Contains("        let data2 = data2 + 2", rtc)
            Assert.Contains("        if hours <> data2 then read_rtc", rtc)
            Assert.Contains("bcd_decimal:", rtc)

            ' Whole hours in the minutes and whole days in the hours leave one carry each.
            form.cboTiming_Hours.SelectedItem = "50"
            form.cboTiming_Mins.SelectedItem = "90"
            Dim longRtc = Code(form)
            ' 50 hours, 90 minutes and 20 seconds: 90 minutes is 1 hour and 30, so data1 gets + 30
            ' and 1 hour carries. That makes 51 hours, which is 2 whole days and 3, so data2 gets
            ' + 3.
            Assert.Contains("        let data1 = data1 + 30" & vbCrLf, longRtc)
            Assert.Contains("        let data2 = data2 + 3" & vbCrLf, longRtc)

            form.selTiming_UseDs1307AtSetTime.Checked = True
            form.cboTiming_Month.SelectedItem = "Mar"
            form.cboTiming_Day.SelectedItem = "15"
            form.cboTiming_Hour.SelectedItem = "07"
            form.cboTiming_Min.SelectedItem = "30"
            Dim setTime = Code(form)
            Assert.Contains(";Month: Mar Day: 15 Hours: 07 Mins: 30", setTime)
            Assert.Contains("        gosub wait_for_time_match", setTime)
            ' The target is written in BCD, as the clock holds it, so March is $03 and day 15 is
            ' $15. Each field that does not match jumps back to wait_for_time_match.
            Assert.Contains("        if month <> $03 then wait_for_time_match" & vbCrLf &
                            "        if day   <> $15 then wait_for_time_match" & vbCrLf &
                            "        if hours <> $07 then wait_for_time_match" & vbCrLf &
                            "        if mins  <> $30 then wait_for_time_match", setTime)

            form.chkAdvanced_GenerateAdvancedCode.Checked = True
            ' Advanced code folds the four separate tests into one loop with a combined condition.
            Assert.Contains("        loop until month=$03 and day=$15 and hours=$07 and mins=$30", Code(form))
        End Using
    End Sub

    <Fact>
    Public Sub SerialLcdAndPiezoFollowTheReadings()
        Using form = Open()
            ClickOn(form.chkOutputs_UseSerialLcd)
            ClickOn(form.chkOutputs_UsePiezoSounder)
            ' The serial LCD on B.6 at N2400 is cleared with 254,1, and each reading is shown from
            ' position 254,128. The piezo on B.0 plays (50,50) in its own subroutine.
            Dim outputs = Code(form)
            Assert.Contains("; Serial LCD on output pin B.6", outputs)
            Assert.Contains("        serout B.6, N2400, (254,1)", outputs)
            Assert.Contains("display_on_lcd:" & vbCrLf & "        serout B.6, N2400, (254,128,""In0="",#data0,""   "")", outputs)
            Assert.Contains("beep_piezo:" & vbCrLf & "        sound B.0, (50,50)" & vbCrLf & "        return", outputs)
        End Using
    End Sub

End Class
