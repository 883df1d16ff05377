Partial Class PRINELIN010F010
    Inherits PRINELIN000F010

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart9()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()

        '
        'lbl346PRINELIN010F010
        '
        Me.lbl346PRINELIN010F010.Location = New System.Drawing.Point(989, 507)
        Me.lbl346PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl346PRINELIN010F010.Name = "lbl346PRINELIN010F010"
        Me.lbl346PRINELIN010F010.Size = New System.Drawing.Size(39, 15)
        Me.lbl346PRINELIN010F010.TabIndex = 7
        Me.lbl346PRINELIN010F010.Text = STAFF_TEXT_TITLE
        '
        'lbl330PRINELIN010F010
        '
        Me.lbl330PRINELIN010F010.AutoEllipsis = True
        Me.lbl330PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl330PRINELIN010F010.Location = New System.Drawing.Point(225, 504)
        Me.lbl330PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl330PRINELIN010F010.Name = "lbl330PRINELIN010F010"
        Me.lbl330PRINELIN010F010.Size = New System.Drawing.Size(130, 23)
        Me.lbl330PRINELIN010F010.TabIndex = 45
        Me.lbl330PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb322PRINELIN010F010
        '
        Me.cmb322PRINELIN010F010.ColWidths = New String() {"8", "40"}
        Me.cmb322PRINELIN010F010.DisplayMember = "STAFF_CD"
        Me.cmb322PRINELIN010F010.DisplayMemberEx = "STAFF_NM"
        Me.cmb322PRINELIN010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb322PRINELIN010F010.DropDownWidth = 255
        Me.cmb322PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb322PRINELIN010F010.LinkControl = "txt323PRINELIN010F010"
        Me.cmb322PRINELIN010F010.LinkControlClearFlg = False
        Me.cmb322PRINELIN010F010.Location = New System.Drawing.Point(764, 400)
        Me.cmb322PRINELIN010F010.MaxLength = 8
        Me.cmb322PRINELIN010F010.Name = "cmb322PRINELIN010F010"
        Me.cmb322PRINELIN010F010.Size = New System.Drawing.Size(87, 23)
        Me.cmb322PRINELIN010F010.StaffCombo = True
        Me.cmb322PRINELIN010F010.TabIndex = 37
        Me.cmb322PRINELIN010F010.ValueMember = "STAFF_CD"
        '
        'grp347PRINELIN010F010
        '
        Me.grp347PRINELIN010F010.Controls.Add(Me.rdo349PRINELIN010F010)
        Me.grp347PRINELIN010F010.Controls.Add(Me.rdo348PRINELIN010F010)
        Me.grp347PRINELIN010F010.Location = New System.Drawing.Point(974, 516)
        Me.grp347PRINELIN010F010.Name = "grp347PRINELIN010F010"
        Me.grp347PRINELIN010F010.Size = New System.Drawing.Size(71, 60)
        Me.grp347PRINELIN010F010.TabIndex = 8
        Me.grp347PRINELIN010F010.TabStop = False
        '
        'rdo349PRINELIN010F010
        '
        Me.rdo349PRINELIN010F010.Location = New System.Drawing.Point(6, 37)
        Me.rdo349PRINELIN010F010.Name = "rdo349PRINELIN010F010"
        Me.rdo349PRINELIN010F010.Size = New System.Drawing.Size(57, 19)
        Me.rdo349PRINELIN010F010.TabIndex = 1
        Me.rdo349PRINELIN010F010.Text = "無し"
        Me.rdo349PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'rdo348PRINELIN010F010
        '
        Me.rdo348PRINELIN010F010.Checked = True
        Me.rdo348PRINELIN010F010.Location = New System.Drawing.Point(6, 13)
        Me.rdo348PRINELIN010F010.Name = "rdo348PRINELIN010F010"
        Me.rdo348PRINELIN010F010.Size = New System.Drawing.Size(57, 19)
        Me.rdo348PRINELIN010F010.TabIndex = 0
        Me.rdo348PRINELIN010F010.TabStop = True
        Me.rdo348PRINELIN010F010.Text = "有り"
        Me.rdo348PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'cmb319PRINELIN010F010
        '
        Me.cmb319PRINELIN010F010.ColWidths = New String() {"8", "40"}
        Me.cmb319PRINELIN010F010.DisplayMember = "STAFF_CD"
        Me.cmb319PRINELIN010F010.DisplayMemberEx = "STAFF_NM"
        Me.cmb319PRINELIN010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb319PRINELIN010F010.DropDownWidth = 255
        Me.cmb319PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb319PRINELIN010F010.LinkControl = "txt320PRINELIN010F010"
        Me.cmb319PRINELIN010F010.LinkControlClearFlg = False
        Me.cmb319PRINELIN010F010.Location = New System.Drawing.Point(764, 374)
        Me.cmb319PRINELIN010F010.MaxLength = 8
        Me.cmb319PRINELIN010F010.Name = "cmb319PRINELIN010F010"
        Me.cmb319PRINELIN010F010.Size = New System.Drawing.Size(87, 23)
        Me.cmb319PRINELIN010F010.StaffCombo = True
        Me.cmb319PRINELIN010F010.TabIndex = 34
        Me.cmb319PRINELIN010F010.ValueMember = "STAFF_CD"
        '
        'cmb329PRINELIN010F010
        '
        Me.cmb329PRINELIN010F010.ColWidths = New String() {"8", "40"}
        Me.cmb329PRINELIN010F010.DisplayMember = "STAFF_CD"
        Me.cmb329PRINELIN010F010.DisplayMemberEx = "STAFF_NM"
        Me.cmb329PRINELIN010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb329PRINELIN010F010.DropDownWidth = 255
        Me.cmb329PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb329PRINELIN010F010.LinkControl = "lbl330PRINELIN010F010"
        Me.cmb329PRINELIN010F010.Location = New System.Drawing.Point(135, 504)
        Me.cmb329PRINELIN010F010.MaxLength = 8
        Me.cmb329PRINELIN010F010.Name = "cmb329PRINELIN010F010"
        Me.cmb329PRINELIN010F010.Size = New System.Drawing.Size(87, 23)
        Me.cmb329PRINELIN010F010.StaffCombo = True
        Me.cmb329PRINELIN010F010.TabIndex = 44
        Me.cmb329PRINELIN010F010.ValueMember = "STAFF_CD"
        '
        'btn332PRINELIN010F010
        '
        Me.btn332PRINELIN010F010.Location = New System.Drawing.Point(445, 525)
        Me.btn332PRINELIN010F010.Name = "btn332PRINELIN010F010"
        Me.btn332PRINELIN010F010.Size = New System.Drawing.Size(85, 40)
        Me.btn332PRINELIN010F010.TabIndex = 47
        Me.btn332PRINELIN010F010.TabStop = False
        Me.btn332PRINELIN010F010.Text = "貸出更新" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F7)"
        Me.btn332PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'lbl316PRINELIN010F010
        '
        Me.lbl316PRINELIN010F010.AutoSize = True
        Me.lbl316PRINELIN010F010.Location = New System.Drawing.Point(386, 456)
        Me.lbl316PRINELIN010F010.Name = "lbl316PRINELIN010F010"
        Me.lbl316PRINELIN010F010.Size = New System.Drawing.Size(87, 15)
        Me.lbl316PRINELIN010F010.TabIndex = 31
        Me.lbl316PRINELIN010F010.Text = "自由テキ２"
        '
        'lbl314PRINELIN010F010
        '
        Me.lbl314PRINELIN010F010.AutoSize = True
        Me.lbl314PRINELIN010F010.Location = New System.Drawing.Point(386, 430)
        Me.lbl314PRINELIN010F010.Name = "lbl314PRINELIN010F010"
        Me.lbl314PRINELIN010F010.Size = New System.Drawing.Size(87, 15)
        Me.lbl314PRINELIN010F010.TabIndex = 29
        Me.lbl314PRINELIN010F010.Text = "自由テキ１"
        '
        'lbl312PRINELIN010F010
        '
        Me.lbl312PRINELIN010F010.AutoSize = True
        Me.lbl312PRINELIN010F010.Location = New System.Drawing.Point(386, 404)
        Me.lbl312PRINELIN010F010.Name = "lbl312PRINELIN010F010"
        Me.lbl312PRINELIN010F010.Size = New System.Drawing.Size(87, 15)
        Me.lbl312PRINELIN010F010.TabIndex = 27
        Me.lbl312PRINELIN010F010.Text = "返却予定日"
        '
        'lbl310PRINELIN010F010
        '
        Me.lbl310PRINELIN010F010.AutoSize = True
        Me.lbl310PRINELIN010F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl310PRINELIN010F010.Location = New System.Drawing.Point(386, 378)
        Me.lbl310PRINELIN010F010.Name = "lbl310PRINELIN010F010"
        Me.lbl310PRINELIN010F010.Size = New System.Drawing.Size(55, 15)
        Me.lbl310PRINELIN010F010.TabIndex = 25
        Me.lbl310PRINELIN010F010.Text = "貸出日"
        '
        'btn331PRINELIN010F010
        '
        Me.btn331PRINELIN010F010.Location = New System.Drawing.Point(1051, 378)
        Me.btn331PRINELIN010F010.Name = "btn331PRINELIN010F010"
        Me.btn331PRINELIN010F010.Size = New System.Drawing.Size(85, 40)
        Me.btn331PRINELIN010F010.TabIndex = 46
        Me.btn331PRINELIN010F010.TabStop = False
        Me.btn331PRINELIN010F010.Text = "貸出情報" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ｸﾘｱ(&M)"
        Me.btn331PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'lbl326PRINELIN010F010
        '
        Me.lbl326PRINELIN010F010.AutoSize = True
        Me.lbl326PRINELIN010F010.Location = New System.Drawing.Point(34, 482)
        Me.lbl326PRINELIN010F010.Name = "lbl326PRINELIN010F010"
        Me.lbl326PRINELIN010F010.Size = New System.Drawing.Size(71, 15)
        Me.lbl326PRINELIN010F010.TabIndex = 41
        Me.lbl326PRINELIN010F010.Text = "コメント"
        '
        'cmb308PRINELIN010F010
        '
        Me.cmb308PRINELIN010F010.ColWidths = New String() {"2", "20"}
        Me.cmb308PRINELIN010F010.DisplayMember = "CMB_CD"
        Me.cmb308PRINELIN010F010.DisplayMemberEx = "CMBCNT_NM"
        Me.cmb308PRINELIN010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb308PRINELIN010F010.DropDownWidth = 208
        Me.cmb308PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb308PRINELIN010F010.Items.AddRange(New Object() {"01", "02"})
        Me.cmb308PRINELIN010F010.LinkControl = "lbl309PRINELIN010F010"
        Me.cmb308PRINELIN010F010.Location = New System.Drawing.Point(135, 452)
        Me.cmb308PRINELIN010F010.MaxLength = 2
        Me.cmb308PRINELIN010F010.Name = "cmb308PRINELIN010F010"
        Me.cmb308PRINELIN010F010.Size = New System.Drawing.Size(48, 23)
        Me.cmb308PRINELIN010F010.TabIndex = 23
        Me.cmb308PRINELIN010F010.ValueMember = "CMB_CD"
        '
        'cmb305PRINELIN010F010
        '
        Me.cmb305PRINELIN010F010.ColWidths = New String() {"2", "20"}
        Me.cmb305PRINELIN010F010.DisplayMember = "CMB_CD"
        Me.cmb305PRINELIN010F010.DisplayMemberEx = "CMBCNT_NM"
        Me.cmb305PRINELIN010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb305PRINELIN010F010.DropDownWidth = 208
        Me.cmb305PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb305PRINELIN010F010.Items.AddRange(New Object() {"01", "02"})
        Me.cmb305PRINELIN010F010.LinkControl = "lbl306PRINELIN010F010"
        Me.cmb305PRINELIN010F010.Location = New System.Drawing.Point(135, 426)
        Me.cmb305PRINELIN010F010.MaxLength = 2
        Me.cmb305PRINELIN010F010.Name = "cmb305PRINELIN010F010"
        Me.cmb305PRINELIN010F010.Size = New System.Drawing.Size(48, 23)
        Me.cmb305PRINELIN010F010.TabIndex = 20
        Me.cmb305PRINELIN010F010.ValueMember = "CMB_CD"
        '
        'lbl309PRINELIN010F010
        '
        Me.lbl309PRINELIN010F010.AutoEllipsis = True
        Me.lbl309PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl309PRINELIN010F010.Location = New System.Drawing.Point(186, 452)
        Me.lbl309PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl309PRINELIN010F010.Name = "lbl309PRINELIN010F010"
        Me.lbl309PRINELIN010F010.Size = New System.Drawing.Size(167, 23)
        Me.lbl309PRINELIN010F010.TabIndex = 24
        Me.lbl309PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl306PRINELIN010F010
        '
        Me.lbl306PRINELIN010F010.AutoEllipsis = True
        Me.lbl306PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl306PRINELIN010F010.Location = New System.Drawing.Point(186, 426)
        Me.lbl306PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl306PRINELIN010F010.Name = "lbl306PRINELIN010F010"
        Me.lbl306PRINELIN010F010.Size = New System.Drawing.Size(167, 23)
        Me.lbl306PRINELIN010F010.TabIndex = 21
        Me.lbl306PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl301PRINELIN010F010
        '
        Me.lbl301PRINELIN010F010.AutoSize = True
        Me.lbl301PRINELIN010F010.Location = New System.Drawing.Point(34, 404)
        Me.lbl301PRINELIN010F010.Name = "lbl301PRINELIN010F010"
        Me.lbl301PRINELIN010F010.Size = New System.Drawing.Size(39, 15)
        Me.lbl301PRINELIN010F010.TabIndex = 16
        Me.lbl301PRINELIN010F010.Text = "場所"
        '
        'lbl298PRINELIN010F010
        '
        Me.lbl298PRINELIN010F010.AutoSize = True
        Me.lbl298PRINELIN010F010.Location = New System.Drawing.Point(34, 378)
        Me.lbl298PRINELIN010F010.Name = "lbl298PRINELIN010F010"
        Me.lbl298PRINELIN010F010.Size = New System.Drawing.Size(39, 15)
        Me.lbl298PRINELIN010F010.TabIndex = 13
        Me.lbl298PRINELIN010F010.Text = "目的"
        '
        'cmb302PRINELIN010F010
        '
        Me.cmb302PRINELIN010F010.ColWidths = New String() {"3", "20"}
        Me.cmb302PRINELIN010F010.DisplayMember = "LCT_CD"
        Me.cmb302PRINELIN010F010.DisplayMemberEx = "LCT_NM"
        Me.cmb302PRINELIN010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb302PRINELIN010F010.DropDownWidth = 216
        Me.cmb302PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb302PRINELIN010F010.Items.AddRange(New Object() {"01", "02"})
        Me.cmb302PRINELIN010F010.LinkControl = "txt303PRINELIN010F010"
        Me.cmb302PRINELIN010F010.LinkControlClearFlg = False
        Me.cmb302PRINELIN010F010.Location = New System.Drawing.Point(135, 400)
        Me.cmb302PRINELIN010F010.MaxLength = 3
        Me.cmb302PRINELIN010F010.Name = "cmb302PRINELIN010F010"
        Me.cmb302PRINELIN010F010.Size = New System.Drawing.Size(48, 23)
        Me.cmb302PRINELIN010F010.TabIndex = 17
        Me.cmb302PRINELIN010F010.ValueMember = "LCT_CD"
        '
        'cmb299PRINELIN010F010
        '
        Me.cmb299PRINELIN010F010.ColWidths = New String() {"2", "20"}
        Me.cmb299PRINELIN010F010.DisplayMember = "LENDAIM_CD"
        Me.cmb299PRINELIN010F010.DisplayMemberEx = "LENDAIM_NM"
        Me.cmb299PRINELIN010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb299PRINELIN010F010.DropDownWidth = 208
        Me.cmb299PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb299PRINELIN010F010.Items.AddRange(New Object() {"01", "02"})
        Me.cmb299PRINELIN010F010.LinkControl = "lbl300PRINELIN010F010"
        Me.cmb299PRINELIN010F010.Location = New System.Drawing.Point(135, 374)
        Me.cmb299PRINELIN010F010.MaxLength = 2
        Me.cmb299PRINELIN010F010.Name = "cmb299PRINELIN010F010"
        Me.cmb299PRINELIN010F010.Size = New System.Drawing.Size(48, 23)
        Me.cmb299PRINELIN010F010.TabIndex = 14
        Me.cmb299PRINELIN010F010.ValueMember = "LENDAIM_CD"
        '
        'lbl300PRINELIN010F010
        '
        Me.lbl300PRINELIN010F010.AutoEllipsis = True
        Me.lbl300PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl300PRINELIN010F010.Location = New System.Drawing.Point(186, 374)
        Me.lbl300PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl300PRINELIN010F010.Name = "lbl300PRINELIN010F010"
        Me.lbl300PRINELIN010F010.Size = New System.Drawing.Size(167, 23)
        Me.lbl300PRINELIN010F010.TabIndex = 15
        Me.lbl300PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk325PRINELIN010F010
        '
        Me.chk325PRINELIN010F010.Location = New System.Drawing.Point(676, 455)
        Me.chk325PRINELIN010F010.Name = "chk325PRINELIN010F010"
        Me.chk325PRINELIN010F010.Size = New System.Drawing.Size(138, 19)
        Me.chk325PRINELIN010F010.TabIndex = 40
        Me.chk325PRINELIN010F010.Text = "自由チェック２"
        Me.chk325PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'chk324PRINELIN010F010
        '
        Me.chk324PRINELIN010F010.Location = New System.Drawing.Point(676, 428)
        Me.chk324PRINELIN010F010.Name = "chk324PRINELIN010F010"
        Me.chk324PRINELIN010F010.Size = New System.Drawing.Size(138, 19)
        Me.chk324PRINELIN010F010.TabIndex = 39
        Me.chk324PRINELIN010F010.Text = "自由チェック１"
        Me.chk324PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'dgv297PRINELIN010F010
        '
        Me.dgv297PRINELIN010F010.AllowUserToAddRows = False
        Me.dgv297PRINELIN010F010.AllowUserToDeleteRows = False
        Me.dgv297PRINELIN010F010.AllowUserToResizeRows = False
        Me.dgv297PRINELIN010F010.ColumnHeadersHeight = 21
        Me.dgv297PRINELIN010F010.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv297PRINELIN010F010.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c01297PRINELIN010F010, Me.c02297PRINELIN010F010, Me.c03297PRINELIN010F010, Me.c07297PRINELIN010F010, Me.c08297PRINELIN010F010, Me.c04297PRINELIN010F010, Me.c05297PRINELIN010F010, Me.c06297PRINELIN010F010, Me.c09297PRINELIN010F010, Me.c10297PRINELIN010F010, Me.c11297PRINELIN010F010, Me.c12297PRINELIN010F010, Me.c13297PRINELIN010F010, Me.c14297PRINELIN010F010, Me.c15297PRINELIN010F010, Me.c16297PRINELIN010F010, Me.c17297PRINELIN010F010})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv297PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgv297PRINELIN010F010.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgv297PRINELIN010F010.EnableHeadersVisualStyles = False
        Me.dgv297PRINELIN010F010.Location = New System.Drawing.Point(3, 91)
        Me.dgv297PRINELIN010F010.MultiSelect = False
        Me.dgv297PRINELIN010F010.Name = "dgv297PRINELIN010F010"
        Me.dgv297PRINELIN010F010.ReadOnly = True
        Me.dgv297PRINELIN010F010.RowHeadersVisible = False
        Me.dgv297PRINELIN010F010.RowTemplate.Height = 21
        Me.dgv297PRINELIN010F010.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv297PRINELIN010F010.Size = New System.Drawing.Size(1132, 265)
        Me.dgv297PRINELIN010F010.StandardTab = True
        Me.dgv297PRINELIN010F010.TabIndex = 12
        '
        'c01297PRINELIN010F010
        '
        Me.c01297PRINELIN010F010.DataPropertyName = "SELECTED"
        Me.c01297PRINELIN010F010.FalseValue = "0"
        Me.c01297PRINELIN010F010.Frozen = True
        Me.c01297PRINELIN010F010.HeaderText = ""
        Me.c01297PRINELIN010F010.Name = COL_LUPD_SELECTED
        Me.c01297PRINELIN010F010.ReadOnly = True
        Me.c01297PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c01297PRINELIN010F010.TrueValue = "-1"
        Me.c01297PRINELIN010F010.Width = 25
        '
        'c02297PRINELIN010F010
        '
        Me.c02297PRINELIN010F010.DataPropertyName = "SLIP_CD"
        Me.c02297PRINELIN010F010.Frozen = True
        Me.c02297PRINELIN010F010.HeaderText = "伝票番号"
        Me.c02297PRINELIN010F010.Name = COL_LUPD_SLIP_CD
        Me.c02297PRINELIN010F010.ReadOnly = True
        Me.c02297PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.c02297PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c02297PRINELIN010F010.ToolTipText = "伝票番号"
        Me.c02297PRINELIN010F010.Width = 90
        '
        'c03297PRINELIN010F010
        '
        Me.c03297PRINELIN010F010.DataPropertyName = "MNGITEM_RNM"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.c03297PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle1
        Me.c03297PRINELIN010F010.Frozen = True
        Me.c03297PRINELIN010F010.HeaderText = "物"
        Me.c03297PRINELIN010F010.Name = COL_LUPD_MNGITEM_RNM
        Me.c03297PRINELIN010F010.ReadOnly = True
        Me.c03297PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.c03297PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c03297PRINELIN010F010.ToolTipText = "管理物"
        Me.c03297PRINELIN010F010.Width = 70
        '
        'c07297PRINELIN010F010
        '
        Me.c07297PRINELIN010F010.DataPropertyName = "DIV1_RNM"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        Me.c07297PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle2
        Me.c07297PRINELIN010F010.HeaderText = DIV1_TEXT
        Me.c07297PRINELIN010F010.Name = COL_LUPD_DIV1_RNM
        Me.c07297PRINELIN010F010.ReadOnly = True
        Me.c07297PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c07297PRINELIN010F010.ToolTipText = DIV1_TEXT
        Me.c07297PRINELIN010F010.Width = 90
        '
        'c08297PRINELIN010F010
        '
        Me.c08297PRINELIN010F010.DataPropertyName = "DIV2_RNM"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        Me.c08297PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle3
        Me.c08297PRINELIN010F010.HeaderText = DIV2_TEXT
        Me.c08297PRINELIN010F010.Name = COL_LUPD_DIV2_RNM
        Me.c08297PRINELIN010F010.ReadOnly = True
        Me.c08297PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c08297PRINELIN010F010.ToolTipText = DIV2_TEXT
        Me.c08297PRINELIN010F010.Width = 90
        '
        'c04297PRINELIN010F010
        '
        Me.c04297PRINELIN010F010.DataPropertyName = "PATIENT_NO"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        Me.c04297PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle4
        Me.c04297PRINELIN010F010.HeaderText = "患者番号"
        Me.c04297PRINELIN010F010.Name = COL_LUPD_PATIENT_NO
        Me.c04297PRINELIN010F010.ReadOnly = True
        Me.c04297PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c04297PRINELIN010F010.ToolTipText = "患者番号"
        Me.c04297PRINELIN010F010.Width = 90
        '
        'c05297PRINELIN010F010
        '
        Me.c05297PRINELIN010F010.DataPropertyName = "BYOREKI_NO"
        Me.c05297PRINELIN010F010.HeaderText = "物番号"
        Me.c05297PRINELIN010F010.Name = COL_LUPD_BYOREKI_NO
        Me.c05297PRINELIN010F010.ReadOnly = True
        Me.c05297PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c05297PRINELIN010F010.ToolTipText = "物番号"
        Me.c05297PRINELIN010F010.Width = 90
        '
        'c06297PRINELIN010F010
        '
        Me.c06297PRINELIN010F010.DataPropertyName = "PATIENT_NM"
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        Me.c06297PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle5
        Me.c06297PRINELIN010F010.HeaderText = STAFF_TEXT_TITLE
        Me.c06297PRINELIN010F010.Name = "c06297PRINELIN010F010"
        Me.c06297PRINELIN010F010.ReadOnly = True
        Me.c06297PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.c06297PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c06297PRINELIN010F010.ToolTipText = STAFF_TEXT_TITLE
        Me.c06297PRINELIN010F010.Width = 120
        '
        'c09297PRINELIN010F010
        '
        Me.c09297PRINELIN010F010.DataPropertyName = "ISSUE_DT"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c09297PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle6
        Me.c09297PRINELIN010F010.HeaderText = "貸出日"
        Me.c09297PRINELIN010F010.Name = "c09297PRINELIN010F010"
        Me.c09297PRINELIN010F010.ReadOnly = True
        Me.c09297PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c09297PRINELIN010F010.ToolTipText = "貸出日"
        Me.c09297PRINELIN010F010.Width = 90
        '
        'c10297PRINELIN010F010
        '
        Me.c10297PRINELIN010F010.DataPropertyName = "LENDAIM_RNM"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        Me.c10297PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle7
        Me.c10297PRINELIN010F010.HeaderText = "目的"
        Me.c10297PRINELIN010F010.Name = "c10297PRINELIN010F010"
        Me.c10297PRINELIN010F010.ReadOnly = True
        Me.c10297PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c10297PRINELIN010F010.ToolTipText = "貸出目的"
        Me.c10297PRINELIN010F010.Width = 60
        '
        'c11297PRINELIN010F010
        '
        Me.c11297PRINELIN010F010.DataPropertyName = "LCT_NM"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        Me.c11297PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle9
        Me.c11297PRINELIN010F010.HeaderText = "貸場"
        Me.c11297PRINELIN010F010.Name = "c11297PRINELIN010F010"
        Me.c11297PRINELIN010F010.ReadOnly = True
        Me.c11297PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c11297PRINELIN010F010.ToolTipText = "貸出場所"
        Me.c11297PRINELIN010F010.Width = 120
        '
        'c12297PRINELIN010F010
        '
        Me.c12297PRINELIN010F010.DataPropertyName = "BORROWER_NM"
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        Me.c12297PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle10
        Me.c12297PRINELIN010F010.HeaderText = "借用者"
        Me.c12297PRINELIN010F010.Name = "c12297PRINELIN010F010"
        Me.c12297PRINELIN010F010.ReadOnly = True
        Me.c12297PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c12297PRINELIN010F010.ToolTipText = "借用者"
        Me.c12297PRINELIN010F010.Width = 120
        '
        'c13297PRINELIN010F010
        '
        Me.c13297PRINELIN010F010.DataPropertyName = "EXPECTBACK_DT"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        Me.c13297PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle11
        Me.c13297PRINELIN010F010.HeaderText = "返却予定日"
        Me.c13297PRINELIN010F010.Name = "c13297PRINELIN010F010"
        Me.c13297PRINELIN010F010.ReadOnly = True
        Me.c13297PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c13297PRINELIN010F010.ToolTipText = "返却予定日"
        Me.c13297PRINELIN010F010.Width = 95
        '
        'c14297PRINELIN010F010
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        Me.c14297PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle12
        Me.c14297PRINELIN010F010.HeaderText = ""
        Me.c14297PRINELIN010F010.ImageIdx = XCM.clsBmp.Enum_BmpType.TrushCan
        Me.c14297PRINELIN010F010.Name = COL_LUPD_TRUSHCAN
        Me.c14297PRINELIN010F010.ReadOnly = True
        Me.c14297PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c14297PRINELIN010F010.Width = 21
        '
        'c15297PRINELIN010F010
        '
        Me.c15297PRINELIN010F010.DataPropertyName = "MNGITEM_CD"
        Me.c15297PRINELIN010F010.HeaderText = ""
        Me.c15297PRINELIN010F010.Name = COL_LUPD_MNGITEM_CD
        Me.c15297PRINELIN010F010.ReadOnly = True
        Me.c15297PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c15297PRINELIN010F010.Visible = False
        '
        'c16297PRINELIN010F010
        '
        Me.c16297PRINELIN010F010.DataPropertyName = "UPDATED"
        Me.c16297PRINELIN010F010.HeaderText = ""
        Me.c16297PRINELIN010F010.Name = COL_LUPD_UPDATED
        Me.c16297PRINELIN010F010.ReadOnly = True
        Me.c16297PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c16297PRINELIN010F010.Visible = False
        '
        'c17297PRINELIN010F010
        '
        Me.c17297PRINELIN010F010.DataPropertyName = "SERIAL_NO"
        Me.c17297PRINELIN010F010.HeaderText = ""
        Me.c17297PRINELIN010F010.Name = COL_LUPD_SERIAL_NO
        Me.c17297PRINELIN010F010.ReadOnly = True
        Me.c17297PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c17297PRINELIN010F010.Visible = False
        '
        'btn292PRINELIN010F010
        '
        Me.btn292PRINELIN010F010.Location = New System.Drawing.Point(509, 65)
        Me.btn292PRINELIN010F010.Name = "btn292PRINELIN010F010"
        Me.btn292PRINELIN010F010.Size = New System.Drawing.Size(125, 23)
        Me.btn292PRINELIN010F010.TabIndex = 7
        Me.btn292PRINELIN010F010.TabStop = False
        Me.btn292PRINELIN010F010.Text = "全クリア"
        Me.btn292PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn291PRINELIN010F010
        '
        Me.btn291PRINELIN010F010.Location = New System.Drawing.Point(382, 65)
        Me.btn291PRINELIN010F010.Name = "btn291PRINELIN010F010"
        Me.btn291PRINELIN010F010.Size = New System.Drawing.Size(125, 23)
        Me.btn291PRINELIN010F010.TabIndex = 6
        Me.btn291PRINELIN010F010.TabStop = False
        Me.btn291PRINELIN010F010.Text = "選択外クリア"
        Me.btn291PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn290PRINELIN010F010
        '
        Me.btn290PRINELIN010F010.Location = New System.Drawing.Point(255, 65)
        Me.btn290PRINELIN010F010.Name = "btn290PRINELIN010F010"
        Me.btn290PRINELIN010F010.Size = New System.Drawing.Size(125, 23)
        Me.btn290PRINELIN010F010.TabIndex = 5
        Me.btn290PRINELIN010F010.TabStop = False
        Me.btn290PRINELIN010F010.Text = "並べ替え"
        Me.btn290PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn289PRINELIN010F010
        '
        Me.btn289PRINELIN010F010.Location = New System.Drawing.Point(129, 65)
        Me.btn289PRINELIN010F010.Name = "btn289PRINELIN010F010"
        Me.btn289PRINELIN010F010.Size = New System.Drawing.Size(125, 23)
        Me.btn289PRINELIN010F010.TabIndex = 4
        Me.btn289PRINELIN010F010.TabStop = False
        Me.btn289PRINELIN010F010.Text = "全解除"
        Me.btn289PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn288PRINELIN010F010
        '
        Me.btn288PRINELIN010F010.Location = New System.Drawing.Point(2, 65)
        Me.btn288PRINELIN010F010.Name = "btn288PRINELIN010F010"
        Me.btn288PRINELIN010F010.Size = New System.Drawing.Size(125, 23)
        Me.btn288PRINELIN010F010.TabIndex = 3
        Me.btn288PRINELIN010F010.TabStop = False
        Me.btn288PRINELIN010F010.Text = "全選択"
        Me.btn288PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'lbl296PRINELIN010F010
        '
        Me.lbl296PRINELIN010F010.AutoSize = True
        Me.lbl296PRINELIN010F010.Location = New System.Drawing.Point(1112, 69)
        Me.lbl296PRINELIN010F010.Name = "lbl296PRINELIN010F010"
        Me.lbl296PRINELIN010F010.Size = New System.Drawing.Size(23, 15)
        Me.lbl296PRINELIN010F010.TabIndex = 11
        Me.lbl296PRINELIN010F010.Text = "件"
        '
        'lbl294PRINELIN010F010
        '
        Me.lbl294PRINELIN010F010.AutoSize = True
        Me.lbl294PRINELIN010F010.Location = New System.Drawing.Point(1003, 69)
        Me.lbl294PRINELIN010F010.Name = "lbl294PRINELIN010F010"
        Me.lbl294PRINELIN010F010.Size = New System.Drawing.Size(15, 15)
        Me.lbl294PRINELIN010F010.TabIndex = 9
        Me.lbl294PRINELIN010F010.Text = "/"
        '
        'lbl295PRINELIN010F010
        '
        Me.lbl295PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl295PRINELIN010F010.Location = New System.Drawing.Point(1026, 66)
        Me.lbl295PRINELIN010F010.Name = "lbl295PRINELIN010F010"
        Me.lbl295PRINELIN010F010.Size = New System.Drawing.Size(79, 21)
        Me.lbl295PRINELIN010F010.TabIndex = 10
        Me.lbl295PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl293PRINELIN010F010
        '
        Me.lbl293PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl293PRINELIN010F010.Location = New System.Drawing.Point(918, 66)
        Me.lbl293PRINELIN010F010.Name = "lbl293PRINELIN010F010"
        Me.lbl293PRINELIN010F010.Size = New System.Drawing.Size(79, 21)
        Me.lbl293PRINELIN010F010.TabIndex = 9
        Me.lbl293PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk287PRINELIN010F010
        '
        Me.chk287PRINELIN010F010.Location = New System.Drawing.Point(929, 33)
        Me.chk287PRINELIN010F010.Name = "chk287PRINELIN010F010"
        Me.chk287PRINELIN010F010.Size = New System.Drawing.Size(154, 19)
        Me.chk287PRINELIN010F010.TabIndex = 2
        Me.chk287PRINELIN010F010.Text = "表示と同時に選択"
        Me.chk287PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'grp279PRINELIN010F010
        '
        Me.grp279PRINELIN010F010.Controls.Add(Me.rdo397PRINELIN010F010)
        Me.grp279PRINELIN010F010.Controls.Add(Me.rdo281PRINELIN010F010)
        Me.grp279PRINELIN010F010.Controls.Add(Me.rdo280PRINELIN010F010)
        Me.grp279PRINELIN010F010.Controls.Add(Me.msk282PRINELIN010F010)
        Me.grp279PRINELIN010F010.Location = New System.Drawing.Point(3, -2)
        Me.grp279PRINELIN010F010.Name = "grp279PRINELIN010F010"
        Me.grp279PRINELIN010F010.Size = New System.Drawing.Size(310, 65)
        Me.grp279PRINELIN010F010.TabIndex = 0
        Me.grp279PRINELIN010F010.TabStop = False
        '
        'rdo397PRINELIN010F010
        '
        Me.rdo397PRINELIN010F010.ForeColor = System.Drawing.Color.Blue
        Me.rdo397PRINELIN010F010.Location = New System.Drawing.Point(198, 12)
        Me.rdo397PRINELIN010F010.Name = "rdo397PRINELIN010F010"
        Me.rdo397PRINELIN010F010.Size = New System.Drawing.Size(107, 19)
        Me.rdo397PRINELIN010F010.TabIndex = 2
        Me.rdo397PRINELIN010F010.Text = "バーコード"
        Me.rdo397PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'rdo281PRINELIN010F010
        '
        Me.rdo281PRINELIN010F010.ForeColor = System.Drawing.Color.Blue
        Me.rdo281PRINELIN010F010.Location = New System.Drawing.Point(103, 12)
        Me.rdo281PRINELIN010F010.Name = "rdo281PRINELIN010F010"
        Me.rdo281PRINELIN010F010.Size = New System.Drawing.Size(DGV_HIGH, 19)
        Me.rdo281PRINELIN010F010.TabIndex = 1
        Me.rdo281PRINELIN010F010.Text = "伝票番号"
        Me.rdo281PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'rdo280PRINELIN010F010
        '
        Me.rdo280PRINELIN010F010.Checked = True
        Me.rdo280PRINELIN010F010.ForeColor = System.Drawing.Color.Blue
        Me.rdo280PRINELIN010F010.Location = New System.Drawing.Point(8, 12)
        Me.rdo280PRINELIN010F010.Name = "rdo280PRINELIN010F010"
        Me.rdo280PRINELIN010F010.Size = New System.Drawing.Size(DGV_HIGH, 19)
        Me.rdo280PRINELIN010F010.TabIndex = 0
        Me.rdo280PRINELIN010F010.TabStop = True
        Me.rdo280PRINELIN010F010.Text = "患者番号"
        Me.rdo280PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'msk282PRINELIN010F010
        '
        Me.msk282PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msk282PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.msk282PRINELIN010F010.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.msk282PRINELIN010F010.Location = New System.Drawing.Point(8, 35)
        Me.msk282PRINELIN010F010.Mask = "9999999999"
        Me.msk282PRINELIN010F010.Name = "msk282PRINELIN010F010"
        Me.msk282PRINELIN010F010.ResetOnSpace = False
        Me.msk282PRINELIN010F010.Size = New System.Drawing.Size(87, 22)
        Me.msk282PRINELIN010F010.TabIndex = 3
        '
        'lbl307PRINELIN010F010
        '
        Me.lbl307PRINELIN010F010.AutoSize = True
        Me.lbl307PRINELIN010F010.Location = New System.Drawing.Point(34, 456)
        Me.lbl307PRINELIN010F010.Name = "lbl307PRINELIN010F010"
        Me.lbl307PRINELIN010F010.Size = New System.Drawing.Size(103, 15)
        Me.lbl307PRINELIN010F010.TabIndex = 22
        Me.lbl307PRINELIN010F010.Text = "自由コンボ２"
        '
        'lbl304PRINELIN010F010
        '
        Me.lbl304PRINELIN010F010.AutoSize = True
        Me.lbl304PRINELIN010F010.Location = New System.Drawing.Point(34, 430)
        Me.lbl304PRINELIN010F010.Name = "lbl304PRINELIN010F010"
        Me.lbl304PRINELIN010F010.Size = New System.Drawing.Size(103, 15)
        Me.lbl304PRINELIN010F010.TabIndex = 19
        Me.lbl304PRINELIN010F010.Text = "自由コンボ１"
        '
        'txt323PRINELIN010F010
        '
        Me.txt323PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt323PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt323PRINELIN010F010.Location = New System.Drawing.Point(854, 400)
        Me.txt323PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txt323PRINELIN010F010.MaxLength = 20
        Me.txt323PRINELIN010F010.Name = "txt323PRINELIN010F010"
        Me.txt323PRINELIN010F010.Size = New System.Drawing.Size(165, 22)
        Me.txt323PRINELIN010F010.TabIndex = 38
        '
        'txt320PRINELIN010F010
        '
        Me.txt320PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt320PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt320PRINELIN010F010.Location = New System.Drawing.Point(854, 375)
        Me.txt320PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txt320PRINELIN010F010.MaxLength = 20
        Me.txt320PRINELIN010F010.Name = "txt320PRINELIN010F010"
        Me.txt320PRINELIN010F010.Size = New System.Drawing.Size(165, 22)
        Me.txt320PRINELIN010F010.TabIndex = 35
        '
        'dte313PRINELIN010F010
        '
        Me.dte313PRINELIN010F010.DateValue = New Date(CType(0, Long))
        Me.dte313PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte313PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte313PRINELIN010F010.Location = New System.Drawing.Point(474, 399)
        Me.dte313PRINELIN010F010.Name = "dte313PRINELIN010F010"
        Me.dte313PRINELIN010F010.Size = New System.Drawing.Size(113, 24)
        Me.dte313PRINELIN010F010.TabIndex = 28
        '
        'dte311PRINELIN010F010
        '
        Me.dte311PRINELIN010F010.DateValue = New Date(CType(0, Long))
        Me.dte311PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte311PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte311PRINELIN010F010.Location = New System.Drawing.Point(474, 373)
        Me.dte311PRINELIN010F010.Name = "dte311PRINELIN010F010"
        Me.dte311PRINELIN010F010.Size = New System.Drawing.Size(113, 24)
        Me.dte311PRINELIN010F010.TabIndex = 26
        '
        'txt317PRINELIN010F010
        '
        Me.txt317PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt317PRINELIN010F010.Location = New System.Drawing.Point(474, 452)
        Me.txt317PRINELIN010F010.MaxLength = 10
        Me.txt317PRINELIN010F010.Name = "txt317PRINELIN010F010"
        Me.txt317PRINELIN010F010.Size = New System.Drawing.Size(169, 22)
        Me.txt317PRINELIN010F010.TabIndex = 32
        '
        'txt315PRINELIN010F010
        '
        Me.txt315PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt315PRINELIN010F010.Location = New System.Drawing.Point(474, 426)
        Me.txt315PRINELIN010F010.MaxLength = 10
        Me.txt315PRINELIN010F010.Name = "txt315PRINELIN010F010"
        Me.txt315PRINELIN010F010.Size = New System.Drawing.Size(169, 22)
        Me.txt315PRINELIN010F010.TabIndex = 30
        '
        'txt327PRINELIN010F010
        '
        Me.txt327PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt327PRINELIN010F010.Location = New System.Drawing.Point(135, 479)
        Me.txt327PRINELIN010F010.MaxLength = 100
        Me.txt327PRINELIN010F010.Name = "txt327PRINELIN010F010"
        Me.txt327PRINELIN010F010.Size = New System.Drawing.Size(883, 22)
        Me.txt327PRINELIN010F010.TabIndex = 42
        '
        'txt303PRINELIN010F010
        '
        Me.txt303PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt303PRINELIN010F010.Location = New System.Drawing.Point(186, 400)
        Me.txt303PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txt303PRINELIN010F010.MaxLength = 10
        Me.txt303PRINELIN010F010.Name = "txt303PRINELIN010F010"
        Me.txt303PRINELIN010F010.Size = New System.Drawing.Size(167, 22)
        Me.txt303PRINELIN010F010.TabIndex = 18
        '
        'PRINELIN010F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1154, 696)
        Me.Controls.Add(Me.tab001PRINELIN010F010)
        Me.HeaderButtonCount = 3
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "PRINELIN010F010"
        Me.Text = "登録／貸出"
        Me.Title = "登 録 ／ 貸 出"
        Me.Controls.SetChildIndex(Me.tab001PRINELIN010F010, 0)
        Me.Controls.SetChildIndex(Me.pnl001PRINELIN000F010, 0)
        Me.pnl001PRINELIN000F010.ResumeLayout(False)
        Me.pnl001PRINELIN000F010.PerformLayout()
        Me.tab001PRINELIN010F010.ResumeLayout(False)
        Me.tpg002PRINELIN010F010.ResumeLayout(False)
        Me.tpg002PRINELIN010F010.PerformLayout()
        Me.spl381PRINELIN010F010.Panel1.ResumeLayout(False)
        Me.spl381PRINELIN010F010.Panel2.ResumeLayout(False)
        Me.spl381PRINELIN010F010.Panel2.PerformLayout()
        CType(Me.spl381PRINELIN010F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spl381PRINELIN010F010.ResumeLayout(False)
        CType(Me.dgv063PRINELIN010F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlp382PRINELIN010F010.ResumeLayout(False)
        CType(Me.dgv386PRINELIN010F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl383PRINELIN010F010.ResumeLayout(False)
        Me.grp003PRINELIN010F010.ResumeLayout(False)
        Me.grp003PRINELIN010F010.PerformLayout()
        Me.pnl004PRINELIN010F010.ResumeLayout(False)
        Me.pnl004PRINELIN010F010.PerformLayout()
        Me.grp054PRINELIN010F010.ResumeLayout(False)
        Me.pnl356PRINELIN010F010.ResumeLayout(False)
        Me.grp073PRINELIN010F010.ResumeLayout(False)
        Me.pnl355PRINELIN010F010.ResumeLayout(False)
        Me.tpg400PRINELIN010F010.ResumeLayout(False)
        Me.tpg400PRINELIN010F010.PerformLayout()
        CType(Me.dgv420PRINELIN010F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp460PRINELIN010F010.ResumeLayout(False)
        Me.grp460PRINELIN010F010.PerformLayout()
        Me.grp473PRINELIN010F010.ResumeLayout(False)
        Me.pnl478PRINELIN010F010.ResumeLayout(False)
        Me.grp485PRINELIN010F010.ResumeLayout(False)
        Me.pnl477PRINELIN010F010.ResumeLayout(False)
        Me.grp421PRINELIN010F010.ResumeLayout(False)
        Me.grp421PRINELIN010F010.PerformLayout()
        Me.grp401PRINELIN010F010.ResumeLayout(False)
        Me.grp401PRINELIN010F010.PerformLayout()
        Me.tpg077PRINELIN010F010.ResumeLayout(False)
        Me.tpg077PRINELIN010F010.PerformLayout()
        Me.pnl362PRINELIN010F010.ResumeLayout(False)
        Me.pnl360PRINELIN010F010.ResumeLayout(False)
        Me.pnl361PRINELIN010F010.ResumeLayout(False)
        Me.pnl359PRINELIN010F010.ResumeLayout(False)
        Me.pnl358PRINELIN010F010.ResumeLayout(False)
        Me.pnl357PRINELIN010F010.ResumeLayout(False)
        Me.grp350PRINELIN010F010.ResumeLayout(False)
        Me.grp350PRINELIN010F010.PerformLayout()
        Me.grp154PRINELIN010F010.ResumeLayout(False)
        CType(Me.dgv104PRINELIN010F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpg159PRINELIN010F010.ResumeLayout(False)
        Me.tpg159PRINELIN010F010.PerformLayout()
        Me.pnl365PRINELIN010F010.ResumeLayout(False)
        Me.grp197PRINELIN010F010.ResumeLayout(False)
        Me.pnl364PRINELIN010F010.ResumeLayout(False)
        CType(Me.dgv178PRINELIN010F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp160PRINELIN010F010.ResumeLayout(False)
        Me.grp160PRINELIN010F010.PerformLayout()
        Me.tpg201PRINELIN010F010.ResumeLayout(False)
        Me.tpg201PRINELIN010F010.PerformLayout()
        Me.pnl368PRINELIN010F010.ResumeLayout(False)
        Me.grp275PRINELIN010F010.ResumeLayout(False)
        Me.pnl367PRINELIN010F010.ResumeLayout(False)
        Me.grp262PRINELIN010F010.ResumeLayout(False)
        CType(Me.dgv220PRINELIN010F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp202PRINELIN010F010.ResumeLayout(False)
        Me.grp202PRINELIN010F010.PerformLayout()
        Me.grp221PRINELIN010F010.ResumeLayout(False)
        Me.grp221PRINELIN010F010.PerformLayout()
        Me.tpg278PRINELIN010F010.ResumeLayout(False)
        Me.tpg278PRINELIN010F010.PerformLayout()
        Me.pnl374PRINELIN010F010.ResumeLayout(False)
        Me.pnl373PRINELIN010F010.ResumeLayout(False)
        Me.pnl375PRINELIN010F010.ResumeLayout(False)
        Me.pnl372PRINELIN010F010.ResumeLayout(False)
        Me.pnl371PRINELIN010F010.ResumeLayout(False)
        Me.pnl370PRINELIN010F010.ResumeLayout(False)
        Me.grp347PRINELIN010F010.ResumeLayout(False)
        CType(Me.dgv297PRINELIN010F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp279PRINELIN010F010.ResumeLayout(False)
        Me.grp279PRINELIN010F010.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
