Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.tlpGPS = New System.Windows.Forms.TableLayoutPanel
        Me.lblGPSAlt = New System.Windows.Forms.Label
        Me.cmbGPSComP = New System.Windows.Forms.ComboBox
        Me.lblGPSPos = New System.Windows.Forms.Label
        Me.btnGPSConnect = New System.Windows.Forms.Button
        Me.lblGPSSpd = New System.Windows.Forms.Label
        Me.lblGPShead = New System.Windows.Forms.Label
        Me.tmrUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.box1 = New System.Windows.Forms.GroupBox
        Me.tlpPhone1 = New System.Windows.Forms.TableLayoutPanel
        Me.Pic1 = New System.Windows.Forms.PictureBox
        Me.lblCellInfo1 = New System.Windows.Forms.Label
        Me.tlpCID1 = New System.Windows.Forms.TableLayoutPanel
        Me.lblCID1_1 = New System.Windows.Forms.Label
        Me.lblCID2_1 = New System.Windows.Forms.Label
        Me.lblCID5_1 = New System.Windows.Forms.Label
        Me.lblCID4_1 = New System.Windows.Forms.Label
        Me.lblCID3_1 = New System.Windows.Forms.Label
        Me.tlpLAC1 = New System.Windows.Forms.TableLayoutPanel
        Me.lblOper1 = New System.Windows.Forms.Label
        Me.lblLAC1 = New System.Windows.Forms.Label
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel
        Me.cmdNetSel2Com1 = New System.Windows.Forms.Label
        Me.btnConnectCom1 = New System.Windows.Forms.Button
        Me.cmbCom1 = New System.Windows.Forms.ComboBox
        Me.cmdNetSel1Com1 = New System.Windows.Forms.Label
        Me.cmdNetSel4Com1 = New System.Windows.Forms.Label
        Me.cmdNetSel3Com1 = New System.Windows.Forms.Label
        Me.tmrCom1 = New System.Windows.Forms.Timer(Me.components)
        Me.tblForm = New System.Windows.Forms.TableLayoutPanel
        Me.box2 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel
        Me.cmdNetSel3Com2 = New System.Windows.Forms.Label
        Me.cmdNetSel2Com2 = New System.Windows.Forms.Label
        Me.cmdNetSel1Com2 = New System.Windows.Forms.Label
        Me.btnConnectCom2 = New System.Windows.Forms.Button
        Me.cmbCom2 = New System.Windows.Forms.ComboBox
        Me.cmdNetSel4Com2 = New System.Windows.Forms.Label
        Me.Pic2 = New System.Windows.Forms.PictureBox
        Me.lblCellInfo2 = New System.Windows.Forms.Label
        Me.tlpCID2 = New System.Windows.Forms.TableLayoutPanel
        Me.lblCID1_2 = New System.Windows.Forms.Label
        Me.lblCID2_2 = New System.Windows.Forms.Label
        Me.lblCID5_2 = New System.Windows.Forms.Label
        Me.lblCID4_2 = New System.Windows.Forms.Label
        Me.lblCID3_2 = New System.Windows.Forms.Label
        Me.tlpLAC2 = New System.Windows.Forms.TableLayoutPanel
        Me.lblOper2 = New System.Windows.Forms.Label
        Me.lblLAC2 = New System.Windows.Forms.Label
        Me.box3 = New System.Windows.Forms.GroupBox
        Me.tlpPhone3 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel
        Me.btnConnectCom3 = New System.Windows.Forms.Button
        Me.cmbCom3 = New System.Windows.Forms.ComboBox
        Me.cmdNetSel2Com3 = New System.Windows.Forms.Label
        Me.cmdNetSel1Com3 = New System.Windows.Forms.Label
        Me.cmdNetSel4Com3 = New System.Windows.Forms.Label
        Me.cmdNetSel3Com3 = New System.Windows.Forms.Label
        Me.Pic3 = New System.Windows.Forms.PictureBox
        Me.lblCellInfo3 = New System.Windows.Forms.Label
        Me.tlpCID3 = New System.Windows.Forms.TableLayoutPanel
        Me.lblCID1_3 = New System.Windows.Forms.Label
        Me.lblCID2_3 = New System.Windows.Forms.Label
        Me.lblCID5_3 = New System.Windows.Forms.Label
        Me.lblCID4_3 = New System.Windows.Forms.Label
        Me.lblCID3_3 = New System.Windows.Forms.Label
        Me.tlpLAC3 = New System.Windows.Forms.TableLayoutPanel
        Me.lblOper3 = New System.Windows.Forms.Label
        Me.lblLAC3 = New System.Windows.Forms.Label
        Me.box4 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel16 = New System.Windows.Forms.TableLayoutPanel
        Me.btnConnectCom4 = New System.Windows.Forms.Button
        Me.cmbCom4 = New System.Windows.Forms.ComboBox
        Me.cmdNetSel2Com4 = New System.Windows.Forms.Label
        Me.cmdNetSel1Com4 = New System.Windows.Forms.Label
        Me.cmdNetSel4Com4 = New System.Windows.Forms.Label
        Me.cmdNetSel3Com4 = New System.Windows.Forms.Label
        Me.Pic4 = New System.Windows.Forms.PictureBox
        Me.lblCellInfo4 = New System.Windows.Forms.Label
        Me.tlpCID4 = New System.Windows.Forms.TableLayoutPanel
        Me.lblCID1_4 = New System.Windows.Forms.Label
        Me.lblCID2_4 = New System.Windows.Forms.Label
        Me.lblCID5_4 = New System.Windows.Forms.Label
        Me.lblCID4_4 = New System.Windows.Forms.Label
        Me.lblCID3_4 = New System.Windows.Forms.Label
        Me.tlpLAC4 = New System.Windows.Forms.TableLayoutPanel
        Me.lblOper4 = New System.Windows.Forms.Label
        Me.lblLAC4 = New System.Windows.Forms.Label
        Me.box5 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel17 = New System.Windows.Forms.TableLayoutPanel
        Me.btnConnectCom5 = New System.Windows.Forms.Button
        Me.cmbCom5 = New System.Windows.Forms.ComboBox
        Me.cmdNetSel2Com5 = New System.Windows.Forms.Label
        Me.cmdNetSel1Com5 = New System.Windows.Forms.Label
        Me.cmdNetSel4Com5 = New System.Windows.Forms.Label
        Me.cmdNetSel3Com5 = New System.Windows.Forms.Label
        Me.Pic5 = New System.Windows.Forms.PictureBox
        Me.lblCellInfo5 = New System.Windows.Forms.Label
        Me.tlpCID5 = New System.Windows.Forms.TableLayoutPanel
        Me.lblCID1_5 = New System.Windows.Forms.Label
        Me.lblCID2_5 = New System.Windows.Forms.Label
        Me.lblCID5_5 = New System.Windows.Forms.Label
        Me.lblCID4_5 = New System.Windows.Forms.Label
        Me.lblCID3_5 = New System.Windows.Forms.Label
        Me.tlpLAC5 = New System.Windows.Forms.TableLayoutPanel
        Me.lblOper5 = New System.Windows.Forms.Label
        Me.lblLAC5 = New System.Windows.Forms.Label
        Me.box6 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel18 = New System.Windows.Forms.TableLayoutPanel
        Me.btnConnectCom6 = New System.Windows.Forms.Button
        Me.cmbCom6 = New System.Windows.Forms.ComboBox
        Me.cmdNetSel2Com6 = New System.Windows.Forms.Label
        Me.cmdNetSel1Com6 = New System.Windows.Forms.Label
        Me.cmdNetSel4Com6 = New System.Windows.Forms.Label
        Me.cmdNetSel3Com6 = New System.Windows.Forms.Label
        Me.Pic6 = New System.Windows.Forms.PictureBox
        Me.lblCellInfo6 = New System.Windows.Forms.Label
        Me.tlpCID6 = New System.Windows.Forms.TableLayoutPanel
        Me.lblCID1_6 = New System.Windows.Forms.Label
        Me.lblCID2_6 = New System.Windows.Forms.Label
        Me.lblCID5_6 = New System.Windows.Forms.Label
        Me.lblCID4_6 = New System.Windows.Forms.Label
        Me.lblCID3_6 = New System.Windows.Forms.Label
        Me.tlpLAC6 = New System.Windows.Forms.TableLayoutPanel
        Me.lblOper6 = New System.Windows.Forms.Label
        Me.lblLAC6 = New System.Windows.Forms.Label
        Me.box7 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel19 = New System.Windows.Forms.TableLayoutPanel
        Me.btnConnectCom7 = New System.Windows.Forms.Button
        Me.cmbCom7 = New System.Windows.Forms.ComboBox
        Me.cmdNetSel2Com7 = New System.Windows.Forms.Label
        Me.cmdNetSel1Com7 = New System.Windows.Forms.Label
        Me.cmdNetSel4Com7 = New System.Windows.Forms.Label
        Me.cmdNetSel3Com7 = New System.Windows.Forms.Label
        Me.Pic7 = New System.Windows.Forms.PictureBox
        Me.lblCellInfo7 = New System.Windows.Forms.Label
        Me.tlpCID7 = New System.Windows.Forms.TableLayoutPanel
        Me.lblCID1_7 = New System.Windows.Forms.Label
        Me.lblCID2_7 = New System.Windows.Forms.Label
        Me.lblCID5_7 = New System.Windows.Forms.Label
        Me.lblCID4_7 = New System.Windows.Forms.Label
        Me.lblCID3_7 = New System.Windows.Forms.Label
        Me.tlpLAC7 = New System.Windows.Forms.TableLayoutPanel
        Me.lblOper7 = New System.Windows.Forms.Label
        Me.lblLAC7 = New System.Windows.Forms.Label
        Me.box8 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel20 = New System.Windows.Forms.TableLayoutPanel
        Me.btnConnectCom8 = New System.Windows.Forms.Button
        Me.cmbCom8 = New System.Windows.Forms.ComboBox
        Me.cmdNetSel2Com8 = New System.Windows.Forms.Label
        Me.cmdNetSel1Com8 = New System.Windows.Forms.Label
        Me.cmdNetSel4Com8 = New System.Windows.Forms.Label
        Me.cmdNetSel3Com8 = New System.Windows.Forms.Label
        Me.Pic8 = New System.Windows.Forms.PictureBox
        Me.lblCellInfo8 = New System.Windows.Forms.Label
        Me.tlpCID8 = New System.Windows.Forms.TableLayoutPanel
        Me.lblCID1_8 = New System.Windows.Forms.Label
        Me.lblCID2_8 = New System.Windows.Forms.Label
        Me.lblCID5_8 = New System.Windows.Forms.Label
        Me.lblCID4_8 = New System.Windows.Forms.Label
        Me.lblCID3_8 = New System.Windows.Forms.Label
        Me.tlpLAC8 = New System.Windows.Forms.TableLayoutPanel
        Me.lblOper8 = New System.Windows.Forms.Label
        Me.lblLAC8 = New System.Windows.Forms.Label
        Me.tmrCom2 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConnectToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.LoadCellInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveCLFMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveCLFtoMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ReScanMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GPSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Phone1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Phone2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Phone3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Phone4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Phone5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Phone6ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Phone7ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Phone8ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NCellsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SendATMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Map1ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.Map2ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.Map3ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.Map4ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.Map5ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.Map6ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.Map7ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.Map8ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MapNCellsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BeepOnCellChangeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BeepOnUnknownCellsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DoNotLogKnownCellsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LogWithoutGPSFixToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuLogNCellMinMain = New System.Windows.Forms.ToolStripMenuItem
        Me.LogNCellMin1 = New System.Windows.Forms.ToolStripMenuItem
        Me.LogNCellMin2 = New System.Windows.Forms.ToolStripMenuItem
        Me.LogNCellMin3 = New System.Windows.Forms.ToolStripMenuItem
        Me.LogNCellMin4 = New System.Windows.Forms.ToolStripMenuItem
        Me.LogNCellMin5 = New System.Windows.Forms.ToolStripMenuItem
        Me.LogNCellMin6 = New System.Windows.Forms.ToolStripMenuItem
        Me.LogNCellMin7 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuMapNCellMinMain = New System.Windows.Forms.ToolStripMenuItem
        Me.MapNCellMin1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MapNCellMin2 = New System.Windows.Forms.ToolStripMenuItem
        Me.MapNCellMin3 = New System.Windows.Forms.ToolStripMenuItem
        Me.MapNCellMin4 = New System.Windows.Forms.ToolStripMenuItem
        Me.MapNCellMin5 = New System.Windows.Forms.ToolStripMenuItem
        Me.MapNCellMin6 = New System.Windows.Forms.ToolStripMenuItem
        Me.MapNCellMin7 = New System.Windows.Forms.ToolStripMenuItem
        Me.LogNCellsSeparateMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.PinMenu1 = New System.Windows.Forms.ToolStripMenuItem
        Me.PinTextBox1 = New System.Windows.Forms.ToolStripTextBox
        Me.SetTimeGPSMenu1 = New System.Windows.Forms.ToolStripMenuItem
        Me.PortSpeedGPSMenu1 = New System.Windows.Forms.ToolStripMenuItem
        Me.PortSpeedGPS1200 = New System.Windows.Forms.ToolStripMenuItem
        Me.PortSpeedGPS2400 = New System.Windows.Forms.ToolStripMenuItem
        Me.PortSpeedGPS4800 = New System.Windows.Forms.ToolStripMenuItem
        Me.PortSpeedGPS9600 = New System.Windows.Forms.ToolStripMenuItem
        Me.PortSpeedGPS38400 = New System.Windows.Forms.ToolStripMenuItem
        Me.PortSpeedGPS115200 = New System.Windows.Forms.ToolStripMenuItem
        Me.LogCellBroadcastMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.AutoconnectOnStartupMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.StatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.tmrCom3 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrCom4 = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.tmrCom5 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrCom6 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrCom7 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrCom8 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tmrMinute = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.tlpGPS.SuspendLayout()
        Me.box1.SuspendLayout()
        Me.tlpPhone1.SuspendLayout()
        CType(Me.Pic1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpCID1.SuspendLayout()
        Me.tlpLAC1.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.tblForm.SuspendLayout()
        Me.box2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        CType(Me.Pic2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpCID2.SuspendLayout()
        Me.tlpLAC2.SuspendLayout()
        Me.box3.SuspendLayout()
        Me.tlpPhone3.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        CType(Me.Pic3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpCID3.SuspendLayout()
        Me.tlpLAC3.SuspendLayout()
        Me.box4.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel16.SuspendLayout()
        CType(Me.Pic4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpCID4.SuspendLayout()
        Me.tlpLAC4.SuspendLayout()
        Me.box5.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TableLayoutPanel17.SuspendLayout()
        CType(Me.Pic5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpCID5.SuspendLayout()
        Me.tlpLAC5.SuspendLayout()
        Me.box6.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.TableLayoutPanel18.SuspendLayout()
        CType(Me.Pic6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpCID6.SuspendLayout()
        Me.tlpLAC6.SuspendLayout()
        Me.box7.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TableLayoutPanel19.SuspendLayout()
        CType(Me.Pic7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpCID7.SuspendLayout()
        Me.tlpLAC7.SuspendLayout()
        Me.box8.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.TableLayoutPanel20.SuspendLayout()
        CType(Me.Pic8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpCID8.SuspendLayout()
        Me.tlpLAC8.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.tlpGPS)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(807, 45)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GPS"
        '
        'tlpGPS
        '
        Me.tlpGPS.ColumnCount = 6
        Me.tlpGPS.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.tlpGPS.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.tlpGPS.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.tlpGPS.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.tlpGPS.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.tlpGPS.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.tlpGPS.Controls.Add(Me.lblGPSAlt, 3, 0)
        Me.tlpGPS.Controls.Add(Me.cmbGPSComP, 0, 0)
        Me.tlpGPS.Controls.Add(Me.lblGPSPos, 2, 0)
        Me.tlpGPS.Controls.Add(Me.btnGPSConnect, 1, 0)
        Me.tlpGPS.Controls.Add(Me.lblGPSSpd, 4, 0)
        Me.tlpGPS.Controls.Add(Me.lblGPShead, 5, 0)
        Me.tlpGPS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpGPS.Location = New System.Drawing.Point(3, 16)
        Me.tlpGPS.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tlpGPS.Name = "tlpGPS"
        Me.tlpGPS.RowCount = 1
        Me.tlpGPS.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpGPS.Size = New System.Drawing.Size(801, 26)
        Me.tlpGPS.TabIndex = 0
        '
        'lblGPSAlt
        '
        Me.lblGPSAlt.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblGPSAlt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGPSAlt.Location = New System.Drawing.Point(524, 0)
        Me.lblGPSAlt.Name = "lblGPSAlt"
        Me.lblGPSAlt.Size = New System.Drawing.Size(87, 26)
        Me.lblGPSAlt.TabIndex = 6
        Me.lblGPSAlt.Tag = "S"
        Me.lblGPSAlt.Text = "---"
        Me.lblGPSAlt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbGPSComP
        '
        Me.cmbGPSComP.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmbGPSComP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGPSComP.FormattingEnabled = True
        Me.cmbGPSComP.Location = New System.Drawing.Point(9, 3)
        Me.cmbGPSComP.Name = "cmbGPSComP"
        Me.cmbGPSComP.Size = New System.Drawing.Size(71, 21)
        Me.cmbGPSComP.TabIndex = 3
        Me.cmbGPSComP.Tag = "0"
        '
        'lblGPSPos
        '
        Me.lblGPSPos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblGPSPos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGPSPos.Location = New System.Drawing.Point(183, 0)
        Me.lblGPSPos.Name = "lblGPSPos"
        Me.lblGPSPos.Size = New System.Drawing.Size(335, 26)
        Me.lblGPSPos.TabIndex = 5
        Me.lblGPSPos.Tag = "S"
        Me.lblGPSPos.Text = "---"
        Me.lblGPSPos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnGPSConnect
        '
        Me.btnGPSConnect.AccessibleDescription = ""
        Me.btnGPSConnect.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnGPSConnect.Location = New System.Drawing.Point(93, 3)
        Me.btnGPSConnect.Name = "btnGPSConnect"
        Me.btnGPSConnect.Size = New System.Drawing.Size(84, 20)
        Me.btnGPSConnect.TabIndex = 4
        Me.btnGPSConnect.Tag = "0"
        Me.btnGPSConnect.Text = "Connect"
        Me.btnGPSConnect.UseVisualStyleBackColor = True
        '
        'lblGPSSpd
        '
        Me.lblGPSSpd.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblGPSSpd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGPSSpd.Location = New System.Drawing.Point(617, 0)
        Me.lblGPSSpd.Name = "lblGPSSpd"
        Me.lblGPSSpd.Size = New System.Drawing.Size(87, 26)
        Me.lblGPSSpd.TabIndex = 6
        Me.lblGPSSpd.Tag = "S"
        Me.lblGPSSpd.Text = "---"
        Me.lblGPSSpd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblGPShead
        '
        Me.lblGPShead.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblGPShead.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGPShead.Location = New System.Drawing.Point(710, 0)
        Me.lblGPShead.Name = "lblGPShead"
        Me.lblGPShead.Size = New System.Drawing.Size(88, 26)
        Me.lblGPShead.TabIndex = 6
        Me.lblGPShead.Tag = "S"
        Me.lblGPShead.Text = "---"
        Me.lblGPShead.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tmrUpdate
        '
        Me.tmrUpdate.Enabled = True
        Me.tmrUpdate.Interval = 500
        '
        'box1
        '
        Me.box1.BackColor = System.Drawing.SystemColors.Control
        Me.box1.CausesValidation = False
        Me.box1.Controls.Add(Me.tlpPhone1)
        Me.box1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.box1.Location = New System.Drawing.Point(3, 54)
        Me.box1.Name = "box1"
        Me.box1.Size = New System.Drawing.Size(807, 62)
        Me.box1.TabIndex = 1
        Me.box1.TabStop = False
        Me.box1.Tag = "1"
        Me.box1.Text = "Phone 1"
        '
        'tlpPhone1
        '
        Me.tlpPhone1.ColumnCount = 5
        Me.tlpPhone1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.tlpPhone1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.0!))
        Me.tlpPhone1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.tlpPhone1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.0!))
        Me.tlpPhone1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.tlpPhone1.Controls.Add(Me.Pic1, 1, 0)
        Me.tlpPhone1.Controls.Add(Me.lblCellInfo1, 4, 0)
        Me.tlpPhone1.Controls.Add(Me.tlpCID1, 2, 0)
        Me.tlpPhone1.Controls.Add(Me.tlpLAC1, 3, 0)
        Me.tlpPhone1.Controls.Add(Me.TableLayoutPanel11, 0, 0)
        Me.tlpPhone1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpPhone1.Location = New System.Drawing.Point(3, 16)
        Me.tlpPhone1.Name = "tlpPhone1"
        Me.tlpPhone1.RowCount = 1
        Me.tlpPhone1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpPhone1.Size = New System.Drawing.Size(801, 43)
        Me.tlpPhone1.TabIndex = 0
        '
        'Pic1
        '
        Me.Pic1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pic1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic1.Location = New System.Drawing.Point(133, 3)
        Me.Pic1.Name = "Pic1"
        Me.Pic1.Size = New System.Drawing.Size(114, 37)
        Me.Pic1.TabIndex = 0
        Me.Pic1.TabStop = False
        Me.Pic1.Tag = "1"
        '
        'lblCellInfo1
        '
        Me.lblCellInfo1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCellInfo1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCellInfo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCellInfo1.Location = New System.Drawing.Point(601, 0)
        Me.lblCellInfo1.Name = "lblCellInfo1"
        Me.lblCellInfo1.Size = New System.Drawing.Size(197, 43)
        Me.lblCellInfo1.TabIndex = 8
        Me.lblCellInfo1.Tag = "1"
        Me.lblCellInfo1.Text = "CellInfo"
        '
        'tlpCID1
        '
        Me.tlpCID1.ColumnCount = 5
        Me.tlpCID1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID1.Controls.Add(Me.lblCID1_1, 0, 0)
        Me.tlpCID1.Controls.Add(Me.lblCID2_1, 1, 0)
        Me.tlpCID1.Controls.Add(Me.lblCID5_1, 4, 0)
        Me.tlpCID1.Controls.Add(Me.lblCID4_1, 3, 0)
        Me.tlpCID1.Controls.Add(Me.lblCID3_1, 2, 0)
        Me.tlpCID1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpCID1.Location = New System.Drawing.Point(253, 0)
        Me.tlpCID1.Margin = New System.Windows.Forms.Padding(3, 0, 3, 2)
        Me.tlpCID1.Name = "tlpCID1"
        Me.tlpCID1.RowCount = 1
        Me.tlpCID1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCID1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.tlpCID1.Size = New System.Drawing.Size(195, 41)
        Me.tlpCID1.TabIndex = 7
        '
        'lblCID1_1
        '
        Me.lblCID1_1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCID1_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID1_1.Location = New System.Drawing.Point(0, 0)
        Me.lblCID1_1.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID1_1.Name = "lblCID1_1"
        Me.lblCID1_1.Size = New System.Drawing.Size(39, 41)
        Me.lblCID1_1.TabIndex = 6
        Me.lblCID1_1.Text = "1"
        Me.lblCID1_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCID2_1
        '
        Me.lblCID2_1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCID2_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID2_1.Location = New System.Drawing.Point(39, 0)
        Me.lblCID2_1.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID2_1.Name = "lblCID2_1"
        Me.lblCID2_1.Size = New System.Drawing.Size(39, 41)
        Me.lblCID2_1.TabIndex = 7
        Me.lblCID2_1.Text = "2"
        Me.lblCID2_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCID5_1
        '
        Me.lblCID5_1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCID5_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID5_1.Location = New System.Drawing.Point(156, 0)
        Me.lblCID5_1.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID5_1.Name = "lblCID5_1"
        Me.lblCID5_1.Size = New System.Drawing.Size(39, 41)
        Me.lblCID5_1.TabIndex = 10
        Me.lblCID5_1.Text = "5"
        Me.lblCID5_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCID4_1
        '
        Me.lblCID4_1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCID4_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID4_1.Location = New System.Drawing.Point(117, 0)
        Me.lblCID4_1.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID4_1.Name = "lblCID4_1"
        Me.lblCID4_1.Size = New System.Drawing.Size(39, 41)
        Me.lblCID4_1.TabIndex = 8
        Me.lblCID4_1.Text = "4"
        Me.lblCID4_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCID3_1
        '
        Me.lblCID3_1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCID3_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID3_1.Location = New System.Drawing.Point(78, 0)
        Me.lblCID3_1.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID3_1.Name = "lblCID3_1"
        Me.lblCID3_1.Size = New System.Drawing.Size(39, 41)
        Me.lblCID3_1.TabIndex = 9
        Me.lblCID3_1.Text = "3"
        Me.lblCID3_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlpLAC1
        '
        Me.tlpLAC1.ColumnCount = 1
        Me.tlpLAC1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpLAC1.Controls.Add(Me.lblOper1, 0, 1)
        Me.tlpLAC1.Controls.Add(Me.lblLAC1, 0, 0)
        Me.tlpLAC1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpLAC1.Location = New System.Drawing.Point(454, 3)
        Me.tlpLAC1.Name = "tlpLAC1"
        Me.tlpLAC1.RowCount = 2
        Me.tlpLAC1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        Me.tlpLAC1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.tlpLAC1.Size = New System.Drawing.Size(141, 37)
        Me.tlpLAC1.TabIndex = 9
        '
        'lblOper1
        '
        Me.lblOper1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOper1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOper1.Location = New System.Drawing.Point(3, 24)
        Me.lblOper1.Name = "lblOper1"
        Me.lblOper1.Size = New System.Drawing.Size(135, 13)
        Me.lblOper1.TabIndex = 8
        Me.lblOper1.Tag = "1"
        Me.lblOper1.Text = "00000"
        Me.lblOper1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLAC1
        '
        Me.lblLAC1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLAC1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLAC1.Location = New System.Drawing.Point(3, 0)
        Me.lblLAC1.Name = "lblLAC1"
        Me.lblLAC1.Size = New System.Drawing.Size(135, 24)
        Me.lblLAC1.TabIndex = 7
        Me.lblLAC1.Tag = "1"
        Me.lblLAC1.Text = "00000"
        Me.lblLAC1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.ColumnCount = 3
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel11.Controls.Add(Me.cmdNetSel2Com1, 2, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.btnConnectCom1, 0, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.cmbCom1, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.cmdNetSel1Com1, 1, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.cmdNetSel4Com1, 2, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.cmdNetSel3Com1, 1, 1)
        Me.TableLayoutPanel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(3, 0)
        Me.TableLayoutPanel11.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 2
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(124, 43)
        Me.TableLayoutPanel11.TabIndex = 10
        '
        'cmdNetSel2Com1
        '
        Me.cmdNetSel2Com1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdNetSel2Com1.BackColor = System.Drawing.Color.OrangeRed
        Me.cmdNetSel2Com1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cmdNetSel2Com1.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNetSel2Com1.Location = New System.Drawing.Point(102, 6)
        Me.cmdNetSel2Com1.Margin = New System.Windows.Forms.Padding(3, 0, 3, 2)
        Me.cmdNetSel2Com1.MinimumSize = New System.Drawing.Size(21, 17)
        Me.cmdNetSel2Com1.Name = "cmdNetSel2Com1"
        Me.cmdNetSel2Com1.Size = New System.Drawing.Size(21, 17)
        Me.cmdNetSel2Com1.TabIndex = 6
        Me.cmdNetSel2Com1.Tag = "26202"
        Me.cmdNetSel2Com1.Text = "D2"
        Me.cmdNetSel2Com1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnConnectCom1
        '
        Me.btnConnectCom1.AccessibleDescription = ""
        Me.btnConnectCom1.BackColor = System.Drawing.SystemColors.Control
        Me.btnConnectCom1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnConnectCom1.Location = New System.Drawing.Point(3, 28)
        Me.btnConnectCom1.MaximumSize = New System.Drawing.Size(0, 100)
        Me.btnConnectCom1.MinimumSize = New System.Drawing.Size(0, 18)
        Me.btnConnectCom1.Name = "btnConnectCom1"
        Me.btnConnectCom1.Size = New System.Drawing.Size(69, 18)
        Me.btnConnectCom1.TabIndex = 4
        Me.btnConnectCom1.Tag = ""
        Me.btnConnectCom1.Text = "Connect"
        Me.btnConnectCom1.UseVisualStyleBackColor = False
        '
        'cmbCom1
        '
        Me.cmbCom1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCom1.FormattingEnabled = True
        Me.cmbCom1.Location = New System.Drawing.Point(5, 3)
        Me.cmbCom1.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.cmbCom1.Name = "cmbCom1"
        Me.cmbCom1.Size = New System.Drawing.Size(67, 21)
        Me.cmbCom1.TabIndex = 3
        '
        'cmdNetSel1Com1
        '
        Me.cmdNetSel1Com1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNetSel1Com1.BackColor = System.Drawing.Color.Magenta
        Me.cmdNetSel1Com1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cmdNetSel1Com1.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNetSel1Com1.Location = New System.Drawing.Point(78, 6)
        Me.cmdNetSel1Com1.Margin = New System.Windows.Forms.Padding(3, 0, 3, 2)
        Me.cmdNetSel1Com1.MinimumSize = New System.Drawing.Size(21, 17)
        Me.cmdNetSel1Com1.Name = "cmdNetSel1Com1"
        Me.cmdNetSel1Com1.Size = New System.Drawing.Size(21, 17)
        Me.cmdNetSel1Com1.TabIndex = 5
        Me.cmdNetSel1Com1.Tag = "26201"
        Me.cmdNetSel1Com1.Text = "D1"
        Me.cmdNetSel1Com1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdNetSel4Com1
        '
        Me.cmdNetSel4Com1.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdNetSel4Com1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cmdNetSel4Com1.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNetSel4Com1.Location = New System.Drawing.Point(102, 27)
        Me.cmdNetSel4Com1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.cmdNetSel4Com1.MinimumSize = New System.Drawing.Size(21, 17)
        Me.cmdNetSel4Com1.Name = "cmdNetSel4Com1"
        Me.cmdNetSel4Com1.Size = New System.Drawing.Size(21, 17)
        Me.cmdNetSel4Com1.TabIndex = 7
        Me.cmdNetSel4Com1.Tag = "26207"
        Me.cmdNetSel4Com1.Text = "O2"
        Me.cmdNetSel4Com1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdNetSel3Com1
        '
        Me.cmdNetSel3Com1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNetSel3Com1.BackColor = System.Drawing.Color.LightGreen
        Me.cmdNetSel3Com1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cmdNetSel3Com1.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNetSel3Com1.Location = New System.Drawing.Point(78, 27)
        Me.cmdNetSel3Com1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.cmdNetSel3Com1.MinimumSize = New System.Drawing.Size(21, 17)
        Me.cmdNetSel3Com1.Name = "cmdNetSel3Com1"
        Me.cmdNetSel3Com1.Size = New System.Drawing.Size(21, 17)
        Me.cmdNetSel3Com1.TabIndex = 8
        Me.cmdNetSel3Com1.Tag = "26203"
        Me.cmdNetSel3Com1.Text = "E+"
        Me.cmdNetSel3Com1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tmrCom1
        '
        Me.tmrCom1.Enabled = True
        Me.tmrCom1.Interval = 400
        '
        'tblForm
        '
        Me.tblForm.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tblForm.ColumnCount = 1
        Me.tblForm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblForm.Controls.Add(Me.GroupBox1, 0, 0)
        Me.tblForm.Controls.Add(Me.box1, 0, 1)
        Me.tblForm.Controls.Add(Me.box2, 0, 2)
        Me.tblForm.Controls.Add(Me.box3, 0, 3)
        Me.tblForm.Controls.Add(Me.box4, 0, 4)
        Me.tblForm.Controls.Add(Me.box5, 0, 5)
        Me.tblForm.Controls.Add(Me.box6, 0, 6)
        Me.tblForm.Controls.Add(Me.box7, 0, 7)
        Me.tblForm.Controls.Add(Me.box8, 0, 8)
        Me.tblForm.Location = New System.Drawing.Point(0, 24)
        Me.tblForm.Name = "tblForm"
        Me.tblForm.RowCount = 10
        Me.tblForm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.572064!))
        Me.tblForm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.42942!))
        Me.tblForm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.42942!))
        Me.tblForm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.42942!))
        Me.tblForm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.42942!))
        Me.tblForm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.42942!))
        Me.tblForm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.42942!))
        Me.tblForm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.42571!))
        Me.tblForm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.42571!))
        Me.tblForm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.tblForm.Size = New System.Drawing.Size(813, 597)
        Me.tblForm.TabIndex = 2
        '
        'box2
        '
        Me.box2.Controls.Add(Me.TableLayoutPanel2)
        Me.box2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.box2.Location = New System.Drawing.Point(3, 122)
        Me.box2.Name = "box2"
        Me.box2.Size = New System.Drawing.Size(807, 62)
        Me.box2.TabIndex = 2
        Me.box2.TabStop = False
        Me.box2.Tag = "2"
        Me.box2.Text = "Phone 2"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 5
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel13, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Pic2, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblCellInfo2, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.tlpCID2, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.tlpLAC2, 3, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(801, 43)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.ColumnCount = 3
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel13.Controls.Add(Me.cmdNetSel3Com2, 1, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.cmdNetSel2Com2, 2, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.cmdNetSel1Com2, 1, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.btnConnectCom2, 0, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.cmbCom2, 0, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.cmdNetSel4Com2, 2, 1)
        Me.TableLayoutPanel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel13.Location = New System.Drawing.Point(3, 0)
        Me.TableLayoutPanel13.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        Me.TableLayoutPanel13.RowCount = 2
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel13.Size = New System.Drawing.Size(124, 43)
        Me.TableLayoutPanel13.TabIndex = 11
        '
        'cmdNetSel3Com2
        '
        Me.cmdNetSel3Com2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNetSel3Com2.BackColor = System.Drawing.Color.LightGreen
        Me.cmdNetSel3Com2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cmdNetSel3Com2.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNetSel3Com2.Location = New System.Drawing.Point(78, 27)
        Me.cmdNetSel3Com2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.cmdNetSel3Com2.MinimumSize = New System.Drawing.Size(21, 17)
        Me.cmdNetSel3Com2.Name = "cmdNetSel3Com2"
        Me.cmdNetSel3Com2.Size = New System.Drawing.Size(21, 17)
        Me.cmdNetSel3Com2.TabIndex = 9
        Me.cmdNetSel3Com2.Tag = "26203"
        Me.cmdNetSel3Com2.Text = "E+"
        Me.cmdNetSel3Com2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdNetSel2Com2
        '
        Me.cmdNetSel2Com2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdNetSel2Com2.BackColor = System.Drawing.Color.OrangeRed
        Me.cmdNetSel2Com2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cmdNetSel2Com2.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNetSel2Com2.Location = New System.Drawing.Point(102, 6)
        Me.cmdNetSel2Com2.Margin = New System.Windows.Forms.Padding(3, 0, 3, 2)
        Me.cmdNetSel2Com2.MinimumSize = New System.Drawing.Size(21, 17)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub
End Class
