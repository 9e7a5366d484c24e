<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddForm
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
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblType = New System.Windows.Forms.Label()
        Me.cboType = New System.Windows.Forms.ComboBox()
        Me.lblPortName = New System.Windows.Forms.Label()
        Me.txtPortName = New System.Windows.Forms.TextBox()
        Me.lblPortType = New System.Windows.Forms.Label()
        Me.cboPortType = New System.Windows.Forms.ComboBox()
        Me.lblProtocol = New System.Windows.Forms.Label()
        Me.cboProtocol = New System.Windows.Forms.ComboBox()
        Me.lblIncomePort = New System.Windows.Forms.Label()
        Me.txtIncomePort = New System.Windows.Forms.TextBox()
        Me.OKBtn = New System.Windows.Forms.Button()
        Me.CancelBtn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(12, 15)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(35, 13)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Name"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(130, 12)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(150, 20)
        Me.txtName.TabIndex = 1
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Location = New System.Drawing.Point(12, 42)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(31, 13)
        Me.lblType.TabIndex = 2
        Me.lblType.Text = "Type"
        '
        'cboType
        '
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.Items.AddRange(New Object() {"Server", "Client", "UDP"})
        Me.cboType.Location = New System.Drawing.Point(130, 39)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(150, 21)
        Me.cboType.TabIndex = 3
        '
        'lblPortName
        '
        Me.lblPortName.AutoSize = True
        Me.lblPortName.Location = New System.Drawing.Point(12, 69)
        Me.lblPortName.Name = "lblPortName"
        Me.lblPortName.Size = New System.Drawing.Size(57, 13)
        Me.lblPortName.TabIndex = 4
        Me.lblPortName.Text = "Serial port"
        '
        'txtPortName
        '
        Me.txtPortName.Location = New System.Drawing.Point(130, 66)
        Me.txtPortName.Name = "txtPortName"
        Me.txtPortName.Size = New System.Drawing.Size(150, 20)
        Me.txtPortName.TabIndex = 5
        Me.txtPortName.Text = "COM5"
        '
        'lblPortType
        '
        Me.lblPortType.AutoSize = True
        Me.lblPortType.Location = New System.Drawing.Point(12, 96)
        Me.lblPortType.Name = "lblPortType"
        Me.lblPortType.Size = New System.Drawing.Size(52, 13)
        Me.lblPortType.TabIndex = 6
        Me.lblPortType.Text = "Port type"
        '
        'cboPortType
        '
        Me.cboPortType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPortType.Items.AddRange(New Object() {"Virtual", "Real"})
        Me.cboPortType.Location = New System.Drawing.Point(130, 93)
        Me.cboPortType.Name = "cboPortType"
        Me.cboPortType.Size = New System.Drawing.Size(150, 21)
        Me.cboPortType.TabIndex = 7
        '
        'lblProtocol
        '
        Me.lblProtocol.AutoSize = True
        Me.lblProtocol.Location = New System.Drawing.Point(12, 123)
        Me.lblProtocol.Name = "lblProtocol"
        Me.lblProtocol.Size = New System.Drawing.Size(46, 13)
        Me.lblProtocol.TabIndex = 8
        Me.lblProtocol.Text = "Protocol"
        '
        'cboProtocol
        '
        Me.cboProtocol.Items.AddRange(New Object() {"RAW", "TELNET"})
        Me.cboProtocol.Location = New System.Drawing.Point(130, 120)
        Me.cboProtocol.Name = "cboProtocol"
        Me.cboProtocol.Size = New System.Drawing.Size(150, 21)
        Me.cboProtocol.TabIndex = 9
        Me.cboProtocol.Text = "RAW"
        '
        'lblIncomePort
        '
        Me.lblIncomePort.AutoSize = True
        Me.lblIncomePort.Location = New System.Drawing.Point(12, 150)
        Me.lblIncomePort.Name = "lblIncomePort"
        Me.lblIncomePort.Size = New System.Drawing.Size(101, 13)
        Me.lblIncomePort.TabIndex = 10
        Me.lblIncomePort.Text = "Server's TCP/IP port"
        '
        'txtIncomePort
        '
        Me.txtIncomePort.Location = New System.Drawing.Point(130, 147)
        Me.txtIncomePort.Name = "txtIncomePort"
        Me.txtIncomePort.Size = New System.Drawing.Size(150, 20)
        Me.txtIncomePort.TabIndex = 11
        Me.txtIncomePort.Text = "4000"
        '
        'OKBtn
        '
        Me.OKBtn.Location = New System.Drawing.Point(124, 182)
        Me.OKBtn.Name = "OKBtn"
        Me.OKBtn.Size = New System.Drawing.Size(75, 23)
        Me.OKBtn.TabIndex = 12
        Me.OKBtn.Text = "OK"
        Me.OKBtn.UseVisualStyleBackColor = True
        '
        'CancelBtn
        '
        Me.CancelBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelBtn.Location = New System.Drawing.Point(205, 182)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(75, 23)
        Me.CancelBtn.TabIndex = 13
        Me.CancelBtn.Text = "Cancel"
        Me.CancelBtn.UseVisualStyleBackColor = True
        '
        'AddForm
        '
        Me.AcceptButton = Me.OKBtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CancelBtn
        Me.ClientSize = New System.Drawing.Size(292, 217)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.cboType)
        Me.Controls.Add(Me.lblPortName)
        Me.Controls.Add(Me.txtPortName)
        Me.Controls.Add(Me.lblPortType)
        Me.Controls.Add(Me.cboPortType)
        Me.Controls.Add(Me.lblProtocol)
        Me.Controls.Add(Me.cboProtocol)
        Me.Controls.Add(Me.lblIncomePort)
        Me.Controls.Add(Me.txtIncomePort)
        Me.Controls.Add(Me.OKBtn)
        Me.Controls.Add(Me.CancelBtn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add connection"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents lblPortName As System.Windows.Forms.Label
    Friend WithEvents txtPortName As System.Windows.Forms.TextBox
    Friend WithEvents lblPortType As System.Windows.Forms.Label
    Friend WithEvents cboPortType As System.Windows.Forms.ComboBox
    Friend WithEvents lblProtocol As System.Windows.Forms.Label
    Friend WithEvents cboProtocol As System.Windows.Forms.ComboBox
    Friend WithEvents lblIncomePort As System.Windows.Forms.Label
    Friend WithEvents txtIncomePort As System.Windows.Forms.TextBox
    Friend WithEvents OKBtn As System.Windows.Forms.Button
    Friend WithEvents CancelBtn As System.Windows.Forms.Button

End Class
