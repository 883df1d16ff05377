Partial Class PRINELIN020F010
    Inherits PRINELIN000F010

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.tab001PRINELIN020F010 = New System.Windows.Forms.TabControl
        Me.tpg002PRINELIN020F010 = New System.Windows.Forms.TabPage
        Me.pnl062PRINELIN020F010 = New System.Windows.Forms.Panel
        Me.btn045PRINELIN020F010 = New System.Windows.Forms.Button
        Me.rdo042PRINELIN020F010 = New System.Windows.Forms.RadioButton
        Me.btn046PRINELIN020F010 = New System.Windows.Forms.Button
        Me.rdo043PRINELIN020F010 = New System.Windows.Forms.RadioButton
        Me.btn044PRINELIN020F010 = New System.Windows.Forms.Button
        Me.pnl061PRINELIN020F010 = New System.Windows.Forms.Panel
        Me.lbl040PRINELIN020F010 = New System.Windows.Forms.Label
        Me.lbl056PRINELIN020F010 = New System.Windows.Forms.Label
        Me.btn019PRINELIN020F010 = New System.Windows.Forms.Button
        Me.dte037PRINELIN020F010 = New XCM.BT_Date
        Me.btn038PRINELIN020F010 = New System.Windows.Forms.Button
        Me.lbl051PRINELIN020F010 = New System.Windows.Forms.Label
        Me.grp052PRINELIN020F010 = New System.Windows.Forms.GroupBox
        Me.rdo054PRINELIN020F010 = New System.Windows.Forms.RadioButton
        Me.rdo053PRINELIN020F010 = New System.Windows.Forms.RadioButton
        Me.lbl020PRINELIN020F010 = New System.Windows.Forms.Label
        Me.lbl047PRINELIN020F010 = New System.Windows.Forms.Label
        Me.grp048PRINELIN020F010 = New System.Windows.Forms.GroupBox
        Me.rdo050PRINELIN020F010 = New System.Windows.Forms.RadioButton
        Me.rdo049PRINELIN020F010 = New System.Windows.Forms.RadioButton
        Me.btn030PRINELIN020F010 = New System.Windows.Forms.Button
        Me.btn029PRINELIN020F010 = New System.Windows.Forms.Button
        Me.btn028PRINELIN020F010 = New System.Windows.Forms.Button
        Me.btn026PRINELIN020F010 = New System.Windows.Forms.Button
        Me.lbl034PRINELIN020F010 = New System.Windows.Forms.Label
        Me.lbl032PRINELIN020F010 = New System.Windows.Forms.Label
        Me.lbl033PRINELIN020F010 = New System.Windows.Forms.Label
        Me.lbl031PRINELIN020F010 = New System.Windows.Forms.Label
        Me.dgv035PRINELIN020F010 = New XCM.BT_DataGridView
        Me.lbl036PRINELIN020F010 = New System.Windows.Forms.Label
        Me.lbl003PRINELIN020F010 = New System.Windows.Forms.Label
        Me.grp004PRINELIN020F010 = New System.Windows.Forms.GroupBox
        Me.nud006PRINELIN020F010 = New XCM.BT_NumericUpDown
        Me.lbl055PRINELIN020F010 = New System.Windows.Forms.Label
        Me.dte010PRINELIN020F010 = New XCM.BT_Date
        Me.dte008PRINELIN020F010 = New XCM.BT_Date
        Me.lbl009PRINELIN020F010 = New System.Windows.Forms.Label
        Me.btn011PRINELIN020F010 = New System.Windows.Forms.Button
        Me.chk007PRINELIN020F010 = New XCM.BT_CheckBox
        Me.chk005PRINELIN020F010 = New XCM.BT_CheckBox
        Me.grp012PRINELIN020F010 = New System.Windows.Forms.GroupBox
        Me.rdo016PRINELIN020F010 = New System.Windows.Forms.RadioButton
        Me.msk015PRINELIN020F010 = New XCM.BT_Mask
        Me.rdo014PRINELIN020F010 = New System.Windows.Forms.RadioButton
        Me.rdo013PRINELIN020F010 = New System.Windows.Forms.RadioButton
        Me.grp021PRINELIN020F010 = New System.Windows.Forms.GroupBox
        Me.rdo022PRINELIN020F010 = New System.Windows.Forms.RadioButton
        Me.rdo024PRINELIN020F010 = New System.Windows.Forms.RadioButton
        Me.rdo025PRINELIN020F010 = New System.Windows.Forms.RadioButton
        Me.rdo023PRINELIN020F010 = New System.Windows.Forms.RadioButton
        Me.grp057PRINELIN020F010 = New System.Windows.Forms.GroupBox
        Me.rdo059PRINELIN020F010 = New System.Windows.Forms.RadioButton
        Me.rdo058PRINELIN020F010 = New System.Windows.Forms.RadioButton
        Me.btn027PRINELIN020F010 = New System.Windows.Forms.Button
        Me.c01035PRINELIN020F010 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.c02035PRINELIN020F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c05035PRINELIN020F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c06035PRINELIN020F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c20035PRINELIN020F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c21035PRINELIN020F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c03035PRINELIN020F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c04035PRINELIN020F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c22035PRINELIN020F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c07035PRINELIN020F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c08035PRINELIN020F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c09035PRINELIN020F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c10035PRINELIN020F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c11035PRINELIN020F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c12035PRINELIN020F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c13035PRINELIN020F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c14035PRINELIN020F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c15035PRINELIN020F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c16035PRINELIN020F010 = New XCM.BT_DataGridView.DataGridViewImageButtonColumn
        Me.c17035PRINELIN020F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c18035PRINELIN020F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c19035PRINELIN020F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pnl001PRINELIN000F010.SuspendLayout()
        Me.tab001PRINELIN020F010.SuspendLayout()
        Me.tpg002PRINELIN020F010.SuspendLayout()
        Me.pnl062PRINELIN020F010.SuspendLayout()
        Me.pnl061PRINELIN020F010.SuspendLayout()
        Me.grp052PRINELIN020F010.SuspendLayout()
        Me.grp048PRINELIN020F010.SuspendLayout()
        CType(Me.dgv035PRINELIN020F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp004PRINELIN020F010.SuspendLayout()
        CType(Me.nud006PRINELIN020F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp012PRINELIN020F010.SuspendLayout()
        Me.grp021PRINELIN020F010.SuspendLayout()
        Me.grp057PRINELIN020F010.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn006PRINELIN000F010
        '
        Me.btn006PRINELIN000F010.Location = New System.Drawing.Point(992, 3)
        Me.btn006PRINELIN000F010.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me.btn006PRINELIN000F010.Text = "条件検索" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&W)"
        '
        'btn003PRINELIN000F010
        '
        Me.btn003PRINELIN000F010.Location = New System.Drawing.Point(-6517, 3)
        Me.btn003PRINELIN000F010.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        '
        'btn004PRINELIN000F010
        '
        Me.btn004PRINELIN000F010.Location = New System.Drawing.Point(-6422, 3)
        Me.btn004PRINELIN000F010.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        '
        'btn005PRINELIN000F010
        '
        Me.btn005PRINELIN000F010.Location = New System.Drawing.Point(-6327, 3)
        Me.btn005PRINELIN000F010.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        '
        'btn007PRINELIN000F010
        '
        Me.btn007PRINELIN000F010.CausesValidation = False
        Me.btn007PRINELIN000F010.Location = New System.Drawing.Point(1092, 7)
        Me.btn007PRINELIN000F010.TabIndex = 1
        Me.btn007PRINELIN000F010.TabStop = False
        Me.btn007PRINELIN000F010.Text = "終了" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F12)"
        '
        'lbl002PRINELIN000F010
        '
        Me.lbl002PRINELIN000F010.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lbl002PRINELIN000F010.Size = New System.Drawing.Size(97, 35)
        Me.lbl002PRINELIN000F010.Text = "督 促"
        '
        'pnl001PRINELIN000F010
        '
        Me.pnl001PRINELIN000F010.Size = New System.Drawing.Size(1184, 55)
        '
        'tab001PRINELIN020F010
        '
        Me.tab001PRINELIN020F010.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tab001PRINELIN020F010.Controls.Add(Me.tpg002PRINELIN020F010)
        Me.tab001PRINELIN020F010.Location = New System.Drawing.Point(2, 58)
        Me.tab001PRINELIN020F010.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.tab001PRINELIN020F010.Name = "tab001PRINELIN020F010"
        Me.tab001PRINELIN020F010.SelectedIndex = 0
        Me.tab001PRINELIN020F010.Size = New System.Drawing.Size(1187, 611)
        Me.tab001PRINELIN020F010.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tab001PRINELIN020F010.TabIndex = 0
        '
        'tpg002PRINELIN020F010
        '
        Me.tpg002PRINELIN020F010.BackColor = System.Drawing.SystemColors.Control
        Me.tpg002PRINELIN020F010.Controls.Add(Me.pnl062PRINELIN020F010)
        Me.tpg002PRINELIN020F010.Controls.Add(Me.pnl061PRINELIN020F010)
        Me.tpg002PRINELIN020F010.Controls.Add(Me.lbl056PRINELIN020F010)
        Me.tpg002PRINELIN020F010.Controls.Add(Me.btn019PRINELIN020F010)
        Me.tpg002PRINELIN020F010.Controls.Add(Me.dte037PRINELIN020F010)
        Me.tpg002PRINELIN020F010.Controls.Add(Me.btn038PRINELIN020F010)
        Me.tpg002PRINELIN020F010.Controls.Add(Me.lbl051PRINELIN020F010)
        Me.tpg002PRINELIN020F010.Controls.Add(Me.grp052PRINELIN020F010)
        Me.tpg002PRINELIN020F010.Controls.Add(Me.lbl020PRINELIN020F010)
        Me.tpg002PRINELIN020F010.Controls.Add(Me.lbl047PRINELIN020F010)
        Me.tpg002PRINELIN020F010.Controls.Add(Me.grp048PRINELIN020F010)
        Me.tpg002PRINELIN020F010.Controls.Add(Me.btn030PRINELIN020F010)
        Me.tpg002PRINELIN020F010.Controls.Add(Me.btn029PRINELIN020F010)
        Me.tpg002PRINELIN020F010.Controls.Add(Me.btn028PRINELIN020F010)
        Me.tpg002PRINELIN020F010.Controls.Add(Me.btn026PRINELIN020F010)
        Me.tpg002PRINELIN020F010.Controls.Add(Me.lbl034PRINELIN020F010)
        Me.tpg002PRINELIN020F010.Controls.Add(Me.lbl032PRINELIN020F010)
        Me.tpg002PRINELIN020F010.Controls.Add(Me.lbl033PRINELIN020F010)
        Me.tpg002PRINELIN020F010.Controls.Add(Me.lbl031PRINELIN020F010)
        Me.tpg002PRINELIN020F010.Controls.Add(Me.dgv035PRINELIN020F010)
        Me.tpg002PRINELIN020F010.Controls.Add(Me.lbl036PRINELIN020F010)
        Me.tpg002PRINELIN020F010.Controls.Add(Me.lbl003PRINELIN020F010)
        Me.tpg002PRINELIN020F010.Controls.Add(Me.grp004PRINELIN020F010)
        Me.tpg002PRINELIN020F010.Controls.Add(Me.grp012PRINELIN020F010)
        Me.tpg002PRINELIN020F010.Controls.Add(Me.grp021PRINELIN020F010)
        Me.tpg002PRINELIN020F010.Controls.Add(Me.grp057PRINELIN020F010)
        Me.tpg002PRINELIN020F010.Controls.Add(Me.btn027PRINELIN020F010)
        Me.tpg002PRINELIN020F010.Location = New System.Drawing.Point(4, 24)
        Me.tpg002PRINELIN020F010.Name = "tpg002PRINELIN020F010"
        Me.tpg002PRINELIN020F010.Padding = New System.Windows.Forms.Padding(3)
        Me.tpg002PRINELIN020F010.Size = New System.Drawing.Size(1179, 583)
        Me.tpg002PRINELIN020F010.TabIndex = 0
        Me.tpg002PRINELIN020F010.Text = "返却督促"
        '
        'pnl062PRINELIN020F010
        '
        Me.pnl062PRINELIN020F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl062PRINELIN020F010.Controls.Add(Me.btn045PRINELIN020F010)
        Me.pnl062PRINELIN020F010.Controls.Add(Me.rdo042PRINELIN020F010)
        Me.pnl062PRINELIN020F010.Controls.Add(Me.btn046PRINELIN020F010)
        Me.pnl062PRINELIN020F010.Controls.Add(Me.rdo043PRINELIN020F010)
        Me.pnl062PRINELIN020F010.Controls.Add(Me.btn044PRINELIN020F010)
        Me.pnl062PRINELIN020F010.Location = New System.Drawing.Point(749, 524)
        Me.pnl062PRINELIN020F010.Name = "pnl062PRINELIN020F010"
        Me.pnl062PRINELIN020F010.Size = New System.Drawing.Size(176, 52)
        Me.pnl062PRINELIN020F010.TabIndex = 59
        '
        'btn045PRINELIN020F010
        '
        Me.btn045PRINELIN020F010.Location = New System.Drawing.Point(119, 11)
        Me.btn045PRINELIN020F010.Name = "btn045PRINELIN020F010"
        Me.btn045PRINELIN020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn045PRINELIN020F010.TabIndex = 3
        Me.btn045PRINELIN020F010.TabStop = False
        Me.btn045PRINELIN020F010.UseVisualStyleBackColor = True
        '
        'rdo042PRINELIN020F010
        '
        Me.rdo042PRINELIN020F010.Checked = True
        Me.rdo042PRINELIN020F010.Location = New System.Drawing.Point(3, 3)
        Me.rdo042PRINELIN020F010.Name = "rdo042PRINELIN020F010"
        Me.rdo042PRINELIN020F010.Size = New System.Drawing.Size(89, 19)
        Me.rdo042PRINELIN020F010.TabIndex = 0
        Me.rdo042PRINELIN020F010.TabStop = True
        Me.rdo042PRINELIN020F010.Text = "レポート"
        Me.rdo042PRINELIN020F010.UseVisualStyleBackColor = True
        '
        'btn046PRINELIN020F010
        '
        Me.btn046PRINELIN020F010.Location = New System.Drawing.Point(145, 11)
        Me.btn046PRINELIN020F010.Name = "btn046PRINELIN020F010"
        Me.btn046PRINELIN020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn046PRINELIN020F010.TabIndex = 4
        Me.btn046PRINELIN020F010.TabStop = False
        Me.btn046PRINELIN020F010.UseVisualStyleBackColor = True
        '
        'rdo043PRINELIN020F010
        '
        Me.rdo043PRINELIN020F010.Location = New System.Drawing.Point(3, 27)
        Me.rdo043PRINELIN020F010.Name = "rdo043PRINELIN020F010"
        Me.rdo043PRINELIN020F010.Size = New System.Drawing.Size(65, 19)
        Me.rdo043PRINELIN020F010.TabIndex = 1
        Me.rdo043PRINELIN020F010.Text = "Excel"
        Me.rdo043PRINELIN020F010.UseVisualStyleBackColor = True
        '
        'btn044PRINELIN020F010
        '
        Me.btn044PRINELIN020F010.Location = New System.Drawing.Point(93, 11)
        Me.btn044PRINELIN020F010.Name = "btn044PRINELIN020F010"
        Me.btn044PRINELIN020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn044PRINELIN020F010.TabIndex = 2
        Me.btn044PRINELIN020F010.TabStop = False
        Me.btn044PRINELIN020F010.UseVisualStyleBackColor = True
        '
        'pnl061PRINELIN020F010
        '
        Me.pnl061PRINELIN020F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl061PRINELIN020F010.Controls.Add(Me.lbl040PRINELIN020F010)
        Me.pnl061PRINELIN020F010.Location = New System.Drawing.Point(749, 504)
        Me.pnl061PRINELIN020F010.Name = "pnl061PRINELIN020F010"
        Me.pnl061PRINELIN020F010.Size = New System.Drawing.Size(176, 20)
        Me.pnl061PRINELIN020F010.TabIndex = 58
        '
        'lbl040PRINELIN020F010
        '
        Me.lbl040PRINELIN020F010.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl040PRINELIN020F010.Location = New System.Drawing.Point(0, 0)
        Me.lbl040PRINELIN020F010.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl040PRINELIN020F010.Name = "lbl040PRINELIN020F010"
        Me.lbl040PRINELIN020F010.Size = New System.Drawing.Size(172, 16)
        Me.lbl040PRINELIN020F010.TabIndex = 0
        Me.lbl040PRINELIN020F010.Text = "返却督促一覧"
        Me.lbl040PRINELIN020F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl056PRINELIN020F010
        '
        Me.lbl056PRINELIN020F010.AutoSize = True
        Me.lbl056PRINELIN020F010.Location = New System.Drawing.Point(660, 75)
        Me.lbl056PRINELIN020F010.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl056PRINELIN020F010.Name = "lbl056PRINELIN020F010"
        Me.lbl056PRINELIN020F010.Size = New System.Drawing.Size(55, 15)
        Me.lbl056PRINELIN020F010.TabIndex = 6
        Me.lbl056PRINELIN020F010.Text = "項目数"
        '
        'btn019PRINELIN020F010
        '
        Me.btn019PRINELIN020F010.Location = New System.Drawing.Point(952, 16)
        Me.btn019PRINELIN020F010.Name = "btn019PRINELIN020F010"
        Me.btn019PRINELIN020F010.Size = New System.Drawing.Size(85, 40)
        Me.btn019PRINELIN020F010.TabIndex = 3
        Me.btn019PRINELIN020F010.TabStop = False
        Me.btn019PRINELIN020F010.Text = "条件検索" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&W)"
        Me.btn019PRINELIN020F010.UseVisualStyleBackColor = True
        '
        'dte037PRINELIN020F010
        '
        Me.dte037PRINELIN020F010.DateValue = New Date(CType(0, Long))
        Me.dte037PRINELIN020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte037PRINELIN020F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte037PRINELIN020F010.Location = New System.Drawing.Point(138, 503)
        Me.dte037PRINELIN020F010.Name = "dte037PRINELIN020F010"
        Me.dte037PRINELIN020F010.Size = New System.Drawing.Size(113, 24)
        Me.dte037PRINELIN020F010.TabIndex = 19
        '
        'btn038PRINELIN020F010
        '
        Me.btn038PRINELIN020F010.Location = New System.Drawing.Point(445, 525)
        Me.btn038PRINELIN020F010.Name = "btn038PRINELIN020F010"
        Me.btn038PRINELIN020F010.Size = New System.Drawing.Size(85, 40)
        Me.btn038PRINELIN020F010.TabIndex = 20
        Me.btn038PRINELIN020F010.TabStop = False
        Me.btn038PRINELIN020F010.Text = "更新" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F7)"
        Me.btn038PRINELIN020F010.UseVisualStyleBackColor = True
        '
        'lbl051PRINELIN020F010
        '
        Me.lbl051PRINELIN020F010.AutoSize = True
        Me.lbl051PRINELIN020F010.Location = New System.Drawing.Point(1026, 507)
        Me.lbl051PRINELIN020F010.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl051PRINELIN020F010.Name = "lbl051PRINELIN020F010"
        Me.lbl051PRINELIN020F010.Size = New System.Drawing.Size(39, 15)
        Me.lbl051PRINELIN020F010.TabIndex = 24
        Me.lbl051PRINELIN020F010.Text = "氏名"
        '
        'grp052PRINELIN020F010
        '
        Me.grp052PRINELIN020F010.Controls.Add(Me.rdo054PRINELIN020F010)
        Me.grp052PRINELIN020F010.Controls.Add(Me.rdo053PRINELIN020F010)
        Me.grp052PRINELIN020F010.Location = New System.Drawing.Point(1008, 516)
        Me.grp052PRINELIN020F010.Name = "grp052PRINELIN020F010"
        Me.grp052PRINELIN020F010.Size = New System.Drawing.Size(71, 60)
        Me.grp052PRINELIN020F010.TabIndex = 25
        Me.grp052PRINELIN020F010.TabStop = False
        '
        'rdo054PRINELIN020F010
        '
        Me.rdo054PRINELIN020F010.Location = New System.Drawing.Point(6, 37)
        Me.rdo054PRINELIN020F010.Name = "rdo054PRINELIN020F010"
        Me.rdo054PRINELIN020F010.Size = New System.Drawing.Size(57, 19)
        Me.rdo054PRINELIN020F010.TabIndex = 1
        Me.rdo054PRINELIN020F010.Text = "無し"
        Me.rdo054PRINELIN020F010.UseVisualStyleBackColor = True
        '
        'rdo053PRINELIN020F010
        '
        Me.rdo053PRINELIN020F010.Checked = True
        Me.rdo053PRINELIN020F010.Location = New System.Drawing.Point(6, 13)
        Me.rdo053PRINELIN020F010.Name = "rdo053PRINELIN020F010"
        Me.rdo053PRINELIN020F010.Size = New System.Drawing.Size(57, 19)
        Me.rdo053PRINELIN020F010.TabIndex = 0
        Me.rdo053PRINELIN020F010.TabStop = True
        Me.rdo053PRINELIN020F010.Text = "有り"
        Me.rdo053PRINELIN020F010.UseVisualStyleBackColor = True
        '
        'lbl020PRINELIN020F010
        '
        Me.lbl020PRINELIN020F010.AutoSize = True
        Me.lbl020PRINELIN020F010.Location = New System.Drawing.Point(11, 75)
        Me.lbl020PRINELIN020F010.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl020PRINELIN020F010.Name = "lbl020PRINELIN020F010"
        Me.lbl020PRINELIN020F010.Size = New System.Drawing.Size(55, 15)
        Me.lbl020PRINELIN020F010.TabIndex = 4
        Me.lbl020PRINELIN020F010.Text = "督促先"
        '
        'lbl047PRINELIN020F010
        '
        Me.lbl047PRINELIN020F010.AutoSize = True
        Me.lbl047PRINELIN020F010.Location = New System.Drawing.Point(949, 507)
        Me.lbl047PRINELIN020F010.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl047PRINELIN020F010.Name = "lbl047PRINELIN020F010"
        Me.lbl047PRINELIN020F010.Size = New System.Drawing.Size(39, 15)
        Me.lbl047PRINELIN020F010.TabIndex = 22
        Me.lbl047PRINELIN020F010.Text = "宛先"
        '
        'grp048PRINELIN020F010
        '
        Me.grp048PRINELIN020F010.Controls.Add(Me.rdo050PRINELIN020F010)
        Me.grp048PRINELIN020F010.Controls.Add(Me.rdo049PRINELIN020F010)
        Me.grp048PRINELIN020F010.Location = New System.Drawing.Point(931, 516)
        Me.grp048PRINELIN020F010.Name = "grp048PRINELIN020F010"
        Me.grp048PRINELIN020F010.Size = New System.Drawing.Size(71, 60)
        Me.grp048PRINELIN020F010.TabIndex = 23
        Me.grp048PRINELIN020F010.TabStop = False
        '
        'rdo050PRINELIN020F010
        '
        Me.rdo050PRINELIN020F010.Location = New System.Drawing.Point(6, 37)
        Me.rdo050PRINELIN020F010.Name = "rdo050PRINELIN020F010"
        Me.rdo050PRINELIN020F010.Size = New System.Drawing.Size(57, 19)
        Me.rdo050PRINELIN020F010.TabIndex = 1
        Me.rdo050PRINELIN020F010.Text = "無し"
        Me.rdo050PRINELIN020F010.UseVisualStyleBackColor = True
        '
        'rdo049PRINELIN020F010
        '
        Me.rdo049PRINELIN020F010.Checked = True
        Me.rdo049PRINELIN020F010.Location = New System.Drawing.Point(6, 13)
        Me.rdo049PRINELIN020F010.Name = "rdo049PRINELIN020F010"
        Me.rdo049PRINELIN020F010.Size = New System.Drawing.Size(57, 19)
        Me.rdo049PRINELIN020F010.TabIndex = 0
        Me.rdo049PRINELIN020F010.TabStop = True
        Me.rdo049PRINELIN020F010.Text = "有り"
        Me.rdo049PRINELIN020F010.UseVisualStyleBackColor = True
        '
        'btn030PRINELIN020F010
        '
        Me.btn030PRINELIN020F010.Location = New System.Drawing.Point(514, 100)
        Me.btn030PRINELIN020F010.Name = "btn030PRINELIN020F010"
        Me.btn030PRINELIN020F010.Size = New System.Drawing.Size(125, 23)
        Me.btn030PRINELIN020F010.TabIndex = 12
        Me.btn030PRINELIN020F010.TabStop = False
        Me.btn030PRINELIN020F010.Text = "全クリア"
        Me.btn030PRINELIN020F010.UseVisualStyleBackColor = True
        '
        'btn029PRINELIN020F010
        '
        Me.btn029PRINELIN020F010.Location = New System.Drawing.Point(387, 100)
        Me.btn029PRINELIN020F010.Name = "btn029PRINELIN020F010"
        Me.btn029PRINELIN020F010.Size = New System.Drawing.Size(125, 23)
        Me.btn029PRINELIN020F010.TabIndex = 11
        Me.btn029PRINELIN020F010.TabStop = False
        Me.btn029PRINELIN020F010.Text = "選択外クリア"
        Me.btn029PRINELIN020F010.UseVisualStyleBackColor = True
        '
        'btn028PRINELIN020F010
        '
        Me.btn028PRINELIN020F010.Location = New System.Drawing.Point(260, 100)
        Me.btn028PRINELIN020F010.Name = "btn028PRINELIN020F010"
        Me.btn028PRINELIN020F010.Size = New System.Drawing.Size(125, 23)
        Me.btn028PRINELIN020F010.TabIndex = 10
        Me.btn028PRINELIN020F010.TabStop = False
        Me.btn028PRINELIN020F010.Text = "並べ替え"
        Me.btn028PRINELIN020F010.UseVisualStyleBackColor = True
        '
        'btn026PRINELIN020F010
        '
        Me.btn026PRINELIN020F010.Location = New System.Drawing.Point(6, 100)
        Me.btn026PRINELIN020F010.Name = "btn026PRINELIN020F010"
        Me.btn026PRINELIN020F010.Size = New System.Drawing.Size(125, 23)
        Me.btn026PRINELIN020F010.TabIndex = 8
        Me.btn026PRINELIN020F010.TabStop = False
        Me.btn026PRINELIN020F010.Text = "全選択"
        Me.btn026PRINELIN020F010.UseVisualStyleBackColor = True
        '
        'lbl034PRINELIN020F010
        '
        Me.lbl034PRINELIN020F010.AutoSize = True
        Me.lbl034PRINELIN020F010.Location = New System.Drawing.Point(1109, 104)
        Me.lbl034PRINELIN020F010.Name = "lbl034PRINELIN020F010"
        Me.lbl034PRINELIN020F010.Size = New System.Drawing.Size(23, 15)
        Me.lbl034PRINELIN020F010.TabIndex = 16
        Me.lbl034PRINELIN020F010.Text = "件"
        '
        'lbl032PRINELIN020F010
        '
        Me.lbl032PRINELIN020F010.AutoSize = True
        Me.lbl032PRINELIN020F010.Location = New System.Drawing.Point(1001, 104)
        Me.lbl032PRINELIN020F010.Name = "lbl032PRINELIN020F010"
        Me.lbl032PRINELIN020F010.Size = New System.Drawing.Size(15, 15)
        Me.lbl032PRINELIN020F010.TabIndex = 14
        Me.lbl032PRINELIN020F010.Text = "/"
        '
        'lbl033PRINELIN020F010
        '
        Me.lbl033PRINELIN020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl033PRINELIN020F010.Location = New System.Drawing.Point(1024, 100)
        Me.lbl033PRINELIN020F010.Name = "lbl033PRINELIN020F010"
        Me.lbl033PRINELIN020F010.Size = New System.Drawing.Size(79, 21)
        Me.lbl033PRINELIN020F010.TabIndex = 15
        Me.lbl033PRINELIN020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl031PRINELIN020F010
        '
        Me.lbl031PRINELIN020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl031PRINELIN020F010.Location = New System.Drawing.Point(915, 100)
        Me.lbl031PRINELIN020F010.Name = "lbl031PRINELIN020F010"
        Me.lbl031PRINELIN020F010.Size = New System.Drawing.Size(79, 21)
        Me.lbl031PRINELIN020F010.TabIndex = 14
        Me.lbl031PRINELIN020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dgv035PRINELIN020F010
        '
        Me.dgv035PRINELIN020F010.AllowUserToAddRows = False
        Me.dgv035PRINELIN020F010.AllowUserToDeleteRows = False
        Me.dgv035PRINELIN020F010.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dgv035PRINELIN020F010.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv035PRINELIN020F010.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv035PRINELIN020F010.ColumnHeadersHeight = 22
        Me.dgv035PRINELIN020F010.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv035PRINELIN020F010.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c01035PRINELIN020F010, Me.c02035PRINELIN020F010, Me.c05035PRINELIN020F010, Me.c06035PRINELIN020F010, Me.c20035PRINELIN020F010, Me.c21035PRINELIN020F010, Me.c03035PRINELIN020F010, Me.c04035PRINELIN020F010, Me.c22035PRINELIN020F010, Me.c07035PRINELIN020F010, Me.c08035PRINELIN020F010, Me.c09035PRINELIN020F010, Me.c10035PRINELIN020F010, Me.c11035PRINELIN020F010, Me.c12035PRINELIN020F010, Me.c13035PRINELIN020F010, Me.c14035PRINELIN020F010, Me.c15035PRINELIN020F010, Me.c16035PRINELIN020F010, Me.c17035PRINELIN020F010, Me.c18035PRINELIN020F010, Me.c19035PRINELIN020F010})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv035PRINELIN020F010.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgv035PRINELIN020F010.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgv035PRINELIN020F010.EnableHeadersVisualStyles = False
        Me.dgv035PRINELIN020F010.Location = New System.Drawing.Point(2, 125)
        Me.dgv035PRINELIN020F010.MultiSelect = False
        Me.dgv035PRINELIN020F010.Name = "dgv035PRINELIN020F010"
        Me.dgv035PRINELIN020F010.ReadOnly = True
        Me.dgv035PRINELIN020F010.RowHeadersVisible = False
        DataGridViewCellStyle3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dgv035PRINELIN020F010.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgv035PRINELIN020F010.RowTemplate.Height = 21
        Me.dgv035PRINELIN020F010.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv035PRINELIN020F010.Size = New System.Drawing.Size(1172, 376)
        Me.dgv035PRINELIN020F010.StandardTab = True
        Me.dgv035PRINELIN020F010.TabIndex = 17
        '
        'lbl036PRINELIN020F010
        '
        Me.lbl036PRINELIN020F010.AutoSize = True
        Me.lbl036PRINELIN020F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl036PRINELIN020F010.Location = New System.Drawing.Point(34, 508)
        Me.lbl036PRINELIN020F010.Name = "lbl036PRINELIN020F010"
        Me.lbl036PRINELIN020F010.Size = New System.Drawing.Size(279, 15)
        Me.lbl036PRINELIN020F010.TabIndex = 18
        Me.lbl036PRINELIN020F010.Text = "返却督促日に　　　　　　　　を設定"
        '
        'lbl003PRINELIN020F010
        '
        Me.lbl003PRINELIN020F010.AutoSize = True
        Me.lbl003PRINELIN020F010.Location = New System.Drawing.Point(11, 20)
        Me.lbl003PRINELIN020F010.Name = "lbl003PRINELIN020F010"
        Me.lbl003PRINELIN020F010.Size = New System.Drawing.Size(71, 15)
        Me.lbl003PRINELIN020F010.TabIndex = 0
        Me.lbl003PRINELIN020F010.Text = "検索条件"
        '
        'grp004PRINELIN020F010
        '
        Me.grp004PRINELIN020F010.Controls.Add(Me.nud006PRINELIN020F010)
        Me.grp004PRINELIN020F010.Controls.Add(Me.lbl055PRINELIN020F010)
        Me.grp004PRINELIN020F010.Controls.Add(Me.dte010PRINELIN020F010)
        Me.grp004PRINELIN020F010.Controls.Add(Me.dte008PRINELIN020F010)
        Me.grp004PRINELIN020F010.Controls.Add(Me.lbl009PRINELIN020F010)
        Me.grp004PRINELIN020F010.Controls.Add(Me.btn011PRINELIN020F010)
        Me.grp004PRINELIN020F010.Controls.Add(Me.chk007PRINELIN020F010)
        Me.grp004PRINELIN020F010.Controls.Add(Me.chk005PRINELIN020F010)
        Me.grp004PRINELIN020F010.Location = New System.Drawing.Point(96, 1)
        Me.grp004PRINELIN020F010.Name = "grp004PRINELIN020F010"
        Me.grp004PRINELIN020F010.Size = New System.Drawing.Size(541, 65)
        Me.grp004PRINELIN020F010.TabIndex = 1
        Me.grp004PRINELIN020F010.TabStop = False
        '
        'nud006PRINELIN020F010
        '
        Me.nud006PRINELIN020F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.nud006PRINELIN020F010.Location = New System.Drawing.Point(98, 12)
        Me.nud006PRINELIN020F010.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nud006PRINELIN020F010.Name = "nud006PRINELIN020F010"
        Me.nud006PRINELIN020F010.Size = New System.Drawing.Size(50, 22)
        Me.nud006PRINELIN020F010.TabIndex = 1
        Me.nud006PRINELIN020F010.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud006PRINELIN020F010.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lbl055PRINELIN020F010
        '
        Me.lbl055PRINELIN020F010.AutoSize = True
        Me.lbl055PRINELIN020F010.Location = New System.Drawing.Point(151, 14)
        Me.lbl055PRINELIN020F010.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl055PRINELIN020F010.Name = "lbl055PRINELIN020F010"
        Me.lbl055PRINELIN020F010.Size = New System.Drawing.Size(167, 15)
        Me.lbl055PRINELIN020F010.TabIndex = 7
        Me.lbl055PRINELIN020F010.Text = "日以上過ぎているもの"
        '
        'dte010PRINELIN020F010
        '
        Me.dte010PRINELIN020F010.DateValue = New Date(CType(0, Long))
        Me.dte010PRINELIN020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte010PRINELIN020F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte010PRINELIN020F010.Location = New System.Drawing.Point(235, 36)
        Me.dte010PRINELIN020F010.Name = "dte010PRINELIN020F010"
        Me.dte010PRINELIN020F010.Size = New System.Drawing.Size(113, 24)
        Me.dte010PRINELIN020F010.TabIndex = 5
        '
        'dte008PRINELIN020F010
        '
        Me.dte008PRINELIN020F010.DateValue = New Date(CType(0, Long))
        Me.dte008PRINELIN020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte008PRINELIN020F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte008PRINELIN020F010.Location = New System.Drawing.Point(98, 36)
        Me.dte008PRINELIN020F010.Name = "dte008PRINELIN020F010"
        Me.dte008PRINELIN020F010.Size = New System.Drawing.Size(113, 24)
        Me.dte008PRINELIN020F010.TabIndex = 3
        Me.dte008PRINELIN020F010.ToDateLinkControl = "dte010PRINELIN020F010"
        '
        'lbl009PRINELIN020F010
        '
        Me.lbl009PRINELIN020F010.AutoSize = True
        Me.lbl009PRINELIN020F010.Location = New System.Drawing.Point(210, 41)
        Me.lbl009PRINELIN020F010.Name = "lbl009PRINELIN020F010"
        Me.lbl009PRINELIN020F010.Size = New System.Drawing.Size(23, 15)
        Me.lbl009PRINELIN020F010.TabIndex = 4
        Me.lbl009PRINELIN020F010.Text = "～"
        '
        'btn011PRINELIN020F010
        '
        Me.btn011PRINELIN020F010.Location = New System.Drawing.Point(450, 15)
        Me.btn011PRINELIN020F010.Name = "btn011PRINELIN020F010"
        Me.btn011PRINELIN020F010.Size = New System.Drawing.Size(85, 40)
        Me.btn011PRINELIN020F010.TabIndex = 6
        Me.btn011PRINELIN020F010.TabStop = False
        Me.btn011PRINELIN020F010.Text = "検索"
        Me.btn011PRINELIN020F010.UseVisualStyleBackColor = True
        '
        'chk007PRINELIN020F010
        '
        Me.chk007PRINELIN020F010.LinkControls = New String() {"dte008PRINELIN020F010", "dte010PRINELIN020F010"}
        Me.chk007PRINELIN020F010.Location = New System.Drawing.Point(9, 39)
        Me.chk007PRINELIN020F010.Name = "chk007PRINELIN020F010"
        Me.chk007PRINELIN020F010.Size = New System.Drawing.Size(81, 19)
        Me.chk007PRINELIN020F010.TabIndex = 2
        Me.chk007PRINELIN020F010.Text = "貸出日"
        Me.chk007PRINELIN020F010.UseVisualStyleBackColor = True
        '
        'chk005PRINELIN020F010
        '
        Me.chk005PRINELIN020F010.LinkControls = New String() {"nud006PRINELIN020F010"}
        Me.chk005PRINELIN020F010.Location = New System.Drawing.Point(9, 13)
        Me.chk005PRINELIN020F010.Name = "chk005PRINELIN020F010"
        Me.chk005PRINELIN020F010.Size = New System.Drawing.Size(91, 19)
        Me.chk005PRINELIN020F010.TabIndex = 0
        Me.chk005PRINELIN020F010.Text = "予定日を"
        Me.chk005PRINELIN020F010.UseVisualStyleBackColor = True
        '
        'grp012PRINELIN020F010
        '
        Me.grp012PRINELIN020F010.Controls.Add(Me.rdo016PRINELIN020F010)
        Me.grp012PRINELIN020F010.Controls.Add(Me.msk015PRINELIN020F010)
        Me.grp012PRINELIN020F010.Controls.Add(Me.rdo014PRINELIN020F010)
        Me.grp012PRINELIN020F010.Controls.Add(Me.rdo013PRINELIN020F010)
        Me.grp012PRINELIN020F010.Location = New System.Drawing.Point(654, 1)
        Me.grp012PRINELIN020F010.Name = "grp012PRINELIN020F010"
        Me.grp012PRINELIN020F010.Size = New System.Drawing.Size(292, 65)
        Me.grp012PRINELIN020F010.TabIndex = 2
        Me.grp012PRINELIN020F010.TabStop = False
        '
        'rdo016PRINELIN020F010
        '
        Me.rdo016PRINELIN020F010.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdo016PRINELIN020F010.Location = New System.Drawing.Point(100, 12)
        Me.rdo016PRINELIN020F010.Name = "rdo016PRINELIN020F010"
        Me.rdo016PRINELIN020F010.Size = New System.Drawing.Size(94, 18)
        Me.rdo016PRINELIN020F010.TabIndex = 4
        Me.rdo016PRINELIN020F010.Text = BYOREKI_NO_TEXT
        Me.rdo016PRINELIN020F010.UseVisualStyleBackColor = True
        '
        'msk015PRINELIN020F010
        '
        Me.msk015PRINELIN020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msk015PRINELIN020F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.msk015PRINELIN020F010.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.msk015PRINELIN020F010.Location = New System.Drawing.Point(9, 36)
        Me.msk015PRINELIN020F010.Mask = "9999999999"
        Me.msk015PRINELIN020F010.Name = "msk015PRINELIN020F010"
        Me.msk015PRINELIN020F010.ResetOnSpace = False
        Me.msk015PRINELIN020F010.Size = New System.Drawing.Size(87, 22)
        Me.msk015PRINELIN020F010.TabIndex = 2
        '
        'rdo014PRINELIN020F010
        '
        Me.rdo014PRINELIN020F010.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdo014PRINELIN020F010.Location = New System.Drawing.Point(195, 12)
        Me.rdo014PRINELIN020F010.Name = "rdo014PRINELIN020F010"
        Me.rdo014PRINELIN020F010.Size = New System.Drawing.Size(94, 18)
        Me.rdo014PRINELIN020F010.TabIndex = 1
        Me.rdo014PRINELIN020F010.Text = "伝票番号"
        Me.rdo014PRINELIN020F010.UseVisualStyleBackColor = True
        '
        'rdo013PRINELIN020F010
        '
        Me.rdo013PRINELIN020F010.Checked = True
        Me.rdo013PRINELIN020F010.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdo013PRINELIN020F010.Location = New System.Drawing.Point(9, 12)
        Me.rdo013PRINELIN020F010.Name = "rdo013PRINELIN020F010"
        Me.rdo013PRINELIN020F010.Size = New System.Drawing.Size(94, 18)
        Me.rdo013PRINELIN020F010.TabIndex = 0
        Me.rdo013PRINELIN020F010.TabStop = True
        Me.rdo013PRINELIN020F010.Text = "患者番号"
        Me.rdo013PRINELIN020F010.UseVisualStyleBackColor = True
        '
        'grp021PRINELIN020F010
        '
        Me.grp021PRINELIN020F010.Controls.Add(Me.rdo022PRINELIN020F010)
        Me.grp021PRINELIN020F010.Controls.Add(Me.rdo024PRINELIN020F010)
        Me.grp021PRINELIN020F010.Controls.Add(Me.rdo025PRINELIN020F010)
        Me.grp021PRINELIN020F010.Controls.Add(Me.rdo023PRINELIN020F010)
        Me.grp021PRINELIN020F010.Location = New System.Drawing.Point(96, 61)
        Me.grp021PRINELIN020F010.Name = "grp021PRINELIN020F010"
        Me.grp021PRINELIN020F010.Size = New System.Drawing.Size(417, 37)
        Me.grp021PRINELIN020F010.TabIndex = 5
        Me.grp021PRINELIN020F010.TabStop = False
        '
        'rdo022PRINELIN020F010
        '
        Me.rdo022PRINELIN020F010.Checked = True
        Me.rdo022PRINELIN020F010.Location = New System.Drawing.Point(9, 12)
        Me.rdo022PRINELIN020F010.Name = "rdo022PRINELIN020F010"
        Me.rdo022PRINELIN020F010.Size = New System.Drawing.Size(109, 18)
        Me.rdo022PRINELIN020F010.TabIndex = 0
        Me.rdo022PRINELIN020F010.TabStop = True
        Me.rdo022PRINELIN020F010.Text = "借用者部門"
        Me.rdo022PRINELIN020F010.UseVisualStyleBackColor = True
        '
        'rdo024PRINELIN020F010
        '
        Me.rdo024PRINELIN020F010.Location = New System.Drawing.Point(227, 12)
        Me.rdo024PRINELIN020F010.Name = "rdo024PRINELIN020F010"
        Me.rdo024PRINELIN020F010.Size = New System.Drawing.Size(95, 18)
        Me.rdo024PRINELIN020F010.TabIndex = 2
        Me.rdo024PRINELIN020F010.Text = "貸出場所"
        Me.rdo024PRINELIN020F010.UseVisualStyleBackColor = True
        '
        'rdo025PRINELIN020F010
        '
        Me.rdo025PRINELIN020F010.Location = New System.Drawing.Point(341, 12)
        Me.rdo025PRINELIN020F010.Name = "rdo025PRINELIN020F010"
        Me.rdo025PRINELIN020F010.Size = New System.Drawing.Size(62, 18)
        Me.rdo025PRINELIN020F010.TabIndex = 3
        Me.rdo025PRINELIN020F010.Text = "なし"
        Me.rdo025PRINELIN020F010.UseVisualStyleBackColor = True
        '
        'rdo023PRINELIN020F010
        '
        Me.rdo023PRINELIN020F010.Location = New System.Drawing.Point(130, 12)
        Me.rdo023PRINELIN020F010.Name = "rdo023PRINELIN020F010"
        Me.rdo023PRINELIN020F010.Size = New System.Drawing.Size(81, 18)
        Me.rdo023PRINELIN020F010.TabIndex = 1
        Me.rdo023PRINELIN020F010.Text = "借用者"
        Me.rdo023PRINELIN020F010.UseVisualStyleBackColor = True
        '
        'grp057PRINELIN020F010
        '
        Me.grp057PRINELIN020F010.Controls.Add(Me.rdo059PRINELIN020F010)
        Me.grp057PRINELIN020F010.Controls.Add(Me.rdo058PRINELIN020F010)
        Me.grp057PRINELIN020F010.Location = New System.Drawing.Point(726, 61)
        Me.grp057PRINELIN020F010.Name = "grp057PRINELIN020F010"
        Me.grp057PRINELIN020F010.Size = New System.Drawing.Size(139, 36)
        Me.grp057PRINELIN020F010.TabIndex = 7
        Me.grp057PRINELIN020F010.TabStop = False
        '
        'rdo059PRINELIN020F010
        '
        Me.rdo059PRINELIN020F010.Location = New System.Drawing.Point(75, 12)
        Me.rdo059PRINELIN020F010.Name = "rdo059PRINELIN020F010"
        Me.rdo059PRINELIN020F010.Size = New System.Drawing.Size(40, 18)
        Me.rdo059PRINELIN020F010.TabIndex = 1
        Me.rdo059PRINELIN020F010.Text = "小"
        Me.rdo059PRINELIN020F010.UseVisualStyleBackColor = True
        '
        'rdo058PRINELIN020F010
        '
        Me.rdo058PRINELIN020F010.Checked = True
        Me.rdo058PRINELIN020F010.Location = New System.Drawing.Point(9, 12)
        Me.rdo058PRINELIN020F010.Name = "rdo058PRINELIN020F010"
        Me.rdo058PRINELIN020F010.Size = New System.Drawing.Size(40, 18)
        Me.rdo058PRINELIN020F010.TabIndex = 0
        Me.rdo058PRINELIN020F010.TabStop = True
        Me.rdo058PRINELIN020F010.Text = "大"
        Me.rdo058PRINELIN020F010.UseVisualStyleBackColor = True
        '
        'btn027PRINELIN020F010
        '
        Me.btn027PRINELIN020F010.Location = New System.Drawing.Point(133, 100)
        Me.btn027PRINELIN020F010.Name = "btn027PRINELIN020F010"
        Me.btn027PRINELIN020F010.Size = New System.Drawing.Size(125, 23)
        Me.btn027PRINELIN020F010.TabIndex = 9
        Me.btn027PRINELIN020F010.TabStop = False
        Me.btn027PRINELIN020F010.Text = "全解除"
        Me.btn027PRINELIN020F010.UseVisualStyleBackColor = True
        '
        'c01035PRINELIN020F010
        '
        Me.c01035PRINELIN020F010.DataPropertyName = "SELECTED"
        Me.c01035PRINELIN020F010.FalseValue = "0"
        Me.c01035PRINELIN020F010.Frozen = True
        Me.c01035PRINELIN020F010.HeaderText = ""
        Me.c01035PRINELIN020F010.Name = COL_SELECTED
        Me.c01035PRINELIN020F010.ReadOnly = True
        Me.c01035PRINELIN020F010.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c01035PRINELIN020F010.TrueValue = "-1"
        Me.c01035PRINELIN020F010.Width = 25
        '
        'c02035PRINELIN020F010
        '
        Me.c02035PRINELIN020F010.DataPropertyName = "MNGITEM_RNM"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        Me.c02035PRINELIN020F010.DefaultCellStyle = DataGridViewCellStyle4
        Me.c02035PRINELIN020F010.Frozen = True
        Me.c02035PRINELIN020F010.HeaderText = "物"
        Me.c02035PRINELIN020F010.Name = "c02035PRINELIN020F010"
        Me.c02035PRINELIN020F010.ReadOnly = True
        Me.c02035PRINELIN020F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c02035PRINELIN020F010.ToolTipText = "貸出物"
        Me.c02035PRINELIN020F010.Width = 60
        '
        'c05035PRINELIN020F010
        '
        Me.c05035PRINELIN020F010.DataPropertyName = "DIV1_RNM"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c05035PRINELIN020F010.DefaultCellStyle = DataGridViewCellStyle5
        Me.c05035PRINELIN020F010.Frozen = True
        Me.c05035PRINELIN020F010.HeaderText = DIV1_TEXT
        Me.c05035PRINELIN020F010.Name = COL_DIV1_RNM
        Me.c05035PRINELIN020F010.ReadOnly = True
        Me.c05035PRINELIN020F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c05035PRINELIN020F010.ToolTipText = DIV1_TEXT
        Me.c05035PRINELIN020F010.Width = 95
        '
        'c06035PRINELIN020F010
        '
        Me.c06035PRINELIN020F010.DataPropertyName = "DIV2_RNM"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c06035PRINELIN020F010.DefaultCellStyle = DataGridViewCellStyle6
        Me.c06035PRINELIN020F010.Frozen = True
        Me.c06035PRINELIN020F010.HeaderText = DIV2_TEXT
        Me.c06035PRINELIN020F010.Name = COL_DIV2_RNM
        Me.c06035PRINELIN020F010.ReadOnly = True
        Me.c06035PRINELIN020F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c06035PRINELIN020F010.ToolTipText = DIV2_TEXT
        Me.c06035PRINELIN020F010.Width = 95
        '
        'c20035PRINELIN020F010
        '
        Me.c20035PRINELIN020F010.DataPropertyName = "DATE1"
        Me.c20035PRINELIN020F010.HeaderText = DATE1_TEXT
        Me.c20035PRINELIN020F010.Name = COL_DATE1_RNM
        Me.c20035PRINELIN020F010.ReadOnly = True
        Me.c20035PRINELIN020F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c20035PRINELIN020F010.ToolTipText = DATE1_TEXT
        Me.c20035PRINELIN020F010.Visible = False
        Me.c20035PRINELIN020F010.Width = 95
        '
        'c21035PRINELIN020F010
        '
        Me.c21035PRINELIN020F010.DataPropertyName = "DATE2"
        Me.c21035PRINELIN020F010.HeaderText = DATE2_TEXT
        Me.c21035PRINELIN020F010.Name = COL_DATE2_RNM
        Me.c21035PRINELIN020F010.ReadOnly = True
        Me.c21035PRINELIN020F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c21035PRINELIN020F010.ToolTipText = DATE2_TEXT
        Me.c21035PRINELIN020F010.Visible = False
        Me.c21035PRINELIN020F010.Width = 95
        '
        'c03035PRINELIN020F010
        '
        Me.c03035PRINELIN020F010.DataPropertyName = "PATIENT_NO"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        Me.c03035PRINELIN020F010.DefaultCellStyle = DataGridViewCellStyle7
        Me.c03035PRINELIN020F010.HeaderText = "患者番号"
        Me.c03035PRINELIN020F010.Name = "c03035PRINELIN020F010"
        Me.c03035PRINELIN020F010.ReadOnly = True
        Me.c03035PRINELIN020F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c03035PRINELIN020F010.ToolTipText = "患者番号"
        Me.c03035PRINELIN020F010.Width = 90
        '
        'c04035PRINELIN020F010
        '
        Me.c04035PRINELIN020F010.DataPropertyName = "BYOREKI_NO"
        Me.c04035PRINELIN020F010.HeaderText = BYOREKI_NO_TEXT
        Me.c04035PRINELIN020F010.Name = COL_BYOREKI_NO
        Me.c04035PRINELIN020F010.ReadOnly = True
        Me.c04035PRINELIN020F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c04035PRINELIN020F010.ToolTipText = BYOREKI_NO_TEXT
        Me.c04035PRINELIN020F010.Width = 90
        '
        'c22035PRINELIN020F010
        '
        Me.c22035PRINELIN020F010.DataPropertyName = "PATIENT_NM"
        Me.c22035PRINELIN020F010.HeaderText = "氏名"
        Me.c22035PRINELIN020F010.Name = "c22035PRINELIN020F010"
        Me.c22035PRINELIN020F010.ReadOnly = True
        Me.c22035PRINELIN020F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c22035PRINELIN020F010.ToolTipText = "氏名"
        Me.c22035PRINELIN020F010.Visible = False
        Me.c22035PRINELIN020F010.Width = 120
        '
        'c07035PRINELIN020F010
        '
        Me.c07035PRINELIN020F010.DataPropertyName = "ISSUE_DT"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        Me.c07035PRINELIN020F010.DefaultCellStyle = DataGridViewCellStyle8
        Me.c07035PRINELIN020F010.HeaderText = "貸出日"
        Me.c07035PRINELIN020F010.Name = "c07035PRINELIN020F010"
        Me.c07035PRINELIN020F010.ReadOnly = True
        Me.c07035PRINELIN020F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c07035PRINELIN020F010.ToolTipText = "貸出日"
        Me.c07035PRINELIN020F010.Width = 90
        '
        'c08035PRINELIN020F010
        '
        Me.c08035PRINELIN020F010.DataPropertyName = "LENDAIM_RNM"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        Me.c08035PRINELIN020F010.DefaultCellStyle = DataGridViewCellStyle9
        Me.c08035PRINELIN020F010.HeaderText = "目的"
        Me.c08035PRINELIN020F010.Name = "c08035PRINELIN020F010"
        Me.c08035PRINELIN020F010.ReadOnly = True
        Me.c08035PRINELIN020F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c08035PRINELIN020F010.ToolTipText = "目的"
        Me.c08035PRINELIN020F010.Width = 60
        '
        'c09035PRINELIN020F010
        '
        Me.c09035PRINELIN020F010.DataPropertyName = "LCT_NM"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        Me.c09035PRINELIN020F010.DefaultCellStyle = DataGridViewCellStyle10
        Me.c09035PRINELIN020F010.HeaderText = "貸場"
        Me.c09035PRINELIN020F010.Name = CST_CLM_LCT_NM
        Me.c09035PRINELIN020F010.ReadOnly = True
        Me.c09035PRINELIN020F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c09035PRINELIN020F010.ToolTipText = "貸出場所"
        Me.c09035PRINELIN020F010.Width = 120
        '
        'c10035PRINELIN020F010
        '
        Me.c10035PRINELIN020F010.DataPropertyName = "STAFFDIV_RNM"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c10035PRINELIN020F010.DefaultCellStyle = DataGridViewCellStyle11
        Me.c10035PRINELIN020F010.HeaderText = "部門"
        Me.c10035PRINELIN020F010.Name = CST_CLM_STAFFDIV_RNM
        Me.c10035PRINELIN020F010.ReadOnly = True
        Me.c10035PRINELIN020F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c10035PRINELIN020F010.ToolTipText = "借用者部門"
        Me.c10035PRINELIN020F010.Width = 60
        '
        'c11035PRINELIN020F010
        '
        Me.c11035PRINELIN020F010.DataPropertyName = "BORROWER_NM"
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        Me.c11035PRINELIN020F010.DefaultCellStyle = DataGridViewCellStyle12
        Me.c11035PRINELIN020F010.HeaderText = "借用者"
        Me.c11035PRINELIN020F010.Name = CST_CLM_BORROWER_NM
        Me.c11035PRINELIN020F010.ReadOnly = True
        Me.c11035PRINELIN020F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c11035PRINELIN020F010.ToolTipText = "借用者"
        Me.c11035PRINELIN020F010.Width = 120
        '
        'c12035PRINELIN020F010
        '
        Me.c12035PRINELIN020F010.DataPropertyName = "EXPECTBACK_DT"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        Me.c12035PRINELIN020F010.DefaultCellStyle = DataGridViewCellStyle13
        Me.c12035PRINELIN020F010.HeaderText = "返却予定"
        Me.c12035PRINELIN020F010.Name = "c12035PRINELIN020F010"
        Me.c12035PRINELIN020F010.ReadOnly = True
        Me.c12035PRINELIN020F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c12035PRINELIN020F010.ToolTipText = "返却予定日"
        Me.c12035PRINELIN020F010.Width = 90
        '
        'c13035PRINELIN020F010
        '
        Me.c13035PRINELIN020F010.DataPropertyName = "URGEDBACK_DT"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        Me.c13035PRINELIN020F010.DefaultCellStyle = DataGridViewCellStyle14
        Me.c13035PRINELIN020F010.HeaderText = "返却督促"
        Me.c13035PRINELIN020F010.Name = "c13035PRINELIN020F010"
        Me.c13035PRINELIN020F010.ReadOnly = True
        Me.c13035PRINELIN020F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c13035PRINELIN020F010.ToolTipText = "返却督促日"
        Me.c13035PRINELIN020F010.Width = 90
        '
        'c14035PRINELIN020F010
        '
        Me.c14035PRINELIN020F010.DataPropertyName = "MNGSTATUS_RNM"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        Me.c14035PRINELIN020F010.DefaultCellStyle = DataGridViewCellStyle15
        Me.c14035PRINELIN020F010.HeaderText = "状況"
        Me.c14035PRINELIN020F010.Name = COL_MNGSTATUS_RNM
        Me.c14035PRINELIN020F010.ReadOnly = True
        Me.c14035PRINELIN020F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c14035PRINELIN020F010.ToolTipText = "管理状況"
        Me.c14035PRINELIN020F010.Width = 60
        '
        'c15035PRINELIN020F010
        '
        Me.c15035PRINELIN020F010.DataPropertyName = "PASTDAY"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Format = "N0"
        DataGridViewCellStyle16.NullValue = "''"
        Me.c15035PRINELIN020F010.DefaultCellStyle = DataGridViewCellStyle16
        Me.c15035PRINELIN020F010.HeaderText = "遅延"
        Me.c15035PRINELIN020F010.Name = "c15035PRINELIN020F010"
        Me.c15035PRINELIN020F010.ReadOnly = True
        Me.c15035PRINELIN020F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c15035PRINELIN020F010.ToolTipText = "遅延"
        Me.c15035PRINELIN020F010.Width = 45
        '
        'c16035PRINELIN020F010
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        Me.c16035PRINELIN020F010.DefaultCellStyle = DataGridViewCellStyle17
        Me.c16035PRINELIN020F010.HeaderText = ""
        Me.c16035PRINELIN020F010.ImageIdx = XCM.clsBmp.Enum_BmpType.TrushCan
        Me.c16035PRINELIN020F010.Name = COL_TRUSHCAN
        Me.c16035PRINELIN020F010.ReadOnly = True
        Me.c16035PRINELIN020F010.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c16035PRINELIN020F010.Width = 21
        '
        'c17035PRINELIN020F010
        '
        Me.c17035PRINELIN020F010.DataPropertyName = "MNGITEM_CD"
        Me.c17035PRINELIN020F010.HeaderText = ""
        Me.c17035PRINELIN020F010.Name = COL_MNGITEM_CD
        Me.c17035PRINELIN020F010.ReadOnly = True
        Me.c17035PRINELIN020F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c17035PRINELIN020F010.Visible = False
        '
        'c18035PRINELIN020F010
        '
        Me.c18035PRINELIN020F010.DataPropertyName = "UPDATED"
        Me.c18035PRINELIN020F010.HeaderText = ""
        Me.c18035PRINELIN020F010.Name = COL_UPDATED
        Me.c18035PRINELIN020F010.ReadOnly = True
        Me.c18035PRINELIN020F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c18035PRINELIN020F010.Visible = False
        '
        'c19035PRINELIN020F010
        '
        Me.c19035PRINELIN020F010.DataPropertyName = "MNGSTATUS_CD"
        Me.c19035PRINELIN020F010.HeaderText = ""
        Me.c19035PRINELIN020F010.Name = COL_MNGSTATUS_CD
        Me.c19035PRINELIN020F010.ReadOnly = True
        Me.c19035PRINELIN020F010.Visible = False
        '
        'PRINELIN020F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1188, 696)
        Me.Controls.Add(Me.tab001PRINELIN020F010)
        Me.HeaderButtonCount = 1
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "PRINELIN020F010"
        Me.Text = "督促"
        Me.Title = "督 促"
        Me.Controls.SetChildIndex(Me.pnl001PRINELIN000F010, 0)
        Me.Controls.SetChildIndex(Me.tab001PRINELIN020F010, 0)
        Me.pnl001PRINELIN000F010.ResumeLayout(False)
        Me.pnl001PRINELIN000F010.PerformLayout()
        Me.tab001PRINELIN020F010.ResumeLayout(False)
        Me.tpg002PRINELIN020F010.ResumeLayout(False)
        Me.tpg002PRINELIN020F010.PerformLayout()
        Me.pnl062PRINELIN020F010.ResumeLayout(False)
        Me.pnl061PRINELIN020F010.ResumeLayout(False)
        Me.grp052PRINELIN020F010.ResumeLayout(False)
        Me.grp048PRINELIN020F010.ResumeLayout(False)
        CType(Me.dgv035PRINELIN020F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp004PRINELIN020F010.ResumeLayout(False)
        Me.grp004PRINELIN020F010.PerformLayout()
        CType(Me.nud006PRINELIN020F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp012PRINELIN020F010.ResumeLayout(False)
        Me.grp012PRINELIN020F010.PerformLayout()
        Me.grp021PRINELIN020F010.ResumeLayout(False)
        Me.grp057PRINELIN020F010.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
