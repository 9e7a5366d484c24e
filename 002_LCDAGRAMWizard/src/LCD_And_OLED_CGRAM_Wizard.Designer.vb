<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LCD_And_OLED_CGRAM_Wizard
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LCD_And_OLED_CGRAM_Wizard))
        Me.picPixels = New System.Windows.Forms.PictureBox()
        Me.grpDisplayModule = New System.Windows.Forms.GroupBox()
        Me.optAXE133 = New System.Windows.Forms.RadioButton()
        Me.optAXE033 = New System.Windows.Forms.RadioButton()
        Me.grpDisplayType = New System.Windows.Forms.GroupBox()
        Me.optOLED = New System.Windows.Forms.RadioButton()
        Me.optLCD = New System.Windows.Forms.RadioButton()
        Me.txtUseCgRam = New System.Windows.Forms.TextBox()
        Me.txtSetCgRam = New System.Windows.Forms.TextBox()
        Me.labUseCgRam = New System.Windows.Forms.Label()
        Me.labSetCgRam = New System.Windows.Forms.Label()
        Me.labAddress = New System.Windows.Forms.Label()
        Me.labPin = New System.Windows.Forms.Label()
        Me.grpCommandNumberFormat = New System.Windows.Forms.GroupBox()
        Me.optHexadecimal = New System.Windows.Forms.RadioButton()
        Me.optDecimal = New System.Windows.Forms.RadioButton()
        Me.btnCopySetCgRam = New System.Windows.Forms.Button()
        Me.btnCopyUseCgRam = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.labPicPixel = New System.Windows.Forms.Label()
        Me.cboPins = New System.Windows.Forms.ComboBox()
        Me.cboAddress = New System.Windows.Forms.ComboBox()
        CType(Me.picPixels, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDisplayModule.SuspendLayout()
        Me.grpDisplayType.SuspendLayout()
        Me.grpCommandNumberFormat.SuspendLayout()
        Me.SuspendLayout()
        '
        'picPixels
        '
        Me.picPixels.Location = New System.Drawing.Point(12, 12)
        Me.picPixels.Name = "picPixels"
        Me.picPixels.Size = New System.Drawing.Size(121, 218)
        Me.picPixels.TabIndex = 1
        Me.picPixels.TabStop = False
        Me.picPixels.Visible = False
        '
        'grpDisplayModule
        '
        Me.grpDisplayModule.Controls.Add(Me.optAXE133)
        Me.grpDisplayModule.Controls.Add(Me.optAXE033)
        Me.grpDisplayModule.Location = New System.Drawing.Point(157, 87)
        Me.grpDisplayModule.Name = "grpDisplayModule"
        Me.grpDisplayModule.Size = New System.Drawing.Size(196, 68)
        Me.grpDisplayModule.TabIndex = 6
        Me.grpDisplayModule.TabStop = False
        Me.grpDisplayModule.Text = "Display Module"
        '
        'optAXE133
        '
        Me.optAXE133.AutoSize = True
        Me.optAXE133.Location = New System.Drawing.Point(17, 42)
        Me.optAXE133.Name = "optAXE133"
        Me.optAXE133.Size = New System.Drawing.Size(64, 17)
        Me.optAXE133.TabIndex = 5
        Me.optAXE133.Text = "AXE133"
        Me.optAXE133.UseVisualStyleBackColor = True
        '
        'optAXE033
        '
        Me.optAXE033.AutoSize = True
        Me.optAXE033.Location = New System.Drawing.Point(17, 19)
        Me.optAXE033.Name = "optAXE033"
        Me.optAXE033.Size = New System.Drawing.Size(64, 17)
        Me.optAXE033.TabIndex = 4
        Me.optAXE033.Text = "AXE033"
        Me.optAXE033.UseVisualStyleBackColor = True
        '
        'grpDisplayType
        '
        Me.grpDisplayType.Controls.Add(Me.optOLED)
        Me.grpDisplayType.Controls.Add(Me.optLCD)
        Me.grpDisplayType.Location = New System.Drawing.Point(157, 12)
        Me.grpDisplayType.Name = "grpDisplayType"
        Me.grpDisplayType.Size = New System.Drawing.Size(196, 69)
        Me.grpDisplayType.TabIndex = 0
        Me.grpDisplayType.TabStop = False
        Me.grpDisplayType.Text = "Display Type"
        '
        'optOLED
        '
        Me.optOLED.AutoSize = True
        Me.optOLED.Location = New System.Drawing.Point(17, 42)
        Me.optOLED.Name = "optOLED"
        Me.optOLED.Size = New System.Drawing.Size(54, 17)
        Me.optOLED.TabIndex = 7
        Me.optOLED.Text = "OLED"
        Me.optOLED.UseVisualStyleBackColor = True
        '
        'optLCD
        '
        Me.optLCD.AutoSize = True
        Me.optLCD.Location = New System.Drawing.Point(17, 19)
        Me.optLCD.Name = "optLCD"
        Me.optLCD.Size = New System.Drawing.Size(46, 17)
        Me.optLCD.TabIndex = 6
        Me.optLCD.Text = "LCD"
        Me.optLCD.UseVisualStyleBackColor = True
        '
        'txtUseCgRam
        '
        Me.txtUseCgRam.Location = New System.Drawing.Point(12, 334)
        Me.txtUseCgRam.Name = "txtUseCgRam"
        Me.txtUseCgRam.ReadOnly = True
        Me.txtUseCgRam.Size = New System.Drawing.Size(340, 20)
        Me.txtUseCgRam.TabIndex = 7
        '
        'txtSetCgRam
        '
        Me.txtSetCgRam.Location = New System.Drawing.Point(12, 413)
        Me.txtSetCgRam.Name = "txtSetCgRam"
        Me.txtSetCgRam.ReadOnly = True
        Me.txtSetCgRam.Size = New System.Drawing.Size(340, 20)
        Me.txtSetCgRam.TabIndex = 8
        '
        'labUseCgRam
        '
        Me.labUseCgRam.AutoSize = True
        Me.labUseCgRam.Location = New System.Drawing.Point(9, 318)
        Me.labUseCgRam.Name = "labUseCgRam"
        Me.labUseCgRam.Size = New System.Drawing.Size(58, 13)
        Me.labUseCgRam.TabIndex = 9
        Me.labUseCgRam.Text = "To display:"
        '
        'labSetCgRam
        '
        Me.labSetCgRam.AutoSize = True
        Me.labSetCgRam.Location = New System.Drawing.Point(9, 397)
        Me.labSetCgRam.Name = "labSetCgRam"
        Me.labSetCgRam.Size = New System.Drawing.Size(219, 13)
        Me.labSetCgRam.TabIndex = 10
        Me.labSetCgRam.Text = "Custom Character (CGRAM)  data to preload:"
        '
        'labAddress
        '
        Me.labAddress.AutoSize = True
        Me.labAddress.Location = New System.Drawing.Point(9, 275)
        Me.labAddress.Name = "labAddress"
        Me.labAddress.Size = New System.Drawing.Size(48, 13)
        Me.labAddress.TabIndex = 13
        Me.labAddress.Text = "Address:"
        '
        'labPin
        '
        Me.labPin.AutoSize = True
        Me.labPin.Location = New System.Drawing.Point(10, 235)
        Me.labPin.Name = "labPin"
        Me.labPin.Size = New System.Drawing.Size(25, 13)
        Me.labPin.TabIndex = 14
        Me.labPin.Text = "Pin:"
        '
        'grpCommandNumberFormat
        '
        Me.grpCommandNumberFormat.Controls.Add(Me.optHexadecimal)
        Me.grpCommandNumberFormat.Controls.Add(Me.optDecimal)
        Me.grpCommandNumberFormat.Location = New System.Drawing.Point(156, 161)
        Me.grpCommandNumberFormat.Name = "grpCommandNumberFormat"
        Me.grpCommandNumberFormat.Size = New System.Drawing.Size(196, 69)
        Me.grpCommandNumberFormat.TabIndex = 15
        Me.grpCommandNumberFormat.TabStop = False
        Me.grpCommandNumberFormat.Text = "Command Number Format"
        '
        'optHexadecimal
        '
        Me.optHexadecimal.AutoSize = True
        Me.optHexadecimal.Location = New System.Drawing.Point(17, 42)
        Me.optHexadecimal.Name = "optHexadecimal"
        Me.optHexadecimal.Size = New System.Drawing.Size(86, 17)
        Me.optHexadecimal.TabIndex = 7
        Me.optHexadecimal.Text = "Hexadecimal"
        Me.optHexadecimal.UseVisualStyleBackColor = True
        '
        'optDecimal
        '
        Me.optDecimal.AutoSize = True
        Me.optDecimal.Location = New System.Drawing.Point(17, 19)
        Me.optDecimal.Name = "optDecimal"
        Me.optDecimal.Size = New System.Drawing.Size(63, 17)
        Me.optDecimal.TabIndex = 6
        Me.optDecimal.Text = "Decimal"
        Me.optDecimal.UseVisualStyleBackColor = True
        '
        'btnCopySetCgRam
        '
        Me.btnCopySetCgRam.Location = New System.Drawing.Point(12, 439)
        Me.btnCopySetCgRam.Name = "btnCopySetCgRam"
        Me.btnCopySetCgRam.Size = New System.Drawing.Size(98, 23)
        Me.btnCopySetCgRam.TabIndex = 16
        Me.btnCopySetCgRam.Text = "Copy"
        '
        'btnCopyUseCgRam
        '
        Me.btnCopyUseCgRam.Location = New System.Drawing.Point(12, 360)
        Me.btnCopyUseCgRam.Name = "btnCopyUseCgRam"
        Me.btnCopyUseCgRam.Size = New System.Drawing.Size(98, 23)
        Me.btnCopyUseCgRam.TabIndex = 17
        Me.btnCopyUseCgRam.Text = "Copy"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(277, 439)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 20
        Me.btnClose.Text = "Close"
        '
        'labPicPixel
        '
        Me.labPicPixel.AutoSize = True
        Me.labPicPixel.ForeColor = System.Drawing.Color.DimGray
        Me.labPicPixel.Location = New System.Drawing.Point(22, 31)
        Me.labPicPixel.Name = "labPicPixel"
        Me.labPicPixel.Size = New System.Drawing.Size(101, 130)
        Me.labPicPixel.TabIndex = 35
        Me.labPicPixel.Text = "Adjust the outer " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PictureBox to the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "size wanted for " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the 8 x 5 square" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "image" & _
            "s." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This Label and the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "outer PictureBox" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "are" & _
            " not visible when" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the program run" & _
            "s."
        Me.labPicPixel.Visible = False
        '
        'cboPins
        '
        Me.cboPins.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPins.FormattingEnabled = True
        Me.cboPins.Location = New System.Drawing.Point(13, 250)
        Me.cboPins.Name = "cboPins"
        Me.cboPins.Size = New System.Drawing.Size(121, 21)
        Me.cboPins.TabIndex = 36
        '
        'cboAddress
        '
        Me.cboAddress.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAddress.FormattingEnabled = True
        Me.cboAddress.Location = New System.Drawing.Point(12, 294)
        Me.cboAddress.Name = "cboAddress"
        Me.cboAddress.Size = New System.Drawing.Size(121, 21)
        Me.cboAddress.TabIndex = 37
        '
        'LCD_And_OLED_CGRAM_Wizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(365, 468)
        Me.Controls.Add(Me.cboAddress)
        Me.Controls.Add(Me.cboPins)
        Me.Controls.Add(Me.labPicPixel)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnCopyUseCgRam)
        Me.Controls.Add(Me.btnCopySetCgRam)
        Me.Controls.Add(Me.grpCommandNumberFormat)
        Me.Controls.Add(Me.labPin)
        Me.Controls.Add(Me.labAddress)
        Me.Controls.Add(Me.labSetCgRam)
        Me.Controls.Add(Me.labUseCgRam)
        Me.Controls.Add(Me.txtSetCgRam)
        Me.Controls.Add(Me.txtUseCgRam)
        Me.Controls.Add(Me.grpDisplayType)
        Me.Controls.Add(Me.grpDisplayModule)
        Me.Controls.Add(Me.picPixels)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LCD_And_OLED_CGRAM_Wizard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LCD and OLED CGRAM Wizard"
        CType(Me.picPixels, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDisplayModule.ResumeLayout(False)
        Me.grpDisplayModule.PerformLayout()
        Me.grpDisplayType.ResumeLayout(False)
        Me.grpDisplayType.PerformLayout()
        Me.grpCommandNumberFormat.ResumeLayout(False)
        Me.grpCommandNumberFormat.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picPixels As System.Windows.Forms.PictureBox
    Friend WithEvents grpDisplayModule As System.Windows.Forms.GroupBox
    Friend WithEvents grpDisplayType As System.Windows.Forms.GroupBox
    Friend WithEvents optAXE133 As System.Windows.Forms.RadioButton
    Friend WithEvents optAXE033 As System.Windows.Forms.RadioButton
    Friend WithEvents optOLED As System.Windows.Forms.RadioButton
    Friend WithEvents optLCD As System.Windows.Forms.RadioButton
    Friend WithEvents txtUseCgRam As System.Windows.Forms.TextBox
    Friend WithEvents txtSetCgRam As System.Windows.Forms.TextBox
    Friend WithEvents labUseCgRam As System.Windows.Forms.Label
    Friend WithEvents labSetCgRam As System.Windows.Forms.Label
    Friend WithEvents labAddress As System.Windows.Forms.Label
    Friend WithEvents labPin As System.Windows.Forms.Label
    Friend WithEvents grpCommandNumberFormat As System.Windows.Forms.GroupBox
    Friend WithEvents optHexadecimal As System.Windows.Forms.RadioButton
    Friend WithEvents optDecimal As System.Windows.Forms.RadioButton
    Friend WithEvents btnCopySetCgRam As System.Windows.Forms.Button
    Friend WithEvents btnCopyUseCgRam As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents labPicPixel As System.Windows.Forms.Label
    Friend WithEvents cboPins As System.Windows.Forms.ComboBox
    Friend WithEvents cboAddress As System.Windows.Forms.ComboBox
End Class
