<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ASCII_Table_Wizard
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ASCII_Table_Wizard))
        Me.txtDisplay = New System.Windows.Forms.TextBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.optASCII = New System.Windows.Forms.RadioButton
        Me.optExtended = New System.Windows.Forms.RadioButton
        Me.SuspendLayout()
        '
        'txtDisplay
        '
        Me.txtDisplay.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDisplay.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDisplay.ForeColor = System.Drawing.Color.Black
        Me.txtDisplay.Location = New System.Drawing.Point(12, 12)
        Me.txtDisplay.Multiline = True
        Me.txtDisplay.Name = "txtDisplay"
        Me.txtDisplay.ReadOnly = True
        Me.txtDisplay.Size = New System.Drawing.Size(513, 585)
        Me.txtDisplay.TabIndex = 0
        Me.txtDisplay.Text = resources.GetString("txtDisplay.Text")
        Me.txtDisplay.WordWrap = False
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(450, 603)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'optASCII
        '
        Me.optASCII.AutoSize = True
        Me.optASCII.Checked = True
        Me.optASCII.Location = New System.Drawing.Point(22, 606)
        Me.optASCII.Name = "optASCII"
        Me.optASCII.Size = New System.Drawing.Size(52, 17)
        Me.optASCII.TabIndex = 2
        Me.optASCII.TabStop = True
        Me.optASCII.Text = "ASCII"
        Me.optASCII.UseVisualStyleBackColor = True
        '
        'optExtended
        '
        Me.optExtended.AutoSize = True
        Me.optExtended.Location = New System.Drawing.Point(89, 606)
        Me.optExtended.Name = "optExtended"
        Me.optExtended.Size = New System.Drawing.Size(162, 17)
        Me.optExtended.TabIndex = 3
        Me.optExtended.Text = "Extended ASCII (ISO Latin-1)"
        Me.optExtended.UseVisualStyleBackColor = True
        '
        'ASCII_Table_Wizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(532, 631)
        Me.Controls.Add(Me.optExtended)
        Me.Controls.Add(Me.optASCII)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.txtDisplay)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ASCII_Table_Wizard"
        Me.Text = "ASCII Table Wizard"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDisplay As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents optASCII As System.Windows.Forms.RadioButton
    Friend WithEvents optExtended As System.Windows.Forms.RadioButton

End Class
