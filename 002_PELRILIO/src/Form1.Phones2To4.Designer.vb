Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()

        '
        'cmdNetSel2Com2
        '
        Me.cmdNetSel2Com2.Name = "cmdNetSel2Com2"
        Me.cmdNetSel2Com2.Size = New System.Drawing.Size(21, 17)
        Me.cmdNetSel2Com2.TabIndex = 7
        Me.cmdNetSel2Com2.Tag = "26202"
        Me.cmdNetSel2Com2.Text = "D2"
        Me.cmdNetSel2Com2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdNetSel1Com2
        '
        Me.cmdNetSel1Com2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNetSel1Com2.BackColor = System.Drawing.Color.Magenta
        Me.cmdNetSel1Com2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cmdNetSel1Com2.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNetSel1Com2.Location = New System.Drawing.Point(78, 6)
        Me.cmdNetSel1Com2.Margin = New System.Windows.Forms.Padding(3, 0, 3, 2)
        Me.cmdNetSel1Com2.MinimumSize = New System.Drawing.Size(21, 17)
        Me.cmdNetSel1Com2.Name = "cmdNetSel1Com2"
        Me.cmdNetSel1Com2.Size = New System.Drawing.Size(21, 17)
        Me.cmdNetSel1Com2.TabIndex = 6
        Me.cmdNetSel1Com2.Tag = "26201"
        Me.cmdNetSel1Com2.Text = "D1"
        Me.cmdNetSel1Com2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnConnectCom2
        '
        Me.btnConnectCom2.AccessibleDescription = ""
        Me.btnConnectCom2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnConnectCom2.Location = New System.Drawing.Point(3, 28)
        Me.btnConnectCom2.MaximumSize = New System.Drawing.Size(0, 100)
        Me.btnConnectCom2.MinimumSize = New System.Drawing.Size(0, 18)
        Me.btnConnectCom2.Name = "btnConnectCom2"
        Me.btnConnectCom2.Size = New System.Drawing.Size(69, 18)
        Me.btnConnectCom2.TabIndex = 4
        Me.btnConnectCom2.Tag = ""
        Me.btnConnectCom2.Text = "Connect"
        Me.btnConnectCom2.UseVisualStyleBackColor = True
        '
        'cmbCom2
        '
        Me.cmbCom2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCom2.FormattingEnabled = True
        Me.cmbCom2.Location = New System.Drawing.Point(5, 3)
        Me.cmbCom2.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.cmbCom2.Name = "cmbCom2"
        Me.cmbCom2.Size = New System.Drawing.Size(67, 21)
        Me.cmbCom2.TabIndex = 3
        '
        'cmdNetSel4Com2
        '
        Me.cmdNetSel4Com2.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdNetSel4Com2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cmdNetSel4Com2.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNetSel4Com2.Location = New System.Drawing.Point(102, 27)
        Me.cmdNetSel4Com2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.cmdNetSel4Com2.MinimumSize = New System.Drawing.Size(21, 17)
        Me.cmdNetSel4Com2.Name = "cmdNetSel4Com2"
        Me.cmdNetSel4Com2.Size = New System.Drawing.Size(21, 17)
        Me.cmdNetSel4Com2.TabIndex = 10
        Me.cmdNetSel4Com2.Tag = "26207"
        Me.cmdNetSel4Com2.Text = "O2"
        Me.cmdNetSel4Com2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pic2
        '
        Me.Pic2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pic2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic2.Location = New System.Drawing.Point(133, 3)
        Me.Pic2.Name = "Pic2"
        Me.Pic2.Size = New System.Drawing.Size(114, 37)
        Me.Pic2.TabIndex = 0
        Me.Pic2.TabStop = False
        Me.Pic2.Tag = "2"
        '
        'lblCellInfo2
        '
        Me.lblCellInfo2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCellInfo2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCellInfo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCellInfo2.Location = New System.Drawing.Point(601, 0)
        Me.lblCellInfo2.Name = "lblCellInfo2"
        Me.lblCellInfo2.Size = New System.Drawing.Size(197, 43)
        Me.lblCellInfo2.TabIndex = 8
        Me.lblCellInfo2.Tag = "2"
        Me.lblCellInfo2.Text = "CellInfo"
        '
        'tlpCID2
        '
        Me.tlpCID2.ColumnCount = 5
        Me.tlpCID2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID2.Controls.Add(Me.lblCID1_2, 0, 0)
        Me.tlpCID2.Controls.Add(Me.lblCID2_2, 1, 0)
        Me.tlpCID2.Controls.Add(Me.lblCID5_2, 4, 0)
        Me.tlpCID2.Controls.Add(Me.lblCID4_2, 3, 0)
        Me.tlpCID2.Controls.Add(Me.lblCID3_2, 2, 0)
        Me.tlpCID2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpCID2.Location = New System.Drawing.Point(253, 0)
        Me.tlpCID2.Margin = New System.Windows.Forms.Padding(3, 0, 3, 2)
        Me.tlpCID2.Name = "tlpCID2"
        Me.tlpCID2.RowCount = 1
        Me.tlpCID2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCID2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.tlpCID2.Size = New System.Drawing.Size(195, 41)
        Me.tlpCID2.TabIndex = 7
        '
        'lblCID1_2
        '
        Me.lblCID1_2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCID1_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID1_2.Location = New System.Drawing.Point(0, 0)
        Me.lblCID1_2.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID1_2.Name = "lblCID1_2"
        Me.lblCID1_2.Size = New System.Drawing.Size(39, 41)
        Me.lblCID1_2.TabIndex = 6
        Me.lblCID1_2.Text = "1"
        Me.lblCID1_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCID2_2
        '
        Me.lblCID2_2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCID2_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID2_2.Location = New System.Drawing.Point(39, 0)
        Me.lblCID2_2.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID2_2.Name = "lblCID2_2"
        Me.lblCID2_2.Size = New System.Drawing.Size(39, 41)
        Me.lblCID2_2.TabIndex = 7
        Me.lblCID2_2.Text = "2"
        Me.lblCID2_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCID5_2
        '
        Me.lblCID5_2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCID5_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID5_2.Location = New System.Drawing.Point(156, 0)
        Me.lblCID5_2.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID5_2.Name = "lblCID5_2"
        Me.lblCID5_2.Size = New System.Drawing.Size(39, 41)
        Me.lblCID5_2.TabIndex = 10
        Me.lblCID5_2.Text = "5"
        Me.lblCID5_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCID4_2
        '
        Me.lblCID4_2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCID4_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID4_2.Location = New System.Drawing.Point(117, 0)
        Me.lblCID4_2.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID4_2.Name = "lblCID4_2"
        Me.lblCID4_2.Size = New System.Drawing.Size(39, 41)
        Me.lblCID4_2.TabIndex = 8
        Me.lblCID4_2.Text = "4"
        Me.lblCID4_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCID3_2
        '
        Me.lblCID3_2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCID3_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID3_2.Location = New System.Drawing.Point(78, 0)
        Me.lblCID3_2.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID3_2.Name = "lblCID3_2"
        Me.lblCID3_2.Size = New System.Drawing.Size(39, 41)
        Me.lblCID3_2.TabIndex = 9
        Me.lblCID3_2.Text = "3"
        Me.lblCID3_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlpLAC2
        '
        Me.tlpLAC2.ColumnCount = 1
        Me.tlpLAC2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpLAC2.Controls.Add(Me.lblOper2, 0, 1)
        Me.tlpLAC2.Controls.Add(Me.lblLAC2, 0, 0)
        Me.tlpLAC2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpLAC2.Location = New System.Drawing.Point(454, 3)
        Me.tlpLAC2.Name = "tlpLAC2"
        Me.tlpLAC2.RowCount = 2
        Me.tlpLAC2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        Me.tlpLAC2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.tlpLAC2.Size = New System.Drawing.Size(141, 37)
        Me.tlpLAC2.TabIndex = 9
        '
        'lblOper2
        '
        Me.lblOper2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOper2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOper2.Location = New System.Drawing.Point(3, 24)
        Me.lblOper2.Name = "lblOper2"
        Me.lblOper2.Size = New System.Drawing.Size(135, 13)
        Me.lblOper2.TabIndex = 8
        Me.lblOper2.Tag = "2"
        Me.lblOper2.Text = "00000"
        Me.lblOper2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLAC2
        '
        Me.lblLAC2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLAC2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLAC2.Location = New System.Drawing.Point(3, 0)
        Me.lblLAC2.Name = "lblLAC2"
        Me.lblLAC2.Size = New System.Drawing.Size(135, 24)
        Me.lblLAC2.TabIndex = 7
        Me.lblLAC2.Tag = "2"
        Me.lblLAC2.Text = "00000"
        Me.lblLAC2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'box3
        '
        Me.box3.Controls.Add(Me.tlpPhone3)
        Me.box3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.box3.Location = New System.Drawing.Point(3, 190)
        Me.box3.Name = "box3"
        Me.box3.Size = New System.Drawing.Size(807, 62)
        Me.box3.TabIndex = 4
        Me.box3.TabStop = False
        Me.box3.Tag = "3"
        Me.box3.Text = "Phone 3"
        '
        'tlpPhone3
        '
        Me.tlpPhone3.ColumnCount = 5
        Me.tlpPhone3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.tlpPhone3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.0!))
        Me.tlpPhone3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.tlpPhone3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.0!))
        Me.tlpPhone3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.tlpPhone3.Controls.Add(Me.TableLayoutPanel15, 0, 0)
        Me.tlpPhone3.Controls.Add(Me.Pic3, 1, 0)
        Me.tlpPhone3.Controls.Add(Me.lblCellInfo3, 4, 0)
        Me.tlpPhone3.Controls.Add(Me.tlpCID3, 2, 0)
        Me.tlpPhone3.Controls.Add(Me.tlpLAC3, 3, 0)
        Me.tlpPhone3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpPhone3.Location = New System.Drawing.Point(3, 16)
        Me.tlpPhone3.Name = "tlpPhone3"
        Me.tlpPhone3.RowCount = 1
        Me.tlpPhone3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpPhone3.Size = New System.Drawing.Size(801, 43)
        Me.tlpPhone3.TabIndex = 1
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.ColumnCount = 3
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.Controls.Add(Me.btnConnectCom3, 0, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.cmbCom3, 0, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.cmdNetSel2Com3, 2, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.cmdNetSel1Com3, 1, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.cmdNetSel4Com3, 2, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.cmdNetSel3Com3, 1, 1)
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel15.Location = New System.Drawing.Point(3, 0)
        Me.TableLayoutPanel15.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 2
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.Size = New System.Drawing.Size(124, 43)
        Me.TableLayoutPanel15.TabIndex = 11
        '
        'btnConnectCom3
        '
        Me.btnConnectCom3.AccessibleDescription = ""
        Me.btnConnectCom3.BackColor = System.Drawing.SystemColors.Control
        Me.btnConnectCom3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnConnectCom3.Location = New System.Drawing.Point(3, 28)
        Me.btnConnectCom3.MaximumSize = New System.Drawing.Size(0, 100)
        Me.btnConnectCom3.MinimumSize = New System.Drawing.Size(0, 18)
        Me.btnConnectCom3.Name = "btnConnectCom3"
        Me.btnConnectCom3.Size = New System.Drawing.Size(69, 18)
        Me.btnConnectCom3.TabIndex = 4
        Me.btnConnectCom3.Tag = ""
        Me.btnConnectCom3.Text = "Connect"
        Me.btnConnectCom3.UseVisualStyleBackColor = False
        '
        'cmbCom3
        '
        Me.cmbCom3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCom3.FormattingEnabled = True
        Me.cmbCom3.Location = New System.Drawing.Point(3, 3)
        Me.cmbCom3.Name = "cmbCom3"
        Me.cmbCom3.Size = New System.Drawing.Size(69, 21)
        Me.cmbCom3.TabIndex = 3
        '
        'cmdNetSel2Com3
        '
        Me.cmdNetSel2Com3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdNetSel2Com3.BackColor = System.Drawing.Color.OrangeRed
        Me.cmdNetSel2Com3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cmdNetSel2Com3.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNetSel2Com3.Location = New System.Drawing.Point(102, 6)
        Me.cmdNetSel2Com3.Margin = New System.Windows.Forms.Padding(3, 0, 3, 2)
        Me.cmdNetSel2Com3.MinimumSize = New System.Drawing.Size(21, 17)
        Me.cmdNetSel2Com3.Name = "cmdNetSel2Com3"
        Me.cmdNetSel2Com3.Size = New System.Drawing.Size(21, 17)
        Me.cmdNetSel2Com3.TabIndex = 6
        Me.cmdNetSel2Com3.Tag = "26202"
        Me.cmdNetSel2Com3.Text = "D2"
        Me.cmdNetSel2Com3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdNetSel1Com3
        '
        Me.cmdNetSel1Com3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNetSel1Com3.BackColor = System.Drawing.Color.Magenta
        Me.cmdNetSel1Com3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cmdNetSel1Com3.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNetSel1Com3.Location = New System.Drawing.Point(78, 6)
        Me.cmdNetSel1Com3.Margin = New System.Windows.Forms.Padding(3, 0, 3, 2)
        Me.cmdNetSel1Com3.MinimumSize = New System.Drawing.Size(21, 17)
        Me.cmdNetSel1Com3.Name = "cmdNetSel1Com3"
        Me.cmdNetSel1Com3.Size = New System.Drawing.Size(21, 17)
        Me.cmdNetSel1Com3.TabIndex = 5
        Me.cmdNetSel1Com3.Tag = "26201"
        Me.cmdNetSel1Com3.Text = "D1"
        Me.cmdNetSel1Com3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdNetSel4Com3
        '
        Me.cmdNetSel4Com3.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdNetSel4Com3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cmdNetSel4Com3.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNetSel4Com3.Location = New System.Drawing.Point(102, 27)
        Me.cmdNetSel4Com3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.cmdNetSel4Com3.MinimumSize = New System.Drawing.Size(21, 17)
        Me.cmdNetSel4Com3.Name = "cmdNetSel4Com3"
        Me.cmdNetSel4Com3.Size = New System.Drawing.Size(21, 17)
        Me.cmdNetSel4Com3.TabIndex = 7
        Me.cmdNetSel4Com3.Tag = "26207"
        Me.cmdNetSel4Com3.Text = "O2"
        Me.cmdNetSel4Com3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdNetSel3Com3
        '
        Me.cmdNetSel3Com3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNetSel3Com3.BackColor = System.Drawing.Color.LightGreen
        Me.cmdNetSel3Com3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cmdNetSel3Com3.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNetSel3Com3.Location = New System.Drawing.Point(78, 27)
        Me.cmdNetSel3Com3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.cmdNetSel3Com3.MinimumSize = New System.Drawing.Size(21, 17)
        Me.cmdNetSel3Com3.Name = "cmdNetSel3Com3"
        Me.cmdNetSel3Com3.Size = New System.Drawing.Size(21, 17)
        Me.cmdNetSel3Com3.TabIndex = 8
        Me.cmdNetSel3Com3.Tag = "26203"
        Me.cmdNetSel3Com3.Text = "E+"
        Me.cmdNetSel3Com3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pic3
        '
        Me.Pic3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pic3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic3.Location = New System.Drawing.Point(133, 3)
        Me.Pic3.Name = "Pic3"
        Me.Pic3.Size = New System.Drawing.Size(114, 37)
        Me.Pic3.TabIndex = 0
        Me.Pic3.TabStop = False
        Me.Pic3.Tag = "3"
        '
        'lblCellInfo3
        '
        Me.lblCellInfo3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCellInfo3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCellInfo3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCellInfo3.Location = New System.Drawing.Point(601, 0)
        Me.lblCellInfo3.Name = "lblCellInfo3"
        Me.lblCellInfo3.Size = New System.Drawing.Size(197, 43)
        Me.lblCellInfo3.TabIndex = 8
        Me.lblCellInfo3.Tag = "3"
        Me.lblCellInfo3.Text = "CellInfo"
        '
        'tlpCID3
        '
        Me.tlpCID3.ColumnCount = 5
        Me.tlpCID3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID3.Controls.Add(Me.lblCID1_3, 0, 0)
        Me.tlpCID3.Controls.Add(Me.lblCID2_3, 1, 0)
        Me.tlpCID3.Controls.Add(Me.lblCID5_3, 4, 0)
        Me.tlpCID3.Controls.Add(Me.lblCID4_3, 3, 0)
        Me.tlpCID3.Controls.Add(Me.lblCID3_3, 2, 0)
        Me.tlpCID3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpCID3.Location = New System.Drawing.Point(253, 0)
        Me.tlpCID3.Margin = New System.Windows.Forms.Padding(3, 0, 3, 2)
        Me.tlpCID3.Name = "tlpCID3"
        Me.tlpCID3.RowCount = 1
        Me.tlpCID3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCID3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.tlpCID3.Size = New System.Drawing.Size(195, 41)
        Me.tlpCID3.TabIndex = 7
        '
        'lblCID1_3
        '
        Me.lblCID1_3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCID1_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID1_3.Location = New System.Drawing.Point(0, 0)
        Me.lblCID1_3.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID1_3.Name = "lblCID1_3"
        Me.lblCID1_3.Size = New System.Drawing.Size(39, 41)
        Me.lblCID1_3.TabIndex = 6
        Me.lblCID1_3.Text = "1"
        Me.lblCID1_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCID2_3
        '
        Me.lblCID2_3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCID2_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID2_3.Location = New System.Drawing.Point(39, 0)
        Me.lblCID2_3.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID2_3.Name = "lblCID2_3"
        Me.lblCID2_3.Size = New System.Drawing.Size(39, 41)
        Me.lblCID2_3.TabIndex = 7
        Me.lblCID2_3.Text = "2"
        Me.lblCID2_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCID5_3
        '
        Me.lblCID5_3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCID5_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID5_3.Location = New System.Drawing.Point(156, 0)
        Me.lblCID5_3.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID5_3.Name = "lblCID5_3"
        Me.lblCID5_3.Size = New System.Drawing.Size(39, 41)
        Me.lblCID5_3.TabIndex = 10
        Me.lblCID5_3.Text = "5"
        Me.lblCID5_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCID4_3
        '
        Me.lblCID4_3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCID4_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID4_3.Location = New System.Drawing.Point(117, 0)
        Me.lblCID4_3.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID4_3.Name = "lblCID4_3"
        Me.lblCID4_3.Size = New System.Drawing.Size(39, 41)
        Me.lblCID4_3.TabIndex = 8
        Me.lblCID4_3.Text = "4"
        Me.lblCID4_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCID3_3
        '
        Me.lblCID3_3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCID3_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID3_3.Location = New System.Drawing.Point(78, 0)
        Me.lblCID3_3.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID3_3.Name = "lblCID3_3"
        Me.lblCID3_3.Size = New System.Drawing.Size(39, 41)
        Me.lblCID3_3.TabIndex = 9
        Me.lblCID3_3.Text = "3"
        Me.lblCID3_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlpLAC3
        '
        Me.tlpLAC3.ColumnCount = 1
        Me.tlpLAC3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpLAC3.Controls.Add(Me.lblOper3, 0, 1)
        Me.tlpLAC3.Controls.Add(Me.lblLAC3, 0, 0)
        Me.tlpLAC3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpLAC3.Location = New System.Drawing.Point(454, 3)
        Me.tlpLAC3.Name = "tlpLAC3"
        Me.tlpLAC3.RowCount = 2
        Me.tlpLAC3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        Me.tlpLAC3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.tlpLAC3.Size = New System.Drawing.Size(141, 37)
        Me.tlpLAC3.TabIndex = 9
        '
        'lblOper3
        '
        Me.lblOper3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOper3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOper3.Location = New System.Drawing.Point(3, 24)
        Me.lblOper3.Name = "lblOper3"
        Me.lblOper3.Size = New System.Drawing.Size(135, 13)
        Me.lblOper3.TabIndex = 8
        Me.lblOper3.Tag = "3"
        Me.lblOper3.Text = "00000"
        Me.lblOper3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLAC3
        '
        Me.lblLAC3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLAC3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLAC3.Location = New System.Drawing.Point(3, 0)
        Me.lblLAC3.Name = "lblLAC3"
        Me.lblLAC3.Size = New System.Drawing.Size(135, 24)
        Me.lblLAC3.TabIndex = 7
        Me.lblLAC3.Tag = "3"
        Me.lblLAC3.Text = "00000"
        Me.lblLAC3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'box4
        '
        Me.box4.Controls.Add(Me.TableLayoutPanel5)
        Me.box4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.box4.Location = New System.Drawing.Point(3, 258)
        Me.box4.Name = "box4"
        Me.box4.Size = New System.Drawing.Size(807, 62)
        Me.box4.TabIndex = 5
        Me.box4.TabStop = False
        Me.box4.Tag = "4"
        Me.box4.Text = "Phone 4"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 5
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel16, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Pic4, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lblCellInfo4, 4, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.tlpCID4, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.tlpLAC4, 3, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(801, 43)
        Me.TableLayoutPanel5.TabIndex = 2
        '
        'TableLayoutPanel16
        '
        Me.TableLayoutPanel16.ColumnCount = 3
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel16.Controls.Add(Me.btnConnectCom4, 0, 1)
        Me.TableLayoutPanel16.Controls.Add(Me.cmbCom4, 0, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.cmdNetSel2Com4, 2, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.cmdNetSel1Com4, 1, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.cmdNetSel4Com4, 2, 1)
        Me.TableLayoutPanel16.Controls.Add(Me.cmdNetSel3Com4, 1, 1)
        Me.TableLayoutPanel16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel16.Location = New System.Drawing.Point(3, 0)
        Me.TableLayoutPanel16.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        Me.TableLayoutPanel16.RowCount = 2
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel16.Size = New System.Drawing.Size(124, 43)
        Me.TableLayoutPanel16.TabIndex = 11
        '
        'btnConnectCom4
        '
        Me.btnConnectCom4.AccessibleDescription = ""
        Me.btnConnectCom4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnConnectCom4.Location = New System.Drawing.Point(3, 28)
        Me.btnConnectCom4.MaximumSize = New System.Drawing.Size(0, 100)
        Me.btnConnectCom4.MinimumSize = New System.Drawing.Size(0, 18)
        Me.btnConnectCom4.Name = "btnConnectCom4"
        Me.btnConnectCom4.Size = New System.Drawing.Size(69, 18)
        Me.btnConnectCom4.TabIndex = 4
        Me.btnConnectCom4.Tag = ""
        Me.btnConnectCom4.Text = "Connect"
        Me.btnConnectCom4.UseVisualStyleBackColor = True
        '
        'cmbCom4
        '
        Me.cmbCom4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCom4.FormattingEnabled = True
        Me.cmbCom4.Location = New System.Drawing.Point(3, 3)
        Me.cmbCom4.Name = "cmbCom4"
        Me.cmbCom4.Size = New System.Drawing.Size(69, 21)
        Me.cmbCom4.TabIndex = 3
        '
        'cmdNetSel2Com4
        '
        Me.cmdNetSel2Com4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdNetSel2Com4.BackColor = System.Drawing.Color.OrangeRed
        Me.cmdNetSel2Com4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cmdNetSel2Com4.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNetSel2Com4.Location = New System.Drawing.Point(102, 6)
        Me.cmdNetSel2Com4.Margin = New System.Windows.Forms.Padding(3, 0, 3, 2)
        Me.cmdNetSel2Com4.MinimumSize = New System.Drawing.Size(21, 17)
        Me.cmdNetSel2Com4.Name = "cmdNetSel2Com4"
        Me.cmdNetSel2Com4.Size = New System.Drawing.Size(21, 17)
        Me.cmdNetSel2Com4.TabIndex = 6
        Me.cmdNetSel2Com4.Tag = "26202"
        Me.cmdNetSel2Com4.Text = "D2"
        Me.cmdNetSel2Com4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdNetSel1Com4
        '
        Me.cmdNetSel1Com4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNetSel1Com4.BackColor = System.Drawing.Color.Magenta
        Me.cmdNetSel1Com4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cmdNetSel1Com4.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNetSel1Com4.Location = New System.Drawing.Point(78, 6)
        Me.cmdNetSel1Com4.Margin = New System.Windows.Forms.Padding(3, 0, 3, 2)
        Me.cmdNetSel1Com4.MinimumSize = New System.Drawing.Size(21, 17)
        Me.cmdNetSel1Com4.Name = "cmdNetSel1Com4"
        Me.cmdNetSel1Com4.Size = New System.Drawing.Size(21, 17)
        Me.cmdNetSel1Com4.TabIndex = 5
        Me.cmdNetSel1Com4.Tag = "26201"
        Me.cmdNetSel1Com4.Text = "D1"
        Me.cmdNetSel1Com4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdNetSel4Com4
        '
        Me.cmdNetSel4Com4.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdNetSel4Com4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cmdNetSel4Com4.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNetSel4Com4.Location = New System.Drawing.Point(102, 27)
        Me.cmdNetSel4Com4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.cmdNetSel4Com4.MinimumSize = New System.Drawing.Size(21, 17)
        Me.cmdNetSel4Com4.Name = "cmdNetSel4Com4"
        Me.cmdNetSel4Com4.Size = New System.Drawing.Size(21, 17)
        Me.cmdNetSel4Com4.TabIndex = 7
        Me.cmdNetSel4Com4.Tag = "26207"
        Me.cmdNetSel4Com4.Text = "O2"
        Me.cmdNetSel4Com4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdNetSel3Com4
        '
        Me.cmdNetSel3Com4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNetSel3Com4.BackColor = System.Drawing.Color.LightGreen
        Me.cmdNetSel3Com4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cmdNetSel3Com4.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNetSel3Com4.Location = New System.Drawing.Point(78, 27)
        Me.cmdNetSel3Com4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.cmdNetSel3Com4.MinimumSize = New System.Drawing.Size(21, 17)
        Me.cmdNetSel3Com4.Name = "cmdNetSel3Com4"
        Me.cmdNetSel3Com4.Size = New System.Drawing.Size(21, 17)
        Me.cmdNetSel3Com4.TabIndex = 8
        Me.cmdNetSel3Com4.Tag = "26203"
        Me.cmdNetSel3Com4.Text = "E+"
        Me.cmdNetSel3Com4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pic4
        '
        Me.Pic4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pic4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic4.Location = New System.Drawing.Point(133, 3)
        Me.Pic4.Name = "Pic4"
        Me.Pic4.Size = New System.Drawing.Size(114, 37)
        Me.Pic4.TabIndex = 0
        Me.Pic4.TabStop = False
        Me.Pic4.Tag = "4"
        '
        'lblCellInfo4
        '
        Me.lblCellInfo4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCellInfo4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCellInfo4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCellInfo4.Location = New System.Drawing.Point(601, 0)
        Me.lblCellInfo4.Name = "lblCellInfo4"
        Me.lblCellInfo4.Size = New System.Drawing.Size(197, 43)
        Me.lblCellInfo4.TabIndex = 8
        Me.lblCellInfo4.Tag = "4"
        Me.lblCellInfo4.Text = "CellInfo"
        '
        'tlpCID4
        '
        Me.tlpCID4.ColumnCount = 5
        Me.tlpCID4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpCID4.Controls.Add(Me.lblCID1_4, 0, 0)
        Me.tlpCID4.Controls.Add(Me.lblCID2_4, 1, 0)
        Me.tlpCID4.Controls.Add(Me.lblCID5_4, 4, 0)
        Me.tlpCID4.Controls.Add(Me.lblCID4_4, 3, 0)
        Me.tlpCID4.Controls.Add(Me.lblCID3_4, 2, 0)
        Me.tlpCID4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpCID4.Location = New System.Drawing.Point(253, 0)
        Me.tlpCID4.Margin = New System.Windows.Forms.Padding(3, 0, 3, 2)
        Me.tlpCID4.Name = "tlpCID4"
        Me.tlpCID4.RowCount = 1
        Me.tlpCID4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCID4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.tlpCID4.Size = New System.Drawing.Size(195, 41)
        Me.tlpCID4.TabIndex = 7
        '
        'lblCID1_4
        '
        Me.lblCID1_4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCID1_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID1_4.Location = New System.Drawing.Point(0, 0)
        Me.lblCID1_4.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID1_4.Name = "lblCID1_4"
        Me.lblCID1_4.Size = New System.Drawing.Size(39, 41)
        Me.lblCID1_4.TabIndex = 6
        Me.lblCID1_4.Text = "1"
        Me.lblCID1_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCID2_4
        '
        Me.lblCID2_4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCID2_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID2_4.Location = New System.Drawing.Point(39, 0)
        Me.lblCID2_4.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID2_4.Name = "lblCID2_4"
        Me.lblCID2_4.Size = New System.Drawing.Size(39, 41)
        Me.lblCID2_4.TabIndex = 7
        Me.lblCID2_4.Text = "2"
        Me.lblCID2_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCID5_4
        '
        Me.lblCID5_4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCID5_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID5_4.Location = New System.Drawing.Point(156, 0)
        Me.lblCID5_4.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID5_4.Name = "lblCID5_4"
        Me.lblCID5_4.Size = New System.Drawing.Size(39, 41)
        Me.lblCID5_4.TabIndex = 10
        Me.lblCID5_4.Text = "5"
        Me.lblCID5_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCID4_4
        '
        Me.lblCID4_4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCID4_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID4_4.Location = New System.Drawing.Point(117, 0)
        Me.lblCID4_4.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID4_4.Name = "lblCID4_4"
        Me.lblCID4_4.Size = New System.Drawing.Size(39, 41)
        Me.lblCID4_4.TabIndex = 8
        Me.lblCID4_4.Text = "4"
        Me.lblCID4_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCID3_4
        '
        Me.lblCID3_4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCID3_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCID3_4.Location = New System.Drawing.Point(78, 0)
        Me.lblCID3_4.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCID3_4.Name = "lblCID3_4"
        Me.lblCID3_4.Size = New System.Drawing.Size(39, 41)
        Me.lblCID3_4.TabIndex = 9
        Me.lblCID3_4.Text = "3"
        Me.lblCID3_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlpLAC4
        '
        Me.tlpLAC4.ColumnCount = 1
        Me.tlpLAC4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpLAC4.Controls.Add(Me.lblOper4, 0, 1)
        Me.tlpLAC4.Controls.Add(Me.lblLAC4, 0, 0)
        Me.tlpLAC4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpLAC4.Location = New System.Drawing.Point(454, 3)
        Me.tlpLAC4.Name = "tlpLAC4"
        Me.tlpLAC4.RowCount = 2
        Me.tlpLAC4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        Me.tlpLAC4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.tlpLAC4.Size = New System.Drawing.Size(141, 37)
        Me.tlpLAC4.TabIndex = 9
        '
        'lblOper4
        '
        Me.lblOper4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOper4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOper4.Location = New System.Drawing.Point(3, 24)
        Me.lblOper4.Name = "lblOper4"
        Me.lblOper4.Size = New System.Drawing.Size(135, 13)
        Me.lblOper4.TabIndex = 8
        Me.lblOper4.Tag = "4"
        Me.lblOper4.Text = "00000"
        Me.lblOper4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLAC4
        '
        Me.lblLAC4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLAC4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLAC4.Location = New System.Drawing.Point(3, 0)
        Me.lblLAC4.Name = "lblLAC4"
        Me.lblLAC4.Size = New System.Drawing.Size(135, 24)
        Me.lblLAC4.TabIndex = 7
        Me.lblLAC4.Tag = "4"
        Me.lblLAC4.Text = "00000"
        Me.lblLAC4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'box5
        '
        Me.box5.Controls.Add(Me.TableLayoutPanel9)
        Me.box5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.box5.Location = New System.Drawing.Point(3, 326)
        Me.box5.Name = "box5"
        Me.box5.Size = New System.Drawing.Size(807, 62)
        Me.box5.TabIndex = 6
        Me.box5.TabStop = False
        Me.box5.Tag = "5"
        Me.box5.Text = "Phone 5"
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 5
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.TableLayoutPanel17, 0, 0)
    End Sub
End Class
