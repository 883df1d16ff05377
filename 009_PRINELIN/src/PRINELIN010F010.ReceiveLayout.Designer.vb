Partial Class PRINELIN010F010
    Inherits PRINELIN000F010

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'c23420PRINELIN010F010
        '
        Me.c23420PRINELIN010F010.Name = COL_RECV_MNGITEMCHK1
        Me.c23420PRINELIN010F010.ReadOnly = True
        Me.c23420PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c23420PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c23420PRINELIN010F010.ToolTipText = MNG_CHK1_TEXT
        Me.c23420PRINELIN010F010.TrueValue = "-1"
        '初期非表示
        Me.c23420PRINELIN010F010.Visible = False
        Me.c23420PRINELIN010F010.Width = 25
        '
        'c24420PRINELIN010F010
        '
        Me.c24420PRINELIN010F010.DataPropertyName = "MNGITEMCHK2"
        Me.c24420PRINELIN010F010.FalseValue = "0"
        Me.c24420PRINELIN010F010.HeaderText = "②"
        Me.c24420PRINELIN010F010.Name = COL_RECV_MNGITEMCHK2
        Me.c24420PRINELIN010F010.ReadOnly = True
        Me.c24420PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c24420PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c24420PRINELIN010F010.ToolTipText = MNG_CHK2_TEXT
        Me.c24420PRINELIN010F010.TrueValue = "-1"
        '初期非表示
        Me.c24420PRINELIN010F010.Visible = False
        Me.c24420PRINELIN010F010.Width = 25
        '
        'c25420PRINELIN010F010
        '
        Me.c25420PRINELIN010F010.DataPropertyName = "MNGITEMCHK3"
        Me.c25420PRINELIN010F010.FalseValue = "0"
        Me.c25420PRINELIN010F010.HeaderText = "③"
        Me.c25420PRINELIN010F010.Name = COL_RECV_MNGITEMCHK3
        Me.c25420PRINELIN010F010.ReadOnly = True
        Me.c25420PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c25420PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c25420PRINELIN010F010.ToolTipText = MNG_CHK3_TEXT
        Me.c25420PRINELIN010F010.TrueValue = "-1"
        '初期非表示
        Me.c25420PRINELIN010F010.Visible = False
        Me.c25420PRINELIN010F010.Width = 25
        '
        'c26420PRINELIN010F010
        '
        Me.c26420PRINELIN010F010.DataPropertyName = "MNGITEMCHK4"
        Me.c26420PRINELIN010F010.FalseValue = "0"
        Me.c26420PRINELIN010F010.HeaderText = "④"
        Me.c26420PRINELIN010F010.Name = COL_RECV_MNGITEMCHK4
        Me.c26420PRINELIN010F010.ReadOnly = True
        Me.c26420PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c26420PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c26420PRINELIN010F010.ToolTipText = MNG_CHK4_TEXT
        Me.c26420PRINELIN010F010.TrueValue = "-1"
        '初期非表示
        Me.c26420PRINELIN010F010.Visible = False
        Me.c26420PRINELIN010F010.Width = 25
        '
        'c13420PRINELIN010F010
        '
        Me.c13420PRINELIN010F010.DataPropertyName = "VOLUMEKEY_NM"
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle46.BackColor = System.Drawing.SystemColors.Control
        Me.c13420PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle46
        Me.c13420PRINELIN010F010.HeaderText = BUTTON_BUNSATSU
        Me.c13420PRINELIN010F010.Name = "c13420PRINELIN010F010"
        Me.c13420PRINELIN010F010.ReadOnly = True
        Me.c13420PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c13420PRINELIN010F010.ToolTipText = BUTTON_BUNSATSU
        Me.c13420PRINELIN010F010.Width = 45
        '
        'c27420PRINELIN010F010
        '
        Me.c27420PRINELIN010F010.DataPropertyName = "REMARKS"
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle47.BackColor = System.Drawing.SystemColors.Control
        Me.c27420PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle47
        Me.c27420PRINELIN010F010.HeaderText = MNG_TEXT3_TEXT
        Me.c27420PRINELIN010F010.Name = COL_RECV_REMARKS
        Me.c27420PRINELIN010F010.ReadOnly = True
        Me.c27420PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c27420PRINELIN010F010.ToolTipText = "管理物テキスト３"
        Me.c27420PRINELIN010F010.Visible = False
        Me.c27420PRINELIN010F010.Width = 300
        '
        'c14420PRINELIN010F010
        '
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle48.BackColor = System.Drawing.SystemColors.Control
        Me.c14420PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle48
        Me.c14420PRINELIN010F010.HeaderText = ""
        Me.c14420PRINELIN010F010.ImageIdx = XCM.clsBmp.Enum_BmpType.TrushCan
        Me.c14420PRINELIN010F010.Name = COL_RECV_TRUSHCAN
        Me.c14420PRINELIN010F010.ReadOnly = True
        Me.c14420PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c14420PRINELIN010F010.Width = 21
        '
        'c15420PRINELIN010F010
        '
        Me.c15420PRINELIN010F010.DataPropertyName = "MNGITEM_CD"
        Me.c15420PRINELIN010F010.HeaderText = ""
        Me.c15420PRINELIN010F010.Name = COL_RECV_MNGITEM_CD
        Me.c15420PRINELIN010F010.ReadOnly = True
        Me.c15420PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c15420PRINELIN010F010.Visible = False
        '
        'c16420PRINELIN010F010
        '
        Me.c16420PRINELIN010F010.DataPropertyName = "UPDATED"
        Me.c16420PRINELIN010F010.HeaderText = ""
        Me.c16420PRINELIN010F010.Name = COL_RECV_UPDATED
        Me.c16420PRINELIN010F010.ReadOnly = True
        Me.c16420PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c16420PRINELIN010F010.Visible = False
        '
        'c17420PRINELIN010F010
        '
        Me.c17420PRINELIN010F010.DataPropertyName = "SERIAL_NO"
        Me.c17420PRINELIN010F010.HeaderText = ""
        Me.c17420PRINELIN010F010.Name = COL_RECV_SERIAL_NO
        Me.c17420PRINELIN010F010.ReadOnly = True
        Me.c17420PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c17420PRINELIN010F010.Visible = False
        '
        'c18420PRINELIN010F010
        '
        Me.c18420PRINELIN010F010.DataPropertyName = "MNGSTATUS_CD"
        Me.c18420PRINELIN010F010.HeaderText = ""
        Me.c18420PRINELIN010F010.Name = COL_RECV_MNGSTATUS_CD
        Me.c18420PRINELIN010F010.ReadOnly = True
        Me.c18420PRINELIN010F010.Visible = False
        '
        'c28420PRINELIN010F010
        '
        Me.c28420PRINELIN010F010.DataPropertyName = "FIRSTRECEIVING_DT"
        Me.c28420PRINELIN010F010.HeaderText = "初回受領日"
        Me.c28420PRINELIN010F010.Name = COL_RECV_RCVFIRST_DATE
        Me.c28420PRINELIN010F010.ReadOnly = True
        Me.c28420PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c28420PRINELIN010F010.ToolTipText = "初回受領日"
        '
        'c29420PRINELIN010F010
        '
        Me.c29420PRINELIN010F010.DataPropertyName = "LASTRECEIVING_DT"
        Me.c29420PRINELIN010F010.HeaderText = "最終受領日"
        Me.c29420PRINELIN010F010.Name = COL_RECV_RCVLAST_DATE
        Me.c29420PRINELIN010F010.ReadOnly = True
        Me.c29420PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c29420PRINELIN010F010.ToolTipText = "最終受領日"
        '
        'c30420PRINELIN010F010
        '
        Me.c30420PRINELIN010F010.DataPropertyName = "RSF_STAFF_NM"
        Me.c30420PRINELIN010F010.HeaderText = "受領者"
        Me.c30420PRINELIN010F010.Name = COL_RECV_RCVSTAFF_NM
        Me.c30420PRINELIN010F010.ReadOnly = True
        Me.c30420PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c30420PRINELIN010F010.ToolTipText = "受領者"
        '
        'grp460PRINELIN010F010
        '
        Me.grp460PRINELIN010F010.Controls.Add(Me.btn463PRINELIN010F010)
        Me.grp460PRINELIN010F010.Controls.Add(Me.lbl465PRINELIN010F010)
        Me.grp460PRINELIN010F010.Controls.Add(Me.cmb464PRINELIN010F010)
        Me.grp460PRINELIN010F010.Controls.Add(Me.dte462PRINELIN010F010)
        Me.grp460PRINELIN010F010.Controls.Add(Me.lbl461PRINELIN010F010)
        Me.grp460PRINELIN010F010.Location = New System.Drawing.Point(3, 425)
        Me.grp460PRINELIN010F010.Name = "grp460PRINELIN010F010"
        Me.grp460PRINELIN010F010.Size = New System.Drawing.Size(345, 72)
        Me.grp460PRINELIN010F010.TabIndex = 32
        Me.grp460PRINELIN010F010.TabStop = False
        '
        'btn463PRINELIN010F010
        '
        Me.btn463PRINELIN010F010.ForeColor = System.Drawing.Color.Blue
        Me.btn463PRINELIN010F010.Location = New System.Drawing.Point(8, 43)
        Me.btn463PRINELIN010F010.Name = "btn463PRINELIN010F010"
        Me.btn463PRINELIN010F010.Size = New System.Drawing.Size(85, 23)
        Me.btn463PRINELIN010F010.TabIndex = 33
        Me.btn463PRINELIN010F010.TabStop = False
        Me.btn463PRINELIN010F010.Text = "受領者"
        Me.btn463PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'lbl465PRINELIN010F010
        '
        Me.lbl465PRINELIN010F010.AutoEllipsis = True
        Me.lbl465PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl465PRINELIN010F010.Location = New System.Drawing.Point(193, 42)
        Me.lbl465PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl465PRINELIN010F010.Name = "lbl465PRINELIN010F010"
        Me.lbl465PRINELIN010F010.Size = New System.Drawing.Size(130, 23)
        Me.lbl465PRINELIN010F010.TabIndex = 35
        Me.lbl465PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb464PRINELIN010F010
        '
        Me.cmb464PRINELIN010F010.ColWidths = New String() {"8", "40"}
        Me.cmb464PRINELIN010F010.DisplayMember = "STAFF_CD"
        Me.cmb464PRINELIN010F010.DisplayMemberEx = "STAFF_NM"
        Me.cmb464PRINELIN010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb464PRINELIN010F010.DropDownWidth = 255
        Me.cmb464PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb464PRINELIN010F010.LinkControl = "lbl465PRINELIN010F010"
        Me.cmb464PRINELIN010F010.Location = New System.Drawing.Point(100, 43)
        Me.cmb464PRINELIN010F010.MaxLength = 8
        Me.cmb464PRINELIN010F010.Name = "cmb464PRINELIN010F010"
        Me.cmb464PRINELIN010F010.Size = New System.Drawing.Size(90, 23)
        Me.cmb464PRINELIN010F010.StaffCombo = True
        Me.cmb464PRINELIN010F010.TabIndex = 34
        Me.cmb464PRINELIN010F010.ValueMember = "STAFF_CD"
        '
        'dte462PRINELIN010F010
        '
        Me.dte462PRINELIN010F010.DateValue = New Date(CType(0, Long))
        Me.dte462PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte462PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte462PRINELIN010F010.Location = New System.Drawing.Point(100, 13)
        Me.dte462PRINELIN010F010.Name = "dte462PRINELIN010F010"
        Me.dte462PRINELIN010F010.Size = New System.Drawing.Size(113, 24)
        Me.dte462PRINELIN010F010.TabIndex = 30
        '
        'lbl461PRINELIN010F010
        '
        Me.lbl461PRINELIN010F010.AutoSize = True
        Me.lbl461PRINELIN010F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl461PRINELIN010F010.Location = New System.Drawing.Point(7, 18)
        Me.lbl461PRINELIN010F010.Name = "lbl461PRINELIN010F010"
        Me.lbl461PRINELIN010F010.Size = New System.Drawing.Size(55, 15)
        Me.lbl461PRINELIN010F010.TabIndex = 29
        Me.lbl461PRINELIN010F010.Text = "受領日"
        '
        'btn493PRINELIN010F010
        '
        Me.btn493PRINELIN010F010.Location = New System.Drawing.Point(1051, 536)
        Me.btn493PRINELIN010F010.Name = "btn493PRINELIN010F010"
        Me.btn493PRINELIN010F010.Size = New System.Drawing.Size(85, 40)
        Me.btn493PRINELIN010F010.TabIndex = 43
        Me.btn493PRINELIN010F010.TabStop = False
        Me.btn493PRINELIN010F010.Text = "貸出へ"
        Me.btn493PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'rdo490PRINELIN010F010
        '
        Me.rdo490PRINELIN010F010.ForeColor = System.Drawing.Color.Blue
        Me.rdo490PRINELIN010F010.Location = New System.Drawing.Point(680, 30)
        Me.rdo490PRINELIN010F010.Name = "rdo490PRINELIN010F010"
        Me.rdo490PRINELIN010F010.Size = New System.Drawing.Size(236, 19)
        Me.rdo490PRINELIN010F010.TabIndex = 35
        Me.rdo490PRINELIN010F010.Text = "２回目以降の受領処理も行う"
        Me.rdo490PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'rdo489PRINELIN010F010
        '
        Me.rdo489PRINELIN010F010.Checked = True
        Me.rdo489PRINELIN010F010.ForeColor = System.Drawing.Color.Blue
        Me.rdo489PRINELIN010F010.Location = New System.Drawing.Point(680, 11)
        Me.rdo489PRINELIN010F010.Name = "rdo489PRINELIN010F010"
        Me.rdo489PRINELIN010F010.Size = New System.Drawing.Size(205, 19)
        Me.rdo489PRINELIN010F010.TabIndex = 34
        Me.rdo489PRINELIN010F010.TabStop = True
        Me.rdo489PRINELIN010F010.Text = "初回の受領処理のみ行う"
        Me.rdo489PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'chk491PRINELIN010F010
        '
        Me.chk491PRINELIN010F010.Location = New System.Drawing.Point(928, 12)
        Me.chk491PRINELIN010F010.Name = "chk491PRINELIN010F010"
        Me.chk491PRINELIN010F010.Size = New System.Drawing.Size(207, 19)
        Me.chk491PRINELIN010F010.TabIndex = 33
        Me.chk491PRINELIN010F010.Text = "受領できるもののみ表示"
        Me.chk491PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'grp473PRINELIN010F010
        '
        Me.grp473PRINELIN010F010.Controls.Add(Me.rdo475PRINELIN010F010)
        Me.grp473PRINELIN010F010.Controls.Add(Me.rdo474PRINELIN010F010)
        Me.grp473PRINELIN010F010.Location = New System.Drawing.Point(357, 513)
        Me.grp473PRINELIN010F010.Name = "grp473PRINELIN010F010"
        Me.grp473PRINELIN010F010.Size = New System.Drawing.Size(83, 60)
        Me.grp473PRINELIN010F010.TabIndex = 25
        Me.grp473PRINELIN010F010.TabStop = False
        '
        'rdo475PRINELIN010F010
        '
        Me.rdo475PRINELIN010F010.Location = New System.Drawing.Point(6, 37)
        Me.rdo475PRINELIN010F010.Name = "rdo475PRINELIN010F010"
        Me.rdo475PRINELIN010F010.Size = New System.Drawing.Size(57, 19)
        Me.rdo475PRINELIN010F010.TabIndex = 1
        Me.rdo475PRINELIN010F010.Text = "する"
        Me.rdo475PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'rdo474PRINELIN010F010
        '
        Me.rdo474PRINELIN010F010.Checked = True
        Me.rdo474PRINELIN010F010.Location = New System.Drawing.Point(6, 13)
        Me.rdo474PRINELIN010F010.Name = "rdo474PRINELIN010F010"
        Me.rdo474PRINELIN010F010.Size = New System.Drawing.Size(74, 19)
        Me.rdo474PRINELIN010F010.TabIndex = 0
        Me.rdo474PRINELIN010F010.TabStop = True
        Me.rdo474PRINELIN010F010.Text = "しない"
        Me.rdo474PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'lbl484PRINELIN010F010
        '
        Me.lbl484PRINELIN010F010.AutoSize = True
        Me.lbl484PRINELIN010F010.Location = New System.Drawing.Point(989, 507)
        Me.lbl484PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl484PRINELIN010F010.Name = "lbl484PRINELIN010F010"
        Me.lbl484PRINELIN010F010.Size = New System.Drawing.Size(39, 15)
        Me.lbl484PRINELIN010F010.TabIndex = 31
        Me.lbl484PRINELIN010F010.Text = STAFF_TEXT_TITLE
        '
        'pnl478PRINELIN010F010
        '
        Me.pnl478PRINELIN010F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl478PRINELIN010F010.Controls.Add(Me.btn482PRINELIN010F010)
        Me.pnl478PRINELIN010F010.Controls.Add(Me.rdo480PRINELIN010F010)
        Me.pnl478PRINELIN010F010.Controls.Add(Me.btn483PRINELIN010F010)
        Me.pnl478PRINELIN010F010.Controls.Add(Me.rdo481PRINELIN010F010)
        Me.pnl478PRINELIN010F010.Location = New System.Drawing.Point(792, 524)
        Me.pnl478PRINELIN010F010.Name = "pnl478PRINELIN010F010"
        Me.pnl478PRINELIN010F010.Size = New System.Drawing.Size(176, 52)
        Me.pnl478PRINELIN010F010.TabIndex = 30
        '
        'btn482PRINELIN010F010
        '
        Me.btn482PRINELIN010F010.Location = New System.Drawing.Point(101, 11)
        Me.btn482PRINELIN010F010.Name = "btn482PRINELIN010F010"
        Me.btn482PRINELIN010F010.Size = New System.Drawing.Size(24, 24)
        Me.btn482PRINELIN010F010.TabIndex = 3
        Me.btn482PRINELIN010F010.TabStop = False
        Me.btn482PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'rdo480PRINELIN010F010
        '
        Me.rdo480PRINELIN010F010.Checked = True
        Me.rdo480PRINELIN010F010.Location = New System.Drawing.Point(3, 3)
        Me.rdo480PRINELIN010F010.Name = "rdo480PRINELIN010F010"
        Me.rdo480PRINELIN010F010.Size = New System.Drawing.Size(DGV_HIGH, 19)
        Me.rdo480PRINELIN010F010.TabIndex = 0
        Me.rdo480PRINELIN010F010.TabStop = True
        Me.rdo480PRINELIN010F010.Text = "レポート"
        Me.rdo480PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn483PRINELIN010F010
        '
        Me.btn483PRINELIN010F010.Location = New System.Drawing.Point(134, 11)
        Me.btn483PRINELIN010F010.Name = "btn483PRINELIN010F010"
        Me.btn483PRINELIN010F010.Size = New System.Drawing.Size(24, 24)
        Me.btn483PRINELIN010F010.TabIndex = 4
        Me.btn483PRINELIN010F010.TabStop = False
        Me.btn483PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'rdo481PRINELIN010F010
        '
        Me.rdo481PRINELIN010F010.Location = New System.Drawing.Point(3, 27)
        Me.rdo481PRINELIN010F010.Name = "rdo481PRINELIN010F010"
        Me.rdo481PRINELIN010F010.Size = New System.Drawing.Size(65, 19)
        Me.rdo481PRINELIN010F010.TabIndex = 1
        Me.rdo481PRINELIN010F010.Text = "Excel"
        Me.rdo481PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'grp485PRINELIN010F010
        '
        Me.grp485PRINELIN010F010.Controls.Add(Me.rdo487PRINELIN010F010)
        Me.grp485PRINELIN010F010.Controls.Add(Me.rdo486PRINELIN010F010)
        Me.grp485PRINELIN010F010.Location = New System.Drawing.Point(974, 516)
        Me.grp485PRINELIN010F010.Name = "grp485PRINELIN010F010"
        Me.grp485PRINELIN010F010.Size = New System.Drawing.Size(71, 60)
        Me.grp485PRINELIN010F010.TabIndex = 28
        Me.grp485PRINELIN010F010.TabStop = False
        '
        'rdo487PRINELIN010F010
        '
        Me.rdo487PRINELIN010F010.Location = New System.Drawing.Point(6, 37)
        Me.rdo487PRINELIN010F010.Name = "rdo487PRINELIN010F010"
        Me.rdo487PRINELIN010F010.Size = New System.Drawing.Size(57, 19)
        Me.rdo487PRINELIN010F010.TabIndex = 1
        Me.rdo487PRINELIN010F010.Text = "無し"
        Me.rdo487PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'rdo486PRINELIN010F010
        '
        Me.rdo486PRINELIN010F010.Checked = True
        Me.rdo486PRINELIN010F010.Location = New System.Drawing.Point(6, 13)
        Me.rdo486PRINELIN010F010.Name = "rdo486PRINELIN010F010"
        Me.rdo486PRINELIN010F010.Size = New System.Drawing.Size(57, 19)
        Me.rdo486PRINELIN010F010.TabIndex = 0
        Me.rdo486PRINELIN010F010.TabStop = True
        Me.rdo486PRINELIN010F010.Text = "有り"
        Me.rdo486PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'pnl477PRINELIN010F010
        '
        Me.pnl477PRINELIN010F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl477PRINELIN010F010.Controls.Add(Me.lbl478PRINELIN010F010)
        Me.pnl477PRINELIN010F010.Location = New System.Drawing.Point(792, 504)
        Me.pnl477PRINELIN010F010.Name = "pnl477PRINELIN010F010"
        Me.pnl477PRINELIN010F010.Size = New System.Drawing.Size(176, 20)
        Me.pnl477PRINELIN010F010.TabIndex = 29
        '
        'lbl478PRINELIN010F010
        '
        Me.lbl478PRINELIN010F010.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl478PRINELIN010F010.Location = New System.Drawing.Point(0, 0)
        Me.lbl478PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl478PRINELIN010F010.Name = "lbl478PRINELIN010F010"
        Me.lbl478PRINELIN010F010.Size = New System.Drawing.Size(172, 16)
        Me.lbl478PRINELIN010F010.TabIndex = 0
        Me.lbl478PRINELIN010F010.Text = "受領一覧"
        Me.lbl478PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn476PRINELIN010F010
        '
        Me.btn476PRINELIN010F010.Location = New System.Drawing.Point(445, 525)
        Me.btn476PRINELIN010F010.Name = "btn476PRINELIN010F010"
        Me.btn476PRINELIN010F010.Size = New System.Drawing.Size(85, 40)
        Me.btn476PRINELIN010F010.TabIndex = 26
        Me.btn476PRINELIN010F010.TabStop = False
        Me.btn476PRINELIN010F010.Text = "受領" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F7)"
        Me.btn476PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'grp421PRINELIN010F010
        '
        Me.grp421PRINELIN010F010.Controls.Add(Me.btn455PRINELIN010F010)
        Me.grp421PRINELIN010F010.Controls.Add(Me.btn441PRINELIN010F010)
        Me.grp421PRINELIN010F010.Controls.Add(Me.lbl457PRINELIN010F010)
        Me.grp421PRINELIN010F010.Controls.Add(Me.lbl443PRINELIN010F010)
        Me.grp421PRINELIN010F010.Controls.Add(Me.txt423PRINELIN010F010)
        Me.grp421PRINELIN010F010.Controls.Add(Me.lbl422PRINELIN010F010)
        Me.grp421PRINELIN010F010.Controls.Add(Me.cmb456PRINELIN010F010)
        Me.grp421PRINELIN010F010.Controls.Add(Me.cmb442PRINELIN010F010)
        Me.grp421PRINELIN010F010.Controls.Add(Me.dte427PRINELIN010F010)
        Me.grp421PRINELIN010F010.Controls.Add(Me.dte452PRINELIN010F010)
        Me.grp421PRINELIN010F010.Controls.Add(Me.dte425PRINELIN010F010)
        Me.grp421PRINELIN010F010.Controls.Add(Me.txt440PRINELIN010F010)
        Me.grp421PRINELIN010F010.Controls.Add(Me.txt438PRINELIN010F010)
        Me.grp421PRINELIN010F010.Controls.Add(Me.chk447PRINELIN010F010)
        Me.grp421PRINELIN010F010.Controls.Add(Me.chk446PRINELIN010F010)
        Me.grp421PRINELIN010F010.Controls.Add(Me.chk445PRINELIN010F010)
        Me.grp421PRINELIN010F010.Controls.Add(Me.chk444PRINELIN010F010)
        Me.grp421PRINELIN010F010.Controls.Add(Me.txt459PRINELIN010F010)
        Me.grp421PRINELIN010F010.Controls.Add(Me.lbl451PRINELIN010F010)
        Me.grp421PRINELIN010F010.Controls.Add(Me.lbl439PRINELIN010F010)
        Me.grp421PRINELIN010F010.Controls.Add(Me.lbl437PRINELIN010F010)
        Me.grp421PRINELIN010F010.Controls.Add(Me.lbl448PRINELIN010F010)
        Me.grp421PRINELIN010F010.Controls.Add(Me.lbl434PRINELIN010F010)
        Me.grp421PRINELIN010F010.Controls.Add(Me.lbl431PRINELIN010F010)
        Me.grp421PRINELIN010F010.Controls.Add(Me.lbl428PRINELIN010F010)
        Me.grp421PRINELIN010F010.Controls.Add(Me.lbl458PRINELIN010F010)
        Me.grp421PRINELIN010F010.Controls.Add(Me.lbl426PRINELIN010F010)
        Me.grp421PRINELIN010F010.Controls.Add(Me.lbl424PRINELIN010F010)
        Me.grp421PRINELIN010F010.Controls.Add(Me.cmb449PRINELIN010F010)
        Me.grp421PRINELIN010F010.Controls.Add(Me.cmb435PRINELIN010F010)
        Me.grp421PRINELIN010F010.Controls.Add(Me.cmb432PRINELIN010F010)
        Me.grp421PRINELIN010F010.Controls.Add(Me.cmb429PRINELIN010F010)
        Me.grp421PRINELIN010F010.Controls.Add(Me.lbl450PRINELIN010F010)
        Me.grp421PRINELIN010F010.Controls.Add(Me.lbl436PRINELIN010F010)
        Me.grp421PRINELIN010F010.Controls.Add(Me.lbl433PRINELIN010F010)
        Me.grp421PRINELIN010F010.Controls.Add(Me.lbl430PRINELIN010F010)
        Me.grp421PRINELIN010F010.Location = New System.Drawing.Point(3, 328)
        Me.grp421PRINELIN010F010.Name = "grp421PRINELIN010F010"
        Me.grp421PRINELIN010F010.Size = New System.Drawing.Size(1133, 171)
        Me.grp421PRINELIN010F010.TabIndex = 23
        Me.grp421PRINELIN010F010.TabStop = False
        '
        'btn455PRINELIN010F010
        '
        Me.btn455PRINELIN010F010.ForeColor = System.Drawing.Color.Blue
        Me.btn455PRINELIN010F010.Location = New System.Drawing.Point(799, 114)
        Me.btn455PRINELIN010F010.Name = "btn455PRINELIN010F010"
        Me.btn455PRINELIN010F010.Size = New System.Drawing.Size(85, 23)
        Me.btn455PRINELIN010F010.TabIndex = 33
        Me.btn455PRINELIN010F010.TabStop = False
        Me.btn455PRINELIN010F010.Text = "受領者"
        Me.btn455PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn441PRINELIN010F010
        '
        Me.btn441PRINELIN010F010.Location = New System.Drawing.Point(18, 90)
        Me.btn441PRINELIN010F010.Name = "btn441PRINELIN010F010"
        Me.btn441PRINELIN010F010.Size = New System.Drawing.Size(85, 23)
        Me.btn441PRINELIN010F010.TabIndex = 6
        Me.btn441PRINELIN010F010.TabStop = False
        Me.btn441PRINELIN010F010.Text = "医師"
        Me.btn441PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'lbl457PRINELIN010F010
        '
        Me.lbl457PRINELIN010F010.AutoEllipsis = True
        Me.lbl457PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl457PRINELIN010F010.Location = New System.Drawing.Point(984, 117)
        Me.lbl457PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl457PRINELIN010F010.Name = "lbl457PRINELIN010F010"
        Me.lbl457PRINELIN010F010.Size = New System.Drawing.Size(130, 23)
        Me.lbl457PRINELIN010F010.TabIndex = 35
        Me.lbl457PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl443PRINELIN010F010
        '
        Me.lbl443PRINELIN010F010.AutoEllipsis = True
        Me.lbl443PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl443PRINELIN010F010.Location = New System.Drawing.Point(203, 90)
        Me.lbl443PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl443PRINELIN010F010.Name = "lbl443PRINELIN010F010"
        Me.lbl443PRINELIN010F010.Size = New System.Drawing.Size(130, 23)
        Me.lbl443PRINELIN010F010.TabIndex = 8
        Me.lbl443PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt423PRINELIN010F010
        '
        Me.txt423PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt423PRINELIN010F010.Location = New System.Drawing.Point(110, 13)
        Me.txt423PRINELIN010F010.MaxLength = 10
        Me.txt423PRINELIN010F010.Name = "txt423PRINELIN010F010"
        Me.txt423PRINELIN010F010.Size = New System.Drawing.Size(170, 22)
        Me.txt423PRINELIN010F010.TabIndex = 1
        '
        'lbl422PRINELIN010F010
        '
        Me.lbl422PRINELIN010F010.AutoSize = True
        Me.lbl422PRINELIN010F010.Location = New System.Drawing.Point(17, 16)
        Me.lbl422PRINELIN010F010.Name = "lbl422PRINELIN010F010"
        Me.lbl422PRINELIN010F010.Size = New System.Drawing.Size(71, 15)
        Me.lbl422PRINELIN010F010.TabIndex = 0
        Me.lbl422PRINELIN010F010.Text = "病歴番号"
        '
        'cmb456PRINELIN010F010
        '
        Me.cmb456PRINELIN010F010.ColWidths = New String() {"8", "40"}
        Me.cmb456PRINELIN010F010.DisplayMember = "STAFF_CD"
        Me.cmb456PRINELIN010F010.DisplayMemberEx = "STAFF_NM"
        Me.cmb456PRINELIN010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb456PRINELIN010F010.DropDownWidth = 255
        Me.cmb456PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb456PRINELIN010F010.LinkControl = "lbl457PRINELIN010F010"
        Me.cmb456PRINELIN010F010.Location = New System.Drawing.Point(891, 116)
        Me.cmb456PRINELIN010F010.MaxLength = 8
        Me.cmb456PRINELIN010F010.Name = "cmb456PRINELIN010F010"
        Me.cmb456PRINELIN010F010.Size = New System.Drawing.Size(90, 23)
        Me.cmb456PRINELIN010F010.StaffCombo = True
        Me.cmb456PRINELIN010F010.TabIndex = 34
        Me.cmb456PRINELIN010F010.ValueMember = "STAFF_CD"
        '
        'cmb442PRINELIN010F010
        '
        Me.cmb442PRINELIN010F010.ColWidths = New String() {"8", "40"}
        Me.cmb442PRINELIN010F010.DisplayMember = "STAFF_CD"
        Me.cmb442PRINELIN010F010.DisplayMemberEx = "STAFF_NM"
        Me.cmb442PRINELIN010F010.DoctorFlg = True
        Me.cmb442PRINELIN010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb442PRINELIN010F010.DropDownWidth = 255
        Me.cmb442PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb442PRINELIN010F010.LinkControl = "lbl443PRINELIN010F010"
        Me.cmb442PRINELIN010F010.Location = New System.Drawing.Point(110, 90)
        Me.cmb442PRINELIN010F010.MaxLength = 8
        Me.cmb442PRINELIN010F010.Name = "cmb442PRINELIN010F010"
        Me.cmb442PRINELIN010F010.Size = New System.Drawing.Size(90, 23)
        Me.cmb442PRINELIN010F010.StaffCombo = True
        Me.cmb442PRINELIN010F010.TabIndex = 7
        Me.cmb442PRINELIN010F010.ValueMember = "STAFF_CD"
        '
        'dte427PRINELIN010F010
        '
        Me.dte427PRINELIN010F010.DateValue = New Date(CType(0, Long))
        Me.dte427PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte427PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte427PRINELIN010F010.Location = New System.Drawing.Point(110, 63)
        Me.dte427PRINELIN010F010.Name = "dte427PRINELIN010F010"
        Me.dte427PRINELIN010F010.Size = New System.Drawing.Size(113, 24)
        Me.dte427PRINELIN010F010.TabIndex = 5
        '
        'dte452PRINELIN010F010
        '
        Me.dte452PRINELIN010F010.DateValue = New Date(CType(0, Long))
        Me.dte452PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte452PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte452PRINELIN010F010.Location = New System.Drawing.Point(891, DGV_HIGH)
        Me.dte452PRINELIN010F010.Name = "dte452PRINELIN010F010"
        Me.dte452PRINELIN010F010.Size = New System.Drawing.Size(113, 24)
        Me.dte452PRINELIN010F010.TabIndex = 30
        '
        'dte425PRINELIN010F010
        '
        Me.dte425PRINELIN010F010.DateValue = New Date(CType(0, Long))
        Me.dte425PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte425PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte425PRINELIN010F010.Location = New System.Drawing.Point(110, 37)
        Me.dte425PRINELIN010F010.Name = "dte425PRINELIN010F010"
        Me.dte425PRINELIN010F010.Size = New System.Drawing.Size(113, 24)
        Me.dte425PRINELIN010F010.TabIndex = 3
        '
        'txt440PRINELIN010F010
        '
        Me.txt440PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt440PRINELIN010F010.Location = New System.Drawing.Point(444, 117)
        Me.txt440PRINELIN010F010.MaxLength = 10
        Me.txt440PRINELIN010F010.Name = "txt440PRINELIN010F010"
        Me.txt440PRINELIN010F010.Size = New System.Drawing.Size(170, 22)
        Me.txt440PRINELIN010F010.TabIndex = 18
        '
        'txt438PRINELIN010F010
        '
        Me.txt438PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt438PRINELIN010F010.Location = New System.Drawing.Point(444, 91)
        Me.txt438PRINELIN010F010.MaxLength = 10
        Me.txt438PRINELIN010F010.Name = "txt438PRINELIN010F010"
        Me.txt438PRINELIN010F010.Size = New System.Drawing.Size(170, 22)
        Me.txt438PRINELIN010F010.TabIndex = 16
        '
        'chk447PRINELIN010F010
        '
        Me.chk447PRINELIN010F010.Location = New System.Drawing.Point(676, 118)
        Me.chk447PRINELIN010F010.Name = "chk447PRINELIN010F010"
        Me.chk447PRINELIN010F010.Size = New System.Drawing.Size(106, 19)
        Me.chk447PRINELIN010F010.TabIndex = 22
        Me.chk447PRINELIN010F010.Text = "自由チェ４"
        Me.chk447PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'chk446PRINELIN010F010
        '
        Me.chk446PRINELIN010F010.Location = New System.Drawing.Point(676, 94)
        Me.chk446PRINELIN010F010.Name = "chk446PRINELIN010F010"
        Me.chk446PRINELIN010F010.Size = New System.Drawing.Size(106, 19)
        Me.chk446PRINELIN010F010.TabIndex = 21
        Me.chk446PRINELIN010F010.Text = "自由チェ３"
        Me.chk446PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'chk445PRINELIN010F010
        '
        Me.chk445PRINELIN010F010.Location = New System.Drawing.Point(676, 66)
        Me.chk445PRINELIN010F010.Name = "chk445PRINELIN010F010"
        Me.chk445PRINELIN010F010.Size = New System.Drawing.Size(106, 19)
        Me.chk445PRINELIN010F010.TabIndex = 20
        Me.chk445PRINELIN010F010.Text = "自由チェ２"
        Me.chk445PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'chk444PRINELIN010F010
        '
        Me.chk444PRINELIN010F010.Location = New System.Drawing.Point(676, 40)
        Me.chk444PRINELIN010F010.Name = "chk444PRINELIN010F010"
        Me.chk444PRINELIN010F010.Size = New System.Drawing.Size(106, 19)
        Me.chk444PRINELIN010F010.TabIndex = 19
        Me.chk444PRINELIN010F010.Text = "自由チェ１"
        Me.chk444PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'txt459PRINELIN010F010
        '
        Me.txt459PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt459PRINELIN010F010.Location = New System.Drawing.Point(110, 143)
        Me.txt459PRINELIN010F010.MaxLength = 100
        Me.txt459PRINELIN010F010.Name = "txt459PRINELIN010F010"
        Me.txt459PRINELIN010F010.Size = New System.Drawing.Size(1005, 22)
        Me.txt459PRINELIN010F010.TabIndex = 37
        '
        'lbl451PRINELIN010F010
        '
        Me.lbl451PRINELIN010F010.AutoSize = True
        Me.lbl451PRINELIN010F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl451PRINELIN010F010.Location = New System.Drawing.Point(798, 94)
        Me.lbl451PRINELIN010F010.Name = "lbl451PRINELIN010F010"
        Me.lbl451PRINELIN010F010.Size = New System.Drawing.Size(55, 15)
        Me.lbl451PRINELIN010F010.TabIndex = 29
        Me.lbl451PRINELIN010F010.Text = "受領日"
        '
        'lbl439PRINELIN010F010
        '
        Me.lbl439PRINELIN010F010.AutoSize = True
        Me.lbl439PRINELIN010F010.Location = New System.Drawing.Point(351, 120)
        Me.lbl439PRINELIN010F010.Name = "lbl439PRINELIN010F010"
        Me.lbl439PRINELIN010F010.Size = New System.Drawing.Size(87, 15)
        Me.lbl439PRINELIN010F010.TabIndex = 17
        Me.lbl439PRINELIN010F010.Text = "自由テキ２"
        '
        'lbl437PRINELIN010F010
        '
        Me.lbl437PRINELIN010F010.AutoSize = True
        Me.lbl437PRINELIN010F010.Location = New System.Drawing.Point(351, 94)
        Me.lbl437PRINELIN010F010.Name = "lbl437PRINELIN010F010"
        Me.lbl437PRINELIN010F010.Size = New System.Drawing.Size(87, 15)
        Me.lbl437PRINELIN010F010.TabIndex = 15
        Me.lbl437PRINELIN010F010.Text = "自由テキ１"
        '
        'lbl448PRINELIN010F010
        '
        Me.lbl448PRINELIN010F010.AutoSize = True
        Me.lbl448PRINELIN010F010.Location = New System.Drawing.Point(351, 68)
        Me.lbl448PRINELIN010F010.Name = "lbl448PRINELIN010F010"
        Me.lbl448PRINELIN010F010.Size = New System.Drawing.Size(87, 15)
        Me.lbl448PRINELIN010F010.TabIndex = 12
        Me.lbl448PRINELIN010F010.Text = "自由コン２"
        '
        'lbl434PRINELIN010F010
        '
        Me.lbl434PRINELIN010F010.AutoSize = True
        Me.lbl434PRINELIN010F010.Location = New System.Drawing.Point(351, 42)
        Me.lbl434PRINELIN010F010.Name = "lbl434PRINELIN010F010"
        Me.lbl434PRINELIN010F010.Size = New System.Drawing.Size(87, 15)
        Me.lbl434PRINELIN010F010.TabIndex = 9
        Me.lbl434PRINELIN010F010.Text = "自由コン１"
        '
        'lbl431PRINELIN010F010
        '
        Me.lbl431PRINELIN010F010.AutoSize = True
        Me.lbl431PRINELIN010F010.Location = New System.Drawing.Point(798, 68)
        Me.lbl431PRINELIN010F010.Name = "lbl431PRINELIN010F010"
        Me.lbl431PRINELIN010F010.Size = New System.Drawing.Size(71, 15)
        Me.lbl431PRINELIN010F010.TabIndex = 26
        Me.lbl431PRINELIN010F010.Text = "保管場所"
        '
        'lbl428PRINELIN010F010
        '
        Me.lbl428PRINELIN010F010.AutoSize = True
        Me.lbl428PRINELIN010F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl428PRINELIN010F010.Location = New System.Drawing.Point(798, 41)
        Me.lbl428PRINELIN010F010.Name = "lbl428PRINELIN010F010"
        Me.lbl428PRINELIN010F010.Size = New System.Drawing.Size(71, 15)
        Me.lbl428PRINELIN010F010.TabIndex = 23
        Me.lbl428PRINELIN010F010.Text = "管理状況"
        '
        'lbl458PRINELIN010F010
        '
        Me.lbl458PRINELIN010F010.AutoSize = True
        Me.lbl458PRINELIN010F010.Location = New System.Drawing.Point(17, 146)
        Me.lbl458PRINELIN010F010.Name = "lbl458PRINELIN010F010"
        Me.lbl458PRINELIN010F010.Size = New System.Drawing.Size(71, 15)
        Me.lbl458PRINELIN010F010.TabIndex = 36
        Me.lbl458PRINELIN010F010.Text = "コメント"
        '
        'lbl426PRINELIN010F010
        '
        Me.lbl426PRINELIN010F010.AutoSize = True
        Me.lbl426PRINELIN010F010.Location = New System.Drawing.Point(17, 68)
        Me.lbl426PRINELIN010F010.Name = "lbl426PRINELIN010F010"
        Me.lbl426PRINELIN010F010.Size = New System.Drawing.Size(55, 15)
        Me.lbl426PRINELIN010F010.TabIndex = 4
        Me.lbl426PRINELIN010F010.Text = DATE2_TEXT
        '
        'lbl424PRINELIN010F010
        '
        Me.lbl424PRINELIN010F010.AutoSize = True
        Me.lbl424PRINELIN010F010.Location = New System.Drawing.Point(17, 42)
        Me.lbl424PRINELIN010F010.Name = "lbl424PRINELIN010F010"
        Me.lbl424PRINELIN010F010.Size = New System.Drawing.Size(55, 15)
        Me.lbl424PRINELIN010F010.TabIndex = 2
        Me.lbl424PRINELIN010F010.Text = DATE1_TEXT
        '
        'cmb449PRINELIN010F010
        '
        Me.cmb449PRINELIN010F010.ColWidths = New String() {"2", "20"}
        Me.cmb449PRINELIN010F010.DisplayMember = "CMB_CD"
        Me.cmb449PRINELIN010F010.DisplayMemberEx = "CMBCNT_NM"
        Me.cmb449PRINELIN010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb449PRINELIN010F010.DropDownWidth = 208
        Me.cmb449PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb449PRINELIN010F010.LinkControl = "lbl450PRINELIN010F010"
        Me.cmb449PRINELIN010F010.Location = New System.Drawing.Point(444, 64)
        Me.cmb449PRINELIN010F010.MaxLength = 2
        Me.cmb449PRINELIN010F010.Name = "cmb449PRINELIN010F010"
        Me.cmb449PRINELIN010F010.Size = New System.Drawing.Size(42, 23)
        Me.cmb449PRINELIN010F010.TabIndex = 13
        Me.cmb449PRINELIN010F010.ValueMember = "CMB_CD"
        '
        'cmb435PRINELIN010F010
        '
        Me.cmb435PRINELIN010F010.ColWidths = New String() {"2", "20"}
        Me.cmb435PRINELIN010F010.DisplayMember = "CMB_CD"
        Me.cmb435PRINELIN010F010.DisplayMemberEx = "CMBCNT_NM"
        Me.cmb435PRINELIN010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb435PRINELIN010F010.DropDownWidth = 208
        Me.cmb435PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb435PRINELIN010F010.LinkControl = "lbl436PRINELIN010F010"
        Me.cmb435PRINELIN010F010.Location = New System.Drawing.Point(444, 38)
        Me.cmb435PRINELIN010F010.MaxLength = 2
        Me.cmb435PRINELIN010F010.Name = "cmb435PRINELIN010F010"
        Me.cmb435PRINELIN010F010.Size = New System.Drawing.Size(42, 23)
        Me.cmb435PRINELIN010F010.TabIndex = 10
        Me.cmb435PRINELIN010F010.ValueMember = "CMB_CD"
        '
        'cmb432PRINELIN010F010
        '
        Me.cmb432PRINELIN010F010.ColWidths = New String() {"2", "20"}
        Me.cmb432PRINELIN010F010.DisplayMember = "KEEPLCT_CD"
        Me.cmb432PRINELIN010F010.DisplayMemberEx = "KEEPLCT_NM"
        Me.cmb432PRINELIN010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb432PRINELIN010F010.DropDownWidth = 208
        Me.cmb432PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb432PRINELIN010F010.LinkControl = "lbl433PRINELIN010F010"
        Me.cmb432PRINELIN010F010.Location = New System.Drawing.Point(891, 64)
        Me.cmb432PRINELIN010F010.MaxLength = 2
        Me.cmb432PRINELIN010F010.Name = "cmb432PRINELIN010F010"
        Me.cmb432PRINELIN010F010.Size = New System.Drawing.Size(42, 23)
        Me.cmb432PRINELIN010F010.TabIndex = 27
        Me.cmb432PRINELIN010F010.ValueMember = "KEEPLCT_CD"
        '
        'cmb429PRINELIN010F010
        '
        Me.cmb429PRINELIN010F010.ColWidths = New String() {"2", "20"}
        Me.cmb429PRINELIN010F010.DisplayMember = "MNGSTATUS_CD"
        Me.cmb429PRINELIN010F010.DisplayMemberEx = "MNGSTATUS_NM"
        Me.cmb429PRINELIN010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb429PRINELIN010F010.DropDownWidth = 208
        Me.cmb429PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb429PRINELIN010F010.LinkControl = "lbl430PRINELIN010F010"
        Me.cmb429PRINELIN010F010.Location = New System.Drawing.Point(891, 38)
        Me.cmb429PRINELIN010F010.MaxLength = 2
        Me.cmb429PRINELIN010F010.Name = "cmb429PRINELIN010F010"
        Me.cmb429PRINELIN010F010.Size = New System.Drawing.Size(42, 23)
        Me.cmb429PRINELIN010F010.TabIndex = 24
        Me.cmb429PRINELIN010F010.ValueMember = "MNGSTATUS_CD"
        '
        'lbl450PRINELIN010F010
        '
        Me.lbl450PRINELIN010F010.AutoEllipsis = True
        Me.lbl450PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl450PRINELIN010F010.Location = New System.Drawing.Point(489, 64)
        Me.lbl450PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl450PRINELIN010F010.Name = "lbl450PRINELIN010F010"
        Me.lbl450PRINELIN010F010.Size = New System.Drawing.Size(167, 23)
        Me.lbl450PRINELIN010F010.TabIndex = 14
        Me.lbl450PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl436PRINELIN010F010
        '
        Me.lbl436PRINELIN010F010.AutoEllipsis = True
        Me.lbl436PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl436PRINELIN010F010.Location = New System.Drawing.Point(489, 37)
        Me.lbl436PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl436PRINELIN010F010.Name = "lbl436PRINELIN010F010"
        Me.lbl436PRINELIN010F010.Size = New System.Drawing.Size(167, 23)
        Me.lbl436PRINELIN010F010.TabIndex = 11
        Me.lbl436PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl433PRINELIN010F010
        '
        Me.lbl433PRINELIN010F010.AutoEllipsis = True
        Me.lbl433PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl433PRINELIN010F010.Location = New System.Drawing.Point(936, 64)
        Me.lbl433PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl433PRINELIN010F010.Name = "lbl433PRINELIN010F010"
        Me.lbl433PRINELIN010F010.Size = New System.Drawing.Size(167, 23)
        Me.lbl433PRINELIN010F010.TabIndex = 28
        Me.lbl433PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl430PRINELIN010F010
        '
        Me.lbl430PRINELIN010F010.AutoEllipsis = True
        Me.lbl430PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl430PRINELIN010F010.Location = New System.Drawing.Point(936, 38)
        Me.lbl430PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl430PRINELIN010F010.Name = "lbl430PRINELIN010F010"
        Me.lbl430PRINELIN010F010.Size = New System.Drawing.Size(167, 23)
        Me.lbl430PRINELIN010F010.TabIndex = 25
        Me.lbl430PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn415PRINELIN010F010
        '
        Me.btn415PRINELIN010F010.Location = New System.Drawing.Point(636, 65)
        Me.btn415PRINELIN010F010.Name = "btn415PRINELIN010F010"
        Me.btn415PRINELIN010F010.Size = New System.Drawing.Size(125, 23)
        Me.btn415PRINELIN010F010.TabIndex = 21
        Me.btn415PRINELIN010F010.TabStop = False
        Me.btn415PRINELIN010F010.Text = "表示項目選択"
        Me.btn415PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn414PRINELIN010F010
        '
        Me.btn414PRINELIN010F010.Location = New System.Drawing.Point(509, 65)
        Me.btn414PRINELIN010F010.Name = "btn414PRINELIN010F010"
        Me.btn414PRINELIN010F010.Size = New System.Drawing.Size(125, 23)
        Me.btn414PRINELIN010F010.TabIndex = 20
        Me.btn414PRINELIN010F010.TabStop = False
        Me.btn414PRINELIN010F010.Text = "全クリア"
        Me.btn414PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn413PRINELIN010F010
        '
        Me.btn413PRINELIN010F010.Location = New System.Drawing.Point(382, 65)
        Me.btn413PRINELIN010F010.Name = "btn413PRINELIN010F010"
        Me.btn413PRINELIN010F010.Size = New System.Drawing.Size(125, 23)
        Me.btn413PRINELIN010F010.TabIndex = 19
        Me.btn413PRINELIN010F010.TabStop = False
        Me.btn413PRINELIN010F010.Text = "選択外クリア"
        Me.btn413PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn412PRINELIN010F010
        '
        Me.btn412PRINELIN010F010.Location = New System.Drawing.Point(255, 65)
        Me.btn412PRINELIN010F010.Name = "btn412PRINELIN010F010"
        Me.btn412PRINELIN010F010.Size = New System.Drawing.Size(125, 23)
        Me.btn412PRINELIN010F010.TabIndex = 18
        Me.btn412PRINELIN010F010.TabStop = False
        Me.btn412PRINELIN010F010.Text = "並べ替え"
        Me.btn412PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn411PRINELIN010F010
        '
        Me.btn411PRINELIN010F010.Location = New System.Drawing.Point(129, 65)
        Me.btn411PRINELIN010F010.Name = "btn411PRINELIN010F010"
        Me.btn411PRINELIN010F010.Size = New System.Drawing.Size(125, 23)
        Me.btn411PRINELIN010F010.TabIndex = 17
        Me.btn411PRINELIN010F010.TabStop = False
        Me.btn411PRINELIN010F010.Text = "全解除"
        Me.btn411PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn410PRINELIN010F010
        '
        Me.btn410PRINELIN010F010.Location = New System.Drawing.Point(2, 65)
        Me.btn410PRINELIN010F010.Name = "btn410PRINELIN010F010"
        Me.btn410PRINELIN010F010.Size = New System.Drawing.Size(125, 23)
        Me.btn410PRINELIN010F010.TabIndex = 16
        Me.btn410PRINELIN010F010.TabStop = False
        Me.btn410PRINELIN010F010.Text = "全選択"
        Me.btn410PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'lbl419PRINELIN010F010
        '
        Me.lbl419PRINELIN010F010.AutoSize = True
        Me.lbl419PRINELIN010F010.Location = New System.Drawing.Point(1112, 69)
        Me.lbl419PRINELIN010F010.Name = "lbl419PRINELIN010F010"
        Me.lbl419PRINELIN010F010.Size = New System.Drawing.Size(23, 15)
        Me.lbl419PRINELIN010F010.TabIndex = 15
        Me.lbl419PRINELIN010F010.Text = "件"
        '
        'lbl417PRINELIN010F010
        '
        Me.lbl417PRINELIN010F010.AutoSize = True
        Me.lbl417PRINELIN010F010.Location = New System.Drawing.Point(1003, 69)
        Me.lbl417PRINELIN010F010.Name = "lbl417PRINELIN010F010"
        Me.lbl417PRINELIN010F010.Size = New System.Drawing.Size(15, 15)
        Me.lbl417PRINELIN010F010.TabIndex = 13
        Me.lbl417PRINELIN010F010.Text = "/"
        '
        'lbl418PRINELIN010F010
        '
        Me.lbl418PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl418PRINELIN010F010.Location = New System.Drawing.Point(1026, 66)
        Me.lbl418PRINELIN010F010.Name = "lbl418PRINELIN010F010"
        Me.lbl418PRINELIN010F010.Size = New System.Drawing.Size(79, 21)
        Me.lbl418PRINELIN010F010.TabIndex = 14
        Me.lbl418PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl416PRINELIN010F010
        '
        Me.lbl416PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl416PRINELIN010F010.Location = New System.Drawing.Point(918, 66)
        Me.lbl416PRINELIN010F010.Name = "lbl416PRINELIN010F010"
        Me.lbl416PRINELIN010F010.Size = New System.Drawing.Size(79, 21)
        Me.lbl416PRINELIN010F010.TabIndex = 12
        Me.lbl416PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk409PRINELIN010F010
        '
        Me.chk409PRINELIN010F010.Location = New System.Drawing.Point(929, 33)
        Me.chk409PRINELIN010F010.Name = "chk409PRINELIN010F010"
        Me.chk409PRINELIN010F010.Size = New System.Drawing.Size(154, 19)
        Me.chk409PRINELIN010F010.TabIndex = 3
        Me.chk409PRINELIN010F010.Text = "表示と同時に選択"
        Me.chk409PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn408PRINELIN010F010
        '
        Me.btn408PRINELIN010F010.Location = New System.Drawing.Point(564, 12)
        Me.btn408PRINELIN010F010.Name = "btn408PRINELIN010F010"
        Me.btn408PRINELIN010F010.Size = New System.Drawing.Size(85, 40)
        Me.btn408PRINELIN010F010.TabIndex = 2
        Me.btn408PRINELIN010F010.TabStop = False
        Me.btn408PRINELIN010F010.Text = "詳細条件" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&W)"
        Me.btn408PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'grp401PRINELIN010F010
        '
        Me.grp401PRINELIN010F010.Controls.Add(Me.chk402PRINELIN010F010)
        Me.grp401PRINELIN010F010.Controls.Add(Me.rdo488PRINELIN010F010)
        Me.grp401PRINELIN010F010.Controls.Add(Me.rdo406PRINELIN010F010)
    End Sub

End Class
