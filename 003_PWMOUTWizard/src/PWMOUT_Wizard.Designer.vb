<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PWMOUT_Wizard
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PWMOUT_Wizard))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.chkAddComment = New System.Windows.Forms.CheckBox()
        Me.txtDutyPercent = New System.Windows.Forms.TextBox()
        Me.txtFrequency = New System.Windows.Forms.TextBox()
        Me.cboClock = New System.Windows.Forms.ComboBox()
        Me.cboPins = New System.Windows.Forms.ComboBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnCopyToClipboard = New System.Windows.Forms.Button()
        Me.btnCalculate = New System.Windows.Forms.Button()
        Me.txtResult = New System.Windows.Forms.TextBox()
        Me.labResult = New System.Windows.Forms.Label()
        Me.labDutyPercent = New System.Windows.Forms.Label()
        Me.labPwmoutPIns = New System.Windows.Forms.Label()
        Me.labFrequency = New System.Windows.Forms.Label()
        Me.labSystemClock = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPeriodValue = New System.Windows.Forms.TextBox()
        Me.txtDutyValue = New System.Windows.Forms.TextBox()
        Me.cboPwmDiv = New System.Windows.Forms.ComboBox()
        Me.cboPwmDivClock = New System.Windows.Forms.ComboBox()
        Me.labPwmDivClock = New System.Windows.Forms.Label()
        Me.btnCalculateGeneratedOutput = New System.Windows.Forms.Button()
        Me.txtGeneratedDuty = New System.Windows.Forms.TextBox()
        Me.txtGeneratedFrequency = New System.Windows.Forms.TextBox()
        Me.labGeneratedDuty = New System.Windows.Forms.Label()
        Me.labGeneratedFrequency = New System.Windows.Forms.Label()
        Me.labDutyValue = New System.Windows.Forms.Label()
        Me.labPeriodValue = New System.Windows.Forms.Label()
        Me.labDivisor = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(353, 393)
        Me.TabControl1.TabIndex = 57
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.chkAddComment)
        Me.TabPage1.Controls.Add(Me.txtDutyPercent)
        Me.TabPage1.Controls.Add(Me.txtFrequency)
        Me.TabPage1.Controls.Add(Me.cboClock)
        Me.TabPage1.Controls.Add(Me.cboPins)
        Me.TabPage1.Controls.Add(Me.btnClose)
        Me.TabPage1.Controls.Add(Me.btnCopyToClipboard)
        Me.TabPage1.Controls.Add(Me.btnCalculate)
        Me.TabPage1.Controls.Add(Me.txtResult)
        Me.TabPage1.Controls.Add(Me.labResult)
        Me.TabPage1.Controls.Add(Me.labDutyPercent)
        Me.TabPage1.Controls.Add(Me.labPwmoutPIns)
        Me.TabPage1.Controls.Add(Me.labFrequency)
        Me.TabPage1.Controls.Add(Me.labSystemClock)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(345, 367)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "PWMOUT Command"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'chkAddComment
        '
        Me.chkAddComment.AutoSize = True
        Me.chkAddComment.Location = New System.Drawing.Point(141, 226)
        Me.chkAddComment.Name = "chkAddComment"
        Me.chkAddComment.Size = New System.Drawing.Size(162, 17)
        Me.chkAddComment.TabIndex = 70
        Me.chkAddComment.Text = "Add Program Code Comment"
        Me.chkAddComment.UseVisualStyleBackColor = True
        '
        'txtDutyPercent
        '
        Me.txtDutyPercent.Location = New System.Drawing.Point(11, 179)
        Me.txtDutyPercent.Name = "txtDutyPercent"
        Me.txtDutyPercent.Size = New System.Drawing.Size(114, 20)
        Me.txtDutyPercent.TabIndex = 69
        Me.txtDutyPercent.Text = "50"
        '
        'txtFrequency
        '
        Me.txtFrequency.Location = New System.Drawing.Point(11, 130)
        Me.txtFrequency.Name = "txtFrequency"
        Me.txtFrequency.Size = New System.Drawing.Size(114, 20)
        Me.txtFrequency.TabIndex = 68
        Me.txtFrequency.Text = "10000"
        '
        'cboClock
        '
        Me.cboClock.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboClock.FormattingEnabled = True
        Me.cboClock.Location = New System.Drawing.Point(11, 27)
        Me.cboClock.Name = "cboClock"
        Me.cboClock.Size = New System.Drawing.Size(114, 21)
        Me.cboClock.TabIndex = 67
        '
        'cboPins
        '
        Me.cboPins.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPins.FormattingEnabled = True
        Me.cboPins.Location = New System.Drawing.Point(11, 80)
        Me.cboPins.Name = "cboPins"
        Me.cboPins.Size = New System.Drawing.Size(114, 21)
        Me.cboPins.TabIndex = 66
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(257, 334)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 65
        Me.btnClose.Text = "Close"
        '
        'btnCopyToClipboard
        '
        Me.btnCopyToClipboard.Location = New System.Drawing.Point(15, 334)
        Me.btnCopyToClipboard.Name = "btnCopyToClipboard"
        Me.btnCopyToClipboard.Size = New System.Drawing.Size(98, 23)
        Me.btnCopyToClipboard.TabIndex = 64
        Me.btnCopyToClipboard.Text = "Copy"
        '
        'btnCalculate
        '
        Me.btnCalculate.Location = New System.Drawing.Point(11, 221)
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.Size = New System.Drawing.Size(114, 23)
        Me.btnCalculate.TabIndex = 63
        Me.btnCalculate.Text = "Calculate"
        '
        'txtResult
        '
        Me.txtResult.Location = New System.Drawing.Point(15, 294)
        Me.txtResult.Name = "txtResult"
        Me.txtResult.ReadOnly = True
        Me.txtResult.Size = New System.Drawing.Size(317, 20)
        Me.txtResult.TabIndex = 62
        '
        'labResult
        '
        Me.labResult.AutoSize = True
        Me.labResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labResult.Location = New System.Drawing.Point(12, 278)
        Me.labResult.Name = "labResult"
        Me.labResult.Size = New System.Drawing.Size(205, 13)
        Me.labResult.TabIndex = 60
        Me.labResult.Text = "Result = ""pwmout pin, period, duty cycle"":"
        '
        'labDutyPercent
        '
        Me.labDutyPercent.AutoSize = True
        Me.labDutyPercent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labDutyPercent.Location = New System.Drawing.Point(8, 163)
        Me.labDutyPercent.Name = "labDutyPercent"
        Me.labDutyPercent.Size = New System.Drawing.Size(96, 13)
        Me.labDutyPercent.TabIndex = 61
        Me.labDutyPercent.Text = "Duty (0% to 100%):"
        '
        'labPwmoutPIns
        '
        Me.labPwmoutPIns.AutoSize = True
        Me.labPwmoutPIns.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPwmoutPIns.Location = New System.Drawing.Point(8, 61)
        Me.labPwmoutPIns.Name = "labPwmoutPIns"
        Me.labPwmoutPIns.Size = New System.Drawing.Size(78, 13)
        Me.labPwmoutPIns.TabIndex = 57
        Me.labPwmoutPIns.Text = "PWMOUT Pin:"
        '
        'labFrequency
        '
        Me.labFrequency.AutoSize = True
        Me.labFrequency.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labFrequency.Location = New System.Drawing.Point(8, 114)
        Me.labFrequency.Name = "labFrequency"
        Me.labFrequency.Size = New System.Drawing.Size(82, 13)
        Me.labFrequency.TabIndex = 59
        Me.labFrequency.Text = "Frequency (Hz):"
        '
        'labSystemClock
        '
        Me.labSystemClock.AutoSize = True
        Me.labSystemClock.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSystemClock.Location = New System.Drawing.Point(8, 11)
        Me.labSystemClock.Name = "labSystemClock"
        Me.labSystemClock.Size = New System.Drawing.Size(74, 13)
        Me.labSystemClock.TabIndex = 58
        Me.labSystemClock.Text = "System Clock:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.txtPeriodValue)
        Me.TabPage2.Controls.Add(Me.txtDutyValue)
        Me.TabPage2.Controls.Add(Me.cboPwmDiv)
        Me.TabPage2.Controls.Add(Me.cboPwmDivClock)
        Me.TabPage2.Controls.Add(Me.labPwmDivClock)
        Me.TabPage2.Controls.Add(Me.btnCalculateGeneratedOutput)
        Me.TabPage2.Controls.Add(Me.txtGeneratedDuty)
        Me.TabPage2.Controls.Add(Me.txtGeneratedFrequency)
        Me.TabPage2.Controls.Add(Me.labGeneratedDuty)
        Me.TabPage2.Controls.Add(Me.labGeneratedFrequency)
        Me.TabPage2.Controls.Add(Me.labDutyValue)
        Me.TabPage2.Controls.Add(Me.labPeriodValue)
        Me.TabPage2.Controls.Add(Me.labDivisor)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(345, 367)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "PWM Characteristics"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 268)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 69
        Me.Label1.Text = "Result:"
        '
        'txtPeriodValue
        '
        Me.txtPeriodValue.Location = New System.Drawing.Point(11, 130)
        Me.txtPeriodValue.Name = "txtPeriodValue"
        Me.txtPeriodValue.Size = New System.Drawing.Size(112, 20)
        Me.txtPeriodValue.TabIndex = 68
        Me.txtPeriodValue.Text = "99"
        '
        'txtDutyValue
        '
        Me.txtDutyValue.Location = New System.Drawing.Point(11, 179)
        Me.txtDutyValue.Name = "txtDutyValue"
        Me.txtDutyValue.Size = New System.Drawing.Size(112, 20)
        Me.txtDutyValue.TabIndex = 67
        Me.txtDutyValue.Text = "200"
        '
        'cboPwmDiv
        '
        Me.cboPwmDiv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPwmDiv.FormattingEnabled = True
        Me.cboPwmDiv.Location = New System.Drawing.Point(11, 80)
        Me.cboPwmDiv.Name = "cboPwmDiv"
        Me.cboPwmDiv.Size = New System.Drawing.Size(112, 21)
        Me.cboPwmDiv.TabIndex = 66
        '
        'cboPwmDivClock
        '
        Me.cboPwmDivClock.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPwmDivClock.FormattingEnabled = True
        Me.cboPwmDivClock.Location = New System.Drawing.Point(11, 27)
        Me.cboPwmDivClock.Name = "cboPwmDivClock"
        Me.cboPwmDivClock.Size = New System.Drawing.Size(112, 21)
        Me.cboPwmDivClock.TabIndex = 65
        '
        'labPwmDivClock
        '
        Me.labPwmDivClock.AutoSize = True
        Me.labPwmDivClock.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPwmDivClock.Location = New System.Drawing.Point(8, 11)
        Me.labPwmDivClock.Name = "labPwmDivClock"
        Me.labPwmDivClock.Size = New System.Drawing.Size(74, 13)
        Me.labPwmDivClock.TabIndex = 64
        Me.labPwmDivClock.Text = "System Clock:"
        '
        'btnCalculateGeneratedOutput
        '
        Me.btnCalculateGeneratedOutput.Location = New System.Drawing.Point(11, 221)
        Me.btnCalculateGeneratedOutput.Name = "btnCalculateGeneratedOutput"
        Me.btnCalculateGeneratedOutput.Size = New System.Drawing.Size(112, 23)
        Me.btnCalculateGeneratedOutput.TabIndex = 63
        Me.btnCalculateGeneratedOutput.Text = "Calculate"
        '
        'txtGeneratedDuty
        '
        Me.txtGeneratedDuty.Location = New System.Drawing.Point(70, 332)
        Me.txtGeneratedDuty.Name = "txtGeneratedDuty"
        Me.txtGeneratedDuty.ReadOnly = True
        Me.txtGeneratedDuty.Size = New System.Drawing.Size(100, 20)
        Me.txtGeneratedDuty.TabIndex = 62
        '
        'txtGeneratedFrequency
        '
        Me.txtGeneratedFrequency.Location = New System.Drawing.Point(70, 284)
        Me.txtGeneratedFrequency.Name = "txtGeneratedFrequency"
        Me.txtGeneratedFrequency.ReadOnly = True
        Me.txtGeneratedFrequency.Size = New System.Drawing.Size(100, 20)
        Me.txtGeneratedFrequency.TabIndex = 61
        '
        'labGeneratedDuty
        '
        Me.labGeneratedDuty.AutoSize = True
        Me.labGeneratedDuty.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labGeneratedDuty.Location = New System.Drawing.Point(69, 315)
        Me.labGeneratedDuty.Name = "labGeneratedDuty"
        Me.labGeneratedDuty.Size = New System.Drawing.Size(102, 13)
        Me.labGeneratedDuty.TabIndex = 60
        Me.labGeneratedDuty.Text = "Generated Duty (%):"
        '
        'labGeneratedFrequency
        '
        Me.labGeneratedFrequency.AutoSize = True
        Me.labGeneratedFrequency.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labGeneratedFrequency.Location = New System.Drawing.Point(68, 268)
        Me.labGeneratedFrequency.Name = "labGeneratedFrequency"
        Me.labGeneratedFrequency.Size = New System.Drawing.Size(135, 13)
        Me.labGeneratedFrequency.TabIndex = 59
        Me.labGeneratedFrequency.Text = "Generated Frequency (Hz):"
        '
        'labDutyValue
        '
        Me.labDutyValue.AutoSize = True
        Me.labDutyValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labDutyValue.Location = New System.Drawing.Point(8, 163)
        Me.labDutyValue.Name = "labDutyValue"
        Me.labDutyValue.Size = New System.Drawing.Size(62, 13)
        Me.labDutyValue.TabIndex = 58
        Me.labDutyValue.Text = "Duty Value:"
        '
        'labPeriodValue
        '
        Me.labPeriodValue.AutoSize = True
        Me.labPeriodValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPeriodValue.Location = New System.Drawing.Point(8, 114)
        Me.labPeriodValue.Name = "labPeriodValue"
        Me.labPeriodValue.Size = New System.Drawing.Size(70, 13)
        Me.labPeriodValue.TabIndex = 57
        Me.labPeriodValue.Text = "Period Value:"
        '
        'labDivisor
        '
        Me.labDivisor.AutoSize = True
        Me.labDivisor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labDivisor.Location = New System.Drawing.Point(8, 61)
        Me.labDivisor.Name = "labDivisor"
        Me.labDivisor.Size = New System.Drawing.Size(96, 13)
        Me.labDivisor.TabIndex = 56
        Me.labDivisor.Text = "Divisor (PWMDIV):"
        '
        'PWMOUT_Wizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(377, 420)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PWMOUT_Wizard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PWMOUT Wizard"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtPeriodValue As System.Windows.Forms.TextBox
    Friend WithEvents txtDutyValue As System.Windows.Forms.TextBox
    Friend WithEvents cboPwmDiv As System.Windows.Forms.ComboBox
    Friend WithEvents cboPwmDivClock As System.Windows.Forms.ComboBox
    Friend WithEvents labPwmDivClock As System.Windows.Forms.Label
    Friend WithEvents btnCalculateGeneratedOutput As System.Windows.Forms.Button
    Friend WithEvents txtGeneratedDuty As System.Windows.Forms.TextBox
    Friend WithEvents txtGeneratedFrequency As System.Windows.Forms.TextBox
    Friend WithEvents labGeneratedDuty As System.Windows.Forms.Label
    Friend WithEvents labGeneratedFrequency As System.Windows.Forms.Label
    Friend WithEvents labDutyValue As System.Windows.Forms.Label
    Friend WithEvents labPeriodValue As System.Windows.Forms.Label
    Friend WithEvents labDivisor As System.Windows.Forms.Label
    Friend WithEvents chkAddComment As System.Windows.Forms.CheckBox
    Friend WithEvents txtDutyPercent As System.Windows.Forms.TextBox
    Friend WithEvents txtFrequency As System.Windows.Forms.TextBox
    Friend WithEvents cboClock As System.Windows.Forms.ComboBox
    Friend WithEvents cboPins As System.Windows.Forms.ComboBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnCopyToClipboard As System.Windows.Forms.Button
    Friend WithEvents btnCalculate As System.Windows.Forms.Button
    Friend WithEvents txtResult As System.Windows.Forms.TextBox
    Friend WithEvents labResult As System.Windows.Forms.Label
    Friend WithEvents labDutyPercent As System.Windows.Forms.Label
    Friend WithEvents labPwmoutPIns As System.Windows.Forms.Label
    Friend WithEvents labFrequency As System.Windows.Forms.Label
    Friend WithEvents labSystemClock As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
