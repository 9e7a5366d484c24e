<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AXE110_DataLogger_Wizard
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AXE110_DataLogger_Wizard))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabMission = New System.Windows.Forms.TabPage()
        Me.cboMission_Hardware = New System.Windows.Forms.ComboBox()
        Me.txtMission_MissionName = New System.Windows.Forms.TextBox()
        Me.lblMission_Hardware = New System.Windows.Forms.Label()
        Me.lblMission_MisionName = New System.Windows.Forms.Label()
        Me.tabMemory = New System.Windows.Forms.TabPage()
        Me.cboMemory_Readings = New System.Windows.Forms.ComboBox()
        Me.lblMemory_MemoryInstalled = New System.Windows.Forms.Label()
        Me.lblMemory_Readings = New System.Windows.Forms.Label()
        Me.selMemory_8x24LC256 = New System.Windows.Forms.RadioButton()
        Me.selMemory_4x24LC256 = New System.Windows.Forms.RadioButton()
        Me.selMemory_1x24LC256 = New System.Windows.Forms.RadioButton()
        Me.selMemory_1x24LC16B = New System.Windows.Forms.RadioButton()
        Me.tabTiming = New System.Windows.Forms.TabPage()
        Me.cboTiming_Min = New System.Windows.Forms.ComboBox()
        Me.cboTiming_Hour = New System.Windows.Forms.ComboBox()
        Me.cboTiming_Day = New System.Windows.Forms.ComboBox()
        Me.cboTiming_Month = New System.Windows.Forms.ComboBox()
        Me.cboTiming_Secs = New System.Windows.Forms.ComboBox()
        Me.cboTiming_Mins = New System.Windows.Forms.ComboBox()
        Me.cboTiming_Hours = New System.Windows.Forms.ComboBox()
        Me.selTiming_UseDs1307AtSetTime = New System.Windows.Forms.RadioButton()
        Me.lblTiming_Month = New System.Windows.Forms.Label()
        Me.lblTiming_Min = New System.Windows.Forms.Label()
        Me.lblTiming_Hour = New System.Windows.Forms.Label()
        Me.lblTiming_Day = New System.Windows.Forms.Label()
        Me.lblTiming_Secs = New System.Windows.Forms.Label()
        Me.lblTiming_Mins = New System.Windows.Forms.Label()
        Me.lblTiming_Hours = New System.Windows.Forms.Label()
        Me.lblTiming_TakeReadingEvery = New System.Windows.Forms.Label()
        Me.selTiming_UseDs1307 = New System.Windows.Forms.RadioButton()
        Me.selTiming_UsePauseCommand = New System.Windows.Forms.RadioButton()
        Me.selTiming_UseSleepCommand = New System.Windows.Forms.RadioButton()
        Me.tabInputSensors = New System.Windows.Forms.TabPage()
        Me.chkInputSensor_Pin7 = New System.Windows.Forms.CheckBox()
        Me.chkInputSensor_Pin2 = New System.Windows.Forms.CheckBox()
        Me.chkInputSensor_Pin1 = New System.Windows.Forms.CheckBox()
        Me.chkInputSensor_Pin0 = New System.Windows.Forms.CheckBox()
        Me.txtInputSensor_Pin7 = New System.Windows.Forms.TextBox()
        Me.txtInputSensor_Pin2 = New System.Windows.Forms.TextBox()
        Me.txtInputSensor_Pin1 = New System.Windows.Forms.TextBox()
        Me.txtInputSensor_Pin0 = New System.Windows.Forms.TextBox()
        Me.tabOutputs = New System.Windows.Forms.TabPage()
        Me.chkOutputs_UseEepromWriteProtect = New System.Windows.Forms.CheckBox()
        Me.chkOutputs_UseSerialLcd = New System.Windows.Forms.CheckBox()
        Me.chkOutputs_UsePiezoSounder = New System.Windows.Forms.CheckBox()
        Me.chkOutputs_UseBicolourLed = New System.Windows.Forms.CheckBox()
        Me.tabAdvanced = New System.Windows.Forms.TabPage()
        Me.chkAdvanced_UseSerRxdAndSerTxd = New System.Windows.Forms.CheckBox()
        Me.chkAdvanced_DoNotShowAdvancedTab = New System.Windows.Forms.CheckBox()
        Me.chkAdvanced_CheckDs1307IsSet = New System.Windows.Forms.CheckBox()
        Me.chkAdvanced_PutCommentsOnTheLeft = New System.Windows.Forms.CheckBox()
        Me.chkAdvanced_UseTabForIndentation = New System.Windows.Forms.CheckBox()
        Me.chkAdvanced_GenerateAdvancedCode = New System.Windows.Forms.CheckBox()
        Me.lblAdvanced = New System.Windows.Forms.Label()
        Me.btnShowCode = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnCopyCode = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.tabMission.SuspendLayout()
        Me.tabMemory.SuspendLayout()
        Me.tabTiming.SuspendLayout()
        Me.tabInputSensors.SuspendLayout()
        Me.tabOutputs.SuspendLayout()
        Me.tabAdvanced.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabMission)
        Me.TabControl1.Controls.Add(Me.tabMemory)
        Me.TabControl1.Controls.Add(Me.tabTiming)
        Me.TabControl1.Controls.Add(Me.tabInputSensors)
        Me.TabControl1.Controls.Add(Me.tabOutputs)
        Me.TabControl1.Controls.Add(Me.tabAdvanced)
        Me.TabControl1.Location = New System.Drawing.Point(14, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(369, 262)
        Me.TabControl1.TabIndex = 0
        '
        'tabMission
        '
        Me.tabMission.Controls.Add(Me.cboMission_Hardware)
        Me.tabMission.Controls.Add(Me.txtMission_MissionName)
        Me.tabMission.Controls.Add(Me.lblMission_Hardware)
        Me.tabMission.Controls.Add(Me.lblMission_MisionName)
        Me.tabMission.Location = New System.Drawing.Point(4, 22)
        Me.tabMission.Name = "tabMission"
        Me.tabMission.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMission.Size = New System.Drawing.Size(361, 236)
        Me.tabMission.TabIndex = 0
        Me.tabMission.Text = "Mission"
        Me.tabMission.UseVisualStyleBackColor = True
        '
        'cboMission_Hardware
        '
        Me.cboMission_Hardware.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMission_Hardware.FormattingEnabled = True
        Me.cboMission_Hardware.Location = New System.Drawing.Point(23, 110)
        Me.cboMission_Hardware.Name = "cboMission_Hardware"
        Me.cboMission_Hardware.Size = New System.Drawing.Size(313, 21)
        Me.cboMission_Hardware.TabIndex = 8
        '
        'txtMission_MissionName
        '
        Me.txtMission_MissionName.Location = New System.Drawing.Point(23, 36)
        Me.txtMission_MissionName.Name = "txtMission_MissionName"
        Me.txtMission_MissionName.Size = New System.Drawing.Size(313, 20)
        Me.txtMission_MissionName.TabIndex = 7
        '
        'lblMission_Hardware
        '
        Me.lblMission_Hardware.AutoSize = True
        Me.lblMission_Hardware.Location = New System.Drawing.Point(20, 94)
        Me.lblMission_Hardware.Name = "lblMission_Hardware"
        Me.lblMission_Hardware.Size = New System.Drawing.Size(56, 13)
        Me.lblMission_Hardware.TabIndex = 2
        Me.lblMission_Hardware.Text = "Hardware:"
        '
        'lblMission_MisionName
        '
        Me.lblMission_MisionName.AutoSize = True
        Me.lblMission_MisionName.Location = New System.Drawing.Point(20, 20)
        Me.lblMission_MisionName.Name = "lblMission_MisionName"
        Me.lblMission_MisionName.Size = New System.Drawing.Size(76, 13)
        Me.lblMission_MisionName.TabIndex = 0
        Me.lblMission_MisionName.Text = "Mission Name:"
        '
        'tabMemory
        '
        Me.tabMemory.Controls.Add(Me.cboMemory_Readings)
        Me.tabMemory.Controls.Add(Me.lblMemory_MemoryInstalled)
        Me.tabMemory.Controls.Add(Me.lblMemory_Readings)
        Me.tabMemory.Controls.Add(Me.selMemory_8x24LC256)
        Me.tabMemory.Controls.Add(Me.selMemory_4x24LC256)
        Me.tabMemory.Controls.Add(Me.selMemory_1x24LC256)
        Me.tabMemory.Controls.Add(Me.selMemory_1x24LC16B)
        Me.tabMemory.Location = New System.Drawing.Point(4, 22)
        Me.tabMemory.Name = "tabMemory"
        Me.tabMemory.Size = New System.Drawing.Size(361, 236)
        Me.tabMemory.TabIndex = 3
        Me.tabMemory.Text = "Memory"
        Me.tabMemory.UseVisualStyleBackColor = True
        '
        'cboMemory_Readings
        '
        Me.cboMemory_Readings.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMemory_Readings.FormattingEnabled = True
        Me.cboMemory_Readings.Location = New System.Drawing.Point(23, 184)
        Me.cboMemory_Readings.Name = "cboMemory_Readings"
        Me.cboMemory_Readings.Size = New System.Drawing.Size(111, 21)
        Me.cboMemory_Readings.TabIndex = 9
        '
        'lblMemory_MemoryInstalled
        '
        Me.lblMemory_MemoryInstalled.AutoSize = True
        Me.lblMemory_MemoryInstalled.Location = New System.Drawing.Point(20, 24)
        Me.lblMemory_MemoryInstalled.Name = "lblMemory_MemoryInstalled"
        Me.lblMemory_MemoryInstalled.Size = New System.Drawing.Size(89, 13)
        Me.lblMemory_MemoryInstalled.TabIndex = 6
        Me.lblMemory_MemoryInstalled.Text = "Memory Installed:"
        '
        'lblMemory_Readings
        '
        Me.lblMemory_Readings.AutoSize = True
        Me.lblMemory_Readings.Location = New System.Drawing.Point(20, 168)
        Me.lblMemory_Readings.Name = "lblMemory_Readings"
        Me.lblMemory_Readings.Size = New System.Drawing.Size(215, 13)
        Me.lblMemory_Readings.TabIndex = 4
        Me.lblMemory_Readings.Text = "Total number of readings to take on mission:"
        '
        'selMemory_8x24LC256
        '
        Me.selMemory_8x24LC256.AutoSize = True
        Me.selMemory_8x24LC256.Location = New System.Drawing.Point(23, 125)
        Me.selMemory_8x24LC256.Name = "selMemory_8x24LC256"
        Me.selMemory_8x24LC256.Size = New System.Drawing.Size(255, 17)
        Me.selMemory_8x24LC256.TabIndex = 3
        Me.selMemory_8x24LC256.TabStop = True
        Me.selMemory_8x24LC256.Text = "8 x 24LC256 (32750 readings) (requires AXE111)"
        Me.selMemory_8x24LC256.UseVisualStyleBackColor = True
        '
        'selMemory_4x24LC256
        '
        Me.selMemory_4x24LC256.AutoSize = True
        Me.selMemory_4x24LC256.Location = New System.Drawing.Point(23, 102)
        Me.selMemory_4x24LC256.Name = "selMemory_4x24LC256"
        Me.selMemory_4x24LC256.Size = New System.Drawing.Size(255, 17)
        Me.selMemory_4x24LC256.TabIndex = 2
        Me.selMemory_4x24LC256.TabStop = True
        Me.selMemory_4x24LC256.Text = "4 x 24LC256 (16380 readings) (requires AXE111)"
        Me.selMemory_4x24LC256.UseVisualStyleBackColor = True
        '
        'selMemory_1x24LC256
        '
        Me.selMemory_1x24LC256.AutoSize = True
        Me.selMemory_1x24LC256.Location = New System.Drawing.Point(23, 79)
        Me.selMemory_1x24LC256.Name = "selMemory_1x24LC256"
        Me.selMemory_1x24LC256.Size = New System.Drawing.Size(161, 17)
        Me.selMemory_1x24LC256.TabIndex = 1
        Me.selMemory_1x24LC256.TabStop = True
        Me.selMemory_1x24LC256.Text = "1 x 24LC256 (4096 readings)"
        Me.selMemory_1x24LC256.UseVisualStyleBackColor = True
        '
        'selMemory_1x24LC16B
        '
        Me.selMemory_1x24LC16B.AutoSize = True
        Me.selMemory_1x24LC16B.Location = New System.Drawing.Point(23, 57)
        Me.selMemory_1x24LC16B.Name = "selMemory_1x24LC16B"
        Me.selMemory_1x24LC16B.Size = New System.Drawing.Size(156, 17)
        Me.selMemory_1x24LC16B.TabIndex = 0
        Me.selMemory_1x24LC16B.TabStop = True
        Me.selMemory_1x24LC16B.Text = "1 x 24LC16B (512 readings)"
        Me.selMemory_1x24LC16B.UseVisualStyleBackColor = True
        '
        'tabTiming
        '
        Me.tabTiming.Controls.Add(Me.cboTiming_Min)
        Me.tabTiming.Controls.Add(Me.cboTiming_Hour)
        Me.tabTiming.Controls.Add(Me.cboTiming_Day)
        Me.tabTiming.Controls.Add(Me.cboTiming_Month)
        Me.tabTiming.Controls.Add(Me.cboTiming_Secs)
        Me.tabTiming.Controls.Add(Me.cboTiming_Mins)
        Me.tabTiming.Controls.Add(Me.cboTiming_Hours)
        Me.tabTiming.Controls.Add(Me.selTiming_UseDs1307AtSetTime)
        Me.tabTiming.Controls.Add(Me.lblTiming_Month)
        Me.tabTiming.Controls.Add(Me.lblTiming_Min)
        Me.tabTiming.Controls.Add(Me.lblTiming_Hour)
        Me.tabTiming.Controls.Add(Me.lblTiming_Day)
        Me.tabTiming.Controls.Add(Me.lblTiming_Secs)
        Me.tabTiming.Controls.Add(Me.lblTiming_Mins)
        Me.tabTiming.Controls.Add(Me.lblTiming_Hours)
        Me.tabTiming.Controls.Add(Me.lblTiming_TakeReadingEvery)
        Me.tabTiming.Controls.Add(Me.selTiming_UseDs1307)
        Me.tabTiming.Controls.Add(Me.selTiming_UsePauseCommand)
        Me.tabTiming.Controls.Add(Me.selTiming_UseSleepCommand)
        Me.tabTiming.Location = New System.Drawing.Point(4, 22)
        Me.tabTiming.Name = "tabTiming"
        Me.tabTiming.Size = New System.Drawing.Size(361, 236)
        Me.tabTiming.TabIndex = 4
        Me.tabTiming.Text = "Timing"
        Me.tabTiming.UseVisualStyleBackColor = True
        '
        'cboTiming_Min
        '
        Me.cboTiming_Min.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTiming_Min.Enabled = False
        Me.cboTiming_Min.FormattingEnabled = True
        Me.cboTiming_Min.Location = New System.Drawing.Point(233, 197)
        Me.cboTiming_Min.Name = "cboTiming_Min"
        Me.cboTiming_Min.Size = New System.Drawing.Size(64, 21)
        Me.cboTiming_Min.TabIndex = 25
        '
        'cboTiming_Hour
        '
        Me.cboTiming_Hour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTiming_Hour.Enabled = False
        Me.cboTiming_Hour.FormattingEnabled = True
        Me.cboTiming_Hour.Location = New System.Drawing.Point(163, 197)
        Me.cboTiming_Hour.Name = "cboTiming_Hour"
        Me.cboTiming_Hour.Size = New System.Drawing.Size(64, 21)
        Me.cboTiming_Hour.TabIndex = 24
        '
        'cboTiming_Day
        '
        Me.cboTiming_Day.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTiming_Day.Enabled = False
        Me.cboTiming_Day.FormattingEnabled = True
        Me.cboTiming_Day.Location = New System.Drawing.Point(93, 197)
        Me.cboTiming_Day.Name = "cboTiming_Day"
        Me.cboTiming_Day.Size = New System.Drawing.Size(64, 21)
        Me.cboTiming_Day.TabIndex = 23
        '
        'cboTiming_Month
        '
        Me.cboTiming_Month.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTiming_Month.Enabled = False
        Me.cboTiming_Month.FormattingEnabled = True
        Me.cboTiming_Month.Location = New System.Drawing.Point(20, 197)
        Me.cboTiming_Month.Name = "cboTiming_Month"
        Me.cboTiming_Month.Size = New System.Drawing.Size(64, 21)
        Me.cboTiming_Month.TabIndex = 22
        '
        'cboTiming_Secs
        '
        Me.cboTiming_Secs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTiming_Secs.FormattingEnabled = True
        Me.cboTiming_Secs.Location = New System.Drawing.Point(163, 55)
        Me.cboTiming_Secs.Name = "cboTiming_Secs"
        Me.cboTiming_Secs.Size = New System.Drawing.Size(64, 21)
        Me.cboTiming_Secs.TabIndex = 21
        '
        'cboTiming_Mins
        '
        Me.cboTiming_Mins.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTiming_Mins.FormattingEnabled = True
        Me.cboTiming_Mins.Location = New System.Drawing.Point(93, 55)
        Me.cboTiming_Mins.Name = "cboTiming_Mins"
        Me.cboTiming_Mins.Size = New System.Drawing.Size(64, 21)
        Me.cboTiming_Mins.TabIndex = 20
        '
        'cboTiming_Hours
        '
        Me.cboTiming_Hours.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTiming_Hours.FormattingEnabled = True
        Me.cboTiming_Hours.Location = New System.Drawing.Point(23, 55)
        Me.cboTiming_Hours.Name = "cboTiming_Hours"
        Me.cboTiming_Hours.Size = New System.Drawing.Size(64, 21)
        Me.cboTiming_Hours.TabIndex = 19
        '
        'selTiming_UseDs1307AtSetTime
        '
        Me.selTiming_UseDs1307AtSetTime.AutoSize = True
        Me.selTiming_UseDs1307AtSetTime.Location = New System.Drawing.Point(25, 161)
        Me.selTiming_UseDs1307AtSetTime.Name = "selTiming_UseDs1307AtSetTime"
        Me.selTiming_UseDs1307AtSetTime.Size = New System.Drawing.Size(146, 17)
        Me.selTiming_UseDs1307AtSetTime.TabIndex = 18
        Me.selTiming_UseDs1307AtSetTime.TabStop = True
        Me.selTiming_UseDs1307AtSetTime.Text = "DS1307 RTC (at set time)"
        Me.selTiming_UseDs1307AtSetTime.UseVisualStyleBackColor = True
        '
        'lblTiming_Month
        '
        Me.lblTiming_Month.AutoSize = True
        Me.lblTiming_Month.Enabled = False
        Me.lblTiming_Month.Location = New System.Drawing.Point(20, 181)
        Me.lblTiming_Month.Name = "lblTiming_Month"
        Me.lblTiming_Month.Size = New System.Drawing.Size(40, 13)
        Me.lblTiming_Month.TabIndex = 17
        Me.lblTiming_Month.Text = "Month:"
        '
        'lblTiming_Min
        '
        Me.lblTiming_Min.AutoSize = True
        Me.lblTiming_Min.Enabled = False
        Me.lblTiming_Min.Location = New System.Drawing.Point(230, 181)
        Me.lblTiming_Min.Name = "lblTiming_Min"
        Me.lblTiming_Min.Size = New System.Drawing.Size(27, 13)
        Me.lblTiming_Min.TabIndex = 12
        Me.lblTiming_Min.Text = "Min:"
        '
        'lblTiming_Hour
        '
        Me.lblTiming_Hour.AutoSize = True
        Me.lblTiming_Hour.Enabled = False
        Me.lblTiming_Hour.Location = New System.Drawing.Point(160, 181)
        Me.lblTiming_Hour.Name = "lblTiming_Hour"
        Me.lblTiming_Hour.Size = New System.Drawing.Size(33, 13)
        Me.lblTiming_Hour.TabIndex = 11
        Me.lblTiming_Hour.Text = "Hour:"
        '
        'lblTiming_Day
        '
        Me.lblTiming_Day.AutoSize = True
        Me.lblTiming_Day.Enabled = False
        Me.lblTiming_Day.Location = New System.Drawing.Point(90, 181)
        Me.lblTiming_Day.Name = "lblTiming_Day"
        Me.lblTiming_Day.Size = New System.Drawing.Size(29, 13)
        Me.lblTiming_Day.TabIndex = 10
        Me.lblTiming_Day.Text = "Day:"
        '
        'lblTiming_Secs
        '
        Me.lblTiming_Secs.AutoSize = True
        Me.lblTiming_Secs.Location = New System.Drawing.Point(160, 39)
        Me.lblTiming_Secs.Name = "lblTiming_Secs"
        Me.lblTiming_Secs.Size = New System.Drawing.Size(34, 13)
        Me.lblTiming_Secs.TabIndex = 6
        Me.lblTiming_Secs.Text = "Secs:"
        '
        'lblTiming_Mins
        '
        Me.lblTiming_Mins.AutoSize = True
        Me.lblTiming_Mins.Location = New System.Drawing.Point(90, 39)
        Me.lblTiming_Mins.Name = "lblTiming_Mins"
        Me.lblTiming_Mins.Size = New System.Drawing.Size(32, 13)
        Me.lblTiming_Mins.TabIndex = 5
        Me.lblTiming_Mins.Text = "Mins:"
        '
        'lblTiming_Hours
        '
        Me.lblTiming_Hours.AutoSize = True
        Me.lblTiming_Hours.Location = New System.Drawing.Point(20, 39)
        Me.lblTiming_Hours.Name = "lblTiming_Hours"
        Me.lblTiming_Hours.Size = New System.Drawing.Size(38, 13)
        Me.lblTiming_Hours.TabIndex = 4
        Me.lblTiming_Hours.Text = "Hours:"
        '
        'lblTiming_TakeReadingEvery
        '
        Me.lblTiming_TakeReadingEvery.AutoSize = True
        Me.lblTiming_TakeReadingEvery.Location = New System.Drawing.Point(20, 20)
        Me.lblTiming_TakeReadingEvery.Name = "lblTiming_TakeReadingEvery"
        Me.lblTiming_TakeReadingEvery.Size = New System.Drawing.Size(102, 13)
        Me.lblTiming_TakeReadingEvery.TabIndex = 3
        Me.lblTiming_TakeReadingEvery.Text = "Take reading every:"
        '
        'selTiming_UseDs1307
        '
        Me.selTiming_UseDs1307.AutoSize = True
        Me.selTiming_UseDs1307.Location = New System.Drawing.Point(23, 128)
        Me.selTiming_UseDs1307.Name = "selTiming_UseDs1307"
        Me.selTiming_UseDs1307.Size = New System.Drawing.Size(202, 17)
        Me.selTiming_UseDs1307.TabIndex = 2
        Me.selTiming_UseDs1307.TabStop = True
        Me.selTiming_UseDs1307.Text = "DS1307 RTC (most accurate interval)"
        Me.selTiming_UseDs1307.UseVisualStyleBackColor = True
        '
        'selTiming_UsePauseCommand
        '
        Me.selTiming_UsePauseCommand.AutoSize = True
        Me.selTiming_UsePauseCommand.Location = New System.Drawing.Point(23, 105)
        Me.selTiming_UsePauseCommand.Name = "selTiming_UsePauseCommand"
        Me.selTiming_UsePauseCommand.Size = New System.Drawing.Size(218, 17)
        Me.selTiming_UsePauseCommand.TabIndex = 1
        Me.selTiming_UsePauseCommand.TabStop = True
        Me.selTiming_UsePauseCommand.Text = "Pause command (more accurate interval)"
        Me.selTiming_UsePauseCommand.UseVisualStyleBackColor = True
        '
        'selTiming_UseSleepCommand
        '
        Me.selTiming_UseSleepCommand.AutoSize = True
        Me.selTiming_UseSleepCommand.Location = New System.Drawing.Point(23, 82)
        Me.selTiming_UseSleepCommand.Name = "selTiming_UseSleepCommand"
        Me.selTiming_UseSleepCommand.Size = New System.Drawing.Size(214, 17)
        Me.selTiming_UseSleepCommand.TabIndex = 0
        Me.selTiming_UseSleepCommand.TabStop = True
        Me.selTiming_UseSleepCommand.Text = "Sleep command (least accurate interval)"
        Me.selTiming_UseSleepCommand.UseVisualStyleBackColor = True
        '
        'tabInputSensors
        '
        Me.tabInputSensors.Controls.Add(Me.chkInputSensor_Pin7)
        Me.tabInputSensors.Controls.Add(Me.chkInputSensor_Pin2)
        Me.tabInputSensors.Controls.Add(Me.chkInputSensor_Pin1)
        Me.tabInputSensors.Controls.Add(Me.chkInputSensor_Pin0)
        Me.tabInputSensors.Controls.Add(Me.txtInputSensor_Pin7)
        Me.tabInputSensors.Controls.Add(Me.txtInputSensor_Pin2)
        Me.tabInputSensors.Controls.Add(Me.txtInputSensor_Pin1)
        Me.tabInputSensors.Controls.Add(Me.txtInputSensor_Pin0)
        Me.tabInputSensors.Location = New System.Drawing.Point(4, 22)
        Me.tabInputSensors.Name = "tabInputSensors"
        Me.tabInputSensors.Padding = New System.Windows.Forms.Padding(3)
        Me.tabInputSensors.Size = New System.Drawing.Size(361, 236)
        Me.tabInputSensors.TabIndex = 1
        Me.tabInputSensors.Text = "Input Sensors"
        Me.tabInputSensors.UseVisualStyleBackColor = True
        '
        'chkInputSensor_Pin7
        '
        Me.chkInputSensor_Pin7.AutoSize = True
        Me.chkInputSensor_Pin7.Location = New System.Drawing.Point(17, 104)
        Me.chkInputSensor_Pin7.Name = "chkInputSensor_Pin7"
        Me.chkInputSensor_Pin7.Size = New System.Drawing.Size(42, 17)
        Me.chkInputSensor_Pin7.TabIndex = 15
        Me.chkInputSensor_Pin7.Text = "C.7"
        Me.chkInputSensor_Pin7.UseVisualStyleBackColor = True
        '
        'chkInputSensor_Pin2
        '
        Me.chkInputSensor_Pin2.AutoSize = True
        Me.chkInputSensor_Pin2.Location = New System.Drawing.Point(17, 76)
        Me.chkInputSensor_Pin2.Name = "chkInputSensor_Pin2"
        Me.chkInputSensor_Pin2.Size = New System.Drawing.Size(42, 17)
        Me.chkInputSensor_Pin2.TabIndex = 14
        Me.chkInputSensor_Pin2.Text = "C.2"
        Me.chkInputSensor_Pin2.UseVisualStyleBackColor = True
        '
        'chkInputSensor_Pin1
        '
        Me.chkInputSensor_Pin1.AutoSize = True
        Me.chkInputSensor_Pin1.Location = New System.Drawing.Point(17, 49)
        Me.chkInputSensor_Pin1.Name = "chkInputSensor_Pin1"
        Me.chkInputSensor_Pin1.Size = New System.Drawing.Size(42, 17)
        Me.chkInputSensor_Pin1.TabIndex = 13
        Me.chkInputSensor_Pin1.Text = "C.1"
        Me.chkInputSensor_Pin1.UseVisualStyleBackColor = True
        '
        'chkInputSensor_Pin0
        '
        Me.chkInputSensor_Pin0.AutoSize = True
        Me.chkInputSensor_Pin0.Location = New System.Drawing.Point(17, 21)
        Me.chkInputSensor_Pin0.Name = "chkInputSensor_Pin0"
        Me.chkInputSensor_Pin0.Size = New System.Drawing.Size(42, 17)
        Me.chkInputSensor_Pin0.TabIndex = 12
        Me.chkInputSensor_Pin0.Text = "C.0"
        Me.chkInputSensor_Pin0.UseVisualStyleBackColor = True
        '
        'txtInputSensor_Pin7
        '
        Me.txtInputSensor_Pin7.Location = New System.Drawing.Point(64, 101)
        Me.txtInputSensor_Pin7.Name = "txtInputSensor_Pin7"
        Me.txtInputSensor_Pin7.Size = New System.Drawing.Size(274, 20)
        Me.txtInputSensor_Pin7.TabIndex = 11
        Me.txtInputSensor_Pin7.Text = "Temperature"
        '
        'txtInputSensor_Pin2
        '
        Me.txtInputSensor_Pin2.Location = New System.Drawing.Point(64, 74)
        Me.txtInputSensor_Pin2.Name = "txtInputSensor_Pin2"
        Me.txtInputSensor_Pin2.Size = New System.Drawing.Size(274, 20)
        Me.txtInputSensor_Pin2.TabIndex = 10
        Me.txtInputSensor_Pin2.Text = "Sensor 2"
        '
        'txtInputSensor_Pin1
        '
        Me.txtInputSensor_Pin1.Location = New System.Drawing.Point(64, 47)
        Me.txtInputSensor_Pin1.Name = "txtInputSensor_Pin1"
        Me.txtInputSensor_Pin1.Size = New System.Drawing.Size(274, 20)
        Me.txtInputSensor_Pin1.TabIndex = 9
        Me.txtInputSensor_Pin1.Text = "Sensor 1"
        '
        'txtInputSensor_Pin0
        '
        Me.txtInputSensor_Pin0.Location = New System.Drawing.Point(64, 19)
        Me.txtInputSensor_Pin0.Name = "txtInputSensor_Pin0"
        Me.txtInputSensor_Pin0.Size = New System.Drawing.Size(274, 20)
        Me.txtInputSensor_Pin0.TabIndex = 8
        Me.txtInputSensor_Pin0.Text = "Light"
        '
        'tabOutputs
        '
        Me.tabOutputs.Controls.Add(Me.chkOutputs_UseEepromWriteProtect)
        Me.tabOutputs.Controls.Add(Me.chkOutputs_UseSerialLcd)
        Me.tabOutputs.Controls.Add(Me.chkOutputs_UsePiezoSounder)
        Me.tabOutputs.Controls.Add(Me.chkOutputs_UseBicolourLed)
        Me.tabOutputs.Location = New System.Drawing.Point(4, 22)
        Me.tabOutputs.Name = "tabOutputs"
        Me.tabOutputs.Size = New System.Drawing.Size(361, 236)
        Me.tabOutputs.TabIndex = 2
        Me.tabOutputs.Text = "Outputs"
        Me.tabOutputs.UseVisualStyleBackColor = True
        '
        'chkOutputs_UseEepromWriteProtect
        '
        Me.chkOutputs_UseEepromWriteProtect.AutoSize = True
        Me.chkOutputs_UseEepromWriteProtect.Location = New System.Drawing.Point(17, 80)
        Me.chkOutputs_UseEepromWriteProtect.Name = "chkOutputs_UseEepromWriteProtect"
        Me.chkOutputs_UseEepromWriteProtect.Size = New System.Drawing.Size(174, 17)
        Me.chkOutputs_UseEepromWriteProtect.TabIndex = 7
        Me.chkOutputs_UseEepromWriteProtect.Text = "Use EE WP on AXE110 on B.6"
        Me.chkOutputs_UseEepromWriteProtect.UseVisualStyleBackColor = True
        '
        'chkOutputs_UseSerialLcd
        '
        Me.chkOutputs_UseSerialLcd.AutoSize = True
        Me.chkOutputs_UseSerialLcd.Location = New System.Drawing.Point(17, 57)
        Me.chkOutputs_UseSerialLcd.Name = "chkOutputs_UseSerialLcd"
        Me.chkOutputs_UseSerialLcd.Size = New System.Drawing.Size(222, 17)
        Me.chkOutputs_UseSerialLcd.TabIndex = 6
        Me.chkOutputs_UseSerialLcd.Text = "Use serial LCD (AXE033/AXE133) on B.6"
        Me.chkOutputs_UseSerialLcd.UseVisualStyleBackColor = True
        '
        'chkOutputs_UsePiezoSounder
        '
        Me.chkOutputs_UsePiezoSounder.AutoSize = True
        Me.chkOutputs_UsePiezoSounder.Location = New System.Drawing.Point(17, 34)
        Me.chkOutputs_UsePiezoSounder.Name = "chkOutputs_UsePiezoSounder"
        Me.chkOutputs_UsePiezoSounder.Size = New System.Drawing.Size(148, 17)
        Me.chkOutputs_UsePiezoSounder.TabIndex = 5
        Me.chkOutputs_UsePiezoSounder.Text = "Use piezo sounder on B.0"
        Me.chkOutputs_UsePiezoSounder.UseVisualStyleBackColor = True
        '
        'chkOutputs_UseBicolourLed
        '
        Me.chkOutputs_UseBicolourLed.AutoSize = True
        Me.chkOutputs_UseBicolourLed.Location = New System.Drawing.Point(17, 11)
        Me.chkOutputs_UseBicolourLed.Name = "chkOutputs_UseBicolourLed"
        Me.chkOutputs_UseBicolourLed.Size = New System.Drawing.Size(186, 17)
        Me.chkOutputs_UseBicolourLed.TabIndex = 4
        Me.chkOutputs_UseBicolourLed.Text = "Use bi-colour LED on B.2 and B.3"
        Me.chkOutputs_UseBicolourLed.UseVisualStyleBackColor = True
        '
        'tabAdvanced
        '
        Me.tabAdvanced.Controls.Add(Me.chkAdvanced_UseSerRxdAndSerTxd)
        Me.tabAdvanced.Controls.Add(Me.chkAdvanced_DoNotShowAdvancedTab)
        Me.tabAdvanced.Controls.Add(Me.chkAdvanced_CheckDs1307IsSet)
        Me.tabAdvanced.Controls.Add(Me.chkAdvanced_PutCommentsOnTheLeft)
        Me.tabAdvanced.Controls.Add(Me.chkAdvanced_UseTabForIndentation)
        Me.tabAdvanced.Controls.Add(Me.chkAdvanced_GenerateAdvancedCode)
        Me.tabAdvanced.Controls.Add(Me.lblAdvanced)
        Me.tabAdvanced.Location = New System.Drawing.Point(4, 22)
        Me.tabAdvanced.Name = "tabAdvanced"
        Me.tabAdvanced.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAdvanced.Size = New System.Drawing.Size(361, 236)
        Me.tabAdvanced.TabIndex = 5
        Me.tabAdvanced.Text = "Advanced"
        Me.tabAdvanced.UseVisualStyleBackColor = True
        '
        'chkAdvanced_UseSerRxdAndSerTxd
        '
        Me.chkAdvanced_UseSerRxdAndSerTxd.AutoSize = True
        Me.chkAdvanced_UseSerRxdAndSerTxd.Location = New System.Drawing.Point(23, 134)
        Me.chkAdvanced_UseSerRxdAndSerTxd.Name = "chkAdvanced_UseSerRxdAndSerTxd"
        Me.chkAdvanced_UseSerRxdAndSerTxd.Size = New System.Drawing.Size(196, 17)
        Me.chkAdvanced_UseSerRxdAndSerTxd.TabIndex = 14
        Me.chkAdvanced_UseSerRxdAndSerTxd.Text = "Retrieve data using download cable"
        Me.chkAdvanced_UseSerRxdAndSerTxd.UseVisualStyleBackColor = True
        '
        'chkAdvanced_DoNotShowAdvancedTab
        '
        Me.chkAdvanced_DoNotShowAdvancedTab.AutoSize = True
        Me.chkAdvanced_DoNotShowAdvancedTab.Checked = True
        Me.chkAdvanced_DoNotShowAdvancedTab.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAdvanced_DoNotShowAdvancedTab.Location = New System.Drawing.Point(23, 213)
        Me.chkAdvanced_DoNotShowAdvancedTab.Name = "chkAdvanced_DoNotShowAdvancedTab"
        Me.chkAdvanced_DoNotShowAdvancedTab.Size = New System.Drawing.Size(191, 17)
        Me.chkAdvanced_DoNotShowAdvancedTab.TabIndex = 13
        Me.chkAdvanced_DoNotShowAdvancedTab.Text = "DO NOT SHOW ADVANCED TAB"
        Me.chkAdvanced_DoNotShowAdvancedTab.UseVisualStyleBackColor = True
        '
        'chkAdvanced_CheckDs1307IsSet
        '
        Me.chkAdvanced_CheckDs1307IsSet.AutoSize = True
        Me.chkAdvanced_CheckDs1307IsSet.Location = New System.Drawing.Point(23, 102)
        Me.chkAdvanced_CheckDs1307IsSet.Name = "chkAdvanced_CheckDs1307IsSet"
        Me.chkAdvanced_CheckDs1307IsSet.Size = New System.Drawing.Size(221, 17)
        Me.chkAdvanced_CheckDs1307IsSet.TabIndex = 12
        Me.chkAdvanced_CheckDs1307IsSet.Text = "Flash red LED when DS1307 time not set"
        Me.chkAdvanced_CheckDs1307IsSet.UseVisualStyleBackColor = True
        '
        'chkAdvanced_PutCommentsOnTheLeft
        '
        Me.chkAdvanced_PutCommentsOnTheLeft.AutoSize = True
        Me.chkAdvanced_PutCommentsOnTheLeft.Location = New System.Drawing.Point(23, 75)
        Me.chkAdvanced_PutCommentsOnTheLeft.Name = "chkAdvanced_PutCommentsOnTheLeft"
        Me.chkAdvanced_PutCommentsOnTheLeft.Size = New System.Drawing.Size(143, 17)
        Me.chkAdvanced_PutCommentsOnTheLeft.TabIndex = 11
        Me.chkAdvanced_PutCommentsOnTheLeft.Text = "Put comments on the left"
        Me.chkAdvanced_PutCommentsOnTheLeft.UseVisualStyleBackColor = True
        '
        'chkAdvanced_UseTabForIndentation
        '
        Me.chkAdvanced_UseTabForIndentation.AutoSize = True
        Me.chkAdvanced_UseTabForIndentation.Location = New System.Drawing.Point(23, 48)
        Me.chkAdvanced_UseTabForIndentation.Name = "chkAdvanced_UseTabForIndentation"
        Me.chkAdvanced_UseTabForIndentation.Size = New System.Drawing.Size(139, 17)
        Me.chkAdvanced_UseTabForIndentation.TabIndex = 10
        Me.chkAdvanced_UseTabForIndentation.Text = "Use TAB for indentation"
        Me.chkAdvanced_UseTabForIndentation.UseVisualStyleBackColor = True
        '
        'chkAdvanced_GenerateAdvancedCode
        '
        Me.chkAdvanced_GenerateAdvancedCode.AutoSize = True
        Me.chkAdvanced_GenerateAdvancedCode.Location = New System.Drawing.Point(23, 17)
        Me.chkAdvanced_GenerateAdvancedCode.Name = "chkAdvanced_GenerateAdvancedCode"
        Me.chkAdvanced_GenerateAdvancedCode.Size = New System.Drawing.Size(148, 17)
        Me.chkAdvanced_GenerateAdvancedCode.TabIndex = 9
        Me.chkAdvanced_GenerateAdvancedCode.Text = "Generate advanced code"
        Me.chkAdvanced_GenerateAdvancedCode.UseVisualStyleBackColor = True
        '
        'lblAdvanced
        '
        Me.lblAdvanced.AutoSize = True
        Me.lblAdvanced.ForeColor = System.Drawing.Color.Red
        Me.lblAdvanced.Location = New System.Drawing.Point(20, 154)
        Me.lblAdvanced.Name = "lblAdvanced"
        Me.lblAdvanced.Size = New System.Drawing.Size(199, 52)
        Me.lblAdvanced.TabIndex = 6
        Me.lblAdvanced.Text = "Tick the above to give default behaviour" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tick below if the Advanced Tab is n" & _
            "ot" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "adjustable by the user at run time" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lblAdvanced.Visible = False
        '
        'btnShowCode
        '
        Me.btnShowCode.Location = New System.Drawing.Point(100, 280)
        Me.btnShowCode.Name = "btnShowCode"
        Me.btnShowCode.Size = New System.Drawing.Size(75, 23)
        Me.btnShowCode.TabIndex = 4
        Me.btnShowCode.Text = "Show Code"
        Me.btnShowCode.Visible = False
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(304, 280)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "Close"
        '
        'btnCopyCode
        '
        Me.btnCopyCode.Location = New System.Drawing.Point(18, 280)
        Me.btnCopyCode.Name = "btnCopyCode"
        Me.btnCopyCode.Size = New System.Drawing.Size(75, 23)
        Me.btnCopyCode.TabIndex = 6
        Me.btnCopyCode.Text = "Copy"
        '
        'AXE110_DataLogger_Wizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(395, 324)
        Me.Controls.Add(Me.btnCopyCode)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnShowCode)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "AXE110_DataLogger_Wizard"
        Me.Text = "AXE110 DataLogger Wizard"
        Me.TabControl1.ResumeLayout(False)
        Me.tabMission.ResumeLayout(False)
        Me.tabMission.PerformLayout()
        Me.tabMemory.ResumeLayout(False)
        Me.tabMemory.PerformLayout()
        Me.tabTiming.ResumeLayout(False)
        Me.tabTiming.PerformLayout()
        Me.tabInputSensors.ResumeLayout(False)
        Me.tabInputSensors.PerformLayout()
        Me.tabOutputs.ResumeLayout(False)
        Me.tabOutputs.PerformLayout()
        Me.tabAdvanced.ResumeLayout(False)
        Me.tabAdvanced.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabMission As System.Windows.Forms.TabPage
    Friend WithEvents tabInputSensors As System.Windows.Forms.TabPage
    Friend WithEvents tabOutputs As System.Windows.Forms.TabPage
    Friend WithEvents tabMemory As System.Windows.Forms.TabPage
    Friend WithEvents tabTiming As System.Windows.Forms.TabPage
    Friend WithEvents lblMission_MisionName As System.Windows.Forms.Label
    Friend WithEvents selMemory_8x24LC256 As System.Windows.Forms.RadioButton
    Friend WithEvents selMemory_4x24LC256 As System.Windows.Forms.RadioButton
    Friend WithEvents selMemory_1x24LC256 As System.Windows.Forms.RadioButton
    Friend WithEvents selMemory_1x24LC16B As System.Windows.Forms.RadioButton
    Friend WithEvents lblMemory_Readings As System.Windows.Forms.Label
    Friend WithEvents selTiming_UseDs1307 As System.Windows.Forms.RadioButton
    Friend WithEvents selTiming_UsePauseCommand As System.Windows.Forms.RadioButton
    Friend WithEvents selTiming_UseSleepCommand As System.Windows.Forms.RadioButton
    Friend WithEvents lblTiming_Secs As System.Windows.Forms.Label
    Friend WithEvents lblTiming_Mins As System.Windows.Forms.Label
    Friend WithEvents lblTiming_Hours As System.Windows.Forms.Label
    Friend WithEvents lblTiming_TakeReadingEvery As System.Windows.Forms.Label
    Friend WithEvents btnShowCode As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblMission_Hardware As System.Windows.Forms.Label
    Friend WithEvents btnCopyCode As System.Windows.Forms.Button
    Friend WithEvents tabAdvanced As System.Windows.Forms.TabPage
    Friend WithEvents lblAdvanced As System.Windows.Forms.Label
    Friend WithEvents selTiming_UseDs1307AtSetTime As System.Windows.Forms.RadioButton
    Friend WithEvents lblTiming_Month As System.Windows.Forms.Label
    Friend WithEvents lblTiming_Min As System.Windows.Forms.Label
    Friend WithEvents lblTiming_Hour As System.Windows.Forms.Label
    Friend WithEvents lblTiming_Day As System.Windows.Forms.Label
    Friend WithEvents lblMemory_MemoryInstalled As System.Windows.Forms.Label
    Friend WithEvents txtMission_MissionName As System.Windows.Forms.TextBox
    Friend WithEvents txtInputSensor_Pin7 As System.Windows.Forms.TextBox
    Friend WithEvents txtInputSensor_Pin2 As System.Windows.Forms.TextBox
    Friend WithEvents txtInputSensor_Pin1 As System.Windows.Forms.TextBox
    Friend WithEvents txtInputSensor_Pin0 As System.Windows.Forms.TextBox
    Friend WithEvents cboMission_Hardware As System.Windows.Forms.ComboBox
    Friend WithEvents cboMemory_Readings As System.Windows.Forms.ComboBox
    Friend WithEvents chkInputSensor_Pin7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkInputSensor_Pin2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkInputSensor_Pin1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkInputSensor_Pin0 As System.Windows.Forms.CheckBox
    Friend WithEvents chkOutputs_UseEepromWriteProtect As System.Windows.Forms.CheckBox
    Friend WithEvents chkOutputs_UseSerialLcd As System.Windows.Forms.CheckBox
    Friend WithEvents chkOutputs_UsePiezoSounder As System.Windows.Forms.CheckBox
    Friend WithEvents chkOutputs_UseBicolourLed As System.Windows.Forms.CheckBox
    Friend WithEvents chkAdvanced_DoNotShowAdvancedTab As System.Windows.Forms.CheckBox
    Friend WithEvents chkAdvanced_CheckDs1307IsSet As System.Windows.Forms.CheckBox
    Friend WithEvents chkAdvanced_PutCommentsOnTheLeft As System.Windows.Forms.CheckBox
    Friend WithEvents chkAdvanced_UseTabForIndentation As System.Windows.Forms.CheckBox
    Friend WithEvents chkAdvanced_GenerateAdvancedCode As System.Windows.Forms.CheckBox
    Friend WithEvents chkAdvanced_UseSerRxdAndSerTxd As System.Windows.Forms.CheckBox
    Friend WithEvents cboTiming_Min As System.Windows.Forms.ComboBox
    Friend WithEvents cboTiming_Hour As System.Windows.Forms.ComboBox
    Friend WithEvents cboTiming_Day As System.Windows.Forms.ComboBox
    Friend WithEvents cboTiming_Month As System.Windows.Forms.ComboBox
    Friend WithEvents cboTiming_Secs As System.Windows.Forms.ComboBox
    Friend WithEvents cboTiming_Mins As System.Windows.Forms.ComboBox
    Friend WithEvents cboTiming_Hours As System.Windows.Forms.ComboBox

End Class
