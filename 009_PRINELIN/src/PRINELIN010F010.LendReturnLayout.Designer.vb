Partial Public Class PRINELIN010F010
    Inherits PRINELIN000F010

    '''<summary>
    ''' デザイナーのサポートに必要なメソッドです。コードエディターで変更しないでください。
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()

        lbl103PRINELIN010F010.Location = New System.Drawing.Point(1112, 69)
        lbl103PRINELIN010F010.Name = "lbl103PRINELIN010F010"
        lbl103PRINELIN010F010.Size = New System.Drawing.Size(23, 15)
        lbl103PRINELIN010F010.TabIndex = 12
        lbl103PRINELIN010F010.Text = "件"
        '
        'lbl101PRINELIN010F010
        '
        lbl101PRINELIN010F010.AutoSize = True
        lbl101PRINELIN010F010.Location = New System.Drawing.Point(1003, 69)
        lbl101PRINELIN010F010.Name = "lbl101PRINELIN010F010"
        lbl101PRINELIN010F010.Size = New System.Drawing.Size(15, 15)
        lbl101PRINELIN010F010.TabIndex = 10
        lbl101PRINELIN010F010.Text = "/"
        '
        'lbl117PRINELIN010F010
        '
        lbl117PRINELIN010F010.AutoSize = True
        lbl117PRINELIN010F010.ForeColor = System.Drawing.Color.Blue
        lbl117PRINELIN010F010.Location = New System.Drawing.Point(386, 378)
        lbl117PRINELIN010F010.Name = "lbl117PRINELIN010F010"
        lbl117PRINELIN010F010.Size = New System.Drawing.Size(55, 15)
        lbl117PRINELIN010F010.TabIndex = 26
        lbl117PRINELIN010F010.Text = "貸出日"

        'btn139PRINELIN010F010
        '
        btn139PRINELIN010F010.Location = New System.Drawing.Point(445, 525)
        btn139PRINELIN010F010.Name = "btn139PRINELIN010F010"
        btn139PRINELIN010F010.Size = New System.Drawing.Size(85, 40)
        btn139PRINELIN010F010.TabIndex = 48
        btn139PRINELIN010F010.TabStop = False
        btn139PRINELIN010F010.Text = BUTTON_LEND
        btn139PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn138PRINELIN010F010
        '
        btn138PRINELIN010F010.Location = New System.Drawing.Point(1051, 378)
        btn138PRINELIN010F010.Name = "btn138PRINELIN010F010"
        btn138PRINELIN010F010.Size = New System.Drawing.Size(85, 40)
        btn138PRINELIN010F010.TabIndex = 47
        btn138PRINELIN010F010.TabStop = False
        btn138PRINELIN010F010.Text = "貸出情報" & vbCrLf & "ｸﾘｱ(&M)"
        btn138PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'txt134PRINELIN010F010
        '
        txt134PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.[On]
        txt134PRINELIN010F010.Location = New System.Drawing.Point(135, 479)
        txt134PRINELIN010F010.MaxLength = 100
        txt134PRINELIN010F010.Name = "txt134PRINELIN010F010"
        txt134PRINELIN010F010.Size = New System.Drawing.Size(884, 22)
        txt134PRINELIN010F010.TabIndex = 43
        '
        'lbl133PRINELIN010F010
        '
        lbl133PRINELIN010F010.AutoSize = True
        lbl133PRINELIN010F010.Location = New System.Drawing.Point(34, 482)
        lbl133PRINELIN010F010.Name = "lbl133PRINELIN010F010"
        lbl133PRINELIN010F010.Size = New System.Drawing.Size(71, 15)
        lbl133PRINELIN010F010.TabIndex = 42
        lbl133PRINELIN010F010.Text = "コメント"

        'cmb115PRINELIN010F010
        '
        cmb115PRINELIN010F010.ColWidths = New String() {"2", "20"}
        cmb115PRINELIN010F010.DisplayMember = "CMB_CD"
        cmb115PRINELIN010F010.DisplayMemberEx = "CMBCNT_NM"
        cmb115PRINELIN010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        cmb115PRINELIN010F010.DropDownWidth = 208
        cmb115PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        cmb115PRINELIN010F010.Items.AddRange(New Object() {"01", "02"})
        cmb115PRINELIN010F010.LinkControl = "lbl116PRINELIN010F010"
        cmb115PRINELIN010F010.Location = New System.Drawing.Point(135, 452)
        cmb115PRINELIN010F010.MaxLength = 2
        cmb115PRINELIN010F010.Name = "cmb115PRINELIN010F010"
        cmb115PRINELIN010F010.Size = New System.Drawing.Size(48, 23)
        cmb115PRINELIN010F010.TabIndex = 24
        cmb115PRINELIN010F010.ValueMember = "CMB_CD"
        '
        'cmb112PRINELIN010F010
        '
        cmb112PRINELIN010F010.ColWidths = New String() {"2", "20"}
        cmb112PRINELIN010F010.DisplayMember = "CMB_CD"
        cmb112PRINELIN010F010.DisplayMemberEx = "CMBCNT_NM"
        cmb112PRINELIN010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        cmb112PRINELIN010F010.DropDownWidth = 208
        cmb112PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        cmb112PRINELIN010F010.Items.AddRange(New Object() {"01", "02"})
        cmb112PRINELIN010F010.LinkControl = "lbl113PRINELIN010F010"
        cmb112PRINELIN010F010.Location = New System.Drawing.Point(135, 426)
        cmb112PRINELIN010F010.MaxLength = 2
        cmb112PRINELIN010F010.Name = "cmb112PRINELIN010F010"
        cmb112PRINELIN010F010.Size = New System.Drawing.Size(48, 23)
        cmb112PRINELIN010F010.TabIndex = 21
        cmb112PRINELIN010F010.ValueMember = "CMB_CD"
        '
        'lbl116PRINELIN010F010
        '
        lbl116PRINELIN010F010.AutoEllipsis = True
        lbl116PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        lbl116PRINELIN010F010.Location = New System.Drawing.Point(186, 452)
        lbl116PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        lbl116PRINELIN010F010.Name = "lbl116PRINELIN010F010"
        lbl116PRINELIN010F010.Size = New System.Drawing.Size(167, 23)
        lbl116PRINELIN010F010.TabIndex = 25
        lbl116PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl113PRINELIN010F010
        '
        lbl113PRINELIN010F010.AutoEllipsis = True
        lbl113PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        lbl113PRINELIN010F010.Location = New System.Drawing.Point(186, 426)
        lbl113PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        lbl113PRINELIN010F010.Name = "lbl113PRINELIN010F010"
        lbl113PRINELIN010F010.Size = New System.Drawing.Size(167, 23)
        lbl113PRINELIN010F010.TabIndex = 22
        lbl113PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl108PRINELIN010F010
        '
        lbl108PRINELIN010F010.AutoSize = True
        lbl108PRINELIN010F010.Location = New System.Drawing.Point(34, 404)
        lbl108PRINELIN010F010.Name = "lbl108PRINELIN010F010"
        lbl108PRINELIN010F010.Size = New System.Drawing.Size(39, 15)
        lbl108PRINELIN010F010.TabIndex = 17
        lbl108PRINELIN010F010.Text = "場所"
        '
        'lbl105PRINELIN010F010
        '
        lbl105PRINELIN010F010.AutoSize = True
        lbl105PRINELIN010F010.Location = New System.Drawing.Point(34, 378)
        lbl105PRINELIN010F010.Name = "lbl105PRINELIN010F010"
        lbl105PRINELIN010F010.Size = New System.Drawing.Size(39, 15)
        lbl105PRINELIN010F010.TabIndex = 14
        lbl105PRINELIN010F010.Text = "目的"

        'cmb109PRINELIN010F010
        '
        cmb109PRINELIN010F010.ColWidths = New String() {"3", "20"}
        cmb109PRINELIN010F010.DisplayMember = "LCT_CD"
        cmb109PRINELIN010F010.DisplayMemberEx = "LCT_NM"
        cmb109PRINELIN010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        cmb109PRINELIN010F010.DropDownWidth = 216
        cmb109PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        cmb109PRINELIN010F010.Items.AddRange(New Object() {"01", "02"})
        cmb109PRINELIN010F010.LinkControl = "txt110PRINELIN010F010"
        cmb109PRINELIN010F010.LinkControlClearFlg = False
        cmb109PRINELIN010F010.Location = New System.Drawing.Point(135, 400)
        cmb109PRINELIN010F010.MaxLength = 3
        cmb109PRINELIN010F010.Name = "cmb109PRINELIN010F010"
        cmb109PRINELIN010F010.Size = New System.Drawing.Size(48, 23)
        cmb109PRINELIN010F010.TabIndex = 18
        cmb109PRINELIN010F010.ValueMember = "LCT_CD"
        '
        'cmb106PRINELIN010F010
        '
        cmb106PRINELIN010F010.ColWidths = New String() {"2", "20"}
        cmb106PRINELIN010F010.DisplayMember = "LENDAIM_CD"
        cmb106PRINELIN010F010.DisplayMemberEx = "LENDAIM_NM"
        cmb106PRINELIN010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        cmb106PRINELIN010F010.DropDownWidth = 208
        cmb106PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        cmb106PRINELIN010F010.LinkControl = "lbl107PRINELIN010F010"
        cmb106PRINELIN010F010.Location = New System.Drawing.Point(135, 374)
        cmb106PRINELIN010F010.MaxLength = 2
        cmb106PRINELIN010F010.Name = "cmb106PRINELIN010F010"
        cmb106PRINELIN010F010.Size = New System.Drawing.Size(48, 23)
        cmb106PRINELIN010F010.TabIndex = 15
        cmb106PRINELIN010F010.ValueMember = "LENDAIM_CD"
        '
        'txt110PRINELIN010F010
        '
        txt110PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        txt110PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.[On]
        txt110PRINELIN010F010.Location = New System.Drawing.Point(186, 400)
        txt110PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        txt110PRINELIN010F010.MaxLength = 10
        txt110PRINELIN010F010.Name = "txt110PRINELIN010F010"
        txt110PRINELIN010F010.Size = New System.Drawing.Size(167, 22)
        txt110PRINELIN010F010.TabIndex = 19
        '
        'lbl102PRINELIN010F010
        '
        lbl102PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        lbl102PRINELIN010F010.Location = New System.Drawing.Point(1026, 66)
        lbl102PRINELIN010F010.Name = "lbl102PRINELIN010F010"
        lbl102PRINELIN010F010.Size = New System.Drawing.Size(79, 21)
        lbl102PRINELIN010F010.TabIndex = 11
        lbl102PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl100PRINELIN010F010
        '
        lbl100PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        lbl100PRINELIN010F010.Location = New System.Drawing.Point(918, 66)
        lbl100PRINELIN010F010.Name = "lbl100PRINELIN010F010"
        lbl100PRINELIN010F010.Size = New System.Drawing.Size(79, 21)
        lbl100PRINELIN010F010.TabIndex = 10
        lbl100PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl107PRINELIN010F010
        '
        lbl107PRINELIN010F010.AutoEllipsis = True
        lbl107PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        lbl107PRINELIN010F010.Location = New System.Drawing.Point(186, 374)
        lbl107PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        lbl107PRINELIN010F010.Name = "lbl107PRINELIN010F010"
        lbl107PRINELIN010F010.Size = New System.Drawing.Size(167, 23)
        lbl107PRINELIN010F010.TabIndex = 16
        lbl107PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk094PRINELIN010F010
        '
        chk094PRINELIN010F010.Location = New System.Drawing.Point(929, 33)
        chk094PRINELIN010F010.Name = "chk094PRINELIN010F010"
        chk094PRINELIN010F010.Size = New System.Drawing.Size(154, 19)
        chk094PRINELIN010F010.TabIndex = 3
        chk094PRINELIN010F010.Text = "表示と同時に選択"
        chk094PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'chk093PRINELIN010F010
        '
        chk093PRINELIN010F010.Location = New System.Drawing.Point(929, 11)
        chk093PRINELIN010F010.Name = "chk093PRINELIN010F010"
        chk093PRINELIN010F010.Size = New System.Drawing.Size(202, 19)
        chk093PRINELIN010F010.TabIndex = 2
        chk093PRINELIN010F010.Text = "貸出できるもののみ表示"
        chk093PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'chk132PRINELIN010F010
        '
        chk132PRINELIN010F010.Location = New System.Drawing.Point(676, 455)
        chk132PRINELIN010F010.Name = "chk132PRINELIN010F010"
        chk132PRINELIN010F010.Size = New System.Drawing.Size(138, 19)
        chk132PRINELIN010F010.TabIndex = 41
        chk132PRINELIN010F010.Text = "自由チェック２"
        chk132PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'chk131PRINELIN010F010
        '
        chk131PRINELIN010F010.Location = New System.Drawing.Point(676, 428)
        chk131PRINELIN010F010.Name = "chk131PRINELIN010F010"
        chk131PRINELIN010F010.Size = New System.Drawing.Size(138, 19)
        chk131PRINELIN010F010.TabIndex = 40
        chk131PRINELIN010F010.Text = "自由チェック１"
        chk131PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'dgv104PRINELIN010F010
        '
        dgv104PRINELIN010F010.AllowUserToAddRows = False
        dgv104PRINELIN010F010.AllowUserToDeleteRows = False
        dgv104PRINELIN010F010.AllowUserToResizeRows = False
        dgv104PRINELIN010F010.ColumnHeadersHeight = 21
        dgv104PRINELIN010F010.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        dgv104PRINELIN010F010.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {c01104PRINELIN010F010, c02104PRINELIN010F010, c03104PRINELIN010F010, c07104PRINELIN010F010, c08104PRINELIN010F010, c04104PRINELIN010F010, c05104PRINELIN010F010, c06104PRINELIN010F010, c09104PRINELIN010F010, c10104PRINELIN010F010, c11104PRINELIN010F010, c12104PRINELIN010F010, c21104PRINELIN010F010, c22104PRINELIN010F010, c23104PRINELIN010F010, c24104PRINELIN010F010, c25104PRINELIN010F010, c26104PRINELIN010F010, c27104PRINELIN010F010, c28104PRINELIN010F010, c13104PRINELIN010F010, c29104PRINELIN010F010, c14104PRINELIN010F010, c15104PRINELIN010F010, c16104PRINELIN010F010, c17104PRINELIN010F010, c18104PRINELIN010F010, c19104PRINELIN010F010})
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle38.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle38.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle38.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle38.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle38.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle38.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        dgv104PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle38
        dgv104PRINELIN010F010.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        dgv104PRINELIN010F010.EnableHeadersVisualStyles = False
        dgv104PRINELIN010F010.Location = New System.Drawing.Point(3, 91)
        dgv104PRINELIN010F010.MultiSelect = False
        dgv104PRINELIN010F010.Name = "dgv104PRINELIN010F010"
        dgv104PRINELIN010F010.ReadOnly = True
        dgv104PRINELIN010F010.RowHeadersVisible = False
        dgv104PRINELIN010F010.RowTemplate.Height = 21
        dgv104PRINELIN010F010.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        dgv104PRINELIN010F010.Size = New System.Drawing.Size(1132, 265)
        dgv104PRINELIN010F010.StandardTab = True
        dgv104PRINELIN010F010.TabIndex = 13

        'c01104PRINELIN010F010
        '
        c01104PRINELIN010F010.DataPropertyName = "SELECTED"
        c01104PRINELIN010F010.FalseValue = "0"
        c01104PRINELIN010F010.Frozen = True
        c01104PRINELIN010F010.HeaderText = ""
        c01104PRINELIN010F010.Name = COL_LEND_SELECTED
        c01104PRINELIN010F010.ReadOnly = True
        c01104PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        c01104PRINELIN010F010.TrueValue = "-1"
        c01104PRINELIN010F010.Width = 25
        '
        'c02104PRINELIN010F010
        '
        c02104PRINELIN010F010.DataPropertyName = "SLIP_CD"
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        c02104PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle39
        c02104PRINELIN010F010.Frozen = True
        c02104PRINELIN010F010.HeaderText = "伝票番号"
        c02104PRINELIN010F010.Name = "c02104PRINELIN010F010"
        c02104PRINELIN010F010.ReadOnly = True
        c02104PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        c02104PRINELIN010F010.ToolTipText = "伝票番号"
        c02104PRINELIN010F010.Width = 90
        '
        'c03104PRINELIN010F010
        '
        c03104PRINELIN010F010.DataPropertyName = "MNGITEM_RNM"
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle40.BackColor = System.Drawing.SystemColors.Control
        c03104PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle40
        c03104PRINELIN010F010.Frozen = True
        c03104PRINELIN010F010.HeaderText = "物"
        c03104PRINELIN010F010.Name = COL_LEND_MNGITEM_RNM
        c03104PRINELIN010F010.ReadOnly = True
        c03104PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        c03104PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        c03104PRINELIN010F010.ToolTipText = "管理物"
        c03104PRINELIN010F010.Width = 70
        '
        'c07104PRINELIN010F010
        '
        c07104PRINELIN010F010.DataPropertyName = "DIV1_RNM"
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle41.BackColor = System.Drawing.SystemColors.Control
        c07104PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle41
        c07104PRINELIN010F010.Frozen = True
        c07104PRINELIN010F010.HeaderText = DIV1_TEXT
        c07104PRINELIN010F010.Name = COL_LEND_DIV1_RNM
        c07104PRINELIN010F010.ReadOnly = True
        c07104PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        c07104PRINELIN010F010.ToolTipText = DIV1_TEXT
        c07104PRINELIN010F010.Width = 90
        '
        'c08104PRINELIN010F010
        '
        c08104PRINELIN010F010.DataPropertyName = "DIV2_RNM"
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle42.BackColor = System.Drawing.SystemColors.Control
        c08104PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle42
        c08104PRINELIN010F010.Frozen = True
        c08104PRINELIN010F010.HeaderText = DIV2_TEXT
        c08104PRINELIN010F010.Name = COL_LEND_DIV2_RNM
        c08104PRINELIN010F010.ReadOnly = True
        c08104PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        c08104PRINELIN010F010.ToolTipText = DIV2_TEXT
        c08104PRINELIN010F010.Width = 90
        '
        'c04104PRINELIN010F010
        '
        c04104PRINELIN010F010.DataPropertyName = "PATIENT_NO"
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle43.BackColor = System.Drawing.SystemColors.Control
        c04104PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle43
        c04104PRINELIN010F010.Frozen = True
        c04104PRINELIN010F010.HeaderText = "患者番号"
        c04104PRINELIN010F010.Name = COL_LEND_PATIENT_NO
        c04104PRINELIN010F010.ReadOnly = True
        c04104PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        c04104PRINELIN010F010.ToolTipText = "患者番号"
        c04104PRINELIN010F010.Width = 90
        '
        'c05104PRINELIN010F010
        '
        c05104PRINELIN010F010.DataPropertyName = "BYOREKI_NO"
        c05104PRINELIN010F010.HeaderText = "物番号"
        c05104PRINELIN010F010.Name = COL_LEND_BYOREKI_NO
        c05104PRINELIN010F010.ReadOnly = True
        c05104PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        c05104PRINELIN010F010.ToolTipText = "物番号"
        c05104PRINELIN010F010.Width = 90
        '
        'c06104PRINELIN010F010
        '
        c06104PRINELIN010F010.DataPropertyName = "PATIENT_NM"
        DataGridViewCellStyle44.BackColor = System.Drawing.SystemColors.Control
        c06104PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle44
        c06104PRINELIN010F010.HeaderText = STAFF_TEXT_TITLE
        c06104PRINELIN010F010.Name = "c06104PRINELIN010F010"
        c06104PRINELIN010F010.ReadOnly = True
        c06104PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        c06104PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        c06104PRINELIN010F010.ToolTipText = STAFF_TEXT_TITLE
        c06104PRINELIN010F010.Width = 120
        '
        'c09104PRINELIN010F010
        '
        c09104PRINELIN010F010.DataPropertyName = "DATE1"
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle45.BackColor = System.Drawing.SystemColors.Control
        c09104PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle45
        c09104PRINELIN010F010.HeaderText = DATE1_TEXT
        c09104PRINELIN010F010.Name = COL_LEND_DATE1
        c09104PRINELIN010F010.ReadOnly = True
        c09104PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        c09104PRINELIN010F010.ToolTipText = DATE1_TEXT
        c09104PRINELIN010F010.Width = 95
        '
        'c10104PRINELIN010F010
        '
        c10104PRINELIN010F010.DataPropertyName = "DATE2"
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle46.BackColor = System.Drawing.SystemColors.Control
        c10104PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle46
        c10104PRINELIN010F010.HeaderText = DATE2_TEXT
        c10104PRINELIN010F010.Name = COL_LEND_DATE2
        c10104PRINELIN010F010.ReadOnly = True
        c10104PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        c10104PRINELIN010F010.ToolTipText = DATE2_TEXT
        c10104PRINELIN010F010.Width = 95
        '
        'c11104PRINELIN010F010
        '
        c11104PRINELIN010F010.DataPropertyName = "MNGSTATUS_RNM"
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle47.BackColor = System.Drawing.SystemColors.Control
        c11104PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle47
        c11104PRINELIN010F010.HeaderText = "状況"
        c11104PRINELIN010F010.Name = COL_LEND_MNGSTATUS_RNM
        c11104PRINELIN010F010.ReadOnly = True
        c11104PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        c11104PRINELIN010F010.ToolTipText = "管理状況"
        c11104PRINELIN010F010.Width = 65
        '
        'c12104PRINELIN010F010
        '
        c12104PRINELIN010F010.DataPropertyName = "KEEPLCT_RNM"
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle48.BackColor = System.Drawing.SystemColors.Control
        c12104PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle48
        c12104PRINELIN010F010.HeaderText = "保場"
        c12104PRINELIN010F010.Name = "c12104PRINELIN010F010"
        c12104PRINELIN010F010.ReadOnly = True
        c12104PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        c12104PRINELIN010F010.ToolTipText = "保管場所"
        c12104PRINELIN010F010.Width = 65
        '
        'c21104PRINELIN010F010
        '
        c21104PRINELIN010F010.DataPropertyName = "MNGCMB1_RNM"
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle49.BackColor = System.Drawing.SystemColors.Control
        c21104PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle49
        c21104PRINELIN010F010.HeaderText = MNG_CMB1_TEXT
        c21104PRINELIN010F010.Name = COL_LEND_MNGITEMCMB1
        c21104PRINELIN010F010.ReadOnly = True
        c21104PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        c21104PRINELIN010F010.ToolTipText = "管理物コンボ１略称"
        c21104PRINELIN010F010.Visible = False
        c21104PRINELIN010F010.Width = 80
        '
        'c22104PRINELIN010F010
        '
        c22104PRINELIN010F010.DataPropertyName = "MNGCMB2_RNM"
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle50.BackColor = System.Drawing.SystemColors.Control
        c22104PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle50
        c22104PRINELIN010F010.HeaderText = MNG_CMB2_TEXT
        c22104PRINELIN010F010.Name = COL_LEND_MNGITEMCMB2
        c22104PRINELIN010F010.ReadOnly = True
        c22104PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        c22104PRINELIN010F010.ToolTipText = "管理物コンボ２略称"
        c22104PRINELIN010F010.Visible = False
        c22104PRINELIN010F010.Width = 80
        '
        'c23104PRINELIN010F010
        '
        c23104PRINELIN010F010.DataPropertyName = "MNGITEMTEXT1"
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle51.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle51.NullValue = Nothing
        c23104PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle51
        c23104PRINELIN010F010.HeaderText = MNG_TEXT1_TEXT
        c23104PRINELIN010F010.Name = COL_LEND_MNGITEMTEXT1
        c23104PRINELIN010F010.ReadOnly = True
        c23104PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        c23104PRINELIN010F010.ToolTipText = "管理物テキスト１"
        c23104PRINELIN010F010.Visible = False
        c23104PRINELIN010F010.Width = 170
        '
        'c24104PRINELIN010F010
        '
        c24104PRINELIN010F010.DataPropertyName = "MNGITEMTEXT2"
        DataGridViewCellStyle52.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle52.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle52.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle52.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle52.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle52.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle52.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        c24104PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle52
        c24104PRINELIN010F010.HeaderText = MNG_TEXT2_TEXT
        c24104PRINELIN010F010.Name = COL_LEND_MNGITEMTEXT2
        c24104PRINELIN010F010.ReadOnly = True
        c24104PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        c24104PRINELIN010F010.ToolTipText = "管理物テキスト２"
        c24104PRINELIN010F010.Visible = False
        c24104PRINELIN010F010.Width = 170
        '
        'c25104PRINELIN010F010
        '
        c25104PRINELIN010F010.DataPropertyName = "MNGITEMCHK1"
        c25104PRINELIN010F010.FalseValue = "0"
        c25104PRINELIN010F010.HeaderText = "①"
        c25104PRINELIN010F010.Name = COL_LEND_MNGITEMCHK1
        c25104PRINELIN010F010.ReadOnly = True
        c25104PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        c25104PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        c25104PRINELIN010F010.ToolTipText = MNG_CHK1_TEXT
        c25104PRINELIN010F010.TrueValue = "-1"
        c25104PRINELIN010F010.Visible = False
        c25104PRINELIN010F010.Width = 25
        '
        'c26104PRINELIN010F010
        '
        c26104PRINELIN010F010.DataPropertyName = "MNGITEMCHK2"
        c26104PRINELIN010F010.FalseValue = "0"
        c26104PRINELIN010F010.HeaderText = "②"
        c26104PRINELIN010F010.Name = COL_LEND_MNGITEMCHK2
        c26104PRINELIN010F010.ReadOnly = True
        c26104PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        c26104PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        c26104PRINELIN010F010.ToolTipText = MNG_CHK2_TEXT
        c26104PRINELIN010F010.TrueValue = "-1"
        c26104PRINELIN010F010.Visible = False
        c26104PRINELIN010F010.Width = 25
        '
        'c27104PRINELIN010F010
        '
        c27104PRINELIN010F010.DataPropertyName = "MNGITEMCHK3"
        c27104PRINELIN010F010.FalseValue = "0"
        c27104PRINELIN010F010.HeaderText = "③"
        c27104PRINELIN010F010.Name = COL_LEND_MNGITEMCHK3
        c27104PRINELIN010F010.ReadOnly = True
        c27104PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        c27104PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        c27104PRINELIN010F010.ToolTipText = MNG_CHK3_TEXT
        c27104PRINELIN010F010.TrueValue = "-1"
        c27104PRINELIN010F010.Visible = False
        c27104PRINELIN010F010.Width = 25
        '
        'c28104PRINELIN010F010
        '
        c28104PRINELIN010F010.DataPropertyName = "MNGITEMCHK4"
        c28104PRINELIN010F010.FalseValue = "0"
        c28104PRINELIN010F010.HeaderText = "④"
        c28104PRINELIN010F010.Name = COL_LEND_MNGITEMCHK4
        c28104PRINELIN010F010.ReadOnly = True
        c28104PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        c28104PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        c28104PRINELIN010F010.ToolTipText = MNG_CHK4_TEXT
        c28104PRINELIN010F010.TrueValue = "-1"
        c28104PRINELIN010F010.Visible = False
        c28104PRINELIN010F010.Width = 25
        '
        'c13104PRINELIN010F010
        '
        c13104PRINELIN010F010.DataPropertyName = "VOLUMEKEY_NM"
        DataGridViewCellStyle53.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle53.BackColor = System.Drawing.SystemColors.Control
        c13104PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle53
        c13104PRINELIN010F010.HeaderText = BUTTON_BUNSATSU
        c13104PRINELIN010F010.Name = "c13104PRINELIN010F010"
        c13104PRINELIN010F010.ReadOnly = True
        c13104PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        c13104PRINELIN010F010.ToolTipText = BUTTON_BUNSATSU
        c13104PRINELIN010F010.Width = 45
        '
        'c29104PRINELIN010F010
        '
        c29104PRINELIN010F010.DataPropertyName = "REMARKS"
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle54.BackColor = System.Drawing.SystemColors.Control
        c29104PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle54
        c29104PRINELIN010F010.HeaderText = MNG_TEXT3_TEXT
        c29104PRINELIN010F010.Name = COL_LEND_REMARKS
        c29104PRINELIN010F010.ReadOnly = True
        c29104PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        c29104PRINELIN010F010.ToolTipText = "管理物テキスト３"
        c29104PRINELIN010F010.Visible = False
        c29104PRINELIN010F010.Width = 300
        '
        'c14104PRINELIN010F010
        '
        DataGridViewCellStyle55.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle55.BackColor = System.Drawing.SystemColors.Control
        c14104PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle55
        c14104PRINELIN010F010.HeaderText = ""
        c14104PRINELIN010F010.ImageIdx = XCM.clsBmp.Enum_BmpType.TrushCan
        c14104PRINELIN010F010.Name = COL_LEND_TRUSHCAN
        c14104PRINELIN010F010.ReadOnly = True
        c14104PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        c14104PRINELIN010F010.Width = 21
        '
        'c15104PRINELIN010F010
        '
        c15104PRINELIN010F010.DataPropertyName = "MNGITEM_CD"
        c15104PRINELIN010F010.HeaderText = ""
        c15104PRINELIN010F010.Name = COL_LEND_MNGITEM_CD
        c15104PRINELIN010F010.ReadOnly = True
        c15104PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        c15104PRINELIN010F010.Visible = False
        '
        'c16104PRINELIN010F010
        '
        c16104PRINELIN010F010.DataPropertyName = "UPDATED"
        c16104PRINELIN010F010.HeaderText = ""
        c16104PRINELIN010F010.Name = COL_LEND_UPDATED
        c16104PRINELIN010F010.ReadOnly = True
        c16104PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        c16104PRINELIN010F010.Visible = False
        '
        'c17104PRINELIN010F010
        '
        c17104PRINELIN010F010.DataPropertyName = "LENDCAP"
        c17104PRINELIN010F010.HeaderText = ""
        c17104PRINELIN010F010.Name = COL_LEND_LENDCAP
        c17104PRINELIN010F010.ReadOnly = True
        c17104PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        c17104PRINELIN010F010.Visible = False
        '
        'c18104PRINELIN010F010
        '
        c18104PRINELIN010F010.DataPropertyName = "MNGSTATUS_CD"
        c18104PRINELIN010F010.HeaderText = ""
        c18104PRINELIN010F010.Name = COL_LEND_MNGSTATUS_CD
        c18104PRINELIN010F010.ReadOnly = True
        c18104PRINELIN010F010.Visible = False
        '
        'c19104PRINELIN010F010
        '
        c19104PRINELIN010F010.DataPropertyName = "SERIAL_NO"
        c19104PRINELIN010F010.HeaderText = ""
        c19104PRINELIN010F010.Name = COL_LEND_SERIAL_NO
        c19104PRINELIN010F010.ReadOnly = True
        c19104PRINELIN010F010.Visible = False
        '
        'lbl114PRINELIN010F010
        '
        lbl114PRINELIN010F010.AutoSize = True
        lbl114PRINELIN010F010.Location = New System.Drawing.Point(34, 456)
        lbl114PRINELIN010F010.Name = "lbl114PRINELIN010F010"
        lbl114PRINELIN010F010.Size = New System.Drawing.Size(103, 15)
        lbl114PRINELIN010F010.TabIndex = 23
        lbl114PRINELIN010F010.Text = "自由コンボ２"
        '
        'lbl111PRINELIN010F010
        '
        lbl111PRINELIN010F010.AutoSize = True
        lbl111PRINELIN010F010.Location = New System.Drawing.Point(34, 430)
        lbl111PRINELIN010F010.Name = "lbl111PRINELIN010F010"
        lbl111PRINELIN010F010.Size = New System.Drawing.Size(103, 15)
        lbl111PRINELIN010F010.TabIndex = 20
        lbl111PRINELIN010F010.Text = "自由コンボ１"
        '
        'tpg159PRINELIN010F010
        '
        tpg159PRINELIN010F010.BackColor = System.Drawing.SystemColors.Control
        tpg159PRINELIN010F010.Controls.Add(lbl196PRINELIN010F010)
        tpg159PRINELIN010F010.Controls.Add(pnl365PRINELIN010F010)
        tpg159PRINELIN010F010.Controls.Add(grp197PRINELIN010F010)
        tpg159PRINELIN010F010.Controls.Add(pnl364PRINELIN010F010)
        tpg159PRINELIN010F010.Controls.Add(btn167PRINELIN010F010)
        tpg159PRINELIN010F010.Controls.Add(lbl186PRINELIN010F010)
        tpg159PRINELIN010F010.Controls.Add(btn184PRINELIN010F010)
        tpg159PRINELIN010F010.Controls.Add(btn181PRINELIN010F010)
        tpg159PRINELIN010F010.Controls.Add(cmb185PRINELIN010F010)
        tpg159PRINELIN010F010.Controls.Add(cmb182PRINELIN010F010)
        tpg159PRINELIN010F010.Controls.Add(btn200PRINELIN010F010)
        tpg159PRINELIN010F010.Controls.Add(btn187PRINELIN010F010)
        tpg159PRINELIN010F010.Controls.Add(lbl179PRINELIN010F010)
        tpg159PRINELIN010F010.Controls.Add(btn173PRINELIN010F010)
        tpg159PRINELIN010F010.Controls.Add(btn172PRINELIN010F010)
        tpg159PRINELIN010F010.Controls.Add(btn171PRINELIN010F010)
        tpg159PRINELIN010F010.Controls.Add(btn170PRINELIN010F010)
        tpg159PRINELIN010F010.Controls.Add(btn169PRINELIN010F010)
        tpg159PRINELIN010F010.Controls.Add(lbl177PRINELIN010F010)
        tpg159PRINELIN010F010.Controls.Add(lbl175PRINELIN010F010)
        tpg159PRINELIN010F010.Controls.Add(lbl176PRINELIN010F010)
        tpg159PRINELIN010F010.Controls.Add(lbl174PRINELIN010F010)
        tpg159PRINELIN010F010.Controls.Add(dgv178PRINELIN010F010)
        tpg159PRINELIN010F010.Controls.Add(chk168PRINELIN010F010)
        tpg159PRINELIN010F010.Controls.Add(grp160PRINELIN010F010)
        tpg159PRINELIN010F010.Controls.Add(txt183PRINELIN010F010)
        tpg159PRINELIN010F010.Controls.Add(dte180PRINELIN010F010)
        tpg159PRINELIN010F010.Location = New System.Drawing.Point(4, 25)
        tpg159PRINELIN010F010.Name = "tpg159PRINELIN010F010"
        tpg159PRINELIN010F010.Padding = New System.Windows.Forms.Padding(3)
        tpg159PRINELIN010F010.Size = New System.Drawing.Size(1142, 582)
        tpg159PRINELIN010F010.TabIndex = 2
        tpg159PRINELIN010F010.Text = "返却"
        '
        'lbl196PRINELIN010F010
        '
        lbl196PRINELIN010F010.AutoSize = True
        lbl196PRINELIN010F010.Location = New System.Drawing.Point(989, 507)
        lbl196PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0)
        lbl196PRINELIN010F010.Name = "lbl196PRINELIN010F010"
        lbl196PRINELIN010F010.Size = New System.Drawing.Size(39, 15)
        lbl196PRINELIN010F010.TabIndex = 2
        lbl196PRINELIN010F010.Text = STAFF_TEXT_TITLE
        '
        'pnl365PRINELIN010F010
        '
        pnl365PRINELIN010F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        pnl365PRINELIN010F010.Controls.Add(btn194PRINELIN010F010)
        pnl365PRINELIN010F010.Controls.Add(rdo192PRINELIN010F010)
        pnl365PRINELIN010F010.Controls.Add(btn195PRINELIN010F010)
        pnl365PRINELIN010F010.Controls.Add(rdo191PRINELIN010F010)
        pnl365PRINELIN010F010.Location = New System.Drawing.Point(792, 524)
        pnl365PRINELIN010F010.Name = "pnl365PRINELIN010F010"
        pnl365PRINELIN010F010.Size = New System.Drawing.Size(176, 52)
        pnl365PRINELIN010F010.TabIndex = 25

        'btn194PRINELIN010F010
        '
        btn194PRINELIN010F010.Location = New System.Drawing.Point(101, 11)
        btn194PRINELIN010F010.Name = "btn194PRINELIN010F010"
        btn194PRINELIN010F010.Size = New System.Drawing.Size(24, 24)
        btn194PRINELIN010F010.TabIndex = 3
        btn194PRINELIN010F010.TabStop = False
        btn194PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'rdo192PRINELIN010F010
        '
        rdo192PRINELIN010F010.Location = New System.Drawing.Point(3, 27)
        rdo192PRINELIN010F010.Name = "rdo192PRINELIN010F010"
        rdo192PRINELIN010F010.Size = New System.Drawing.Size(65, 19)
        rdo192PRINELIN010F010.TabIndex = 1
        rdo192PRINELIN010F010.Text = "Excel"
        rdo192PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn195PRINELIN010F010
        '
        btn195PRINELIN010F010.Location = New System.Drawing.Point(134, 11)
        btn195PRINELIN010F010.Name = "btn195PRINELIN010F010"
        btn195PRINELIN010F010.Size = New System.Drawing.Size(24, 24)
        btn195PRINELIN010F010.TabIndex = 4
        btn195PRINELIN010F010.TabStop = False
        btn195PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'rdo191PRINELIN010F010
        '
        rdo191PRINELIN010F010.Checked = True
        rdo191PRINELIN010F010.Location = New System.Drawing.Point(3, 3)
        rdo191PRINELIN010F010.Name = "rdo191PRINELIN010F010"
        rdo191PRINELIN010F010.Size = New System.Drawing.Size(DGV_HIGH, 19)
        rdo191PRINELIN010F010.TabIndex = 0
        rdo191PRINELIN010F010.TabStop = True
        rdo191PRINELIN010F010.Text = "レポート"
        rdo191PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'grp197PRINELIN010F010
        '
        grp197PRINELIN010F010.Controls.Add(rdo199PRINELIN010F010)
        grp197PRINELIN010F010.Controls.Add(rdo198PRINELIN010F010)
        grp197PRINELIN010F010.Location = New System.Drawing.Point(974, 516)
        grp197PRINELIN010F010.Name = "grp197PRINELIN010F010"
        grp197PRINELIN010F010.Size = New System.Drawing.Size(71, 60)
        grp197PRINELIN010F010.TabIndex = 3
        grp197PRINELIN010F010.TabStop = False

        'rdo199PRINELIN010F010
        '
        rdo199PRINELIN010F010.Location = New System.Drawing.Point(6, 37)
        rdo199PRINELIN010F010.Name = "rdo199PRINELIN010F010"
        rdo199PRINELIN010F010.Size = New System.Drawing.Size(57, 19)
        rdo199PRINELIN010F010.TabIndex = 1
        rdo199PRINELIN010F010.Text = "無し"
        rdo199PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'rdo198PRINELIN010F010
        '
        rdo198PRINELIN010F010.Checked = True
        rdo198PRINELIN010F010.Location = New System.Drawing.Point(6, 13)
        rdo198PRINELIN010F010.Name = "rdo198PRINELIN010F010"
        rdo198PRINELIN010F010.Size = New System.Drawing.Size(57, 19)
        rdo198PRINELIN010F010.TabIndex = 0
        rdo198PRINELIN010F010.TabStop = True
        rdo198PRINELIN010F010.Text = "有り"
        rdo198PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'pnl364PRINELIN010F010
        '
        pnl364PRINELIN010F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        pnl364PRINELIN010F010.Controls.Add(lbl189PRINELIN010F010)
        pnl364PRINELIN010F010.Location = New System.Drawing.Point(792, 504)
        pnl364PRINELIN010F010.Name = "pnl364PRINELIN010F010"
        pnl364PRINELIN010F010.Size = New System.Drawing.Size(176, 20)
        pnl364PRINELIN010F010.TabIndex = 24
        '
        'lbl189PRINELIN010F010
        '
        lbl189PRINELIN010F010.Dock = System.Windows.Forms.DockStyle.Fill
        lbl189PRINELIN010F010.Location = New System.Drawing.Point(0, 0)
        lbl189PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0)
        lbl189PRINELIN010F010.Name = "lbl189PRINELIN010F010"
        lbl189PRINELIN010F010.Size = New System.Drawing.Size(172, 16)
        lbl189PRINELIN010F010.TabIndex = 0
        lbl189PRINELIN010F010.Text = "返却一覧"
        lbl189PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn167PRINELIN010F010
        '
        btn167PRINELIN010F010.Location = New System.Drawing.Point(402, 12)
        btn167PRINELIN010F010.Name = "btn167PRINELIN010F010"
        btn167PRINELIN010F010.Size = New System.Drawing.Size(85, 40)
        btn167PRINELIN010F010.TabIndex = 1
        btn167PRINELIN010F010.TabStop = False
        btn167PRINELIN010F010.Text = "詳細条件" & vbCrLf & "(&W)"
        btn167PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'lbl186PRINELIN010F010
        '
        lbl186PRINELIN010F010.AutoEllipsis = True
        lbl186PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        lbl186PRINELIN010F010.Location = New System.Drawing.Point(225, 504)
        lbl186PRINELIN010F010.Name = "lbl186PRINELIN010F010"
        lbl186PRINELIN010F010.Size = New System.Drawing.Size(130, 23)
        lbl186PRINELIN010F010.TabIndex = 20
        lbl186PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn184PRINELIN010F010
        '
        btn184PRINELIN010F010.ForeColor = System.Drawing.Color.Blue
        btn184PRINELIN010F010.Location = New System.Drawing.Point(29, 504)
        btn184PRINELIN010F010.Name = "btn184PRINELIN010F010"
        btn184PRINELIN010F010.Size = New System.Drawing.Size(103, 23)
        btn184PRINELIN010F010.TabIndex = 18
        btn184PRINELIN010F010.TabStop = False
        btn184PRINELIN010F010.Text = "返却取扱者"
        btn184PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn181PRINELIN010F010
        '
        btn181PRINELIN010F010.Location = New System.Drawing.Point(29, 477)
        btn181PRINELIN010F010.Name = "btn181PRINELIN010F010"
        btn181PRINELIN010F010.Size = New System.Drawing.Size(103, 23)
        btn181PRINELIN010F010.TabIndex = 15
        btn181PRINELIN010F010.TabStop = False
        btn181PRINELIN010F010.Text = "返却者"
        btn181PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'cmb185PRINELIN010F010
        '
        cmb185PRINELIN010F010.ColWidths = New String() {"8", "40"}
        cmb185PRINELIN010F010.DisplayMember = "STAFF_CD"
        cmb185PRINELIN010F010.DisplayMemberEx = "STAFF_NM"
        cmb185PRINELIN010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        cmb185PRINELIN010F010.DropDownWidth = 255
        cmb185PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        cmb185PRINELIN010F010.LinkControl = "lbl186PRINELIN010F010"
        cmb185PRINELIN010F010.Location = New System.Drawing.Point(135, 504)
        cmb185PRINELIN010F010.MaxLength = 8
        cmb185PRINELIN010F010.Name = "cmb185PRINELIN010F010"
        cmb185PRINELIN010F010.Size = New System.Drawing.Size(87, 23)
        cmb185PRINELIN010F010.StaffCombo = True
        cmb185PRINELIN010F010.TabIndex = 19
        cmb185PRINELIN010F010.ValueMember = "STAFF_CD"

        'cmb182PRINELIN010F010
        '
        cmb182PRINELIN010F010.ColWidths = New String() {"8", "40"}
        cmb182PRINELIN010F010.DisplayMember = "STAFF_CD"
        cmb182PRINELIN010F010.DisplayMemberEx = "STAFF_NM"
        cmb182PRINELIN010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        cmb182PRINELIN010F010.DropDownWidth = 255
        cmb182PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        cmb182PRINELIN010F010.LinkControl = "txt183PRINELIN010F010"
        cmb182PRINELIN010F010.LinkControlClearFlg = False
        cmb182PRINELIN010F010.Location = New System.Drawing.Point(135, 478)
        cmb182PRINELIN010F010.MaxLength = 8
        cmb182PRINELIN010F010.Name = "cmb182PRINELIN010F010"
        cmb182PRINELIN010F010.Size = New System.Drawing.Size(87, 23)
        cmb182PRINELIN010F010.StaffCombo = True
        cmb182PRINELIN010F010.TabIndex = 16
        cmb182PRINELIN010F010.ValueMember = "STAFF_CD"
        '
        'btn200PRINELIN010F010
        '
        btn200PRINELIN010F010.Location = New System.Drawing.Point(1051, 536)
        btn200PRINELIN010F010.Name = "btn200PRINELIN010F010"
        btn200PRINELIN010F010.Size = New System.Drawing.Size(85, 40)
        btn200PRINELIN010F010.TabIndex = 23
        btn200PRINELIN010F010.TabStop = False
        btn200PRINELIN010F010.Text = "貸出へ"
        btn200PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn187PRINELIN010F010
        '
        btn187PRINELIN010F010.Location = New System.Drawing.Point(445, 525)
        btn187PRINELIN010F010.Name = "btn187PRINELIN010F010"
        btn187PRINELIN010F010.Size = New System.Drawing.Size(85, 40)
        btn187PRINELIN010F010.TabIndex = 21
        btn187PRINELIN010F010.TabStop = False
        btn187PRINELIN010F010.Text = "返却" & vbCrLf & "(F7)"
        btn187PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'lbl179PRINELIN010F010
        '
        lbl179PRINELIN010F010.AutoSize = True
        lbl179PRINELIN010F010.ForeColor = System.Drawing.Color.Blue
        lbl179PRINELIN010F010.Location = New System.Drawing.Point(34, 456)
        lbl179PRINELIN010F010.Name = "lbl179PRINELIN010F010"
        lbl179PRINELIN010F010.Size = New System.Drawing.Size(55, 15)
        lbl179PRINELIN010F010.TabIndex = 13
        lbl179PRINELIN010F010.Text = "返却日"
        '
        'btn173PRINELIN010F010
        '
        btn173PRINELIN010F010.Location = New System.Drawing.Point(509, 65)
        btn173PRINELIN010F010.Name = "btn173PRINELIN010F010"
        btn173PRINELIN010F010.Size = New System.Drawing.Size(125, 23)
        btn173PRINELIN010F010.TabIndex = 7
        btn173PRINELIN010F010.TabStop = False
        btn173PRINELIN010F010.Text = "全クリア"
        btn173PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn172PRINELIN010F010
        '
        btn172PRINELIN010F010.Location = New System.Drawing.Point(382, 65)
        btn172PRINELIN010F010.Name = "btn172PRINELIN010F010"
        btn172PRINELIN010F010.Size = New System.Drawing.Size(125, 23)
        btn172PRINELIN010F010.TabIndex = 6
        btn172PRINELIN010F010.TabStop = False
        btn172PRINELIN010F010.Text = "選択外クリア"
        btn172PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn171PRINELIN010F010
        '
        btn171PRINELIN010F010.Location = New System.Drawing.Point(255, 65)
        btn171PRINELIN010F010.Name = "btn171PRINELIN010F010"
        btn171PRINELIN010F010.Size = New System.Drawing.Size(125, 23)
        btn171PRINELIN010F010.TabIndex = 5
        btn171PRINELIN010F010.TabStop = False
        btn171PRINELIN010F010.Text = "並べ替え"
        btn171PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn170PRINELIN010F010
        '
        btn170PRINELIN010F010.Location = New System.Drawing.Point(129, 65)
        btn170PRINELIN010F010.Name = "btn170PRINELIN010F010"
        btn170PRINELIN010F010.Size = New System.Drawing.Size(125, 23)
        btn170PRINELIN010F010.TabIndex = 4
        btn170PRINELIN010F010.TabStop = False
        btn170PRINELIN010F010.Text = "全解除"
        btn170PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn169PRINELIN010F010
        '
        btn169PRINELIN010F010.Location = New System.Drawing.Point(2, 65)
        btn169PRINELIN010F010.Name = "btn169PRINELIN010F010"
        btn169PRINELIN010F010.Size = New System.Drawing.Size(125, 23)
        btn169PRINELIN010F010.TabIndex = 3
        btn169PRINELIN010F010.TabStop = False
        btn169PRINELIN010F010.Text = "全選択"
        btn169PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'lbl177PRINELIN010F010
        '
        lbl177PRINELIN010F010.AutoSize = True
        lbl177PRINELIN010F010.Location = New System.Drawing.Point(1112, 69)
        lbl177PRINELIN010F010.Name = "lbl177PRINELIN010F010"
        lbl177PRINELIN010F010.Size = New System.Drawing.Size(23, 15)
        lbl177PRINELIN010F010.TabIndex = 11
    End Sub

End Class
