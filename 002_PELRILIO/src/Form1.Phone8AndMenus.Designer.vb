Partial Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        '
        'lblCID4_7
        '
        Me.lblCID4_7.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID4_7.Name = "lblCID4_7"
        Me.lblCID4_7.Size = New System.Drawing.Size(39, 41)
        Me.lblCID4_7.TabIndex = 8
        Me.lblCID4_7.Tag = "7"
        Me.lblCID4_7.Text = "4"
        Me.lblCID4_7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCID3_7
        '
        Me.lblCID3_7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCID3_7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID3_7.Location = New System.Drawing.Point(78, 0)
        Me.lblCID3_7.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID3_7.Name = "lblCID3_7"
        Me.lblCID3_7.Size = New System.Drawing.Size(39, 41)
        Me.lblCID3_7.TabIndex = 9
        Me.lblCID3_7.Tag = "7"
        Me.lblCID3_7.Text = "3"
        Me.lblCID3_7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlpLAC7
        '
        Me.tlpLAC7.ColumnCount = 1
        Me.tlpLAC7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpLAC7.Controls.Add(Me.lblOper7, 0, 1)
        Me.tlpLAC7.Controls.Add(Me.lblLAC7, 0, 0)
        Me.tlpLAC7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpLAC7.Location = New System.Drawing.Point(454, 3)
        Me.tlpLAC7.Name = "tlpLAC7"
        Me.tlpLAC7.RowCount = 2
        Me.tlpLAC7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        Me.tlpLAC7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.tlpLAC7.Size = New System.Drawing.Size(141, 37)
        Me.tlpLAC7.TabIndex = 9
        '
        'lblOper7
        '
        Me.lblOper7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblOper7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOper7.Location = New System.Drawing.Point(3, 24)
        Me.lblOper7.Name = "lblOper7"
        Me.lblOper7.Size = New System.Drawing.Size(135, 13)
        Me.lblOper7.TabIndex = 8
        Me.lblOper7.Tag = "6"
        Me.lblOper7.Text = "00000"
        Me.lblOper7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLAC7
        '
        Me.lblLAC7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblLAC7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLAC7.Location = New System.Drawing.Point(3, 0)
        Me.lblLAC7.Name = "lblLAC7"
        Me.lblLAC7.Size = New System.Drawing.Size(135, 24)
        Me.lblLAC7.TabIndex = 7
        Me.lblLAC7.Tag = "7"
        Me.lblLAC7.Text = "00000"
        Me.lblLAC7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'box8
        '
        Me.box8.Controls.Add(Me.TableLayoutPanel14)
        Me.box8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.box8.Location = New System.Drawing.Point(3, 530)
        Me.box8.Name = "box8"
        Me.box8.Size = New System.Drawing.Size(807, 62)
        Me.box8.TabIndex = 9
        Me.box8.TabStop = False
        Me.box8.Tag = "8"
        Me.box8.Text = "Phone 8"
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.ColumnCount = 5
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel14.Controls.Add(Me.TableLayoutPanel20, 0, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.Pic8, 1, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.lblCellInfo8, 4, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.tlpCID8, 2, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.tlpLAC8, 3, 0)
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 1
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(801, 43)
        Me.TableLayoutPanel14.TabIndex = 3
        '
        'TableLayoutPanel20
        '
        Me.TableLayoutPanel20.ColumnCount = 3
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel20.Controls.Add(Me.btnConnectCom8, 0, 1)
        Me.TableLayoutPanel20.Controls.Add(Me.cmbCom8, 0, 0)
        Me.TableLayoutPanel20.Controls.Add(Me.cmdNetSel2Com8, 2, 0)
        Me.TableLayoutPanel20.Controls.Add(Me.cmdNetSel1Com8, 1, 0)
        Me.TableLayoutPanel20.Controls.Add(Me.cmdNetSel4Com8, 2, 1)
        Me.TableLayoutPanel20.Controls.Add(Me.cmdNetSel3Com8, 1, 1)
        Me.TableLayoutPanel20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel20.Location = New System.Drawing.Point(3, 0)
        Me.TableLayoutPanel20.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.TableLayoutPanel20.Name = "TableLayoutPanel20"
        Me.TableLayoutPanel20.RowCount = 2
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel20.Size = New System.Drawing.Size(124, 43)
        Me.TableLayoutPanel20.TabIndex = 11
        '
        'btnConnectCom8
        '
        Me.btnConnectCom8.AccessibleDescription = ""
        Me.btnConnectCom8.BackColor = System.Drawing.SystemColors.Control
        Me.btnConnectCom8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnConnectCom8.Location = New System.Drawing.Point(3, 28)
        Me.btnConnectCom8.MaximumSize = New System.Drawing.Size(0, 100)
        Me.btnConnectCom8.MinimumSize = New System.Drawing.Size(0, 18)
        Me.btnConnectCom8.Name = "btnConnectCom8"
        Me.btnConnectCom8.Size = New System.Drawing.Size(69, 18)
        Me.btnConnectCom8.TabIndex = 4
        Me.btnConnectCom8.Tag = ""
        Me.btnConnectCom8.Text = "Connect"
        Me.btnConnectCom8.UseVisualStyleBackColor = False
        '
        'cmbCom8
        '
        Me.cmbCom8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCom8.FormattingEnabled = True
        Me.cmbCom8.Location = New System.Drawing.Point(3, 3)
        Me.cmbCom8.Name = "cmbCom8"
        Me.cmbCom8.Size = New System.Drawing.Size(69, 21)
        Me.cmbCom8.TabIndex = 3
        '
        'cmdNetSel2Com8
        '
        Me.cmdNetSel2Com8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdNetSel2Com8.BackColor = System.Drawing.Color.OrangeRed
        Me.cmdNetSel2Com8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cmdNetSel2Com8.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNetSel2Com8.Location = New System.Drawing.Point(102, 6)
        Me.cmdNetSel2Com8.Margin = New System.Windows.Forms.Padding(3, 0, 3, 2)
        Me.cmdNetSel2Com8.MinimumSize = New System.Drawing.Size(21, 17)
        Me.cmdNetSel2Com8.Name = "cmdNetSel2Com8"
        Me.cmdNetSel2Com8.Size = New System.Drawing.Size(21, 17)
        Me.cmdNetSel2Com8.TabIndex = 6
        Me.cmdNetSel2Com8.Tag = "26202"
        Me.cmdNetSel2Com8.Text = "D2"
        Me.cmdNetSel2Com8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdNetSel1Com8
        '
        Me.cmdNetSel1Com8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNetSel1Com8.BackColor = System.Drawing.Color.Magenta
        Me.cmdNetSel1Com8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cmdNetSel1Com8.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNetSel1Com8.Location = New System.Drawing.Point(78, 6)
        Me.cmdNetSel1Com8.Margin = New System.Windows.Forms.Padding(3, 0, 3, 2)
        Me.cmdNetSel1Com8.MinimumSize = New System.Drawing.Size(21, 17)
        Me.cmdNetSel1Com8.Name = "cmdNetSel1Com8"
        Me.cmdNetSel1Com8.Size = New System.Drawing.Size(21, 17)
        Me.cmdNetSel1Com8.TabIndex = 5
        Me.cmdNetSel1Com8.Tag = "26201"
        Me.cmdNetSel1Com8.Text = "D1"
        Me.cmdNetSel1Com8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdNetSel4Com8
        '
        Me.cmdNetSel4Com8.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdNetSel4Com8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cmdNetSel4Com8.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNetSel4Com8.Location = New System.Drawing.Point(102, 27)
        Me.cmdNetSel4Com8.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.cmdNetSel4Com8.MinimumSize = New System.Drawing.Size(21, 17)
        Me.cmdNetSel4Com8.Name = "cmdNetSel4Com8"
        Me.cmdNetSel4Com8.Size = New System.Drawing.Size(21, 17)
        Me.cmdNetSel4Com8.TabIndex = 7
        Me.cmdNetSel4Com8.Tag = "26207"
        Me.cmdNetSel4Com8.Text = "O2"
        Me.cmdNetSel4Com8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdNetSel3Com8
        '
        Me.cmdNetSel3Com8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNetSel3Com8.BackColor = System.Drawing.Color.LightGreen
        Me.cmdNetSel3Com8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cmdNetSel3Com8.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNetSel3Com8.Location = New System.Drawing.Point(78, 27)
        Me.cmdNetSel3Com8.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.cmdNetSel3Com8.MinimumSize = New System.Drawing.Size(21, 17)
        Me.cmdNetSel3Com8.Name = "cmdNetSel3Com8"
        Me.cmdNetSel3Com8.Size = New System.Drawing.Size(21, 17)
        Me.cmdNetSel3Com8.TabIndex = 8
        Me.cmdNetSel3Com8.Tag = "26203"
        Me.cmdNetSel3Com8.Text = "E+"
        Me.cmdNetSel3Com8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pic8
        '
        Me.Pic8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Pic8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic8.Location = New System.Drawing.Point(133, 3)
        Me.Pic8.Name = "Pic8"
        Me.Pic8.Size = New System.Drawing.Size(114, 37)
        Me.Pic8.TabIndex = 0
        Me.Pic8.TabStop = False
        Me.Pic8.Tag = "8"
        '
        'lblCellInfo8
        '
        Me.lblCellInfo8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCellInfo8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCellInfo8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCellInfo8.Location = New System.Drawing.Point(601, 0)
        Me.lblCellInfo8.Name = "lblCellInfo8"
        Me.lblCellInfo8.Size = New System.Drawing.Size(197, 43)
        Me.lblCellInfo8.TabIndex = 8
        Me.lblCellInfo8.Tag = "8"
        Me.lblCellInfo8.Text = "CellInfo"
        '
        'tlpCID8
        '
        Me.tlpCID8.ColumnCount = 5
        Me.tlpCID8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID8.Controls.Add(Me.lblCID1_8, 0, 0)
        Me.tlpCID8.Controls.Add(Me.lblCID2_8, 1, 0)
        Me.tlpCID8.Controls.Add(Me.lblCID5_8, 4, 0)
        Me.tlpCID8.Controls.Add(Me.lblCID4_8, 3, 0)
        Me.tlpCID8.Controls.Add(Me.lblCID3_8, 2, 0)
        Me.tlpCID8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpCID8.Location = New System.Drawing.Point(253, 0)
        Me.tlpCID8.Margin = New System.Windows.Forms.Padding(3, 0, 3, 2)
        Me.tlpCID8.Name = "tlpCID8"
        Me.tlpCID8.RowCount = 1
        Me.tlpCID8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCID8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.tlpCID8.Size = New System.Drawing.Size(195, 41)
        Me.tlpCID8.TabIndex = 7
        '
        'lblCID1_8
        '
        Me.lblCID1_8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCID1_8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID1_8.Location = New System.Drawing.Point(0, 0)
        Me.lblCID1_8.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID1_8.Name = "lblCID1_8"
        Me.lblCID1_8.Size = New System.Drawing.Size(39, 41)
        Me.lblCID1_8.TabIndex = 6
        Me.lblCID1_8.Tag = "8"
        Me.lblCID1_8.Text = "1"
        Me.lblCID1_8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCID2_8
        '
        Me.lblCID2_8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCID2_8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID2_8.Location = New System.Drawing.Point(39, 0)
        Me.lblCID2_8.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID2_8.Name = "lblCID2_8"
        Me.lblCID2_8.Size = New System.Drawing.Size(39, 41)
        Me.lblCID2_8.TabIndex = 7
        Me.lblCID2_8.Tag = "8"
        Me.lblCID2_8.Text = "2"
        Me.lblCID2_8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCID5_8
        '
        Me.lblCID5_8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCID5_8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID5_8.Location = New System.Drawing.Point(156, 0)
        Me.lblCID5_8.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID5_8.Name = "lblCID5_8"
        Me.lblCID5_8.Size = New System.Drawing.Size(39, 41)
        Me.lblCID5_8.TabIndex = 10
        Me.lblCID5_8.Tag = "8"
        Me.lblCID5_8.Text = "5"
        Me.lblCID5_8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCID4_8
        '
        Me.lblCID4_8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCID4_8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID4_8.Location = New System.Drawing.Point(117, 0)
        Me.lblCID4_8.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID4_8.Name = "lblCID4_8"
        Me.lblCID4_8.Size = New System.Drawing.Size(39, 41)
        Me.lblCID4_8.TabIndex = 8
        Me.lblCID4_8.Tag = "8"
        Me.lblCID4_8.Text = "4"
        Me.lblCID4_8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCID3_8
        '
        Me.lblCID3_8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCID3_8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID3_8.Location = New System.Drawing.Point(78, 0)
        Me.lblCID3_8.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID3_8.Name = "lblCID3_8"
        Me.lblCID3_8.Size = New System.Drawing.Size(39, 41)
        Me.lblCID3_8.TabIndex = 9
        Me.lblCID3_8.Tag = "8"
        Me.lblCID3_8.Text = "3"
        Me.lblCID3_8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlpLAC8
        '
        Me.tlpLAC8.ColumnCount = 1
        Me.tlpLAC8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpLAC8.Controls.Add(Me.lblOper8, 0, 1)
        Me.tlpLAC8.Controls.Add(Me.lblLAC8, 0, 0)
        Me.tlpLAC8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpLAC8.Location = New System.Drawing.Point(454, 3)
        Me.tlpLAC8.Name = "tlpLAC8"
        Me.tlpLAC8.RowCount = 2
        Me.tlpLAC8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        Me.tlpLAC8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.tlpLAC8.Size = New System.Drawing.Size(141, 37)
        Me.tlpLAC8.TabIndex = 9
        '
        'lblOper8
        '
        Me.lblOper8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblOper8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOper8.Location = New System.Drawing.Point(3, 24)
        Me.lblOper8.Name = "lblOper8"
        Me.lblOper8.Size = New System.Drawing.Size(135, 13)
        Me.lblOper8.TabIndex = 8
        Me.lblOper8.Tag = "6"
        Me.lblOper8.Text = "00000"
        Me.lblOper8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLAC8
        '
        Me.lblLAC8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblLAC8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLAC8.Location = New System.Drawing.Point(3, 0)
        Me.lblLAC8.Name = "lblLAC8"
        Me.lblLAC8.Size = New System.Drawing.Size(135, 24)
        Me.lblLAC8.TabIndex = 7
        Me.lblLAC8.Tag = "8"
        Me.lblLAC8.Text = "00000"
        Me.lblLAC8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tmrCom2
        '
        Me.tmrCom2.Enabled = True
        Me.tmrCom2.Interval = 300
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.MenuBar
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ViewToolStripMenuItem, Me.MapToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(813, 24)
        Me.MenuStrip1.TabIndex = 3
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConnectToolStripMenuItem1, Me.LoadCellInfoToolStripMenuItem, Me.SaveCLFMenuItem1, Me.SaveCLFtoMenuItem1, Me.ReScanMenuItem1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ConnectToolStripMenuItem1
        '
        Me.ConnectToolStripMenuItem1.Name = "ConnectToolStripMenuItem1"
        Me.ConnectToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.ConnectToolStripMenuItem1.Size = New System.Drawing.Size(217, 22)
        Me.ConnectToolStripMenuItem1.Text = "Connect"
        '
        'LoadCellInfoToolStripMenuItem
        '
        Me.LoadCellInfoToolStripMenuItem.Name = "LoadCellInfoToolStripMenuItem"
        Me.LoadCellInfoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.LoadCellInfoToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.LoadCellInfoToolStripMenuItem.Text = "Load Cell Info..."
        '
        'SaveCLFMenuItem1
        '
        Me.SaveCLFMenuItem1.Name = "SaveCLFMenuItem1"
        Me.SaveCLFMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveCLFMenuItem1.Size = New System.Drawing.Size(217, 22)
        Me.SaveCLFMenuItem1.Text = "Save CLF"
        '
        'SaveCLFtoMenuItem1
        '
        Me.SaveCLFtoMenuItem1.Name = "SaveCLFtoMenuItem1"
        Me.SaveCLFtoMenuItem1.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveCLFtoMenuItem1.Size = New System.Drawing.Size(217, 22)
        Me.SaveCLFtoMenuItem1.Text = "Save CLF to..."
        '
        'ReScanMenuItem1
        '
        Me.ReScanMenuItem1.Name = "ReScanMenuItem1"
        Me.ReScanMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.ReScanMenuItem1.Size = New System.Drawing.Size(217, 22)
        Me.ReScanMenuItem1.Text = "Re-Scan Com Ports"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.ShowShortcutKeys = False
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GPSToolStripMenuItem, Me.Phone1ToolStripMenuItem, Me.Phone2ToolStripMenuItem, Me.Phone3ToolStripMenuItem, Me.Phone4ToolStripMenuItem, Me.Phone5ToolStripMenuItem, Me.Phone6ToolStripMenuItem, Me.Phone7ToolStripMenuItem, Me.Phone8ToolStripMenuItem, Me.NCellsToolStripMenuItem, Me.SendATMenuItem1})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ViewToolStripMenuItem.Text = "View"
        '
        'GPSToolStripMenuItem
        '
        Me.GPSToolStripMenuItem.Checked = True
        Me.GPSToolStripMenuItem.CheckOnClick = True
        Me.GPSToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.GPSToolStripMenuItem.Name = "GPSToolStripMenuItem"
        Me.GPSToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.GPSToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.GPSToolStripMenuItem.Text = "GPS"
        '
        'Phone1ToolStripMenuItem
        '
        Me.Phone1ToolStripMenuItem.Checked = True
        Me.Phone1ToolStripMenuItem.CheckOnClick = True
        Me.Phone1ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Phone1ToolStripMenuItem.Name = "Phone1ToolStripMenuItem"
        Me.Phone1ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.Phone1ToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.Phone1ToolStripMenuItem.Text = "Phone 1"
        '
        'Phone2ToolStripMenuItem
        '
        Me.Phone2ToolStripMenuItem.Checked = True
        Me.Phone2ToolStripMenuItem.CheckOnClick = True
        Me.Phone2ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Phone2ToolStripMenuItem.Name = "Phone2ToolStripMenuItem"
        Me.Phone2ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.Phone2ToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.Phone2ToolStripMenuItem.Text = "Phone 2"
        '
        'Phone3ToolStripMenuItem
        '
        Me.Phone3ToolStripMenuItem.Checked = True
        Me.Phone3ToolStripMenuItem.CheckOnClick = True
        Me.Phone3ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Phone3ToolStripMenuItem.Name = "Phone3ToolStripMenuItem"
        Me.Phone3ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.Phone3ToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.Phone3ToolStripMenuItem.Text = "Phone 3"
        '
        'Phone4ToolStripMenuItem
        '
        Me.Phone4ToolStripMenuItem.Checked = True
        Me.Phone4ToolStripMenuItem.CheckOnClick = True
        Me.Phone4ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Phone4ToolStripMenuItem.Name = "Phone4ToolStripMenuItem"
        Me.Phone4ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.Phone4ToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.Phone4ToolStripMenuItem.Text = "Phone 4"
        '
        'Phone5ToolStripMenuItem
        '
        Me.Phone5ToolStripMenuItem.CheckOnClick = True
        Me.Phone5ToolStripMenuItem.Name = "Phone5ToolStripMenuItem"
        Me.Phone5ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.Phone5ToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.Phone5ToolStripMenuItem.Text = "Phone 5"
        '
        'Phone6ToolStripMenuItem
        '
        Me.Phone6ToolStripMenuItem.CheckOnClick = True
        Me.Phone6ToolStripMenuItem.Name = "Phone6ToolStripMenuItem"
        Me.Phone6ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.Phone6ToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.Phone6ToolStripMenuItem.Text = "Phone 6"
        '
        'Phone7ToolStripMenuItem
        '
        Me.Phone7ToolStripMenuItem.CheckOnClick = True
        Me.Phone7ToolStripMenuItem.Name = "Phone7ToolStripMenuItem"
        Me.Phone7ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.Phone7ToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.Phone7ToolStripMenuItem.Text = "Phone 7"
        '
        'Phone8ToolStripMenuItem
        '
        Me.Phone8ToolStripMenuItem.CheckOnClick = True
        Me.Phone8ToolStripMenuItem.Name = "Phone8ToolStripMenuItem"
        Me.Phone8ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.Phone8ToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.Phone8ToolStripMenuItem.Text = "Phone 8"
        '
        'NCellsToolStripMenuItem
        '
        Me.NCellsToolStripMenuItem.CheckOnClick = True
        Me.NCellsToolStripMenuItem.Name = "NCellsToolStripMenuItem"
        Me.NCellsToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.NCellsToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.NCellsToolStripMenuItem.Text = "NCells"
        '
        'SendATMenuItem1
        '
        Me.SendATMenuItem1.Name = "SendATMenuItem1"
        Me.SendATMenuItem1.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.SendATMenuItem1.Size = New System.Drawing.Size(208, 22)
        Me.SendATMenuItem1.Text = "Send AT Commands"
        '
        'MapToolStripMenuItem
        '
        Me.MapToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Map1ToolStripMenuItem1, Me.Map2ToolStripMenuItem1, Me.Map3ToolStripMenuItem1, Me.Map4ToolStripMenuItem1, Me.Map5ToolStripMenuItem1, Me.Map6ToolStripMenuItem1, Me.Map7ToolStripMenuItem1, Me.Map8ToolStripMenuItem1, Me.MapNCellsToolStripMenuItem1})
        Me.MapToolStripMenuItem.Name = "MapToolStripMenuItem"
        Me.MapToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.MapToolStripMenuItem.Size = New System.Drawing.Size(43, 20)
        Me.MapToolStripMenuItem.Text = "Map"
        '
        'Map1ToolStripMenuItem1
        '
        Me.Map1ToolStripMenuItem1.CheckOnClick = True
        Me.Map1ToolStripMenuItem1.Name = "Map1ToolStripMenuItem1"
        Me.Map1ToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.Map1ToolStripMenuItem1.Size = New System.Drawing.Size(163, 22)
        Me.Map1ToolStripMenuItem1.Text = "Phone 1"
        '
        'Map2ToolStripMenuItem1
        '
        Me.Map2ToolStripMenuItem1.CheckOnClick = True
        Me.Map2ToolStripMenuItem1.Name = "Map2ToolStripMenuItem1"
        Me.Map2ToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys)
        Me.Map2ToolStripMenuItem1.Size = New System.Drawing.Size(163, 22)
        Me.Map2ToolStripMenuItem1.Text = "Phone 2"
        '
        'Map3ToolStripMenuItem1
        '
        Me.Map3ToolStripMenuItem1.CheckOnClick = True
        Me.Map3ToolStripMenuItem1.Name = "Map3ToolStripMenuItem1"
        Me.Map3ToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F3), System.Windows.Forms.Keys)
        Me.Map3ToolStripMenuItem1.Size = New System.Drawing.Size(163, 22)
        Me.Map3ToolStripMenuItem1.Text = "Phone 3"
        '
        'Map4ToolStripMenuItem1
        '
        Me.Map4ToolStripMenuItem1.CheckOnClick = True
        Me.Map4ToolStripMenuItem1.Name = "Map4ToolStripMenuItem1"
        Me.Map4ToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.Map4ToolStripMenuItem1.Size = New System.Drawing.Size(163, 22)
        Me.Map4ToolStripMenuItem1.Text = "Phone 4"
        '
        'Map5ToolStripMenuItem1
        '
        Me.Map5ToolStripMenuItem1.CheckOnClick = True
        Me.Map5ToolStripMenuItem1.Name = "Map5ToolStripMenuItem1"
        Me.Map5ToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.Map5ToolStripMenuItem1.Size = New System.Drawing.Size(163, 22)
        Me.Map5ToolStripMenuItem1.Text = "Phone 5"
        '
        'Map6ToolStripMenuItem1
        '
        Me.Map6ToolStripMenuItem1.CheckOnClick = True
        Me.Map6ToolStripMenuItem1.Name = "Map6ToolStripMenuItem1"
        Me.Map6ToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys)
        Me.Map6ToolStripMenuItem1.Size = New System.Drawing.Size(163, 22)
        Me.Map6ToolStripMenuItem1.Text = "Phone 6"
        '
        'Map7ToolStripMenuItem1
        '
        Me.Map7ToolStripMenuItem1.CheckOnClick = True
        Me.Map7ToolStripMenuItem1.Name = "Map7ToolStripMenuItem1"
        Me.Map7ToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F7), System.Windows.Forms.Keys)
        Me.Map7ToolStripMenuItem1.Size = New System.Drawing.Size(163, 22)
        Me.Map7ToolStripMenuItem1.Text = "Phone 7"
        '
        'Map8ToolStripMenuItem1
        '
        Me.Map8ToolStripMenuItem1.CheckOnClick = True
        Me.Map8ToolStripMenuItem1.Name = "Map8ToolStripMenuItem1"
        Me.Map8ToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys)
        Me.Map8ToolStripMenuItem1.Size = New System.Drawing.Size(163, 22)
        Me.Map8ToolStripMenuItem1.Text = "Phone 8"
        '
        'MapNCellsToolStripMenuItem1
        '
        Me.MapNCellsToolStripMenuItem1.CheckOnClick = True
        Me.MapNCellsToolStripMenuItem1.Name = "MapNCellsToolStripMenuItem1"
        Me.MapNCellsToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F9), System.Windows.Forms.Keys)
        Me.MapNCellsToolStripMenuItem1.Size = New System.Drawing.Size(163, 22)
        Me.MapNCellsToolStripMenuItem1.Text = "NCells"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BeepOnCellChangeToolStripMenuItem, Me.BeepOnUnknownCellsToolStripMenuItem, Me.DoNotLogKnownCellsToolStripMenuItem, Me.LogWithoutGPSFixToolStripMenuItem, Me.MenuLogNCellMinMain, Me.MenuMapNCellMinMain, Me.LogNCellsSeparateMenu, Me.PinMenu1, Me.SetTimeGPSMenu1, Me.PortSpeedGPSMenu1, Me.LogCellBroadcastMenu, Me.AutoconnectOnStartupMenu})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'BeepOnCellChangeToolStripMenuItem
        '
        Me.BeepOnCellChangeToolStripMenuItem.Name = "BeepOnCellChangeToolStripMenuItem"
        Me.BeepOnCellChangeToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.BeepOnCellChangeToolStripMenuItem.Text = "Beep On Cell Change"
        '
        'BeepOnUnknownCellsToolStripMenuItem
        '
        Me.BeepOnUnknownCellsToolStripMenuItem.Name = "BeepOnUnknownCellsToolStripMenuItem"
        Me.BeepOnUnknownCellsToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.BeepOnUnknownCellsToolStripMenuItem.Text = "Beep On Unknown Cells"
        '
        'DoNotLogKnownCellsToolStripMenuItem
        '
        Me.DoNotLogKnownCellsToolStripMenuItem.Name = "DoNotLogKnownCellsToolStripMenuItem"
        Me.DoNotLogKnownCellsToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.DoNotLogKnownCellsToolStripMenuItem.Text = "Do Not Log Known Cells"
        '
        'LogWithoutGPSFixToolStripMenuItem
        '
        Me.LogWithoutGPSFixToolStripMenuItem.Name = "LogWithoutGPSFixToolStripMenuItem"
        Me.LogWithoutGPSFixToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.LogWithoutGPSFixToolStripMenuItem.Text = "Log Without GPS Fix"
        '
        'MenuLogNCellMinMain
        '
        Me.MenuLogNCellMinMain.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LogNCellMin1, Me.LogNCellMin2, Me.LogNCellMin3, Me.LogNCellMin4, Me.LogNCellMin5, Me.LogNCellMin6, Me.LogNCellMin7})
        Me.MenuLogNCellMinMain.Name = "MenuLogNCellMinMain"
        Me.MenuLogNCellMinMain.Size = New System.Drawing.Size(203, 22)
        Me.MenuLogNCellMinMain.Text = "Log NCell min RxLvl"
        '
        'LogNCellMin1
        '
        Me.LogNCellMin1.Name = "LogNCellMin1"
        Me.LogNCellMin1.Size = New System.Drawing.Size(136, 22)
        Me.LogNCellMin1.Tag = "-114"
        Me.LogNCellMin1.Text = "All"
        '
        'LogNCellMin2
        '
        Me.LogNCellMin2.Name = "LogNCellMin2"
        Me.LogNCellMin2.Size = New System.Drawing.Size(136, 22)
        Me.LogNCellMin2.Tag = "-100"
        Me.LogNCellMin2.Text = "> -100 dBm"
        '
        'LogNCellMin3
        '
        Me.LogNCellMin3.Name = "LogNCellMin3"
        Me.LogNCellMin3.Size = New System.Drawing.Size(136, 22)
        Me.LogNCellMin3.Tag = "-90"
        Me.LogNCellMin3.Text = "> -90 dBm"
        '
        'LogNCellMin4
        '
        Me.LogNCellMin4.Name = "LogNCellMin4"
        Me.LogNCellMin4.Size = New System.Drawing.Size(136, 22)
        Me.LogNCellMin4.Tag = "-80"
        Me.LogNCellMin4.Text = "> -80 dBm"
        '
        'LogNCellMin5
        '
        Me.LogNCellMin5.Name = "LogNCellMin5"
        Me.LogNCellMin5.Size = New System.Drawing.Size(136, 22)
        Me.LogNCellMin5.Tag = "-70"
        Me.LogNCellMin5.Text = "> -70 dBm"
        '
        'LogNCellMin6
        '
        Me.LogNCellMin6.Name = "LogNCellMin6"
        Me.LogNCellMin6.Size = New System.Drawing.Size(136, 22)
        Me.LogNCellMin6.Tag = "-60"
        Me.LogNCellMin6.Text = "> -60 dBm"
        '
        'LogNCellMin7
        '
        Me.LogNCellMin7.Name = "LogNCellMin7"
        Me.LogNCellMin7.Size = New System.Drawing.Size(136, 22)
        Me.LogNCellMin7.Tag = "-56"
        Me.LogNCellMin7.Text = "> -56 dBm"
        '
        'MenuMapNCellMinMain
        '
        Me.MenuMapNCellMinMain.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MapNCellMin1, Me.MapNCellMin2, Me.MapNCellMin3, Me.MapNCellMin4, Me.MapNCellMin5, Me.MapNCellMin6, Me.MapNCellMin7})
        Me.MenuMapNCellMinMain.Name = "MenuMapNCellMinMain"
        Me.MenuMapNCellMinMain.Size = New System.Drawing.Size(203, 22)
        Me.MenuMapNCellMinMain.Text = "Map NCell min RxLvl"
        '
        'MapNCellMin1
        '
        Me.MapNCellMin1.Name = "MapNCellMin1"
        Me.MapNCellMin1.Size = New System.Drawing.Size(136, 22)
        Me.MapNCellMin1.Tag = "-114"
        Me.MapNCellMin1.Text = "All"
        '
        'MapNCellMin2
        '
        Me.MapNCellMin2.Name = "MapNCellMin2"
        Me.MapNCellMin2.Size = New System.Drawing.Size(136, 22)
        Me.MapNCellMin2.Tag = "-100"
        Me.MapNCellMin2.Text = "> -100 dBm"
        '
        'MapNCellMin3
        '
        Me.MapNCellMin3.Name = "MapNCellMin3"
        Me.MapNCellMin3.Size = New System.Drawing.Size(136, 22)
        Me.MapNCellMin3.Tag = "-90"
        Me.MapNCellMin3.Text = "> -90 dBM"
        '
        'MapNCellMin4
        '
        Me.MapNCellMin4.Name = "MapNCellMin4"
        Me.MapNCellMin4.Size = New System.Drawing.Size(136, 22)
        Me.MapNCellMin4.Tag = "-80"
        Me.MapNCellMin4.Text = "> -80 dBm"
        '
        'MapNCellMin5
        '
        Me.MapNCellMin5.Name = "MapNCellMin5"
        Me.MapNCellMin5.Size = New System.Drawing.Size(136, 22)
        Me.MapNCellMin5.Tag = "-70"
        Me.MapNCellMin5.Text = "> -70 dBm"
        '
        'MapNCellMin6
        '
        Me.MapNCellMin6.Name = "MapNCellMin6"
        Me.MapNCellMin6.Size = New System.Drawing.Size(136, 22)
        Me.MapNCellMin6.Tag = "-60"
        Me.MapNCellMin6.Text = "> -60 dBm"
        '
        'MapNCellMin7
        '
        Me.MapNCellMin7.Name = "MapNCellMin7"
        Me.MapNCellMin7.Size = New System.Drawing.Size(136, 22)
        Me.MapNCellMin7.Tag = "-56"
        Me.MapNCellMin7.Text = "> -56 dBm"
        '
        'LogNCellsSeparateMenu
        '
        Me.LogNCellsSeparateMenu.CheckOnClick = True
        Me.LogNCellsSeparateMenu.Name = "LogNCellsSeparateMenu"
        Me.LogNCellsSeparateMenu.Size = New System.Drawing.Size(203, 22)
        Me.LogNCellsSeparateMenu.Text = "Log NCells to own file"
        '
        'PinMenu1
        '
        Me.PinMenu1.CheckOnClick = True
        Me.PinMenu1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PinTextBox1})
        Me.PinMenu1.Name = "PinMenu1"
        Me.PinMenu1.Size = New System.Drawing.Size(203, 22)
        Me.PinMenu1.Text = "PIN"
        '
        'PinTextBox1
        '
        Me.PinTextBox1.MaxLength = 6
        Me.PinTextBox1.Name = "PinTextBox1"
        Me.PinTextBox1.Size = New System.Drawing.Size(100, 23)
        '
        'SetTimeGPSMenu1
        '
        Me.SetTimeGPSMenu1.CheckOnClick = True
        Me.SetTimeGPSMenu1.Name = "SetTimeGPSMenu1"
        Me.SetTimeGPSMenu1.Size = New System.Drawing.Size(203, 22)
        Me.SetTimeGPSMenu1.Text = "Set Time from GPS"
        '
        'PortSpeedGPSMenu1
        '
        Me.PortSpeedGPSMenu1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PortSpeedGPS1200, Me.PortSpeedGPS2400, Me.PortSpeedGPS4800, Me.PortSpeedGPS9600, Me.PortSpeedGPS38400, Me.PortSpeedGPS115200})
        Me.PortSpeedGPSMenu1.Name = "PortSpeedGPSMenu1"
        Me.PortSpeedGPSMenu1.Size = New System.Drawing.Size(203, 22)
        Me.PortSpeedGPSMenu1.Text = "Port Speed GPS"
        '
        'PortSpeedGPS1200
        '
        Me.PortSpeedGPS1200.Name = "PortSpeedGPS1200"
        Me.PortSpeedGPS1200.Size = New System.Drawing.Size(110, 22)
        Me.PortSpeedGPS1200.Tag = "1200"
        Me.PortSpeedGPS1200.Text = "1200"
        '
        'PortSpeedGPS2400
        '
        Me.PortSpeedGPS2400.Name = "PortSpeedGPS2400"
        Me.PortSpeedGPS2400.Size = New System.Drawing.Size(110, 22)
        Me.PortSpeedGPS2400.Tag = "2400"
        Me.PortSpeedGPS2400.Text = "2400"
        '
        'PortSpeedGPS4800
        '
        Me.PortSpeedGPS4800.Name = "PortSpeedGPS4800"
        Me.PortSpeedGPS4800.Size = New System.Drawing.Size(110, 22)
        Me.PortSpeedGPS4800.Tag = "4800"
        Me.PortSpeedGPS4800.Text = "4800"
        '
        'PortSpeedGPS9600
        '
        Me.PortSpeedGPS9600.CheckOnClick = True
        Me.PortSpeedGPS9600.Name = "PortSpeedGPS9600"
        Me.PortSpeedGPS9600.Size = New System.Drawing.Size(110, 22)
        Me.PortSpeedGPS9600.Tag = "9600"
        Me.PortSpeedGPS9600.Text = "9600"
        '
        'PortSpeedGPS38400
        '
        Me.PortSpeedGPS38400.CheckOnClick = True
        Me.PortSpeedGPS38400.Name = "PortSpeedGPS38400"
        Me.PortSpeedGPS38400.Size = New System.Drawing.Size(110, 22)
        Me.PortSpeedGPS38400.Tag = "38400"
        Me.PortSpeedGPS38400.Text = "38400"
        '
        'PortSpeedGPS115200
        '
        Me.PortSpeedGPS115200.CheckOnClick = True
        Me.PortSpeedGPS115200.Name = "PortSpeedGPS115200"
        Me.PortSpeedGPS115200.Size = New System.Drawing.Size(110, 22)
        Me.PortSpeedGPS115200.Tag = "115200"
        Me.PortSpeedGPS115200.Text = "115200"
        '
        'LogCellBroadcastMenu
        '
        Me.LogCellBroadcastMenu.Name = "LogCellBroadcastMenu"
        Me.LogCellBroadcastMenu.Size = New System.Drawing.Size(203, 22)
        Me.LogCellBroadcastMenu.Text = "Log Cell Broadcast"
        '
        'AutoconnectOnStartupMenu
        '
        Me.AutoconnectOnStartupMenu.Name = "AutoconnectOnStartupMenu"
        Me.AutoconnectOnStartupMenu.Size = New System.Drawing.Size(203, 22)
        Me.AutoconnectOnStartupMenu.Text = "Autoconnect on Startup"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.AboutToolStripMenuItem.Text = "About..."
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel1, Me.StatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 621)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(813, 24)
        Me.StatusStrip1.TabIndex = 4
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'StatusLabel1
        '
        Me.StatusLabel1.BorderSides = CType(((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.All), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.StatusLabel1.Name = "StatusLabel1"
        Me.StatusLabel1.Size = New System.Drawing.Size(116, 19)
        Me.StatusLabel1.Text = "                                   "
        '
        'StatusLabel2
        '
        Me.StatusLabel2.Name = "StatusLabel2"
        Me.StatusLabel2.Size = New System.Drawing.Size(73, 19)
        Me.StatusLabel2.Text = "PELRILIO Ready"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 2, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(200, 100)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(123, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(8, 94)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.ComboBox1)
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(114, 94)
        Me.Panel3.TabIndex = 3
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(6, 3)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(71, 21)
        Me.ComboBox1.TabIndex = 3
    End Sub

End Class
