<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmNewCell
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.cmbCellInfo = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblChan = New System.Windows.Forms.Label()
        Me.lblFileInfo = New System.Windows.Forms.Label()
        Me.lblOper = New System.Windows.Forms.Label()
        Me.lblRNC = New System.Windows.Forms.Label()
        Me.lblLAC = New System.Windows.Forms.Label()
        Me.lblCID = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblCoordNew = New System.Windows.Forms.Label()
        Me.lblCoordOld = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(365, 94)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'cmbCellInfo
        '
        Me.cmbCellInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbCellInfo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbCellInfo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCellInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCellInfo.FormattingEnabled = True
        Me.cmbCellInfo.Location = New System.Drawing.Point(3, 5)
        Me.cmbCellInfo.Name = "cmbCellInfo"
        Me.cmbCellInfo.Size = New System.Drawing.Size(518, 21)
        Me.cmbCellInfo.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lblChan)
        Me.GroupBox1.Controls.Add(Me.lblFileInfo)
        Me.GroupBox1.Controls.Add(Me.lblOper)
        Me.GroupBox1.Controls.Add(Me.lblRNC)
        Me.GroupBox1.Controls.Add(Me.lblLAC)
        Me.GroupBox1.Controls.Add(Me.lblCID)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(518, 44)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "CID / LAC / RNC / Operator / Channel"
        '
        'lblChan
        '
        Me.lblChan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblChan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChan.Location = New System.Drawing.Point(291, 16)
        Me.lblChan.Name = "lblChan"
        Me.lblChan.Size = New System.Drawing.Size(49, 23)
        Me.lblChan.TabIndex = 5
        Me.lblChan.Text = "1234"
        Me.lblChan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFileInfo
        '
        Me.lblFileInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFileInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileInfo.Location = New System.Drawing.Point(346, 16)
        Me.lblFileInfo.Name = "lblFileInfo"
        Me.lblFileInfo.Size = New System.Drawing.Size(165, 23)
        Me.lblFileInfo.TabIndex = 4
        Me.lblFileInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblOper
        '
        Me.lblOper.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblOper.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOper.Location = New System.Drawing.Point(195, 16)
        Me.lblOper.Name = "lblOper"
        Me.lblOper.Size = New System.Drawing.Size(90, 23)
        Me.lblOper.TabIndex = 3
        Me.lblOper.Text = "Oper"
        Me.lblOper.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRNC
        '
        Me.lblRNC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRNC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRNC.Location = New System.Drawing.Point(133, 16)
        Me.lblRNC.Name = "lblRNC"
        Me.lblRNC.Size = New System.Drawing.Size(57, 23)
        Me.lblRNC.TabIndex = 2
        Me.lblRNC.Text = "RNC"
        Me.lblRNC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLAC
        '
        Me.lblLAC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLAC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLAC.Location = New System.Drawing.Point(71, 16)
        Me.lblLAC.Name = "lblLAC"
        Me.lblLAC.Size = New System.Drawing.Size(57, 23)
        Me.lblLAC.TabIndex = 1
        Me.lblLAC.Text = "LAC"
        Me.lblLAC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCID
        '
        Me.lblCID.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID.Location = New System.Drawing.Point(9, 16)
        Me.lblCID.Name = "lblCID"
        Me.lblCID.Size = New System.Drawing.Size(57, 23)
        Me.lblCID.TabIndex = 0
        Me.lblCID.Text = "CID"
        Me.lblCID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.lblCoordNew)
        Me.GroupBox2.Controls.Add(Me.lblCoordOld)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 82)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(359, 44)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Coordinates OLD >> NEW"
        '
        'lblCoordNew
        '
        Me.lblCoordNew.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCoordNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCoordNew.Location = New System.Drawing.Point(193, 16)
        Me.lblCoordNew.Name = "lblCoordNew"
        Me.lblCoordNew.Size = New System.Drawing.Size(159, 23)
        Me.lblCoordNew.TabIndex = 5
        Me.lblCoordNew.Text = "50.2342°, 10.2341°"
        Me.lblCoordNew.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCoordOld
        '
        Me.lblCoordOld.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCoordOld.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCoordOld.Location = New System.Drawing.Point(9, 16)
        Me.lblCoordOld.Name = "lblCoordOld"
        Me.lblCoordOld.Size = New System.Drawing.Size(159, 23)
        Me.lblCoordOld.TabIndex = 4
        Me.lblCoordOld.Text = "0, 0"
        Me.lblCoordOld.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(172, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = ">>"
        '
        'FrmNewCell
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(523, 135)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmbCellInfo)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmNewCell"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Enter Cell Information"
        Me.TopMost = True
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents cmbCellInfo As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblLAC As System.Windows.Forms.Label
    Friend WithEvents lblCID As System.Windows.Forms.Label
    Friend WithEvents lblOper As System.Windows.Forms.Label
    Friend WithEvents lblRNC As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblCoordNew As System.Windows.Forms.Label
    Friend WithEvents lblCoordOld As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblFileInfo As System.Windows.Forms.Label
    Friend WithEvents lblChan As System.Windows.Forms.Label

End Class
