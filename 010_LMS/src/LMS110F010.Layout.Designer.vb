Partial Class LMS110F010
    Inherits LMS.LMS000F010

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lbl001LMS110F010 = New System.Windows.Forms.Label()
        Me.dgv140LMS110F010 = New System.Windows.Forms.DataGridView()
        Me.c01140LMS110F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c02140LMS110F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c03140LMS110F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c04140LMS110F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c05140LMS110F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c06140LMS110F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c07140LMS110F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c08140LMS110F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c09140LMS110F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c10140LMS110F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c11140LMS110F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c12140LMS110F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c13140LMS110F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c14140LMS110F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c15140LMS110F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c16140LMS110F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c17140LMS110F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c18140LMS110F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c19140LMS110F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c20140LMS110F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c21140LMS110F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c22140LMS110F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c23140LMS110F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c24140LMS110F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c25140LMS110F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbl003LMS110F010 = New System.Windows.Forms.Label()
        Me.cmb002LMS110F010 = New XCM.BT_MultiComboBox()
        Me.pnl013LMS110F010 = New System.Windows.Forms.Panel()
        Me.cmb011LMS110F010 = New XCM.BT_MultiComboBox()
        Me.lbl012LMS110F010 = New System.Windows.Forms.Label()
        Me.lbl010LMS110F010 = New System.Windows.Forms.Label()
        Me.cmb008LMS110F010 = New XCM.BT_MultiComboBox()
        Me.lbl009LMS110F010 = New System.Windows.Forms.Label()
        Me.lbl007LMS110F010 = New System.Windows.Forms.Label()
        Me.grp004LMS110F010 = New System.Windows.Forms.GroupBox()
        Me.rdo006LMS110F010 = New XCM.BT_RadioButton()
        Me.rdo005LMS110F010 = New XCM.BT_RadioButton()
        Me.chk014LMS110F010 = New XCM.BT_CheckBox()
        Me.chk015LMS110F010 = New XCM.BT_CheckBox()
        Me.lbl017LMS110F010 = New System.Windows.Forms.Label()
        Me.pnl022LMS110F010 = New System.Windows.Forms.Panel()
        Me.lbl021LMS110F010 = New System.Windows.Forms.Label()
        Me.lbl022LMS110F010 = New System.Windows.Forms.Label()
        Me.grp023LMS110F010 = New System.Windows.Forms.GroupBox()
        Me.cmb030LMS110F010 = New XCM.BT_MultiComboBox()
        Me.lbl031LMS110F010 = New System.Windows.Forms.Label()
        Me.cmb025LMS110F010 = New XCM.BT_MultiComboBox()
        Me.lbl026LMS110F010 = New System.Windows.Forms.Label()
        Me.rdo141LMS110F010 = New XCM.BT_RadioButton()
        Me.dte028LMS110F010 = New XCM.BT_Date()
        Me.txt027LMS110F010 = New XCM.BT_TextBox()
        Me.rdo029LMS110F010 = New XCM.BT_RadioButton()
        Me.rdo024LMS110F010 = New XCM.BT_RadioButton()
        Me.grp094LMS110F010 = New System.Windows.Forms.GroupBox()
        Me.txt095LMS110F010 = New XCM.BT_TextBox()
        Me.lbl093LMS110F010 = New System.Windows.Forms.Label()
        Me.lbl092LMS110F010 = New System.Windows.Forms.Label()
        Me.txt118LMS110F010 = New XCM.BT_TextBox()
        Me.lbl044LMS110F010 = New System.Windows.Forms.Label()
        Me.lbl043LMS110F010 = New System.Windows.Forms.Label()
        Me.lbl085LMS110F010 = New System.Windows.Forms.Label()
        Me.lbl117LMS110F010 = New System.Windows.Forms.Label()
        Me.lbl116LMS110F010 = New System.Windows.Forms.Label()
        Me.lbl119LMS110F010 = New System.Windows.Forms.Label()
        Me.lbl127LMS110F010 = New System.Windows.Forms.Label()
        Me.lbl132LMS110F010 = New System.Windows.Forms.Label()
        Me.lbl136LMS110F010 = New System.Windows.Forms.Label()
        Me.lbl033LMS110F010 = New System.Windows.Forms.Label()
        Me.lbl032LMS110F010 = New System.Windows.Forms.Label()
        Me.grp034LMS110F010 = New System.Windows.Forms.GroupBox()
        Me.cmb041LMS110F010 = New XCM.BT_MultiComboBox()
        Me.lbl042LMS110F010 = New System.Windows.Forms.Label()
        Me.cmb036LMS110F010 = New XCM.BT_MultiComboBox()
        Me.lbl037LMS110F010 = New System.Windows.Forms.Label()
        Me.rdo142LMS110F010 = New XCM.BT_RadioButton()
        Me.dte039LMS110F010 = New XCM.BT_Date()
        Me.txt038LMS110F010 = New XCM.BT_TextBox()
        Me.rdo040LMS110F010 = New XCM.BT_RadioButton()
        Me.rdo035LMS110F010 = New XCM.BT_RadioButton()
        Me.lbl097LMS110F010 = New System.Windows.Forms.Label()
        Me.lbl096LMS110F010 = New System.Windows.Forms.Label()
        Me.grp098LMS110F010 = New System.Windows.Forms.GroupBox()
        Me.txt099LMS110F010 = New XCM.BT_TextBox()
        Me.lbl101LMS110F010 = New System.Windows.Forms.Label()
        Me.lbl100LMS110F010 = New System.Windows.Forms.Label()
        Me.grp102LMS110F010 = New System.Windows.Forms.GroupBox()
        Me.cmb103LMS110F010 = New XCM.BT_MultiComboBox()
        Me.grp106LMS110F010 = New System.Windows.Forms.GroupBox()
        Me.cmb107LMS110F010 = New XCM.BT_MultiComboBox()
        Me.lbl105LMS110F010 = New System.Windows.Forms.Label()
        Me.lbl104LMS110F010 = New System.Windows.Forms.Label()
        Me.grp110LMS110F010 = New System.Windows.Forms.GroupBox()
        Me.cmb111LMS110F010 = New XCM.BT_MultiComboBox()
        Me.lbl109LMS110F010 = New System.Windows.Forms.Label()
        Me.lbl108LMS110F010 = New System.Windows.Forms.Label()
        Me.grp114LMS110F010 = New System.Windows.Forms.GroupBox()
        Me.cmb115LMS110F010 = New XCM.BT_MultiComboBox()
        Me.lbl113LMS110F010 = New System.Windows.Forms.Label()
        Me.lbl112LMS110F010 = New System.Windows.Forms.Label()
        Me.lbl077LMS110F010 = New System.Windows.Forms.Label()
        Me.lbl076LMS110F010 = New System.Windows.Forms.Label()
        Me.lbl068LMS110F010 = New System.Windows.Forms.Label()
        Me.lbl067LMS110F010 = New System.Windows.Forms.Label()
        Me.lbl059LMS110F010 = New System.Windows.Forms.Label()
        Me.lbl058LMS110F010 = New System.Windows.Forms.Label()
        Me.lbl050LMS110F010 = New System.Windows.Forms.Label()
        Me.lbl049LMS110F010 = New System.Windows.Forms.Label()
        Me.grp051LMS110F010 = New System.Windows.Forms.GroupBox()
        Me.dte053LMS110F010 = New XCM.BT_Date()
        Me.cmb056LMS110F010 = New XCM.BT_MultiComboBox()
        Me.lbl057LMS110F010 = New System.Windows.Forms.Label()
        Me.rdo054LMS110F010 = New XCM.BT_RadioButton()
        Me.rdo055LMS110F010 = New XCM.BT_RadioButton()
        Me.rdo052LMS110F010 = New XCM.BT_RadioButton()
        Me.grp045LMS110F010 = New System.Windows.Forms.GroupBox()
        Me.txt047LMS110F010 = New XCM.BT_TextBox()
        Me.rdo048LMS110F010 = New XCM.BT_RadioButton()
        Me.rdo046LMS110F010 = New XCM.BT_RadioButton()
        Me.grp060LMS110F010 = New System.Windows.Forms.GroupBox()
        Me.dte062LMS110F010 = New XCM.BT_Date()
        Me.cmb065LMS110F010 = New XCM.BT_MultiComboBox()
        Me.lbl066LMS110F010 = New System.Windows.Forms.Label()
        Me.rdo063LMS110F010 = New XCM.BT_RadioButton()
        Me.rdo064LMS110F010 = New XCM.BT_RadioButton()
        Me.rdo061LMS110F010 = New XCM.BT_RadioButton()
        Me.grp069LMS110F010 = New System.Windows.Forms.GroupBox()
        Me.cmb074LMS110F010 = New XCM.BT_MultiComboBox()
        Me.lbl075LMS110F010 = New System.Windows.Forms.Label()
        Me.cmb071LMS110F010 = New XCM.BT_MultiComboBox()
        Me.lbl072LMS110F010 = New System.Windows.Forms.Label()
        Me.rdo073LMS110F010 = New XCM.BT_RadioButton()
        Me.rdo070LMS110F010 = New XCM.BT_RadioButton()
        Me.grp078LMS110F010 = New System.Windows.Forms.GroupBox()
        Me.cmb083LMS110F010 = New XCM.BT_MultiComboBox()
        Me.lbl084LMS110F010 = New System.Windows.Forms.Label()
        Me.cmb080LMS110F010 = New XCM.BT_MultiComboBox()
        Me.lbl081LMS110F010 = New System.Windows.Forms.Label()
        Me.rdo082LMS110F010 = New XCM.BT_RadioButton()
        Me.rdo079LMS110F010 = New XCM.BT_RadioButton()
        Me.grp087LMS110F010 = New System.Windows.Forms.GroupBox()
        Me.lbl090LMS110F010 = New System.Windows.Forms.Label()
        Me.cmb089LMS110F010 = New XCM.BT_MultiComboBox()
        Me.rdo091LMS110F010 = New XCM.BT_RadioButton()
        Me.rdo088LMS110F010 = New XCM.BT_RadioButton()
        Me.grp120LMS110F010 = New System.Windows.Forms.GroupBox()
        Me.cmb125LMS110F010 = New XCM.BT_MultiComboBox()
        Me.lbl126LMS110F010 = New System.Windows.Forms.Label()
        Me.cmb122LMS110F010 = New XCM.BT_MultiComboBox()
        Me.lbl123LMS110F010 = New System.Windows.Forms.Label()
        Me.rdo124LMS110F010 = New XCM.BT_RadioButton()
        Me.rdo121LMS110F010 = New XCM.BT_RadioButton()
        Me.grpa128LMS110F010 = New System.Windows.Forms.GroupBox()
        Me.lbl131LMS110F010 = New System.Windows.Forms.Label()
        Me.cmb130LMS110F010 = New XCM.BT_MultiComboBox()
        Me.grp133LMS110F010 = New System.Windows.Forms.GroupBox()
        Me.cmb134LMS110F010 = New XCM.BT_MultiComboBox()
        Me.lbl135LMS110F010 = New System.Windows.Forms.Label()
        Me.grp137LMS110F010 = New System.Windows.Forms.GroupBox()
        Me.cmb138LMS110F010 = New XCM.BT_MultiComboBox()
        Me.lbl139LMS110F010 = New System.Windows.Forms.Label()
        Me.lbl016LMS110F010 = New System.Windows.Forms.Label()
        Me.lbl020LMS110F010 = New System.Windows.Forms.Label()
        Me.lbl019LMS110F010 = New System.Windows.Forms.Label()
        Me.lbl018LMS110F010 = New System.Windows.Forms.Label()
        Me.btn086LMS110F010 = New XCM.BT_Button()
        CType(Me.pct003LMS000F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl001LMS000F010.SuspendLayout()
        CType(Me.dgv140LMS110F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl013LMS110F010.SuspendLayout()
        Me.grp004LMS110F010.SuspendLayout()
        Me.grp023LMS110F010.SuspendLayout()
        Me.grp094LMS110F010.SuspendLayout()
        Me.grp034LMS110F010.SuspendLayout()
        Me.grp098LMS110F010.SuspendLayout()
        Me.grp102LMS110F010.SuspendLayout()
        Me.grp106LMS110F010.SuspendLayout()
        Me.grp110LMS110F010.SuspendLayout()
        Me.grp114LMS110F010.SuspendLayout()
        Me.grp051LMS110F010.SuspendLayout()
        Me.grp045LMS110F010.SuspendLayout()
        Me.grp060LMS110F010.SuspendLayout()
        Me.grp069LMS110F010.SuspendLayout()
        Me.grp078LMS110F010.SuspendLayout()
        Me.grp087LMS110F010.SuspendLayout()
        Me.grp120LMS110F010.SuspendLayout()
        Me.grpa128LMS110F010.SuspendLayout()
        Me.grp133LMS110F010.SuspendLayout()
        Me.grp137LMS110F010.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl002LMS000F010
        '
        Me.lbl002LMS000F010.Location = New System.Drawing.Point(9, 4)
        Me.lbl002LMS000F010.Size = New System.Drawing.Size(216, 26)
        Me.lbl002LMS000F010.Text = "明 細 一 括 作 成"
        '
        'btn004LMS000F010
        '
        Me.btn004LMS000F010.Location = New System.Drawing.Point(386, 2)
        Me.btn004LMS000F010.Size = New System.Drawing.Size(125, 30)
        '
        'btn006LMS000F010
        '
        Me.btn006LMS000F010.Location = New System.Drawing.Point(642, 2)
        Me.btn006LMS000F010.Size = New System.Drawing.Size(125, 30)
        '
        'btn007LMS000F010
        '
        Me.btn007LMS000F010.Location = New System.Drawing.Point(770, 2)
        Me.btn007LMS000F010.Size = New System.Drawing.Size(125, 30)
        '
        'btn008LMS000F010
        '
        Me.btn008LMS000F010.CausesValidation = False
        Me.btn008LMS000F010.Location = New System.Drawing.Point(898, 2)
        Me.btn008LMS000F010.Size = New System.Drawing.Size(125, 30)
        '
        'btn005LMS000F010
        '
        Me.btn005LMS000F010.Location = New System.Drawing.Point(514, 2)
        Me.btn005LMS000F010.Size = New System.Drawing.Size(125, 30)
        '
        'pct003LMS000F010
        '
        Me.pct003LMS000F010.Location = New System.Drawing.Point(12, 7)
        Me.pct003LMS000F010.Size = New System.Drawing.Size(216, 26)
        '
        'pnl001LMS000F010
        '
        Me.pnl001LMS000F010.Size = New System.Drawing.Size(1026, 35)
        '
        'lbl001LMS110F010
        '
        Me.lbl001LMS110F010.AutoSize = True
        Me.lbl001LMS110F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl001LMS110F010.Location = New System.Drawing.Point(11, 7)
        Me.lbl001LMS110F010.Name = "lbl001LMS110F010"
        Me.lbl001LMS110F010.Size = New System.Drawing.Size(55, 15)
        Me.lbl001LMS110F010.TabIndex = 1
        Me.lbl001LMS110F010.Text = "管理物"
        '
        'dgv140LMS110F010
        '
        Me.dgv140LMS110F010.AllowUserToAddRows = False
        Me.dgv140LMS110F010.AllowUserToDeleteRows = False
        Me.dgv140LMS110F010.AllowUserToResizeRows = False
        Me.dgv140LMS110F010.ColumnHeadersHeight = 21
        Me.dgv140LMS110F010.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv140LMS110F010.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c01140LMS110F010, Me.c02140LMS110F010, Me.c03140LMS110F010, Me.c04140LMS110F010, Me.c05140LMS110F010, Me.c06140LMS110F010, Me.c07140LMS110F010, Me.c08140LMS110F010, Me.c09140LMS110F010, Me.c10140LMS110F010, Me.c11140LMS110F010, Me.c12140LMS110F010, Me.c13140LMS110F010, Me.c14140LMS110F010, Me.c15140LMS110F010, Me.c16140LMS110F010, Me.c17140LMS110F010, Me.c18140LMS110F010, Me.c19140LMS110F010, Me.c20140LMS110F010, Me.c21140LMS110F010, Me.c22140LMS110F010, Me.c23140LMS110F010, Me.c24140LMS110F010, Me.c25140LMS110F010})
        Me.dgv140LMS110F010.EnableHeadersVisualStyles = False
        Me.dgv140LMS110F010.Location = New System.Drawing.Point(11, 487)
        Me.dgv140LMS110F010.MultiSelect = False
        Me.dgv140LMS110F010.Name = "dgv140LMS110F010"
        Me.dgv140LMS110F010.ReadOnly = True
        Me.dgv140LMS110F010.RowHeadersVisible = False
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv140LMS110F010.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.dgv140LMS110F010.RowTemplate.Height = 21
        Me.dgv140LMS110F010.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv140LMS110F010.Size = New System.Drawing.Size(1007, 172)
        Me.dgv140LMS110F010.TabIndex = 62
        Me.dgv140LMS110F010.TabStop = False
        '
        'c01140LMS110F010
        '
        Me.c01140LMS110F010.DataPropertyName = "COPYSTOP_NM"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.c01140LMS110F010.DefaultCellStyle = DataGridViewCellStyle1
        Me.c01140LMS110F010.HeaderText = "複写"
        Me.c01140LMS110F010.Name = "c01140LMS110F010"
        Me.c01140LMS110F010.ReadOnly = True
        Me.c01140LMS110F010.ToolTipText = "複写"
        Me.c01140LMS110F010.Width = 45
        '
        'c02140LMS110F010
        '
        Me.c02140LMS110F010.DataPropertyName = "IMPSTOP_NM"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.c02140LMS110F010.DefaultCellStyle = DataGridViewCellStyle2
        Me.c02140LMS110F010.HeaderText = "連携"
        Me.c02140LMS110F010.Name = "c02140LMS110F010"
        Me.c02140LMS110F010.ReadOnly = True
        Me.c02140LMS110F010.ToolTipText = "連携"
        Me.c02140LMS110F010.Width = 45
        '
        'c03140LMS110F010
        '
        Me.c03140LMS110F010.DataPropertyName = "MNGITEM_NM"
        Me.c03140LMS110F010.HeaderText = "管理物"
        Me.c03140LMS110F010.Name = "c03140LMS110F010"
        Me.c03140LMS110F010.ReadOnly = True
        Me.c03140LMS110F010.ToolTipText = "管理物"
        Me.c03140LMS110F010.Width = 170
        '
        'c04140LMS110F010
        '
        Me.c04140LMS110F010.DataPropertyName = "PRE_NM"
        Me.c04140LMS110F010.HeaderText = "作成元"
        Me.c04140LMS110F010.Name = "c04140LMS110F010"
        Me.c04140LMS110F010.ReadOnly = True
        Me.c04140LMS110F010.ToolTipText = "作成元"
        Me.c04140LMS110F010.Width = 115
        '
        'c05140LMS110F010
        '
        Me.c05140LMS110F010.DataPropertyName = "UNIT_NM"
        Me.c05140LMS110F010.HeaderText = "物単位"
        Me.c05140LMS110F010.Name = "c05140LMS110F010"
        Me.c05140LMS110F010.ReadOnly = True
        Me.c05140LMS110F010.Width = 85
        '
        'c06140LMS110F010
        '
        Me.c06140LMS110F010.DataPropertyName = "DATATYPE_NM"
        Me.c06140LMS110F010.HeaderText = "データ種別"
        Me.c06140LMS110F010.Name = "c06140LMS110F010"
        Me.c06140LMS110F010.ReadOnly = True
        Me.c06140LMS110F010.ToolTipText = "データ種別"
        Me.c06140LMS110F010.Width = 95
        '
        'c07140LMS110F010
        '
        Me.c07140LMS110F010.DataPropertyName = "DIV1_NM"
        Me.c07140LMS110F010.HeaderText = "区分１"
        Me.c07140LMS110F010.Name = "c07140LMS110F010"
        Me.c07140LMS110F010.ReadOnly = True
        Me.c07140LMS110F010.ToolTipText = "区分１"
        Me.c07140LMS110F010.Width = 170
        '
        'c08140LMS110F010
        '
        Me.c08140LMS110F010.DataPropertyName = "DIV2_NM"
        Me.c08140LMS110F010.HeaderText = "区分２"
        Me.c08140LMS110F010.Name = "c08140LMS110F010"
        Me.c08140LMS110F010.ReadOnly = True
        Me.c08140LMS110F010.ToolTipText = "区分２"
        Me.c08140LMS110F010.Width = 170
        '
        'c09140LMS110F010
        '
        Me.c09140LMS110F010.DataPropertyName = "BYOREKI_NM"
        Me.c09140LMS110F010.HeaderText = "物番号"
        Me.c09140LMS110F010.Name = "c09140LMS110F010"
        Me.c09140LMS110F010.ReadOnly = True
        Me.c09140LMS110F010.ToolTipText = "物番号"
        Me.c09140LMS110F010.Width = 130
        '
        'c10140LMS110F010
        '
        Me.c10140LMS110F010.DataPropertyName = "DATE1_NM"
        Me.c10140LMS110F010.HeaderText = "項目１"
        Me.c10140LMS110F010.Name = "c10140LMS110F010"
        Me.c10140LMS110F010.ReadOnly = True
        Me.c10140LMS110F010.ToolTipText = "項目１"
        Me.c10140LMS110F010.Width = 170
        '
        'c11140LMS110F010
        '
        Me.c11140LMS110F010.DataPropertyName = "DATE2_NM"
        Me.c11140LMS110F010.HeaderText = "項目２"
        Me.c11140LMS110F010.Name = "c11140LMS110F010"
        Me.c11140LMS110F010.ReadOnly = True
        Me.c11140LMS110F010.ToolTipText = "項目２"
        Me.c11140LMS110F010.Width = 170
        '
        'c12140LMS110F010
        '
        Me.c12140LMS110F010.DataPropertyName = "MNGITEMCMB1_NM"
        Me.c12140LMS110F010.HeaderText = "項目３"
        Me.c12140LMS110F010.Name = "c12140LMS110F010"
        Me.c12140LMS110F010.ReadOnly = True
        Me.c12140LMS110F010.ToolTipText = "項目３"
        Me.c12140LMS110F010.Width = 110
        '
        'c13140LMS110F010
        '
        Me.c13140LMS110F010.DataPropertyName = "MNGITEMCMB2_NM"
        Me.c13140LMS110F010.HeaderText = "項目４"
        Me.c13140LMS110F010.Name = "c13140LMS110F010"
        Me.c13140LMS110F010.ReadOnly = True
        Me.c13140LMS110F010.ToolTipText = "項目４"
        Me.c13140LMS110F010.Width = 110
        '
        'c14140LMS110F010
        '
        Me.c14140LMS110F010.DataPropertyName = "DOCTOR_NM"
        Me.c14140LMS110F010.HeaderText = "医師"
        Me.c14140LMS110F010.Name = "c14140LMS110F010"
        Me.c14140LMS110F010.ReadOnly = True
        Me.c14140LMS110F010.ToolTipText = "医師"
        Me.c14140LMS110F010.Width = 150
        '
        'c15140LMS110F010
        '
        Me.c15140LMS110F010.DataPropertyName = "MNGITEMTEXT1"
        Me.c15140LMS110F010.HeaderText = "項目５"
        Me.c15140LMS110F010.Name = "c15140LMS110F010"
        Me.c15140LMS110F010.ReadOnly = True
        Me.c15140LMS110F010.ToolTipText = "項目５"
        Me.c15140LMS110F010.Width = 195
        '
        'c16140LMS110F010
        '
        Me.c16140LMS110F010.DataPropertyName = "MNGITEMTEXT2"
        Me.c16140LMS110F010.HeaderText = "項目６"
        Me.c16140LMS110F010.Name = "c16140LMS110F010"
        Me.c16140LMS110F010.ReadOnly = True
        Me.c16140LMS110F010.ToolTipText = "項目６"
        Me.c16140LMS110F010.Width = 195
        '
        'c17140LMS110F010
        '
        Me.c17140LMS110F010.DataPropertyName = "MNGITEMCHK1_NM"
        Me.c17140LMS110F010.HeaderText = "項目７"
        Me.c17140LMS110F010.Name = "c17140LMS110F010"
        Me.c17140LMS110F010.ReadOnly = True
        Me.c17140LMS110F010.ToolTipText = "項目７"
        Me.c17140LMS110F010.Width = 65
        '
        'c18140LMS110F010
        '
        Me.c18140LMS110F010.DataPropertyName = "MNGITEMCHK2_NM"
        Me.c18140LMS110F010.HeaderText = "項目８"
        Me.c18140LMS110F010.Name = "c18140LMS110F010"
        Me.c18140LMS110F010.ReadOnly = True
        Me.c18140LMS110F010.ToolTipText = "項目８"
        Me.c18140LMS110F010.Width = 65
        '
        'c19140LMS110F010
        '
        Me.c19140LMS110F010.DataPropertyName = "MNGITEMCHK3_NM"
        Me.c19140LMS110F010.HeaderText = "項目９"
        Me.c19140LMS110F010.Name = "c19140LMS110F010"
        Me.c19140LMS110F010.ReadOnly = True
        Me.c19140LMS110F010.ToolTipText = "項目９"
        Me.c19140LMS110F010.Width = 65
        '
        'c20140LMS110F010
        '
        Me.c20140LMS110F010.DataPropertyName = "MNGITEMCHK4_NM"
        Me.c20140LMS110F010.HeaderText = "項目１０"
        Me.c20140LMS110F010.Name = "c20140LMS110F010"
        Me.c20140LMS110F010.ReadOnly = True
        Me.c20140LMS110F010.ToolTipText = "項目１０"
        Me.c20140LMS110F010.Width = 80
        '
        'c21140LMS110F010
        '
        Me.c21140LMS110F010.DataPropertyName = "REMARKS"
        Me.c21140LMS110F010.HeaderText = "項目１１"
        Me.c21140LMS110F010.Name = "c21140LMS110F010"
        Me.c21140LMS110F010.ReadOnly = True
        Me.c21140LMS110F010.ToolTipText = "項目１１"
        Me.c21140LMS110F010.Width = 160
        '
        'c22140LMS110F010
        '
        Me.c22140LMS110F010.DataPropertyName = "FIRSTRECEIVING_NM"
        Me.c22140LMS110F010.HeaderText = "初回受領日"
        Me.c22140LMS110F010.Name = "c22140LMS110F010"
        Me.c22140LMS110F010.ReadOnly = True
        Me.c22140LMS110F010.ToolTipText = "初回受領日"
        Me.c22140LMS110F010.Width = 170
        '
        'c23140LMS110F010
        '
        Me.c23140LMS110F010.DataPropertyName = "RECIPIENT_NM"
        Me.c23140LMS110F010.HeaderText = "受領者"
        Me.c23140LMS110F010.Name = "c23140LMS110F010"
        Me.c23140LMS110F010.ReadOnly = True
        Me.c23140LMS110F010.ToolTipText = "受領者"
        Me.c23140LMS110F010.Width = 70
        '
        'c24140LMS110F010
        '
        Me.c24140LMS110F010.DataPropertyName = "MNGSTATUS_NM"
        Me.c24140LMS110F010.HeaderText = "管理状況"
        Me.c24140LMS110F010.Name = "c24140LMS110F010"
        Me.c24140LMS110F010.ReadOnly = True
        Me.c24140LMS110F010.ToolTipText = "管理状況略称"
        Me.c24140LMS110F010.Width = 80
        '
        'c25140LMS110F010
        '
        Me.c25140LMS110F010.DataPropertyName = "KEEPLCT_NM"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.c25140LMS110F010.DefaultCellStyle = DataGridViewCellStyle3
        Me.c25140LMS110F010.HeaderText = "保管場所"
        Me.c25140LMS110F010.Name = "c25140LMS110F010"
        Me.c25140LMS110F010.ReadOnly = True
        Me.c25140LMS110F010.ToolTipText = "保管場所略称"
        Me.c25140LMS110F010.Width = 80
        '
        'lbl003LMS110F010
        '
        Me.lbl003LMS110F010.AutoEllipsis = True
        Me.lbl003LMS110F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl003LMS110F010.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl003LMS110F010.Location = New System.Drawing.Point(120, 4)
        Me.lbl003LMS110F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl003LMS110F010.Name = "lbl003LMS110F010"
        Me.lbl003LMS110F010.Size = New System.Drawing.Size(169, 23)
        Me.lbl003LMS110F010.TabIndex = 3
        Me.lbl003LMS110F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb002LMS110F010
        '
        Me.cmb002LMS110F010.ColWidths = New String() {"6", "20"}
        Me.cmb002LMS110F010.DisplayMemberEx = Nothing
        Me.cmb002LMS110F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb002LMS110F010.DropDownWidth = 157
        Me.cmb002LMS110F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb002LMS110F010.LinkControl = "lbl003LMS110F010"
        Me.cmb002LMS110F010.Location = New System.Drawing.Point(71, 4)
        Me.cmb002LMS110F010.MaxLength = 3
        Me.cmb002LMS110F010.Name = "cmb002LMS110F010"
        Me.cmb002LMS110F010.Size = New System.Drawing.Size(46, 23)
        Me.cmb002LMS110F010.TabIndex = 2
        Me.cmb002LMS110F010.Text = "123"
        '
        'pnl013LMS110F010
        '
        Me.pnl013LMS110F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnl013LMS110F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl013LMS110F010.Controls.Add(Me.cmb011LMS110F010)
        Me.pnl013LMS110F010.Controls.Add(Me.lbl012LMS110F010)
        Me.pnl013LMS110F010.Controls.Add(Me.lbl010LMS110F010)
        Me.pnl013LMS110F010.Controls.Add(Me.cmb008LMS110F010)
        Me.pnl013LMS110F010.Controls.Add(Me.lbl009LMS110F010)
        Me.pnl013LMS110F010.Controls.Add(Me.lbl007LMS110F010)
        Me.pnl013LMS110F010.Controls.Add(Me.grp004LMS110F010)
        Me.pnl013LMS110F010.Controls.Add(Me.cmb002LMS110F010)
        Me.pnl013LMS110F010.Controls.Add(Me.lbl003LMS110F010)
        Me.pnl013LMS110F010.Controls.Add(Me.lbl001LMS110F010)
        Me.pnl013LMS110F010.Location = New System.Drawing.Point(17, 37)
        Me.pnl013LMS110F010.Name = "pnl013LMS110F010"
        Me.pnl013LMS110F010.Size = New System.Drawing.Size(786, 60)
        Me.pnl013LMS110F010.TabIndex = 1
        '
        'cmb011LMS110F010
        '
        Me.cmb011LMS110F010.ColWidths = New String() {"4", "14"}
        Me.cmb011LMS110F010.DisplayMember = "DATATYPE_CD"
        Me.cmb011LMS110F010.DisplayMemberEx = "DATATYPE_NM"
        Me.cmb011LMS110F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb011LMS110F010.DropDownWidth = 157
        Me.cmb011LMS110F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb011LMS110F010.LinkControl = "lbl012LMS110F010"
        Me.cmb011LMS110F010.Location = New System.Drawing.Point(585, 32)
        Me.cmb011LMS110F010.MaxLength = 1
        Me.cmb011LMS110F010.Name = "cmb011LMS110F010"
        Me.cmb011LMS110F010.Size = New System.Drawing.Size(45, 23)
        Me.cmb011LMS110F010.TabIndex = 9
        Me.cmb011LMS110F010.ValueMember = "DATATYPE_CD"
        '
        'lbl012LMS110F010
        '
        Me.lbl012LMS110F010.AutoEllipsis = True
        Me.lbl012LMS110F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl012LMS110F010.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl012LMS110F010.Location = New System.Drawing.Point(633, 32)
        Me.lbl012LMS110F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl012LMS110F010.Name = "lbl012LMS110F010"
        Me.lbl012LMS110F010.Size = New System.Drawing.Size(120, 23)
        Me.lbl012LMS110F010.TabIndex = 10
        Me.lbl012LMS110F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl010LMS110F010
        '
        Me.lbl010LMS110F010.AutoSize = True
        Me.lbl010LMS110F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl010LMS110F010.Location = New System.Drawing.Point(478, 35)
        Me.lbl010LMS110F010.Name = "lbl010LMS110F010"
        Me.lbl010LMS110F010.Size = New System.Drawing.Size(87, 15)
        Me.lbl010LMS110F010.TabIndex = 8
        Me.lbl010LMS110F010.Text = "データ種別"
        '
        'cmb008LMS110F010
        '
        Me.cmb008LMS110F010.ColWidths = New String() {"4", "14"}
        Me.cmb008LMS110F010.DisplayMember = "LENDUNIT_CD"
        Me.cmb008LMS110F010.DisplayMemberEx = "LENDUNIT_NM"
        Me.cmb008LMS110F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb008LMS110F010.DropDownWidth = 157
        Me.cmb008LMS110F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb008LMS110F010.LinkControl = "lbl009LMS110F010"
        Me.cmb008LMS110F010.Location = New System.Drawing.Point(317, 32)
        Me.cmb008LMS110F010.MaxLength = 1
        Me.cmb008LMS110F010.Name = "cmb008LMS110F010"
        Me.cmb008LMS110F010.Size = New System.Drawing.Size(45, 23)
        Me.cmb008LMS110F010.TabIndex = 6
        Me.cmb008LMS110F010.ValueMember = "LENDUNIT_CD"
        '
        'lbl009LMS110F010
        '
        Me.lbl009LMS110F010.AutoEllipsis = True
        Me.lbl009LMS110F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl009LMS110F010.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl009LMS110F010.Location = New System.Drawing.Point(364, 32)
        Me.lbl009LMS110F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl009LMS110F010.Name = "lbl009LMS110F010"
        Me.lbl009LMS110F010.Size = New System.Drawing.Size(109, 23)
        Me.lbl009LMS110F010.TabIndex = 7
        Me.lbl009LMS110F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl007LMS110F010
        '
        Me.lbl007LMS110F010.AutoSize = True
        Me.lbl007LMS110F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl007LMS110F010.Location = New System.Drawing.Point(253, 35)
        Me.lbl007LMS110F010.Name = "lbl007LMS110F010"
        Me.lbl007LMS110F010.Size = New System.Drawing.Size(55, 15)
        Me.lbl007LMS110F010.TabIndex = 5
        Me.lbl007LMS110F010.Text = "物単位"
        '
        'grp004LMS110F010
        '
        Me.grp004LMS110F010.Controls.Add(Me.rdo006LMS110F010)
        Me.grp004LMS110F010.Controls.Add(Me.rdo005LMS110F010)
        Me.grp004LMS110F010.Location = New System.Drawing.Point(297, -4)
        Me.grp004LMS110F010.Name = "grp004LMS110F010"
        Me.grp004LMS110F010.Size = New System.Drawing.Size(270, 33)
        Me.grp004LMS110F010.TabIndex = 4
        Me.grp004LMS110F010.TabStop = False
        '
        'rdo006LMS110F010
        '
        Me.rdo006LMS110F010.BackColorLinkControls = New String(-1) {}
        Me.rdo006LMS110F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo006LMS110F010.LinkControls = New String(-1) {}
        Me.rdo006LMS110F010.Location = New System.Drawing.Point(145, 10)
        Me.rdo006LMS110F010.Name = "rdo006LMS110F010"
        Me.rdo006LMS110F010.Size = New System.Drawing.Size(110, 19)
        Me.rdo006LMS110F010.TabIndex = 2
        Me.rdo006LMS110F010.Text = "入退院より"
        Me.rdo006LMS110F010.UseVisualStyleBackColor = True
        '
        'rdo005LMS110F010
        '
        Me.rdo005LMS110F010.BackColorLinkControls = New String(-1) {}
        Me.rdo005LMS110F010.Checked = True
        Me.rdo005LMS110F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo005LMS110F010.LinkControls = New String(-1) {}
        Me.rdo005LMS110F010.Location = New System.Drawing.Point(11, 10)
        Me.rdo005LMS110F010.Name = "rdo005LMS110F010"
        Me.rdo005LMS110F010.Size = New System.Drawing.Size(130, 19)
        Me.rdo005LMS110F010.TabIndex = 1
        Me.rdo005LMS110F010.TabStop = True
        Me.rdo005LMS110F010.Text = "患者基本より"
        Me.rdo005LMS110F010.UseVisualStyleBackColor = True
        '
        'chk014LMS110F010
        '
        Me.chk014LMS110F010.LinkControls = New String() {"txt005XMS030F010"}
        Me.chk014LMS110F010.Location = New System.Drawing.Point(813, 48)
        Me.chk014LMS110F010.Name = "chk014LMS110F010"
        Me.chk014LMS110F010.Size = New System.Drawing.Size(161, 19)
        Me.chk014LMS110F010.TabIndex = 2
        Me.chk014LMS110F010.Text = "複写停止フラグ"
        Me.chk014LMS110F010.UseVisualStyleBackColor = True
        '
        'chk015LMS110F010
        '
        Me.chk015LMS110F010.LinkControls = New String() {"txt005XMS030F010"}
        Me.chk015LMS110F010.Location = New System.Drawing.Point(813, 74)
        Me.chk015LMS110F010.Name = "chk015LMS110F010"
        Me.chk015LMS110F010.Size = New System.Drawing.Size(161, 19)
        Me.chk015LMS110F010.TabIndex = 3
        Me.chk015LMS110F010.Text = "連携停止フラグ"
        Me.chk015LMS110F010.UseVisualStyleBackColor = True
        '
        'lbl017LMS110F010
        '
        Me.lbl017LMS110F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl017LMS110F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl017LMS110F010.Location = New System.Drawing.Point(135, 99)
        Me.lbl017LMS110F010.Name = "lbl017LMS110F010"
        Me.lbl017LMS110F010.Size = New System.Drawing.Size(261, 23)
        Me.lbl017LMS110F010.TabIndex = 5
        Me.lbl017LMS110F010.Text = "入力"
        Me.lbl017LMS110F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnl022LMS110F010
        '
        Me.pnl022LMS110F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnl022LMS110F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl022LMS110F010.Location = New System.Drawing.Point(0, 0)
        Me.pnl022LMS110F010.Name = "pnl022LMS110F010"
        Me.pnl022LMS110F010.Size = New System.Drawing.Size(115, 28)
        Me.pnl022LMS110F010.TabIndex = 103
        '
        'lbl021LMS110F010
        '
        Me.lbl021LMS110F010.AutoSize = True
        Me.lbl021LMS110F010.Location = New System.Drawing.Point(17, 132)
        Me.lbl021LMS110F010.Name = "lbl021LMS110F010"
        Me.lbl021LMS110F010.Size = New System.Drawing.Size(23, 15)
        Me.lbl021LMS110F010.TabIndex = 9
        Me.lbl021LMS110F010.Text = "区"
        '
        'lbl022LMS110F010
        '
        Me.lbl022LMS110F010.AutoSize = True
        Me.lbl022LMS110F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl022LMS110F010.Location = New System.Drawing.Point(38, 132)
        Me.lbl022LMS110F010.Name = "lbl022LMS110F010"
        Me.lbl022LMS110F010.Size = New System.Drawing.Size(55, 15)
        Me.lbl022LMS110F010.TabIndex = 10
        Me.lbl022LMS110F010.Text = "区分１"
        '
        'grp023LMS110F010
        '
        Me.grp023LMS110F010.Controls.Add(Me.cmb030LMS110F010)
        Me.grp023LMS110F010.Controls.Add(Me.lbl031LMS110F010)
        Me.grp023LMS110F010.Controls.Add(Me.cmb025LMS110F010)
        Me.grp023LMS110F010.Controls.Add(Me.lbl026LMS110F010)
        Me.grp023LMS110F010.Controls.Add(Me.rdo141LMS110F010)
        Me.grp023LMS110F010.Controls.Add(Me.dte028LMS110F010)
        Me.grp023LMS110F010.Controls.Add(Me.txt027LMS110F010)
        Me.grp023LMS110F010.Controls.Add(Me.rdo029LMS110F010)
        Me.grp023LMS110F010.Controls.Add(Me.rdo024LMS110F010)
        Me.grp023LMS110F010.Location = New System.Drawing.Point(133, 117)
        Me.grp023LMS110F010.Name = "grp023LMS110F010"
        Me.grp023LMS110F010.Size = New System.Drawing.Size(507, 38)
        Me.grp023LMS110F010.TabIndex = 11
        Me.grp023LMS110F010.TabStop = False
        '
        'cmb030LMS110F010
        '
        Me.cmb030LMS110F010.ColWidths = New String() {"2", "20"}
        Me.cmb030LMS110F010.DisplayMemberEx = ""
        Me.cmb030LMS110F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb030LMS110F010.DropDownWidth = 164
        Me.cmb030LMS110F010.Enabled = False
        Me.cmb030LMS110F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb030LMS110F010.LinkControl = "lbl031LMS110F010"
        Me.cmb030LMS110F010.Location = New System.Drawing.Point(295, 11)
        Me.cmb030LMS110F010.MaxLength = 1
        Me.cmb030LMS110F010.Name = "cmb030LMS110F010"
        Me.cmb030LMS110F010.Size = New System.Drawing.Size(66, 23)
        Me.cmb030LMS110F010.TabIndex = 4
        '
        'lbl031LMS110F010
        '
        Me.lbl031LMS110F010.AutoEllipsis = True
        Me.lbl031LMS110F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl031LMS110F010.Location = New System.Drawing.Point(364, 12)
        Me.lbl031LMS110F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl031LMS110F010.Name = "lbl031LMS110F010"
        Me.lbl031LMS110F010.Size = New System.Drawing.Size(135, 20)
        Me.lbl031LMS110F010.TabIndex = 5
        Me.lbl031LMS110F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb025LMS110F010
        '
        Me.cmb025LMS110F010.ColWidths = New String() {"2", "20"}
        Me.cmb025LMS110F010.DisplayMember = "DIV1_CD"
        Me.cmb025LMS110F010.DisplayMemberEx = "DIV1_NM"
        Me.cmb025LMS110F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb025LMS110F010.DropDownWidth = 164
        Me.cmb025LMS110F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb025LMS110F010.LinkControl = "lbl026LMS110F010"
        Me.cmb025LMS110F010.Location = New System.Drawing.Point(29, 11)
        Me.cmb025LMS110F010.MaxLength = 4
        Me.cmb025LMS110F010.Name = "cmb025LMS110F010"
        Me.cmb025LMS110F010.Size = New System.Drawing.Size(66, 23)
        Me.cmb025LMS110F010.TabIndex = 1
        Me.cmb025LMS110F010.ValueMember = "DIV1_CD"
        '
        'lbl026LMS110F010
        '
        Me.lbl026LMS110F010.AutoEllipsis = True
        Me.lbl026LMS110F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl026LMS110F010.Location = New System.Drawing.Point(98, 12)
        Me.lbl026LMS110F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl026LMS110F010.Name = "lbl026LMS110F010"
        Me.lbl026LMS110F010.Size = New System.Drawing.Size(168, 20)
        Me.lbl026LMS110F010.TabIndex = 2
        Me.lbl026LMS110F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdo141LMS110F010
        '
        Me.rdo141LMS110F010.BackColorLinkControls = New String(-1) {}
        Me.rdo141LMS110F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo141LMS110F010.LinkControls = New String(-1) {}
        Me.rdo141LMS110F010.Location = New System.Drawing.Point(150, 13)
        Me.rdo141LMS110F010.Name = "rdo141LMS110F010"
        Me.rdo141LMS110F010.Size = New System.Drawing.Size(62, 19)
        Me.rdo141LMS110F010.TabIndex = 6
        Me.rdo141LMS110F010.Text = "本日"
        Me.rdo141LMS110F010.UseVisualStyleBackColor = True
        Me.rdo141LMS110F010.Visible = False
        '
        'dte028LMS110F010
        '
        Me.dte028LMS110F010.DateValue = New Date(CType(0, Long))
        Me.dte028LMS110F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte028LMS110F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte028LMS110F010.Location = New System.Drawing.Point(29, 10)
        Me.dte028LMS110F010.Margin = New System.Windows.Forms.Padding(0)
        Me.dte028LMS110F010.Name = "dte028LMS110F010"
        Me.dte028LMS110F010.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte028LMS110F010.Size = New System.Drawing.Size(111, 24)
        Me.dte028LMS110F010.TabIndex = 1
        Me.dte028LMS110F010.ToDateLinkControl = "dte099LSR010C010"
        Me.dte028LMS110F010.Visible = False
        '
        'txt027LMS110F010
        '
        Me.txt027LMS110F010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt027LMS110F010.Location = New System.Drawing.Point(29, 11)
        Me.txt027LMS110F010.MaxLength = 10
        Me.txt027LMS110F010.Name = "txt027LMS110F010"
        Me.txt027LMS110F010.Size = New System.Drawing.Size(175, 22)
        Me.txt027LMS110F010.TabIndex = 1
        Me.txt027LMS110F010.Visible = False
        '
        'rdo029LMS110F010
        '
        Me.rdo029LMS110F010.BackColorLinkControls = New String(-1) {}
        Me.rdo029LMS110F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo029LMS110F010.LinkControls = New String() {"cmb030LMS110F010", "lbl031LMS110F010"}
        Me.rdo029LMS110F010.Location = New System.Drawing.Point(274, 13)
        Me.rdo029LMS110F010.Name = "rdo029LMS110F010"
        Me.rdo029LMS110F010.Size = New System.Drawing.Size(176, 19)
        Me.rdo029LMS110F010.TabIndex = 3
        Me.rdo029LMS110F010.UseVisualStyleBackColor = True
        '
        'rdo024LMS110F010
        '
        Me.rdo024LMS110F010.BackColorLinkControls = New String(-1) {}
        Me.rdo024LMS110F010.Checked = True
        Me.rdo024LMS110F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo024LMS110F010.LinkControls = New String() {"cmb025LMS110F010"}
        Me.rdo024LMS110F010.Location = New System.Drawing.Point(10, 13)
        Me.rdo024LMS110F010.Name = "rdo024LMS110F010"
        Me.rdo024LMS110F010.Size = New System.Drawing.Size(27, 19)
        Me.rdo024LMS110F010.TabIndex = 0
        Me.rdo024LMS110F010.TabStop = True
        Me.rdo024LMS110F010.UseVisualStyleBackColor = True
        '
        'grp094LMS110F010
        '
        Me.grp094LMS110F010.Controls.Add(Me.txt095LMS110F010)
        Me.grp094LMS110F010.Location = New System.Drawing.Point(760, 117)
        Me.grp094LMS110F010.Name = "grp094LMS110F010"
        Me.grp094LMS110F010.Size = New System.Drawing.Size(262, 38)
        Me.grp094LMS110F010.TabIndex = 35
        Me.grp094LMS110F010.TabStop = False
        '
        'txt095LMS110F010
        '
        Me.txt095LMS110F010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt095LMS110F010.Location = New System.Drawing.Point(17, 11)
        Me.txt095LMS110F010.MaxLength = 10
        Me.txt095LMS110F010.Name = "txt095LMS110F010"
        Me.txt095LMS110F010.Size = New System.Drawing.Size(175, 22)
        Me.txt095LMS110F010.TabIndex = 0
        '
        'lbl093LMS110F010
        '
        Me.lbl093LMS110F010.AutoSize = True
        Me.lbl093LMS110F010.Location = New System.Drawing.Point(669, 132)
        Me.lbl093LMS110F010.Name = "lbl093LMS110F010"
        Me.lbl093LMS110F010.Size = New System.Drawing.Size(87, 15)
        Me.lbl093LMS110F010.TabIndex = 34
        Me.lbl093LMS110F010.Text = "テキスト１"
        '
        'lbl092LMS110F010
        '
        Me.lbl092LMS110F010.AutoSize = True
        Me.lbl092LMS110F010.Location = New System.Drawing.Point(649, 132)
        Me.lbl092LMS110F010.Name = "lbl092LMS110F010"
        Me.lbl092LMS110F010.Size = New System.Drawing.Size(15, 15)
        Me.lbl092LMS110F010.TabIndex = 33
        Me.lbl092LMS110F010.Text = "5"
        '
        'txt118LMS110F010
        '
        Me.txt118LMS110F010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt118LMS110F010.Location = New System.Drawing.Point(132, 393)
        Me.txt118LMS110F010.MaxLength = 100
        Me.txt118LMS110F010.Name = "txt118LMS110F010"
        Me.txt118LMS110F010.Size = New System.Drawing.Size(886, 22)
        Me.txt118LMS110F010.TabIndex = 53
        '
        'lbl044LMS110F010
        '
        Me.lbl044LMS110F010.AutoSize = True
        Me.lbl044LMS110F010.Location = New System.Drawing.Point(38, 197)
        Me.lbl044LMS110F010.Name = "lbl044LMS110F010"
        Me.lbl044LMS110F010.Size = New System.Drawing.Size(55, 15)
        Me.lbl044LMS110F010.TabIndex = 16
        Me.lbl044LMS110F010.Text = "物番号"
        '
        'lbl043LMS110F010
        '
        Me.lbl043LMS110F010.AutoSize = True
        Me.lbl043LMS110F010.Location = New System.Drawing.Point(17, 197)
        Me.lbl043LMS110F010.Name = "lbl043LMS110F010"
        Me.lbl043LMS110F010.Size = New System.Drawing.Size(23, 15)
        Me.lbl043LMS110F010.TabIndex = 15
        Me.lbl043LMS110F010.Text = "物"
        '
        'lbl085LMS110F010
        '
        Me.lbl085LMS110F010.AutoSize = True
        Me.lbl085LMS110F010.Location = New System.Drawing.Point(17, 362)
        Me.lbl085LMS110F010.Name = "lbl085LMS110F010"
        Me.lbl085LMS110F010.Size = New System.Drawing.Size(23, 15)
        Me.lbl085LMS110F010.TabIndex = 30
        Me.lbl085LMS110F010.Text = "医"
        '
        'lbl117LMS110F010
        '
        Me.lbl117LMS110F010.AutoSize = True
        Me.lbl117LMS110F010.Location = New System.Drawing.Point(38, 395)
        Me.lbl117LMS110F010.Name = "lbl117LMS110F010"
        Me.lbl117LMS110F010.Size = New System.Drawing.Size(87, 15)
        Me.lbl117LMS110F010.TabIndex = 52
        Me.lbl117LMS110F010.Text = "テキスト３"
        '
        'lbl116LMS110F010
        '
        Me.lbl116LMS110F010.AutoSize = True
        Me.lbl116LMS110F010.Location = New System.Drawing.Point(17, 395)
        Me.lbl116LMS110F010.Name = "lbl116LMS110F010"
        Me.lbl116LMS110F010.Size = New System.Drawing.Size(23, 15)
        Me.lbl116LMS110F010.TabIndex = 51
        Me.lbl116LMS110F010.Text = "11"
        '
        'lbl119LMS110F010
        '
        Me.lbl119LMS110F010.AutoSize = True
        Me.lbl119LMS110F010.Location = New System.Drawing.Point(38, 429)
        Me.lbl119LMS110F010.Name = "lbl119LMS110F010"
        Me.lbl119LMS110F010.Size = New System.Drawing.Size(87, 15)
        Me.lbl119LMS110F010.TabIndex = 54
        Me.lbl119LMS110F010.Text = "初回受領日"
        '
        'lbl127LMS110F010
        '
        Me.lbl127LMS110F010.AutoSize = True
        Me.lbl127LMS110F010.Location = New System.Drawing.Point(38, 462)
        Me.lbl127LMS110F010.Name = "lbl127LMS110F010"
        Me.lbl127LMS110F010.Size = New System.Drawing.Size(55, 15)
        Me.lbl127LMS110F010.TabIndex = 56
        Me.lbl127LMS110F010.Text = "受領者"
        '
        'lbl132LMS110F010
        '
        Me.lbl132LMS110F010.AutoSize = True
        Me.lbl132LMS110F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl132LMS110F010.Location = New System.Drawing.Point(669, 429)
        Me.lbl132LMS110F010.Name = "lbl132LMS110F010"
        Me.lbl132LMS110F010.Size = New System.Drawing.Size(71, 15)
        Me.lbl132LMS110F010.TabIndex = 58
        Me.lbl132LMS110F010.Text = "管理状況"
        '
        'lbl136LMS110F010
        '
        Me.lbl136LMS110F010.AutoSize = True
        Me.lbl136LMS110F010.Location = New System.Drawing.Point(669, 462)
        Me.lbl136LMS110F010.Name = "lbl136LMS110F010"
        Me.lbl136LMS110F010.Size = New System.Drawing.Size(71, 15)
        Me.lbl136LMS110F010.TabIndex = 60
        Me.lbl136LMS110F010.Text = "保管場所"
        '
        'lbl033LMS110F010
        '
        Me.lbl033LMS110F010.AutoSize = True
        Me.lbl033LMS110F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl033LMS110F010.Location = New System.Drawing.Point(38, 165)
        Me.lbl033LMS110F010.Name = "lbl033LMS110F010"
        Me.lbl033LMS110F010.Size = New System.Drawing.Size(55, 15)
        Me.lbl033LMS110F010.TabIndex = 13
        Me.lbl033LMS110F010.Text = "区分２"
        '
        'lbl032LMS110F010
        '
        Me.lbl032LMS110F010.AutoSize = True
        Me.lbl032LMS110F010.Location = New System.Drawing.Point(17, 165)
        Me.lbl032LMS110F010.Name = "lbl032LMS110F010"
        Me.lbl032LMS110F010.Size = New System.Drawing.Size(23, 15)
        Me.lbl032LMS110F010.TabIndex = 12
        Me.lbl032LMS110F010.Text = "区"
        '
        'grp034LMS110F010
        '
        Me.grp034LMS110F010.Controls.Add(Me.cmb041LMS110F010)
        Me.grp034LMS110F010.Controls.Add(Me.lbl042LMS110F010)
        Me.grp034LMS110F010.Controls.Add(Me.cmb036LMS110F010)
        Me.grp034LMS110F010.Controls.Add(Me.lbl037LMS110F010)
        Me.grp034LMS110F010.Controls.Add(Me.rdo142LMS110F010)
        Me.grp034LMS110F010.Controls.Add(Me.dte039LMS110F010)
        Me.grp034LMS110F010.Controls.Add(Me.txt038LMS110F010)
        Me.grp034LMS110F010.Controls.Add(Me.rdo040LMS110F010)
        Me.grp034LMS110F010.Controls.Add(Me.rdo035LMS110F010)
        Me.grp034LMS110F010.Location = New System.Drawing.Point(133, 150)
        Me.grp034LMS110F010.Name = "grp034LMS110F010"
        Me.grp034LMS110F010.Size = New System.Drawing.Size(507, 38)
        Me.grp034LMS110F010.TabIndex = 14
        Me.grp034LMS110F010.TabStop = False
        '
        'cmb041LMS110F010
        '
        Me.cmb041LMS110F010.ColWidths = New String() {"2", "20"}
        Me.cmb041LMS110F010.DisplayMemberEx = ""
        Me.cmb041LMS110F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb041LMS110F010.DropDownWidth = 164
        Me.cmb041LMS110F010.Enabled = False
        Me.cmb041LMS110F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb041LMS110F010.LinkControl = "lbl042LMS110F010"
        Me.cmb041LMS110F010.Location = New System.Drawing.Point(295, 11)
        Me.cmb041LMS110F010.MaxLength = 1
        Me.cmb041LMS110F010.Name = "cmb041LMS110F010"
        Me.cmb041LMS110F010.Size = New System.Drawing.Size(66, 23)
        Me.cmb041LMS110F010.TabIndex = 4
        '
        'lbl042LMS110F010
        '
        Me.lbl042LMS110F010.AutoEllipsis = True
        Me.lbl042LMS110F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl042LMS110F010.Location = New System.Drawing.Point(364, 12)
        Me.lbl042LMS110F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl042LMS110F010.Name = "lbl042LMS110F010"
        Me.lbl042LMS110F010.Size = New System.Drawing.Size(135, 20)
        Me.lbl042LMS110F010.TabIndex = 5
        Me.lbl042LMS110F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb036LMS110F010
        '
        Me.cmb036LMS110F010.ColWidths = New String() {"2", "20"}
        Me.cmb036LMS110F010.DisplayMember = "DIV1_CD"
        Me.cmb036LMS110F010.DisplayMemberEx = "DIV1_NM"
        Me.cmb036LMS110F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb036LMS110F010.DropDownWidth = 164
        Me.cmb036LMS110F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb036LMS110F010.LinkControl = "lbl037LMS110F010"
        Me.cmb036LMS110F010.Location = New System.Drawing.Point(29, 11)
        Me.cmb036LMS110F010.MaxLength = 4
        Me.cmb036LMS110F010.Name = "cmb036LMS110F010"
        Me.cmb036LMS110F010.Size = New System.Drawing.Size(66, 23)
        Me.cmb036LMS110F010.TabIndex = 1
        Me.cmb036LMS110F010.ValueMember = "DIV1_CD"
        '
        'lbl037LMS110F010
        '
        Me.lbl037LMS110F010.AutoEllipsis = True
        Me.lbl037LMS110F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl037LMS110F010.Location = New System.Drawing.Point(98, 12)
        Me.lbl037LMS110F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl037LMS110F010.Name = "lbl037LMS110F010"
        Me.lbl037LMS110F010.Size = New System.Drawing.Size(168, 20)
        Me.lbl037LMS110F010.TabIndex = 2
        Me.lbl037LMS110F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdo142LMS110F010
        '
        Me.rdo142LMS110F010.BackColorLinkControls = New String(-1) {}
        Me.rdo142LMS110F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo142LMS110F010.LinkControls = New String(-1) {}
        Me.rdo142LMS110F010.Location = New System.Drawing.Point(150, 14)
        Me.rdo142LMS110F010.Name = "rdo142LMS110F010"
        Me.rdo142LMS110F010.Size = New System.Drawing.Size(62, 19)
        Me.rdo142LMS110F010.TabIndex = 7
        Me.rdo142LMS110F010.Text = "本日"
        Me.rdo142LMS110F010.UseVisualStyleBackColor = True
        Me.rdo142LMS110F010.Visible = False
        '
        'dte039LMS110F010
        '
        Me.dte039LMS110F010.DateValue = New Date(CType(0, Long))
        Me.dte039LMS110F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte039LMS110F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte039LMS110F010.Location = New System.Drawing.Point(29, 10)
        Me.dte039LMS110F010.Margin = New System.Windows.Forms.Padding(0)
        Me.dte039LMS110F010.Name = "dte039LMS110F010"
        Me.dte039LMS110F010.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte039LMS110F010.Size = New System.Drawing.Size(111, 24)
        Me.dte039LMS110F010.TabIndex = 1
        Me.dte039LMS110F010.ToDateLinkControl = "dte099LSR010C010"
        Me.dte039LMS110F010.Visible = False
        '
        'txt038LMS110F010
        '
        Me.txt038LMS110F010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt038LMS110F010.Location = New System.Drawing.Point(29, 11)
        Me.txt038LMS110F010.MaxLength = 10
        Me.txt038LMS110F010.Name = "txt038LMS110F010"
        Me.txt038LMS110F010.Size = New System.Drawing.Size(175, 22)
        Me.txt038LMS110F010.TabIndex = 1
        Me.txt038LMS110F010.Visible = False
        '
        'rdo040LMS110F010
        '
        Me.rdo040LMS110F010.BackColorLinkControls = New String(-1) {}
        Me.rdo040LMS110F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo040LMS110F010.LinkControls = New String() {"cmb041LMS110F010", "lbl042LMS110F010"}
        Me.rdo040LMS110F010.Location = New System.Drawing.Point(274, 13)
        Me.rdo040LMS110F010.Name = "rdo040LMS110F010"
        Me.rdo040LMS110F010.Size = New System.Drawing.Size(176, 19)
        Me.rdo040LMS110F010.TabIndex = 3
        Me.rdo040LMS110F010.UseVisualStyleBackColor = True
        '
        'rdo035LMS110F010
        '
        Me.rdo035LMS110F010.BackColorLinkControls = New String(-1) {}
        Me.rdo035LMS110F010.Checked = True
        Me.rdo035LMS110F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo035LMS110F010.LinkControls = New String() {"cmb036LMS110F010"}
        Me.rdo035LMS110F010.Location = New System.Drawing.Point(10, 13)
        Me.rdo035LMS110F010.Name = "rdo035LMS110F010"
        Me.rdo035LMS110F010.Size = New System.Drawing.Size(27, 19)
        Me.rdo035LMS110F010.TabIndex = 0
        Me.rdo035LMS110F010.TabStop = True
        Me.rdo035LMS110F010.UseVisualStyleBackColor = True
        '
        'lbl097LMS110F010
        '
        Me.lbl097LMS110F010.AutoSize = True
        Me.lbl097LMS110F010.Location = New System.Drawing.Point(669, 166)
        Me.lbl097LMS110F010.Name = "lbl097LMS110F010"
        Me.lbl097LMS110F010.Size = New System.Drawing.Size(87, 15)
        Me.lbl097LMS110F010.TabIndex = 37
        Me.lbl097LMS110F010.Text = "テキスト２"
        '
        'lbl096LMS110F010
        '
        Me.lbl096LMS110F010.AutoSize = True
        Me.lbl096LMS110F010.Location = New System.Drawing.Point(649, 166)
        Me.lbl096LMS110F010.Name = "lbl096LMS110F010"
        Me.lbl096LMS110F010.Size = New System.Drawing.Size(15, 15)
        Me.lbl096LMS110F010.TabIndex = 36
        Me.lbl096LMS110F010.Text = "6"
        '
        'grp098LMS110F010
        '
        Me.grp098LMS110F010.Controls.Add(Me.txt099LMS110F010)
        Me.grp098LMS110F010.Location = New System.Drawing.Point(760, 151)
        Me.grp098LMS110F010.Name = "grp098LMS110F010"
        Me.grp098LMS110F010.Size = New System.Drawing.Size(262, 38)
        Me.grp098LMS110F010.TabIndex = 38
        Me.grp098LMS110F010.TabStop = False
        '
        'txt099LMS110F010
        '
        Me.txt099LMS110F010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt099LMS110F010.Location = New System.Drawing.Point(17, 11)
        Me.txt099LMS110F010.MaxLength = 10
        Me.txt099LMS110F010.Name = "txt099LMS110F010"
        Me.txt099LMS110F010.Size = New System.Drawing.Size(175, 22)
        Me.txt099LMS110F010.TabIndex = 0
        '
        'lbl101LMS110F010
        '
        Me.lbl101LMS110F010.AutoSize = True
        Me.lbl101LMS110F010.Location = New System.Drawing.Point(669, 198)
        Me.lbl101LMS110F010.Name = "lbl101LMS110F010"
        Me.lbl101LMS110F010.Size = New System.Drawing.Size(87, 15)
        Me.lbl101LMS110F010.TabIndex = 40
        Me.lbl101LMS110F010.Text = "チェック１"
        '
        'lbl100LMS110F010
        '
        Me.lbl100LMS110F010.AutoSize = True
        Me.lbl100LMS110F010.Location = New System.Drawing.Point(649, 198)
        Me.lbl100LMS110F010.Name = "lbl100LMS110F010"
        Me.lbl100LMS110F010.Size = New System.Drawing.Size(15, 15)
        Me.lbl100LMS110F010.TabIndex = 39
        Me.lbl100LMS110F010.Text = "7"
        '
        'grp102LMS110F010
        '
        Me.grp102LMS110F010.Controls.Add(Me.cmb103LMS110F010)
        Me.grp102LMS110F010.Location = New System.Drawing.Point(760, 184)
        Me.grp102LMS110F010.Name = "grp102LMS110F010"
        Me.grp102LMS110F010.Size = New System.Drawing.Size(262, 38)
        Me.grp102LMS110F010.TabIndex = 41
        Me.grp102LMS110F010.TabStop = False
        '
        'cmb103LMS110F010
        '
        Me.cmb103LMS110F010.ColWidths = New String() {"0", "6"}
        Me.cmb103LMS110F010.DisplayMemberEx = Nothing
        Me.cmb103LMS110F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb103LMS110F010.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb103LMS110F010.DropDownWidth = 69
        Me.cmb103LMS110F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb103LMS110F010.Location = New System.Drawing.Point(17, 11)
        Me.cmb103LMS110F010.MaxLength = 3
        Me.cmb103LMS110F010.Name = "cmb103LMS110F010"
        Me.cmb103LMS110F010.Size = New System.Drawing.Size(81, 23)
        Me.cmb103LMS110F010.TabIndex = 0
        '
        'grp106LMS110F010
        '
        Me.grp106LMS110F010.Controls.Add(Me.cmb107LMS110F010)
        Me.grp106LMS110F010.Location = New System.Drawing.Point(760, 217)
        Me.grp106LMS110F010.Name = "grp106LMS110F010"
        Me.grp106LMS110F010.Size = New System.Drawing.Size(262, 38)
        Me.grp106LMS110F010.TabIndex = 44
        Me.grp106LMS110F010.TabStop = False
        '
        'cmb107LMS110F010
        '
        Me.cmb107LMS110F010.ColWidths = New String() {"0", "6"}
        Me.cmb107LMS110F010.DisplayMemberEx = Nothing
        Me.cmb107LMS110F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb107LMS110F010.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb107LMS110F010.DropDownWidth = 69
        Me.cmb107LMS110F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb107LMS110F010.Location = New System.Drawing.Point(17, 11)
        Me.cmb107LMS110F010.MaxLength = 3
        Me.cmb107LMS110F010.Name = "cmb107LMS110F010"
        Me.cmb107LMS110F010.Size = New System.Drawing.Size(81, 23)
        Me.cmb107LMS110F010.TabIndex = 0
        '
        'lbl105LMS110F010
        '
        Me.lbl105LMS110F010.AutoSize = True
        Me.lbl105LMS110F010.Location = New System.Drawing.Point(669, 231)
        Me.lbl105LMS110F010.Name = "lbl105LMS110F010"
        Me.lbl105LMS110F010.Size = New System.Drawing.Size(87, 15)
        Me.lbl105LMS110F010.TabIndex = 43
        Me.lbl105LMS110F010.Text = "チェック２"
        '
        'lbl104LMS110F010
        '
        Me.lbl104LMS110F010.AutoSize = True
        Me.lbl104LMS110F010.Location = New System.Drawing.Point(649, 231)
        Me.lbl104LMS110F010.Name = "lbl104LMS110F010"
        Me.lbl104LMS110F010.Size = New System.Drawing.Size(15, 15)
        Me.lbl104LMS110F010.TabIndex = 42
        Me.lbl104LMS110F010.Text = "8"
        '
        'grp110LMS110F010
        '
        Me.grp110LMS110F010.Controls.Add(Me.cmb111LMS110F010)
        Me.grp110LMS110F010.Location = New System.Drawing.Point(760, 250)
        Me.grp110LMS110F010.Name = "grp110LMS110F010"
        Me.grp110LMS110F010.Size = New System.Drawing.Size(262, 38)
        Me.grp110LMS110F010.TabIndex = 47
        Me.grp110LMS110F010.TabStop = False
        '
        'cmb111LMS110F010
        '
        Me.cmb111LMS110F010.ColWidths = New String() {"0", "6"}
        Me.cmb111LMS110F010.DisplayMemberEx = Nothing
        Me.cmb111LMS110F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb111LMS110F010.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb111LMS110F010.DropDownWidth = 69
        Me.cmb111LMS110F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb111LMS110F010.Location = New System.Drawing.Point(17, 11)
        Me.cmb111LMS110F010.MaxLength = 3
        Me.cmb111LMS110F010.Name = "cmb111LMS110F010"
        Me.cmb111LMS110F010.Size = New System.Drawing.Size(81, 23)
        Me.cmb111LMS110F010.TabIndex = 0
        '
        'lbl109LMS110F010
        '
        Me.lbl109LMS110F010.AutoSize = True
        Me.lbl109LMS110F010.Location = New System.Drawing.Point(669, 264)
        Me.lbl109LMS110F010.Name = "lbl109LMS110F010"
        Me.lbl109LMS110F010.Size = New System.Drawing.Size(87, 15)
        Me.lbl109LMS110F010.TabIndex = 46
        Me.lbl109LMS110F010.Text = "チェック３"
        '
        'lbl108LMS110F010
        '
        Me.lbl108LMS110F010.AutoSize = True
        Me.lbl108LMS110F010.Location = New System.Drawing.Point(649, 264)
        Me.lbl108LMS110F010.Name = "lbl108LMS110F010"
        Me.lbl108LMS110F010.Size = New System.Drawing.Size(15, 15)
        Me.lbl108LMS110F010.TabIndex = 45
        Me.lbl108LMS110F010.Text = "9"
        '
        'grp114LMS110F010
        '
        Me.grp114LMS110F010.Controls.Add(Me.cmb115LMS110F010)
        Me.grp114LMS110F010.Location = New System.Drawing.Point(760, 283)
        Me.grp114LMS110F010.Name = "grp114LMS110F010"
        Me.grp114LMS110F010.Size = New System.Drawing.Size(262, 38)
        Me.grp114LMS110F010.TabIndex = 50
        Me.grp114LMS110F010.TabStop = False
        '
        'cmb115LMS110F010
        '
        Me.cmb115LMS110F010.ColWidths = New String() {"0", "6"}
        Me.cmb115LMS110F010.DisplayMemberEx = Nothing
        Me.cmb115LMS110F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb115LMS110F010.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb115LMS110F010.DropDownWidth = 69
        Me.cmb115LMS110F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb115LMS110F010.Location = New System.Drawing.Point(17, 11)
        Me.cmb115LMS110F010.MaxLength = 3
        Me.cmb115LMS110F010.Name = "cmb115LMS110F010"
        Me.cmb115LMS110F010.Size = New System.Drawing.Size(81, 23)
        Me.cmb115LMS110F010.TabIndex = 0
        '
        'lbl113LMS110F010
        '
        Me.lbl113LMS110F010.AutoSize = True
        Me.lbl113LMS110F010.Location = New System.Drawing.Point(669, 297)
        Me.lbl113LMS110F010.Name = "lbl113LMS110F010"
        Me.lbl113LMS110F010.Size = New System.Drawing.Size(87, 15)
        Me.lbl113LMS110F010.TabIndex = 49
        Me.lbl113LMS110F010.Text = "チェック４"
        '
        'lbl112LMS110F010
        '
        Me.lbl112LMS110F010.AutoSize = True
        Me.lbl112LMS110F010.Location = New System.Drawing.Point(649, 297)
        Me.lbl112LMS110F010.Name = "lbl112LMS110F010"
        Me.lbl112LMS110F010.Size = New System.Drawing.Size(23, 15)
        Me.lbl112LMS110F010.TabIndex = 48
        Me.lbl112LMS110F010.Text = "10"
        '
        'lbl077LMS110F010
        '
        Me.lbl077LMS110F010.AutoSize = True
        Me.lbl077LMS110F010.Location = New System.Drawing.Point(38, 330)
        Me.lbl077LMS110F010.Name = "lbl077LMS110F010"
        Me.lbl077LMS110F010.Size = New System.Drawing.Size(71, 15)
        Me.lbl077LMS110F010.TabIndex = 28
        Me.lbl077LMS110F010.Text = "コンボ２"
        '
        'lbl076LMS110F010
        '
        Me.lbl076LMS110F010.AutoSize = True
        Me.lbl076LMS110F010.Location = New System.Drawing.Point(17, 330)
        Me.lbl076LMS110F010.Name = "lbl076LMS110F010"
        Me.lbl076LMS110F010.Size = New System.Drawing.Size(15, 15)
        Me.lbl076LMS110F010.TabIndex = 27
        Me.lbl076LMS110F010.Text = "4"
        '
        'lbl068LMS110F010
        '
        Me.lbl068LMS110F010.AutoSize = True
        Me.lbl068LMS110F010.Location = New System.Drawing.Point(38, 297)
        Me.lbl068LMS110F010.Name = "lbl068LMS110F010"
        Me.lbl068LMS110F010.Size = New System.Drawing.Size(71, 15)
        Me.lbl068LMS110F010.TabIndex = 25
        Me.lbl068LMS110F010.Text = "コンボ１"
        '
        'lbl067LMS110F010
        '
        Me.lbl067LMS110F010.AutoSize = True
        Me.lbl067LMS110F010.Location = New System.Drawing.Point(17, 297)
        Me.lbl067LMS110F010.Name = "lbl067LMS110F010"
        Me.lbl067LMS110F010.Size = New System.Drawing.Size(15, 15)
        Me.lbl067LMS110F010.TabIndex = 24
        Me.lbl067LMS110F010.Text = "3"
        '
        'lbl059LMS110F010
        '
        Me.lbl059LMS110F010.AutoSize = True
        Me.lbl059LMS110F010.Location = New System.Drawing.Point(38, 263)
        Me.lbl059LMS110F010.Name = "lbl059LMS110F010"
        Me.lbl059LMS110F010.Size = New System.Drawing.Size(55, 15)
        Me.lbl059LMS110F010.TabIndex = 22
        Me.lbl059LMS110F010.Text = "日付２"
        '
        'lbl058LMS110F010
        '
        Me.lbl058LMS110F010.AutoSize = True
        Me.lbl058LMS110F010.Location = New System.Drawing.Point(17, 264)
        Me.lbl058LMS110F010.Name = "lbl058LMS110F010"
        Me.lbl058LMS110F010.Size = New System.Drawing.Size(15, 15)
        Me.lbl058LMS110F010.TabIndex = 21
        Me.lbl058LMS110F010.Text = "2"
        '
        'lbl050LMS110F010
        '
        Me.lbl050LMS110F010.AutoSize = True
        Me.lbl050LMS110F010.Location = New System.Drawing.Point(38, 230)
        Me.lbl050LMS110F010.Name = "lbl050LMS110F010"
        Me.lbl050LMS110F010.Size = New System.Drawing.Size(55, 15)
        Me.lbl050LMS110F010.TabIndex = 19
        Me.lbl050LMS110F010.Text = "日付１"
        '
        'lbl049LMS110F010
        '
        Me.lbl049LMS110F010.AutoSize = True
        Me.lbl049LMS110F010.Location = New System.Drawing.Point(17, 230)
        Me.lbl049LMS110F010.Name = "lbl049LMS110F010"
        Me.lbl049LMS110F010.Size = New System.Drawing.Size(15, 15)
        Me.lbl049LMS110F010.TabIndex = 18
        Me.lbl049LMS110F010.Text = "1"
        '
        'grp051LMS110F010
        '
        Me.grp051LMS110F010.Controls.Add(Me.dte053LMS110F010)
        Me.grp051LMS110F010.Controls.Add(Me.cmb056LMS110F010)
        Me.grp051LMS110F010.Controls.Add(Me.lbl057LMS110F010)
        Me.grp051LMS110F010.Controls.Add(Me.rdo054LMS110F010)
        Me.grp051LMS110F010.Controls.Add(Me.rdo055LMS110F010)
        Me.grp051LMS110F010.Controls.Add(Me.rdo052LMS110F010)
        Me.grp051LMS110F010.Location = New System.Drawing.Point(133, 216)
        Me.grp051LMS110F010.Name = "grp051LMS110F010"
        Me.grp051LMS110F010.Size = New System.Drawing.Size(507, 38)
        Me.grp051LMS110F010.TabIndex = 20
        Me.grp051LMS110F010.TabStop = False
        '
        'dte053LMS110F010
        '
        Me.dte053LMS110F010.DateValue = New Date(CType(0, Long))
        Me.dte053LMS110F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte053LMS110F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte053LMS110F010.Location = New System.Drawing.Point(29, 10)
        Me.dte053LMS110F010.Margin = New System.Windows.Forms.Padding(0)
        Me.dte053LMS110F010.Name = "dte053LMS110F010"
        Me.dte053LMS110F010.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte053LMS110F010.Size = New System.Drawing.Size(111, 24)
        Me.dte053LMS110F010.TabIndex = 1
        Me.dte053LMS110F010.ToDateLinkControl = "dte099LSR010C010"
        '
        'cmb056LMS110F010
        '
        Me.cmb056LMS110F010.ColWidths = New String() {"2", "20"}
        Me.cmb056LMS110F010.DisplayMemberEx = ""
        Me.cmb056LMS110F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb056LMS110F010.DropDownWidth = 164
        Me.cmb056LMS110F010.Enabled = False
        Me.cmb056LMS110F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb056LMS110F010.LinkControl = "lbl057LMS110F010"
        Me.cmb056LMS110F010.Location = New System.Drawing.Point(295, 11)
        Me.cmb056LMS110F010.MaxLength = 1
        Me.cmb056LMS110F010.Name = "cmb056LMS110F010"
        Me.cmb056LMS110F010.Size = New System.Drawing.Size(66, 23)
        Me.cmb056LMS110F010.TabIndex = 4
        '
        'lbl057LMS110F010
        '
        Me.lbl057LMS110F010.AutoEllipsis = True
        Me.lbl057LMS110F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl057LMS110F010.Location = New System.Drawing.Point(364, 12)
        Me.lbl057LMS110F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl057LMS110F010.Name = "lbl057LMS110F010"
        Me.lbl057LMS110F010.Size = New System.Drawing.Size(135, 20)
        Me.lbl057LMS110F010.TabIndex = 5
        Me.lbl057LMS110F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdo054LMS110F010
        '
        Me.rdo054LMS110F010.BackColorLinkControls = New String(-1) {}
        Me.rdo054LMS110F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo054LMS110F010.LinkControls = New String(-1) {}
        Me.rdo054LMS110F010.Location = New System.Drawing.Point(150, 13)
        Me.rdo054LMS110F010.Name = "rdo054LMS110F010"
        Me.rdo054LMS110F010.Size = New System.Drawing.Size(62, 19)
        Me.rdo054LMS110F010.TabIndex = 2
        Me.rdo054LMS110F010.Text = "本日"
        Me.rdo054LMS110F010.UseVisualStyleBackColor = True
        '
        'rdo055LMS110F010
        '
        Me.rdo055LMS110F010.BackColorLinkControls = New String(-1) {}
        Me.rdo055LMS110F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo055LMS110F010.LinkControls = New String() {"cmb056LMS110F010", "lbl057LMS110F010"}
        Me.rdo055LMS110F010.Location = New System.Drawing.Point(274, 13)
        Me.rdo055LMS110F010.Name = "rdo055LMS110F010"
        Me.rdo055LMS110F010.Size = New System.Drawing.Size(27, 19)
        Me.rdo055LMS110F010.TabIndex = 3
        Me.rdo055LMS110F010.UseVisualStyleBackColor = True
        '
        'rdo052LMS110F010
        '
        Me.rdo052LMS110F010.BackColorLinkControls = New String(-1) {}
        Me.rdo052LMS110F010.Checked = True
        Me.rdo052LMS110F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo052LMS110F010.LinkControls = New String() {"dte053LMS110F010"}
        Me.rdo052LMS110F010.Location = New System.Drawing.Point(10, 12)
        Me.rdo052LMS110F010.Name = "rdo052LMS110F010"
        Me.rdo052LMS110F010.Size = New System.Drawing.Size(27, 19)
        Me.rdo052LMS110F010.TabIndex = 0
        Me.rdo052LMS110F010.TabStop = True
        Me.rdo052LMS110F010.UseVisualStyleBackColor = True
        '
        'grp045LMS110F010
        '
        Me.grp045LMS110F010.Controls.Add(Me.txt047LMS110F010)
        Me.grp045LMS110F010.Controls.Add(Me.rdo048LMS110F010)
        Me.grp045LMS110F010.Controls.Add(Me.rdo046LMS110F010)
        Me.grp045LMS110F010.Location = New System.Drawing.Point(133, 183)
        Me.grp045LMS110F010.Name = "grp045LMS110F010"
        Me.grp045LMS110F010.Size = New System.Drawing.Size(507, 38)
        Me.grp045LMS110F010.TabIndex = 17
        Me.grp045LMS110F010.TabStop = False
        '
        'txt047LMS110F010
        '
        Me.txt047LMS110F010.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt047LMS110F010.Location = New System.Drawing.Point(30, 11)
        Me.txt047LMS110F010.MaxLength = 10
        Me.txt047LMS110F010.Name = "txt047LMS110F010"
        Me.txt047LMS110F010.Size = New System.Drawing.Size(175, 22)
        Me.txt047LMS110F010.TabIndex = 1
        '
        'rdo048LMS110F010
        '
        Me.rdo048LMS110F010.BackColorLinkControls = New String(-1) {}
        Me.rdo048LMS110F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo048LMS110F010.LinkControls = New String(-1) {}
        Me.rdo048LMS110F010.Location = New System.Drawing.Point(274, 12)
        Me.rdo048LMS110F010.Name = "rdo048LMS110F010"
        Me.rdo048LMS110F010.Size = New System.Drawing.Size(110, 19)
        Me.rdo048LMS110F010.TabIndex = 2
        Me.rdo048LMS110F010.Text = CST_DISPNM_BYOREKI
        Me.rdo048LMS110F010.UseVisualStyleBackColor = True
        '
        'rdo046LMS110F010
        '
        Me.rdo046LMS110F010.BackColorLinkControls = New String(-1) {}
        Me.rdo046LMS110F010.Checked = True
        Me.rdo046LMS110F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo046LMS110F010.LinkControls = New String() {"txt047LMS110F010"}
        Me.rdo046LMS110F010.Location = New System.Drawing.Point(10, 13)
        Me.rdo046LMS110F010.Name = "rdo046LMS110F010"
        Me.rdo046LMS110F010.Size = New System.Drawing.Size(27, 19)
        Me.rdo046LMS110F010.TabIndex = 0
        Me.rdo046LMS110F010.TabStop = True
        Me.rdo046LMS110F010.UseVisualStyleBackColor = True
        '
        'grp060LMS110F010
        '
        Me.grp060LMS110F010.Controls.Add(Me.dte062LMS110F010)
        Me.grp060LMS110F010.Controls.Add(Me.cmb065LMS110F010)
        Me.grp060LMS110F010.Controls.Add(Me.lbl066LMS110F010)
        Me.grp060LMS110F010.Controls.Add(Me.rdo063LMS110F010)
        Me.grp060LMS110F010.Controls.Add(Me.rdo064LMS110F010)
        Me.grp060LMS110F010.Controls.Add(Me.rdo061LMS110F010)
        Me.grp060LMS110F010.Location = New System.Drawing.Point(133, 249)
        Me.grp060LMS110F010.Name = "grp060LMS110F010"
        Me.grp060LMS110F010.Size = New System.Drawing.Size(507, 38)
        Me.grp060LMS110F010.TabIndex = 23
        Me.grp060LMS110F010.TabStop = False
        '
        'dte062LMS110F010
        '
        Me.dte062LMS110F010.DateValue = New Date(CType(0, Long))
        Me.dte062LMS110F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte062LMS110F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte062LMS110F010.Location = New System.Drawing.Point(29, 11)
        Me.dte062LMS110F010.Margin = New System.Windows.Forms.Padding(0)
        Me.dte062LMS110F010.Name = "dte062LMS110F010"
        Me.dte062LMS110F010.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte062LMS110F010.Size = New System.Drawing.Size(111, 24)
        Me.dte062LMS110F010.TabIndex = 1
        Me.dte062LMS110F010.ToDateLinkControl = "dte099LSR010C010"
        '
        'cmb065LMS110F010
        '
        Me.cmb065LMS110F010.ColWidths = New String() {"2", "20"}
        Me.cmb065LMS110F010.DisplayMemberEx = ""
        Me.cmb065LMS110F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb065LMS110F010.DropDownWidth = 164
        Me.cmb065LMS110F010.Enabled = False
        Me.cmb065LMS110F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb065LMS110F010.LinkControl = "lbl066LMS110F010"
        Me.cmb065LMS110F010.Location = New System.Drawing.Point(295, 11)
        Me.cmb065LMS110F010.MaxLength = 1
        Me.cmb065LMS110F010.Name = "cmb065LMS110F010"
        Me.cmb065LMS110F010.Size = New System.Drawing.Size(66, 23)
        Me.cmb065LMS110F010.TabIndex = 4
        '
        'lbl066LMS110F010
        '
        Me.lbl066LMS110F010.AutoEllipsis = True
        Me.lbl066LMS110F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl066LMS110F010.Location = New System.Drawing.Point(364, 12)
        Me.lbl066LMS110F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl066LMS110F010.Name = "lbl066LMS110F010"
        Me.lbl066LMS110F010.Size = New System.Drawing.Size(135, 20)
        Me.lbl066LMS110F010.TabIndex = 5
        Me.lbl066LMS110F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdo063LMS110F010
        '
        Me.rdo063LMS110F010.BackColorLinkControls = New String(-1) {}
        Me.rdo063LMS110F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo063LMS110F010.LinkControls = New String(-1) {}
        Me.rdo063LMS110F010.Location = New System.Drawing.Point(150, 14)
        Me.rdo063LMS110F010.Name = "rdo063LMS110F010"
        Me.rdo063LMS110F010.Size = New System.Drawing.Size(62, 19)
        Me.rdo063LMS110F010.TabIndex = 2
        Me.rdo063LMS110F010.Text = "本日"
        Me.rdo063LMS110F010.UseVisualStyleBackColor = True
        '
        'rdo064LMS110F010
        '
        Me.rdo064LMS110F010.BackColorLinkControls = New String(-1) {}
        Me.rdo064LMS110F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo064LMS110F010.LinkControls = New String() {"cmb065LMS110F010", "lbl066LMS110F010"}
        Me.rdo064LMS110F010.Location = New System.Drawing.Point(274, 13)
        Me.rdo064LMS110F010.Name = "rdo064LMS110F010"
        Me.rdo064LMS110F010.Size = New System.Drawing.Size(27, 19)
        Me.rdo064LMS110F010.TabIndex = 3
        Me.rdo064LMS110F010.UseVisualStyleBackColor = True
        '
        'rdo061LMS110F010
        '
        Me.rdo061LMS110F010.BackColorLinkControls = New String(-1) {}
        Me.rdo061LMS110F010.Checked = True
        Me.rdo061LMS110F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo061LMS110F010.LinkControls = New String() {"dte062LMS110F010"}
        Me.rdo061LMS110F010.Location = New System.Drawing.Point(10, 13)
        Me.rdo061LMS110F010.Name = "rdo061LMS110F010"
        Me.rdo061LMS110F010.Size = New System.Drawing.Size(27, 19)
        Me.rdo061LMS110F010.TabIndex = 0
        Me.rdo061LMS110F010.TabStop = True
        Me.rdo061LMS110F010.UseVisualStyleBackColor = True
        '
        'grp069LMS110F010
        '
        Me.grp069LMS110F010.Controls.Add(Me.cmb074LMS110F010)
        Me.grp069LMS110F010.Controls.Add(Me.lbl075LMS110F010)
        Me.grp069LMS110F010.Controls.Add(Me.cmb071LMS110F010)
        Me.grp069LMS110F010.Controls.Add(Me.lbl072LMS110F010)
        Me.grp069LMS110F010.Controls.Add(Me.rdo073LMS110F010)
        Me.grp069LMS110F010.Controls.Add(Me.rdo070LMS110F010)
        Me.grp069LMS110F010.Location = New System.Drawing.Point(133, 282)
        Me.grp069LMS110F010.Name = "grp069LMS110F010"
        Me.grp069LMS110F010.Size = New System.Drawing.Size(507, 38)
        Me.grp069LMS110F010.TabIndex = 26
        Me.grp069LMS110F010.TabStop = False
        '
        'cmb074LMS110F010
        '
        Me.cmb074LMS110F010.ColWidths = New String() {"2", "20"}
        Me.cmb074LMS110F010.DisplayMemberEx = ""
        Me.cmb074LMS110F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb074LMS110F010.DropDownWidth = 164
        Me.cmb074LMS110F010.Enabled = False
        Me.cmb074LMS110F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb074LMS110F010.LinkControl = "lbl075LMS110F010"
        Me.cmb074LMS110F010.Location = New System.Drawing.Point(295, 11)
        Me.cmb074LMS110F010.MaxLength = 1
        Me.cmb074LMS110F010.Name = "cmb074LMS110F010"
        Me.cmb074LMS110F010.Size = New System.Drawing.Size(66, 23)
        Me.cmb074LMS110F010.TabIndex = 4
        '
        'lbl075LMS110F010
        '
        Me.lbl075LMS110F010.AutoEllipsis = True
        Me.lbl075LMS110F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl075LMS110F010.Location = New System.Drawing.Point(364, 12)
        Me.lbl075LMS110F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl075LMS110F010.Name = "lbl075LMS110F010"
        Me.lbl075LMS110F010.Size = New System.Drawing.Size(135, 20)
        Me.lbl075LMS110F010.TabIndex = 5
        Me.lbl075LMS110F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb071LMS110F010
        '
        Me.cmb071LMS110F010.ColWidths = New String() {"2", "20"}
        Me.cmb071LMS110F010.DisplayMember = "DIV1_CD"
        Me.cmb071LMS110F010.DisplayMemberEx = "DIV1_NM"
        Me.cmb071LMS110F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb071LMS110F010.DropDownWidth = 164
        Me.cmb071LMS110F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb071LMS110F010.LinkControl = "lbl072LMS110F010"
        Me.cmb071LMS110F010.Location = New System.Drawing.Point(29, 11)
        Me.cmb071LMS110F010.MaxLength = 2
        Me.cmb071LMS110F010.Name = "cmb071LMS110F010"
        Me.cmb071LMS110F010.Size = New System.Drawing.Size(66, 23)
        Me.cmb071LMS110F010.TabIndex = 1
        Me.cmb071LMS110F010.ValueMember = "DIV1_CD"
        '
        'lbl072LMS110F010
        '
        Me.lbl072LMS110F010.AutoEllipsis = True
        Me.lbl072LMS110F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl072LMS110F010.Location = New System.Drawing.Point(98, 12)
        Me.lbl072LMS110F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl072LMS110F010.Name = "lbl072LMS110F010"
        Me.lbl072LMS110F010.Size = New System.Drawing.Size(168, 20)
        Me.lbl072LMS110F010.TabIndex = 2
        Me.lbl072LMS110F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdo073LMS110F010
        '
        Me.rdo073LMS110F010.BackColorLinkControls = New String(-1) {}
        Me.rdo073LMS110F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo073LMS110F010.LinkControls = New String() {"cmb074LMS110F010", "lbl075LMS110F010"}
        Me.rdo073LMS110F010.Location = New System.Drawing.Point(274, 13)
        Me.rdo073LMS110F010.Name = "rdo073LMS110F010"
        Me.rdo073LMS110F010.Size = New System.Drawing.Size(27, 19)
        Me.rdo073LMS110F010.TabIndex = 3
        Me.rdo073LMS110F010.UseVisualStyleBackColor = True
        '
        'rdo070LMS110F010
        '
        Me.rdo070LMS110F010.BackColorLinkControls = New String(-1) {}
        Me.rdo070LMS110F010.Checked = True
        Me.rdo070LMS110F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo070LMS110F010.LinkControls = New String() {"cmb071LMS110F010", "lbl072LMS110F010"}
        Me.rdo070LMS110F010.Location = New System.Drawing.Point(10, 13)
        Me.rdo070LMS110F010.Name = "rdo070LMS110F010"
        Me.rdo070LMS110F010.Size = New System.Drawing.Size(27, 19)
        Me.rdo070LMS110F010.TabIndex = 0
        Me.rdo070LMS110F010.TabStop = True
        Me.rdo070LMS110F010.UseVisualStyleBackColor = True
        '
        'grp078LMS110F010
        '
        Me.grp078LMS110F010.Controls.Add(Me.cmb083LMS110F010)
        Me.grp078LMS110F010.Controls.Add(Me.lbl084LMS110F010)
        Me.grp078LMS110F010.Controls.Add(Me.cmb080LMS110F010)
        Me.grp078LMS110F010.Controls.Add(Me.lbl081LMS110F010)
        Me.grp078LMS110F010.Controls.Add(Me.rdo082LMS110F010)
        Me.grp078LMS110F010.Controls.Add(Me.rdo079LMS110F010)
        Me.grp078LMS110F010.Location = New System.Drawing.Point(133, 315)
        Me.grp078LMS110F010.Name = "grp078LMS110F010"
        Me.grp078LMS110F010.Size = New System.Drawing.Size(507, 38)
        Me.grp078LMS110F010.TabIndex = 29
        Me.grp078LMS110F010.TabStop = False
        '
        'cmb083LMS110F010
        '
        Me.cmb083LMS110F010.ColWidths = New String() {"2", "20"}
        Me.cmb083LMS110F010.DisplayMemberEx = ""
        Me.cmb083LMS110F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb083LMS110F010.DropDownWidth = 164
        Me.cmb083LMS110F010.Enabled = False
        Me.cmb083LMS110F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb083LMS110F010.LinkControl = "lbl084LMS110F010"
        Me.cmb083LMS110F010.Location = New System.Drawing.Point(295, 11)
        Me.cmb083LMS110F010.MaxLength = 1
        Me.cmb083LMS110F010.Name = "cmb083LMS110F010"
        Me.cmb083LMS110F010.Size = New System.Drawing.Size(66, 23)
        Me.cmb083LMS110F010.TabIndex = 4
        '
        'lbl084LMS110F010
        '
        Me.lbl084LMS110F010.AutoEllipsis = True
        Me.lbl084LMS110F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl084LMS110F010.Location = New System.Drawing.Point(364, 12)
        Me.lbl084LMS110F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl084LMS110F010.Name = "lbl084LMS110F010"
        Me.lbl084LMS110F010.Size = New System.Drawing.Size(135, 20)
        Me.lbl084LMS110F010.TabIndex = 5
        Me.lbl084LMS110F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb080LMS110F010
        '
        Me.cmb080LMS110F010.ColWidths = New String() {"2", "20"}
        Me.cmb080LMS110F010.DisplayMember = "DIV1_CD"
        Me.cmb080LMS110F010.DisplayMemberEx = "DIV1_NM"
        Me.cmb080LMS110F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb080LMS110F010.DropDownWidth = 164
        Me.cmb080LMS110F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb080LMS110F010.LinkControl = "lbl081LMS110F010"
        Me.cmb080LMS110F010.Location = New System.Drawing.Point(29, 11)
        Me.cmb080LMS110F010.MaxLength = 2
        Me.cmb080LMS110F010.Name = "cmb080LMS110F010"
        Me.cmb080LMS110F010.Size = New System.Drawing.Size(66, 23)
        Me.cmb080LMS110F010.TabIndex = 1
        Me.cmb080LMS110F010.ValueMember = "DIV1_CD"
        '
        'lbl081LMS110F010
        '
        Me.lbl081LMS110F010.AutoEllipsis = True
        Me.lbl081LMS110F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl081LMS110F010.Location = New System.Drawing.Point(98, 12)
        Me.lbl081LMS110F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl081LMS110F010.Name = "lbl081LMS110F010"
        Me.lbl081LMS110F010.Size = New System.Drawing.Size(168, 20)
        Me.lbl081LMS110F010.TabIndex = 2
        Me.lbl081LMS110F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdo082LMS110F010
        '
        Me.rdo082LMS110F010.BackColorLinkControls = New String(-1) {}
        Me.rdo082LMS110F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo082LMS110F010.LinkControls = New String() {"cmb083LMS110F010", "lbl084LMS110F010"}
        Me.rdo082LMS110F010.Location = New System.Drawing.Point(274, 13)
        Me.rdo082LMS110F010.Name = "rdo082LMS110F010"
        Me.rdo082LMS110F010.Size = New System.Drawing.Size(27, 19)
        Me.rdo082LMS110F010.TabIndex = 3
        Me.rdo082LMS110F010.UseVisualStyleBackColor = True
        '
        'rdo079LMS110F010
        '
        Me.rdo079LMS110F010.BackColorLinkControls = New String(-1) {}
        Me.rdo079LMS110F010.Checked = True
        Me.rdo079LMS110F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo079LMS110F010.LinkControls = New String() {"cmb080LMS110F010", "lbl081LMS110F010"}
        Me.rdo079LMS110F010.Location = New System.Drawing.Point(10, 13)
        Me.rdo079LMS110F010.Name = "rdo079LMS110F010"
        Me.rdo079LMS110F010.Size = New System.Drawing.Size(27, 19)
        Me.rdo079LMS110F010.TabIndex = 0
        Me.rdo079LMS110F010.TabStop = True
        Me.rdo079LMS110F010.UseVisualStyleBackColor = True
        '
        'grp087LMS110F010
        '
        Me.grp087LMS110F010.Controls.Add(Me.lbl090LMS110F010)
        Me.grp087LMS110F010.Controls.Add(Me.cmb089LMS110F010)
        Me.grp087LMS110F010.Controls.Add(Me.rdo091LMS110F010)
        Me.grp087LMS110F010.Controls.Add(Me.rdo088LMS110F010)
        Me.grp087LMS110F010.Location = New System.Drawing.Point(133, 348)
        Me.grp087LMS110F010.Name = "grp087LMS110F010"
        Me.grp087LMS110F010.Size = New System.Drawing.Size(507, 38)
        Me.grp087LMS110F010.TabIndex = 32
        Me.grp087LMS110F010.TabStop = False
        '
        'lbl090LMS110F010
        '
        Me.lbl090LMS110F010.AutoEllipsis = True
        Me.lbl090LMS110F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl090LMS110F010.Location = New System.Drawing.Point(125, 12)
        Me.lbl090LMS110F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl090LMS110F010.Name = "lbl090LMS110F010"
        Me.lbl090LMS110F010.Size = New System.Drawing.Size(135, 20)
        Me.lbl090LMS110F010.TabIndex = 2
        Me.lbl090LMS110F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb089LMS110F010
        '
        Me.cmb089LMS110F010.ColWidths = New String() {"8", "40"}
        Me.cmb089LMS110F010.DisplayMember = "STAFF_CD"
        Me.cmb089LMS110F010.DisplayMemberEx = "STAFF_NM"
        Me.cmb089LMS110F010.DoctorFlg = True
        Me.cmb089LMS110F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb089LMS110F010.DropDownWidth = 204
        Me.cmb089LMS110F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb089LMS110F010.LinkControl = "lbl090LMS110F010"
        Me.cmb089LMS110F010.Location = New System.Drawing.Point(29, 11)
        Me.cmb089LMS110F010.MaxLength = 8
        Me.cmb089LMS110F010.Name = "cmb089LMS110F010"
        Me.cmb089LMS110F010.Size = New System.Drawing.Size(93, 23)
        Me.cmb089LMS110F010.StaffCombo = True
        Me.cmb089LMS110F010.TabIndex = 1
        Me.cmb089LMS110F010.ValueMember = "STAFF_CD"
        '
        'rdo091LMS110F010
        '
        Me.rdo091LMS110F010.BackColorLinkControls = New String(-1) {}
        Me.rdo091LMS110F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo091LMS110F010.LinkControls = New String(-1) {}
        Me.rdo091LMS110F010.Location = New System.Drawing.Point(274, 12)
        Me.rdo091LMS110F010.Name = "rdo091LMS110F010"
        Me.rdo091LMS110F010.Size = New System.Drawing.Size(169, 19)
        Me.rdo091LMS110F010.TabIndex = 3
        Me.rdo091LMS110F010.Text = "医師(代表医師)"
        Me.rdo091LMS110F010.UseVisualStyleBackColor = True
        '
        'rdo088LMS110F010
        '
        Me.rdo088LMS110F010.BackColorLinkControls = New String(-1) {}
        Me.rdo088LMS110F010.Checked = True
        Me.rdo088LMS110F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo088LMS110F010.LinkControls = New String() {"cmb089LMS110F010", "lbl090LMS110F010"}
        Me.rdo088LMS110F010.Location = New System.Drawing.Point(10, 13)
        Me.rdo088LMS110F010.Name = "rdo088LMS110F010"
        Me.rdo088LMS110F010.Size = New System.Drawing.Size(27, 19)
        Me.rdo088LMS110F010.TabIndex = 0
        Me.rdo088LMS110F010.TabStop = True
        Me.rdo088LMS110F010.UseVisualStyleBackColor = True
        '
        'grp120LMS110F010
        '
        Me.grp120LMS110F010.Controls.Add(Me.cmb125LMS110F010)
        Me.grp120LMS110F010.Controls.Add(Me.lbl126LMS110F010)
        Me.grp120LMS110F010.Controls.Add(Me.cmb122LMS110F010)
        Me.grp120LMS110F010.Controls.Add(Me.lbl123LMS110F010)
        Me.grp120LMS110F010.Controls.Add(Me.rdo124LMS110F010)
        Me.grp120LMS110F010.Controls.Add(Me.rdo121LMS110F010)
        Me.grp120LMS110F010.Location = New System.Drawing.Point(133, 414)
        Me.grp120LMS110F010.Name = "grp120LMS110F010"
        Me.grp120LMS110F010.Size = New System.Drawing.Size(507, 38)
        Me.grp120LMS110F010.TabIndex = 55
        Me.grp120LMS110F010.TabStop = False
        '
        'cmb125LMS110F010
        '
        Me.cmb125LMS110F010.ColWidths = New String() {"2", "20"}
        Me.cmb125LMS110F010.DisplayMemberEx = ""
        Me.cmb125LMS110F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb125LMS110F010.DropDownWidth = 164
        Me.cmb125LMS110F010.Enabled = False
        Me.cmb125LMS110F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb125LMS110F010.LinkControl = "lbl126LMS110F010"
        Me.cmb125LMS110F010.Location = New System.Drawing.Point(295, 11)
        Me.cmb125LMS110F010.MaxLength = 1
        Me.cmb125LMS110F010.Name = "cmb125LMS110F010"
        Me.cmb125LMS110F010.Size = New System.Drawing.Size(66, 23)
        Me.cmb125LMS110F010.TabIndex = 4
        '
        'lbl126LMS110F010
        '
        Me.lbl126LMS110F010.AutoEllipsis = True
        Me.lbl126LMS110F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl126LMS110F010.Location = New System.Drawing.Point(364, 12)
        Me.lbl126LMS110F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl126LMS110F010.Name = "lbl126LMS110F010"
        Me.lbl126LMS110F010.Size = New System.Drawing.Size(135, 20)
        Me.lbl126LMS110F010.TabIndex = 5
        Me.lbl126LMS110F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb122LMS110F010
        '
        Me.cmb122LMS110F010.ColWidths = New String() {"2", "20"}
        Me.cmb122LMS110F010.DisplayMember = "DIV1_CD"
        Me.cmb122LMS110F010.DisplayMemberEx = "DIV1_NM"
        Me.cmb122LMS110F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb122LMS110F010.DropDownWidth = 164
        Me.cmb122LMS110F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb122LMS110F010.LinkControl = "lbl123LMS110F010"
        Me.cmb122LMS110F010.Location = New System.Drawing.Point(29, 11)
        Me.cmb122LMS110F010.MaxLength = 1
        Me.cmb122LMS110F010.Name = "cmb122LMS110F010"
        Me.cmb122LMS110F010.Size = New System.Drawing.Size(66, 23)
        Me.cmb122LMS110F010.TabIndex = 1
        Me.cmb122LMS110F010.ValueMember = "DIV1_CD"
        '
        'lbl123LMS110F010
        '
        Me.lbl123LMS110F010.AutoEllipsis = True
        Me.lbl123LMS110F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl123LMS110F010.Location = New System.Drawing.Point(98, 12)
        Me.lbl123LMS110F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl123LMS110F010.Name = "lbl123LMS110F010"
        Me.lbl123LMS110F010.Size = New System.Drawing.Size(168, 20)
        Me.lbl123LMS110F010.TabIndex = 2
        Me.lbl123LMS110F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdo124LMS110F010
        '
        Me.rdo124LMS110F010.BackColorLinkControls = New String(-1) {}
        Me.rdo124LMS110F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo124LMS110F010.LinkControls = New String() {"cmb125LMS110F010", "lbl126LMS110F010"}
        Me.rdo124LMS110F010.Location = New System.Drawing.Point(274, 13)
        Me.rdo124LMS110F010.Name = "rdo124LMS110F010"
        Me.rdo124LMS110F010.Size = New System.Drawing.Size(27, 19)
        Me.rdo124LMS110F010.TabIndex = 3
        Me.rdo124LMS110F010.UseVisualStyleBackColor = True
        '
        'rdo121LMS110F010
        '
        Me.rdo121LMS110F010.BackColorLinkControls = New String(-1) {}
        Me.rdo121LMS110F010.Checked = True
        Me.rdo121LMS110F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo121LMS110F010.LinkControls = New String() {"cmb122LMS110F010", "lbl123LMS110F010"}
        Me.rdo121LMS110F010.Location = New System.Drawing.Point(10, 13)
        Me.rdo121LMS110F010.Name = "rdo121LMS110F010"
        Me.rdo121LMS110F010.Size = New System.Drawing.Size(27, 19)
        Me.rdo121LMS110F010.TabIndex = 0
        Me.rdo121LMS110F010.TabStop = True
        Me.rdo121LMS110F010.UseVisualStyleBackColor = True
        '
        'grpa128LMS110F010
        '
        Me.grpa128LMS110F010.Controls.Add(Me.lbl131LMS110F010)
        Me.grpa128LMS110F010.Controls.Add(Me.cmb130LMS110F010)
        Me.grpa128LMS110F010.Location = New System.Drawing.Point(133, 447)
        Me.grpa128LMS110F010.Name = "grpa128LMS110F010"
        Me.grpa128LMS110F010.Size = New System.Drawing.Size(507, 38)
        Me.grpa128LMS110F010.TabIndex = 57
        Me.grpa128LMS110F010.TabStop = False
        '
        'lbl131LMS110F010
        '
        Me.lbl131LMS110F010.AutoEllipsis = True
        Me.lbl131LMS110F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl131LMS110F010.Location = New System.Drawing.Point(98, 12)
        Me.lbl131LMS110F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl131LMS110F010.Name = "lbl131LMS110F010"
        Me.lbl131LMS110F010.Size = New System.Drawing.Size(168, 20)
        Me.lbl131LMS110F010.TabIndex = 2
        Me.lbl131LMS110F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb130LMS110F010
        '
        Me.cmb130LMS110F010.ColWidths = New String() {"8", "40"}
        Me.cmb130LMS110F010.DisplayMemberEx = ""
        Me.cmb130LMS110F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb130LMS110F010.DropDownWidth = 204
        Me.cmb130LMS110F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb130LMS110F010.LinkControl = "lbl131LMS110F010"
        Me.cmb130LMS110F010.Location = New System.Drawing.Point(29, 11)
        Me.cmb130LMS110F010.MaxLength = 8
        Me.cmb130LMS110F010.Name = "cmb130LMS110F010"
        Me.cmb130LMS110F010.Size = New System.Drawing.Size(66, 23)
        Me.cmb130LMS110F010.TabIndex = 1
        '
        'grp133LMS110F010
        '
        Me.grp133LMS110F010.Controls.Add(Me.cmb134LMS110F010)
        Me.grp133LMS110F010.Controls.Add(Me.lbl135LMS110F010)
        Me.grp133LMS110F010.Location = New System.Drawing.Point(759, 414)
        Me.grp133LMS110F010.Name = "grp133LMS110F010"
        Me.grp133LMS110F010.Size = New System.Drawing.Size(263, 38)
        Me.grp133LMS110F010.TabIndex = 59
        Me.grp133LMS110F010.TabStop = False
        '
        'cmb134LMS110F010
        '
        Me.cmb134LMS110F010.ColWidths = New String() {"2", "20"}
        Me.cmb134LMS110F010.DisplayMemberEx = ""
        Me.cmb134LMS110F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb134LMS110F010.DropDownWidth = 164
        Me.cmb134LMS110F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb134LMS110F010.LinkControl = "lbl135LMS110F010"
        Me.cmb134LMS110F010.Location = New System.Drawing.Point(18, 11)
        Me.cmb134LMS110F010.MaxLength = 2
        Me.cmb134LMS110F010.Name = "cmb134LMS110F010"
        Me.cmb134LMS110F010.Size = New System.Drawing.Size(66, 23)
        Me.cmb134LMS110F010.TabIndex = 0
        '
        'lbl135LMS110F010
        '
        Me.lbl135LMS110F010.AutoEllipsis = True
        Me.lbl135LMS110F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl135LMS110F010.Location = New System.Drawing.Point(87, 12)
        Me.lbl135LMS110F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl135LMS110F010.Name = "lbl135LMS110F010"
        Me.lbl135LMS110F010.Size = New System.Drawing.Size(168, 20)
        Me.lbl135LMS110F010.TabIndex = 1
        Me.lbl135LMS110F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp137LMS110F010
        '
        Me.grp137LMS110F010.Controls.Add(Me.cmb138LMS110F010)
        Me.grp137LMS110F010.Controls.Add(Me.lbl139LMS110F010)
        Me.grp137LMS110F010.Location = New System.Drawing.Point(759, 447)
        Me.grp137LMS110F010.Name = "grp137LMS110F010"
        Me.grp137LMS110F010.Size = New System.Drawing.Size(263, 38)
        Me.grp137LMS110F010.TabIndex = 61
        Me.grp137LMS110F010.TabStop = False
        '
        'cmb138LMS110F010
        '
        Me.cmb138LMS110F010.ColWidths = New String() {"2", "20"}
        Me.cmb138LMS110F010.DisplayMemberEx = ""
        Me.cmb138LMS110F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb138LMS110F010.DropDownWidth = 164
        Me.cmb138LMS110F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb138LMS110F010.LinkControl = "lbl139LMS110F010"
        Me.cmb138LMS110F010.Location = New System.Drawing.Point(18, 11)
        Me.cmb138LMS110F010.MaxLength = 2
        Me.cmb138LMS110F010.Name = "cmb138LMS110F010"
        Me.cmb138LMS110F010.Size = New System.Drawing.Size(66, 23)
        Me.cmb138LMS110F010.TabIndex = 0
        '
        'lbl139LMS110F010
        '
        Me.lbl139LMS110F010.AutoEllipsis = True
        Me.lbl139LMS110F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl139LMS110F010.Location = New System.Drawing.Point(87, 12)
        Me.lbl139LMS110F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl139LMS110F010.Name = "lbl139LMS110F010"
        Me.lbl139LMS110F010.Size = New System.Drawing.Size(168, 20)
        Me.lbl139LMS110F010.TabIndex = 1
        Me.lbl139LMS110F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl016LMS110F010
        '
        Me.lbl016LMS110F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl016LMS110F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl016LMS110F010.Location = New System.Drawing.Point(17, 99)
        Me.lbl016LMS110F010.Name = "lbl016LMS110F010"
        Me.lbl016LMS110F010.Size = New System.Drawing.Size(119, 23)
        Me.lbl016LMS110F010.TabIndex = 4
        Me.lbl016LMS110F010.Text = "項目名"
        Me.lbl016LMS110F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl020LMS110F010
        '
        Me.lbl020LMS110F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl020LMS110F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl020LMS110F010.Location = New System.Drawing.Point(760, 99)
        Me.lbl020LMS110F010.Name = "lbl020LMS110F010"
        Me.lbl020LMS110F010.Size = New System.Drawing.Size(262, 23)
        Me.lbl020LMS110F010.TabIndex = 8
        Me.lbl020LMS110F010.Text = "入力"
        Me.lbl020LMS110F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl019LMS110F010
        '
        Me.lbl019LMS110F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl019LMS110F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl019LMS110F010.Location = New System.Drawing.Point(646, 99)
        Me.lbl019LMS110F010.Name = "lbl019LMS110F010"
        Me.lbl019LMS110F010.Size = New System.Drawing.Size(115, 23)
        Me.lbl019LMS110F010.TabIndex = 7
        Me.lbl019LMS110F010.Text = "項目名"
        Me.lbl019LMS110F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl018LMS110F010
        '
        Me.lbl018LMS110F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl018LMS110F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl018LMS110F010.Location = New System.Drawing.Point(395, 99)
        Me.lbl018LMS110F010.Name = "lbl018LMS110F010"
        Me.lbl018LMS110F010.Size = New System.Drawing.Size(252, 23)
        Me.lbl018LMS110F010.TabIndex = 6
        Me.lbl018LMS110F010.Text = "連携（大将）情報"
        Me.lbl018LMS110F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn086LMS110F010
        '
        Me.btn086LMS110F010.ButtonText = "医師"
        Me.btn086LMS110F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn086LMS110F010.Location = New System.Drawing.Point(41, 358)
        Me.btn086LMS110F010.Name = "btn086LMS110F010"
        Me.btn086LMS110F010.Size = New System.Drawing.Size(86, 24)
        Me.btn086LMS110F010.TabIndex = 31
        Me.btn086LMS110F010.TabStop = False
        '
        'LMS110F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.ClientSize = New System.Drawing.Size(1026, 692)
        Me.Controls.Add(Me.dgv140LMS110F010)
        Me.Controls.Add(Me.lbl018LMS110F010)
        Me.Controls.Add(Me.lbl019LMS110F010)
        Me.Controls.Add(Me.btn086LMS110F010)
        Me.Controls.Add(Me.lbl020LMS110F010)
        Me.Controls.Add(Me.lbl016LMS110F010)
        Me.Controls.Add(Me.lbl077LMS110F010)
        Me.Controls.Add(Me.lbl068LMS110F010)
        Me.Controls.Add(Me.lbl017LMS110F010)
        Me.Controls.Add(Me.lbl076LMS110F010)
        Me.Controls.Add(Me.lbl067LMS110F010)
        Me.Controls.Add(Me.lbl058LMS110F010)
        Me.Controls.Add(Me.lbl049LMS110F010)
        Me.Controls.Add(Me.lbl059LMS110F010)
        Me.Controls.Add(Me.txt118LMS110F010)
        Me.Controls.Add(Me.lbl050LMS110F010)
        Me.Controls.Add(Me.lbl113LMS110F010)
        Me.Controls.Add(Me.lbl109LMS110F010)
        Me.Controls.Add(Me.lbl112LMS110F010)
        Me.Controls.Add(Me.lbl105LMS110F010)
        Me.Controls.Add(Me.lbl108LMS110F010)
        Me.Controls.Add(Me.lbl101LMS110F010)
        Me.Controls.Add(Me.lbl104LMS110F010)
        Me.Controls.Add(Me.lbl097LMS110F010)
        Me.Controls.Add(Me.lbl100LMS110F010)
        Me.Controls.Add(Me.lbl033LMS110F010)
        Me.Controls.Add(Me.lbl096LMS110F010)
        Me.Controls.Add(Me.lbl032LMS110F010)
        Me.Controls.Add(Me.lbl044LMS110F010)
        Me.Controls.Add(Me.lbl117LMS110F010)
        Me.Controls.Add(Me.lbl132LMS110F010)
        Me.Controls.Add(Me.lbl127LMS110F010)
        Me.Controls.Add(Me.lbl136LMS110F010)
        Me.Controls.Add(Me.lbl119LMS110F010)
        Me.Controls.Add(Me.lbl116LMS110F010)
        Me.Controls.Add(Me.lbl085LMS110F010)
        Me.Controls.Add(Me.lbl043LMS110F010)
        Me.Controls.Add(Me.lbl093LMS110F010)
        Me.Controls.Add(Me.pnl022LMS110F010)
        Me.Controls.Add(Me.lbl092LMS110F010)
        Me.Controls.Add(Me.grp094LMS110F010)
        Me.Controls.Add(Me.grp023LMS110F010)
        Me.Controls.Add(Me.chk015LMS110F010)
        Me.Controls.Add(Me.lbl022LMS110F010)
        Me.Controls.Add(Me.lbl021LMS110F010)
        Me.Controls.Add(Me.chk014LMS110F010)
        Me.Controls.Add(Me.pnl013LMS110F010)
        Me.Controls.Add(Me.grp034LMS110F010)
        Me.Controls.Add(Me.grp045LMS110F010)
        Me.Controls.Add(Me.grp051LMS110F010)
        Me.Controls.Add(Me.grp060LMS110F010)
        Me.Controls.Add(Me.grp069LMS110F010)
        Me.Controls.Add(Me.grp078LMS110F010)
        Me.Controls.Add(Me.grp087LMS110F010)
        Me.Controls.Add(Me.grp120LMS110F010)
        Me.Controls.Add(Me.grpa128LMS110F010)
        Me.Controls.Add(Me.grp098LMS110F010)
        Me.Controls.Add(Me.grp102LMS110F010)
        Me.Controls.Add(Me.grp106LMS110F010)
        Me.Controls.Add(Me.grp110LMS110F010)
        Me.Controls.Add(Me.grp114LMS110F010)
        Me.Controls.Add(Me.grp133LMS110F010)
        Me.Controls.Add(Me.grp137LMS110F010)
        Me.Name = "LMS110F010"
        Me.Text = "明細一括作成"
        Me.Title = "明 細 一 括 作 成"
        Me.Controls.SetChildIndex(Me.grp137LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.grp133LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.grp114LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.grp110LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.grp106LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.grp102LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.grp098LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.grpa128LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.grp120LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.grp087LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.grp078LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.grp069LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.grp060LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.grp051LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.grp045LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.grp034LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.pnl013LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.chk014LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl021LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl022LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.chk015LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.grp023LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.grp094LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl092LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.pnl022LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl093LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl043LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl085LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl116LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl119LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl136LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl127LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl132LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl117LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl044LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl032LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl096LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl033LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl100LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl097LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl104LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl101LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl108LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl105LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl112LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl109LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl113LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl050LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.txt118LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl059LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl049LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl058LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl067LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl076LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl017LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl068LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl077LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl016LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl020LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.btn086LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl019LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.lbl018LMS110F010, 0)
        Me.Controls.SetChildIndex(Me.pnl001LMS000F010, 0)
        Me.Controls.SetChildIndex(Me.dgv140LMS110F010, 0)
        CType(Me.pct003LMS000F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl001LMS000F010.ResumeLayout(False)
        Me.pnl001LMS000F010.PerformLayout()
        CType(Me.dgv140LMS110F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl013LMS110F010.ResumeLayout(False)
        Me.pnl013LMS110F010.PerformLayout()
        Me.grp004LMS110F010.ResumeLayout(False)
        Me.grp023LMS110F010.ResumeLayout(False)
        Me.grp023LMS110F010.PerformLayout()
        Me.grp094LMS110F010.ResumeLayout(False)
        Me.grp094LMS110F010.PerformLayout()
        Me.grp034LMS110F010.ResumeLayout(False)
        Me.grp034LMS110F010.PerformLayout()
        Me.grp098LMS110F010.ResumeLayout(False)
        Me.grp098LMS110F010.PerformLayout()
        Me.grp102LMS110F010.ResumeLayout(False)
        Me.grp106LMS110F010.ResumeLayout(False)
        Me.grp110LMS110F010.ResumeLayout(False)
        Me.grp114LMS110F010.ResumeLayout(False)
        Me.grp051LMS110F010.ResumeLayout(False)
        Me.grp045LMS110F010.ResumeLayout(False)
        Me.grp045LMS110F010.PerformLayout()
        Me.grp060LMS110F010.ResumeLayout(False)
        Me.grp069LMS110F010.ResumeLayout(False)
        Me.grp078LMS110F010.ResumeLayout(False)
        Me.grp087LMS110F010.ResumeLayout(False)
        Me.grp120LMS110F010.ResumeLayout(False)
        Me.grpa128LMS110F010.ResumeLayout(False)
        Me.grp133LMS110F010.ResumeLayout(False)
        Me.grp137LMS110F010.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
