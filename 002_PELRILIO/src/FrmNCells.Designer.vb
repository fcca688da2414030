<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmNCells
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmNCells))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblNCell14 = New System.Windows.Forms.Label()
        Me.lblNCell13 = New System.Windows.Forms.Label()
        Me.lblNCell12 = New System.Windows.Forms.Label()
        Me.lblNCell11 = New System.Windows.Forms.Label()
        Me.lblNCell10 = New System.Windows.Forms.Label()
        Me.lblNCell9 = New System.Windows.Forms.Label()
        Me.lblNCell8 = New System.Windows.Forms.Label()
        Me.lblNCell7 = New System.Windows.Forms.Label()
        Me.lblNCell5 = New System.Windows.Forms.Label()
        Me.lblNCell4 = New System.Windows.Forms.Label()
        Me.lblNCell6 = New System.Windows.Forms.Label()
        Me.lblNCell3 = New System.Windows.Forms.Label()
        Me.lblNCell2 = New System.Windows.Forms.Label()
        Me.lblNCell1 = New System.Windows.Forms.Label()
        Me.lblNCell0 = New System.Windows.Forms.Label()
        Me.lblNCellTitle = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblNCell15 = New System.Windows.Forms.Label()
        Me.lblNCell16 = New System.Windows.Forms.Label()
        Me.lblNCell17 = New System.Windows.Forms.Label()
        Me.lblNCell18 = New System.Windows.Forms.Label()
        Me.lblNCell19 = New System.Windows.Forms.Label()
        Me.lblNCell20 = New System.Windows.Forms.Label()
        Me.lblNCell21 = New System.Windows.Forms.Label()
        Me.lblNCell22 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblNCell22, 0, 23)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNCell21, 0, 22)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNCell20, 0, 21)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNCell19, 0, 20)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNCell18, 0, 19)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNCell17, 0, 18)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNCell16, 0, 17)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNCell15, 0, 16)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNCell14, 0, 15)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNCell13, 0, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNCell12, 0, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNCell11, 0, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNCell10, 0, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNCell9, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNCell8, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNCell7, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNCell5, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNCell4, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNCell6, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNCell3, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNCell2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNCell1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNCell0, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNCellTitle, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 25
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.166667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.166667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.166667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.166667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.166667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.166667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.166667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.166667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.166667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.166667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.166667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.166667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.166667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.166667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.166667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.166667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.166667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.166667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.166667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.166667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.166667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.166667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.166667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4.166667!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(844, 329)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'lblNCell14
        '
        Me.lblNCell14.AutoEllipsis = True
        Me.lblNCell14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNCell14.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNCell14.Location = New System.Drawing.Point(3, 195)
        Me.lblNCell14.Name = "lblNCell14"
        Me.lblNCell14.Size = New System.Drawing.Size(838, 13)
        Me.lblNCell14.TabIndex = 17
        Me.lblNCell14.Tag = "14"
        '
        'lblNCell13
        '
        Me.lblNCell13.AutoEllipsis = True
        Me.lblNCell13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNCell13.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNCell13.Location = New System.Drawing.Point(3, 182)
        Me.lblNCell13.Name = "lblNCell13"
        Me.lblNCell13.Size = New System.Drawing.Size(838, 13)
        Me.lblNCell13.TabIndex = 16
        Me.lblNCell13.Tag = "13"
        '
        'lblNCell12
        '
        Me.lblNCell12.AutoEllipsis = True
        Me.lblNCell12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNCell12.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNCell12.Location = New System.Drawing.Point(3, 169)
        Me.lblNCell12.Name = "lblNCell12"
        Me.lblNCell12.Size = New System.Drawing.Size(838, 13)
        Me.lblNCell12.TabIndex = 15
        Me.lblNCell12.Tag = "12"
        '
        'lblNCell11
        '
        Me.lblNCell11.AutoEllipsis = True
        Me.lblNCell11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNCell11.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNCell11.Location = New System.Drawing.Point(3, 156)
        Me.lblNCell11.Name = "lblNCell11"
        Me.lblNCell11.Size = New System.Drawing.Size(838, 13)
        Me.lblNCell11.TabIndex = 14
        Me.lblNCell11.Tag = "11"
        '
        'lblNCell10
        '
        Me.lblNCell10.AutoEllipsis = True
        Me.lblNCell10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNCell10.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNCell10.Location = New System.Drawing.Point(3, 143)
        Me.lblNCell10.Name = "lblNCell10"
        Me.lblNCell10.Size = New System.Drawing.Size(838, 13)
        Me.lblNCell10.TabIndex = 13
        Me.lblNCell10.Tag = "10"
        '
        'lblNCell9
        '
        Me.lblNCell9.AutoEllipsis = True
        Me.lblNCell9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNCell9.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNCell9.Location = New System.Drawing.Point(3, 130)
        Me.lblNCell9.Name = "lblNCell9"
        Me.lblNCell9.Size = New System.Drawing.Size(838, 13)
        Me.lblNCell9.TabIndex = 12
        Me.lblNCell9.Tag = "9"
        '
        'lblNCell8
        '
        Me.lblNCell8.AutoEllipsis = True
        Me.lblNCell8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNCell8.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNCell8.Location = New System.Drawing.Point(3, 117)
        Me.lblNCell8.Name = "lblNCell8"
        Me.lblNCell8.Size = New System.Drawing.Size(838, 13)
        Me.lblNCell8.TabIndex = 11
        Me.lblNCell8.Tag = "8"
        '
        'lblNCell7
        '
        Me.lblNCell7.AutoEllipsis = True
        Me.lblNCell7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNCell7.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNCell7.Location = New System.Drawing.Point(3, 104)
        Me.lblNCell7.Name = "lblNCell7"
        Me.lblNCell7.Size = New System.Drawing.Size(838, 13)
        Me.lblNCell7.TabIndex = 10
        Me.lblNCell7.Tag = "7"
        '
        'lblNCell5
        '
        Me.lblNCell5.AutoEllipsis = True
        Me.lblNCell5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNCell5.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNCell5.Location = New System.Drawing.Point(3, 78)
        Me.lblNCell5.Name = "lblNCell5"
        Me.lblNCell5.Size = New System.Drawing.Size(838, 13)
        Me.lblNCell5.TabIndex = 9
        Me.lblNCell5.Tag = "5"
        '
        'lblNCell4
        '
        Me.lblNCell4.AutoEllipsis = True
        Me.lblNCell4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNCell4.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNCell4.Location = New System.Drawing.Point(3, 65)
        Me.lblNCell4.Name = "lblNCell4"
        Me.lblNCell4.Size = New System.Drawing.Size(838, 13)
        Me.lblNCell4.TabIndex = 8
        Me.lblNCell4.Tag = "4"
        '
        'lblNCell6
        '
        Me.lblNCell6.AutoEllipsis = True
        Me.lblNCell6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNCell6.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNCell6.Location = New System.Drawing.Point(3, 91)
        Me.lblNCell6.Name = "lblNCell6"
        Me.lblNCell6.Size = New System.Drawing.Size(838, 13)
        Me.lblNCell6.TabIndex = 7
        Me.lblNCell6.Tag = "6"
        '
        'lblNCell3
        '
        Me.lblNCell3.AutoEllipsis = True
        Me.lblNCell3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNCell3.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNCell3.Location = New System.Drawing.Point(3, 52)
        Me.lblNCell3.Name = "lblNCell3"
        Me.lblNCell3.Size = New System.Drawing.Size(838, 13)
        Me.lblNCell3.TabIndex = 4
        Me.lblNCell3.Tag = "3"
        Me.lblNCell3.Text = "26203  00055  12345  0991  EGSM900 (E+)  -101"
        '
        'lblNCell2
        '
        Me.lblNCell2.AutoEllipsis = True
        Me.lblNCell2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNCell2.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNCell2.Location = New System.Drawing.Point(3, 39)
        Me.lblNCell2.Name = "lblNCell2"
        Me.lblNCell2.Size = New System.Drawing.Size(838, 13)
        Me.lblNCell2.TabIndex = 3
        Me.lblNCell2.Tag = "2"
        Me.lblNCell2.Text = "26203  00055  12345  0991  EGSM900 (E+)  -101"
        '
        'lblNCell1
        '
        Me.lblNCell1.AutoEllipsis = True
        Me.lblNCell1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNCell1.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNCell1.Location = New System.Drawing.Point(3, 26)
        Me.lblNCell1.Name = "lblNCell1"
        Me.lblNCell1.Size = New System.Drawing.Size(838, 13)
        Me.lblNCell1.TabIndex = 2
        Me.lblNCell1.Tag = "1"
        Me.lblNCell1.Text = "26203  00055  12345  0991  EGSM900 (E+)  -101"
        '
        'lblNCell0
        '
        Me.lblNCell0.AutoEllipsis = True
        Me.lblNCell0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNCell0.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNCell0.Location = New System.Drawing.Point(3, 13)
        Me.lblNCell0.Name = "lblNCell0"
        Me.lblNCell0.Size = New System.Drawing.Size(838, 13)
        Me.lblNCell0.TabIndex = 1
        Me.lblNCell0.Tag = "0"
        Me.lblNCell0.Text = "26203  00055  12345  0991  EGSM900 (E+)  -101"
        '
        'lblNCellTitle
        '
        Me.lblNCellTitle.AutoSize = True
        Me.lblNCellTitle.BackColor = System.Drawing.Color.Black
        Me.lblNCellTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNCellTitle.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNCellTitle.ForeColor = System.Drawing.Color.White
        Me.lblNCellTitle.Location = New System.Drawing.Point(3, 0)
        Me.lblNCellTitle.Name = "lblNCellTitle"
        Me.lblNCellTitle.Size = New System.Drawing.Size(838, 13)
        Me.lblNCellTitle.TabIndex = 0
        Me.lblNCellTitle.Text = " PLMN    LAC    CID  Chan    Band        RxLv        Name"
        Me.lblNCellTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 113
        '
        'lblNCell15
        '
        Me.lblNCell15.AutoEllipsis = True
        Me.lblNCell15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNCell15.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNCell15.Location = New System.Drawing.Point(3, 208)
        Me.lblNCell15.Name = "lblNCell15"
        Me.lblNCell15.Size = New System.Drawing.Size(838, 13)
        Me.lblNCell15.TabIndex = 18
        Me.lblNCell15.Tag = "4"
        '
        'lblNCell16
        '
        Me.lblNCell16.AutoEllipsis = True
        Me.lblNCell16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNCell16.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNCell16.Location = New System.Drawing.Point(3, 221)
        Me.lblNCell16.Name = "lblNCell16"
        Me.lblNCell16.Size = New System.Drawing.Size(838, 13)
        Me.lblNCell16.TabIndex = 19
        Me.lblNCell16.Tag = "4"
        '
        'lblNCell17
        '
        Me.lblNCell17.AutoEllipsis = True
        Me.lblNCell17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNCell17.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNCell17.Location = New System.Drawing.Point(3, 234)
        Me.lblNCell17.Name = "lblNCell17"
        Me.lblNCell17.Size = New System.Drawing.Size(838, 13)
        Me.lblNCell17.TabIndex = 20
        Me.lblNCell17.Tag = "4"
        '
        'lblNCell18
        '
        Me.lblNCell18.AutoEllipsis = True
        Me.lblNCell18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNCell18.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNCell18.Location = New System.Drawing.Point(3, 247)
        Me.lblNCell18.Name = "lblNCell18"
        Me.lblNCell18.Size = New System.Drawing.Size(838, 13)
        Me.lblNCell18.TabIndex = 21
        Me.lblNCell18.Tag = "4"
        '
        'lblNCell19
        '
        Me.lblNCell19.AutoEllipsis = True
        Me.lblNCell19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNCell19.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNCell19.Location = New System.Drawing.Point(3, 260)
        Me.lblNCell19.Name = "lblNCell19"
        Me.lblNCell19.Size = New System.Drawing.Size(838, 13)
        Me.lblNCell19.TabIndex = 22
        Me.lblNCell19.Tag = "4"
        '
        'lblNCell20
        '
        Me.lblNCell20.AutoEllipsis = True
        Me.lblNCell20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNCell20.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNCell20.Location = New System.Drawing.Point(3, 273)
        Me.lblNCell20.Name = "lblNCell20"
        Me.lblNCell20.Size = New System.Drawing.Size(838, 13)
        Me.lblNCell20.TabIndex = 23
        Me.lblNCell20.Tag = "4"
        '
        'lblNCell21
        '
        Me.lblNCell21.AutoEllipsis = True
        Me.lblNCell21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNCell21.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNCell21.Location = New System.Drawing.Point(3, 286)
        Me.lblNCell21.Name = "lblNCell21"
        Me.lblNCell21.Size = New System.Drawing.Size(838, 13)
        Me.lblNCell21.TabIndex = 24
        Me.lblNCell21.Tag = "4"
        '
        'lblNCell22
        '
        Me.lblNCell22.AutoEllipsis = True
        Me.lblNCell22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNCell22.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNCell22.Location = New System.Drawing.Point(3, 299)
        Me.lblNCell22.Name = "lblNCell22"
        Me.lblNCell22.Size = New System.Drawing.Size(838, 13)
        Me.lblNCell22.TabIndex = 25
        Me.lblNCell22.Tag = "4"
        '
        'FrmNCells
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(844, 329)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmNCells"
        Me.Text = "Cell Monitoring"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblNCellTitle As System.Windows.Forms.Label
    Friend WithEvents lblNCell0 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblNCell3 As System.Windows.Forms.Label
    Friend WithEvents lblNCell2 As System.Windows.Forms.Label
    Friend WithEvents lblNCell1 As System.Windows.Forms.Label
    Friend WithEvents lblNCell14 As System.Windows.Forms.Label
    Friend WithEvents lblNCell13 As System.Windows.Forms.Label
    Friend WithEvents lblNCell12 As System.Windows.Forms.Label
    Friend WithEvents lblNCell11 As System.Windows.Forms.Label
    Friend WithEvents lblNCell10 As System.Windows.Forms.Label
    Friend WithEvents lblNCell9 As System.Windows.Forms.Label
    Friend WithEvents lblNCell8 As System.Windows.Forms.Label
    Friend WithEvents lblNCell7 As System.Windows.Forms.Label
    Friend WithEvents lblNCell5 As System.Windows.Forms.Label
    Friend WithEvents lblNCell4 As System.Windows.Forms.Label
    Friend WithEvents lblNCell6 As System.Windows.Forms.Label
    Friend WithEvents lblNCell22 As System.Windows.Forms.Label
    Friend WithEvents lblNCell21 As System.Windows.Forms.Label
    Friend WithEvents lblNCell20 As System.Windows.Forms.Label
    Friend WithEvents lblNCell19 As System.Windows.Forms.Label
    Friend WithEvents lblNCell18 As System.Windows.Forms.Label
    Friend WithEvents lblNCell17 As System.Windows.Forms.Label
    Friend WithEvents lblNCell16 As System.Windows.Forms.Label
    Friend WithEvents lblNCell15 As System.Windows.Forms.Label
End Class
