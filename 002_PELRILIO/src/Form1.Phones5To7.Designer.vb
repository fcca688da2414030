Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()

        Me.TableLayoutPanel9.Controls.Add(Me.Pic5, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.lblCellInfo5, 4, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.tlpCID5, 2, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.tlpLAC5, 3, 0)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 1
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(801, 43)
        Me.TableLayoutPanel9.TabIndex = 2
        '
        'TableLayoutPanel17
        '
        Me.TableLayoutPanel17.ColumnCount = 3
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel17.Controls.Add(Me.btnConnectCom5, 0, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.cmbCom5, 0, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.cmdNetSel2Com5, 2, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.cmdNetSel1Com5, 1, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.cmdNetSel4Com5, 2, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.cmdNetSel3Com5, 1, 1)
        Me.TableLayoutPanel17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel17.Location = New System.Drawing.Point(3, 0)
        Me.TableLayoutPanel17.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.TableLayoutPanel17.Name = "TableLayoutPanel17"
        Me.TableLayoutPanel17.RowCount = 2
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel17.Size = New System.Drawing.Size(124, 43)
        Me.TableLayoutPanel17.TabIndex = 11
        '
        'btnConnectCom5
        '
        Me.btnConnectCom5.AccessibleDescription = ""
        Me.btnConnectCom5.BackColor = System.Drawing.SystemColors.Control
        Me.btnConnectCom5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnConnectCom5.Location = New System.Drawing.Point(3, 28)
        Me.btnConnectCom5.MaximumSize = New System.Drawing.Size(0, 100)
        Me.btnConnectCom5.MinimumSize = New System.Drawing.Size(0, 18)
        Me.btnConnectCom5.Name = "btnConnectCom5"
        Me.btnConnectCom5.Size = New System.Drawing.Size(69, 18)
        Me.btnConnectCom5.TabIndex = 4
        Me.btnConnectCom5.Tag = ""
        Me.btnConnectCom5.Text = "Connect"
        Me.btnConnectCom5.UseVisualStyleBackColor = False
        '
        'cmbCom5
        '
        Me.cmbCom5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCom5.FormattingEnabled = True
        Me.cmbCom5.Location = New System.Drawing.Point(3, 3)
        Me.cmbCom5.Name = "cmbCom5"
        Me.cmbCom5.Size = New System.Drawing.Size(69, 21)
        Me.cmbCom5.TabIndex = 3
        '
        'cmdNetSel2Com5
        '
        Me.cmdNetSel2Com5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdNetSel2Com5.BackColor = System.Drawing.Color.OrangeRed
        Me.cmdNetSel2Com5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cmdNetSel2Com5.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNetSel2Com5.Location = New System.Drawing.Point(102, 6)
        Me.cmdNetSel2Com5.Margin = New System.Windows.Forms.Padding(3, 0, 3, 2)
        Me.cmdNetSel2Com5.MinimumSize = New System.Drawing.Size(21, 17)
        Me.cmdNetSel2Com5.Name = "cmdNetSel2Com5"
        Me.cmdNetSel2Com5.Size = New System.Drawing.Size(21, 17)
        Me.cmdNetSel2Com5.TabIndex = 6
        Me.cmdNetSel2Com5.Tag = "26202"
        Me.cmdNetSel2Com5.Text = "D2"
        Me.cmdNetSel2Com5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdNetSel1Com5
        '
        Me.cmdNetSel1Com5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNetSel1Com5.BackColor = System.Drawing.Color.Magenta
        Me.cmdNetSel1Com5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cmdNetSel1Com5.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNetSel1Com5.Location = New System.Drawing.Point(78, 6)
        Me.cmdNetSel1Com5.Margin = New System.Windows.Forms.Padding(3, 0, 3, 2)
        Me.cmdNetSel1Com5.MinimumSize = New System.Drawing.Size(21, 17)
        Me.cmdNetSel1Com5.Name = "cmdNetSel1Com5"
        Me.cmdNetSel1Com5.Size = New System.Drawing.Size(21, 17)
        Me.cmdNetSel1Com5.TabIndex = 5
        Me.cmdNetSel1Com5.Tag = "26201"
        Me.cmdNetSel1Com5.Text = "D1"
        Me.cmdNetSel1Com5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdNetSel4Com5
        '
        Me.cmdNetSel4Com5.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdNetSel4Com5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cmdNetSel4Com5.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNetSel4Com5.Location = New System.Drawing.Point(102, 27)
        Me.cmdNetSel4Com5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.cmdNetSel4Com5.MinimumSize = New System.Drawing.Size(21, 17)
        Me.cmdNetSel4Com5.Name = "cmdNetSel4Com5"
        Me.cmdNetSel4Com5.Size = New System.Drawing.Size(21, 17)
        Me.cmdNetSel4Com5.TabIndex = 7
        Me.cmdNetSel4Com5.Tag = "26207"
        Me.cmdNetSel4Com5.Text = "O2"
        Me.cmdNetSel4Com5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdNetSel3Com5
        '
        Me.cmdNetSel3Com5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNetSel3Com5.BackColor = System.Drawing.Color.LightGreen
        Me.cmdNetSel3Com5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cmdNetSel3Com5.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNetSel3Com5.Location = New System.Drawing.Point(78, 27)
        Me.cmdNetSel3Com5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.cmdNetSel3Com5.MinimumSize = New System.Drawing.Size(21, 17)
        Me.cmdNetSel3Com5.Name = "cmdNetSel3Com5"
        Me.cmdNetSel3Com5.Size = New System.Drawing.Size(21, 17)
        Me.cmdNetSel3Com5.TabIndex = 8
        Me.cmdNetSel3Com5.Tag = "26203"
        Me.cmdNetSel3Com5.Text = "E+"
        Me.cmdNetSel3Com5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pic5
        '
        Me.Pic5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Pic5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic5.Location = New System.Drawing.Point(133, 3)
        Me.Pic5.Name = "Pic5"
        Me.Pic5.Size = New System.Drawing.Size(114, 37)
        Me.Pic5.TabIndex = 0
        Me.Pic5.TabStop = False
        Me.Pic5.Tag = "5"
        '
        'lblCellInfo5
        '
        Me.lblCellInfo5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCellInfo5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCellInfo5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCellInfo5.Location = New System.Drawing.Point(601, 0)
        Me.lblCellInfo5.Name = "lblCellInfo5"
        Me.lblCellInfo5.Size = New System.Drawing.Size(197, 43)
        Me.lblCellInfo5.TabIndex = 8
        Me.lblCellInfo5.Tag = "5"
        Me.lblCellInfo5.Text = "CellInfo"
        '
        'tlpCID5
        '
        Me.tlpCID5.ColumnCount = 5
        Me.tlpCID5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID5.Controls.Add(Me.lblCID1_5, 0, 0)
        Me.tlpCID5.Controls.Add(Me.lblCID2_5, 1, 0)
        Me.tlpCID5.Controls.Add(Me.lblCID5_5, 4, 0)
        Me.tlpCID5.Controls.Add(Me.lblCID4_5, 3, 0)
        Me.tlpCID5.Controls.Add(Me.lblCID3_5, 2, 0)
        Me.tlpCID5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpCID5.Location = New System.Drawing.Point(253, 0)
        Me.tlpCID5.Margin = New System.Windows.Forms.Padding(3, 0, 3, 2)
        Me.tlpCID5.Name = "tlpCID5"
        Me.tlpCID5.RowCount = 1
        Me.tlpCID5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCID5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.tlpCID5.Size = New System.Drawing.Size(195, 41)
        Me.tlpCID5.TabIndex = 7
        '
        'lblCID1_5
        '
        Me.lblCID1_5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCID1_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID1_5.Location = New System.Drawing.Point(0, 0)
        Me.lblCID1_5.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID1_5.Name = "lblCID1_5"
        Me.lblCID1_5.Size = New System.Drawing.Size(39, 41)
        Me.lblCID1_5.TabIndex = 6
        Me.lblCID1_5.Text = "1"
        Me.lblCID1_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCID2_5
        '
        Me.lblCID2_5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCID2_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID2_5.Location = New System.Drawing.Point(39, 0)
        Me.lblCID2_5.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID2_5.Name = "lblCID2_5"
        Me.lblCID2_5.Size = New System.Drawing.Size(39, 41)
        Me.lblCID2_5.TabIndex = 7
        Me.lblCID2_5.Text = "2"
        Me.lblCID2_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCID5_5
        '
        Me.lblCID5_5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCID5_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID5_5.Location = New System.Drawing.Point(156, 0)
        Me.lblCID5_5.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID5_5.Name = "lblCID5_5"
        Me.lblCID5_5.Size = New System.Drawing.Size(39, 41)
        Me.lblCID5_5.TabIndex = 10
        Me.lblCID5_5.Text = "5"
        Me.lblCID5_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCID4_5
        '
        Me.lblCID4_5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCID4_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID4_5.Location = New System.Drawing.Point(117, 0)
        Me.lblCID4_5.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID4_5.Name = "lblCID4_5"
        Me.lblCID4_5.Size = New System.Drawing.Size(39, 41)
        Me.lblCID4_5.TabIndex = 8
        Me.lblCID4_5.Text = "4"
        Me.lblCID4_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCID3_5
        '
        Me.lblCID3_5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCID3_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID3_5.Location = New System.Drawing.Point(78, 0)
        Me.lblCID3_5.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID3_5.Name = "lblCID3_5"
        Me.lblCID3_5.Size = New System.Drawing.Size(39, 41)
        Me.lblCID3_5.TabIndex = 9
        Me.lblCID3_5.Text = "3"
        Me.lblCID3_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlpLAC5
        '
        Me.tlpLAC5.ColumnCount = 1
        Me.tlpLAC5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpLAC5.Controls.Add(Me.lblOper5, 0, 1)
        Me.tlpLAC5.Controls.Add(Me.lblLAC5, 0, 0)
        Me.tlpLAC5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpLAC5.Location = New System.Drawing.Point(454, 3)
        Me.tlpLAC5.Name = "tlpLAC5"
        Me.tlpLAC5.RowCount = 2
        Me.tlpLAC5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        Me.tlpLAC5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.tlpLAC5.Size = New System.Drawing.Size(141, 37)
        Me.tlpLAC5.TabIndex = 9
        '
        'lblOper5
        '
        Me.lblOper5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblOper5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOper5.Location = New System.Drawing.Point(3, 24)
        Me.lblOper5.Name = "lblOper5"
        Me.lblOper5.Size = New System.Drawing.Size(135, 13)
        Me.lblOper5.TabIndex = 8
        Me.lblOper5.Tag = "5"
        Me.lblOper5.Text = "00000"
        Me.lblOper5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLAC5
        '
        Me.lblLAC5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblLAC5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLAC5.Location = New System.Drawing.Point(3, 0)
        Me.lblLAC5.Name = "lblLAC5"
        Me.lblLAC5.Size = New System.Drawing.Size(135, 24)
        Me.lblLAC5.TabIndex = 7
        Me.lblLAC5.Tag = "5"
        Me.lblLAC5.Text = "00000"
        Me.lblLAC5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'box6
        '
        Me.box6.Controls.Add(Me.TableLayoutPanel12)
        Me.box6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.box6.Location = New System.Drawing.Point(3, 394)
        Me.box6.Name = "box6"
        Me.box6.Size = New System.Drawing.Size(807, 62)
        Me.box6.TabIndex = 7
        Me.box6.TabStop = False
        Me.box6.Tag = "6"
        Me.box6.Text = "Phone 6"
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.ColumnCount = 5
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel12.Controls.Add(Me.TableLayoutPanel18, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Pic6, 1, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.lblCellInfo6, 4, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.tlpCID6, 2, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.tlpLAC6, 3, 0)
        Me.TableLayoutPanel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel12.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.TableLayoutPanel12.RowCount = 1
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel12.Size = New System.Drawing.Size(801, 43)
        Me.TableLayoutPanel12.TabIndex = 2
        '
        'TableLayoutPanel18
        '
        Me.TableLayoutPanel18.ColumnCount = 3
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel18.Controls.Add(Me.btnConnectCom6, 0, 1)
        Me.TableLayoutPanel18.Controls.Add(Me.cmbCom6, 0, 0)
        Me.TableLayoutPanel18.Controls.Add(Me.cmdNetSel2Com6, 2, 0)
        Me.TableLayoutPanel18.Controls.Add(Me.cmdNetSel1Com6, 1, 0)
        Me.TableLayoutPanel18.Controls.Add(Me.cmdNetSel4Com6, 2, 1)
        Me.TableLayoutPanel18.Controls.Add(Me.cmdNetSel3Com6, 1, 1)
        Me.TableLayoutPanel18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel18.Location = New System.Drawing.Point(3, 0)
        Me.TableLayoutPanel18.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.TableLayoutPanel18.Name = "TableLayoutPanel18"
        Me.TableLayoutPanel18.RowCount = 2
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel18.Size = New System.Drawing.Size(124, 43)
        Me.TableLayoutPanel18.TabIndex = 11
        '
        'btnConnectCom6
        '
        Me.btnConnectCom6.AccessibleDescription = ""
        Me.btnConnectCom6.BackColor = System.Drawing.SystemColors.Control
        Me.btnConnectCom6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnConnectCom6.Location = New System.Drawing.Point(3, 28)
        Me.btnConnectCom6.MaximumSize = New System.Drawing.Size(0, 100)
        Me.btnConnectCom6.MinimumSize = New System.Drawing.Size(0, 18)
        Me.btnConnectCom6.Name = "btnConnectCom6"
        Me.btnConnectCom6.Size = New System.Drawing.Size(69, 18)
        Me.btnConnectCom6.TabIndex = 4
        Me.btnConnectCom6.Tag = ""
        Me.btnConnectCom6.Text = "Connect"
        Me.btnConnectCom6.UseVisualStyleBackColor = False
        '
        'cmbCom6
        '
        Me.cmbCom6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCom6.FormattingEnabled = True
        Me.cmbCom6.Location = New System.Drawing.Point(3, 3)
        Me.cmbCom6.Name = "cmbCom6"
        Me.cmbCom6.Size = New System.Drawing.Size(69, 21)
        Me.cmbCom6.TabIndex = 3
        '
        'cmdNetSel2Com6
        '
        Me.cmdNetSel2Com6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdNetSel2Com6.BackColor = System.Drawing.Color.OrangeRed
        Me.cmdNetSel2Com6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cmdNetSel2Com6.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNetSel2Com6.Location = New System.Drawing.Point(102, 6)
        Me.cmdNetSel2Com6.Margin = New System.Windows.Forms.Padding(3, 0, 3, 2)
        Me.cmdNetSel2Com6.MinimumSize = New System.Drawing.Size(21, 17)
        Me.cmdNetSel2Com6.Name = "cmdNetSel2Com6"
        Me.cmdNetSel2Com6.Size = New System.Drawing.Size(21, 17)
        Me.cmdNetSel2Com6.TabIndex = 6
        Me.cmdNetSel2Com6.Tag = "26202"
        Me.cmdNetSel2Com6.Text = "D2"
        Me.cmdNetSel2Com6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdNetSel1Com6
        '
        Me.cmdNetSel1Com6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNetSel1Com6.BackColor = System.Drawing.Color.Magenta
        Me.cmdNetSel1Com6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cmdNetSel1Com6.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNetSel1Com6.Location = New System.Drawing.Point(78, 6)
        Me.cmdNetSel1Com6.Margin = New System.Windows.Forms.Padding(3, 0, 3, 2)
        Me.cmdNetSel1Com6.MinimumSize = New System.Drawing.Size(21, 17)
        Me.cmdNetSel1Com6.Name = "cmdNetSel1Com6"
        Me.cmdNetSel1Com6.Size = New System.Drawing.Size(21, 17)
        Me.cmdNetSel1Com6.TabIndex = 5
        Me.cmdNetSel1Com6.Tag = "26201"
        Me.cmdNetSel1Com6.Text = "D1"
        Me.cmdNetSel1Com6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdNetSel4Com6
        '
        Me.cmdNetSel4Com6.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdNetSel4Com6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cmdNetSel4Com6.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNetSel4Com6.Location = New System.Drawing.Point(102, 27)
        Me.cmdNetSel4Com6.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.cmdNetSel4Com6.MinimumSize = New System.Drawing.Size(21, 17)
        Me.cmdNetSel4Com6.Name = "cmdNetSel4Com6"
        Me.cmdNetSel4Com6.Size = New System.Drawing.Size(21, 17)
        Me.cmdNetSel4Com6.TabIndex = 7
        Me.cmdNetSel4Com6.Tag = "26207"
        Me.cmdNetSel4Com6.Text = "O2"
        Me.cmdNetSel4Com6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdNetSel3Com6
        '
        Me.cmdNetSel3Com6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNetSel3Com6.BackColor = System.Drawing.Color.LightGreen
        Me.cmdNetSel3Com6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cmdNetSel3Com6.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNetSel3Com6.Location = New System.Drawing.Point(78, 27)
        Me.cmdNetSel3Com6.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.cmdNetSel3Com6.MinimumSize = New System.Drawing.Size(21, 17)
        Me.cmdNetSel3Com6.Name = "cmdNetSel3Com6"
        Me.cmdNetSel3Com6.Size = New System.Drawing.Size(21, 17)
        Me.cmdNetSel3Com6.TabIndex = 8
        Me.cmdNetSel3Com6.Tag = "26203"
        Me.cmdNetSel3Com6.Text = "E+"
        Me.cmdNetSel3Com6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pic6
        '
        Me.Pic6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Pic6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic6.Location = New System.Drawing.Point(133, 3)
        Me.Pic6.Name = "Pic6"
        Me.Pic6.Size = New System.Drawing.Size(114, 37)
        Me.Pic6.TabIndex = 0
        Me.Pic6.TabStop = False
        Me.Pic6.Tag = "6"
        '
        'lblCellInfo6
        '
        Me.lblCellInfo6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCellInfo6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCellInfo6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCellInfo6.Location = New System.Drawing.Point(601, 0)
        Me.lblCellInfo6.Name = "lblCellInfo6"
        Me.lblCellInfo6.Size = New System.Drawing.Size(197, 43)
        Me.lblCellInfo6.TabIndex = 8
        Me.lblCellInfo6.Tag = "6"
        Me.lblCellInfo6.Text = "CellInfo"
        '
        'tlpCID6
        '
        Me.tlpCID6.ColumnCount = 5
        Me.tlpCID6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID6.Controls.Add(Me.lblCID1_6, 0, 0)
        Me.tlpCID6.Controls.Add(Me.lblCID2_6, 1, 0)
        Me.tlpCID6.Controls.Add(Me.lblCID5_6, 4, 0)
        Me.tlpCID6.Controls.Add(Me.lblCID4_6, 3, 0)
        Me.tlpCID6.Controls.Add(Me.lblCID3_6, 2, 0)
        Me.tlpCID6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpCID6.Location = New System.Drawing.Point(253, 0)
        Me.tlpCID6.Margin = New System.Windows.Forms.Padding(3, 0, 3, 2)
        Me.tlpCID6.Name = "tlpCID6"
        Me.tlpCID6.RowCount = 1
        Me.tlpCID6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCID6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.tlpCID6.Size = New System.Drawing.Size(195, 41)
        Me.tlpCID6.TabIndex = 7
        '
        'lblCID1_6
        '
        Me.lblCID1_6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCID1_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID1_6.Location = New System.Drawing.Point(0, 0)
        Me.lblCID1_6.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID1_6.Name = "lblCID1_6"
        Me.lblCID1_6.Size = New System.Drawing.Size(39, 41)
        Me.lblCID1_6.TabIndex = 6
        Me.lblCID1_6.Text = "1"
        Me.lblCID1_6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCID2_6
        '
        Me.lblCID2_6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCID2_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID2_6.Location = New System.Drawing.Point(39, 0)
        Me.lblCID2_6.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID2_6.Name = "lblCID2_6"
        Me.lblCID2_6.Size = New System.Drawing.Size(39, 41)
        Me.lblCID2_6.TabIndex = 7
        Me.lblCID2_6.Text = "2"
        Me.lblCID2_6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCID5_6
        '
        Me.lblCID5_6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCID5_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID5_6.Location = New System.Drawing.Point(156, 0)
        Me.lblCID5_6.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID5_6.Name = "lblCID5_6"
        Me.lblCID5_6.Size = New System.Drawing.Size(39, 41)
        Me.lblCID5_6.TabIndex = 10
        Me.lblCID5_6.Text = "5"
        Me.lblCID5_6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCID4_6
        '
        Me.lblCID4_6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCID4_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID4_6.Location = New System.Drawing.Point(117, 0)
        Me.lblCID4_6.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID4_6.Name = "lblCID4_6"
        Me.lblCID4_6.Size = New System.Drawing.Size(39, 41)
        Me.lblCID4_6.TabIndex = 8
        Me.lblCID4_6.Text = "4"
        Me.lblCID4_6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCID3_6
        '
        Me.lblCID3_6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCID3_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID3_6.Location = New System.Drawing.Point(78, 0)
        Me.lblCID3_6.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID3_6.Name = "lblCID3_6"
        Me.lblCID3_6.Size = New System.Drawing.Size(39, 41)
        Me.lblCID3_6.TabIndex = 9
        Me.lblCID3_6.Text = "3"
        Me.lblCID3_6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlpLAC6
        '
        Me.tlpLAC6.ColumnCount = 1
        Me.tlpLAC6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpLAC6.Controls.Add(Me.lblOper6, 0, 1)
        Me.tlpLAC6.Controls.Add(Me.lblLAC6, 0, 0)
        Me.tlpLAC6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpLAC6.Location = New System.Drawing.Point(454, 3)
        Me.tlpLAC6.Name = "tlpLAC6"
        Me.tlpLAC6.RowCount = 2
        Me.tlpLAC6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        Me.tlpLAC6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.tlpLAC6.Size = New System.Drawing.Size(141, 37)
        Me.tlpLAC6.TabIndex = 9
        '
        'lblOper6
        '
        Me.lblOper6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblOper6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOper6.Location = New System.Drawing.Point(3, 24)
        Me.lblOper6.Name = "lblOper6"
        Me.lblOper6.Size = New System.Drawing.Size(135, 13)
        Me.lblOper6.TabIndex = 8
        Me.lblOper6.Tag = "6"
        Me.lblOper6.Text = "00000"
        Me.lblOper6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLAC6
        '
        Me.lblLAC6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblLAC6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLAC6.Location = New System.Drawing.Point(3, 0)
        Me.lblLAC6.Name = "lblLAC6"
        Me.lblLAC6.Size = New System.Drawing.Size(135, 24)
        Me.lblLAC6.TabIndex = 7
        Me.lblLAC6.Tag = "6"
        Me.lblLAC6.Text = "00000"
        Me.lblLAC6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'box7
        '
        Me.box7.Controls.Add(Me.TableLayoutPanel10)
        Me.box7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.box7.Location = New System.Drawing.Point(3, 462)
        Me.box7.Name = "box7"
        Me.box7.Size = New System.Drawing.Size(807, 62)
        Me.box7.TabIndex = 8
        Me.box7.TabStop = False
        Me.box7.Tag = "7"
        Me.box7.Text = "Phone 7"
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 5
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.TableLayoutPanel19, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Pic7, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.lblCellInfo7, 4, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.tlpCID7, 2, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.tlpLAC7, 3, 0)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 1
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(801, 43)
        Me.TableLayoutPanel10.TabIndex = 3
        '
        'TableLayoutPanel19
        '
        Me.TableLayoutPanel19.ColumnCount = 3
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel19.Controls.Add(Me.btnConnectCom7, 0, 1)
        Me.TableLayoutPanel19.Controls.Add(Me.cmbCom7, 0, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.cmdNetSel2Com7, 2, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.cmdNetSel1Com7, 1, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.cmdNetSel4Com7, 2, 1)
        Me.TableLayoutPanel19.Controls.Add(Me.cmdNetSel3Com7, 1, 1)
        Me.TableLayoutPanel19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel19.Location = New System.Drawing.Point(3, 0)
        Me.TableLayoutPanel19.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.TableLayoutPanel19.Name = "TableLayoutPanel19"
        Me.TableLayoutPanel19.RowCount = 2
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel19.Size = New System.Drawing.Size(124, 43)
        Me.TableLayoutPanel19.TabIndex = 11
        '
        'btnConnectCom7
        '
        Me.btnConnectCom7.AccessibleDescription = ""
        Me.btnConnectCom7.BackColor = System.Drawing.SystemColors.Control
        Me.btnConnectCom7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnConnectCom7.Location = New System.Drawing.Point(3, 28)
        Me.btnConnectCom7.MaximumSize = New System.Drawing.Size(0, 100)
        Me.btnConnectCom7.MinimumSize = New System.Drawing.Size(0, 18)
        Me.btnConnectCom7.Name = "btnConnectCom7"
        Me.btnConnectCom7.Size = New System.Drawing.Size(69, 18)
        Me.btnConnectCom7.TabIndex = 4
        Me.btnConnectCom7.Tag = ""
        Me.btnConnectCom7.Text = "Connect"
        Me.btnConnectCom7.UseVisualStyleBackColor = False
        '
        'cmbCom7
        '
        Me.cmbCom7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCom7.FormattingEnabled = True
        Me.cmbCom7.Location = New System.Drawing.Point(3, 3)
        Me.cmbCom7.Name = "cmbCom7"
        Me.cmbCom7.Size = New System.Drawing.Size(69, 21)
        Me.cmbCom7.TabIndex = 3
        '
        'cmdNetSel2Com7
        '
        Me.cmdNetSel2Com7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdNetSel2Com7.BackColor = System.Drawing.Color.OrangeRed
        Me.cmdNetSel2Com7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cmdNetSel2Com7.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNetSel2Com7.Location = New System.Drawing.Point(102, 6)
        Me.cmdNetSel2Com7.Margin = New System.Windows.Forms.Padding(3, 0, 3, 2)
        Me.cmdNetSel2Com7.MinimumSize = New System.Drawing.Size(21, 17)
        Me.cmdNetSel2Com7.Name = "cmdNetSel2Com7"
        Me.cmdNetSel2Com7.Size = New System.Drawing.Size(21, 17)
        Me.cmdNetSel2Com7.TabIndex = 6
        Me.cmdNetSel2Com7.Tag = "26202"
        Me.cmdNetSel2Com7.Text = "D2"
        Me.cmdNetSel2Com7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdNetSel1Com7
        '
        Me.cmdNetSel1Com7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNetSel1Com7.BackColor = System.Drawing.Color.Magenta
        Me.cmdNetSel1Com7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cmdNetSel1Com7.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNetSel1Com7.Location = New System.Drawing.Point(78, 6)
        Me.cmdNetSel1Com7.Margin = New System.Windows.Forms.Padding(3, 0, 3, 2)
        Me.cmdNetSel1Com7.MinimumSize = New System.Drawing.Size(21, 17)
        Me.cmdNetSel1Com7.Name = "cmdNetSel1Com7"
        Me.cmdNetSel1Com7.Size = New System.Drawing.Size(21, 17)
        Me.cmdNetSel1Com7.TabIndex = 5
        Me.cmdNetSel1Com7.Tag = "26201"
        Me.cmdNetSel1Com7.Text = "D1"
        Me.cmdNetSel1Com7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdNetSel4Com7
        '
        Me.cmdNetSel4Com7.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdNetSel4Com7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cmdNetSel4Com7.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNetSel4Com7.Location = New System.Drawing.Point(102, 27)
        Me.cmdNetSel4Com7.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.cmdNetSel4Com7.MinimumSize = New System.Drawing.Size(21, 17)
        Me.cmdNetSel4Com7.Name = "cmdNetSel4Com7"
        Me.cmdNetSel4Com7.Size = New System.Drawing.Size(21, 17)
        Me.cmdNetSel4Com7.TabIndex = 7
        Me.cmdNetSel4Com7.Tag = "26207"
        Me.cmdNetSel4Com7.Text = "O2"
        Me.cmdNetSel4Com7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdNetSel3Com7
        '
        Me.cmdNetSel3Com7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNetSel3Com7.BackColor = System.Drawing.Color.LightGreen
        Me.cmdNetSel3Com7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cmdNetSel3Com7.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNetSel3Com7.Location = New System.Drawing.Point(78, 27)
        Me.cmdNetSel3Com7.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.cmdNetSel3Com7.MinimumSize = New System.Drawing.Size(21, 17)
        Me.cmdNetSel3Com7.Name = "cmdNetSel3Com7"
        Me.cmdNetSel3Com7.Size = New System.Drawing.Size(21, 17)
        Me.cmdNetSel3Com7.TabIndex = 8
        Me.cmdNetSel3Com7.Tag = "26203"
        Me.cmdNetSel3Com7.Text = "E+"
        Me.cmdNetSel3Com7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pic7
        '
        Me.Pic7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Pic7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic7.Location = New System.Drawing.Point(133, 3)
        Me.Pic7.Name = "Pic7"
        Me.Pic7.Size = New System.Drawing.Size(114, 37)
        Me.Pic7.TabIndex = 0
        Me.Pic7.TabStop = False
        Me.Pic7.Tag = "7"
        '
        'lblCellInfo7
        '
        Me.lblCellInfo7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCellInfo7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCellInfo7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCellInfo7.Location = New System.Drawing.Point(601, 0)
        Me.lblCellInfo7.Name = "lblCellInfo7"
        Me.lblCellInfo7.Size = New System.Drawing.Size(197, 43)
        Me.lblCellInfo7.TabIndex = 8
        Me.lblCellInfo7.Tag = "7"
        Me.lblCellInfo7.Text = "CellInfo"
        '
        'tlpCID7
        '
        Me.tlpCID7.ColumnCount = 5
        Me.tlpCID7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID7.Controls.Add(Me.lblCID1_7, 0, 0)
        Me.tlpCID7.Controls.Add(Me.lblCID2_7, 1, 0)
        Me.tlpCID7.Controls.Add(Me.lblCID5_7, 4, 0)
        Me.tlpCID7.Controls.Add(Me.lblCID4_7, 3, 0)
        Me.tlpCID7.Controls.Add(Me.lblCID3_7, 2, 0)
        Me.tlpCID7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpCID7.Location = New System.Drawing.Point(253, 0)
        Me.tlpCID7.Margin = New System.Windows.Forms.Padding(3, 0, 3, 2)
        Me.tlpCID7.Name = "tlpCID7"
        Me.tlpCID7.RowCount = 1
        Me.tlpCID7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCID7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.tlpCID7.Size = New System.Drawing.Size(195, 41)
        Me.tlpCID7.TabIndex = 7
        '
        'lblCID1_7
        '
        Me.lblCID1_7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCID1_7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID1_7.Location = New System.Drawing.Point(0, 0)
        Me.lblCID1_7.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID1_7.Name = "lblCID1_7"
        Me.lblCID1_7.Size = New System.Drawing.Size(39, 41)
        Me.lblCID1_7.TabIndex = 6
        Me.lblCID1_7.Tag = "7"
        Me.lblCID1_7.Text = "1"
        Me.lblCID1_7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCID2_7
        '
        Me.lblCID2_7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCID2_7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID2_7.Location = New System.Drawing.Point(39, 0)
        Me.lblCID2_7.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID2_7.Name = "lblCID2_7"
        Me.lblCID2_7.Size = New System.Drawing.Size(39, 41)
        Me.lblCID2_7.TabIndex = 7
        Me.lblCID2_7.Tag = "7"
        Me.lblCID2_7.Text = "2"
        Me.lblCID2_7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCID5_7
        '
        Me.lblCID5_7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCID5_7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID5_7.Location = New System.Drawing.Point(156, 0)
        Me.lblCID5_7.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID5_7.Name = "lblCID5_7"
        Me.lblCID5_7.Size = New System.Drawing.Size(39, 41)
        Me.lblCID5_7.TabIndex = 10
        Me.lblCID5_7.Tag = "7"
        Me.lblCID5_7.Text = "5"
        Me.lblCID5_7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCID4_7
        '
        Me.lblCID4_7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCID4_7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID4_7.Location = New System.Drawing.Point(117, 0)
    End Sub

End Class
