Partial Class PRINELIN010F020
    Inherits PRINELIN000F010

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tab001PRINELIN010F020 = New System.Windows.Forms.TabControl
        Me.tpg002PRINELIN010F020 = New System.Windows.Forms.TabPage
        Me.msk004PRINELIN010F020 = New XCM.BT_Mask
        Me.lik007PRINELIN010F020 = New XCM.BT_Like
        Me.cmb013PRINELIN010F020 = New XCM.BT_MultiComboBox
        Me.lbl014PRINELIN010F020 = New System.Windows.Forms.Label
        Me.txt006PRINELIN010F020 = New XCM.BT_TextBox
        Me.chk012PRINELIN010F020 = New XCM.BT_CheckBox
        Me.chk005PRINELIN010F020 = New XCM.BT_CheckBox
        Me.chk003PRINELIN010F020 = New XCM.BT_CheckBox
        Me.tpg015PRINELIN010F020 = New System.Windows.Forms.TabPage
        Me.lbl072PRINELIN010F020 = New System.Windows.Forms.Label
        Me.msk079PRINELIN010F020 = New XCM.BT_Mask
        Me.chk078PRINELIN010F020 = New XCM.BT_CheckBox
        Me.lbl075PRINELIN010F020 = New System.Windows.Forms.Label
        Me.dte076PRINELIN010F020 = New XCM.BT_Date
        Me.btn044PRINELIN010F020 = New System.Windows.Forms.Button
        Me.lbl043PRINELIN010F020 = New System.Windows.Forms.Label
        Me.cmb042PRINELIN010F020 = New XCM.BT_MultiComboBox
        Me.dte040PRINELIN010F020 = New XCM.BT_Date
        Me.dte036PRINELIN010F020 = New XCM.BT_Date
        Me.dte038PRINELIN010F020 = New XCM.BT_Date
        Me.dte034PRINELIN010F020 = New XCM.BT_Date
        Me.lbl039PRINELIN010F020 = New System.Windows.Forms.Label
        Me.lbl035PRINELIN010F020 = New System.Windows.Forms.Label
        Me.chk041PRINELIN010F020 = New XCM.BT_CheckBox
        Me.chk037PRINELIN010F020 = New XCM.BT_CheckBox
        Me.chk033PRINELIN010F020 = New XCM.BT_CheckBox
        Me.chk030PRINELIN010F020 = New XCM.BT_CheckBox
        Me.chk027PRINELIN010F020 = New XCM.BT_CheckBox
        Me.cmb017PRINELIN010F020 = New XCM.BT_MultiComboBox
        Me.cmb028PRINELIN010F020 = New XCM.BT_MultiComboBox
        Me.cmb031PRINELIN010F020 = New XCM.BT_MultiComboBox
        Me.lbl018PRINELIN010F020 = New System.Windows.Forms.Label
        Me.lbl029PRINELIN010F020 = New System.Windows.Forms.Label
        Me.lbl032PRINELIN010F020 = New System.Windows.Forms.Label
        Me.chk023PRINELIN010F020 = New XCM.BT_CheckBox
        Me.chk019PRINELIN010F020 = New XCM.BT_CheckBox
        Me.chk016PRINELIN010F020 = New System.Windows.Forms.CheckBox
        Me.dte071PRINELIN010F020 = New XCM.BT_Date
        Me.dte073PRINELIN010F020 = New XCM.BT_Date
        Me.cmb020PRINELIN010F020 = New XCM.BT_MultiComboBox
        Me.txt022PRINELIN010F020 = New XCM.BT_TextBox
        Me.lbl021PRINELIN010F020 = New System.Windows.Forms.Label
        Me.dte074PRINELIN010F020 = New XCM.BT_Date
        Me.cmb024PRINELIN010F020 = New XCM.BT_MultiComboBox
        Me.txt026PRINELIN010F020 = New XCM.BT_TextBox
        Me.lbl025PRINELIN010F020 = New System.Windows.Forms.Label
        Me.tpg045PRINELIN010F020 = New System.Windows.Forms.TabPage
        Me.txt102PRINELIN010F020 = New XCM.BT_TextBox
        Me.txt095PRINELIN010F020 = New XCM.BT_TextBox
        Me.lik103PRINELIN010F020 = New XCM.BT_Like
        Me.chk101PRINELIN010F020 = New XCM.BT_CheckBox
        Me.lik096PRINELIN010F020 = New XCM.BT_Like
        Me.chk094PRINELIN010F020 = New XCM.BT_CheckBox
        Me.msk050PRINELIN010F020 = New XCM.BT_Mask
        Me.btn068PRINELIN010F020 = New System.Windows.Forms.Button
        Me.lbl067PRINELIN010F020 = New System.Windows.Forms.Label
        Me.cmb066PRINELIN010F020 = New XCM.BT_MultiComboBox
        Me.dte054PRINELIN010F020 = New XCM.BT_Date
        Me.dte064PRINELIN010F020 = New XCM.BT_Date
        Me.dte062PRINELIN010F020 = New XCM.BT_Date
        Me.dte052PRINELIN010F020 = New XCM.BT_Date
        Me.lbl063PRINELIN010F020 = New System.Windows.Forms.Label
        Me.chk065PRINELIN010F020 = New XCM.BT_CheckBox
        Me.chk061PRINELIN010F020 = New XCM.BT_CheckBox
        Me.chk058PRINELIN010F020 = New XCM.BT_CheckBox
        Me.chk055PRINELIN010F020 = New XCM.BT_CheckBox
        Me.cmb056PRINELIN010F020 = New XCM.BT_MultiComboBox
        Me.cmb059PRINELIN010F020 = New XCM.BT_MultiComboBox
        Me.lbl057PRINELIN010F020 = New System.Windows.Forms.Label
        Me.lbl060PRINELIN010F020 = New System.Windows.Forms.Label
        Me.lbl053PRINELIN010F020 = New System.Windows.Forms.Label
        Me.chk051PRINELIN010F020 = New XCM.BT_CheckBox
        Me.chk049PRINELIN010F020 = New XCM.BT_CheckBox
        Me.nud078PRINELIN010F020 = New XCM.BT_NumericUpDown
        Me.lbl079PRINELIN010F020 = New System.Windows.Forms.Label
        Me.chk077PRINELIN010F020 = New XCM.BT_CheckBox
        Me.lbl070PRINELIN010F020 = New System.Windows.Forms.Label
        Me.pnl001PRINELIN000F010.SuspendLayout()
        Me.tab001PRINELIN010F020.SuspendLayout()
        Me.tpg002PRINELIN010F020.SuspendLayout()
        Me.tpg015PRINELIN010F020.SuspendLayout()
        Me.tpg045PRINELIN010F020.SuspendLayout()
        CType(Me.nud078PRINELIN010F020, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn006PRINELIN000F010
        '
        Me.btn006PRINELIN000F010.Location = New System.Drawing.Point(753, 7)
        Me.btn006PRINELIN000F010.TabIndex = 1
        Me.btn006PRINELIN000F010.Text = "検索" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&S)"
        '
        'btn003PRINELIN000F010
        '
        Me.btn003PRINELIN000F010.Location = New System.Drawing.Point(-1801, 8)
        Me.btn003PRINELIN000F010.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        '
        'btn004PRINELIN000F010
        '
        Me.btn004PRINELIN000F010.Location = New System.Drawing.Point(-1706, 8)
        Me.btn004PRINELIN000F010.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        '
        'btn005PRINELIN000F010
        '
        Me.btn005PRINELIN000F010.Location = New System.Drawing.Point(-1611, 8)
        Me.btn005PRINELIN000F010.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        '
        'btn007PRINELIN000F010
        '
        Me.btn007PRINELIN000F010.CausesValidation = False
        Me.btn007PRINELIN000F010.Location = New System.Drawing.Point(844, 7)
        Me.btn007PRINELIN000F010.TabIndex = 2
        Me.btn007PRINELIN000F010.TabStop = False
        Me.btn007PRINELIN000F010.Text = "閉じる" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F12)"
        '
        'lbl002PRINELIN000F010
        '
        Me.lbl002PRINELIN000F010.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lbl002PRINELIN000F010.Size = New System.Drawing.Size(97, 35)
        Me.lbl002PRINELIN000F010.Text = "検 索"
        '
        'pnl001PRINELIN000F010
        '
        Me.pnl001PRINELIN000F010.Size = New System.Drawing.Size(936, 55)
        '
        'tab001PRINELIN010F020
        '
        Me.tab001PRINELIN010F020.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tab001PRINELIN010F020.Controls.Add(Me.tpg002PRINELIN010F020)
        Me.tab001PRINELIN010F020.Controls.Add(Me.tpg015PRINELIN010F020)
        Me.tab001PRINELIN010F020.Controls.Add(Me.tpg045PRINELIN010F020)
        Me.tab001PRINELIN010F020.Location = New System.Drawing.Point(2, 95)
        Me.tab001PRINELIN010F020.Name = "tab001PRINELIN010F020"
        Me.tab001PRINELIN010F020.SelectedIndex = 0
        Me.tab001PRINELIN010F020.Size = New System.Drawing.Size(936, 264)
        Me.tab001PRINELIN010F020.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tab001PRINELIN010F020.TabIndex = 4
        '
        'tpg002PRINELIN010F020
        '
        Me.tpg002PRINELIN010F020.BackColor = System.Drawing.SystemColors.Control
        Me.tpg002PRINELIN010F020.Controls.Add(Me.msk004PRINELIN010F020)
        Me.tpg002PRINELIN010F020.Controls.Add(Me.lik007PRINELIN010F020)
        Me.tpg002PRINELIN010F020.Controls.Add(Me.cmb013PRINELIN010F020)
        Me.tpg002PRINELIN010F020.Controls.Add(Me.lbl014PRINELIN010F020)
        Me.tpg002PRINELIN010F020.Controls.Add(Me.txt006PRINELIN010F020)
        Me.tpg002PRINELIN010F020.Controls.Add(Me.chk012PRINELIN010F020)
        Me.tpg002PRINELIN010F020.Controls.Add(Me.chk005PRINELIN010F020)
        Me.tpg002PRINELIN010F020.Controls.Add(Me.chk003PRINELIN010F020)
        Me.tpg002PRINELIN010F020.Location = New System.Drawing.Point(4, 24)
        Me.tpg002PRINELIN010F020.Name = "tpg002PRINELIN010F020"
        Me.tpg002PRINELIN010F020.Padding = New System.Windows.Forms.Padding(3)
        Me.tpg002PRINELIN010F020.Size = New System.Drawing.Size(928, 236)
        Me.tpg002PRINELIN010F020.TabIndex = 0
        Me.tpg002PRINELIN010F020.Text = "基本情報"
        '
        'msk004PRINELIN010F020
        '
        Me.msk004PRINELIN010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msk004PRINELIN010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.msk004PRINELIN010F020.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.msk004PRINELIN010F020.Location = New System.Drawing.Point(129, 11)
        Me.msk004PRINELIN010F020.Mask = "9999999999"
        Me.msk004PRINELIN010F020.Name = "msk004PRINELIN010F020"
        Me.msk004PRINELIN010F020.ResetOnSpace = False
        Me.msk004PRINELIN010F020.Size = New System.Drawing.Size(87, 22)
        Me.msk004PRINELIN010F020.TabIndex = 1
        '
        'lik007PRINELIN010F020
        '
        Me.lik007PRINELIN010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lik007PRINELIN010F020.LinkNextFocusControl = "txt006PRINELIN010F020"
        Me.lik007PRINELIN010F020.Location = New System.Drawing.Point(355, 39)
        Me.lik007PRINELIN010F020.Margin = New System.Windows.Forms.Padding(4)
        Me.lik007PRINELIN010F020.Name = "lik007PRINELIN010F020"
        Me.lik007PRINELIN010F020.Size = New System.Drawing.Size(193, 22)
        Me.lik007PRINELIN010F020.TabIndex = 4
        Me.lik007PRINELIN010F020.TabStop = False
        '
        'cmb013PRINELIN010F020
        '
        Me.cmb013PRINELIN010F020.ColWidths = New String() {"1", "8"}
        Me.cmb013PRINELIN010F020.DisplayMember = "GENDER_CD"
        Me.cmb013PRINELIN010F020.DisplayMemberEx = "GENDER_NM"
        Me.cmb013PRINELIN010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb013PRINELIN010F020.DropDownWidth = 37
        Me.cmb013PRINELIN010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb013PRINELIN010F020.FormattingEnabled = True
        Me.cmb013PRINELIN010F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb013PRINELIN010F020.LinkControl = "lbl014PRINELIN010F020"
        Me.cmb013PRINELIN010F020.Location = New System.Drawing.Point(129, 63)
        Me.cmb013PRINELIN010F020.MaxLength = 1
        Me.cmb013PRINELIN010F020.Name = "cmb013PRINELIN010F020"
        Me.cmb013PRINELIN010F020.Size = New System.Drawing.Size(49, 23)
        Me.cmb013PRINELIN010F020.TabIndex = 6
        Me.cmb013PRINELIN010F020.ValueMember = "GENDER_CD"
        '
        'lbl014PRINELIN010F020
        '
        Me.lbl014PRINELIN010F020.AutoEllipsis = True
        Me.lbl014PRINELIN010F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl014PRINELIN010F020.Location = New System.Drawing.Point(181, 64)
        Me.lbl014PRINELIN010F020.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl014PRINELIN010F020.Name = "lbl014PRINELIN010F020"
        Me.lbl014PRINELIN010F020.Size = New System.Drawing.Size(102, 21)
        Me.lbl014PRINELIN010F020.TabIndex = 7
        Me.lbl014PRINELIN010F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt006PRINELIN010F020
        '
        Me.txt006PRINELIN010F020.ImeMode = System.Windows.Forms.ImeMode.Katakana
        Me.txt006PRINELIN010F020.Location = New System.Drawing.Point(129, 37)
        Me.txt006PRINELIN010F020.MaxLength = 20
        Me.txt006PRINELIN010F020.Name = "txt006PRINELIN010F020"
        Me.txt006PRINELIN010F020.Size = New System.Drawing.Size(219, 22)
        Me.txt006PRINELIN010F020.TabIndex = 3
        '
        'chk012PRINELIN010F020
        '
        Me.chk012PRINELIN010F020.LinkControls = New String() {"cmb013PRINELIN010F020"}
        Me.chk012PRINELIN010F020.Location = New System.Drawing.Point(20, 65)
        Me.chk012PRINELIN010F020.Name = "chk012PRINELIN010F020"
        Me.chk012PRINELIN010F020.Size = New System.Drawing.Size(106, 19)
        Me.chk012PRINELIN010F020.TabIndex = 5
        Me.chk012PRINELIN010F020.Text = "性別"
        Me.chk012PRINELIN010F020.UseVisualStyleBackColor = True
        '
        'chk005PRINELIN010F020
        '
        Me.chk005PRINELIN010F020.LinkControls = New String() {"txt006PRINELIN010F020", "lik007PRINELIN010F020"}
        Me.chk005PRINELIN010F020.Location = New System.Drawing.Point(20, 39)
        Me.chk005PRINELIN010F020.Name = "chk005PRINELIN010F020"
        Me.chk005PRINELIN010F020.Size = New System.Drawing.Size(106, 19)
        Me.chk005PRINELIN010F020.TabIndex = 2
        Me.chk005PRINELIN010F020.Text = "氏名カナ"
        Me.chk005PRINELIN010F020.UseVisualStyleBackColor = True
        '
        'chk003PRINELIN010F020
        '
        Me.chk003PRINELIN010F020.LinkControls = New String() {"msk004PRINELIN010F020"}
        Me.chk003PRINELIN010F020.Location = New System.Drawing.Point(20, 13)
        Me.chk003PRINELIN010F020.Name = "chk003PRINELIN010F020"
        Me.chk003PRINELIN010F020.Size = New System.Drawing.Size(106, 19)
        Me.chk003PRINELIN010F020.TabIndex = 0
        Me.chk003PRINELIN010F020.Text = "患者番号"
        Me.chk003PRINELIN010F020.UseVisualStyleBackColor = True
        '
        'tpg015PRINELIN010F020
        '
        Me.tpg015PRINELIN010F020.BackColor = System.Drawing.SystemColors.Control
        Me.tpg015PRINELIN010F020.Controls.Add(Me.lbl072PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Controls.Add(Me.msk079PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Controls.Add(Me.chk078PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Controls.Add(Me.lbl075PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Controls.Add(Me.dte076PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Controls.Add(Me.btn044PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Controls.Add(Me.lbl043PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Controls.Add(Me.cmb042PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Controls.Add(Me.dte040PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Controls.Add(Me.dte036PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Controls.Add(Me.dte038PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Controls.Add(Me.dte034PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Controls.Add(Me.lbl039PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Controls.Add(Me.lbl035PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Controls.Add(Me.chk041PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Controls.Add(Me.chk037PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Controls.Add(Me.chk033PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Controls.Add(Me.chk030PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Controls.Add(Me.chk027PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Controls.Add(Me.cmb017PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Controls.Add(Me.cmb028PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Controls.Add(Me.cmb031PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Controls.Add(Me.lbl018PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Controls.Add(Me.lbl029PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Controls.Add(Me.lbl032PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Controls.Add(Me.chk023PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Controls.Add(Me.chk019PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Controls.Add(Me.chk016PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Controls.Add(Me.dte071PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Controls.Add(Me.dte073PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Controls.Add(Me.cmb020PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Controls.Add(Me.txt022PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Controls.Add(Me.lbl021PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Controls.Add(Me.dte074PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Controls.Add(Me.cmb024PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Controls.Add(Me.txt026PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Controls.Add(Me.lbl025PRINELIN010F020)
        Me.tpg015PRINELIN010F020.Location = New System.Drawing.Point(4, 24)
        Me.tpg015PRINELIN010F020.Name = "tpg015PRINELIN010F020"
        Me.tpg015PRINELIN010F020.Padding = New System.Windows.Forms.Padding(3)
        Me.tpg015PRINELIN010F020.Size = New System.Drawing.Size(928, 236)
        Me.tpg015PRINELIN010F020.TabIndex = 1
        Me.tpg015PRINELIN010F020.Text = "管理物情報"
        '
        'lbl072PRINELIN010F020
        '
        Me.lbl072PRINELIN010F020.AutoSize = True
        Me.lbl072PRINELIN010F020.Location = New System.Drawing.Point(241, 41)
        Me.lbl072PRINELIN010F020.Name = "lbl072PRINELIN010F020"
        Me.lbl072PRINELIN010F020.Size = New System.Drawing.Size(23, 15)
        Me.lbl072PRINELIN010F020.TabIndex = 16
        Me.lbl072PRINELIN010F020.Text = "～"
        '
        'msk079PRINELIN010F020
        '
        Me.msk079PRINELIN010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msk079PRINELIN010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.msk079PRINELIN010F020.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.msk079PRINELIN010F020.Location = New System.Drawing.Point(129, 89)
        Me.msk079PRINELIN010F020.Mask = "CCCCCCCCCC"
        Me.msk079PRINELIN010F020.MaskMode = XCM.BT_Mask.Enm_MaskMode.AlphaNumric
        Me.msk079PRINELIN010F020.Name = "msk079PRINELIN010F020"
        Me.msk079PRINELIN010F020.Size = New System.Drawing.Size(87, 22)
        Me.msk079PRINELIN010F020.TabIndex = 11
        '
        'chk078PRINELIN010F020
        '
        Me.chk078PRINELIN010F020.LinkControls = New String() {"msk079PRINELIN010F020"}
        Me.chk078PRINELIN010F020.Location = New System.Drawing.Point(20, 91)
        Me.chk078PRINELIN010F020.Name = "chk078PRINELIN010F020"
        Me.chk078PRINELIN010F020.Size = New System.Drawing.Size(106, 19)
        Me.chk078PRINELIN010F020.TabIndex = 10
        Me.chk078PRINELIN010F020.Text = BYOREKI_NO_TEXT
        Me.chk078PRINELIN010F020.UseVisualStyleBackColor = True
        '
        'lbl075PRINELIN010F020
        '
        Me.lbl075PRINELIN010F020.AutoSize = True
        Me.lbl075PRINELIN010F020.Location = New System.Drawing.Point(241, 67)
        Me.lbl075PRINELIN010F020.Name = "lbl075PRINELIN010F020"
        Me.lbl075PRINELIN010F020.Size = New System.Drawing.Size(23, 15)
        Me.lbl075PRINELIN010F020.TabIndex = 19
        Me.lbl075PRINELIN010F020.Text = "～"
        '
        'dte076PRINELIN010F020
        '
        Me.dte076PRINELIN010F020.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.dte076PRINELIN010F020.DateValue = New Date(CType(0, Long))
        Me.dte076PRINELIN010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte076PRINELIN010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte076PRINELIN010F020.Location = New System.Drawing.Point(266, 62)
        Me.dte076PRINELIN010F020.Margin = New System.Windows.Forms.Padding(0)
        Me.dte076PRINELIN010F020.Name = "dte076PRINELIN010F020"
        Me.dte076PRINELIN010F020.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte076PRINELIN010F020.Size = New System.Drawing.Size(115, 24)
        Me.dte076PRINELIN010F020.TabIndex = 9
        '
        'btn044PRINELIN010F020
        '
        Me.btn044PRINELIN010F020.Location = New System.Drawing.Point(500, 115)
        Me.btn044PRINELIN010F020.Name = "btn044PRINELIN010F020"
        Me.btn044PRINELIN010F020.Size = New System.Drawing.Size(85, 23)
        Me.btn044PRINELIN010F020.TabIndex = 26
        Me.btn044PRINELIN010F020.TabStop = False
        Me.btn044PRINELIN010F020.Text = "医師"
        Me.btn044PRINELIN010F020.UseVisualStyleBackColor = True
        '
        'lbl043PRINELIN010F020
        '
        Me.lbl043PRINELIN010F020.AutoEllipsis = True
        Me.lbl043PRINELIN010F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl043PRINELIN010F020.Location = New System.Drawing.Point(688, 115)
        Me.lbl043PRINELIN010F020.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl043PRINELIN010F020.Name = "lbl043PRINELIN010F020"
        Me.lbl043PRINELIN010F020.Size = New System.Drawing.Size(170, 21)
        Me.lbl043PRINELIN010F020.TabIndex = 28
        Me.lbl043PRINELIN010F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb042PRINELIN010F020
        '
        Me.cmb042PRINELIN010F020.ColWidths = New String() {"8", "40"}
        Me.cmb042PRINELIN010F020.DisplayMember = "STAFF_CD"
        Me.cmb042PRINELIN010F020.DisplayMemberEx = "STAFF_NM"
        Me.cmb042PRINELIN010F020.DoctorFlg = True
        Me.cmb042PRINELIN010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb042PRINELIN010F020.DropDownWidth = 204
        Me.cmb042PRINELIN010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb042PRINELIN010F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb042PRINELIN010F020.LinkControl = "lbl043PRINELIN010F020"
        Me.cmb042PRINELIN010F020.Location = New System.Drawing.Point(588, 115)
        Me.cmb042PRINELIN010F020.MaxLength = 8
        Me.cmb042PRINELIN010F020.Name = "cmb042PRINELIN010F020"
        Me.cmb042PRINELIN010F020.Size = New System.Drawing.Size(97, 23)
        Me.cmb042PRINELIN010F020.StaffCombo = True
        Me.cmb042PRINELIN010F020.TabIndex = 27
        Me.cmb042PRINELIN010F020.ValueMember = "STAFF_CD"
        '
        'dte040PRINELIN010F020
        '
        Me.dte040PRINELIN010F020.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.dte040PRINELIN010F020.DateValue = New Date(CType(0, Long))
        Me.dte040PRINELIN010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte040PRINELIN010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte040PRINELIN010F020.Location = New System.Drawing.Point(726, 89)
        Me.dte040PRINELIN010F020.Margin = New System.Windows.Forms.Padding(0)
        Me.dte040PRINELIN010F020.Name = "dte040PRINELIN010F020"
        Me.dte040PRINELIN010F020.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte040PRINELIN010F020.Size = New System.Drawing.Size(115, 24)
        Me.dte040PRINELIN010F020.TabIndex = 24
        '
        'dte036PRINELIN010F020
        '
        Me.dte036PRINELIN010F020.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.dte036PRINELIN010F020.DateValue = New Date(CType(0, Long))
        Me.dte036PRINELIN010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte036PRINELIN010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte036PRINELIN010F020.Location = New System.Drawing.Point(726, 62)
        Me.dte036PRINELIN010F020.Margin = New System.Windows.Forms.Padding(0)
        Me.dte036PRINELIN010F020.Name = "dte036PRINELIN010F020"
        Me.dte036PRINELIN010F020.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte036PRINELIN010F020.Size = New System.Drawing.Size(115, 24)
        Me.dte036PRINELIN010F020.TabIndex = 20
        '
        'dte038PRINELIN010F020
        '
        Me.dte038PRINELIN010F020.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.dte038PRINELIN010F020.DateValue = New Date(CType(0, Long))
        Me.dte038PRINELIN010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte038PRINELIN010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte038PRINELIN010F020.Location = New System.Drawing.Point(588, 89)
        Me.dte038PRINELIN010F020.Margin = New System.Windows.Forms.Padding(0)
        Me.dte038PRINELIN010F020.Name = "dte038PRINELIN010F020"
        Me.dte038PRINELIN010F020.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte038PRINELIN010F020.Size = New System.Drawing.Size(115, 24)
        Me.dte038PRINELIN010F020.TabIndex = 22
        Me.dte038PRINELIN010F020.ToDateLinkControl = "dte040PRINELIN010F020"
        '
        'dte034PRINELIN010F020
        '
        Me.dte034PRINELIN010F020.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.dte034PRINELIN010F020.DateValue = New Date(CType(0, Long))
        Me.dte034PRINELIN010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte034PRINELIN010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte034PRINELIN010F020.Location = New System.Drawing.Point(588, 62)
        Me.dte034PRINELIN010F020.Margin = New System.Windows.Forms.Padding(0)
        Me.dte034PRINELIN010F020.Name = "dte034PRINELIN010F020"
        Me.dte034PRINELIN010F020.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte034PRINELIN010F020.Size = New System.Drawing.Size(115, 24)
        Me.dte034PRINELIN010F020.TabIndex = 18
        Me.dte034PRINELIN010F020.ToDateLinkControl = "dte036PRINELIN010F020"
        '
        'lbl039PRINELIN010F020
        '
        Me.lbl039PRINELIN010F020.AutoSize = True
        Me.lbl039PRINELIN010F020.Location = New System.Drawing.Point(701, 94)
        Me.lbl039PRINELIN010F020.Name = "lbl039PRINELIN010F020"
        Me.lbl039PRINELIN010F020.Size = New System.Drawing.Size(23, 15)
        Me.lbl039PRINELIN010F020.TabIndex = 23
        Me.lbl039PRINELIN010F020.Text = "～"
        '
        'lbl035PRINELIN010F020
        '
        Me.lbl035PRINELIN010F020.AutoSize = True
        Me.lbl035PRINELIN010F020.Location = New System.Drawing.Point(701, 67)
        Me.lbl035PRINELIN010F020.Name = "lbl035PRINELIN010F020"
        Me.lbl035PRINELIN010F020.Size = New System.Drawing.Size(23, 15)
        Me.lbl035PRINELIN010F020.TabIndex = 19
        Me.lbl035PRINELIN010F020.Text = "～"
        '
        'chk041PRINELIN010F020
        '
        Me.chk041PRINELIN010F020.LinkControls = New String() {"cmb042PRINELIN010F020", "btn044PRINELIN010F020"}
        Me.chk041PRINELIN010F020.Location = New System.Drawing.Point(479, 120)
        Me.chk041PRINELIN010F020.Name = "chk041PRINELIN010F020"
        Me.chk041PRINELIN010F020.Size = New System.Drawing.Size(15, 14)
        Me.chk041PRINELIN010F020.TabIndex = 25
        Me.chk041PRINELIN010F020.UseVisualStyleBackColor = True
        '
        'chk037PRINELIN010F020
        '
        Me.chk037PRINELIN010F020.LinkControls = New String() {"dte038PRINELIN010F020", "dte040PRINELIN010F020"}
        Me.chk037PRINELIN010F020.Location = New System.Drawing.Point(479, 91)
        Me.chk037PRINELIN010F020.Name = "chk037PRINELIN010F020"
        Me.chk037PRINELIN010F020.Size = New System.Drawing.Size(106, 19)
        Me.chk037PRINELIN010F020.TabIndex = 21
        Me.chk037PRINELIN010F020.Text = DATE2_TEXT
        Me.chk037PRINELIN010F020.UseVisualStyleBackColor = True
        '
        'chk033PRINELIN010F020
        '
        Me.chk033PRINELIN010F020.LinkControls = New String() {"dte034PRINELIN010F020", "dte036PRINELIN010F020"}
        Me.chk033PRINELIN010F020.Location = New System.Drawing.Point(479, 65)
        Me.chk033PRINELIN010F020.Name = "chk033PRINELIN010F020"
        Me.chk033PRINELIN010F020.Size = New System.Drawing.Size(106, 19)
        Me.chk033PRINELIN010F020.TabIndex = 17
        Me.chk033PRINELIN010F020.Text = DATE1_TEXT
        Me.chk033PRINELIN010F020.UseVisualStyleBackColor = True
        '
        'chk030PRINELIN010F020
        '
        Me.chk030PRINELIN010F020.LinkControls = New String() {"cmb031PRINELIN010F020"}
        Me.chk030PRINELIN010F020.Location = New System.Drawing.Point(479, 39)
        Me.chk030PRINELIN010F020.Name = "chk030PRINELIN010F020"
        Me.chk030PRINELIN010F020.Size = New System.Drawing.Size(90, 19)
        Me.chk030PRINELIN010F020.TabIndex = 14
        Me.chk030PRINELIN010F020.Text = "管理状況"
        Me.chk030PRINELIN010F020.UseVisualStyleBackColor = True
        '
        'chk027PRINELIN010F020
        '
        Me.chk027PRINELIN010F020.LinkControls = New String() {"cmb028PRINELIN010F020"}
        Me.chk027PRINELIN010F020.Location = New System.Drawing.Point(479, 13)
        Me.chk027PRINELIN010F020.Name = "chk027PRINELIN010F020"
        Me.chk027PRINELIN010F020.Size = New System.Drawing.Size(90, 19)
        Me.chk027PRINELIN010F020.TabIndex = 11
        Me.chk027PRINELIN010F020.Text = "保管場所"
        Me.chk027PRINELIN010F020.UseVisualStyleBackColor = True
        '
        'cmb017PRINELIN010F020
        '
        Me.cmb017PRINELIN010F020.ColWidths = New String() {"2", "14"}
        Me.cmb017PRINELIN010F020.DisplayMember = "MNGITEM_CD"
        Me.cmb017PRINELIN010F020.DisplayMemberEx = "MNGITEM_NM"
        Me.cmb017PRINELIN010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb017PRINELIN010F020.DropDownWidth = 164
        Me.cmb017PRINELIN010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb017PRINELIN010F020.FormattingEnabled = True
        Me.cmb017PRINELIN010F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb017PRINELIN010F020.LinkControl = "lbl018PRINELIN010F020"
        Me.cmb017PRINELIN010F020.Location = New System.Drawing.Point(129, 11)
        Me.cmb017PRINELIN010F020.MaxLength = 2
        Me.cmb017PRINELIN010F020.Name = "cmb017PRINELIN010F020"
        Me.cmb017PRINELIN010F020.Size = New System.Drawing.Size(40, 23)
        Me.cmb017PRINELIN010F020.TabIndex = 1
        Me.cmb017PRINELIN010F020.ValueMember = "MNGITEM_CD"
        '
        'cmb028PRINELIN010F020
        '
        Me.cmb028PRINELIN010F020.ColWidths = New String() {"2", "20"}
        Me.cmb028PRINELIN010F020.DisplayMember = "KEEPLCT_CD"
        Me.cmb028PRINELIN010F020.DisplayMemberEx = "KEEPLCT_NM"
        Me.cmb028PRINELIN010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb028PRINELIN010F020.DropDownWidth = 164
        Me.cmb028PRINELIN010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb028PRINELIN010F020.FormattingEnabled = True
        Me.cmb028PRINELIN010F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb028PRINELIN010F020.LinkControl = "lbl029PRINELIN010F020"
        Me.cmb028PRINELIN010F020.Location = New System.Drawing.Point(588, 11)
        Me.cmb028PRINELIN010F020.MaxLength = 2
        Me.cmb028PRINELIN010F020.Name = "cmb028PRINELIN010F020"
        Me.cmb028PRINELIN010F020.Size = New System.Drawing.Size(60, 23)
        Me.cmb028PRINELIN010F020.TabIndex = 12
        Me.cmb028PRINELIN010F020.ValueMember = "KEEPLCT_CD"
        '
        'cmb031PRINELIN010F020
        '
        Me.cmb031PRINELIN010F020.ColWidths = New String() {"2", "20"}
        Me.cmb031PRINELIN010F020.DisplayMember = "MNGSTATUS_CD"
        Me.cmb031PRINELIN010F020.DisplayMemberEx = "MNGSTATUS_NM"
        Me.cmb031PRINELIN010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb031PRINELIN010F020.DropDownWidth = 164
        Me.cmb031PRINELIN010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb031PRINELIN010F020.FormattingEnabled = True
        Me.cmb031PRINELIN010F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb031PRINELIN010F020.LinkControl = "lbl032PRINELIN010F020"
        Me.cmb031PRINELIN010F020.Location = New System.Drawing.Point(588, 37)
        Me.cmb031PRINELIN010F020.MaxLength = 2
        Me.cmb031PRINELIN010F020.Name = "cmb031PRINELIN010F020"
        Me.cmb031PRINELIN010F020.Size = New System.Drawing.Size(60, 23)
        Me.cmb031PRINELIN010F020.TabIndex = 15
        Me.cmb031PRINELIN010F020.ValueMember = "MNGSTATUS_CD"
        '
        'lbl018PRINELIN010F020
        '
        Me.lbl018PRINELIN010F020.AutoEllipsis = True
        Me.lbl018PRINELIN010F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl018PRINELIN010F020.Location = New System.Drawing.Point(172, 11)
        Me.lbl018PRINELIN010F020.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl018PRINELIN010F020.Name = "lbl018PRINELIN010F020"
        Me.lbl018PRINELIN010F020.Size = New System.Drawing.Size(119, 23)
        Me.lbl018PRINELIN010F020.TabIndex = 2
        Me.lbl018PRINELIN010F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl029PRINELIN010F020
        '
        Me.lbl029PRINELIN010F020.AutoEllipsis = True
        Me.lbl029PRINELIN010F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl029PRINELIN010F020.Location = New System.Drawing.Point(651, 11)
        Me.lbl029PRINELIN010F020.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl029PRINELIN010F020.Name = "lbl029PRINELIN010F020"
        Me.lbl029PRINELIN010F020.Size = New System.Drawing.Size(171, 21)
        Me.lbl029PRINELIN010F020.TabIndex = 13
        Me.lbl029PRINELIN010F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl032PRINELIN010F020
        '
        Me.lbl032PRINELIN010F020.AutoEllipsis = True
        Me.lbl032PRINELIN010F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl032PRINELIN010F020.Location = New System.Drawing.Point(651, 37)
        Me.lbl032PRINELIN010F020.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl032PRINELIN010F020.Name = "lbl032PRINELIN010F020"
        Me.lbl032PRINELIN010F020.Size = New System.Drawing.Size(171, 21)
        Me.lbl032PRINELIN010F020.TabIndex = 16
        Me.lbl032PRINELIN010F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk023PRINELIN010F020
        '
        Me.chk023PRINELIN010F020.LinkControls = New String() {"cmb024PRINELIN010F020", "txt026PRINELIN010F020", "dte074PRINELIN010F020", "lbl075PRINELIN010F020", "dte076PRINELIN010F020"}
        Me.chk023PRINELIN010F020.Location = New System.Drawing.Point(20, 65)
        Me.chk023PRINELIN010F020.Name = "chk023PRINELIN010F020"
        Me.chk023PRINELIN010F020.Size = New System.Drawing.Size(106, 19)
        Me.chk023PRINELIN010F020.TabIndex = 7
        Me.chk023PRINELIN010F020.Text = DIV2_TEXT
        Me.chk023PRINELIN010F020.UseVisualStyleBackColor = True
        '
        'chk019PRINELIN010F020
        '
        Me.chk019PRINELIN010F020.LinkControls = New String() {"cmb020PRINELIN010F020", "txt022PRINELIN010F020", "dte071PRINELIN010F020", "lbl072PRINELIN010F020", "dte073PRINELIN010F020"}
        Me.chk019PRINELIN010F020.Location = New System.Drawing.Point(20, 39)
        Me.chk019PRINELIN010F020.Name = "chk019PRINELIN010F020"
        Me.chk019PRINELIN010F020.Size = New System.Drawing.Size(106, 19)
        Me.chk019PRINELIN010F020.TabIndex = 3
        Me.chk019PRINELIN010F020.Text = DIV1_TEXT
        Me.chk019PRINELIN010F020.UseVisualStyleBackColor = True
        '
        'chk016PRINELIN010F020
        '
        Me.chk016PRINELIN010F020.Location = New System.Drawing.Point(20, 13)
        Me.chk016PRINELIN010F020.Name = "chk016PRINELIN010F020"
        Me.chk016PRINELIN010F020.Size = New System.Drawing.Size(74, 19)
        Me.chk016PRINELIN010F020.TabIndex = 0
        Me.chk016PRINELIN010F020.Text = "管理物"
        Me.chk016PRINELIN010F020.UseVisualStyleBackColor = True
        '
        'dte071PRINELIN010F020
        '
        Me.dte071PRINELIN010F020.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.dte071PRINELIN010F020.DateValue = New Date(CType(0, Long))
        Me.dte071PRINELIN010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte071PRINELIN010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte071PRINELIN010F020.Location = New System.Drawing.Point(129, 36)
        Me.dte071PRINELIN010F020.Margin = New System.Windows.Forms.Padding(0)
        Me.dte071PRINELIN010F020.Name = "dte071PRINELIN010F020"
        Me.dte071PRINELIN010F020.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte071PRINELIN010F020.Size = New System.Drawing.Size(115, 24)
        Me.dte071PRINELIN010F020.TabIndex = 4
        Me.dte071PRINELIN010F020.ToDateLinkControl = "dte073PRINELIN010F020"
        '
        'dte073PRINELIN010F020
        '
        Me.dte073PRINELIN010F020.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.dte073PRINELIN010F020.DateValue = New Date(CType(0, Long))
        Me.dte073PRINELIN010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte073PRINELIN010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte073PRINELIN010F020.Location = New System.Drawing.Point(266, 36)
        Me.dte073PRINELIN010F020.Margin = New System.Windows.Forms.Padding(0)
        Me.dte073PRINELIN010F020.Name = "dte073PRINELIN010F020"
        Me.dte073PRINELIN010F020.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte073PRINELIN010F020.Size = New System.Drawing.Size(115, 24)
        Me.dte073PRINELIN010F020.TabIndex = 6
        '
        'cmb020PRINELIN010F020
        '
        Me.cmb020PRINELIN010F020.ColWidths = New String() {"4", "10"}
        Me.cmb020PRINELIN010F020.DisplayMember = "DIV1_CD"
        Me.cmb020PRINELIN010F020.DisplayMemberEx = "DIV1_NM"
        Me.cmb020PRINELIN010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb020PRINELIN010F020.DropDownWidth = 146
        Me.cmb020PRINELIN010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb020PRINELIN010F020.FormattingEnabled = True
        Me.cmb020PRINELIN010F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb020PRINELIN010F020.LinkControl = "lbl021PRINELIN010F020"
        Me.cmb020PRINELIN010F020.Location = New System.Drawing.Point(129, 37)
        Me.cmb020PRINELIN010F020.MaxLength = 4
        Me.cmb020PRINELIN010F020.Name = "cmb020PRINELIN010F020"
        Me.cmb020PRINELIN010F020.Size = New System.Drawing.Size(55, 23)
        Me.cmb020PRINELIN010F020.TabIndex = 4
        Me.cmb020PRINELIN010F020.ValueMember = "DIV1_CD"
        '
        'txt022PRINELIN010F020
        '
        Me.txt022PRINELIN010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt022PRINELIN010F020.ImeMode = System.Windows.Forms.ImeMode.On
        Me.txt022PRINELIN010F020.Location = New System.Drawing.Point(129, 38)
        Me.txt022PRINELIN010F020.MaxLength = 10
        Me.txt022PRINELIN010F020.Name = "txt022PRINELIN010F020"
        Me.txt022PRINELIN010F020.Size = New System.Drawing.Size(168, 22)
        Me.txt022PRINELIN010F020.TabIndex = 6
        '
        'lbl021PRINELIN010F020
        '
        Me.lbl021PRINELIN010F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl021PRINELIN010F020.Location = New System.Drawing.Point(187, 37)
        Me.lbl021PRINELIN010F020.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl021PRINELIN010F020.Name = "lbl021PRINELIN010F020"
        Me.lbl021PRINELIN010F020.Size = New System.Drawing.Size(171, 23)
        Me.lbl021PRINELIN010F020.TabIndex = 5
        Me.lbl021PRINELIN010F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dte074PRINELIN010F020
        '
        Me.dte074PRINELIN010F020.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.dte074PRINELIN010F020.DateValue = New Date(CType(0, Long))
        Me.dte074PRINELIN010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte074PRINELIN010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte074PRINELIN010F020.Location = New System.Drawing.Point(129, 62)
        Me.dte074PRINELIN010F020.Margin = New System.Windows.Forms.Padding(0)
        Me.dte074PRINELIN010F020.Name = "dte074PRINELIN010F020"
        Me.dte074PRINELIN010F020.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte074PRINELIN010F020.Size = New System.Drawing.Size(115, 24)
        Me.dte074PRINELIN010F020.TabIndex = 8
        Me.dte074PRINELIN010F020.ToDateLinkControl = "dte076PRINELIN010F020"
        '
        'cmb024PRINELIN010F020
        '
        Me.cmb024PRINELIN010F020.ColWidths = New String() {"4", "10"}
        Me.cmb024PRINELIN010F020.DisplayMember = "DIV2_CD"
        Me.cmb024PRINELIN010F020.DisplayMemberEx = "DIV2_NM"
        Me.cmb024PRINELIN010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb024PRINELIN010F020.DropDownWidth = 146
        Me.cmb024PRINELIN010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb024PRINELIN010F020.FormattingEnabled = True
        Me.cmb024PRINELIN010F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb024PRINELIN010F020.LinkControl = "lbl025PRINELIN010F020"
        Me.cmb024PRINELIN010F020.Location = New System.Drawing.Point(129, 63)
        Me.cmb024PRINELIN010F020.MaxLength = 4
        Me.cmb024PRINELIN010F020.Name = "cmb024PRINELIN010F020"
        Me.cmb024PRINELIN010F020.Size = New System.Drawing.Size(55, 23)
        Me.cmb024PRINELIN010F020.TabIndex = 8
        Me.cmb024PRINELIN010F020.ValueMember = "DIV2_CD"
        '
        'txt026PRINELIN010F020
        '
        Me.txt026PRINELIN010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt026PRINELIN010F020.ImeMode = System.Windows.Forms.ImeMode.On
        Me.txt026PRINELIN010F020.Location = New System.Drawing.Point(129, 64)
        Me.txt026PRINELIN010F020.MaxLength = 10
        Me.txt026PRINELIN010F020.Name = "txt026PRINELIN010F020"
        Me.txt026PRINELIN010F020.Size = New System.Drawing.Size(168, 22)
        Me.txt026PRINELIN010F020.TabIndex = 9
        '
        'lbl025PRINELIN010F020
        '
        Me.lbl025PRINELIN010F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl025PRINELIN010F020.Location = New System.Drawing.Point(187, 63)
        Me.lbl025PRINELIN010F020.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl025PRINELIN010F020.Name = "lbl025PRINELIN010F020"
        Me.lbl025PRINELIN010F020.Size = New System.Drawing.Size(171, 23)
        Me.lbl025PRINELIN010F020.TabIndex = 9
        Me.lbl025PRINELIN010F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tpg045PRINELIN010F020
        '
        Me.tpg045PRINELIN010F020.BackColor = System.Drawing.SystemColors.Control
        Me.tpg045PRINELIN010F020.Controls.Add(Me.txt102PRINELIN010F020)
        Me.tpg045PRINELIN010F020.Controls.Add(Me.txt095PRINELIN010F020)
        Me.tpg045PRINELIN010F020.Controls.Add(Me.lik103PRINELIN010F020)
        Me.tpg045PRINELIN010F020.Controls.Add(Me.chk101PRINELIN010F020)
        Me.tpg045PRINELIN010F020.Controls.Add(Me.lik096PRINELIN010F020)
        Me.tpg045PRINELIN010F020.Controls.Add(Me.chk094PRINELIN010F020)
        Me.tpg045PRINELIN010F020.Controls.Add(Me.msk050PRINELIN010F020)
        Me.tpg045PRINELIN010F020.Controls.Add(Me.btn068PRINELIN010F020)
        Me.tpg045PRINELIN010F020.Controls.Add(Me.lbl067PRINELIN010F020)
        Me.tpg045PRINELIN010F020.Controls.Add(Me.cmb066PRINELIN010F020)
        Me.tpg045PRINELIN010F020.Controls.Add(Me.dte054PRINELIN010F020)
        Me.tpg045PRINELIN010F020.Controls.Add(Me.dte064PRINELIN010F020)
        Me.tpg045PRINELIN010F020.Controls.Add(Me.dte062PRINELIN010F020)
        Me.tpg045PRINELIN010F020.Controls.Add(Me.dte052PRINELIN010F020)
        Me.tpg045PRINELIN010F020.Controls.Add(Me.lbl063PRINELIN010F020)
        Me.tpg045PRINELIN010F020.Controls.Add(Me.chk065PRINELIN010F020)
        Me.tpg045PRINELIN010F020.Controls.Add(Me.chk061PRINELIN010F020)
        Me.tpg045PRINELIN010F020.Controls.Add(Me.chk058PRINELIN010F020)
        Me.tpg045PRINELIN010F020.Controls.Add(Me.chk055PRINELIN010F020)
        Me.tpg045PRINELIN010F020.Controls.Add(Me.cmb056PRINELIN010F020)
        Me.tpg045PRINELIN010F020.Controls.Add(Me.cmb059PRINELIN010F020)
        Me.tpg045PRINELIN010F020.Controls.Add(Me.lbl057PRINELIN010F020)
        Me.tpg045PRINELIN010F020.Controls.Add(Me.lbl060PRINELIN010F020)
        Me.tpg045PRINELIN010F020.Controls.Add(Me.lbl053PRINELIN010F020)
        Me.tpg045PRINELIN010F020.Controls.Add(Me.chk051PRINELIN010F020)
        Me.tpg045PRINELIN010F020.Controls.Add(Me.chk049PRINELIN010F020)
        Me.tpg045PRINELIN010F020.Location = New System.Drawing.Point(4, 24)
        Me.tpg045PRINELIN010F020.Name = "tpg045PRINELIN010F020"
        Me.tpg045PRINELIN010F020.Padding = New System.Windows.Forms.Padding(3)
        Me.tpg045PRINELIN010F020.Size = New System.Drawing.Size(928, 236)
        Me.tpg045PRINELIN010F020.TabIndex = 2
        Me.tpg045PRINELIN010F020.Text = "貸出情報"
        '
        'txt102PRINELIN010F020
        '
        Me.txt102PRINELIN010F020.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt102PRINELIN010F020.Location = New System.Drawing.Point(588, 167)
        Me.txt102PRINELIN010F020.MaxLength = 20
        Me.txt102PRINELIN010F020.Name = "txt102PRINELIN010F020"
        Me.txt102PRINELIN010F020.Size = New System.Drawing.Size(219, 22)
        Me.txt102PRINELIN010F020.TabIndex = 24
        '
        'txt095PRINELIN010F020
        '
        Me.txt095PRINELIN010F020.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt095PRINELIN010F020.Location = New System.Drawing.Point(588, 63)
        Me.txt095PRINELIN010F020.MaxLength = 10
        Me.txt095PRINELIN010F020.Name = "txt095PRINELIN010F020"
        Me.txt095PRINELIN010F020.Size = New System.Drawing.Size(219, 22)
        Me.txt095PRINELIN010F020.TabIndex = 13
        '
        'lik103PRINELIN010F020
        '
        Me.lik103PRINELIN010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lik103PRINELIN010F020.LinkNextFocusControl = "txt102PRINELIN010F020"
        Me.lik103PRINELIN010F020.Location = New System.Drawing.Point(588, 192)
        Me.lik103PRINELIN010F020.Margin = New System.Windows.Forms.Padding(4)
        Me.lik103PRINELIN010F020.Name = "lik103PRINELIN010F020"
        Me.lik103PRINELIN010F020.Size = New System.Drawing.Size(193, 22)
        Me.lik103PRINELIN010F020.TabIndex = 25
        Me.lik103PRINELIN010F020.TabStop = False
        '
        'chk101PRINELIN010F020
        '
        Me.chk101PRINELIN010F020.LinkControls = New String() {"txt102PRINELIN010F020", "lik103PRINELIN010F020"}
        Me.chk101PRINELIN010F020.Location = New System.Drawing.Point(479, 169)
        Me.chk101PRINELIN010F020.Name = "chk101PRINELIN010F020"
        Me.chk101PRINELIN010F020.Size = New System.Drawing.Size(106, 19)
        Me.chk101PRINELIN010F020.TabIndex = 23
        Me.chk101PRINELIN010F020.Text = "借用者氏名"
        Me.chk101PRINELIN010F020.UseVisualStyleBackColor = True
        '
        'lik096PRINELIN010F020
        '
        Me.lik096PRINELIN010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lik096PRINELIN010F020.LinkNextFocusControl = "txt095PRINELIN010F020"
        Me.lik096PRINELIN010F020.Location = New System.Drawing.Point(588, 88)
        Me.lik096PRINELIN010F020.Margin = New System.Windows.Forms.Padding(4)
        Me.lik096PRINELIN010F020.Name = "lik096PRINELIN010F020"
        Me.lik096PRINELIN010F020.Size = New System.Drawing.Size(193, 22)
        Me.lik096PRINELIN010F020.TabIndex = 14
        Me.lik096PRINELIN010F020.TabStop = False
        '
        'chk094PRINELIN010F020
        '
        Me.chk094PRINELIN010F020.LinkControls = New String() {"txt095PRINELIN010F020", "lik096PRINELIN010F020"}
        Me.chk094PRINELIN010F020.Location = New System.Drawing.Point(479, 65)
        Me.chk094PRINELIN010F020.Name = "chk094PRINELIN010F020"
        Me.chk094PRINELIN010F020.Size = New System.Drawing.Size(106, 19)
        Me.chk094PRINELIN010F020.TabIndex = 12
        Me.chk094PRINELIN010F020.Text = "貸出場所名"
        Me.chk094PRINELIN010F020.UseVisualStyleBackColor = True
        '
        'msk050PRINELIN010F020
        '
        Me.msk050PRINELIN010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msk050PRINELIN010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.msk050PRINELIN010F020.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.msk050PRINELIN010F020.Location = New System.Drawing.Point(129, 12)
        Me.msk050PRINELIN010F020.Mask = "E0000-0000"
        Me.msk050PRINELIN010F020.MaskMode = XCM.BT_Mask.Enm_MaskMode.Alpha
        Me.msk050PRINELIN010F020.Name = "msk050PRINELIN010F020"
        Me.msk050PRINELIN010F020.ResetOnSpace = False
        Me.msk050PRINELIN010F020.Size = New System.Drawing.Size(87, 22)
        Me.msk050PRINELIN010F020.TabIndex = 1
        '
        'btn068PRINELIN010F020
        '
        Me.btn068PRINELIN010F020.Location = New System.Drawing.Point(497, 141)
        Me.btn068PRINELIN010F020.Name = "btn068PRINELIN010F020"
        Me.btn068PRINELIN010F020.Size = New System.Drawing.Size(85, 23)
        Me.btn068PRINELIN010F020.TabIndex = 20
        Me.btn068PRINELIN010F020.TabStop = False
        Me.btn068PRINELIN010F020.Text = "借用者"
        Me.btn068PRINELIN010F020.UseVisualStyleBackColor = True
        '
        'lbl067PRINELIN010F020
        '
        Me.lbl067PRINELIN010F020.AutoEllipsis = True
        Me.lbl067PRINELIN010F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl067PRINELIN010F020.Location = New System.Drawing.Point(678, 141)
        Me.lbl067PRINELIN010F020.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl067PRINELIN010F020.Name = "lbl067PRINELIN010F020"
        Me.lbl067PRINELIN010F020.Size = New System.Drawing.Size(143, 23)
        Me.lbl067PRINELIN010F020.TabIndex = 22
        Me.lbl067PRINELIN010F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb066PRINELIN010F020
        '
        Me.cmb066PRINELIN010F020.ColWidths = New String() {"8", "40"}
        Me.cmb066PRINELIN010F020.DisplayMember = "STAFF_CD"
        Me.cmb066PRINELIN010F020.DisplayMemberEx = "STAFF_NM"
        Me.cmb066PRINELIN010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb066PRINELIN010F020.DropDownWidth = 255
        Me.cmb066PRINELIN010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb066PRINELIN010F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb066PRINELIN010F020.LinkControl = "lbl067PRINELIN010F020"
        Me.cmb066PRINELIN010F020.Location = New System.Drawing.Point(588, 141)
        Me.cmb066PRINELIN010F020.MaxLength = 8
        Me.cmb066PRINELIN010F020.Name = "cmb066PRINELIN010F020"
        Me.cmb066PRINELIN010F020.Size = New System.Drawing.Size(87, 23)
        Me.cmb066PRINELIN010F020.StaffCombo = True
        Me.cmb066PRINELIN010F020.TabIndex = 21
        Me.cmb066PRINELIN010F020.ValueMember = "STAFF_CD"
        '
        'dte054PRINELIN010F020
        '
        Me.dte054PRINELIN010F020.AutoSize = True
        Me.dte054PRINELIN010F020.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.dte054PRINELIN010F020.DateValue = New Date(CType(0, Long))
        Me.dte054PRINELIN010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte054PRINELIN010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte054PRINELIN010F020.Location = New System.Drawing.Point(266, 36)
        Me.dte054PRINELIN010F020.Margin = New System.Windows.Forms.Padding(0)
        Me.dte054PRINELIN010F020.Name = "dte054PRINELIN010F020"
        Me.dte054PRINELIN010F020.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte054PRINELIN010F020.Size = New System.Drawing.Size(115, 25)
        Me.dte054PRINELIN010F020.TabIndex = 5
        '
        'dte064PRINELIN010F020
        '
        Me.dte064PRINELIN010F020.AutoSize = True
        Me.dte064PRINELIN010F020.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.dte064PRINELIN010F020.DateValue = New Date(CType(0, Long))
        Me.dte064PRINELIN010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte064PRINELIN010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte064PRINELIN010F020.Location = New System.Drawing.Point(726, 115)
        Me.dte064PRINELIN010F020.Margin = New System.Windows.Forms.Padding(0)
        Me.dte064PRINELIN010F020.Name = "dte064PRINELIN010F020"
        Me.dte064PRINELIN010F020.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte064PRINELIN010F020.Size = New System.Drawing.Size(115, 25)
        Me.dte064PRINELIN010F020.TabIndex = 18
        '
        'dte062PRINELIN010F020
        '
        Me.dte062PRINELIN010F020.AutoSize = True
        Me.dte062PRINELIN010F020.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.dte062PRINELIN010F020.DateValue = New Date(CType(0, Long))
        Me.dte062PRINELIN010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte062PRINELIN010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte062PRINELIN010F020.Location = New System.Drawing.Point(588, 115)
        Me.dte062PRINELIN010F020.Margin = New System.Windows.Forms.Padding(0)
        Me.dte062PRINELIN010F020.Name = "dte062PRINELIN010F020"
        Me.dte062PRINELIN010F020.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte062PRINELIN010F020.Size = New System.Drawing.Size(115, 25)
        Me.dte062PRINELIN010F020.TabIndex = 16
        Me.dte062PRINELIN010F020.ToDateLinkControl = "dte064PRINELIN010F020"
        '
        'dte052PRINELIN010F020
        '
        Me.dte052PRINELIN010F020.AutoSize = True
        Me.dte052PRINELIN010F020.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.dte052PRINELIN010F020.DateValue = New Date(CType(0, Long))
        Me.dte052PRINELIN010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte052PRINELIN010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte052PRINELIN010F020.Location = New System.Drawing.Point(129, 36)
        Me.dte052PRINELIN010F020.Margin = New System.Windows.Forms.Padding(0)
        Me.dte052PRINELIN010F020.Name = "dte052PRINELIN010F020"
        Me.dte052PRINELIN010F020.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte052PRINELIN010F020.Size = New System.Drawing.Size(115, 25)
        Me.dte052PRINELIN010F020.TabIndex = 3
        Me.dte052PRINELIN010F020.ToDateLinkControl = "dte054PRINELIN010F020"
        '
        'lbl063PRINELIN010F020
        '
        Me.lbl063PRINELIN010F020.AutoSize = True
        Me.lbl063PRINELIN010F020.Location = New System.Drawing.Point(701, 120)
        Me.lbl063PRINELIN010F020.Name = "lbl063PRINELIN010F020"
        Me.lbl063PRINELIN010F020.Size = New System.Drawing.Size(23, 15)
        Me.lbl063PRINELIN010F020.TabIndex = 17
        Me.lbl063PRINELIN010F020.Text = "～"
        '
        'chk065PRINELIN010F020
        '
        Me.chk065PRINELIN010F020.LinkControls = New String() {"cmb066PRINELIN010F020", "btn068PRINELIN010F020"}
        Me.chk065PRINELIN010F020.Location = New System.Drawing.Point(479, 145)
        Me.chk065PRINELIN010F020.Name = "chk065PRINELIN010F020"
        Me.chk065PRINELIN010F020.Size = New System.Drawing.Size(15, 14)
        Me.chk065PRINELIN010F020.TabIndex = 19
        Me.chk065PRINELIN010F020.UseVisualStyleBackColor = True
        '
        'chk061PRINELIN010F020
        '
        Me.chk061PRINELIN010F020.LinkControls = New String() {"dte062PRINELIN010F020", "dte064PRINELIN010F020"}
        Me.chk061PRINELIN010F020.Location = New System.Drawing.Point(479, 118)
        Me.chk061PRINELIN010F020.Name = "chk061PRINELIN010F020"
        Me.chk061PRINELIN010F020.Size = New System.Drawing.Size(106, 19)
        Me.chk061PRINELIN010F020.TabIndex = 15
        Me.chk061PRINELIN010F020.Text = "返却予定日"
        Me.chk061PRINELIN010F020.UseVisualStyleBackColor = True
        '
        'chk058PRINELIN010F020
        '
        Me.chk058PRINELIN010F020.LinkControls = New String() {"cmb059PRINELIN010F020"}
        Me.chk058PRINELIN010F020.Location = New System.Drawing.Point(479, 39)
        Me.chk058PRINELIN010F020.Name = "chk058PRINELIN010F020"
        Me.chk058PRINELIN010F020.Size = New System.Drawing.Size(106, 19)
        Me.chk058PRINELIN010F020.TabIndex = 9
        Me.chk058PRINELIN010F020.Text = "貸出場所"
        Me.chk058PRINELIN010F020.UseVisualStyleBackColor = True
        '
        'chk055PRINELIN010F020
        '
        Me.chk055PRINELIN010F020.LinkControls = New String() {"cmb056PRINELIN010F020"}
        Me.chk055PRINELIN010F020.Location = New System.Drawing.Point(479, 13)
        Me.chk055PRINELIN010F020.Name = "chk055PRINELIN010F020"
        Me.chk055PRINELIN010F020.Size = New System.Drawing.Size(106, 19)
        Me.chk055PRINELIN010F020.TabIndex = 6
        Me.chk055PRINELIN010F020.Text = "貸出目的"
        Me.chk055PRINELIN010F020.UseVisualStyleBackColor = True
        '
        'cmb056PRINELIN010F020
        '
        Me.cmb056PRINELIN010F020.ColWidths = New String() {"2", "20"}
        Me.cmb056PRINELIN010F020.DisplayMember = "LENDAIM_CD"
        Me.cmb056PRINELIN010F020.DisplayMemberEx = "LENDAIM_NM"
        Me.cmb056PRINELIN010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb056PRINELIN010F020.DropDownWidth = 208
        Me.cmb056PRINELIN010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb056PRINELIN010F020.FormattingEnabled = True
        Me.cmb056PRINELIN010F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb056PRINELIN010F020.LinkControl = "lbl057PRINELIN010F020"
        Me.cmb056PRINELIN010F020.Location = New System.Drawing.Point(588, 11)
        Me.cmb056PRINELIN010F020.MaxLength = 2
        Me.cmb056PRINELIN010F020.Name = "cmb056PRINELIN010F020"
        Me.cmb056PRINELIN010F020.Size = New System.Drawing.Size(60, 23)
        Me.cmb056PRINELIN010F020.TabIndex = 7
        Me.cmb056PRINELIN010F020.ValueMember = "LENDAIM_CD"
        '
        'cmb059PRINELIN010F020
        '
        Me.cmb059PRINELIN010F020.ColWidths = New String() {"3", "20"}
        Me.cmb059PRINELIN010F020.DisplayMember = "LCT_CD"
        Me.cmb059PRINELIN010F020.DisplayMemberEx = "LCT_NM"
        Me.cmb059PRINELIN010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb059PRINELIN010F020.DropDownWidth = 216
        Me.cmb059PRINELIN010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb059PRINELIN010F020.FormattingEnabled = True
        Me.cmb059PRINELIN010F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb059PRINELIN010F020.LinkControl = "lbl060PRINELIN010F020"
        Me.cmb059PRINELIN010F020.Location = New System.Drawing.Point(588, 37)
        Me.cmb059PRINELIN010F020.MaxLength = 3
        Me.cmb059PRINELIN010F020.Name = "cmb059PRINELIN010F020"
        Me.cmb059PRINELIN010F020.Size = New System.Drawing.Size(60, 23)
        Me.cmb059PRINELIN010F020.TabIndex = 10
        Me.cmb059PRINELIN010F020.ValueMember = "LCT_CD"
        '
        'lbl057PRINELIN010F020
        '
        Me.lbl057PRINELIN010F020.AutoEllipsis = True
        Me.lbl057PRINELIN010F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl057PRINELIN010F020.Location = New System.Drawing.Point(651, 11)
        Me.lbl057PRINELIN010F020.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl057PRINELIN010F020.Name = "lbl057PRINELIN010F020"
        Me.lbl057PRINELIN010F020.Size = New System.Drawing.Size(170, 23)
        Me.lbl057PRINELIN010F020.TabIndex = 8
        Me.lbl057PRINELIN010F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl060PRINELIN010F020
        '
        Me.lbl060PRINELIN010F020.AutoEllipsis = True
        Me.lbl060PRINELIN010F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl060PRINELIN010F020.Location = New System.Drawing.Point(651, 37)
        Me.lbl060PRINELIN010F020.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl060PRINELIN010F020.Name = "lbl060PRINELIN010F020"
        Me.lbl060PRINELIN010F020.Size = New System.Drawing.Size(170, 23)
        Me.lbl060PRINELIN010F020.TabIndex = 11
        Me.lbl060PRINELIN010F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl053PRINELIN010F020
        '
        Me.lbl053PRINELIN010F020.AutoSize = True
        Me.lbl053PRINELIN010F020.Location = New System.Drawing.Point(241, 41)
        Me.lbl053PRINELIN010F020.Name = "lbl053PRINELIN010F020"
        Me.lbl053PRINELIN010F020.Size = New System.Drawing.Size(23, 15)
        Me.lbl053PRINELIN010F020.TabIndex = 4
        Me.lbl053PRINELIN010F020.Text = "～"
        '
        'chk051PRINELIN010F020
        '
        Me.chk051PRINELIN010F020.LinkControls = New String() {"dte052PRINELIN010F020", "dte054PRINELIN010F020"}
        Me.chk051PRINELIN010F020.Location = New System.Drawing.Point(20, 39)
        Me.chk051PRINELIN010F020.Name = "chk051PRINELIN010F020"
        Me.chk051PRINELIN010F020.Size = New System.Drawing.Size(106, 19)
        Me.chk051PRINELIN010F020.TabIndex = 2
        Me.chk051PRINELIN010F020.Text = "貸出日"
        Me.chk051PRINELIN010F020.UseVisualStyleBackColor = True
        '
        'chk049PRINELIN010F020
        '
        Me.chk049PRINELIN010F020.LinkControls = New String() {"msk050PRINELIN010F020"}
        Me.chk049PRINELIN010F020.Location = New System.Drawing.Point(20, 13)
        Me.chk049PRINELIN010F020.Name = "chk049PRINELIN010F020"
        Me.chk049PRINELIN010F020.Size = New System.Drawing.Size(106, 19)
        Me.chk049PRINELIN010F020.TabIndex = 0
        Me.chk049PRINELIN010F020.Text = "伝票番号"
        Me.chk049PRINELIN010F020.UseVisualStyleBackColor = True
        '
        'nud078PRINELIN010F020
        '
        Me.nud078PRINELIN010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.nud078PRINELIN010F020.Location = New System.Drawing.Point(109, 69)
        Me.nud078PRINELIN010F020.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nud078PRINELIN010F020.Name = "nud078PRINELIN010F020"
        Me.nud078PRINELIN010F020.Size = New System.Drawing.Size(50, 22)
        Me.nud078PRINELIN010F020.TabIndex = 2
        Me.nud078PRINELIN010F020.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud078PRINELIN010F020.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lbl079PRINELIN010F020
        '
        Me.lbl079PRINELIN010F020.Location = New System.Drawing.Point(162, 72)
        Me.lbl079PRINELIN010F020.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl079PRINELIN010F020.Name = "lbl079PRINELIN010F020"
        Me.lbl079PRINELIN010F020.Size = New System.Drawing.Size(191, 17)
        Me.lbl079PRINELIN010F020.TabIndex = 3
        Me.lbl079PRINELIN010F020.Text = "日以上過ぎているもの"
        '
        'chk077PRINELIN010F020
        '
        Me.chk077PRINELIN010F020.LinkControls = New String() {"nud078PRINELIN010F020"}
        Me.chk077PRINELIN010F020.Location = New System.Drawing.Point(14, 70)
        Me.chk077PRINELIN010F020.Name = "chk077PRINELIN010F020"
        Me.chk077PRINELIN010F020.Size = New System.Drawing.Size(94, 20)
        Me.chk077PRINELIN010F020.TabIndex = 1
        Me.chk077PRINELIN010F020.Text = "予定日を"
        Me.chk077PRINELIN010F020.UseVisualStyleBackColor = True
        '
        'lbl070PRINELIN010F020
        '
        Me.lbl070PRINELIN010F020.ForeColor = System.Drawing.Color.Blue
        Me.lbl070PRINELIN010F020.Location = New System.Drawing.Point(10, 72)
        Me.lbl070PRINELIN010F020.Name = "lbl070PRINELIN010F020"
        Me.lbl070PRINELIN010F020.Size = New System.Drawing.Size(547, 17)
        Me.lbl070PRINELIN010F020.TabIndex = 0
        Me.lbl070PRINELIN010F020.Text = "貸し出し中のもの(=返却日が未入力のもの)を対象に検索します。"
        '
        'PRINELIN010F020
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(941, 386)
        Me.Controls.Add(Me.nud078PRINELIN010F020)
        Me.Controls.Add(Me.lbl079PRINELIN010F020)
        Me.Controls.Add(Me.tab001PRINELIN010F020)
        Me.Controls.Add(Me.chk077PRINELIN010F020)
        Me.Controls.Add(Me.lbl070PRINELIN010F020)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "PRINELIN010F020"
        Me.Text = "検索"
        Me.Title = "検 索"
        Me.Controls.SetChildIndex(Me.lbl070PRINELIN010F020, 0)
        Me.Controls.SetChildIndex(Me.pnl001PRINELIN000F010, 0)
        Me.Controls.SetChildIndex(Me.chk077PRINELIN010F020, 0)
        Me.Controls.SetChildIndex(Me.tab001PRINELIN010F020, 0)
        Me.Controls.SetChildIndex(Me.lbl079PRINELIN010F020, 0)
        Me.Controls.SetChildIndex(Me.nud078PRINELIN010F020, 0)
        Me.pnl001PRINELIN000F010.ResumeLayout(False)
        Me.pnl001PRINELIN000F010.PerformLayout()
        Me.tab001PRINELIN010F020.ResumeLayout(False)
        Me.tpg002PRINELIN010F020.ResumeLayout(False)
        Me.tpg002PRINELIN010F020.PerformLayout()
        Me.tpg015PRINELIN010F020.ResumeLayout(False)
        Me.tpg015PRINELIN010F020.PerformLayout()
        Me.tpg045PRINELIN010F020.ResumeLayout(False)
        Me.tpg045PRINELIN010F020.PerformLayout()
        CType(Me.nud078PRINELIN010F020, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
