Partial Class PRINELIN010F010
    Inherits PRINELIN000F010

    '注意: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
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
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lbl177PRINELIN010F010.Text = "件"
        '
        'lbl175PRINELIN010F010
        '
        Me.lbl175PRINELIN010F010.AutoSize = True
        Me.lbl175PRINELIN010F010.Location = New System.Drawing.Point(1003, 69)
        Me.lbl175PRINELIN010F010.Name = "lbl175PRINELIN010F010"
        Me.lbl175PRINELIN010F010.Size = New System.Drawing.Size(15, 15)
        Me.lbl175PRINELIN010F010.TabIndex = 9
        Me.lbl175PRINELIN010F010.Text = "/"
        '
        'lbl176PRINELIN010F010
        '
        Me.lbl176PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl176PRINELIN010F010.Location = New System.Drawing.Point(1026, 66)
        Me.lbl176PRINELIN010F010.Name = "lbl176PRINELIN010F010"
        Me.lbl176PRINELIN010F010.Size = New System.Drawing.Size(79, 21)
        Me.lbl176PRINELIN010F010.TabIndex = 10
        Me.lbl176PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl174PRINELIN010F010
        '
        Me.lbl174PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl174PRINELIN010F010.Location = New System.Drawing.Point(918, 66)
        Me.lbl174PRINELIN010F010.Name = "lbl174PRINELIN010F010"
        Me.lbl174PRINELIN010F010.Size = New System.Drawing.Size(79, 21)
        Me.lbl174PRINELIN010F010.TabIndex = 9
        Me.lbl174PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dgv178PRINELIN010F010
        '
        Me.dgv178PRINELIN010F010.AllowUserToAddRows = False
        Me.dgv178PRINELIN010F010.AllowUserToDeleteRows = False
        Me.dgv178PRINELIN010F010.AllowUserToResizeRows = False
        Me.dgv178PRINELIN010F010.ColumnHeadersHeight = 21
        Me.dgv178PRINELIN010F010.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv178PRINELIN010F010.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c01178PRINELIN010F010, Me.c02178PRINELIN010F010, Me.c03178PRINELIN010F010, Me.c07178PRINELIN010F010, Me.c08178PRINELIN010F010, Me.c04178PRINELIN010F010, Me.c05178PRINELIN010F010, Me.c06178PRINELIN010F010, Me.c09178PRINELIN010F010, Me.c10178PRINELIN010F010, Me.c11178PRINELIN010F010, Me.c12178PRINELIN010F010, Me.c13178PRINELIN010F010, Me.c14178PRINELIN010F010, Me.c15178PRINELIN010F010, Me.c16178PRINELIN010F010, Me.c17178PRINELIN010F010, Me.c18178PRINELIN010F010})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv178PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgv178PRINELIN010F010.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgv178PRINELIN010F010.EnableHeadersVisualStyles = False
        Me.dgv178PRINELIN010F010.Location = New System.Drawing.Point(3, 91)
        Me.dgv178PRINELIN010F010.MultiSelect = False
        Me.dgv178PRINELIN010F010.Name = "dgv178PRINELIN010F010"
        Me.dgv178PRINELIN010F010.ReadOnly = True
        Me.dgv178PRINELIN010F010.RowHeadersVisible = False
        Me.dgv178PRINELIN010F010.RowTemplate.Height = 21
        Me.dgv178PRINELIN010F010.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv178PRINELIN010F010.Size = New System.Drawing.Size(1132, 353)
        Me.dgv178PRINELIN010F010.TabIndex = 12
        '
        'c01178PRINELIN010F010
        '
        Me.c01178PRINELIN010F010.DataPropertyName = "SELECTED"
        Me.c01178PRINELIN010F010.FalseValue = "0"
        Me.c01178PRINELIN010F010.Frozen = True
        Me.c01178PRINELIN010F010.HeaderText = ""
        Me.c01178PRINELIN010F010.Name = COL_BACK_SELECTED
        Me.c01178PRINELIN010F010.ReadOnly = True
        Me.c01178PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c01178PRINELIN010F010.TrueValue = "-1"
        Me.c01178PRINELIN010F010.Width = 25
        '
        'c02178PRINELIN010F010
        '
        Me.c02178PRINELIN010F010.DataPropertyName = "SLIP_CD"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        Me.c02178PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle2
        Me.c02178PRINELIN010F010.Frozen = True
        Me.c02178PRINELIN010F010.HeaderText = "伝票番号"
        Me.c02178PRINELIN010F010.Name = "c02178PRINELIN010F010"
        Me.c02178PRINELIN010F010.ReadOnly = True
        Me.c02178PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c02178PRINELIN010F010.ToolTipText = "伝票番号"
        Me.c02178PRINELIN010F010.Width = 88
        '
        'c03178PRINELIN010F010
        '
        Me.c03178PRINELIN010F010.DataPropertyName = "MNGITEM_RNM"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        Me.c03178PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle3
        Me.c03178PRINELIN010F010.Frozen = True
        Me.c03178PRINELIN010F010.HeaderText = "物"
        Me.c03178PRINELIN010F010.Name = "c03178PRINELIN010F010"
        Me.c03178PRINELIN010F010.ReadOnly = True
        Me.c03178PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c03178PRINELIN010F010.ToolTipText = "管理物"
        Me.c03178PRINELIN010F010.Width = 68
        '
        'c07178PRINELIN010F010
        '
        Me.c07178PRINELIN010F010.DataPropertyName = "DIV1_RNM"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        Me.c07178PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle4
        Me.c07178PRINELIN010F010.HeaderText = DIV1_TEXT
        Me.c07178PRINELIN010F010.Name = COL_BACK_DIV1_RNM
        Me.c07178PRINELIN010F010.ReadOnly = True
        Me.c07178PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c07178PRINELIN010F010.ToolTipText = DIV1_TEXT
        Me.c07178PRINELIN010F010.Width = 88
        '
        'c08178PRINELIN010F010
        '
        Me.c08178PRINELIN010F010.DataPropertyName = "DIV2_RNM"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        Me.c08178PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle5
        Me.c08178PRINELIN010F010.HeaderText = DIV2_TEXT
        Me.c08178PRINELIN010F010.Name = COL_BACK_DIV2_RNM
        Me.c08178PRINELIN010F010.ReadOnly = True
        Me.c08178PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c08178PRINELIN010F010.ToolTipText = DIV2_TEXT
        Me.c08178PRINELIN010F010.Width = 88
        '
        'c04178PRINELIN010F010
        '
        Me.c04178PRINELIN010F010.DataPropertyName = "PATIENT_NO"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        Me.c04178PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle6
        Me.c04178PRINELIN010F010.HeaderText = "患者番号"
        Me.c04178PRINELIN010F010.Name = "c04178PRINELIN010F010"
        Me.c04178PRINELIN010F010.ReadOnly = True
        Me.c04178PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c04178PRINELIN010F010.ToolTipText = "患者番号"
        Me.c04178PRINELIN010F010.Width = 88
        '
        'c05178PRINELIN010F010
        '
        Me.c05178PRINELIN010F010.DataPropertyName = "BYOREKI_NO"
        Me.c05178PRINELIN010F010.HeaderText = "物番号"
        Me.c05178PRINELIN010F010.Name = COL_BACK_BYOREKI_NO
        Me.c05178PRINELIN010F010.ReadOnly = True
        Me.c05178PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c05178PRINELIN010F010.ToolTipText = "物番号"
        Me.c05178PRINELIN010F010.Width = 88
        '
        'c06178PRINELIN010F010
        '
        Me.c06178PRINELIN010F010.DataPropertyName = "PATIENT_NM"
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        Me.c06178PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle7
        Me.c06178PRINELIN010F010.HeaderText = STAFF_TEXT_TITLE
        Me.c06178PRINELIN010F010.Name = "c06178PRINELIN010F010"
        Me.c06178PRINELIN010F010.ReadOnly = True
        Me.c06178PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.c06178PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c06178PRINELIN010F010.ToolTipText = STAFF_TEXT_TITLE
        Me.c06178PRINELIN010F010.Width = 118
        '
        'c09178PRINELIN010F010
        '
        Me.c09178PRINELIN010F010.DataPropertyName = "LENDAIM_RNM"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        Me.c09178PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle8
        Me.c09178PRINELIN010F010.HeaderText = "目的"
        Me.c09178PRINELIN010F010.Name = "c09178PRINELIN010F010"
        Me.c09178PRINELIN010F010.ReadOnly = True
        Me.c09178PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c09178PRINELIN010F010.ToolTipText = "貸出目的"
        Me.c09178PRINELIN010F010.Width = 58
        '
        'c10178PRINELIN010F010
        '
        Me.c10178PRINELIN010F010.DataPropertyName = "LCT_NM"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        Me.c10178PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle9
        Me.c10178PRINELIN010F010.HeaderText = "貸場"
        Me.c10178PRINELIN010F010.Name = "c10178PRINELIN010F010"
        Me.c10178PRINELIN010F010.ReadOnly = True
        Me.c10178PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c10178PRINELIN010F010.ToolTipText = "貸出場所"
        Me.c10178PRINELIN010F010.Width = 118
        '
        'c11178PRINELIN010F010
        '
        Me.c11178PRINELIN010F010.DataPropertyName = "BORROWER_NM"
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        Me.c11178PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle10
        Me.c11178PRINELIN010F010.HeaderText = "借用者"
        Me.c11178PRINELIN010F010.Name = "c11178PRINELIN010F010"
        Me.c11178PRINELIN010F010.ReadOnly = True
        Me.c11178PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.c11178PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c11178PRINELIN010F010.ToolTipText = "借用者"
        Me.c11178PRINELIN010F010.Width = 118
        '
        'c12178PRINELIN010F010
        '
        Me.c12178PRINELIN010F010.DataPropertyName = "EXPECTBACK_DT"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        Me.c12178PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle11
        Me.c12178PRINELIN010F010.HeaderText = "返却予定"
        Me.c12178PRINELIN010F010.Name = "c12178PRINELIN010F010"
        Me.c12178PRINELIN010F010.ReadOnly = True
        Me.c12178PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c12178PRINELIN010F010.ToolTipText = "返却予定日"
        Me.c12178PRINELIN010F010.Width = 88
        '
        'c13178PRINELIN010F010
        '
        Me.c13178PRINELIN010F010.DataPropertyName = "MNGSTATUS_RNM"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        Me.c13178PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle12
        Me.c13178PRINELIN010F010.HeaderText = "状況"
        Me.c13178PRINELIN010F010.Name = COL_BACK_MNGSTATUS_RNM
        Me.c13178PRINELIN010F010.ReadOnly = True
        Me.c13178PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c13178PRINELIN010F010.ToolTipText = "管理状況"
        Me.c13178PRINELIN010F010.Width = 58
        '
        'c14178PRINELIN010F010
        '
        Me.c14178PRINELIN010F010.DataPropertyName = "KEEPLCT_RNM"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        Me.c14178PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle13
        Me.c14178PRINELIN010F010.HeaderText = "保場"
        Me.c14178PRINELIN010F010.Name = "c14178PRINELIN010F010"
        Me.c14178PRINELIN010F010.ReadOnly = True
        Me.c14178PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c14178PRINELIN010F010.ToolTipText = "保管場所"
        Me.c14178PRINELIN010F010.Width = 58
        '
        'c15178PRINELIN010F010
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        Me.c15178PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle14
        Me.c15178PRINELIN010F010.HeaderText = ""
        Me.c15178PRINELIN010F010.ImageIdx = XCM.clsBmp.Enum_BmpType.TrushCan
        Me.c15178PRINELIN010F010.Name = COL_BACK_TRUSHCAN
        Me.c15178PRINELIN010F010.ReadOnly = True
        Me.c15178PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c15178PRINELIN010F010.Width = 21
        '
        'c16178PRINELIN010F010
        '
        Me.c16178PRINELIN010F010.DataPropertyName = "MNGITEM_CD"
        Me.c16178PRINELIN010F010.HeaderText = ""
        Me.c16178PRINELIN010F010.Name = COL_BACK_MNGITEM_CD
        Me.c16178PRINELIN010F010.ReadOnly = True
        Me.c16178PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c16178PRINELIN010F010.Visible = False
        '
        'c17178PRINELIN010F010
        '
        Me.c17178PRINELIN010F010.DataPropertyName = "UPDATED"
        Me.c17178PRINELIN010F010.HeaderText = ""
        Me.c17178PRINELIN010F010.Name = COL_BACK_UPDATED
        Me.c17178PRINELIN010F010.ReadOnly = True
        Me.c17178PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c17178PRINELIN010F010.Visible = False
        '
        'c18178PRINELIN010F010
        '
        Me.c18178PRINELIN010F010.DataPropertyName = "MNGSTATUS_CD"
        Me.c18178PRINELIN010F010.HeaderText = ""
        Me.c18178PRINELIN010F010.Name = COL_BACK_MNGSTATUS_CD
        Me.c18178PRINELIN010F010.ReadOnly = True
        Me.c18178PRINELIN010F010.Visible = False
        '
        'chk168PRINELIN010F010
        '
        Me.chk168PRINELIN010F010.Location = New System.Drawing.Point(929, 33)
        Me.chk168PRINELIN010F010.Name = "chk168PRINELIN010F010"
        Me.chk168PRINELIN010F010.Size = New System.Drawing.Size(154, 19)
        Me.chk168PRINELIN010F010.TabIndex = 2
        Me.chk168PRINELIN010F010.Text = "表示と同時に選択"
        Me.chk168PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'grp160PRINELIN010F010
        '
        Me.grp160PRINELIN010F010.Controls.Add(Me.rdo395PRINELIN010F010)
        Me.grp160PRINELIN010F010.Controls.Add(Me.rdo392PRINELIN010F010)
        Me.grp160PRINELIN010F010.Controls.Add(Me.rdo162PRINELIN010F010)
        Me.grp160PRINELIN010F010.Controls.Add(Me.rdo161PRINELIN010F010)
        Me.grp160PRINELIN010F010.Controls.Add(Me.msk163PRINELIN010F010)
        Me.grp160PRINELIN010F010.Location = New System.Drawing.Point(3, -2)
        Me.grp160PRINELIN010F010.Name = "grp160PRINELIN010F010"
        Me.grp160PRINELIN010F010.Size = New System.Drawing.Size(393, 65)
        Me.grp160PRINELIN010F010.TabIndex = 0
        Me.grp160PRINELIN010F010.TabStop = False
        '
        'rdo395PRINELIN010F010
        '
        Me.rdo395PRINELIN010F010.ForeColor = System.Drawing.Color.Blue
        Me.rdo395PRINELIN010F010.Location = New System.Drawing.Point(278, 12)
        Me.rdo395PRINELIN010F010.Name = "rdo395PRINELIN010F010"
        Me.rdo395PRINELIN010F010.Size = New System.Drawing.Size(107, 19)
        Me.rdo395PRINELIN010F010.TabIndex = 3
        Me.rdo395PRINELIN010F010.Text = "バーコード"
        Me.rdo395PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'rdo392PRINELIN010F010
        '
        Me.rdo392PRINELIN010F010.ForeColor = System.Drawing.Color.Blue
        Me.rdo392PRINELIN010F010.Location = New System.Drawing.Point(104, 12)
        Me.rdo392PRINELIN010F010.Name = "rdo392PRINELIN010F010"
        Me.rdo392PRINELIN010F010.Size = New System.Drawing.Size(79, 19)
        Me.rdo392PRINELIN010F010.TabIndex = 1
        Me.rdo392PRINELIN010F010.Text = "物番号"
        Me.rdo392PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'rdo162PRINELIN010F010
        '
        Me.rdo162PRINELIN010F010.ForeColor = System.Drawing.Color.Blue
        Me.rdo162PRINELIN010F010.Location = New System.Drawing.Point(185, 12)
        Me.rdo162PRINELIN010F010.Name = "rdo162PRINELIN010F010"
        Me.rdo162PRINELIN010F010.Size = New System.Drawing.Size(DGV_HIGH, 19)
        Me.rdo162PRINELIN010F010.TabIndex = 2
        Me.rdo162PRINELIN010F010.Text = "伝票番号"
        Me.rdo162PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'rdo161PRINELIN010F010
        '
        Me.rdo161PRINELIN010F010.Checked = True
        Me.rdo161PRINELIN010F010.ForeColor = System.Drawing.Color.Blue
        Me.rdo161PRINELIN010F010.Location = New System.Drawing.Point(8, 12)
        Me.rdo161PRINELIN010F010.Name = "rdo161PRINELIN010F010"
        Me.rdo161PRINELIN010F010.Size = New System.Drawing.Size(DGV_HIGH, 19)
        Me.rdo161PRINELIN010F010.TabIndex = 0
        Me.rdo161PRINELIN010F010.TabStop = True
        Me.rdo161PRINELIN010F010.Text = "患者番号"
        Me.rdo161PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'msk163PRINELIN010F010
        '
        Me.msk163PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msk163PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.msk163PRINELIN010F010.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.msk163PRINELIN010F010.Location = New System.Drawing.Point(8, 35)
        Me.msk163PRINELIN010F010.Mask = "9999999999"
        Me.msk163PRINELIN010F010.Name = "msk163PRINELIN010F010"
        Me.msk163PRINELIN010F010.ResetOnSpace = False
        Me.msk163PRINELIN010F010.Size = New System.Drawing.Size(87, 22)
        Me.msk163PRINELIN010F010.TabIndex = 4
        '
        'txt183PRINELIN010F010
        '
        Me.txt183PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt183PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt183PRINELIN010F010.Location = New System.Drawing.Point(225, 478)
        Me.txt183PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txt183PRINELIN010F010.MaxLength = 20
        Me.txt183PRINELIN010F010.Name = "txt183PRINELIN010F010"
        Me.txt183PRINELIN010F010.Size = New System.Drawing.Size(165, 22)
        Me.txt183PRINELIN010F010.TabIndex = 17
        '
        'dte180PRINELIN010F010
        '
        Me.dte180PRINELIN010F010.DateValue = New Date(0L)
        Me.dte180PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte180PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte180PRINELIN010F010.Location = New System.Drawing.Point(135, 451)
        Me.dte180PRINELIN010F010.Name = "dte180PRINELIN010F010"
        Me.dte180PRINELIN010F010.Size = New System.Drawing.Size(113, 24)
        Me.dte180PRINELIN010F010.TabIndex = 14
        '
        'tpg201PRINELIN010F010
        '
        Me.tpg201PRINELIN010F010.BackColor = System.Drawing.SystemColors.Control
        Me.tpg201PRINELIN010F010.Controls.Add(Me.btn369PRINELIN010F010)
        Me.tpg201PRINELIN010F010.Controls.Add(Me.lbl274PRINELIN010F010)
        Me.tpg201PRINELIN010F010.Controls.Add(Me.pnl368PRINELIN010F010)
        Me.tpg201PRINELIN010F010.Controls.Add(Me.grp275PRINELIN010F010)
        Me.tpg201PRINELIN010F010.Controls.Add(Me.pnl367PRINELIN010F010)
        Me.tpg201PRINELIN010F010.Controls.Add(Me.btn265PRINELIN010F010)
        Me.tpg201PRINELIN010F010.Controls.Add(Me.btn209PRINELIN010F010)
        Me.tpg201PRINELIN010F010.Controls.Add(Me.lbl261PRINELIN010F010)
        Me.tpg201PRINELIN010F010.Controls.Add(Me.grp262PRINELIN010F010)
        Me.tpg201PRINELIN010F010.Controls.Add(Me.dgv220PRINELIN010F010)
        Me.tpg201PRINELIN010F010.Controls.Add(Me.btn215PRINELIN010F010)
        Me.tpg201PRINELIN010F010.Controls.Add(Me.btn214PRINELIN010F010)
        Me.tpg201PRINELIN010F010.Controls.Add(Me.btn213PRINELIN010F010)
        Me.tpg201PRINELIN010F010.Controls.Add(Me.btn212PRINELIN010F010)
        Me.tpg201PRINELIN010F010.Controls.Add(Me.btn211PRINELIN010F010)
        Me.tpg201PRINELIN010F010.Controls.Add(Me.lbl219PRINELIN010F010)
        Me.tpg201PRINELIN010F010.Controls.Add(Me.lbl217PRINELIN010F010)
        Me.tpg201PRINELIN010F010.Controls.Add(Me.lbl218PRINELIN010F010)
        Me.tpg201PRINELIN010F010.Controls.Add(Me.lbl216PRINELIN010F010)
        Me.tpg201PRINELIN010F010.Controls.Add(Me.chk210PRINELIN010F010)
        Me.tpg201PRINELIN010F010.Controls.Add(Me.grp202PRINELIN010F010)
        Me.tpg201PRINELIN010F010.Controls.Add(Me.grp221PRINELIN010F010)
        Me.tpg201PRINELIN010F010.Location = New System.Drawing.Point(4, 25)
        Me.tpg201PRINELIN010F010.Name = "tpg201PRINELIN010F010"
        Me.tpg201PRINELIN010F010.Padding = New System.Windows.Forms.Padding(3)
        Me.tpg201PRINELIN010F010.Size = New System.Drawing.Size(1142, 582)
        Me.tpg201PRINELIN010F010.TabIndex = 3
        Me.tpg201PRINELIN010F010.Text = "更新"
        '
        'btn369PRINELIN010F010
        '
        Me.btn369PRINELIN010F010.Location = New System.Drawing.Point(636, 65)
        Me.btn369PRINELIN010F010.Name = "btn369PRINELIN010F010"
        Me.btn369PRINELIN010F010.Size = New System.Drawing.Size(125, 23)
        Me.btn369PRINELIN010F010.TabIndex = 8
        Me.btn369PRINELIN010F010.TabStop = False
        Me.btn369PRINELIN010F010.Text = "表示項目選択"
        Me.btn369PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'lbl274PRINELIN010F010
        '
        Me.lbl274PRINELIN010F010.AutoSize = True
        Me.lbl274PRINELIN010F010.Location = New System.Drawing.Point(989, 507)
        Me.lbl274PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl274PRINELIN010F010.Name = "lbl274PRINELIN010F010"
        Me.lbl274PRINELIN010F010.Size = New System.Drawing.Size(39, 15)
        Me.lbl274PRINELIN010F010.TabIndex = 2
        Me.lbl274PRINELIN010F010.Text = STAFF_TEXT_TITLE
        '
        'pnl368PRINELIN010F010
        '
        Me.pnl368PRINELIN010F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl368PRINELIN010F010.Controls.Add(Me.btn272PRINELIN010F010)
        Me.pnl368PRINELIN010F010.Controls.Add(Me.rdo269PRINELIN010F010)
        Me.pnl368PRINELIN010F010.Controls.Add(Me.btn273PRINELIN010F010)
        Me.pnl368PRINELIN010F010.Controls.Add(Me.rdo270PRINELIN010F010)
        Me.pnl368PRINELIN010F010.Location = New System.Drawing.Point(792, 524)
        Me.pnl368PRINELIN010F010.Name = "pnl368PRINELIN010F010"
        Me.pnl368PRINELIN010F010.Size = New System.Drawing.Size(176, 52)
        Me.pnl368PRINELIN010F010.TabIndex = 27
        '
        'btn272PRINELIN010F010
        '
        Me.btn272PRINELIN010F010.Location = New System.Drawing.Point(101, 11)
        Me.btn272PRINELIN010F010.Name = "btn272PRINELIN010F010"
        Me.btn272PRINELIN010F010.Size = New System.Drawing.Size(24, 24)
        Me.btn272PRINELIN010F010.TabIndex = 3
        Me.btn272PRINELIN010F010.TabStop = False
        Me.btn272PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'rdo269PRINELIN010F010
        '
        Me.rdo269PRINELIN010F010.Checked = True
        Me.rdo269PRINELIN010F010.Location = New System.Drawing.Point(3, 3)
        Me.rdo269PRINELIN010F010.Name = "rdo269PRINELIN010F010"
        Me.rdo269PRINELIN010F010.Size = New System.Drawing.Size(DGV_HIGH, 19)
        Me.rdo269PRINELIN010F010.TabIndex = 0
        Me.rdo269PRINELIN010F010.TabStop = True
        Me.rdo269PRINELIN010F010.Text = "レポート"
        Me.rdo269PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn273PRINELIN010F010
        '
        Me.btn273PRINELIN010F010.Location = New System.Drawing.Point(134, 11)
        Me.btn273PRINELIN010F010.Name = "btn273PRINELIN010F010"
        Me.btn273PRINELIN010F010.Size = New System.Drawing.Size(24, 24)
        Me.btn273PRINELIN010F010.TabIndex = 4
        Me.btn273PRINELIN010F010.TabStop = False
        Me.btn273PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'rdo270PRINELIN010F010
        '
        Me.rdo270PRINELIN010F010.Location = New System.Drawing.Point(3, 27)
        Me.rdo270PRINELIN010F010.Name = "rdo270PRINELIN010F010"
        Me.rdo270PRINELIN010F010.Size = New System.Drawing.Size(65, 19)
        Me.rdo270PRINELIN010F010.TabIndex = 1
        Me.rdo270PRINELIN010F010.Text = "Excel"
        Me.rdo270PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'grp275PRINELIN010F010
        '
        Me.grp275PRINELIN010F010.Controls.Add(Me.rdo277PRINELIN010F010)
        Me.grp275PRINELIN010F010.Controls.Add(Me.rdo276PRINELIN010F010)
        Me.grp275PRINELIN010F010.Location = New System.Drawing.Point(974, 516)
        Me.grp275PRINELIN010F010.Name = "grp275PRINELIN010F010"
        Me.grp275PRINELIN010F010.Size = New System.Drawing.Size(71, 60)
        Me.grp275PRINELIN010F010.TabIndex = 3
        Me.grp275PRINELIN010F010.TabStop = False
        '
        'rdo277PRINELIN010F010
        '
        Me.rdo277PRINELIN010F010.Location = New System.Drawing.Point(6, 37)
        Me.rdo277PRINELIN010F010.Name = "rdo277PRINELIN010F010"
        Me.rdo277PRINELIN010F010.Size = New System.Drawing.Size(57, 19)
        Me.rdo277PRINELIN010F010.TabIndex = 1
        Me.rdo277PRINELIN010F010.Text = "無し"
        Me.rdo277PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'rdo276PRINELIN010F010
        '
        Me.rdo276PRINELIN010F010.Checked = True
        Me.rdo276PRINELIN010F010.Location = New System.Drawing.Point(6, 13)
        Me.rdo276PRINELIN010F010.Name = "rdo276PRINELIN010F010"
        Me.rdo276PRINELIN010F010.Size = New System.Drawing.Size(57, 19)
        Me.rdo276PRINELIN010F010.TabIndex = 0
        Me.rdo276PRINELIN010F010.TabStop = True
        Me.rdo276PRINELIN010F010.Text = "有り"
        Me.rdo276PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'pnl367PRINELIN010F010
        '
        Me.pnl367PRINELIN010F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl367PRINELIN010F010.Controls.Add(Me.lbl267PRINELIN010F010)
        Me.pnl367PRINELIN010F010.Location = New System.Drawing.Point(792, 504)
        Me.pnl367PRINELIN010F010.Name = "pnl367PRINELIN010F010"
        Me.pnl367PRINELIN010F010.Size = New System.Drawing.Size(176, 20)
        Me.pnl367PRINELIN010F010.TabIndex = 26
        '
        'lbl267PRINELIN010F010
        '
        Me.lbl267PRINELIN010F010.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl267PRINELIN010F010.Location = New System.Drawing.Point(0, 0)
        Me.lbl267PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl267PRINELIN010F010.Name = "lbl267PRINELIN010F010"
        Me.lbl267PRINELIN010F010.Size = New System.Drawing.Size(172, 16)
        Me.lbl267PRINELIN010F010.TabIndex = 0
        Me.lbl267PRINELIN010F010.Text = "更新一覧"
        Me.lbl267PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn265PRINELIN010F010
        '
        Me.btn265PRINELIN010F010.Location = New System.Drawing.Point(445, 525)
        Me.btn265PRINELIN010F010.Name = "btn265PRINELIN010F010"
        Me.btn265PRINELIN010F010.Size = New System.Drawing.Size(85, 40)
        Me.btn265PRINELIN010F010.TabIndex = 2
        Me.btn265PRINELIN010F010.TabStop = False
        Me.btn265PRINELIN010F010.Text = "更新" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F7)"
        Me.btn265PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn209PRINELIN010F010
        '
        Me.btn209PRINELIN010F010.Location = New System.Drawing.Point(564, 12)
        Me.btn209PRINELIN010F010.Name = "btn209PRINELIN010F010"
        Me.btn209PRINELIN010F010.Size = New System.Drawing.Size(85, 40)
        Me.btn209PRINELIN010F010.TabIndex = 1
        Me.btn209PRINELIN010F010.TabStop = False
        Me.btn209PRINELIN010F010.Text = "詳細条件" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&W)"
        Me.btn209PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'lbl261PRINELIN010F010
        '
        Me.lbl261PRINELIN010F010.AutoSize = True
        Me.lbl261PRINELIN010F010.Location = New System.Drawing.Point(364, 504)
        Me.lbl261PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl261PRINELIN010F010.Name = "lbl261PRINELIN010F010"
        Me.lbl261PRINELIN010F010.Size = New System.Drawing.Size(71, 15)
        Me.lbl261PRINELIN010F010.TabIndex = 0
        Me.lbl261PRINELIN010F010.Text = "空白更新"
        '
        'grp262PRINELIN010F010
        '
        Me.grp262PRINELIN010F010.Controls.Add(Me.rdo264PRINELIN010F010)
        Me.grp262PRINELIN010F010.Controls.Add(Me.rdo263PRINELIN010F010)
        Me.grp262PRINELIN010F010.Location = New System.Drawing.Point(357, 513)
        Me.grp262PRINELIN010F010.Name = "grp262PRINELIN010F010"
        Me.grp262PRINELIN010F010.Size = New System.Drawing.Size(83, 60)
        Me.grp262PRINELIN010F010.TabIndex = 1
        Me.grp262PRINELIN010F010.TabStop = False
        '
        'rdo264PRINELIN010F010
        '
        Me.rdo264PRINELIN010F010.Location = New System.Drawing.Point(6, 37)
        Me.rdo264PRINELIN010F010.Name = "rdo264PRINELIN010F010"
        Me.rdo264PRINELIN010F010.Size = New System.Drawing.Size(57, 19)
        Me.rdo264PRINELIN010F010.TabIndex = 1
        Me.rdo264PRINELIN010F010.Text = "する"
        Me.rdo264PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'rdo263PRINELIN010F010
        '
        Me.rdo263PRINELIN010F010.Checked = True
        Me.rdo263PRINELIN010F010.Location = New System.Drawing.Point(6, 13)
        Me.rdo263PRINELIN010F010.Name = "rdo263PRINELIN010F010"
        Me.rdo263PRINELIN010F010.Size = New System.Drawing.Size(74, 19)
        Me.rdo263PRINELIN010F010.TabIndex = 0
        Me.rdo263PRINELIN010F010.TabStop = True
        Me.rdo263PRINELIN010F010.Text = "しない"
        Me.rdo263PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'dgv220PRINELIN010F010
        '
        Me.dgv220PRINELIN010F010.AllowUserToAddRows = False
        Me.dgv220PRINELIN010F010.AllowUserToDeleteRows = False
        Me.dgv220PRINELIN010F010.AllowUserToResizeRows = False
        Me.dgv220PRINELIN010F010.ColumnHeadersHeight = 21
        Me.dgv220PRINELIN010F010.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv220PRINELIN010F010.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c01220PRINELIN010F010, Me.c02220PRINELIN010F010, Me.c06220PRINELIN010F010, Me.c07220PRINELIN010F010, Me.c03220PRINELIN010F010, Me.c04220PRINELIN010F010, Me.c05220PRINELIN010F010, Me.c08220PRINELIN010F010, Me.c09220PRINELIN010F010, Me.c10220PRINELIN010F010, Me.c11220PRINELIN010F010, Me.c12220PRINELIN010F010, Me.c21220PRINELIN010F010, Me.c22220PRINELIN010F010, Me.c23220PRINELIN010F010, Me.c24220PRINELIN010F010, Me.c25220PRINELIN010F010, Me.c26220PRINELIN010F010, Me.c27220PRINELIN010F010, Me.c28220PRINELIN010F010, Me.c13220PRINELIN010F010, Me.c29220PRINELIN010F010, Me.c14220PRINELIN010F010, Me.c15220PRINELIN010F010, Me.c16220PRINELIN010F010, Me.c17220PRINELIN010F010, Me.c18220PRINELIN010F010})
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv220PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle15
        Me.dgv220PRINELIN010F010.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgv220PRINELIN010F010.EnableHeadersVisualStyles = False
        Me.dgv220PRINELIN010F010.Location = New System.Drawing.Point(3, 91)
        Me.dgv220PRINELIN010F010.MultiSelect = False
        Me.dgv220PRINELIN010F010.Name = "dgv220PRINELIN010F010"
        Me.dgv220PRINELIN010F010.ReadOnly = True
        Me.dgv220PRINELIN010F010.RowHeadersVisible = False
        Me.dgv220PRINELIN010F010.RowTemplate.Height = 21
        Me.dgv220PRINELIN010F010.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv220PRINELIN010F010.Size = New System.Drawing.Size(1132, 243)
        Me.dgv220PRINELIN010F010.StandardTab = True
        Me.dgv220PRINELIN010F010.TabIndex = 12
        '
        'c01220PRINELIN010F010
        '
        Me.c01220PRINELIN010F010.DataPropertyName = "SELECTED"
        Me.c01220PRINELIN010F010.FalseValue = "0"
        Me.c01220PRINELIN010F010.Frozen = True
        Me.c01220PRINELIN010F010.HeaderText = ""
        Me.c01220PRINELIN010F010.Name = COL_MUPD_SELECTED
        Me.c01220PRINELIN010F010.ReadOnly = True
        Me.c01220PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c01220PRINELIN010F010.TrueValue = "-1"
        Me.c01220PRINELIN010F010.Width = 25
        '
        'c02220PRINELIN010F010
        '
        Me.c02220PRINELIN010F010.DataPropertyName = "MNGITEM_RNM"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        Me.c02220PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle16
        Me.c02220PRINELIN010F010.Frozen = True
        Me.c02220PRINELIN010F010.HeaderText = "物"
        Me.c02220PRINELIN010F010.Name = COL_MUPD_MNGITEM_RNM
        Me.c02220PRINELIN010F010.ReadOnly = True
        Me.c02220PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c02220PRINELIN010F010.ToolTipText = "管理物"
        Me.c02220PRINELIN010F010.Width = 70
        '
        'c06220PRINELIN010F010
        '
        Me.c06220PRINELIN010F010.DataPropertyName = "DIV1_RNM"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        Me.c06220PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle17
        Me.c06220PRINELIN010F010.Frozen = True
        Me.c06220PRINELIN010F010.HeaderText = DIV1_TEXT
        Me.c06220PRINELIN010F010.Name = COL_MUPD_DIV1_RNM
        Me.c06220PRINELIN010F010.ReadOnly = True
        Me.c06220PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c06220PRINELIN010F010.ToolTipText = DIV1_TEXT
        Me.c06220PRINELIN010F010.Width = 90
        '
        'c07220PRINELIN010F010
        '
        Me.c07220PRINELIN010F010.DataPropertyName = "DIV2_RNM"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        Me.c07220PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle18
        Me.c07220PRINELIN010F010.Frozen = True
        Me.c07220PRINELIN010F010.HeaderText = DIV2_TEXT
        Me.c07220PRINELIN010F010.Name = COL_MUPD_DIV2_RNM
        Me.c07220PRINELIN010F010.ReadOnly = True
        Me.c07220PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c07220PRINELIN010F010.ToolTipText = DIV2_TEXT
        Me.c07220PRINELIN010F010.Width = 90
        '
        'c03220PRINELIN010F010
        '
        Me.c03220PRINELIN010F010.DataPropertyName = "PATIENT_NO"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        Me.c03220PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle19
        Me.c03220PRINELIN010F010.Frozen = True
        Me.c03220PRINELIN010F010.HeaderText = "患者番号"
        Me.c03220PRINELIN010F010.Name = COL_MUPD_PATIENT_NO
        Me.c03220PRINELIN010F010.ReadOnly = True
        Me.c03220PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.c03220PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c03220PRINELIN010F010.ToolTipText = "患者番号"
        Me.c03220PRINELIN010F010.Width = 90
        '
        'c04220PRINELIN010F010
        '
        Me.c04220PRINELIN010F010.DataPropertyName = "BYOREKI_NO"
        Me.c04220PRINELIN010F010.HeaderText = "物番号"
        Me.c04220PRINELIN010F010.Name = COL_MUPD_BYOREKI_NO
        Me.c04220PRINELIN010F010.ReadOnly = True
        Me.c04220PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c04220PRINELIN010F010.ToolTipText = "物番号"
        Me.c04220PRINELIN010F010.Width = 90
        '
        'c05220PRINELIN010F010
        '
        Me.c05220PRINELIN010F010.DataPropertyName = "PATIENT_NM"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Control
        Me.c05220PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle20
        Me.c05220PRINELIN010F010.HeaderText = STAFF_TEXT_TITLE
        Me.c05220PRINELIN010F010.Name = "c05220PRINELIN010F010"
        Me.c05220PRINELIN010F010.ReadOnly = True
        Me.c05220PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.c05220PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c05220PRINELIN010F010.ToolTipText = STAFF_TEXT_TITLE
        Me.c05220PRINELIN010F010.Width = 120
        '
        'c08220PRINELIN010F010
        '
        Me.c08220PRINELIN010F010.DataPropertyName = "DATE1"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Control
        Me.c08220PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle21
        Me.c08220PRINELIN010F010.HeaderText = DATE1_TEXT
        Me.c08220PRINELIN010F010.Name = COL_MUPD_DATE1
        Me.c08220PRINELIN010F010.ReadOnly = True
        Me.c08220PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c08220PRINELIN010F010.ToolTipText = DATE1_TEXT
        Me.c08220PRINELIN010F010.Width = 90
        '
        'c09220PRINELIN010F010
        '
        Me.c09220PRINELIN010F010.DataPropertyName = "DATE2"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Control
        Me.c09220PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle22
        Me.c09220PRINELIN010F010.HeaderText = DATE2_TEXT
        Me.c09220PRINELIN010F010.Name = COL_MUPD_DATE2
        Me.c09220PRINELIN010F010.ReadOnly = True
        Me.c09220PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c09220PRINELIN010F010.ToolTipText = DATE2_TEXT
        Me.c09220PRINELIN010F010.Width = 90
        '
        'c10220PRINELIN010F010
        '
        Me.c10220PRINELIN010F010.DataPropertyName = "STAFF_NM"
        Me.c10220PRINELIN010F010.HeaderText = "医師"
        Me.c10220PRINELIN010F010.Name = COL_MUPD_STAFF_NM
        Me.c10220PRINELIN010F010.ReadOnly = True
        Me.c10220PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c10220PRINELIN010F010.ToolTipText = "医師"
        Me.c10220PRINELIN010F010.Width = 120
        '
        'c11220PRINELIN010F010
        '
        Me.c11220PRINELIN010F010.DataPropertyName = "MNGSTATUS_RNM"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Control
        Me.c11220PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle23
        Me.c11220PRINELIN010F010.HeaderText = "状況"
        Me.c11220PRINELIN010F010.Name = COL_MUPD_MNGSTATUS_RNM
        Me.c11220PRINELIN010F010.ReadOnly = True
        Me.c11220PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c11220PRINELIN010F010.ToolTipText = "管理状況"
        Me.c11220PRINELIN010F010.Width = 60
        '
        'c12220PRINELIN010F010
        '
        Me.c12220PRINELIN010F010.DataPropertyName = "KEEPLCT_RNM"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Control
        Me.c12220PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle24
        Me.c12220PRINELIN010F010.HeaderText = "保場"
        Me.c12220PRINELIN010F010.Name = "c12220PRINELIN010F010"
        Me.c12220PRINELIN010F010.ReadOnly = True
        Me.c12220PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c12220PRINELIN010F010.ToolTipText = "保管場所"
        Me.c12220PRINELIN010F010.Width = 60
        '
        'c21220PRINELIN010F010
        '
        Me.c21220PRINELIN010F010.DataPropertyName = "MNGCMB1_RNM"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Control
        Me.c21220PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle25
        Me.c21220PRINELIN010F010.HeaderText = MNG_CMB1_TEXT
        Me.c21220PRINELIN010F010.Name = COL_MUPD_MNGITEMCMB1
        Me.c21220PRINELIN010F010.ReadOnly = True
        Me.c21220PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c21220PRINELIN010F010.ToolTipText = "管理物コンボ１略称"
        Me.c21220PRINELIN010F010.Visible = False
        Me.c21220PRINELIN010F010.Width = 80
        '
        'c22220PRINELIN010F010
        '
        Me.c22220PRINELIN010F010.DataPropertyName = "MNGCMB2_RNM"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Control
        Me.c22220PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle26
        Me.c22220PRINELIN010F010.HeaderText = MNG_CMB2_TEXT
        Me.c22220PRINELIN010F010.Name = COL_MUPD_MNGITEMCMB2
        Me.c22220PRINELIN010F010.ReadOnly = True
        Me.c22220PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c22220PRINELIN010F010.ToolTipText = "管理物コンボ２略称"
        Me.c22220PRINELIN010F010.Visible = False
        Me.c22220PRINELIN010F010.Width = 80
        '
        'c23220PRINELIN010F010
        '
        Me.c23220PRINELIN010F010.DataPropertyName = "MNGITEMTEXT1"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle27.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle27.NullValue = Nothing
        Me.c23220PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle27
        Me.c23220PRINELIN010F010.HeaderText = MNG_TEXT1_TEXT
        Me.c23220PRINELIN010F010.Name = COL_MUPD_MNGITEMTEXT1
        Me.c23220PRINELIN010F010.ReadOnly = True
        Me.c23220PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c23220PRINELIN010F010.ToolTipText = "管理物テキスト１"
        Me.c23220PRINELIN010F010.Visible = False
        Me.c23220PRINELIN010F010.Width = 170
        '
        'c24220PRINELIN010F010
        '
        Me.c24220PRINELIN010F010.DataPropertyName = "MNGITEMTEXT2"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle28.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle28.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle28.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c24220PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle28
        Me.c24220PRINELIN010F010.HeaderText = MNG_TEXT2_TEXT
        Me.c24220PRINELIN010F010.Name = COL_MUPD_MNGITEMTEXT2
        Me.c24220PRINELIN010F010.ReadOnly = True
        Me.c24220PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c24220PRINELIN010F010.ToolTipText = "管理物テキスト２"
        Me.c24220PRINELIN010F010.Visible = False
        Me.c24220PRINELIN010F010.Width = 170
        '
        'c25220PRINELIN010F010
        '
        Me.c25220PRINELIN010F010.DataPropertyName = "MNGITEMCHK1"
        Me.c25220PRINELIN010F010.FalseValue = "0"
        Me.c25220PRINELIN010F010.HeaderText = "①"
        Me.c25220PRINELIN010F010.Name = COL_MUPD_MNGITEMCHK1
        Me.c25220PRINELIN010F010.ReadOnly = True
        Me.c25220PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c25220PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c25220PRINELIN010F010.ToolTipText = MNG_CHK1_TEXT
        Me.c25220PRINELIN010F010.TrueValue = "-1"
        Me.c25220PRINELIN010F010.Visible = False
        Me.c25220PRINELIN010F010.Width = 25
        '
        'c26220PRINELIN010F010
        '
        Me.c26220PRINELIN010F010.DataPropertyName = "MNGITEMCHK2"
        Me.c26220PRINELIN010F010.FalseValue = "0"
        Me.c26220PRINELIN010F010.HeaderText = "②"
        Me.c26220PRINELIN010F010.Name = COL_MUPD_MNGITEMCHK2
        Me.c26220PRINELIN010F010.ReadOnly = True
        Me.c26220PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c26220PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c26220PRINELIN010F010.ToolTipText = MNG_CHK2_TEXT
        Me.c26220PRINELIN010F010.TrueValue = "-1"
        Me.c26220PRINELIN010F010.Visible = False
        Me.c26220PRINELIN010F010.Width = 25
        '
        'c27220PRINELIN010F010
        '
        Me.c27220PRINELIN010F010.DataPropertyName = "MNGITEMCHK3"
        Me.c27220PRINELIN010F010.FalseValue = "0"
        Me.c27220PRINELIN010F010.HeaderText = "③"
        Me.c27220PRINELIN010F010.Name = COL_MUPD_MNGITEMCHK3
        Me.c27220PRINELIN010F010.ReadOnly = True
        Me.c27220PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c27220PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c27220PRINELIN010F010.ToolTipText = MNG_CHK3_TEXT
        Me.c27220PRINELIN010F010.TrueValue = "-1"
        Me.c27220PRINELIN010F010.Visible = False
        Me.c27220PRINELIN010F010.Width = 25
        '
        'c28220PRINELIN010F010
        '
        Me.c28220PRINELIN010F010.DataPropertyName = "MNGITEMCHK4"
        Me.c28220PRINELIN010F010.FalseValue = "0"
        Me.c28220PRINELIN010F010.HeaderText = "④"
        Me.c28220PRINELIN010F010.Name = COL_MUPD_MNGITEMCHK4
        Me.c28220PRINELIN010F010.ReadOnly = True
        Me.c28220PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c28220PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c28220PRINELIN010F010.ToolTipText = MNG_CHK4_TEXT
        Me.c28220PRINELIN010F010.TrueValue = "-1"
        Me.c28220PRINELIN010F010.Visible = False
        Me.c28220PRINELIN010F010.Width = 25
        '
        'c13220PRINELIN010F010
        '
        Me.c13220PRINELIN010F010.DataPropertyName = "VOLUMEKEY_NM"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.Control
        Me.c13220PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle29
        Me.c13220PRINELIN010F010.HeaderText = BUTTON_BUNSATSU
        Me.c13220PRINELIN010F010.Name = "c13220PRINELIN010F010"
        Me.c13220PRINELIN010F010.ReadOnly = True
        Me.c13220PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c13220PRINELIN010F010.ToolTipText = BUTTON_BUNSATSU
        Me.c13220PRINELIN010F010.Width = 45
        '
        'c29220PRINELIN010F010
        '
        Me.c29220PRINELIN010F010.DataPropertyName = "REMARKS"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle30.BackColor = System.Drawing.SystemColors.Control
        Me.c29220PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle30
        Me.c29220PRINELIN010F010.HeaderText = MNG_TEXT3_TEXT
        Me.c29220PRINELIN010F010.Name = COL_MUPD_REMARKS
        Me.c29220PRINELIN010F010.ReadOnly = True
        Me.c29220PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c29220PRINELIN010F010.ToolTipText = "管理物テキスト３"
        Me.c29220PRINELIN010F010.Visible = False
        Me.c29220PRINELIN010F010.Width = 300
        '
        'c14220PRINELIN010F010
        '
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle31.BackColor = System.Drawing.SystemColors.Control
        Me.c14220PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle31
        Me.c14220PRINELIN010F010.HeaderText = ""
        Me.c14220PRINELIN010F010.ImageIdx = XCM.clsBmp.Enum_BmpType.TrushCan
        Me.c14220PRINELIN010F010.Name = COL_MUPD_TRUSHCAN
        Me.c14220PRINELIN010F010.ReadOnly = True
        Me.c14220PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c14220PRINELIN010F010.Width = 21
        '
        'c15220PRINELIN010F010
        '
        Me.c15220PRINELIN010F010.DataPropertyName = "MNGITEM_CD"
        Me.c15220PRINELIN010F010.HeaderText = ""
        Me.c15220PRINELIN010F010.Name = COL_MUPD_MNGITEM_CD
        Me.c15220PRINELIN010F010.ReadOnly = True
        Me.c15220PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c15220PRINELIN010F010.Visible = False
        '
        'c16220PRINELIN010F010
        '
        Me.c16220PRINELIN010F010.DataPropertyName = "UPDATED"
        Me.c16220PRINELIN010F010.HeaderText = ""
        Me.c16220PRINELIN010F010.Name = COL_MUPD_UPDATED
        Me.c16220PRINELIN010F010.ReadOnly = True
        Me.c16220PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c16220PRINELIN010F010.Visible = False
        '
        'c17220PRINELIN010F010
        '
        Me.c17220PRINELIN010F010.DataPropertyName = "SERIAL_NO"
        Me.c17220PRINELIN010F010.HeaderText = ""
        Me.c17220PRINELIN010F010.Name = COL_MUPD_SERIAL_NO
        Me.c17220PRINELIN010F010.ReadOnly = True
        Me.c17220PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c17220PRINELIN010F010.Visible = False
        '
        'c18220PRINELIN010F010
        '
        Me.c18220PRINELIN010F010.DataPropertyName = "MNGSTATUS_CD"
        Me.c18220PRINELIN010F010.HeaderText = ""
        Me.c18220PRINELIN010F010.Name = COL_MUPD_MNGSTATUS_CD
        Me.c18220PRINELIN010F010.ReadOnly = True
        Me.c18220PRINELIN010F010.Visible = False
        '
        'btn215PRINELIN010F010
        '
        Me.btn215PRINELIN010F010.Location = New System.Drawing.Point(509, 65)
        Me.btn215PRINELIN010F010.Name = "btn215PRINELIN010F010"
        Me.btn215PRINELIN010F010.Size = New System.Drawing.Size(125, 23)
        Me.btn215PRINELIN010F010.TabIndex = 7
        Me.btn215PRINELIN010F010.TabStop = False
        Me.btn215PRINELIN010F010.Text = "全クリア"
        Me.btn215PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn214PRINELIN010F010
        '
        Me.btn214PRINELIN010F010.Location = New System.Drawing.Point(382, 65)
        Me.btn214PRINELIN010F010.Name = "btn214PRINELIN010F010"
        Me.btn214PRINELIN010F010.Size = New System.Drawing.Size(125, 23)
        Me.btn214PRINELIN010F010.TabIndex = 6
        Me.btn214PRINELIN010F010.TabStop = False
        Me.btn214PRINELIN010F010.Text = "選択外クリア"
        Me.btn214PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn213PRINELIN010F010
        '
        Me.btn213PRINELIN010F010.Location = New System.Drawing.Point(255, 65)
        Me.btn213PRINELIN010F010.Name = "btn213PRINELIN010F010"
        Me.btn213PRINELIN010F010.Size = New System.Drawing.Size(125, 23)
        Me.btn213PRINELIN010F010.TabIndex = 5
        Me.btn213PRINELIN010F010.TabStop = False
        Me.btn213PRINELIN010F010.Text = "並べ替え"
        Me.btn213PRINELIN010F010.UseVisualStyleBackColor = True
        '
    End Sub

End Class
