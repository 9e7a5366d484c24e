Public Class Time_Setting_Wizard

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'initialise form's controls
        Try
            Dim year, i As Integer

            'populate cboYear
            year = (Date.Now.Year \ 100) * 100
            With cboYear
                .Items.Clear()
                For i = year To year + 99
                    .Items.Add(i)
                Next
                .SelectedIndex = 0
            End With

            'populate cboMonth
            With cboMonth
                .Items.Clear()
                For i = 1 To 12
                    .Items.Add(i)
                Next
                .SelectedIndex = 0
            End With

            'iniialise cboDay
            With cboDay
                ' Setting cboYear and cboMonth above has already fired SetCboDay, which filled
                ' cboDay with 31 days for January. This line then picks day 1.
                .SelectedIndex = 0
            End With

            'populate cboHour
            With cboHour
                .Items.Clear()
                For i = 0 To 23
                    .Items.Add(i)
                Next
                .SelectedIndex = 0
            End With

            'populate cboMinute
            With cboMinute
                .Items.Clear()
                For i = 0 To 59
                    .Items.Add(i)
                Next
                .SelectedIndex = 0
            End With

            'populate cboSeconds
            With cboSeconds
                .Items.Clear()
                For i = 0 To 59
                    .Items.Add(i)
                Next
                .SelectedIndex = 0
            End With

            'enable Set time from pc control
            optSetTimeFromPc.Checked = True

        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Try
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        Try
            Clipboard.Clear()
            ' If GenerateCode returns an empty string, SetText throws and the message box is
            ' skipped, leaving the clipboard cleared.
            Clipboard.SetText(GenerateCode)
            MsgBox("The BASIC code has been copied to the clipboard and" & _
                   " can now be pasted into the PICAXE Editor.", _
                   MsgBoxStyle.Information, "Copy")
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The button is hidden in the designer, so this runs only if it is made visible.
    ''' </summary>
    Private Sub BtnShowCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowCode.Click
        Try
            MsgBox(GenerateCode)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cboYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboYear.SelectedIndexChanged
        'validate Day if user changes the year
        Try
            SetCboDay()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cboMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMonth.SelectedIndexChanged
        'validate Day if user changes the Month
        Try
            SetCboDay()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub SetCboDay()
        'sets cboDay after validating its existing value
        Dim day, i, lastIndex As Integer
        Try


            'get value for number of days for currently selected year & month
            Select Case cboMonth.SelectedIndex + 1
                Case 2
                    If Me.IsLeapYear(cboYear.Text) Then
                        day = 29
                    Else
                        day = 28
                    End If

                Case 4, 6, 9, 11 'April, June, September, November
                    day = 30
                Case Else
                    day = 31
            End Select

            'Get current index for cboDay (this prevents resetting cboDay to 
            ' the first day of every month)
            With cboDay()
                lastIndex = .SelectedIndex
            End With


            'reset cboDay
            With cboDay
                .Items.Clear()
                For i = 1 To day
                    .Items.Add(i)
                Next

                'if user selection +1 to match array index is less than 1 or
                'is greater than the number of days for currently selected
                ' month & year
                'then set cboDay selection to last day of month
                If lastIndex < 0 Or (lastIndex >= day) Then
                    .SelectedIndex = day - 1
                Else
                    .SelectedIndex = lastIndex
                End If

            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Function IsLeapYear(ByVal Year As Integer) As Boolean
        'test if the given year is a leap year
        Try
            ' Gregorian rule: 2024 is a leap year, 1900 is not, 2000 is.
            If (Year Mod 4) = 0 Then
                If (Year Mod 100) = 0 Then
                    If (Year Mod 400) = 0 Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Return True
                End If
            End If
        Catch ex As Exception
        End Try
        Return False
    End Function

    Private Sub optSetTimeFromPc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSetTimeFromPc.CheckedChanged
        'Set time from pc> enable timerTicker
        Try
            If optSetTimeFromPc.Checked Then
                Me.EnableTimerTick(True)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub optSetTimeManually_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSetTimeManually.CheckedChanged
        ' Set time manually => disable timerTicker
        Try
            If optSetTimeManually.Checked Then
                Me.EnableTimerTick(False)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EnableTimerTick(ByVal b As Boolean)
        ' when user switches between setting time from pc clock 
        ' or entering time manually, enable/disable timerTicker
        ' & enable/disable date controls accordingly
        Try
            ' The timer is stopped in both modes and restarted only when reading the PC clock. In
            ' manual mode the combos keep the last time that was shown.
            timerTicker.Enabled = False
            cboYear.Enabled = Not (b)
            cboMonth.Enabled = Not (b)
            cboDay.Enabled = Not (b)
            cboHour.Enabled = Not (b)
            cboMinute.Enabled = Not (b)
            cboSeconds.Enabled = Not (b)

            If b Then
                UpdateCboTimes()

                'only need a timerTicker if time is being read from pc clock
                timerTicker.Enabled = b
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub timerTicker_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerTicker.Tick
        ' If set time from this computer's clock option is selected
        ' update cbo's with current time, otherwise stop timerTicker
        Try
            If optSetTimeFromPc.Checked Then
                UpdateCboTimes()
            Else
                timerTicker.Enabled = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub UpdateCboTimes()
        'fill the cboYear, cboMonth, cboDay, cboHour, cboMinute and 
        'cboSeconds controls with current datetime values
        Try
            With Date.Now

                ' Assigning a value to cboYear.SelectedIndex fires
                '    cboYear_SelectedIndexChanged, which calls SetCboDay
                cboYear.SelectedIndex = .Year - 2000

                cboMonth.SelectedIndex = .Month - 1

                'must be after cboMonth.SelectedIndex is assigned a value as 
                'that can reset cboDay when the month has fewer days
                cboDay.SelectedIndex = .Day - 1
                cboHour.SelectedIndex = .Hour
                cboMinute.SelectedIndex = .Minute
                cboSeconds.SelectedIndex = .Second
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Function GenerateCode() As String
        'generate program code
        Dim s As String = ""
        Try
            Dim year As String
            year = cboYear.Text
            year = year.Substring(0, 2)
            s = ""

            s &= "symbol secs     = b0" & vbCrLf
            s &= "symbol mins     = b1" & vbCrLf
            s &= "symbol hour     = b2" & vbCrLf
            s &= "symbol dow      = b3 : symbol chkdow   = b9" & vbCrLf
            s &= "symbol day      = b4 : symbol chkday   = b10" & vbCrLf
            s &= "symbol month    = b5 : symbol chkmonth = b11" & vbCrLf
            s &= "symbol year     = b6 : symbol chkyear  = b12" & vbCrLf
            s &= "symbol century  = b7" & vbCrLf
            s &= "symbol control  = b8 : symbol chkctrl  = b13" & vbCrLf
            s &= vbCrLf

            If optDS1307_OnAxe110_DataLogger.Checked Then
                s &= "  high 5  ' write protect eeprom" & vbCrLf
                s &= vbCrLf
            End If

            ' %11010000 is the 8-bit I2C write address that the DS1307 and DS3231 boards share, so
            ' one setup line serves every option.
            s &= "  hi2csetup i2cmaster, %11010000, i2cslow, i2cbyte" & vbCrLf
            s &= vbCrLf

            ' The first two characters of the year give the century, so "2024" gives "$20". Bcd
            ' then trims the year itself to "$24".
            s += "  century = $" + Bcd(cboYear.Text.Substring(0, 2)) + vbCrLf
            s += "  year    = $" + Bcd(cboYear.Text) + vbCrLf
            s += "  month   = $" + Bcd(cboMonth.Text) + vbCrLf
            s += "  day     = $" + Bcd(cboDay.Text) + vbCrLf
            s += "  dow     = $" + Dow(cboYear.Text, cboMonth.Text, cboDay.Text) + vbCrLf
            s += "  hour    = $" + Bcd(cboHour.Text) + vbCrLf
            s += "  mins    = $" + Bcd(cboMinute.Text) + vbCrLf
            s += "  secs    = $" + Bcd(cboSeconds.Text) + vbCrLf


            If optDs3231.Checked Then
                ' Control byte is $00 for 1Hz square wave
                ' Control byte is $04 for no square wave
                If chkFlashOutputAt1Hz.Checked = 0 Then
                    s += "  control = $04" + vbCrLf
                Else
                    s += "  control = $00" + vbCrLf
                End If
                s += vbCrLf

                ' The seven time bytes start at register 0. The DS3231 control register sits at
                ' $0E, so it needs its own write.
                s += "  hi2cout 0, (secs, mins, hour, dow, day, month, year)" + vbCrLf
                s += "  hi2cout $0E, (control,0)" + vbCrLf
            Else
                ' Control byte is %00010000 for 1Hz square wave
                ' Control byte is %00000000 for no 1Hz square wave
                If chkFlashOutputAt1Hz.Checked = 0 Then
                    s += "  control = $00" + vbCrLf
                Else
                    s += "  control = $10" + vbCrLf
                End If
                s += vbCrLf

                ' On the DS1307 the control byte follows the year at register 7, so one write sets
                ' the time and the square wave together.
                s += "  hi2cout 0, (secs, mins, hour, dow, day, month, year, control)" + vbCrLf
            End If

            ' test code
            s &= "  pause 50" & vbCrLf
            s &= vbCrLf

            ' Reads back from register 3, which holds dow, and gets four bytes up to year. Only
            ' the date is checked, because the seconds keep running after the write.
            s &= "  hi2cin 3, (chkdow, chkday, chkmonth, chkyear)" & vbCrLf
            s &= "  if chkdow   <> dow     then fail" & vbCrLf
            s &= "  if chkday   <> day     then fail" & vbCrLf
            s &= "  if chkmonth <> month   then fail" & vbCrLf
            s &= "  if chkyear  <> year    then fail" & vbCrLf
            s &= vbCrLf

            s &= "ok:" & vbCrLf

            If optDS1307_OnAxe110_DataLogger.Checked Then s &= "  high 3" & vbCrLf

            s &= "  sertxd(""Time set okay"",cr,lf)" & vbCrLf
            s &= "  pause 1000" & vbCrLf
            s &= "  goto ok" & vbCrLf
            s &= vbCrLf

            s &= "fail:" & vbCrLf
            If optDS1307_OnAxe110_DataLogger.Checked Then s &= "  high 2" & vbCrLf
            s &= "  sertxd(""Time setting failed"",cr,lf)" & vbCrLf
            s &= "  pause 1000" & vbCrLf
            s &= "  goto fail" & vbCrLf
            s &= vbCrLf
        Catch ex As Exception
        End Try
        Return s
    End Function

    ''' <summary>
    ''' DayOfWeek counts Sunday as 0, so adding 1 gives 1 to 7 with Sunday as 1. For example, a
    ''' Wednesday gives 4, written "04". If the date cannot be built, the result stays empty.
    ''' </summary>
    Private Function Dow(ByVal y As String, ByVal m As String, _
                         ByVal d As String)
        'calculates the DOW for a given YEAR, MONTH and DAY
        Dim result As String = ""
        Try
            Dim date1 As New Date(y, m, d)
            Dim dayNumber As Integer
            dayNumber = date1.DayOfWeek + 1
            result = "0" + LTrim(Str(dayNumber))
        Catch ex As Exception
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Writes a decimal value as two digits so that, placed after "$" in the generated code, the
    ''' hex literal equals its BCD byte. "7" becomes "07", "59" becomes "59", and "2024" becomes
    ''' "024" and then "24", so only the last two digits are kept. If n cannot be read as a number,
    ''' the result stays empty.
    ''' </summary>
    Private Function Bcd(ByVal n As String)
        Dim result As String = ""
        Try
            result = "0" + LTrim(Str(n))

            ' take rightmost 2 characters
            result = result.Substring(result.Length - 2, 2)
        Catch ex As Exception
        End Try
        Return result
    End Function
End Class
