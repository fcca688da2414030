<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Klasse überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.lblDateiNameIn = New System.Windows.Forms.Label()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.btnLogfile = New System.Windows.Forms.Button()
        Me.btnKMLfile = New System.Windows.Forms.Button()
        Me.lblDateiNameOut = New System.Windows.Forms.Label()
        Me.lblKnownCells = New System.Windows.Forms.Label()
        Me.btnKnownCells = New System.Windows.Forms.Button()
        Me.trbScale = New System.Windows.Forms.TrackBar()
        Me.lblScale = New System.Windows.Forms.Label()
        Me.txtMinCells = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnEnd = New System.Windows.Forms.Button()
        Me.chkIgnoreKnown = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lblLog = New System.Windows.Forms.Label()
        Me.cmbSegPos = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.trbScale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDateiNameIn
        '
        Me.lblDateiNameIn.AllowDrop = True
        Me.lblDateiNameIn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDateiNameIn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDateiNameIn.Location = New System.Drawing.Point(12, 17)
        Me.lblDateiNameIn.Name = "lblDateiNameIn"
        Me.lblDateiNameIn.Size = New System.Drawing.Size(334, 20)
        Me.lblDateiNameIn.TabIndex = 0
        Me.lblDateiNameIn.Text = "Please select logfile..."
        '
        'btnStart
        '
        Me.btnStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStart.Location = New System.Drawing.Point(362, 212)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(120, 27)
        Me.btnStart.TabIndex = 1
        Me.btnStart.Text = "Generate KML"
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'btnLogfile
        '
        Me.btnLogfile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLogfile.Location = New System.Drawing.Point(362, 11)
        Me.btnLogfile.Name = "btnLogfile"
        Me.btnLogfile.Size = New System.Drawing.Size(120, 27)
        Me.btnLogfile.TabIndex = 2
        Me.btnLogfile.Text = "Logfile..."
        Me.btnLogfile.UseVisualStyleBackColor = True
        '
        'btnKMLfile
        '
        Me.btnKMLfile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnKMLfile.Enabled = False
        Me.btnKMLfile.Location = New System.Drawing.Point(362, 45)
        Me.btnKMLfile.Name = "btnKMLfile"
        Me.btnKMLfile.Size = New System.Drawing.Size(120, 27)
        Me.btnKMLfile.TabIndex = 3
        Me.btnKMLfile.Text = "KML File..."
        Me.btnKMLfile.UseVisualStyleBackColor = True
        '
        'lblDateiNameOut
        '
        Me.lblDateiNameOut.AllowDrop = True
        Me.lblDateiNameOut.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDateiNameOut.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDateiNameOut.Location = New System.Drawing.Point(12, 51)
        Me.lblDateiNameOut.Name = "lblDateiNameOut"
        Me.lblDateiNameOut.Size = New System.Drawing.Size(334, 20)
        Me.lblDateiNameOut.TabIndex = 4
        Me.lblDateiNameOut.Text = "Log.kml"
        '
        'lblKnownCells
        '
        Me.lblKnownCells.AllowDrop = True
        Me.lblKnownCells.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblKnownCells.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblKnownCells.Location = New System.Drawing.Point(12, 85)
        Me.lblKnownCells.Name = "lblKnownCells"
        Me.lblKnownCells.Size = New System.Drawing.Size(334, 20)
        Me.lblKnownCells.TabIndex = 5
        Me.lblKnownCells.Text = "Please select CLF 3.0 file... (Decimal)"
        '
        'btnKnownCells
        '
        Me.btnKnownCells.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnKnownCells.Location = New System.Drawing.Point(362, 79)
        Me.btnKnownCells.Name = "btnKnownCells"
        Me.btnKnownCells.Size = New System.Drawing.Size(120, 27)
        Me.btnKnownCells.TabIndex = 6
        Me.btnKnownCells.Text = "Known Cells..."
        Me.btnKnownCells.UseVisualStyleBackColor = True
        '
        'trbScale
        '
        Me.trbScale.Location = New System.Drawing.Point(12, 108)
        Me.trbScale.Maximum = 50
        Me.trbScale.Minimum = 5
        Me.trbScale.Name = "trbScale"
        Me.trbScale.Size = New System.Drawing.Size(140, 45)
        Me.trbScale.TabIndex = 7
        Me.trbScale.Value = 25
        '
        'lblScale
        '
        Me.lblScale.AutoSize = True
        Me.lblScale.Location = New System.Drawing.Point(158, 119)
        Me.lblScale.Name = "lblScale"
        Me.lblScale.Size = New System.Drawing.Size(22, 13)
        Me.lblScale.TabIndex = 8
        Me.lblScale.Text = "2.5"
        '
        'txtMinCells
        '
        Me.txtMinCells.Location = New System.Drawing.Point(306, 117)
        Me.txtMinCells.MaxLength = 4
        Me.txtMinCells.Name = "txtMinCells"
        Me.txtMinCells.Size = New System.Drawing.Size(40, 20)
        Me.txtMinCells.TabIndex = 9
        Me.txtMinCells.Text = "10"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(248, 120)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Min. Cells"
        '
        'btnEnd
        '
        Me.btnEnd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEnd.Location = New System.Drawing.Point(226, 212)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(120, 27)
        Me.btnEnd.TabIndex = 11
        Me.btnEnd.Text = "Exit"
        Me.btnEnd.UseVisualStyleBackColor = True
        '
        'chkIgnoreKnown
        '
        Me.chkIgnoreKnown.AutoSize = True
        Me.chkIgnoreKnown.Location = New System.Drawing.Point(362, 119)
        Me.chkIgnoreKnown.Name = "chkIgnoreKnown"
        Me.chkIgnoreKnown.Size = New System.Drawing.Size(107, 17)
        Me.chkIgnoreKnown.TabIndex = 12
        Me.chkIgnoreKnown.Text = "Skip known Cells"
        Me.chkIgnoreKnown.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 300
        Me.ToolTip1.ReshowDelay = 100
        Me.ToolTip1.ShowAlways = True
        '
        'lblStatus
        '
        Me.lblStatus.AllowDrop = True
        Me.lblStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStatus.Location = New System.Drawing.Point(12, 218)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(208, 19)
        Me.lblStatus.TabIndex = 13
        Me.lblStatus.Text = "Status"
        '
        'lblLog
        '
        Me.lblLog.AllowDrop = True
        Me.lblLog.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLog.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLog.Location = New System.Drawing.Point(12, 187)
        Me.lblLog.Name = "lblLog"
        Me.lblLog.Size = New System.Drawing.Size(470, 19)
        Me.lblLog.TabIndex = 14
        Me.lblLog.Text = "Log"
        '
        'cmbSegPos
        '
        Me.cmbSegPos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSegPos.FormattingEnabled = True
        Me.cmbSegPos.Items.AddRange(New Object() {"5", "4", "3", "2", "1"})
        Me.cmbSegPos.Location = New System.Drawing.Point(306, 143)
        Me.cmbSegPos.MaxDropDownItems = 5
        Me.cmbSegPos.MaxLength = 1
        Me.cmbSegPos.Name = "cmbSegPos"
        Me.cmbSegPos.Size = New System.Drawing.Size(40, 21)
        Me.cmbSegPos.TabIndex = 15
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(180, 146)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Segment position in CID"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(496, 251)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbSegPos)
        Me.Controls.Add(Me.lblLog)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.chkIgnoreKnown)
        Me.Controls.Add(Me.btnEnd)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtMinCells)
        Me.Controls.Add(Me.lblScale)
        Me.Controls.Add(Me.trbScale)
        Me.Controls.Add(Me.btnKnownCells)
        Me.Controls.Add(Me.lblKnownCells)
        Me.Controls.Add(Me.lblDateiNameOut)
        Me.Controls.Add(Me.btnKMLfile)
        Me.Controls.Add(Me.btnLogfile)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.lblDateiNameIn)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "Cell Log -> KML"
        CType(Me.trbScale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDateiNameIn As System.Windows.Forms.Label
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnLogfile As System.Windows.Forms.Button
    Friend WithEvents btnKMLfile As System.Windows.Forms.Button
    Friend WithEvents lblDateiNameOut As System.Windows.Forms.Label
    Friend WithEvents lblKnownCells As System.Windows.Forms.Label
    Friend WithEvents btnKnownCells As System.Windows.Forms.Button
    Friend WithEvents trbScale As System.Windows.Forms.TrackBar
    Friend WithEvents lblScale As System.Windows.Forms.Label
    Friend WithEvents txtMinCells As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnEnd As System.Windows.Forms.Button
    Friend WithEvents chkIgnoreKnown As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblLog As System.Windows.Forms.Label
    Friend WithEvents cmbSegPos As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
