<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSendAT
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSendAT))
        Me.cmbCommand = New System.Windows.Forms.ComboBox
        Me.btnATCom1 = New System.Windows.Forms.Button
        Me.btnATCom2 = New System.Windows.Forms.Button
        Me.btnATCom3 = New System.Windows.Forms.Button
        Me.btnATCom4 = New System.Windows.Forms.Button
        Me.btnATCom5 = New System.Windows.Forms.Button
        Me.btnATCom6 = New System.Windows.Forms.Button
        Me.btnATCom7 = New System.Windows.Forms.Button
        Me.btnATCom8 = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'cmbCommand
        '
        Me.cmbCommand.FormattingEnabled = True
        Me.cmbCommand.Items.AddRange(New Object() {"AT+CPIN=""1234""", "AT+COPS=1,2,""26201""", "AT+COPS=0"})
        Me.cmbCommand.Location = New System.Drawing.Point(12, 12)
        Me.cmbCommand.Name = "cmbCommand"
        Me.cmbCommand.Size = New System.Drawing.Size(244, 21)
        Me.cmbCommand.TabIndex = 0
        '
        'btnATCom1
        '
        Me.btnATCom1.Location = New System.Drawing.Point(12, 52)
        Me.btnATCom1.Name = "btnATCom1"
        Me.btnATCom1.Size = New System.Drawing.Size(56, 22)
        Me.btnATCom1.TabIndex = 1
        Me.btnATCom1.Text = "Phone 1"
        Me.btnATCom1.UseVisualStyleBackColor = True
        '
        'btnATCom2
        '
        Me.btnATCom2.Location = New System.Drawing.Point(74, 52)
        Me.btnATCom2.Name = "btnATCom2"
        Me.btnATCom2.Size = New System.Drawing.Size(56, 22)
        Me.btnATCom2.TabIndex = 2
        Me.btnATCom2.Text = "Phone 2"
        Me.btnATCom2.UseVisualStyleBackColor = True
        '
        'btnATCom3
        '
        Me.btnATCom3.Location = New System.Drawing.Point(136, 52)
        Me.btnATCom3.Name = "btnATCom3"
        Me.btnATCom3.Size = New System.Drawing.Size(56, 22)
        Me.btnATCom3.TabIndex = 3
        Me.btnATCom3.Text = "Phone 3"
        Me.btnATCom3.UseVisualStyleBackColor = True
        '
        'btnATCom4
        '
        Me.btnATCom4.Location = New System.Drawing.Point(198, 52)
        Me.btnATCom4.Name = "btnATCom4"
        Me.btnATCom4.Size = New System.Drawing.Size(56, 22)
        Me.btnATCom4.TabIndex = 4
        Me.btnATCom4.Text = "Phone 4"
        Me.btnATCom4.UseVisualStyleBackColor = True
        '
        'btnATCom5
        '
        Me.btnATCom5.Location = New System.Drawing.Point(12, 80)
        Me.btnATCom5.Name = "btnATCom5"
        Me.btnATCom5.Size = New System.Drawing.Size(56, 22)
        Me.btnATCom5.TabIndex = 5
        Me.btnATCom5.Text = "Phone 5"
        Me.btnATCom5.UseVisualStyleBackColor = True
        '
        'btnATCom6
        '
        Me.btnATCom6.Location = New System.Drawing.Point(74, 80)
        Me.btnATCom6.Name = "btnATCom6"
        Me.btnATCom6.Size = New System.Drawing.Size(56, 22)
        Me.btnATCom6.TabIndex = 6
        Me.btnATCom6.Text = "Phone 6"
        Me.btnATCom6.UseVisualStyleBackColor = True
        '
        'btnATCom7
        '
        Me.btnATCom7.Location = New System.Drawing.Point(136, 80)
        Me.btnATCom7.Name = "btnATCom7"
        Me.btnATCom7.Size = New System.Drawing.Size(56, 22)
        Me.btnATCom7.TabIndex = 7
        Me.btnATCom7.Text = "Phone 7"
        Me.btnATCom7.UseVisualStyleBackColor = True
        '
        'btnATCom8
        '
        Me.btnATCom8.Location = New System.Drawing.Point(198, 80)
        Me.btnATCom8.Name = "btnATCom8"
        Me.btnATCom8.Size = New System.Drawing.Size(56, 22)
        Me.btnATCom8.TabIndex = 8
        Me.btnATCom8.Text = "Phone 8"
        Me.btnATCom8.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(136, 115)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(118, 35)
        Me.btnClose.TabIndex = 9
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'FrmSendAT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(268, 159)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnATCom8)
        Me.Controls.Add(Me.btnATCom7)
        Me.Controls.Add(Me.btnATCom6)
        Me.Controls.Add(Me.btnATCom5)
        Me.Controls.Add(Me.btnATCom4)
        Me.Controls.Add(Me.btnATCom3)
        Me.Controls.Add(Me.btnATCom2)
        Me.Controls.Add(Me.btnATCom1)
        Me.Controls.Add(Me.cmbCommand)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmSendAT"
        Me.Text = "Send AT Commands"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmbCommand As System.Windows.Forms.ComboBox
    Friend WithEvents btnATCom1 As System.Windows.Forms.Button
    Friend WithEvents btnATCom2 As System.Windows.Forms.Button
    Friend WithEvents btnATCom3 As System.Windows.Forms.Button
    Friend WithEvents btnATCom4 As System.Windows.Forms.Button
    Friend WithEvents btnATCom5 As System.Windows.Forms.Button
    Friend WithEvents btnATCom6 As System.Windows.Forms.Button
    Friend WithEvents btnATCom7 As System.Windows.Forms.Button
    Friend WithEvents btnATCom8 As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
