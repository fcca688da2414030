<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMap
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMap))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rbnHybrid = New System.Windows.Forms.RadioButton
        Me.rbnStreet = New System.Windows.Forms.RadioButton
        Me.rbnSat = New System.Windows.Forms.RadioButton
        Me.trbZoom = New System.Windows.Forms.TrackBar
        Me.grpCells = New System.Windows.Forms.GroupBox
        Me.lblCID12 = New System.Windows.Forms.Label
        Me.lblCID11 = New System.Windows.Forms.Label
        Me.lblCID10 = New System.Windows.Forms.Label
        Me.lblCID9 = New System.Windows.Forms.Label
        Me.lblCID8 = New System.Windows.Forms.Label
        Me.lblCID7 = New System.Windows.Forms.Label
        Me.lblCID6 = New System.Windows.Forms.Label
        Me.lblCID5 = New System.Windows.Forms.Label
        Me.lblCID4 = New System.Windows.Forms.Label
        Me.lblCID3 = New System.Windows.Forms.Label
        Me.lblCID2 = New System.Windows.Forms.Label
        Me.lblCID1 = New System.Windows.Forms.Label
        Me.chkCenterGPS = New System.Windows.Forms.CheckBox
        Me.boxZoom = New System.Windows.Forms.GroupBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.chkKnownAsGrey = New System.Windows.Forms.CheckBox
        Me.grpLastChange = New System.Windows.Forms.GroupBox
        Me.lblLastChange = New System.Windows.Forms.Label
        Me.TimerFast = New System.Windows.Forms.Timer(Me.components)
        Me.chkHideKnown = New System.Windows.Forms.CheckBox
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.trbZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCells.SuspendLayout()
        Me.boxZoom.SuspendLayout()
        Me.grpLastChange.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Location = New System.Drawing.Point(6, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(530, 498)
        Me.Panel1.TabIndex = 1
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(512, 512)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.rbnHybrid)
        Me.GroupBox1.Controls.Add(Me.rbnStreet)
        Me.GroupBox1.Controls.Add(Me.rbnSat)
        Me.GroupBox1.Location = New System.Drawing.Point(542, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(136, 89)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Map Type"
        '
        'rbnHybrid
        '
        Me.rbnHybrid.AutoSize = True
        Me.rbnHybrid.Location = New System.Drawing.Point(6, 65)
        Me.rbnHybrid.Name = "rbnHybrid"
        Me.rbnHybrid.Size = New System.Drawing.Size(88, 17)
        Me.rbnHybrid.TabIndex = 6
        Me.rbnHybrid.Text = "MSVE Hybrid"
        Me.rbnHybrid.UseVisualStyleBackColor = True
        '
        'rbnStreet
        '
        Me.rbnStreet.AutoSize = True
        Me.rbnStreet.Location = New System.Drawing.Point(6, 42)
        Me.rbnStreet.Name = "rbnStreet"
        Me.rbnStreet.Size = New System.Drawing.Size(86, 17)
        Me.rbnStreet.TabIndex = 5
        Me.rbnStreet.TabStop = True
        Me.rbnStreet.Text = "MSVE Street"
        Me.rbnStreet.UseVisualStyleBackColor = True
        '
        'rbnSat
        '
        Me.rbnSat.AutoSize = True
        Me.rbnSat.Location = New System.Drawing.Point(6, 19)
        Me.rbnSat.Name = "rbnSat"
        Me.rbnSat.Size = New System.Drawing.Size(95, 17)
        Me.rbnSat.TabIndex = 4
        Me.rbnSat.Text = "MSVE Satellite"
        Me.rbnSat.UseVisualStyleBackColor = True
        '
        'trbZoom
        '
        Me.trbZoom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trbZoom.Location = New System.Drawing.Point(3, 16)
        Me.trbZoom.Maximum = 18
        Me.trbZoom.Minimum = 6
        Me.trbZoom.Name = "trbZoom"
        Me.trbZoom.Size = New System.Drawing.Size(130, 33)
        Me.trbZoom.TabIndex = 7
        Me.trbZoom.Value = 16
        '
        'grpCells
        '
        Me.grpCells.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpCells.Controls.Add(Me.lblCID12)
        Me.grpCells.Controls.Add(Me.lblCID11)
        Me.grpCells.Controls.Add(Me.lblCID10)
        Me.grpCells.Controls.Add(Me.lblCID9)
        Me.grpCells.Controls.Add(Me.lblCID8)
        Me.grpCells.Controls.Add(Me.lblCID7)
        Me.grpCells.Controls.Add(Me.lblCID6)
        Me.grpCells.Controls.Add(Me.lblCID5)
        Me.grpCells.Controls.Add(Me.lblCID4)
        Me.grpCells.Controls.Add(Me.lblCID3)
        Me.grpCells.Controls.Add(Me.lblCID2)
        Me.grpCells.Controls.Add(Me.lblCID1)
        Me.grpCells.Location = New System.Drawing.Point(542, 212)
        Me.grpCells.Name = "grpCells"
        Me.grpCells.Size = New System.Drawing.Size(136, 231)
        Me.grpCells.TabIndex = 10
        Me.grpCells.TabStop = False
        Me.grpCells.Text = "Cells"
        '
        'lblCID12
        '
        Me.lblCID12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCID12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID12.Location = New System.Drawing.Point(3, 211)
        Me.lblCID12.Name = "lblCID12"
        Me.lblCID12.Size = New System.Drawing.Size(128, 18)
        Me.lblCID12.TabIndex = 11
        Me.lblCID12.Tag = "12"
        Me.lblCID12.Text = "47123:00999"
        '
        'lblCID11
        '
        Me.lblCID11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCID11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID11.Location = New System.Drawing.Point(3, 193)
        Me.lblCID11.Name = "lblCID11"
        Me.lblCID11.Size = New System.Drawing.Size(128, 18)
        Me.lblCID11.TabIndex = 10
        Me.lblCID11.Tag = "11"
        Me.lblCID11.Text = "47123:00999"
        '
        'lblCID10
        '
        Me.lblCID10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCID10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID10.Location = New System.Drawing.Point(3, 175)
        Me.lblCID10.Name = "lblCID10"
        Me.lblCID10.Size = New System.Drawing.Size(128, 18)
        Me.lblCID10.TabIndex = 9
        Me.lblCID10.Tag = "10"
        Me.lblCID10.Text = "47123:00999"
        '
        'lblCID9
        '
        Me.lblCID9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCID9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID9.Location = New System.Drawing.Point(3, 157)
        Me.lblCID9.Name = "lblCID9"
        Me.lblCID9.Size = New System.Drawing.Size(128, 18)
        Me.lblCID9.TabIndex = 8
        Me.lblCID9.Tag = "9"
        Me.lblCID9.Text = "47123:00999"
        '
        'lblCID8
        '
        Me.lblCID8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCID8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID8.Location = New System.Drawing.Point(3, 139)
        Me.lblCID8.Name = "lblCID8"
        Me.lblCID8.Size = New System.Drawing.Size(128, 18)
        Me.lblCID8.TabIndex = 7
        Me.lblCID8.Tag = "8"
        Me.lblCID8.Text = "47123:00999"
        '
        'lblCID7
        '
        Me.lblCID7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCID7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID7.Location = New System.Drawing.Point(3, 121)
        Me.lblCID7.Name = "lblCID7"
        Me.lblCID7.Size = New System.Drawing.Size(128, 18)
        Me.lblCID7.TabIndex = 6
        Me.lblCID7.Tag = "7"
        Me.lblCID7.Text = "47123:00999"
        '
        'lblCID6
        '
        Me.lblCID6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCID6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID6.Location = New System.Drawing.Point(3, 103)
        Me.lblCID6.Name = "lblCID6"
        Me.lblCID6.Size = New System.Drawing.Size(128, 18)
        Me.lblCID6.TabIndex = 5
        Me.lblCID6.Tag = "6"
        Me.lblCID6.Text = "47123:00999"
        '
        'lblCID5
        '
        Me.lblCID5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCID5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID5.Location = New System.Drawing.Point(3, 86)
        Me.lblCID5.Name = "lblCID5"
        Me.lblCID5.Size = New System.Drawing.Size(128, 18)
        Me.lblCID5.TabIndex = 4
        Me.lblCID5.Tag = "5"
        Me.lblCID5.Text = "47123:00999"
        '
        'lblCID4
        '
        Me.lblCID4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCID4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID4.Location = New System.Drawing.Point(3, 68)
        Me.lblCID4.Name = "lblCID4"
        Me.lblCID4.Size = New System.Drawing.Size(128, 18)
        Me.lblCID4.TabIndex = 3
        Me.lblCID4.Tag = "4"
        Me.lblCID4.Text = "47123:00999"
        '
        'lblCID3
        '
        Me.lblCID3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCID3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID3.Location = New System.Drawing.Point(3, 50)
        Me.lblCID3.Name = "lblCID3"
        Me.lblCID3.Size = New System.Drawing.Size(128, 18)
        Me.lblCID3.TabIndex = 2
        Me.lblCID3.Tag = "3"
        Me.lblCID3.Text = "47123:00999"
        '
        'lblCID2
        '
        Me.lblCID2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCID2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID2.Location = New System.Drawing.Point(3, 32)
        Me.lblCID2.Name = "lblCID2"
        Me.lblCID2.Size = New System.Drawing.Size(128, 18)
        Me.lblCID2.TabIndex = 1
        Me.lblCID2.Tag = "2"
        Me.lblCID2.Text = "47123:00999"
        '
        'lblCID1
        '
        Me.lblCID1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCID1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID1.Location = New System.Drawing.Point(3, 14)
        Me.lblCID1.Name = "lblCID1"
        Me.lblCID1.Size = New System.Drawing.Size(128, 18)
        Me.lblCID1.TabIndex = 0
        Me.lblCID1.Tag = "1"
        Me.lblCID1.Text = "47123:00999"
        '
        'chkCenterGPS
        '
        Me.chkCenterGPS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkCenterGPS.AutoSize = True
        Me.chkCenterGPS.Location = New System.Drawing.Point(546, 153)
        Me.chkCenterGPS.Name = "chkCenterGPS"
        Me.chkCenterGPS.Size = New System.Drawing.Size(118, 17)
        Me.chkCenterGPS.TabIndex = 11
        Me.chkCenterGPS.Text = "Center on GPS Pos"
        Me.chkCenterGPS.UseVisualStyleBackColor = True
        '
        'boxZoom
        '
        Me.boxZoom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.boxZoom.Controls.Add(Me.trbZoom)
        Me.boxZoom.Location = New System.Drawing.Point(542, 94)
        Me.boxZoom.Name = "boxZoom"
        Me.boxZoom.Size = New System.Drawing.Size(136, 52)
        Me.boxZoom.TabIndex = 12
        Me.boxZoom.TabStop = False
        Me.boxZoom.Text = "Zoom"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'chkKnownAsGrey
        '
        Me.chkKnownAsGrey.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkKnownAsGrey.AutoSize = True
        Me.chkKnownAsGrey.Location = New System.Drawing.Point(546, 173)
        Me.chkKnownAsGrey.Name = "chkKnownAsGrey"
        Me.chkKnownAsGrey.Size = New System.Drawing.Size(120, 17)
        Me.chkKnownAsGrey.TabIndex = 13
        Me.chkKnownAsGrey.Text = "Known cells as grey"
        Me.chkKnownAsGrey.UseVisualStyleBackColor = True
        '
        'grpLastChange
        '
        Me.grpLastChange.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpLastChange.Controls.Add(Me.lblLastChange)
        Me.grpLastChange.Location = New System.Drawing.Point(542, 447)
        Me.grpLastChange.Name = "grpLastChange"
        Me.grpLastChange.Size = New System.Drawing.Size(136, 56)
        Me.grpLastChange.TabIndex = 14
        Me.grpLastChange.TabStop = False
        Me.grpLastChange.Text = "Last Cell Change"
        '
        'lblLastChange
        '
        Me.lblLastChange.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLastChange.Font = New System.Drawing.Font("Arial", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastChange.Location = New System.Drawing.Point(3, 16)
        Me.lblLastChange.Name = "lblLastChange"
        Me.lblLastChange.Size = New System.Drawing.Size(130, 37)
        Me.lblLastChange.TabIndex = 0
        Me.lblLastChange.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TimerFast
        '
        Me.TimerFast.Enabled = True
        Me.TimerFast.Interval = 1000
        '
        'chkHideKnown
        '
        Me.chkHideKnown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkHideKnown.Location = New System.Drawing.Point(546, 193)
        Me.chkHideKnown.Name = "chkHideKnown"
        Me.chkHideKnown.Size = New System.Drawing.Size(120, 17)
        Me.chkHideKnown.TabIndex = 14
        Me.chkHideKnown.Text = "Hide known cells"
        Me.chkHideKnown.UseVisualStyleBackColor = True
        '
        'FrmMap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(685, 509)
        Me.Controls.Add(Me.chkHideKnown)
        Me.Controls.Add(Me.grpLastChange)
        Me.Controls.Add(Me.chkKnownAsGrey)
        Me.Controls.Add(Me.boxZoom)
        Me.Controls.Add(Me.chkCenterGPS)
        Me.Controls.Add(Me.grpCells)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmMap"
        Me.Text = "Map"
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.trbZoom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCells.ResumeLayout(False)
        Me.boxZoom.ResumeLayout(False)
        Me.boxZoom.PerformLayout()
        Me.grpLastChange.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbnHybrid As System.Windows.Forms.RadioButton
    Friend WithEvents rbnStreet As System.Windows.Forms.RadioButton
    Friend WithEvents rbnSat As System.Windows.Forms.RadioButton
    Friend WithEvents trbZoom As System.Windows.Forms.TrackBar
    Friend WithEvents grpCells As System.Windows.Forms.GroupBox
    Friend WithEvents lblCID1 As System.Windows.Forms.Label
    Friend WithEvents lblCID2 As System.Windows.Forms.Label
    Friend WithEvents lblCID3 As System.Windows.Forms.Label
    Friend WithEvents lblCID6 As System.Windows.Forms.Label
    Friend WithEvents lblCID5 As System.Windows.Forms.Label
    Friend WithEvents lblCID4 As System.Windows.Forms.Label
    Friend WithEvents lblCID7 As System.Windows.Forms.Label
    Friend WithEvents lblCID12 As System.Windows.Forms.Label
    Friend WithEvents lblCID11 As System.Windows.Forms.Label
    Friend WithEvents lblCID10 As System.Windows.Forms.Label
    Friend WithEvents lblCID9 As System.Windows.Forms.Label
    Friend WithEvents lblCID8 As System.Windows.Forms.Label
    Friend WithEvents chkCenterGPS As System.Windows.Forms.CheckBox
    Friend WithEvents boxZoom As System.Windows.Forms.GroupBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents chkKnownAsGrey As System.Windows.Forms.CheckBox
    Friend WithEvents grpLastChange As System.Windows.Forms.GroupBox
    Friend WithEvents lblLastChange As System.Windows.Forms.Label
    Friend WithEvents TimerFast As System.Windows.Forms.Timer
    Friend WithEvents chkHideKnown As System.Windows.Forms.CheckBox
End Class
