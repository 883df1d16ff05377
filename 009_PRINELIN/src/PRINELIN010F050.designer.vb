Partial Class PRINELIN010F050
    Inherits PRINELIN000F010

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.spl008PRINELIN010F050 = New System.Windows.Forms.SplitContainer()
        Me.tlp009PRINELIN010F050 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgv013PRINELIN010F050 = New System.Windows.Forms.DataGridView()
        Me.c01013PRINELIN010F050 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.c02013PRINELIN010F050 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c03013PRINELIN010F050 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c04013PRINELIN010F050 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c05013PRINELIN010F050 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c06013PRINELIN010F050 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c07013PRINELIN010F050 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c08013PRINELIN010F050 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c09013PRINELIN010F050 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c16013PRINELIN010F050 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c17013PRINELIN010F050 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c18013PRINELIN010F050 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c19013PRINELIN010F050 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c10013PRINELIN010F050 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.c11013PRINELIN010F050 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.c12013PRINELIN010F050 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.c13013PRINELIN010F050 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.c14013PRINELIN010F050 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c15013PRINELIN010F050 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnl010PRINELIN010F050 = New System.Windows.Forms.Panel()
        Me.lbl011PRINELIN010F050 = New System.Windows.Forms.Label()
        Me.btn018PRINELIN010F050 = New System.Windows.Forms.Button()
        Me.btn012PRINELIN010F050 = New System.Windows.Forms.Button()
        Me.tlp014PRINELIN010F050 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgv017PRINELIN010F050 = New System.Windows.Forms.DataGridView()
        Me.c01017PRINELIN010F050 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c02017PRINELIN010F050 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c03017PRINELIN010F050 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c04017PRINELIN010F050 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c05017PRINELIN010F050 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c06017PRINELIN010F050 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c07017PRINELIN010F050 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c08017PRINELIN010F050 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c09017PRINELIN010F050 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c10017PRINELIN010F050 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c11017PRINELIN010F050 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c12017PRINELIN010F050 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c14017PRINELIN010F050 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c15017PRINELIN010F050 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c16017PRINELIN010F050 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.c17017PRINELIN010F050 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.c13017PRINELIN010F050 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnl015PRINELIN010F050 = New System.Windows.Forms.Panel()
        Me.lbl016PRINELIN010F050 = New System.Windows.Forms.Label()
        Me.btn019PRINELIN010F050 = New System.Windows.Forms.Button()
        Me.pnl001PRINELIN010F050 = New System.Windows.Forms.Panel()
        Me.btn002PRINELIN010F050 = New System.Windows.Forms.Button()
        Me.lbl006PRINELIN010F050 = New System.Windows.Forms.Label()
        Me.lbl004PRINELIN010F050 = New System.Windows.Forms.Label()
        Me.lbl007PRINELIN010F050 = New System.Windows.Forms.Label()
        Me.lbl005PRINELIN010F050 = New System.Windows.Forms.Label()
        Me.lbl003PRINELIN010F050 = New System.Windows.Forms.Label()
        Me.pnl001PRINELIN000F010.SuspendLayout()
        CType(Me.spl008PRINELIN010F050, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spl008PRINELIN010F050.Panel1.SuspendLayout()
        Me.spl008PRINELIN010F050.Panel2.SuspendLayout()
        Me.spl008PRINELIN010F050.SuspendLayout()
        Me.tlp009PRINELIN010F050.SuspendLayout()
        CType(Me.dgv013PRINELIN010F050, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl010PRINELIN010F050.SuspendLayout()
        Me.tlp014PRINELIN010F050.SuspendLayout()
        CType(Me.dgv017PRINELIN010F050, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl015PRINELIN010F050.SuspendLayout()
        Me.pnl001PRINELIN010F050.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn006PRINELIN000F010
        '
        Me.btn006PRINELIN000F010.Location = New System.Drawing.Point(957, 4)
        Me.btn006PRINELIN000F010.Margin = New System.Windows.Forms.Padding(8, 3, 8, 3)
        Me.btn006PRINELIN000F010.TabIndex = 999
        Me.btn006PRINELIN000F010.TabStop = False
        Me.btn006PRINELIN000F010.Text = ""
        Me.btn006PRINELIN000F010.Visible = False
        '
        'btn003PRINELIN000F010
        '
        Me.btn003PRINELIN000F010.Location = New System.Drawing.Point(-8970, 3)
        Me.btn003PRINELIN000F010.Margin = New System.Windows.Forms.Padding(8, 3, 8, 3)
        '
        'btn004PRINELIN000F010
        '
        Me.btn004PRINELIN000F010.Location = New System.Drawing.Point(-8875, 3)
        Me.btn004PRINELIN000F010.Margin = New System.Windows.Forms.Padding(8, 3, 8, 3)
        '
        'btn005PRINELIN000F010
        '
        Me.btn005PRINELIN000F010.Location = New System.Drawing.Point(-8780, 3)
        Me.btn005PRINELIN000F010.Margin = New System.Windows.Forms.Padding(8, 3, 8, 3)
        '
        'btn007PRINELIN000F010
        '
        Me.btn007PRINELIN000F010.CausesValidation = False
        Me.btn007PRINELIN000F010.Location = New System.Drawing.Point(1057, 7)
        Me.btn007PRINELIN000F010.TabIndex = 999
        Me.btn007PRINELIN000F010.TabStop = False
        Me.btn007PRINELIN000F010.Text = CST_BTNTEXT_CLOSE
        '
        'lbl002PRINELIN000F010
        '
        Me.lbl002PRINELIN000F010.Margin = New System.Windows.Forms.Padding(9, 0, 9, 0)
        Me.lbl002PRINELIN000F010.Size = New System.Drawing.Size(241, 35)
        Me.lbl002PRINELIN000F010.Text = CST_TITLE_PRINELIN010F010
        '
        'pnl001PRINELIN000F010
        '
        Me.pnl001PRINELIN000F010.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnl001PRINELIN000F010.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl001PRINELIN000F010.Location = New System.Drawing.Point(2, 2)
        Me.pnl001PRINELIN000F010.Size = New System.Drawing.Size(1149, 55)
        Me.pnl001PRINELIN000F010.TabIndex = 999
        '
        'spl008PRINELIN010F050
        '
        Me.spl008PRINELIN010F050.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spl008PRINELIN010F050.Location = New System.Drawing.Point(2, 106)
        Me.spl008PRINELIN010F050.Name = "spl008PRINELIN010F050"
        Me.spl008PRINELIN010F050.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spl008PRINELIN010F050.Panel1
        '
        Me.spl008PRINELIN010F050.Panel1.Controls.Add(Me.tlp009PRINELIN010F050)
        Me.spl008PRINELIN010F050.Panel1MinSize = 100
        '
        'spl008PRINELIN010F050.Panel2
        '
        Me.spl008PRINELIN010F050.Panel2.Controls.Add(Me.tlp014PRINELIN010F050)
        Me.spl008PRINELIN010F050.Panel2MinSize = 100
        Me.spl008PRINELIN010F050.Size = New System.Drawing.Size(1149, 532)
        Me.spl008PRINELIN010F050.SplitterDistance = 312
        Me.spl008PRINELIN010F050.SplitterWidth = 5
        Me.spl008PRINELIN010F050.TabIndex = 999
        Me.spl008PRINELIN010F050.TabStop = False
        '
        'tlp009PRINELIN010F050
        '
        Me.tlp009PRINELIN010F050.AutoSize = True
        Me.tlp009PRINELIN010F050.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlp009PRINELIN010F050.ColumnCount = 1
        Me.tlp009PRINELIN010F050.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp009PRINELIN010F050.Controls.Add(Me.dgv013PRINELIN010F050, 0, 1)
        Me.tlp009PRINELIN010F050.Controls.Add(Me.pnl010PRINELIN010F050, 0, 0)
        Me.tlp009PRINELIN010F050.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp009PRINELIN010F050.Location = New System.Drawing.Point(0, 0)
        Me.tlp009PRINELIN010F050.Name = "tlp009PRINELIN010F050"
        Me.tlp009PRINELIN010F050.RowCount = 3
        Me.tlp009PRINELIN010F050.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.tlp009PRINELIN010F050.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp009PRINELIN010F050.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.tlp009PRINELIN010F050.Size = New System.Drawing.Size(1147, 310)
        Me.tlp009PRINELIN010F050.TabIndex = 999
        '
        'dgv013PRINELIN010F050
        '
        Me.dgv013PRINELIN010F050.AllowUserToAddRows = False
        Me.dgv013PRINELIN010F050.AllowUserToDeleteRows = False
        Me.dgv013PRINELIN010F050.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dgv013PRINELIN010F050.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgv013PRINELIN010F050.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgv013PRINELIN010F050.ColumnHeadersHeight = 21
        Me.dgv013PRINELIN010F050.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv013PRINELIN010F050.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c01013PRINELIN010F050, Me.c02013PRINELIN010F050, Me.c03013PRINELIN010F050, Me.c04013PRINELIN010F050, Me.c05013PRINELIN010F050, Me.c06013PRINELIN010F050, Me.c07013PRINELIN010F050, Me.c08013PRINELIN010F050, Me.c09013PRINELIN010F050, Me.c16013PRINELIN010F050, Me.c17013PRINELIN010F050, Me.c18013PRINELIN010F050, Me.c19013PRINELIN010F050, Me.c10013PRINELIN010F050, Me.c11013PRINELIN010F050, Me.c12013PRINELIN010F050, Me.c13013PRINELIN010F050, Me.c14013PRINELIN010F050, Me.c15013PRINELIN010F050})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv013PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgv013PRINELIN010F050.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv013PRINELIN010F050.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgv013PRINELIN010F050.EnableHeadersVisualStyles = False
        Me.dgv013PRINELIN010F050.Location = New System.Drawing.Point(3, 41)
        Me.dgv013PRINELIN010F050.MultiSelect = False
        Me.dgv013PRINELIN010F050.Name = "dgv013PRINELIN010F050"
        Me.dgv013PRINELIN010F050.ReadOnly = True
        Me.dgv013PRINELIN010F050.RowHeadersVisible = False
        DataGridViewCellStyle2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dgv013PRINELIN010F050.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgv013PRINELIN010F050.RowTemplate.Height = 21
        Me.dgv013PRINELIN010F050.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv013PRINELIN010F050.Size = New System.Drawing.Size(1141, 266)
        Me.dgv013PRINELIN010F050.StandardTab = True
        Me.dgv013PRINELIN010F050.TabIndex = 1
        '
        'c01013PRINELIN010F050
        '
        Me.c01013PRINELIN010F050.DataPropertyName = "MNGITEM_RNM"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.c01013PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle5
        Me.c01013PRINELIN010F050.Frozen = True
        Me.c01013PRINELIN010F050.HeaderText = "物"
        Me.c01013PRINELIN010F050.Name = CST_CLM_DGV013_MNGITEM
        Me.c01013PRINELIN010F050.ReadOnly = True
        Me.c01013PRINELIN010F050.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c01013PRINELIN010F050.Text = "管理物"
        Me.c01013PRINELIN010F050.ToolTipText = "管理物"
        Me.c01013PRINELIN010F050.Width = 65
        '
        'c02013PRINELIN010F050
        '
        Me.c02013PRINELIN010F050.DataPropertyName = "BYOREKI_NO"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c02013PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle8
        Me.c02013PRINELIN010F050.Frozen = True
        Me.c02013PRINELIN010F050.HeaderText = "物番号"
        Me.c02013PRINELIN010F050.Name = "c02013PRINELIN010F050"
        Me.c02013PRINELIN010F050.ReadOnly = True
        Me.c02013PRINELIN010F050.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c02013PRINELIN010F050.ToolTipText = "物番号"
        Me.c02013PRINELIN010F050.Visible = False
        Me.c02013PRINELIN010F050.Width = 90
        '
        'c03013PRINELIN010F050
        '
        Me.c03013PRINELIN010F050.DataPropertyName = "DIV1_RNM"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.c03013PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle17
        Me.c03013PRINELIN010F050.Frozen = True
        Me.c03013PRINELIN010F050.HeaderText = "区分１"
        Me.c03013PRINELIN010F050.Name = CST_CLM_DGV013_KBN1
        Me.c03013PRINELIN010F050.ReadOnly = True
        Me.c03013PRINELIN010F050.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c03013PRINELIN010F050.ToolTipText = "区分１"
        Me.c03013PRINELIN010F050.Width = 95
        '
        'c04013PRINELIN010F050
        '
        Me.c04013PRINELIN010F050.DataPropertyName = "DIV2_RNM"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.c04013PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle14
        Me.c04013PRINELIN010F050.Frozen = True
        Me.c04013PRINELIN010F050.HeaderText = "区分２"
        Me.c04013PRINELIN010F050.Name = CST_CLM_DGV013_KBN2
        Me.c04013PRINELIN010F050.ReadOnly = True
        Me.c04013PRINELIN010F050.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c04013PRINELIN010F050.ToolTipText = "区分２"
        Me.c04013PRINELIN010F050.Width = 95
        '
        'c05013PRINELIN010F050
        '
        Me.c05013PRINELIN010F050.DataPropertyName = "MNGSTATUS_RNM"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.c05013PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle15
        Me.c05013PRINELIN010F050.HeaderText = "状況"
        Me.c05013PRINELIN010F050.Name = CST_CLM_DGV013_MNGSTATUS
        Me.c05013PRINELIN010F050.ReadOnly = True
        Me.c05013PRINELIN010F050.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c05013PRINELIN010F050.ToolTipText = "管理状況"
        Me.c05013PRINELIN010F050.Width = 65
        '
        'c06013PRINELIN010F050
        '
        Me.c06013PRINELIN010F050.DataPropertyName = "KEEPLCT_RNM"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.c06013PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle16
        Me.c06013PRINELIN010F050.HeaderText = "保場"
        Me.c06013PRINELIN010F050.Name = "c06013PRINELIN010F050"
        Me.c06013PRINELIN010F050.ReadOnly = True
        Me.c06013PRINELIN010F050.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c06013PRINELIN010F050.ToolTipText = "保管場所"
        Me.c06013PRINELIN010F050.Width = 65
        '
        'c07013PRINELIN010F050
        '
        Me.c07013PRINELIN010F050.DataPropertyName = "DATE1"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        DataGridViewCellStyle18.Format = "d"
        DataGridViewCellStyle18.NullValue = Nothing
        Me.c07013PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle18
        Me.c07013PRINELIN010F050.HeaderText = "日付１"
        Me.c07013PRINELIN010F050.Name = CST_CLM_DGV013_DATE1
        Me.c07013PRINELIN010F050.ReadOnly = True
        Me.c07013PRINELIN010F050.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c07013PRINELIN010F050.ToolTipText = "日付１"
        Me.c07013PRINELIN010F050.Width = 95
        '
        'c08013PRINELIN010F050
        '
        Me.c08013PRINELIN010F050.DataPropertyName = "DATE2"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        DataGridViewCellStyle9.Format = "d"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.c08013PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle9
        Me.c08013PRINELIN010F050.HeaderText = "日付２"
        Me.c08013PRINELIN010F050.Name = CST_CLM_DGV013_DATE2
        Me.c08013PRINELIN010F050.ReadOnly = True
        Me.c08013PRINELIN010F050.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c08013PRINELIN010F050.ToolTipText = "日付２"
        Me.c08013PRINELIN010F050.Width = 95
        '
        'c09013PRINELIN010F050
        '
        Me.c09013PRINELIN010F050.DataPropertyName = "STAFF_NM"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.c09013PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle7
        Me.c09013PRINELIN010F050.HeaderText = "医師"
        Me.c09013PRINELIN010F050.Name = CST_CLM_DGV013_STAFF_NM
        Me.c09013PRINELIN010F050.ReadOnly = True
        Me.c09013PRINELIN010F050.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c09013PRINELIN010F050.ToolTipText = "医師"
        Me.c09013PRINELIN010F050.Width = 120
        '
        'c16013PRINELIN010F050
        '
        Me.c16013PRINELIN010F050.DataPropertyName = "MNGCMB1_RNM"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.c16013PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle6
        Me.c16013PRINELIN010F050.HeaderText = "コンボ１"
        Me.c16013PRINELIN010F050.Name = CST_CLM_DGV013_COMBO1
        Me.c16013PRINELIN010F050.ReadOnly = True
        Me.c16013PRINELIN010F050.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c16013PRINELIN010F050.ToolTipText = "コンボ１"
        Me.c16013PRINELIN010F050.Visible = False
        Me.c16013PRINELIN010F050.Width = 80
        '
        'c17013PRINELIN010F050
        '
        Me.c17013PRINELIN010F050.DataPropertyName = "MNGCMB2_RNM"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.c17013PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle10
        Me.c17013PRINELIN010F050.HeaderText = "コンボ２"
        Me.c17013PRINELIN010F050.Name = CST_CLM_DGV013_COMBO2
        Me.c17013PRINELIN010F050.ReadOnly = True
        Me.c17013PRINELIN010F050.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c17013PRINELIN010F050.ToolTipText = "コンボ２"
        Me.c17013PRINELIN010F050.Visible = False
        Me.c17013PRINELIN010F050.Width = 80
        '
        'c18013PRINELIN010F050
        '
        Me.c18013PRINELIN010F050.DataPropertyName = "MNGITEMTEXT1"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.c18013PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle11
        Me.c18013PRINELIN010F050.HeaderText = "テキスト１"
        Me.c18013PRINELIN010F050.Name = CST_CLM_DGV013_TEXT1
        Me.c18013PRINELIN010F050.ReadOnly = True
        Me.c18013PRINELIN010F050.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c18013PRINELIN010F050.ToolTipText = "テキスト１"
        Me.c18013PRINELIN010F050.Visible = False
        Me.c18013PRINELIN010F050.Width = 170
        '
        'c19013PRINELIN010F050
        '
        Me.c19013PRINELIN010F050.DataPropertyName = "MNGITEMTEXT2"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.c19013PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle12
        Me.c19013PRINELIN010F050.HeaderText = "テキスト２"
        Me.c19013PRINELIN010F050.Name = CST_CLM_DGV013_TEXT2
        Me.c19013PRINELIN010F050.ReadOnly = True
        Me.c19013PRINELIN010F050.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c19013PRINELIN010F050.ToolTipText = "テキスト２"
        Me.c19013PRINELIN010F050.Visible = False
        Me.c19013PRINELIN010F050.Width = 170
        '
        'c10013PRINELIN010F050
        '
        Me.c10013PRINELIN010F050.DataPropertyName = "MNGITEMCHK1"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        DataGridViewCellStyle13.NullValue = False
        Me.c10013PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle13
        Me.c10013PRINELIN010F050.HeaderText = "①"
        Me.c10013PRINELIN010F050.Name = CST_CLM_DGV013_CHK1
        Me.c10013PRINELIN010F050.ReadOnly = True
        Me.c10013PRINELIN010F050.ToolTipText = "①"
        Me.c10013PRINELIN010F050.Width = 25
        '
        'c11013PRINELIN010F050
        '
        Me.c11013PRINELIN010F050.DataPropertyName = "MNGITEMCHK2"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        DataGridViewCellStyle20.NullValue = False
        Me.c11013PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle20
        Me.c11013PRINELIN010F050.HeaderText = "②"
        Me.c11013PRINELIN010F050.Name = CST_CLM_DGV013_CHK2
        Me.c11013PRINELIN010F050.ReadOnly = True
        Me.c11013PRINELIN010F050.ToolTipText = "②"
        Me.c11013PRINELIN010F050.Width = 25
        '
        'c12013PRINELIN010F050
        '
        Me.c12013PRINELIN010F050.DataPropertyName = "MNGITEMCHK3"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        DataGridViewCellStyle19.NullValue = False
        Me.c12013PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle19
        Me.c12013PRINELIN010F050.HeaderText = "③"
        Me.c12013PRINELIN010F050.Name = CST_CLM_DGV013_CHK3
        Me.c12013PRINELIN010F050.ReadOnly = True
        Me.c12013PRINELIN010F050.ToolTipText = "③"
        Me.c12013PRINELIN010F050.Width = 25
        '
        'c13013PRINELIN010F050
        '
        Me.c13013PRINELIN010F050.DataPropertyName = "MNGITEMCHK4"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        DataGridViewCellStyle21.NullValue = False
        Me.c13013PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle21
        Me.c13013PRINELIN010F050.HeaderText = "④"
        Me.c13013PRINELIN010F050.Name = CST_CLM_DGV013_CHK4
        Me.c13013PRINELIN010F050.ReadOnly = True
        Me.c13013PRINELIN010F050.ToolTipText = "④"
        Me.c13013PRINELIN010F050.Width = 25
        '
        'c14013PRINELIN010F050
        '
        Me.c14013PRINELIN010F050.DataPropertyName = "REMARKS"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.c14013PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle22
        Me.c14013PRINELIN010F050.HeaderText = "テキスト３"
        Me.c14013PRINELIN010F050.Name = CST_CLM_DGV013_REMARKS
        Me.c14013PRINELIN010F050.ReadOnly = True
        Me.c14013PRINELIN010F050.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c14013PRINELIN010F050.ToolTipText = "テキスト３"
        Me.c14013PRINELIN010F050.Width = 300
        '
        'c15013PRINELIN010F050
        '
        Me.c15013PRINELIN010F050.DataPropertyName = "VOLUMEKEY_NM"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c15013PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle23
        Me.c15013PRINELIN010F050.HeaderText = " "
        Me.c15013PRINELIN010F050.Name = "c15013PRINELIN010F050"
        Me.c15013PRINELIN010F050.ReadOnly = True
        Me.c15013PRINELIN010F050.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c15013PRINELIN010F050.Width = 25
        '
        'pnl010PRINELIN010F050
        '
        Me.pnl010PRINELIN010F050.Controls.Add(Me.lbl011PRINELIN010F050)
        Me.pnl010PRINELIN010F050.Controls.Add(Me.btn018PRINELIN010F050)
        Me.pnl010PRINELIN010F050.Controls.Add(Me.btn012PRINELIN010F050)
        Me.pnl010PRINELIN010F050.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl010PRINELIN010F050.Location = New System.Drawing.Point(3, 3)
        Me.pnl010PRINELIN010F050.Name = "pnl010PRINELIN010F050"
        Me.pnl010PRINELIN010F050.Size = New System.Drawing.Size(1141, 32)
        Me.pnl010PRINELIN010F050.TabIndex = 0
        Me.pnl010PRINELIN010F050.TabStop = True
        '
        'lbl011PRINELIN010F050
        '
        Me.lbl011PRINELIN010F050.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl011PRINELIN010F050.AutoSize = True
        Me.lbl011PRINELIN010F050.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl011PRINELIN010F050.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl011PRINELIN010F050.Location = New System.Drawing.Point(3, 5)
        Me.lbl011PRINELIN010F050.Name = "lbl011PRINELIN010F050"
        Me.lbl011PRINELIN010F050.Size = New System.Drawing.Size(100, 23)
        Me.lbl011PRINELIN010F050.TabIndex = 0
        Me.lbl011PRINELIN010F050.Text = CST_NAME_PRINELIN010F090
        '
        'btn018PRINELIN010F050
        '
        Me.btn018PRINELIN010F050.Location = New System.Drawing.Point(145, 5)
        Me.btn018PRINELIN010F050.Name = "btn018PRINELIN010F050"
        Me.btn018PRINELIN010F050.Size = New System.Drawing.Size(125, 23)
        Me.btn018PRINELIN010F050.TabIndex = 1
        Me.btn018PRINELIN010F050.TabStop = False
        Me.btn018PRINELIN010F050.Text = "表示項目選択"
        Me.btn018PRINELIN010F050.UseVisualStyleBackColor = True
        '
        'btn012PRINELIN010F050
        '
        Me.btn012PRINELIN010F050.Location = New System.Drawing.Point(366, 5)
        Me.btn012PRINELIN010F050.Name = "btn012PRINELIN010F050"
        Me.btn012PRINELIN010F050.Size = New System.Drawing.Size(125, 23)
        Me.btn012PRINELIN010F050.TabIndex = 2
        Me.btn012PRINELIN010F050.TabStop = False
        Me.btn012PRINELIN010F050.Text = "分冊"
        Me.btn012PRINELIN010F050.UseVisualStyleBackColor = True
        '
        'tlp014PRINELIN010F050
        '
        Me.tlp014PRINELIN010F050.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlp014PRINELIN010F050.ColumnCount = 1
        Me.tlp014PRINELIN010F050.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp014PRINELIN010F050.Controls.Add(Me.dgv017PRINELIN010F050, 0, 1)
        Me.tlp014PRINELIN010F050.Controls.Add(Me.pnl015PRINELIN010F050, 0, 0)
        Me.tlp014PRINELIN010F050.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp014PRINELIN010F050.Location = New System.Drawing.Point(0, 0)
        Me.tlp014PRINELIN010F050.Name = "tlp014PRINELIN010F050"
        Me.tlp014PRINELIN010F050.RowCount = 2
        Me.tlp014PRINELIN010F050.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.tlp014PRINELIN010F050.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp014PRINELIN010F050.Size = New System.Drawing.Size(1147, 213)
        Me.tlp014PRINELIN010F050.TabIndex = 999
        '
        'dgv017PRINELIN010F050
        '
        Me.dgv017PRINELIN010F050.AllowUserToAddRows = False
        Me.dgv017PRINELIN010F050.AllowUserToDeleteRows = False
        Me.dgv017PRINELIN010F050.AllowUserToResizeRows = False
        DataGridViewCellStyle24.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dgv017PRINELIN010F050.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle24
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle25.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgv017PRINELIN010F050.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me.dgv017PRINELIN010F050.ColumnHeadersHeight = 21
        Me.dgv017PRINELIN010F050.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv017PRINELIN010F050.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c01017PRINELIN010F050, Me.c02017PRINELIN010F050, Me.c03017PRINELIN010F050, Me.c04017PRINELIN010F050, Me.c05017PRINELIN010F050, Me.c06017PRINELIN010F050, Me.c07017PRINELIN010F050, Me.c08017PRINELIN010F050, Me.c09017PRINELIN010F050, Me.c10017PRINELIN010F050, Me.c11017PRINELIN010F050, Me.c12017PRINELIN010F050, Me.c14017PRINELIN010F050, Me.c15017PRINELIN010F050, Me.c16017PRINELIN010F050, Me.c17017PRINELIN010F050, Me.c13017PRINELIN010F050})
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle35.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle35.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle35.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle35.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle35.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle35.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv017PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle35
        Me.dgv017PRINELIN010F050.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv017PRINELIN010F050.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgv017PRINELIN010F050.EnableHeadersVisualStyles = False
        Me.dgv017PRINELIN010F050.Location = New System.Drawing.Point(3, 38)
        Me.dgv017PRINELIN010F050.MultiSelect = False
        Me.dgv017PRINELIN010F050.Name = "dgv017PRINELIN010F050"
        Me.dgv017PRINELIN010F050.ReadOnly = True
        Me.dgv017PRINELIN010F050.RowHeadersVisible = False
        DataGridViewCellStyle36.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dgv017PRINELIN010F050.RowsDefaultCellStyle = DataGridViewCellStyle36
        Me.dgv017PRINELIN010F050.RowTemplate.Height = 21
        Me.dgv017PRINELIN010F050.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv017PRINELIN010F050.Size = New System.Drawing.Size(1141, 172)
        Me.dgv017PRINELIN010F050.StandardTab = True
        Me.dgv017PRINELIN010F050.TabIndex = 1
        '
        'c01017PRINELIN010F050
        '
        Me.c01017PRINELIN010F050.DataPropertyName = "MNGITEM_RNM"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.c01017PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle26
        Me.c01017PRINELIN010F050.Frozen = True
        Me.c01017PRINELIN010F050.HeaderText = "物"
        Me.c01017PRINELIN010F050.Name = CST_CLM_DGV017_MNGITEM
        Me.c01017PRINELIN010F050.ReadOnly = True
        Me.c01017PRINELIN010F050.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c01017PRINELIN010F050.ToolTipText = "管理物"
        Me.c01017PRINELIN010F050.Width = 60
        '
        'c02017PRINELIN010F050
        '
        Me.c02017PRINELIN010F050.DataPropertyName = "BYOREKI_NO"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c02017PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle27
        Me.c02017PRINELIN010F050.Frozen = True
        Me.c02017PRINELIN010F050.HeaderText = "物番号"
        Me.c02017PRINELIN010F050.Name = "c02017PRINELIN010F050"
        Me.c02017PRINELIN010F050.ReadOnly = True
        Me.c02017PRINELIN010F050.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c02017PRINELIN010F050.ToolTipText = "物番号"
        Me.c02017PRINELIN010F050.Visible = False
        Me.c02017PRINELIN010F050.Width = 90
        '
        'c03017PRINELIN010F050
        '
        Me.c03017PRINELIN010F050.DataPropertyName = "DIV1_RNM"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle28.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle28.NullValue = Nothing
        Me.c03017PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle28
        Me.c03017PRINELIN010F050.Frozen = True
        Me.c03017PRINELIN010F050.HeaderText = "区分１"
        Me.c03017PRINELIN010F050.Name = CST_CLM_DGV017_KBN1
        Me.c03017PRINELIN010F050.ReadOnly = True
        Me.c03017PRINELIN010F050.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c03017PRINELIN010F050.ToolTipText = "区分１"
        Me.c03017PRINELIN010F050.Width = 95
        '
        'c04017PRINELIN010F050
        '
        Me.c04017PRINELIN010F050.DataPropertyName = "DIV2_RNM"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle29.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.c04017PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle29
        Me.c04017PRINELIN010F050.Frozen = True
        Me.c04017PRINELIN010F050.HeaderText = "区分２"
        Me.c04017PRINELIN010F050.Name = CST_CLM_DGV017_KBN2
        Me.c04017PRINELIN010F050.ReadOnly = True
        Me.c04017PRINELIN010F050.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c04017PRINELIN010F050.ToolTipText = "区分２"
        Me.c04017PRINELIN010F050.Width = 95
        '
        'c05017PRINELIN010F050
        '
        Me.c05017PRINELIN010F050.DataPropertyName = "LENDAIM_RNM"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle30.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.c05017PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle30
        Me.c05017PRINELIN010F050.HeaderText = "目的"
        Me.c05017PRINELIN010F050.Name = "c05017PRINELIN010F050"
        Me.c05017PRINELIN010F050.ReadOnly = True
        Me.c05017PRINELIN010F050.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c05017PRINELIN010F050.ToolTipText = "貸出目的"
        Me.c05017PRINELIN010F050.Width = 65
        '
        'c06017PRINELIN010F050
        '
        Me.c06017PRINELIN010F050.DataPropertyName = "LCT_NM"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle31.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.c06017PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle31
        Me.c06017PRINELIN010F050.HeaderText = "貸場"
        Me.c06017PRINELIN010F050.Name = "c06017PRINELIN010F050"
        Me.c06017PRINELIN010F050.ReadOnly = True
        Me.c06017PRINELIN010F050.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c06017PRINELIN010F050.ToolTipText = "貸出場所"
        Me.c06017PRINELIN010F050.Width = 120
        '
        'c07017PRINELIN010F050
        '
        Me.c07017PRINELIN010F050.DataPropertyName = "ISSUE_DT"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle32.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        DataGridViewCellStyle32.Format = "d"
        DataGridViewCellStyle32.NullValue = Nothing
        Me.c07017PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle32
        Me.c07017PRINELIN010F050.HeaderText = "貸出日"
        Me.c07017PRINELIN010F050.Name = "c07017PRINELIN010F050"
        Me.c07017PRINELIN010F050.ReadOnly = True
        Me.c07017PRINELIN010F050.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c07017PRINELIN010F050.ToolTipText = "貸出日"
        Me.c07017PRINELIN010F050.Width = 95
        '
        'c08017PRINELIN010F050
        '
        Me.c08017PRINELIN010F050.DataPropertyName = "EXPECTBACK_DT"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle33.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        DataGridViewCellStyle33.Format = "d"
        DataGridViewCellStyle33.NullValue = Nothing
        Me.c08017PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle33
        Me.c08017PRINELIN010F050.HeaderText = "返却予定日"
        Me.c08017PRINELIN010F050.Name = "c08017PRINELIN010F050"
        Me.c08017PRINELIN010F050.ReadOnly = True
        Me.c08017PRINELIN010F050.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c08017PRINELIN010F050.ToolTipText = "返却予定日"
        Me.c08017PRINELIN010F050.Width = 95
        '
        'c09017PRINELIN010F050
        '
        Me.c09017PRINELIN010F050.DataPropertyName = "URGEDBACK_DT"
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle34.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        DataGridViewCellStyle34.Format = "d"
        DataGridViewCellStyle34.NullValue = Nothing
        Me.c09017PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle34
        Me.c09017PRINELIN010F050.HeaderText = "返却督促日"
        Me.c09017PRINELIN010F050.Name = "c09017PRINELIN010F050"
        Me.c09017PRINELIN010F050.ReadOnly = True
        Me.c09017PRINELIN010F050.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c09017PRINELIN010F050.ToolTipText = "返却督促日"
        Me.c09017PRINELIN010F050.Width = 95
        '
        'c10017PRINELIN010F050
        '
        Me.c10017PRINELIN010F050.DataPropertyName = "BORROWER_NM"
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle37.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        DataGridViewCellStyle37.NullValue = Nothing
        Me.c10017PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle37
        Me.c10017PRINELIN010F050.HeaderText = "借用者"
        Me.c10017PRINELIN010F050.Name = "c10017PRINELIN010F050"
        Me.c10017PRINELIN010F050.ReadOnly = True
        Me.c10017PRINELIN010F050.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c10017PRINELIN010F050.ToolTipText = "借用者"
        Me.c10017PRINELIN010F050.Width = 120
        '
        'c11017PRINELIN010F050
        '
        Me.c11017PRINELIN010F050.DataPropertyName = "CMBCNT_RNM1"
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle38.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.c11017PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle38
        Me.c11017PRINELIN010F050.HeaderText = "コンボ１"
        Me.c11017PRINELIN010F050.Name = CST_CLM_DGV017_COMBO1
        Me.c11017PRINELIN010F050.ReadOnly = True
        Me.c11017PRINELIN010F050.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c11017PRINELIN010F050.ToolTipText = "コンボ１"
        Me.c11017PRINELIN010F050.Width = 80
        '
        'c12017PRINELIN010F050
        '
        Me.c12017PRINELIN010F050.DataPropertyName = "CMBCNT_RNM2"
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle39.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.c12017PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle39
        Me.c12017PRINELIN010F050.HeaderText = "コンボ２"
        Me.c12017PRINELIN010F050.Name = CST_CLM_DGV017_COMBO2
        Me.c12017PRINELIN010F050.ReadOnly = True
        Me.c12017PRINELIN010F050.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c12017PRINELIN010F050.ToolTipText = "コンボ２"
        Me.c12017PRINELIN010F050.Width = 80
        '
        'c14017PRINELIN010F050
        '
        Me.c14017PRINELIN010F050.DataPropertyName = "LENDTEXT1"
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle40.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.c14017PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle40
        Me.c14017PRINELIN010F050.HeaderText = "テキスト１"
        Me.c14017PRINELIN010F050.Name = "c14017PRINELIN010F050"
        Me.c14017PRINELIN010F050.ReadOnly = True
        Me.c14017PRINELIN010F050.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c14017PRINELIN010F050.ToolTipText = "テキスト１"
        Me.c14017PRINELIN010F050.Visible = False
        Me.c14017PRINELIN010F050.Width = 170
        '
        'c15017PRINELIN010F050
        '
        Me.c15017PRINELIN010F050.DataPropertyName = "LENDTEXT2"
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle41.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.c15017PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle41
        Me.c15017PRINELIN010F050.HeaderText = "テキスト２"
        Me.c15017PRINELIN010F050.Name = "c15017PRINELIN010F050"
        Me.c15017PRINELIN010F050.ReadOnly = True
        Me.c15017PRINELIN010F050.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c15017PRINELIN010F050.ToolTipText = "テキスト２"
        Me.c15017PRINELIN010F050.Visible = False
        Me.c15017PRINELIN010F050.Width = 170
        '
        'c16017PRINELIN010F050
        '
        Me.c16017PRINELIN010F050.DataPropertyName = "LENDCHK1"
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle42.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle42.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        DataGridViewCellStyle42.NullValue = False
        Me.c16017PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle42
        Me.c16017PRINELIN010F050.HeaderText = "①"
        Me.c16017PRINELIN010F050.Name = CST_CLM_DGV017_CHK1
        Me.c16017PRINELIN010F050.ReadOnly = True
        Me.c16017PRINELIN010F050.ToolTipText = "チェック１"
        Me.c16017PRINELIN010F050.Visible = False
        Me.c16017PRINELIN010F050.Width = 65
        '
        'c17017PRINELIN010F050
        '
        Me.c17017PRINELIN010F050.DataPropertyName = "LENDCHK2"
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle43.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        DataGridViewCellStyle43.NullValue = False
        Me.c17017PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle43
        Me.c17017PRINELIN010F050.HeaderText = "②"
        Me.c17017PRINELIN010F050.Name = CST_CLM_DGV017_CHK2
        Me.c17017PRINELIN010F050.ReadOnly = True
        Me.c17017PRINELIN010F050.ToolTipText = "チェック２"
        Me.c17017PRINELIN010F050.Visible = False
        Me.c17017PRINELIN010F050.Width = 65
        '
        'c13017PRINELIN010F050
        '
        Me.c13017PRINELIN010F050.DataPropertyName = "REMARKS"
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle44.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.c13017PRINELIN010F050.DefaultCellStyle = DataGridViewCellStyle44
        Me.c13017PRINELIN010F050.HeaderText = "コメント"
        Me.c13017PRINELIN010F050.Name = "c13017PRINELIN010F050"
        Me.c13017PRINELIN010F050.ReadOnly = True
        Me.c13017PRINELIN010F050.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c13017PRINELIN010F050.ToolTipText = "コメント"
        Me.c13017PRINELIN010F050.Width = 300
        '
        'pnl015PRINELIN010F050
        '
        Me.pnl015PRINELIN010F050.Controls.Add(Me.lbl016PRINELIN010F050)
        Me.pnl015PRINELIN010F050.Controls.Add(Me.btn019PRINELIN010F050)
        Me.pnl015PRINELIN010F050.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl015PRINELIN010F050.Location = New System.Drawing.Point(3, 3)
        Me.pnl015PRINELIN010F050.Name = "pnl015PRINELIN010F050"
        Me.pnl015PRINELIN010F050.Size = New System.Drawing.Size(1141, 29)
        Me.pnl015PRINELIN010F050.TabIndex = 999
        '
        'lbl016PRINELIN010F050
        '
        Me.lbl016PRINELIN010F050.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl016PRINELIN010F050.AutoSize = True
        Me.lbl016PRINELIN010F050.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl016PRINELIN010F050.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl016PRINELIN010F050.Location = New System.Drawing.Point(3, 5)
        Me.lbl016PRINELIN010F050.Name = "lbl016PRINELIN010F050"
        Me.lbl016PRINELIN010F050.Size = New System.Drawing.Size(122, 23)
        Me.lbl016PRINELIN010F050.TabIndex = 0
        Me.lbl016PRINELIN010F050.Text = "貸出中一覧"
        '
        'btn019PRINELIN010F050
        '
        Me.btn019PRINELIN010F050.Location = New System.Drawing.Point(145, 5)
        Me.btn019PRINELIN010F050.Name = "btn019PRINELIN010F050"
        Me.btn019PRINELIN010F050.Size = New System.Drawing.Size(125, 23)
        Me.btn019PRINELIN010F050.TabIndex = 1
        Me.btn019PRINELIN010F050.TabStop = False
        Me.btn019PRINELIN010F050.Text = "表示項目選択"
        Me.btn019PRINELIN010F050.UseVisualStyleBackColor = True
        '
        'pnl001PRINELIN010F050
        '
        Me.pnl001PRINELIN010F050.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl001PRINELIN010F050.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnl001PRINELIN010F050.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl001PRINELIN010F050.Controls.Add(Me.btn002PRINELIN010F050)
        Me.pnl001PRINELIN010F050.Controls.Add(Me.lbl006PRINELIN010F050)
        Me.pnl001PRINELIN010F050.Controls.Add(Me.lbl004PRINELIN010F050)
        Me.pnl001PRINELIN010F050.Controls.Add(Me.lbl007PRINELIN010F050)
        Me.pnl001PRINELIN010F050.Controls.Add(Me.lbl005PRINELIN010F050)
        Me.pnl001PRINELIN010F050.Controls.Add(Me.lbl003PRINELIN010F050)
        Me.pnl001PRINELIN010F050.Location = New System.Drawing.Point(2, 61)
        Me.pnl001PRINELIN010F050.Name = "pnl001PRINELIN010F050"
        Me.pnl001PRINELIN010F050.Size = New System.Drawing.Size(1149, 43)
        Me.pnl001PRINELIN010F050.TabIndex = 999
        '
        'btn002PRINELIN010F050
        '
        Me.btn002PRINELIN010F050.AutoEllipsis = True
        Me.btn002PRINELIN010F050.BackColor = System.Drawing.SystemColors.Control
        Me.btn002PRINELIN010F050.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn002PRINELIN010F050.Location = New System.Drawing.Point(3, 3)
        Me.btn002PRINELIN010F050.Name = "btn002PRINELIN010F050"
        Me.btn002PRINELIN010F050.Size = New System.Drawing.Size(138, 34)
        Me.btn002PRINELIN010F050.TabIndex = 9
        Me.btn002PRINELIN010F050.TabStop = False
        Me.btn002PRINELIN010F050.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn002PRINELIN010F050.UseVisualStyleBackColor = True
        '
        'lbl006PRINELIN010F050
        '
        Me.lbl006PRINELIN010F050.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl006PRINELIN010F050.Location = New System.Drawing.Point(853, 5)
        Me.lbl006PRINELIN010F050.Margin = New System.Windows.Forms.Padding(0, 3, 3, 0)
        Me.lbl006PRINELIN010F050.Name = "lbl006PRINELIN010F050"
        Me.lbl006PRINELIN010F050.Size = New System.Drawing.Size(140, 30)
        Me.lbl006PRINELIN010F050.TabIndex = 7
        Me.lbl006PRINELIN010F050.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl004PRINELIN010F050
        '
        Me.lbl004PRINELIN010F050.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl004PRINELIN010F050.Location = New System.Drawing.Point(567, 5)
        Me.lbl004PRINELIN010F050.Margin = New System.Windows.Forms.Padding(0, 3, 3, 0)
        Me.lbl004PRINELIN010F050.Name = "lbl004PRINELIN010F050"
        Me.lbl004PRINELIN010F050.Size = New System.Drawing.Size(140, 30)
        Me.lbl004PRINELIN010F050.TabIndex = 5
        Me.lbl004PRINELIN010F050.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl007PRINELIN010F050
        '
        Me.lbl007PRINELIN010F050.AutoEllipsis = True
        Me.lbl007PRINELIN010F050.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl007PRINELIN010F050.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl007PRINELIN010F050.Location = New System.Drawing.Point(996, 5)
        Me.lbl007PRINELIN010F050.Margin = New System.Windows.Forms.Padding(0, 3, 3, 0)
        Me.lbl007PRINELIN010F050.Name = "lbl007PRINELIN010F050"
        Me.lbl007PRINELIN010F050.Size = New System.Drawing.Size(140, 30)
        Me.lbl007PRINELIN010F050.TabIndex = 8
        Me.lbl007PRINELIN010F050.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl005PRINELIN010F050
        '
        Me.lbl005PRINELIN010F050.AutoEllipsis = True
        Me.lbl005PRINELIN010F050.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl005PRINELIN010F050.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl005PRINELIN010F050.Location = New System.Drawing.Point(710, 5)
        Me.lbl005PRINELIN010F050.Margin = New System.Windows.Forms.Padding(0, 3, 3, 0)
        Me.lbl005PRINELIN010F050.Name = "lbl005PRINELIN010F050"
        Me.lbl005PRINELIN010F050.Size = New System.Drawing.Size(140, 30)
        Me.lbl005PRINELIN010F050.TabIndex = 6
        Me.lbl005PRINELIN010F050.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl003PRINELIN010F050
        '
        Me.lbl003PRINELIN010F050.AutoEllipsis = True
        Me.lbl003PRINELIN010F050.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl003PRINELIN010F050.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl003PRINELIN010F050.Location = New System.Drawing.Point(144, 5)
        Me.lbl003PRINELIN010F050.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl003PRINELIN010F050.Name = "lbl003PRINELIN010F050"
        Me.lbl003PRINELIN010F050.Size = New System.Drawing.Size(178, 30)
        Me.lbl003PRINELIN010F050.TabIndex = 1
        Me.lbl003PRINELIN010F050.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PRINELIN010F050
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1153, 666)
        Me.Controls.Add(Me.pnl001PRINELIN010F050)
        Me.Controls.Add(Me.spl008PRINELIN010F050)
        Me.HeaderButtonCount = 1
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "PRINELIN010F050"
        Me.Text = CST_NAME_PRINELIN010F010
        Me.Title = CST_TITLE_PRINELIN010F010
        Me.Controls.SetChildIndex(Me.pnl001PRINELIN000F010, 0)
        Me.Controls.SetChildIndex(Me.spl008PRINELIN010F050, 0)
        Me.Controls.SetChildIndex(Me.pnl001PRINELIN010F050, 0)
        Me.pnl001PRINELIN000F010.ResumeLayout(False)
        Me.pnl001PRINELIN000F010.PerformLayout()
        Me.spl008PRINELIN010F050.Panel1.ResumeLayout(False)
        Me.spl008PRINELIN010F050.Panel1.PerformLayout()
        Me.spl008PRINELIN010F050.Panel2.ResumeLayout(False)
        CType(Me.spl008PRINELIN010F050, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spl008PRINELIN010F050.ResumeLayout(False)
        Me.tlp009PRINELIN010F050.ResumeLayout(False)
        CType(Me.dgv013PRINELIN010F050, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl010PRINELIN010F050.ResumeLayout(False)
        Me.pnl010PRINELIN010F050.PerformLayout()
        Me.tlp014PRINELIN010F050.ResumeLayout(False)
        CType(Me.dgv017PRINELIN010F050, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl015PRINELIN010F050.ResumeLayout(False)
        Me.pnl015PRINELIN010F050.PerformLayout()
        Me.pnl001PRINELIN010F050.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
