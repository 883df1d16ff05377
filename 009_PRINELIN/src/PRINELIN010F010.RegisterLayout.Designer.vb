Partial Class PRINELIN010F010
    Inherits PRINELIN000F010

    '''<summary>
    '''デザイナーサポートに必要なメソッドです。このメソッドの内容を
    '''コードエディタで変更しないでください。
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()

        'c07063PRINELIN010F010
        '
        Me.c07063PRINELIN010F010.Frozen = True
        Me.c07063PRINELIN010F010.HeaderText = DIV2_TEXT
        Me.c07063PRINELIN010F010.Name = COL_ADDM_DIV2_RNM
        Me.c07063PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c07063PRINELIN010F010.ToolTipText = DIV2_TEXT
        Me.c07063PRINELIN010F010.Width = 90
        '
        'c03063PRINELIN010F010
        '
        Me.c03063PRINELIN010F010.DataPropertyName = "PATIENT_NO"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c03063PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle9
        Me.c03063PRINELIN010F010.Frozen = True
        Me.c03063PRINELIN010F010.HeaderText = "患者番号"
        Me.c03063PRINELIN010F010.Name = COL_ADDM_PATIENT_NO
        Me.c03063PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.c03063PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c03063PRINELIN010F010.ToolTipText = "患者番号"
        Me.c03063PRINELIN010F010.Width = 90
        '
        'c04063PRINELIN010F010
        '
        Me.c04063PRINELIN010F010.DataPropertyName = "BYOREKI_NO"
        Me.c04063PRINELIN010F010.HeaderText = "物番号"
        Me.c04063PRINELIN010F010.Name = COL_ADDM_BYOREKI_NO
        Me.c04063PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c04063PRINELIN010F010.ToolTipText = "物番号"
        Me.c04063PRINELIN010F010.Width = 90
        '
        'c05063PRINELIN010F010
        '
        Me.c05063PRINELIN010F010.DataPropertyName = "PATIENT_NM"
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        Me.c05063PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle10
        Me.c05063PRINELIN010F010.HeaderText = STAFF_TEXT_TITLE
        Me.c05063PRINELIN010F010.Name = "c05063PRINELIN010F010"
        Me.c05063PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.c05063PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c05063PRINELIN010F010.ToolTipText = STAFF_TEXT_TITLE
        Me.c05063PRINELIN010F010.Width = 120
        '
        'c08063PRINELIN010F010
        '
        Me.c08063PRINELIN010F010.DataPropertyName = "DATE1"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        Me.c08063PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle11
        Me.c08063PRINELIN010F010.HeaderText = DATE1_TEXT
        Me.c08063PRINELIN010F010.Name = COL_ADDM_DATE1
        Me.c08063PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c08063PRINELIN010F010.ToolTipText = DATE1_TEXT
        Me.c08063PRINELIN010F010.Width = 90
        '
        'c09063PRINELIN010F010
        '
        Me.c09063PRINELIN010F010.DataPropertyName = "DATE2"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        Me.c09063PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle12
        Me.c09063PRINELIN010F010.HeaderText = DATE2_TEXT
        Me.c09063PRINELIN010F010.Name = COL_ADDM_DATE2
        Me.c09063PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c09063PRINELIN010F010.ToolTipText = DATE2_TEXT
        Me.c09063PRINELIN010F010.Width = 90
        '
        'c10063PRINELIN010F010
        '
        Me.c10063PRINELIN010F010.DataPropertyName = "STAFF_NM"
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        Me.c10063PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle13
        Me.c10063PRINELIN010F010.HeaderText = "医師"
        Me.c10063PRINELIN010F010.Name = COL_ADDM_STAFF_NM
        Me.c10063PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.c10063PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c10063PRINELIN010F010.ToolTipText = "医師"
        Me.c10063PRINELIN010F010.Width = 120
        '
        'c11063PRINELIN010F010
        '
        Me.c11063PRINELIN010F010.DataPropertyName = "MNGSTATUS_RNM"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.c11063PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle1
        Me.c11063PRINELIN010F010.HeaderText = "状況"
        Me.c11063PRINELIN010F010.Name = COL_ADDM_MNGSTATUS_RNM
        Me.c11063PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c11063PRINELIN010F010.ToolTipText = "管理状況"
        Me.c11063PRINELIN010F010.Width = 65
        '
        'c12063PRINELIN010F010
        '
        Me.c12063PRINELIN010F010.DataPropertyName = "KEEPLCT_RNM"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        Me.c12063PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle2
        Me.c12063PRINELIN010F010.HeaderText = "保場"
        Me.c12063PRINELIN010F010.Name = "c12063PRINELIN010F010"
        Me.c12063PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c12063PRINELIN010F010.ToolTipText = "保管場所"
        Me.c12063PRINELIN010F010.Width = 65
        '
        'c21063PRINELIN010F010
        '
        Me.c21063PRINELIN010F010.DataPropertyName = "MNGCMB1_RNM"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        Me.c21063PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle3
        Me.c21063PRINELIN010F010.HeaderText = MNG_CMB1_TEXT
        Me.c21063PRINELIN010F010.Name = COL_ADDM_MNGITEMCMB1
        Me.c21063PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c21063PRINELIN010F010.ToolTipText = "管理物コンボ１略称"
        Me.c21063PRINELIN010F010.Visible = False
        Me.c21063PRINELIN010F010.Width = 80
        '
        'c22063PRINELIN010F010
        '
        Me.c22063PRINELIN010F010.DataPropertyName = "MNGCMB2_RNM"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        Me.c22063PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle4
        Me.c22063PRINELIN010F010.HeaderText = MNG_CMB2_TEXT
        Me.c22063PRINELIN010F010.Name = COL_ADDM_MNGITEMCMB2
        Me.c22063PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c22063PRINELIN010F010.ToolTipText = "管理物コンボ２略称"
        Me.c22063PRINELIN010F010.Visible = False
        Me.c22063PRINELIN010F010.Width = 80
        '
        'c23063PRINELIN010F010
        '
        Me.c23063PRINELIN010F010.DataPropertyName = "MNGITEMTEXT1"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.NullValue = Nothing
        Me.c23063PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle5
        Me.c23063PRINELIN010F010.HeaderText = MNG_TEXT1_TEXT
        Me.c23063PRINELIN010F010.Name = COL_ADDM_MNGITEMTEXT1
        Me.c23063PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c23063PRINELIN010F010.ToolTipText = "管理物テキスト１"
        Me.c23063PRINELIN010F010.Visible = False
        Me.c23063PRINELIN010F010.Width = 170
        '
        'c24063PRINELIN010F010
        '
        Me.c24063PRINELIN010F010.DataPropertyName = "MNGITEMTEXT2"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c24063PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle6
        Me.c24063PRINELIN010F010.HeaderText = MNG_TEXT2_TEXT
        Me.c24063PRINELIN010F010.Name = COL_ADDM_MNGITEMTEXT2
        Me.c24063PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c24063PRINELIN010F010.ToolTipText = "管理物テキスト２"
        Me.c24063PRINELIN010F010.Visible = False
        Me.c24063PRINELIN010F010.Width = 170
        '
        'c25063PRINELIN010F010
        '
        Me.c25063PRINELIN010F010.DataPropertyName = "MNGITEMCHK1"
        Me.c25063PRINELIN010F010.FalseValue = "0"
        Me.c25063PRINELIN010F010.HeaderText = "①"
        Me.c25063PRINELIN010F010.Name = COL_ADDM_MNGITEMCHK1
        Me.c25063PRINELIN010F010.ReadOnly = True
        Me.c25063PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c25063PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c25063PRINELIN010F010.ToolTipText = MNG_CHK1_TEXT
        Me.c25063PRINELIN010F010.TrueValue = "-1"
        Me.c25063PRINELIN010F010.Visible = False
        Me.c25063PRINELIN010F010.Width = 25
        '
        'c26063PRINELIN010F010
        '
        Me.c26063PRINELIN010F010.DataPropertyName = "MNGITEMCHK2"
        Me.c26063PRINELIN010F010.FalseValue = "0"
        Me.c26063PRINELIN010F010.HeaderText = "②"
        Me.c26063PRINELIN010F010.Name = COL_ADDM_MNGITEMCHK2
        Me.c26063PRINELIN010F010.ReadOnly = True
        Me.c26063PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c26063PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c26063PRINELIN010F010.ToolTipText = MNG_CHK2_TEXT
        Me.c26063PRINELIN010F010.TrueValue = "-1"
        Me.c26063PRINELIN010F010.Visible = False
        Me.c26063PRINELIN010F010.Width = 25
        '
        'c27063PRINELIN010F010
        '
        Me.c27063PRINELIN010F010.DataPropertyName = "MNGITEMCHK3"
        Me.c27063PRINELIN010F010.FalseValue = "0"
        Me.c27063PRINELIN010F010.HeaderText = "③"
        Me.c27063PRINELIN010F010.Name = COL_ADDM_MNGITEMCHK3
        Me.c27063PRINELIN010F010.ReadOnly = True
        Me.c27063PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c27063PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c27063PRINELIN010F010.ToolTipText = MNG_CHK3_TEXT
        Me.c27063PRINELIN010F010.TrueValue = "-1"
        Me.c27063PRINELIN010F010.Visible = False
        Me.c27063PRINELIN010F010.Width = 25
        '
        'c28063PRINELIN010F010
        '
        Me.c28063PRINELIN010F010.DataPropertyName = "MNGITEMCHK4"
        Me.c28063PRINELIN010F010.FalseValue = "0"
        Me.c28063PRINELIN010F010.HeaderText = "④"
        Me.c28063PRINELIN010F010.Name = COL_ADDM_MNGITEMCHK4
        Me.c28063PRINELIN010F010.ReadOnly = True
        Me.c28063PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c28063PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c28063PRINELIN010F010.ToolTipText = MNG_CHK4_TEXT
        Me.c28063PRINELIN010F010.TrueValue = "-1"
        Me.c28063PRINELIN010F010.Visible = False
        Me.c28063PRINELIN010F010.Width = 25
        '
        'c13063PRINELIN010F010
        '
        Me.c13063PRINELIN010F010.DataPropertyName = "VOLUMEKEY_NM"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        Me.c13063PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle7
        Me.c13063PRINELIN010F010.HeaderText = BUTTON_BUNSATSU
        Me.c13063PRINELIN010F010.Name = "c13063PRINELIN010F010"
        Me.c13063PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c13063PRINELIN010F010.ToolTipText = BUTTON_BUNSATSU
        Me.c13063PRINELIN010F010.Width = 45
        '
        'c29063PRINELIN010F010
        '
        Me.c29063PRINELIN010F010.DataPropertyName = "REMARKS"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        Me.c29063PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle8
        Me.c29063PRINELIN010F010.HeaderText = MNG_TEXT3_TEXT
        Me.c29063PRINELIN010F010.Name = COL_ADDM_REMARKS
        Me.c29063PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c29063PRINELIN010F010.ToolTipText = "管理物テキスト３"
        Me.c29063PRINELIN010F010.Visible = False
        Me.c29063PRINELIN010F010.Width = 300
        '
        'c14063PRINELIN010F010
        '
        Me.c14063PRINELIN010F010.DataPropertyName = "MNGITEM_CD"
        Me.c14063PRINELIN010F010.HeaderText = ""
        Me.c14063PRINELIN010F010.Name = COL_ADDM_MNGITEM_CD
        Me.c14063PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c14063PRINELIN010F010.Visible = False
        '
        'c15063PRINELIN010F010
        '
        Me.c15063PRINELIN010F010.DataPropertyName = "SERIAL_NO"
        Me.c15063PRINELIN010F010.HeaderText = ""
        Me.c15063PRINELIN010F010.Name = COL_ADDM_SERIAL_NO
        Me.c15063PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c15063PRINELIN010F010.Visible = False
        '
        'c16063PRINELIN010F010
        '
        Me.c16063PRINELIN010F010.DataPropertyName = "UPDATED"
        Me.c16063PRINELIN010F010.HeaderText = ""
        Me.c16063PRINELIN010F010.Name = COL_ADDM_UPDATED
        Me.c16063PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c16063PRINELIN010F010.Visible = False
        '
        'c17063PRINELIN010F010
        '
        Me.c17063PRINELIN010F010.DataPropertyName = "MNGSTATUS_CD"
        Me.c17063PRINELIN010F010.HeaderText = ""
        Me.c17063PRINELIN010F010.Name = COL_ADDM_MNGSTATUS_CD
        Me.c17063PRINELIN010F010.Visible = False
        '
        'tlp382PRINELIN010F010
        '
        Me.tlp382PRINELIN010F010.AutoSize = True
        Me.tlp382PRINELIN010F010.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlp382PRINELIN010F010.ColumnCount = 1
        Me.tlp382PRINELIN010F010.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp382PRINELIN010F010.Controls.Add(Me.dgv386PRINELIN010F010, 0, 2)
        Me.tlp382PRINELIN010F010.Controls.Add(Me.pnl383PRINELIN010F010, 0, 0)
        Me.tlp382PRINELIN010F010.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp382PRINELIN010F010.Location = New System.Drawing.Point(0, 0)
        Me.tlp382PRINELIN010F010.Name = "tlp382PRINELIN010F010"
        Me.tlp382PRINELIN010F010.RowCount = 3
        Me.tlp382PRINELIN010F010.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.tlp382PRINELIN010F010.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp382PRINELIN010F010.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 106.0!))
        Me.tlp382PRINELIN010F010.Size = New System.Drawing.Size(496, 244)
        Me.tlp382PRINELIN010F010.TabIndex = 1000
        '
        'dgv386PRINELIN010F010
        '
        Me.dgv386PRINELIN010F010.AllowUserToAddRows = False
        Me.dgv386PRINELIN010F010.AllowUserToDeleteRows = False
        Me.dgv386PRINELIN010F010.AllowUserToResizeRows = False
        DataGridViewCellStyle14.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dgv386PRINELIN010F010.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle14
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgv386PRINELIN010F010.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.dgv386PRINELIN010F010.ColumnHeadersHeight = 21
        Me.dgv386PRINELIN010F010.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv386PRINELIN010F010.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c01386PRINELIN010F010, Me.c02386PRINELIN010F010, Me.c03386PRINELIN010F010, Me.c04386PRINELIN010F010, Me.c05386PRINELIN010F010, Me.c06386PRINELIN010F010, Me.c07386PRINELIN010F010, Me.c08386PRINELIN010F010, Me.c09386PRINELIN010F010, Me.c16386PRINELIN010F010, Me.c17386PRINELIN010F010, Me.c18386PRINELIN010F010, Me.c19386PRINELIN010F010, Me.c10386PRINELIN010F010, Me.c11386PRINELIN010F010, Me.c12386PRINELIN010F010, Me.c13386PRINELIN010F010, Me.c14386PRINELIN010F010, Me.c15386PRINELIN010F010, Me.c20386PRINELIN010F010, Me.c21386PRINELIN010F010, Me.c22386PRINELIN010F010})
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv386PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle16
        Me.dgv386PRINELIN010F010.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv386PRINELIN010F010.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgv386PRINELIN010F010.EnableHeadersVisualStyles = False
        Me.dgv386PRINELIN010F010.Location = New System.Drawing.Point(0, 23)
        Me.dgv386PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0)
        Me.dgv386PRINELIN010F010.MultiSelect = False
        Me.dgv386PRINELIN010F010.Name = "dgv386PRINELIN010F010"
        Me.dgv386PRINELIN010F010.ReadOnly = True
        Me.dgv386PRINELIN010F010.RowHeadersVisible = False
        DataGridViewCellStyle17.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dgv386PRINELIN010F010.RowsDefaultCellStyle = DataGridViewCellStyle17
        Me.dgv386PRINELIN010F010.RowTemplate.Height = 21
        Me.dgv386PRINELIN010F010.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv386PRINELIN010F010.Size = New System.Drawing.Size(496, 221)
        Me.dgv386PRINELIN010F010.StandardTab = True
        Me.dgv386PRINELIN010F010.TabIndex = 1
        '
        'c01386PRINELIN010F010
        '
        Me.c01386PRINELIN010F010.DataPropertyName = "MNGITEM_RNM"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.c01386PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle18
        Me.c01386PRINELIN010F010.Frozen = True
        Me.c01386PRINELIN010F010.HeaderText = "物"
        Me.c01386PRINELIN010F010.Name = CST_CLM_DGV386_MNGITEM
        Me.c01386PRINELIN010F010.ReadOnly = True
        Me.c01386PRINELIN010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.c01386PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c01386PRINELIN010F010.ToolTipText = "管理物"
        Me.c01386PRINELIN010F010.Width = 65
        '
        'c02386PRINELIN010F010
        '
        Me.c02386PRINELIN010F010.DataPropertyName = "BYOREKI_NO"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c02386PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle19
        Me.c02386PRINELIN010F010.Frozen = True
        Me.c02386PRINELIN010F010.HeaderText = "物番号"
        Me.c02386PRINELIN010F010.Name = COL_ADDED_BYOREKI_NO
        Me.c02386PRINELIN010F010.ReadOnly = True
        Me.c02386PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c02386PRINELIN010F010.ToolTipText = "物番号"
        Me.c02386PRINELIN010F010.Visible = False
        Me.c02386PRINELIN010F010.Width = 90
        '
        'c03386PRINELIN010F010
        '
        Me.c03386PRINELIN010F010.DataPropertyName = "DIV1_RNM"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle20.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.c03386PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle20
        Me.c03386PRINELIN010F010.Frozen = True
        Me.c03386PRINELIN010F010.HeaderText = DIV1_TEXT
        Me.c03386PRINELIN010F010.Name = "c03386PRINELIN010F010"
        Me.c03386PRINELIN010F010.ReadOnly = True
        Me.c03386PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c03386PRINELIN010F010.ToolTipText = DIV1_TEXT
        Me.c03386PRINELIN010F010.Width = 95
        '
        'c04386PRINELIN010F010
        '
        Me.c04386PRINELIN010F010.DataPropertyName = "DIV2_RNM"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle21.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.c04386PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle21
        Me.c04386PRINELIN010F010.Frozen = True
        Me.c04386PRINELIN010F010.HeaderText = DIV2_TEXT
        Me.c04386PRINELIN010F010.Name = "c04386PRINELIN010F010"
        Me.c04386PRINELIN010F010.ReadOnly = True
        Me.c04386PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c04386PRINELIN010F010.ToolTipText = DIV2_TEXT
        Me.c04386PRINELIN010F010.Width = 95
        '
        'c05386PRINELIN010F010
        '
        Me.c05386PRINELIN010F010.DataPropertyName = "MNGSTATUS_RNM"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle22.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.c05386PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle22
        Me.c05386PRINELIN010F010.HeaderText = "状況"
        Me.c05386PRINELIN010F010.Name = "c05386PRINELIN010F010"
        Me.c05386PRINELIN010F010.ReadOnly = True
        Me.c05386PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c05386PRINELIN010F010.ToolTipText = "管理状況"
        Me.c05386PRINELIN010F010.Width = 65
        '
        'c06386PRINELIN010F010
        '
        Me.c06386PRINELIN010F010.DataPropertyName = "KEEPLCT_RNM"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle23.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.c06386PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle23
        Me.c06386PRINELIN010F010.HeaderText = "保場"
        Me.c06386PRINELIN010F010.Name = "c06386PRINELIN010F010"
        Me.c06386PRINELIN010F010.ReadOnly = True
        Me.c06386PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c06386PRINELIN010F010.ToolTipText = "保管場所"
        Me.c06386PRINELIN010F010.Width = 65
        '
        'c07386PRINELIN010F010
        '
        Me.c07386PRINELIN010F010.DataPropertyName = "DATE1"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle24.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        DataGridViewCellStyle24.Format = "d"
        DataGridViewCellStyle24.NullValue = Nothing
        Me.c07386PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle24
        Me.c07386PRINELIN010F010.HeaderText = DATE1_TEXT
        Me.c07386PRINELIN010F010.Name = "c07386PRINELIN010F010"
        Me.c07386PRINELIN010F010.ReadOnly = True
        Me.c07386PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c07386PRINELIN010F010.ToolTipText = DATE1_TEXT
        Me.c07386PRINELIN010F010.Width = 95
        '
        'c08386PRINELIN010F010
        '
        Me.c08386PRINELIN010F010.DataPropertyName = "DATE2"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle25.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        DataGridViewCellStyle25.Format = "d"
        DataGridViewCellStyle25.NullValue = Nothing
        Me.c08386PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle25
        Me.c08386PRINELIN010F010.HeaderText = DATE2_TEXT
        Me.c08386PRINELIN010F010.Name = "c08386PRINELIN010F010"
        Me.c08386PRINELIN010F010.ReadOnly = True
        Me.c08386PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c08386PRINELIN010F010.ToolTipText = DATE2_TEXT
        Me.c08386PRINELIN010F010.Width = 95
        '
        'c09386PRINELIN010F010
        '
        Me.c09386PRINELIN010F010.DataPropertyName = "STAFF_NM"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle26.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.c09386PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle26
        Me.c09386PRINELIN010F010.HeaderText = "医師"
        Me.c09386PRINELIN010F010.Name = "c09386PRINELIN010F010"
        Me.c09386PRINELIN010F010.ReadOnly = True
        Me.c09386PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c09386PRINELIN010F010.ToolTipText = "医師"
        Me.c09386PRINELIN010F010.Width = 120
        '
        'c16386PRINELIN010F010
        '
        Me.c16386PRINELIN010F010.DataPropertyName = "MNGCMB1_RNM"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle27.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.c16386PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle27
        Me.c16386PRINELIN010F010.HeaderText = MNG_CMB1_TEXT
        Me.c16386PRINELIN010F010.Name = "c16386PRINELIN010F010"
        Me.c16386PRINELIN010F010.ReadOnly = True
        Me.c16386PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c16386PRINELIN010F010.ToolTipText = MNG_CMB1_TEXT
        Me.c16386PRINELIN010F010.Visible = False
        Me.c16386PRINELIN010F010.Width = 80
        '
        'c17386PRINELIN010F010
        '
        Me.c17386PRINELIN010F010.DataPropertyName = "MNGCMB2_RNM"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle28.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.c17386PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle28
        Me.c17386PRINELIN010F010.HeaderText = MNG_CMB2_TEXT
        Me.c17386PRINELIN010F010.Name = "c17386PRINELIN010F010"
        Me.c17386PRINELIN010F010.ReadOnly = True
        Me.c17386PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c17386PRINELIN010F010.ToolTipText = MNG_CMB2_TEXT
        Me.c17386PRINELIN010F010.Visible = False
        Me.c17386PRINELIN010F010.Width = 80
        '
        'c18386PRINELIN010F010
        '
        Me.c18386PRINELIN010F010.DataPropertyName = "MNGITEMTEXT1"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle29.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.c18386PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle29
        Me.c18386PRINELIN010F010.HeaderText = MNG_TEXT1_TEXT
        Me.c18386PRINELIN010F010.Name = "c18386PRINELIN010F010"
        Me.c18386PRINELIN010F010.ReadOnly = True
        Me.c18386PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c18386PRINELIN010F010.ToolTipText = MNG_TEXT1_TEXT
        Me.c18386PRINELIN010F010.Visible = False
        Me.c18386PRINELIN010F010.Width = 170
        '
        'c19386PRINELIN010F010
        '
        Me.c19386PRINELIN010F010.DataPropertyName = "MNGITEMTEXT2"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle30.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.c19386PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle30
        Me.c19386PRINELIN010F010.HeaderText = MNG_TEXT2_TEXT
        Me.c19386PRINELIN010F010.Name = "c19386PRINELIN010F010"
        Me.c19386PRINELIN010F010.ReadOnly = True
        Me.c19386PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c19386PRINELIN010F010.ToolTipText = MNG_TEXT2_TEXT
        Me.c19386PRINELIN010F010.Visible = False
        Me.c19386PRINELIN010F010.Width = 170
        '
        'c10386PRINELIN010F010
        '
        Me.c10386PRINELIN010F010.DataPropertyName = "MNGITEMCHK1"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle31.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle31.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        DataGridViewCellStyle31.NullValue = False
        Me.c10386PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle31
        Me.c10386PRINELIN010F010.HeaderText = "①"
        Me.c10386PRINELIN010F010.Name = "c10386PRINELIN010F010"
        Me.c10386PRINELIN010F010.ReadOnly = True
        Me.c10386PRINELIN010F010.ToolTipText = "①"
        Me.c10386PRINELIN010F010.Width = 25
        '
        'c11386PRINELIN010F010
        '
        Me.c11386PRINELIN010F010.DataPropertyName = "MNGITEMCHK2"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle32.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        DataGridViewCellStyle32.NullValue = False
        Me.c11386PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle32
        Me.c11386PRINELIN010F010.HeaderText = "②"
        Me.c11386PRINELIN010F010.Name = "c11386PRINELIN010F010"
        Me.c11386PRINELIN010F010.ReadOnly = True
        Me.c11386PRINELIN010F010.ToolTipText = "②"
        Me.c11386PRINELIN010F010.Width = 25
        '
        'c12386PRINELIN010F010
        '
        Me.c12386PRINELIN010F010.DataPropertyName = "MNGITEMCHK3"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle33.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        DataGridViewCellStyle33.NullValue = False
        Me.c12386PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle33
        Me.c12386PRINELIN010F010.HeaderText = "③"
        Me.c12386PRINELIN010F010.Name = "c12386PRINELIN010F010"
        Me.c12386PRINELIN010F010.ReadOnly = True
        Me.c12386PRINELIN010F010.ToolTipText = "③"
        Me.c12386PRINELIN010F010.Width = 25
        '
        'c13386PRINELIN010F010
        '
        Me.c13386PRINELIN010F010.DataPropertyName = "MNGITEMCHK4"
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle34.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        DataGridViewCellStyle34.NullValue = False
        Me.c13386PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle34
        Me.c13386PRINELIN010F010.HeaderText = "④"
        Me.c13386PRINELIN010F010.Name = "c13386PRINELIN010F010"
        Me.c13386PRINELIN010F010.ReadOnly = True
        Me.c13386PRINELIN010F010.ToolTipText = "④"
        Me.c13386PRINELIN010F010.Width = 25
        '
        'c14386PRINELIN010F010
        '
        Me.c14386PRINELIN010F010.DataPropertyName = "REMARKS"
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle35.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.c14386PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle35
        Me.c14386PRINELIN010F010.HeaderText = MNG_TEXT3_TEXT
        Me.c14386PRINELIN010F010.Name = "c14386PRINELIN010F010"
        Me.c14386PRINELIN010F010.ReadOnly = True
        Me.c14386PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c14386PRINELIN010F010.ToolTipText = MNG_TEXT3_TEXT
        Me.c14386PRINELIN010F010.Width = 300
        '
        'c15386PRINELIN010F010
        '
        Me.c15386PRINELIN010F010.DataPropertyName = "VOLUMEKEY_NM"
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c15386PRINELIN010F010.DefaultCellStyle = DataGridViewCellStyle36
        Me.c15386PRINELIN010F010.HeaderText = " "
        Me.c15386PRINELIN010F010.Name = "c15386PRINELIN010F010"
        Me.c15386PRINELIN010F010.ReadOnly = True
        Me.c15386PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c15386PRINELIN010F010.Width = 25
        '
        'c20386PRINELIN010F010
        '
        Me.c20386PRINELIN010F010.DataPropertyName = "MNGITEM_CD"
        Me.c20386PRINELIN010F010.HeaderText = "管理物コード"
        Me.c20386PRINELIN010F010.Name = CST_CLM_DGV386_MNGITEM_CD
        Me.c20386PRINELIN010F010.ReadOnly = True
        Me.c20386PRINELIN010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c20386PRINELIN010F010.Visible = False
        '
        'c21386PRINELIN010F010
        '
        Me.c21386PRINELIN010F010.DataPropertyName = "SERIAL_NO"
        Me.c21386PRINELIN010F010.HeaderText = "連番"
        Me.c21386PRINELIN010F010.Name = CST_CLM_DGV386_SERIAL_NO
        Me.c21386PRINELIN010F010.ReadOnly = True
        Me.c21386PRINELIN010F010.Visible = False
        '
        'c22386PRINELIN010F010
        '
        Me.c22386PRINELIN010F010.DataPropertyName = "PATIENT_NO"
        Me.c22386PRINELIN010F010.HeaderText = "患者番号"
        Me.c22386PRINELIN010F010.Name = CST_CLM_DGV386_PATIENT_NO
        Me.c22386PRINELIN010F010.ReadOnly = True
        Me.c22386PRINELIN010F010.Visible = False
        '
        'pnl383PRINELIN010F010
        '
        Me.pnl383PRINELIN010F010.Controls.Add(Me.lbl384PRINELIN010F010)
        Me.pnl383PRINELIN010F010.Controls.Add(Me.btn385PRINELIN010F010)
        Me.pnl383PRINELIN010F010.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl383PRINELIN010F010.Location = New System.Drawing.Point(0, 0)
        Me.pnl383PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0)
        Me.pnl383PRINELIN010F010.Name = "pnl383PRINELIN010F010"
        Me.pnl383PRINELIN010F010.Size = New System.Drawing.Size(496, 23)
        Me.pnl383PRINELIN010F010.TabIndex = 0
        Me.pnl383PRINELIN010F010.TabStop = True
        '
        'lbl384PRINELIN010F010
        '
        Me.lbl384PRINELIN010F010.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl384PRINELIN010F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl384PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl384PRINELIN010F010.Location = New System.Drawing.Point(3, 2)
        Me.lbl384PRINELIN010F010.Name = "lbl384PRINELIN010F010"
        Me.lbl384PRINELIN010F010.Size = New System.Drawing.Size(DGV_HIGH, 17)
        Me.lbl384PRINELIN010F010.TabIndex = 0
        Me.lbl384PRINELIN010F010.Text = "登録済一覧"
        '
        'btn385PRINELIN010F010
        '
        Me.btn385PRINELIN010F010.Location = New System.Drawing.Point(374, -1)
        Me.btn385PRINELIN010F010.Name = "btn385PRINELIN010F010"
        Me.btn385PRINELIN010F010.Size = New System.Drawing.Size(119, 23)
        Me.btn385PRINELIN010F010.TabIndex = 1
        Me.btn385PRINELIN010F010.TabStop = False
        Me.btn385PRINELIN010F010.Text = " 表示項目選択"
        Me.btn385PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'msk058PRINELIN010F010
        '
        Me.msk058PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msk058PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.msk058PRINELIN010F010.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.msk058PRINELIN010F010.Location = New System.Drawing.Point(153, 230)
        Me.msk058PRINELIN010F010.Mask = "9999999999"
        Me.msk058PRINELIN010F010.Name = "msk058PRINELIN010F010"
        Me.msk058PRINELIN010F010.ResetOnSpace = False
        Me.msk058PRINELIN010F010.Size = New System.Drawing.Size(87, 22)
        Me.msk058PRINELIN010F010.TabIndex = 29
        '
        'btn354PRINELIN010F010
        '
        Me.btn354PRINELIN010F010.Location = New System.Drawing.Point(1012, 230)
        Me.btn354PRINELIN010F010.Name = "btn354PRINELIN010F010"
        Me.btn354PRINELIN010F010.Size = New System.Drawing.Size(125, 23)
        Me.btn354PRINELIN010F010.TabIndex = 37
        Me.btn354PRINELIN010F010.TabStop = False
        Me.btn354PRINELIN010F010.Text = "表示項目選択"
        Me.btn354PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn353PRINELIN010F010
        '
        Me.btn353PRINELIN010F010.Location = New System.Drawing.Point(3, 2)
        Me.btn353PRINELIN010F010.Name = "btn353PRINELIN010F010"
        Me.btn353PRINELIN010F010.Size = New System.Drawing.Size(125, 23)
        Me.btn353PRINELIN010F010.TabIndex = 0
        Me.btn353PRINELIN010F010.TabStop = False
        Me.btn353PRINELIN010F010.Text = "保持項目選択"
        Me.btn353PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'lbl072PRINELIN010F010
        '
        Me.lbl072PRINELIN010F010.AutoSize = True
        Me.lbl072PRINELIN010F010.Location = New System.Drawing.Point(989, 507)
        Me.lbl072PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl072PRINELIN010F010.Name = "lbl072PRINELIN010F010"
        Me.lbl072PRINELIN010F010.Size = New System.Drawing.Size(39, 15)
        Me.lbl072PRINELIN010F010.TabIndex = 2
        Me.lbl072PRINELIN010F010.Text = STAFF_TEXT_TITLE
        '
        'chk350PRINELIN010F010
        '
        Me.chk350PRINELIN010F010.Location = New System.Drawing.Point(853, 210)
        Me.chk350PRINELIN010F010.Name = "chk350PRINELIN010F010"
        Me.chk350PRINELIN010F010.Size = New System.Drawing.Size(154, 19)
        Me.chk350PRINELIN010F010.TabIndex = 32
        Me.chk350PRINELIN010F010.TabStop = False
        Me.chk350PRINELIN010F010.Text = "表示と同時に選択"
        Me.chk350PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn352PRINELIN010F010
        '
        Me.btn352PRINELIN010F010.Location = New System.Drawing.Point(632, 230)
        Me.btn352PRINELIN010F010.Name = "btn352PRINELIN010F010"
        Me.btn352PRINELIN010F010.Size = New System.Drawing.Size(125, 23)
        Me.btn352PRINELIN010F010.TabIndex = 34
        Me.btn352PRINELIN010F010.TabStop = False
        Me.btn352PRINELIN010F010.Text = "全解除"
        Me.btn352PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn351PRINELIN010F010
        '
        Me.btn351PRINELIN010F010.Location = New System.Drawing.Point(505, 230)
        Me.btn351PRINELIN010F010.Name = "btn351PRINELIN010F010"
        Me.btn351PRINELIN010F010.Size = New System.Drawing.Size(125, 23)
        Me.btn351PRINELIN010F010.TabIndex = 33
        Me.btn351PRINELIN010F010.TabStop = False
        Me.btn351PRINELIN010F010.Text = "全選択"
        Me.btn351PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn062PRINELIN010F010
        '
        Me.btn062PRINELIN010F010.Location = New System.Drawing.Point(886, 230)
        Me.btn062PRINELIN010F010.Name = "btn062PRINELIN010F010"
        Me.btn062PRINELIN010F010.Size = New System.Drawing.Size(125, 23)
        Me.btn062PRINELIN010F010.TabIndex = 36
        Me.btn062PRINELIN010F010.TabStop = False
        Me.btn062PRINELIN010F010.Text = "全クリア"
        Me.btn062PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn061PRINELIN010F010
        '
        Me.btn061PRINELIN010F010.Location = New System.Drawing.Point(759, 230)
        Me.btn061PRINELIN010F010.Name = "btn061PRINELIN010F010"
        Me.btn061PRINELIN010F010.Size = New System.Drawing.Size(125, 23)
        Me.btn061PRINELIN010F010.TabIndex = 35
        Me.btn061PRINELIN010F010.TabStop = False
        Me.btn061PRINELIN010F010.Text = "並べ替え"
        Me.btn061PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn060PRINELIN010F010
        '
        Me.btn060PRINELIN010F010.Location = New System.Drawing.Point(418, 213)
        Me.btn060PRINELIN010F010.Name = "btn060PRINELIN010F010"
        Me.btn060PRINELIN010F010.Size = New System.Drawing.Size(85, 40)
        Me.btn060PRINELIN010F010.TabIndex = 28
        Me.btn060PRINELIN010F010.Text = BUTTON_ADDMEISAI
        Me.btn060PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'lbl057PRINELIN010F010
        '
        Me.lbl057PRINELIN010F010.AutoSize = True
        Me.lbl057PRINELIN010F010.Location = New System.Drawing.Point(76, 232)
        Me.lbl057PRINELIN010F010.Name = "lbl057PRINELIN010F010"
        Me.lbl057PRINELIN010F010.Size = New System.Drawing.Size(71, 15)
        Me.lbl057PRINELIN010F010.TabIndex = 2
        Me.lbl057PRINELIN010F010.Text = "患者番号"
        '
        'btn076PRINELIN010F010
        '
        Me.btn076PRINELIN010F010.Location = New System.Drawing.Point(1051, 536)
        Me.btn076PRINELIN010F010.Name = "btn076PRINELIN010F010"
        Me.btn076PRINELIN010F010.Size = New System.Drawing.Size(85, 40)
        Me.btn076PRINELIN010F010.TabIndex = 42
        Me.btn076PRINELIN010F010.TabStop = False
        Me.btn076PRINELIN010F010.Text = "貸出へ"
        Me.btn076PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'grp003PRINELIN010F010
        '
        Me.grp003PRINELIN010F010.Controls.Add(Me.btn049PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.btn035PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.txt017PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.lbl051PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.lbl037PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.pnl004PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.cmb050PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.lbl016PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.cmb036PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.dte021PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.dte048PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.dte046PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.dte019PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.lbl044PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.lbl030PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.txt034PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.txt032PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.chk041PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.cmb043PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.chk040PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.lbl042PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.chk039PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.chk038PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.txt053PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.lbl047PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.lbl045PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.lbl033PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.lbl031PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.lbl028PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.lbl025PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.lbl022PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.lbl052PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.lbl020PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.lbl018PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.cmb029PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.cmb026PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.cmb023PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.lbl027PRINELIN010F010)
        Me.grp003PRINELIN010F010.Controls.Add(Me.lbl024PRINELIN010F010)
        Me.grp003PRINELIN010F010.Location = New System.Drawing.Point(3, 19)
        Me.grp003PRINELIN010F010.Name = "grp003PRINELIN010F010"
        Me.grp003PRINELIN010F010.Size = New System.Drawing.Size(1132, 182)
        Me.grp003PRINELIN010F010.TabIndex = 0
        Me.grp003PRINELIN010F010.TabStop = False
        '
        'btn049PRINELIN010F010
        '
        Me.btn049PRINELIN010F010.Location = New System.Drawing.Point(783, 155)
        Me.btn049PRINELIN010F010.Name = "btn049PRINELIN010F010"
        Me.btn049PRINELIN010F010.Size = New System.Drawing.Size(86, 23)
        Me.btn049PRINELIN010F010.TabIndex = 24
        Me.btn049PRINELIN010F010.TabStop = False
        Me.btn049PRINELIN010F010.Text = "受領者"
        Me.btn049PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn035PRINELIN010F010
        '
        Me.btn035PRINELIN010F010.Location = New System.Drawing.Point(14, 103)
        Me.btn035PRINELIN010F010.Name = "btn035PRINELIN010F010"
        Me.btn035PRINELIN010F010.Size = New System.Drawing.Size(86, 23)
        Me.btn035PRINELIN010F010.TabIndex = 5
        Me.btn035PRINELIN010F010.TabStop = False
        Me.btn035PRINELIN010F010.Text = "医師"
        Me.btn035PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'txt017PRINELIN010F010
        '
        Me.txt017PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt017PRINELIN010F010.Location = New System.Drawing.Point(959, 18)
        Me.txt017PRINELIN010F010.MaxLength = 10
        Me.txt017PRINELIN010F010.Name = "txt017PRINELIN010F010"
        Me.txt017PRINELIN010F010.Size = New System.Drawing.Size(166, 22)
        Me.txt017PRINELIN010F010.TabIndex = 2
        '
        'lbl051PRINELIN010F010
        '
        Me.lbl051PRINELIN010F010.AutoEllipsis = True
        Me.lbl051PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl051PRINELIN010F010.Location = New System.Drawing.Point(967, 155)
        Me.lbl051PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl051PRINELIN010F010.Name = "lbl051PRINELIN010F010"
        Me.lbl051PRINELIN010F010.Size = New System.Drawing.Size(130, 23)
        Me.lbl051PRINELIN010F010.TabIndex = 26
        Me.lbl051PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl037PRINELIN010F010
        '
        Me.lbl037PRINELIN010F010.AutoEllipsis = True
        Me.lbl037PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl037PRINELIN010F010.Location = New System.Drawing.Point(190, 103)
        Me.lbl037PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl037PRINELIN010F010.Name = "lbl037PRINELIN010F010"
        Me.lbl037PRINELIN010F010.Size = New System.Drawing.Size(130, 23)
        Me.lbl037PRINELIN010F010.TabIndex = 7
        Me.lbl037PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnl004PRINELIN010F010
        '
        Me.pnl004PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnl004PRINELIN010F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl004PRINELIN010F010.Controls.Add(Me.lbl012PRINELIN010F010)
        Me.pnl004PRINELIN010F010.Controls.Add(Me.lbl008PRINELIN010F010)
        Me.pnl004PRINELIN010F010.Controls.Add(Me.cmb006PRINELIN010F010)
        Me.pnl004PRINELIN010F010.Controls.Add(Me.lbl007PRINELIN010F010)
        Me.pnl004PRINELIN010F010.Controls.Add(Me.lbl005PRINELIN010F010)
        Me.pnl004PRINELIN010F010.Controls.Add(Me.dte377PRINELIN010F010)
        Me.pnl004PRINELIN010F010.Controls.Add(Me.lbl010PRINELIN010F010)
        Me.pnl004PRINELIN010F010.Controls.Add(Me.cmb009PRINELIN010F010)
        Me.pnl004PRINELIN010F010.Controls.Add(Me.txt011PRINELIN010F010)
        Me.pnl004PRINELIN010F010.Controls.Add(Me.dte378PRINELIN010F010)
        Me.pnl004PRINELIN010F010.Controls.Add(Me.cmb013PRINELIN010F010)
        Me.pnl004PRINELIN010F010.Controls.Add(Me.lbl014PRINELIN010F010)
        Me.pnl004PRINELIN010F010.Controls.Add(Me.txt015PRINELIN010F010)
        Me.pnl004PRINELIN010F010.Location = New System.Drawing.Point(5, 12)
        Me.pnl004PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0)
        Me.pnl004PRINELIN010F010.Name = "pnl004PRINELIN010F010"
        Me.pnl004PRINELIN010F010.Size = New System.Drawing.Size(879, 36)
        Me.pnl004PRINELIN010F010.TabIndex = 1
        '
        'lbl012PRINELIN010F010
        '
        Me.lbl012PRINELIN010F010.AutoSize = True
        Me.lbl012PRINELIN010F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl012PRINELIN010F010.Location = New System.Drawing.Point(554, 9)
        Me.lbl012PRINELIN010F010.Name = "lbl012PRINELIN010F010"
        Me.lbl012PRINELIN010F010.Size = New System.Drawing.Size(87, 15)
        Me.lbl012PRINELIN010F010.TabIndex = 7
        Me.lbl012PRINELIN010F010.Text = "区分２１２"
        Me.lbl012PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl008PRINELIN010F010
        '
        Me.lbl008PRINELIN010F010.AutoSize = True
        Me.lbl008PRINELIN010F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl008PRINELIN010F010.Location = New System.Drawing.Point(235, 9)
        Me.lbl008PRINELIN010F010.Name = "lbl008PRINELIN010F010"
        Me.lbl008PRINELIN010F010.Size = New System.Drawing.Size(87, 15)
        Me.lbl008PRINELIN010F010.TabIndex = 3
        Me.lbl008PRINELIN010F010.Text = "区分１１２"
        Me.lbl008PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb006PRINELIN010F010
        '
        Me.cmb006PRINELIN010F010.ColWidths = New String() {"2", "14"}
        Me.cmb006PRINELIN010F010.DisplayMember = "MNGITEM_CD"
        Me.cmb006PRINELIN010F010.DisplayMemberEx = "MNGITEM_NM"
        Me.cmb006PRINELIN010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb006PRINELIN010F010.DropDownWidth = 208
        Me.cmb006PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb006PRINELIN010F010.Items.AddRange(New Object() {"01", "02"})
        Me.cmb006PRINELIN010F010.LinkControl = "lbl007PRINELIN010F010"
        Me.cmb006PRINELIN010F010.Location = New System.Drawing.Point(63, 6)
        Me.cmb006PRINELIN010F010.MaxLength = 2
        Me.cmb006PRINELIN010F010.Name = "cmb006PRINELIN010F010"
        Me.cmb006PRINELIN010F010.Required = True
        Me.cmb006PRINELIN010F010.Size = New System.Drawing.Size(42, 23)
        Me.cmb006PRINELIN010F010.TabIndex = 1
        Me.cmb006PRINELIN010F010.ValueMember = "MNGITEM_CD"
        '
        'lbl007PRINELIN010F010
        '
        Me.lbl007PRINELIN010F010.AutoEllipsis = True
        Me.lbl007PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl007PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl007PRINELIN010F010.Location = New System.Drawing.Point(108, 7)
        Me.lbl007PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl007PRINELIN010F010.Name = "lbl007PRINELIN010F010"
        Me.lbl007PRINELIN010F010.Size = New System.Drawing.Size(119, 23)
        Me.lbl007PRINELIN010F010.TabIndex = 2
        Me.lbl007PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl005PRINELIN010F010
        '
        Me.lbl005PRINELIN010F010.AutoSize = True
        Me.lbl005PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl005PRINELIN010F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl005PRINELIN010F010.Location = New System.Drawing.Point(7, 9)
        Me.lbl005PRINELIN010F010.Name = "lbl005PRINELIN010F010"
        Me.lbl005PRINELIN010F010.Size = New System.Drawing.Size(55, 15)
        Me.lbl005PRINELIN010F010.TabIndex = 0
        Me.lbl005PRINELIN010F010.Text = "管理物"
        Me.lbl005PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dte378PRINELIN010F010
        '
        Me.dte378PRINELIN010F010.DateValue = New Date(CType(0, Long))
        Me.dte378PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte378PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte378PRINELIN010F010.Location = New System.Drawing.Point(642, 5)
        Me.dte378PRINELIN010F010.Name = "dte378PRINELIN010F010"
        Me.dte378PRINELIN010F010.Size = New System.Drawing.Size(113, 24)
        Me.dte378PRINELIN010F010.TabIndex = 8
        '
        'dte377PRINELIN010F010
        '
        Me.dte377PRINELIN010F010.DateValue = New Date(CType(0, Long))
        Me.dte377PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte377PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte377PRINELIN010F010.Location = New System.Drawing.Point(324, 5)
        Me.dte377PRINELIN010F010.Name = "dte377PRINELIN010F010"
        Me.dte377PRINELIN010F010.Size = New System.Drawing.Size(113, 24)
        Me.dte377PRINELIN010F010.TabIndex = 4
    End Sub

End Class
