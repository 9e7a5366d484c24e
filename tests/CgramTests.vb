Imports System.IO
Imports LCD_AGRAM_Wizard

Public Class CgramTests

    ''' <summary>
    ''' PwmoutTests reads its chip files from this same folder, which sits beside the test binaries.
    ''' </summary>
    Friend Shared ReadOnly ChipFolder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "chips")

    Private Shared Function Open(chipFile As String) As LCD_And_OLED_CGRAM_Wizard
        Dim form As New LCD_And_OLED_CGRAM_Wizard()
        ' The command line has to be in place before Show, because the chip file is read while the
        ' form is shown; the missing-file test catches its message box during Show.
        SetCommandLine(form, Path.Combine(ChipFolder, chipFile))
        form.Show()
        Return form
    End Function

    ''' <summary>
    ''' Clicks the square at row ud, column lr of the 8x5 grid that Load lays over picPixels.
    ''' </summary>
    Private Shared Sub ClickSquare(form As LCD_And_OLED_CGRAM_Wizard, ud As Integer, lr As Integer)
        ' Every PictureBox other than picPixels is one of the 40 grid squares, and ud * 5 + lr
        ' assumes they sit in Controls row by row. Row 7, column 4, for example, is 7 * 5 + 4 =
        ' 39, the last square.
        Dim squares = form.Controls.OfType(Of PictureBox)().Where(Function(p) p IsNot form.picPixels).ToList()
        ClickOn(squares(ud * 5 + lr))
    End Sub

    <Fact>
    Public Sub LoadsTheChipsOutputPinsAndBuildsTheCommands()
        Using form = Open("PICAXE-08M2.xml")
            ' These are the chip's pins C.0, C.1, C.2 and C.4, in that order; C.3 is not offered.
            Assert.Equal({"C.0", "C.1", "C.2", "C.4"}, form.cboPins.Items.Cast(Of String)())
            Assert.Equal("8", form.cboAddress.Text)
            Assert.Equal("serout C.0, N2400, (8)", form.txtUseCgRam.Text)
            ' With the grid empty, all eight row values are 32. The byte after 254 follows the
            ' address times 8: address 8 gives 64, and address 10 gives 80 in the next test.
            Assert.Equal("serout C.0, N2400, (254,64,32,32,32,32,32,32,32,32)", form.txtSetCgRam.Text)
            Assert.True(form.btnCopySetCgRam.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ClickedSquaresRebuildBothCommandsForEachModuleAndFormat()
        Using form = Open("PICAXE-08M2.xml")
            form.cboPins.SelectedItem = "C.4"
            ' The address list starts at 8, so index 2 selects address 10.
            form.cboAddress.SelectedIndex = 2
            Assert.Equal("serout C.4, N2400, (10)", form.txtUseCgRam.Text)
            ClickSquare(form, 0, 0)
            ClickSquare(form, 7, 4)
            ClickSquare(form, 3, 2)
            ' Clicking the same square twice turns it off again, which leaves only row 0, column 0
            ' and row 7, column 4 lit.
            ClickSquare(form, 3, 2)
            ' AXE033: addresses 8-15, and 32 is added to a row value below 8.
            Assert.Equal("serout C.4, N2400, (10)", form.txtUseCgRam.Text)
            ' Row 0, column 0 is the leftmost of five bits, 16; it is not below 8, so it stays 16.
            ' Row 7, column 4 is 1, below 8, so 32 is added and it becomes 33. Every empty row is
            ' 0 + 32 = 32. The address byte is 10 * 8 = 80.
            Assert.Equal("serout C.4, N2400, (254,80,16,32,32,32,32,32,32,33)", form.txtSetCgRam.Text)

            form.optHexadecimal.Checked = True
            ' Hexadecimal changes only how the values are written: 80 is $50, 16 is $10, 32 is $20
            ' and 33 is $21.
            Assert.Equal("serout C.4, N2400, (254,$50,$10,$20,$20,$20,$20,$20,$20,$21)", form.txtSetCgRam.Text)

            ' AXE133: the same slot is address 2, and row values are sent as they are.
            form.optAXE133.Checked = True
            Assert.Equal("serout C.4, N2400, (2)", form.txtUseCgRam.Text)
            ' The byte after 254 stays $50 for the same slot, while the rows lose their added 32,
            ' so empty rows are $00 and the last row is $01.
            Assert.Equal("serout C.4, N2400, (254,$50,$10,$00,$00,$00,$00,$00,$00,$01)", form.txtSetCgRam.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SwitchingToOledKeepsThePixels()
        Using form = Open("PICAXE-08M2.xml")
            ' Row 1, column 1 is square 1 * 5 + 1 = 6, which is why colours(6) is checked below.
            ClickSquare(form, 1, 1)
            form.optOLED.Checked = True
            Assert.Equal("AXE033Y", form.optAXE033.Text)
            Assert.Equal("AXE133Y", form.optAXE133.Text)
            Dim colours = form.Controls.OfType(Of PictureBox)().Where(Function(p) p IsNot form.picPixels).Select(Function(p) p.BackColor).ToList()
            Assert.Equal(Color.Yellow, colours(6))
            ' On the OLED, lit squares are yellow and unlit ones dark gray: 40 squares minus the
            ' one lit leaves 39.
            Assert.Equal(39, colours.Where(Function(c) c = Color.DarkGray).Count())
            ClickSquare(form, 0, 4)
            form.optLCD.Checked = True
            ' The pixels survive the switch in both directions. Row 0 holds column 4, value 1,
            ' below 8, so 1 + 32 = 33. Row 1 holds column 1, value 8, not below 8, so it stays 8.
            Assert.Equal("serout C.0, N2400, (254,64,33,8,32,32,32,32,32,32)", form.txtSetCgRam.Text)
            Assert.Equal("AXE033", form.optAXE033.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CopyPutsEachCommandOnTheClipboard()
        Using form = Open("PICAXE-08M2.xml")
            ' Each Copy button shows exactly one message box. Unless it is closed, PerformClick
            ' would never return.
            Assert.Single(CloseMessageBoxes(Sub() form.btnCopyUseCgRam.PerformClick()))
            Assert.Equal("serout C.0, N2400, (8)", Clipboard.GetText())
            Assert.Single(CloseMessageBoxes(Sub() form.btnCopySetCgRam.PerformClick()))
            Assert.Equal(form.txtSetCgRam.Text, Clipboard.GetText())
        End Using
    End Sub

    <Fact>
    Public Sub AMissingChipFileSaysFileNotFoundAndLeavesNoPins()
        Dim form As New LCD_And_OLED_CGRAM_Wizard()
        SetCommandLine(form, Path.Combine(ChipFolder, "missing.xml"))
        Using form
            ' The only message box is "File not found". The pin list is left disabled and no set
            ' command is built.
            Assert.Equal({"File not found"}, CloseMessageBoxes(Sub() form.Show()))
            Assert.False(form.cboPins.Enabled)
            Assert.Equal("", form.txtSetCgRam.Text)
        End Using

        ' Started with no chip file at all, the grid and the address list are still set up.
        Dim bare As New LCD_And_OLED_CGRAM_Wizard()
        ' The command line is set with no arguments at all, so there is no chip file to read.
        SetCommandLine(bare)
        Using bare
            Assert.Equal({"File not found"}, CloseMessageBoxes(Sub() bare.Show()))
            ' 41 controls are the 40 grid squares plus picPixels.
            Assert.Equal(41, bare.Controls.OfType(Of PictureBox)().Count())
            Assert.Equal("8", bare.cboAddress.Text)
            Assert.True(bare.optLCD.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub ARepeatedDictionaryKeyIsReportedAndTheFirstValueKept()
        Dim file = Path.Combine(Path.GetTempPath(), "repeated-key-chip.xml")
        Dim item = "<Item><Key><string>C.2</string></Key><Value><int>{0}</int></Value></Item>"
        IO.File.WriteAllText(file, "<?xml version=""1.0""?><Chip><PicaxeName>PICAXE-08M2</PicaxeName><PinToLegMap>" &
                             String.Format(item, 5) & String.Format(item, 6) & "</PinToLegMap><PinSize>8</PinSize></Chip>")
        Dim loaded As Chip = Nothing
        ' LoadProperties is called on the Chip type directly, without a form, and the message box
        ' it shows is closed and kept.
        Dim shown = CloseMessageBoxes(Sub() loaded = Chip.LoadProperties(file))
        Assert.Equal({"DUPLICATE KEY : Key=C.2, Value=6"}, shown)
        Assert.Equal(5, loaded.PinToLegMap_GetValueForKeyAsInteger("C.2"))
        ' Loading goes on past the repeated key, so PinSize after it is still read.
        Assert.Equal(8, loaded.PinSize)
    End Sub

End Class
