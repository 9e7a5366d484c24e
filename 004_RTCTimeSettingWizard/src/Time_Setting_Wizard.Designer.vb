<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Time_Setting_Wizard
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Time_Setting_Wizard))
        Me.cboYear = New System.Windows.Forms.ComboBox
        Me.labYear = New System.Windows.Forms.Label
        Me.labMonth = New System.Windows.Forms.Label
        Me.cboMonth = New System.Windows.Forms.ComboBox
        Me.labDay = New System.Windows.Forms.Label
        Me.cboDay = New System.Windows.Forms.ComboBox
        Me.labHour = New System.Windows.Forms.Label
        Me.cboHour = New System.Windows.Forms.ComboBox
        Me.labMinute = New System.Windows.Forms.Label
        Me.cboMinute = New System.Windows.Forms.ComboBox
        Me.labSeconds = New System.Windows.Forms.Label
        Me.cboSeconds = New System.Windows.Forms.ComboBox
        Me.grpTimeSetting = New System.Windows.Forms.GroupBox
        Me.optSetTimeManually = New System.Windows.Forms.RadioButton
        Me.optSetTimeFromPc = New System.Windows.Forms.RadioButton
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnCopy = New System.Windows.Forms.Button
        Me.timerTicker = New System.Windows.Forms.Timer(Me.components)
        Me.grpHardwareConfiguration = New System.Windows.Forms.GroupBox
        Me.optDs3231 = New System.Windows.Forms.RadioButton
        Me.optDS1307_OnAxe110_DataLogger = New System.Windows.Forms.RadioButton
        Me.optDS1307 = New System.Windows.Forms.RadioButton
        Me.btnShowCode = New System.Windows.Forms.Button
        Me.chkFlashOutputAt1Hz = New System.Windows.Forms.CheckBox
        Me.grpTimeSetting.SuspendLayout()
        Me.grpHardwareConfiguration.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboYear
        '
        Me.cboYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboYear.FormattingEnabled = True
        Me.cboYear.Location = New System.Drawing.Point(9, 107)
        Me.cboYear.Name = "cboYear"
        Me.cboYear.Size = New System.Drawing.Size(53, 21)
        Me.cboYear.TabIndex = 42
        '
        'labYear
        '
        Me.labYear.AutoSize = True
        Me.labYear.Location = New System.Drawing.Point(9, 91)
        Me.labYear.Name = "labYear"
        Me.labYear.Size = New System.Drawing.Size(29, 13)
        Me.labYear.TabIndex = 43
        Me.labYear.Text = "Year"
        '
        'labMonth
        '
        Me.labMonth.AutoSize = True
        Me.labMonth.Location = New System.Drawing.Point(65, 91)
        Me.labMonth.Name = "labMonth"
        Me.labMonth.Size = New System.Drawing.Size(37, 13)
        Me.labMonth.TabIndex = 45
        Me.labMonth.Text = "Month"
        '
        'cboMonth
        '
        Me.cboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMonth.FormattingEnabled = True
        Me.cboMonth.Location = New System.Drawing.Point(68, 107)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.Size = New System.Drawing.Size(43, 21)
        Me.cboMonth.TabIndex = 44
        '
        'labDay
        '
        Me.labDay.AutoSize = True
        Me.labDay.Location = New System.Drawing.Point(114, 91)
        Me.labDay.Name = "labDay"
        Me.labDay.Size = New System.Drawing.Size(26, 13)
        Me.labDay.TabIndex = 47
        Me.labDay.Text = "Day"
        '
        'cboDay
        '
        Me.cboDay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDay.FormattingEnabled = True
        Me.cboDay.Location = New System.Drawing.Point(117, 107)
        Me.cboDay.Name = "cboDay"
        Me.cboDay.Size = New System.Drawing.Size(43, 21)
        Me.cboDay.TabIndex = 46
        '
        'labHour
        '
        Me.labHour.AutoSize = True
        Me.labHour.Location = New System.Drawing.Point(163, 91)
        Me.labHour.Name = "labHour"
        Me.labHour.Size = New System.Drawing.Size(30, 13)
        Me.labHour.TabIndex = 49
        Me.labHour.Text = "Hour"
        '
        'cboHour
        '
        Me.cboHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHour.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboHour.FormattingEnabled = True
        Me.cboHour.Location = New System.Drawing.Point(166, 107)
        Me.cboHour.Name = "cboHour"
        Me.cboHour.Size = New System.Drawing.Size(43, 21)
        Me.cboHour.TabIndex = 48
        '
        'labMinute
        '
        Me.labMinute.AutoSize = True
        Me.labMinute.Location = New System.Drawing.Point(212, 91)
        Me.labMinute.Name = "labMinute"
        Me.labMinute.Size = New System.Drawing.Size(39, 13)
        Me.labMinute.TabIndex = 51
        Me.labMinute.Text = "Minute"
        '
        'cboMinute
        '
        Me.cboMinute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMinute.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMinute.FormattingEnabled = True
        Me.cboMinute.Location = New System.Drawing.Point(215, 107)
        Me.cboMinute.Name = "cboMinute"
        Me.cboMinute.Size = New System.Drawing.Size(43, 21)
        Me.cboMinute.TabIndex = 50
        '
        'labSeconds
        '
        Me.labSeconds.AutoSize = True
        Me.labSeconds.Location = New System.Drawing.Point(261, 91)
        Me.labSeconds.Name = "labSeconds"
        Me.labSeconds.Size = New System.Drawing.Size(49, 13)
        Me.labSeconds.TabIndex = 53
        Me.labSeconds.Text = "Seconds"
        '
        'cboSeconds
        '
        Me.cboSeconds.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSeconds.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSeconds.FormattingEnabled = True
        Me.cboSeconds.Location = New System.Drawing.Point(264, 107)
        Me.cboSeconds.Name = "cboSeconds"
        Me.cboSeconds.Size = New System.Drawing.Size(43, 21)
        Me.cboSeconds.TabIndex = 52
        '
        'grpTimeSetting
        '
        Me.grpTimeSetting.Controls.Add(Me.optSetTimeManually)
        Me.grpTimeSetting.Controls.Add(Me.optSetTimeFromPc)
        Me.grpTimeSetting.Location = New System.Drawing.Point(9, 5)
        Me.grpTimeSetting.Name = "grpTimeSetting"
        Me.grpTimeSetting.Size = New System.Drawing.Size(298, 73)
        Me.grpTimeSetting.TabIndex = 55
        Me.grpTimeSetting.TabStop = False
        Me.grpTimeSetting.Text = "Time Setting"
        '
        'optSetTimeManually
        '
        Me.optSetTimeManually.AutoSize = True
        Me.optSetTimeManually.Location = New System.Drawing.Point(18, 42)
        Me.optSetTimeManually.Name = "optSetTimeManually"
        Me.optSetTimeManually.Size = New System.Drawing.Size(107, 17)
        Me.optSetTimeManually.TabIndex = 56
        Me.optSetTimeManually.Text = "Set time manually"
        Me.optSetTimeManually.UseVisualStyleBackColor = True
        '
        'optSetTimeFromPc
        '
        Me.optSetTimeFromPc.AutoSize = True
        Me.optSetTimeFromPc.Location = New System.Drawing.Point(18, 19)
        Me.optSetTimeFromPc.Name = "optSetTimeFromPc"
        Me.optSetTimeFromPc.Size = New System.Drawing.Size(188, 17)
        Me.optSetTimeFromPc.TabIndex = 55
        Me.optSetTimeFromPc.Text = "Set time from this computer's clock"
        Me.optSetTimeFromPc.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(223, 311)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(84, 23)
        Me.btnClose.TabIndex = 57
        Me.btnClose.Text = "Close"
        '
        'btnCopy
        '
        Me.btnCopy.Location = New System.Drawing.Point(9, 311)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(87, 23)
        Me.btnCopy.TabIndex = 58
        Me.btnCopy.Text = "Copy"
        '
        'timerTicker
        '
        Me.timerTicker.Interval = 250
        '
        'grpHardwareConfiguration
        '
        Me.grpHardwareConfiguration.Controls.Add(Me.optDs3231)
        Me.grpHardwareConfiguration.Controls.Add(Me.optDS1307_OnAxe110_DataLogger)
        Me.grpHardwareConfiguration.Controls.Add(Me.optDS1307)
        Me.grpHardwareConfiguration.Location = New System.Drawing.Point(9, 150)
        Me.grpHardwareConfiguration.Name = "grpHardwareConfiguration"
        Me.grpHardwareConfiguration.Size = New System.Drawing.Size(298, 95)
        Me.grpHardwareConfiguration.TabIndex = 59
        Me.grpHardwareConfiguration.TabStop = False
        Me.grpHardwareConfiguration.Text = "RTC Hardware Configuration"
        '
        'optDs3231
        '
        Me.optDs3231.AutoSize = True
        Me.optDs3231.Location = New System.Drawing.Point(18, 65)
        Me.optDs3231.Name = "optDs3231"
        Me.optDs3231.Size = New System.Drawing.Size(114, 17)
        Me.optDs3231.TabIndex = 57
        Me.optDs3231.Text = "DS3231 / DS3232"
        Me.optDs3231.UseVisualStyleBackColor = True
        '
        'optDS1307_OnAxe110_DataLogger
        '
        Me.optDS1307_OnAxe110_DataLogger.AutoSize = True
        Me.optDS1307_OnAxe110_DataLogger.Location = New System.Drawing.Point(18, 42)
        Me.optDS1307_OnAxe110_DataLogger.Name = "optDS1307_OnAxe110_DataLogger"
        Me.optDS1307_OnAxe110_DataLogger.Size = New System.Drawing.Size(176, 17)
        Me.optDS1307_OnAxe110_DataLogger.TabIndex = 56
        Me.optDS1307_OnAxe110_DataLogger.Text = "DS1307 on AXE110 Datalogger"
        Me.optDS1307_OnAxe110_DataLogger.UseVisualStyleBackColor = True
        '
        'optDS1307
        '
        Me.optDS1307.AutoSize = True
        Me.optDS1307.Checked = True
        Me.optDS1307.Location = New System.Drawing.Point(18, 19)
        Me.optDS1307.Name = "optDS1307"
        Me.optDS1307.Size = New System.Drawing.Size(114, 17)
        Me.optDS1307.TabIndex = 55
        Me.optDS1307.TabStop = True
        Me.optDS1307.Text = "DS1307 / DS1338"
        Me.optDS1307.UseVisualStyleBackColor = True
        '
        'btnShowCode
        '
        Me.btnShowCode.Location = New System.Drawing.Point(102, 311)
        Me.btnShowCode.Name = "btnShowCode"
        Me.btnShowCode.Size = New System.Drawing.Size(75, 23)
        Me.btnShowCode.TabIndex = 60
        Me.btnShowCode.Text = "Show Code"
        Me.btnShowCode.Visible = False
        '
        'chkFlashOutputAt1Hz
        '
        Me.chkFlashOutputAt1Hz.AutoSize = True
        Me.chkFlashOutputAt1Hz.Location = New System.Drawing.Point(12, 260)
        Me.chkFlashOutputAt1Hz.Name = "chkFlashOutputAt1Hz"
        Me.chkFlashOutputAt1Hz.Size = New System.Drawing.Size(150, 17)
        Me.chkFlashOutputAt1Hz.TabIndex = 61
        Me.chkFlashOutputAt1Hz.Text = "Flash Output (LED) at 1Hz"
        Me.chkFlashOutputAt1Hz.UseVisualStyleBackColor = True
        '
        'Time_Setting_Wizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(323, 346)
        Me.Controls.Add(Me.chkFlashOutputAt1Hz)
        Me.Controls.Add(Me.btnShowCode)
        Me.Controls.Add(Me.grpHardwareConfiguration)
        Me.Controls.Add(Me.btnCopy)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.grpTimeSetting)
        Me.Controls.Add(Me.labSeconds)
        Me.Controls.Add(Me.cboSeconds)
        Me.Controls.Add(Me.labMinute)
        Me.Controls.Add(Me.cboMinute)
        Me.Controls.Add(Me.labHour)
        Me.Controls.Add(Me.cboHour)
        Me.Controls.Add(Me.labDay)
        Me.Controls.Add(Me.cboDay)
        Me.Controls.Add(Me.labMonth)
        Me.Controls.Add(Me.cboMonth)
        Me.Controls.Add(Me.labYear)
        Me.Controls.Add(Me.cboYear)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Time_Setting_Wizard"
        Me.Text = "RTC Time Setting Wizard"
        Me.grpTimeSetting.ResumeLayout(False)
        Me.grpTimeSetting.PerformLayout()
        Me.grpHardwareConfiguration.ResumeLayout(False)
        Me.grpHardwareConfiguration.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboYear As System.Windows.Forms.ComboBox
    Friend WithEvents labYear As System.Windows.Forms.Label
    Friend WithEvents labMonth As System.Windows.Forms.Label
    Friend WithEvents cboMonth As System.Windows.Forms.ComboBox
    Friend WithEvents labDay As System.Windows.Forms.Label
    Friend WithEvents cboDay As System.Windows.Forms.ComboBox
    Friend WithEvents labHour As System.Windows.Forms.Label
    Friend WithEvents cboHour As System.Windows.Forms.ComboBox
    Friend WithEvents labMinute As System.Windows.Forms.Label
    Friend WithEvents cboMinute As System.Windows.Forms.ComboBox
    Friend WithEvents labSeconds As System.Windows.Forms.Label
    Friend WithEvents cboSeconds As System.Windows.Forms.ComboBox
    Friend WithEvents grpTimeSetting As System.Windows.Forms.GroupBox
    Friend WithEvents optSetTimeManually As System.Windows.Forms.RadioButton
    Friend WithEvents optSetTimeFromPc As System.Windows.Forms.RadioButton
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents timerTicker As System.Windows.Forms.Timer
    Friend WithEvents grpHardwareConfiguration As System.Windows.Forms.GroupBox
    Friend WithEvents optDS1307_OnAxe110_DataLogger As System.Windows.Forms.RadioButton
    Friend WithEvents optDS1307 As System.Windows.Forms.RadioButton
    Friend WithEvents btnShowCode As System.Windows.Forms.Button
    Friend WithEvents optDs3231 As System.Windows.Forms.RadioButton
    Friend WithEvents chkFlashOutputAt1Hz As System.Windows.Forms.CheckBox

End Class
