Partial Class BCP010F020
    Inherits BCP000F010

    'メモ : 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btn001BCP010F020 = New System.Windows.Forms.Button
        Me.tab002BCP010F020 = New System.Windows.Forms.TabControl
        Me.tpg003BCP010F020 = New System.Windows.Forms.TabPage
        Me.lik010BCP010F020 = New XCM.BT_Like
        Me.lbl013BCP010F020 = New System.Windows.Forms.Label
        Me.cmb012BCP010F020 = New XCM.BT_MultiComboBox
        Me.chk011BCP010F020 = New XCM.BT_CheckBox
        Me.txt009BCP010F020 = New XCM.BT_TextBox
        Me.chk008BCP010F020 = New XCM.BT_CheckBox
        Me.msk007BCP010F020 = New XCM.BT_Mask
        Me.lbl006BCP010F020 = New System.Windows.Forms.Label
        Me.msk005BCP010F020 = New XCM.BT_Mask
        Me.chk004BCP010F020 = New XCM.BT_CheckBox
        Me.tpg014BCP010F020 = New System.Windows.Forms.TabPage
        Me.lbl040BCP010F020 = New System.Windows.Forms.Label
        Me.cmb039BCP010F020 = New XCM.BT_MultiComboBox
        Me.btn038BCP010F020 = New System.Windows.Forms.Button
        Me.lbl036BCP010F020 = New System.Windows.Forms.Label
        Me.cmb035BCP010F020 = New XCM.BT_MultiComboBox
        Me.lbl033BCP010F020 = New System.Windows.Forms.Label
        Me.cmb032BCP010F020 = New XCM.BT_MultiComboBox
        Me.dte030BCP010F020 = New XCM.BT_Date
        Me.lbl029BCP010F020 = New System.Windows.Forms.Label
        Me.dte028BCP010F020 = New XCM.BT_Date
        Me.dte026BCP010F020 = New XCM.BT_Date
        Me.lbl025BCP010F020 = New System.Windows.Forms.Label
        Me.dte024BCP010F020 = New XCM.BT_Date
        Me.lbl021BCP010F020 = New System.Windows.Forms.Label
        Me.msk022BCP010F020 = New XCM.BT_Mask
        Me.msk020BCP010F020 = New XCM.BT_Mask
        Me.lbl017BCP010F020 = New System.Windows.Forms.Label
        Me.num018BCP010F020 = New XCM.BT_Number
        Me.num016BCP010F020 = New XCM.BT_Number
        Me.chk037BCP010F020 = New XCM.BT_CheckBox
        Me.chk034BCP010F020 = New XCM.BT_CheckBox
        Me.chk031BCP010F020 = New XCM.BT_CheckBox
        Me.chk027BCP010F020 = New XCM.BT_CheckBox
        Me.chk023BCP010F020 = New XCM.BT_CheckBox
        Me.chk019BCP010F020 = New XCM.BT_CheckBox
        Me.chk015BCP010F020 = New XCM.BT_CheckBox
        Me.tpg041BCP010F020 = New System.Windows.Forms.TabPage
        Me.lbl063BCP010F020 = New System.Windows.Forms.Label
        Me.cmb062BCP010F020 = New XCM.BT_MultiComboBox
        Me.btn061BCP010F020 = New System.Windows.Forms.Button
        Me.lbl059BCP010F020 = New System.Windows.Forms.Label
        Me.cmb058BCP010F020 = New XCM.BT_MultiComboBox
        Me.lbl056BCP010F020 = New System.Windows.Forms.Label
        Me.cmb055BCP010F020 = New XCM.BT_MultiComboBox
        Me.dte053BCP010F020 = New XCM.BT_Date
        Me.lbl052BCP010F020 = New System.Windows.Forms.Label
        Me.dte051BCP010F020 = New XCM.BT_Date
        Me.dte049BCP010F020 = New XCM.BT_Date
        Me.lbl048BCP010F020 = New System.Windows.Forms.Label
        Me.dte047BCP010F020 = New XCM.BT_Date
        Me.lbl044BCP010F020 = New System.Windows.Forms.Label
        Me.msk045BCP010F020 = New XCM.BT_Mask
        Me.msk043BCP010F020 = New XCM.BT_Mask
        Me.chk060BCP010F020 = New XCM.BT_CheckBox
        Me.chk057BCP010F020 = New XCM.BT_CheckBox
        Me.chk054BCP010F020 = New XCM.BT_CheckBox
        Me.chk050BCP010F020 = New XCM.BT_CheckBox
        Me.chk046BCP010F020 = New XCM.BT_CheckBox
        Me.chk042BCP010F020 = New XCM.BT_CheckBox
        Me.tpg064BCP010F020 = New System.Windows.Forms.TabPage
        Me.cmb080BCP010F020 = New XCM.BT_MultiComboBox
        Me.cmb076BCP010F020 = New XCM.BT_MultiComboBox
        Me.cmb072BCP010F020 = New XCM.BT_MultiComboBox
        Me.lbl084BCP010F020 = New System.Windows.Forms.Label
        Me.cmb083BCP010F020 = New XCM.BT_MultiComboBox
        Me.btn082BCP010F020 = New System.Windows.Forms.Button
        Me.chk081BCP010F020 = New XCM.BT_CheckBox
        Me.lbl079BCP010F020 = New System.Windows.Forms.Label
        Me.cmb078BCP010F020 = New XCM.BT_MultiComboBox
        Me.chk077BCP010F020 = New XCM.BT_CheckBox
        Me.lbl075BCP010F020 = New System.Windows.Forms.Label
        Me.cmb074BCP010F020 = New XCM.BT_MultiComboBox
        Me.lbl071BCP010F020 = New System.Windows.Forms.Label
        Me.cmb070BCP010F020 = New XCM.BT_MultiComboBox
        Me.chk073BCP010F020 = New XCM.BT_CheckBox
        Me.chk069BCP010F020 = New XCM.BT_CheckBox
        Me.dte068BCP010F020 = New XCM.BT_Date
        Me.lbl067BCP010F020 = New System.Windows.Forms.Label
        Me.dte066BCP010F020 = New XCM.BT_Date
        Me.chk065BCP010F020 = New XCM.BT_CheckBox
        Me.tpg085BCP010F020 = New System.Windows.Forms.TabPage
        Me.cmb097BCP010F020 = New XCM.BT_MultiComboBox
        Me.cmb093BCP010F020 = New XCM.BT_MultiComboBox
        Me.dtn105BCP010F020 = New XCM.BT_Date
        Me.lbl104BCP010F020 = New System.Windows.Forms.Label
        Me.dte103BCP010F020 = New XCM.BT_Date
        Me.chk102BCP010F020 = New XCM.BT_CheckBox
        Me.lbl101BCP010F020 = New System.Windows.Forms.Label
        Me.cmb100BCP010F020 = New XCM.BT_MultiComboBox
        Me.btn099BCP010F020 = New System.Windows.Forms.Button
        Me.chk098BCP010F020 = New XCM.BT_CheckBox
        Me.lbl096BCP010F020 = New System.Windows.Forms.Label
        Me.cmb095BCP010F020 = New XCM.BT_MultiComboBox
        Me.lbl092BCP010F020 = New System.Windows.Forms.Label
        Me.cmb091BCP010F020 = New XCM.BT_MultiComboBox
        Me.chk094BCP010F020 = New XCM.BT_CheckBox
        Me.chk090BCP010F020 = New XCM.BT_CheckBox
        Me.dte089BCP010F020 = New XCM.BT_Date
        Me.lbl088BCP010F020 = New System.Windows.Forms.Label
        Me.dte087BCP010F020 = New XCM.BT_Date
        Me.chk086BCP010F020 = New XCM.BT_CheckBox
        Me.tpg106BCP010F020 = New System.Windows.Forms.TabPage
        Me.cmb118BCP010F020 = New XCM.BT_MultiComboBox
        Me.cmb114BCP010F020 = New XCM.BT_MultiComboBox
        Me.lbl117BCP010F020 = New System.Windows.Forms.Label
        Me.cmb116BCP010F020 = New XCM.BT_MultiComboBox
        Me.lbl113BCP010F020 = New System.Windows.Forms.Label
        Me.cmb112BCP010F020 = New XCM.BT_MultiComboBox
        Me.chk115BCP010F020 = New XCM.BT_CheckBox
        Me.chk111BCP010F020 = New XCM.BT_CheckBox
        Me.dte110BCP010F020 = New XCM.BT_Date
        Me.lbl109BCP010F020 = New System.Windows.Forms.Label
        Me.dte108BCP010F020 = New XCM.BT_Date
        Me.chk107BCP010F020 = New XCM.BT_CheckBox
        Me.tpg119BCP010F020 = New System.Windows.Forms.TabPage
        Me.cmb131BCP010F020 = New XCM.BT_MultiComboBox
        Me.cmb127BCP010F020 = New XCM.BT_MultiComboBox
        Me.lbl130BCP010F020 = New System.Windows.Forms.Label
        Me.cmb129BCP010F020 = New XCM.BT_MultiComboBox
        Me.lbl126BCP010F020 = New System.Windows.Forms.Label
        Me.cmb125BCP010F020 = New XCM.BT_MultiComboBox
        Me.chk128BCP010F020 = New XCM.BT_CheckBox
        Me.chk124BCP010F020 = New XCM.BT_CheckBox
        Me.dte123BCP010F020 = New XCM.BT_Date
        Me.lbl122BCP010F020 = New System.Windows.Forms.Label
        Me.dte121BCP010F020 = New XCM.BT_Date
        Me.chk120BCP010F020 = New XCM.BT_CheckBox
        Me.tpg132BCP010F020 = New System.Windows.Forms.TabPage
        Me.cmb144BCP010F020 = New XCM.BT_MultiComboBox
        Me.cmb140BCP010F020 = New XCM.BT_MultiComboBox
        Me.lbl143BCP010F020 = New System.Windows.Forms.Label
        Me.cmb142BCP010F020 = New XCM.BT_MultiComboBox
        Me.lbl139BCP010F020 = New System.Windows.Forms.Label
        Me.cmb138BCP010F020 = New XCM.BT_MultiComboBox
        Me.chk141BCP010F020 = New XCM.BT_CheckBox
        Me.chk137BCP010F020 = New XCM.BT_CheckBox
        Me.dte136BCP010F020 = New XCM.BT_Date
        Me.lbl135BCP010F020 = New System.Windows.Forms.Label
        Me.dte134BCP010F020 = New XCM.BT_Date
        Me.chk133BCP010F020 = New XCM.BT_CheckBox
        Me.pnl001BCP000F010.SuspendLayout()
        CType(Me.pct003BCP000F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab002BCP010F020.SuspendLayout()
        Me.tpg003BCP010F020.SuspendLayout()
        Me.tpg014BCP010F020.SuspendLayout()
        Me.tpg041BCP010F020.SuspendLayout()
        Me.tpg064BCP010F020.SuspendLayout()
        Me.tpg085BCP010F020.SuspendLayout()
        Me.tpg106BCP010F020.SuspendLayout()
        Me.tpg119BCP010F020.SuspendLayout()
        Me.tpg132BCP010F020.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl002BCP000F010
        '
        Me.lbl002BCP000F010.Size = New System.Drawing.Size(81, 35)
        Me.lbl002BCP000F010.Text = "検索"
        '
        'pnl001BCP000F010
        '
        Me.pnl001BCP000F010.Controls.Add(Me.btn001BCP010F020)
        Me.pnl001BCP000F010.Controls.SetChildIndex(Me.btn001BCP010F020, 0)
        Me.pnl001BCP000F010.Controls.SetChildIndex(Me.pct003BCP000F010, 0)
        Me.pnl001BCP000F010.Controls.SetChildIndex(Me.lbl002BCP000F010, 0)
        Me.pnl001BCP000F010.Controls.SetChildIndex(Me.btn004BCP000F010, 0)
        '
        'btn004BCP000F010
        '
        Me.btn004BCP000F010.Location = New System.Drawing.Point(780, 7)
        Me.btn004BCP000F010.TabIndex = 0
        '
        'pct003BCP000F010
        '
        Me.pct003BCP000F010.Size = New System.Drawing.Size(78, 35)
        '
        'btn001BCP010F020
        '
        Me.btn001BCP010F020.BackColor = System.Drawing.SystemColors.Control
        Me.btn001BCP010F020.Location = New System.Drawing.Point(689, 7)
        Me.btn001BCP010F020.Name = "btn001BCP010F020"
        Me.btn001BCP010F020.Size = New System.Drawing.Size(85, 40)
        Me.btn001BCP010F020.TabIndex = 0
        Me.btn001BCP010F020.TabStop = False
        Me.btn001BCP010F020.Text = "検索" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F11)"
        Me.btn001BCP010F020.UseVisualStyleBackColor = True
        '
        'tab002BCP010F020
        '
        Me.tab002BCP010F020.Controls.Add(Me.tpg003BCP010F020)
        Me.tab002BCP010F020.Controls.Add(Me.tpg014BCP010F020)
        Me.tab002BCP010F020.Controls.Add(Me.tpg041BCP010F020)
        Me.tab002BCP010F020.Controls.Add(Me.tpg064BCP010F020)
        Me.tab002BCP010F020.Controls.Add(Me.tpg085BCP010F020)
        Me.tab002BCP010F020.Controls.Add(Me.tpg106BCP010F020)
        Me.tab002BCP010F020.Controls.Add(Me.tpg119BCP010F020)
        Me.tab002BCP010F020.Controls.Add(Me.tpg132BCP010F020)
        Me.tab002BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.tab002BCP010F020.ItemSize = New System.Drawing.Size(108, 21)
        Me.tab002BCP010F020.Location = New System.Drawing.Point(0, 58)
        Me.tab002BCP010F020.Name = "tab002BCP010F020"
        Me.tab002BCP010F020.SelectedIndex = 0
        Me.tab002BCP010F020.Size = New System.Drawing.Size(869, 365)
        Me.tab002BCP010F020.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tab002BCP010F020.TabIndex = 3
        Me.tab002BCP010F020.Tag = ""
        '
        'tpg003BCP010F020
        '
        Me.tpg003BCP010F020.BackColor = System.Drawing.SystemColors.Control
        Me.tpg003BCP010F020.Controls.Add(Me.lik010BCP010F020)
        Me.tpg003BCP010F020.Controls.Add(Me.lbl013BCP010F020)
        Me.tpg003BCP010F020.Controls.Add(Me.cmb012BCP010F020)
        Me.tpg003BCP010F020.Controls.Add(Me.chk011BCP010F020)
        Me.tpg003BCP010F020.Controls.Add(Me.txt009BCP010F020)
        Me.tpg003BCP010F020.Controls.Add(Me.chk008BCP010F020)
        Me.tpg003BCP010F020.Controls.Add(Me.msk007BCP010F020)
        Me.tpg003BCP010F020.Controls.Add(Me.lbl006BCP010F020)
        Me.tpg003BCP010F020.Controls.Add(Me.msk005BCP010F020)
        Me.tpg003BCP010F020.Controls.Add(Me.chk004BCP010F020)
        Me.tpg003BCP010F020.Location = New System.Drawing.Point(4, 25)
        Me.tpg003BCP010F020.Name = "tpg003BCP010F020"
        Me.tpg003BCP010F020.Padding = New System.Windows.Forms.Padding(3)
        Me.tpg003BCP010F020.Size = New System.Drawing.Size(861, 336)
        Me.tpg003BCP010F020.TabIndex = 0
        Me.tpg003BCP010F020.Text = "基本情報"
        '
        'lik010BCP010F020
        '
        Me.lik010BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lik010BCP010F020.LinkNextFocusControl = "txt009BCP010F020"
        Me.lik010BCP010F020.Location = New System.Drawing.Point(405, 57)
        Me.lik010BCP010F020.Margin = New System.Windows.Forms.Padding(4)
        Me.lik010BCP010F020.Name = "lik010BCP010F020"
        Me.lik010BCP010F020.Size = New System.Drawing.Size(203, 27)
        Me.lik010BCP010F020.TabIndex = 6
        '
        'lbl013BCP010F020
        '
        Me.lbl013BCP010F020.AutoEllipsis = True
        Me.lbl013BCP010F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl013BCP010F020.Location = New System.Drawing.Point(190, 96)
        Me.lbl013BCP010F020.Name = "lbl013BCP010F020"
        Me.lbl013BCP010F020.Size = New System.Drawing.Size(169, 23)
        Me.lbl013BCP010F020.TabIndex = 12
        Me.lbl013BCP010F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb012BCP010F020
        '
        Me.cmb012BCP010F020.ColWidths = New String() {"1", "4"}
        Me.cmb012BCP010F020.DisplayMember = "GENDER_CD"
        Me.cmb012BCP010F020.DisplayMemberEx = "GENDER_NM"
        Me.cmb012BCP010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb012BCP010F020.DropDownWidth = 57
        Me.cmb012BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb012BCP010F020.FormattingEnabled = True
        Me.cmb012BCP010F020.LinkControl = "lbl013BCP010F020"
        Me.cmb012BCP010F020.Location = New System.Drawing.Point(142, 96)
        Me.cmb012BCP010F020.MaxLength = 1
        Me.cmb012BCP010F020.Name = "cmb012BCP010F020"
        Me.cmb012BCP010F020.Size = New System.Drawing.Size(45, 23)
        Me.cmb012BCP010F020.TabIndex = 8
        Me.cmb012BCP010F020.ValueMember = "GENDER_CD"
        '
        'chk011BCP010F020
        '
        Me.chk011BCP010F020.AutoSize = True
        Me.chk011BCP010F020.LinkControls = New String() {"cmb012BCP010F020"}
        Me.chk011BCP010F020.Location = New System.Drawing.Point(10, 100)
        Me.chk011BCP010F020.Name = "chk011BCP010F020"
        Me.chk011BCP010F020.Size = New System.Drawing.Size(58, 19)
        Me.chk011BCP010F020.TabIndex = 7
        Me.chk011BCP010F020.Text = "性別"
        Me.chk011BCP010F020.UseVisualStyleBackColor = True
        '
        'txt009BCP010F020
        '
        Me.txt009BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Katakana
        Me.txt009BCP010F020.Location = New System.Drawing.Point(142, 57)
        Me.txt009BCP010F020.MaxLength = 20
        Me.txt009BCP010F020.Name = "txt009BCP010F020"
        Me.txt009BCP010F020.Size = New System.Drawing.Size(247, 22)
        Me.txt009BCP010F020.TabIndex = 5
        '
        'chk008BCP010F020
        '
        Me.chk008BCP010F020.AutoSize = True
        Me.chk008BCP010F020.LinkControls = New String() {"txt009BCP010F020", "lik010BCP010F020"}
        Me.chk008BCP010F020.Location = New System.Drawing.Point(10, 60)
        Me.chk008BCP010F020.Name = "chk008BCP010F020"
        Me.chk008BCP010F020.Size = New System.Drawing.Size(90, 19)
        Me.chk008BCP010F020.TabIndex = 4
        Me.chk008BCP010F020.Text = "氏名カナ"
        Me.chk008BCP010F020.UseVisualStyleBackColor = True
        '
        'msk007BCP010F020
        '
        Me.msk007BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msk007BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.msk007BCP010F020.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.msk007BCP010F020.Location = New System.Drawing.Point(266, 20)
        Me.msk007BCP010F020.Mask = "9999999999"
        Me.msk007BCP010F020.Name = "msk007BCP010F020"
        Me.msk007BCP010F020.ResetOnSpace = False
        Me.msk007BCP010F020.Size = New System.Drawing.Size(89, 22)
        Me.msk007BCP010F020.TabIndex = 3
        Me.msk007BCP010F020.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl006BCP010F020
        '
        Me.lbl006BCP010F020.AutoSize = True
        Me.lbl006BCP010F020.Location = New System.Drawing.Point(237, 24)
        Me.lbl006BCP010F020.Name = "lbl006BCP010F020"
        Me.lbl006BCP010F020.Size = New System.Drawing.Size(23, 15)
        Me.lbl006BCP010F020.TabIndex = 0
        Me.lbl006BCP010F020.Text = "～"
        '
        'msk005BCP010F020
        '
        Me.msk005BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msk005BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.msk005BCP010F020.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.msk005BCP010F020.Location = New System.Drawing.Point(142, 20)
        Me.msk005BCP010F020.Mask = "9999999999"
        Me.msk005BCP010F020.Name = "msk005BCP010F020"
        Me.msk005BCP010F020.ResetOnSpace = False
        Me.msk005BCP010F020.Size = New System.Drawing.Size(89, 22)
        Me.msk005BCP010F020.TabIndex = 2
        Me.msk005BCP010F020.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chk004BCP010F020
        '
        Me.chk004BCP010F020.AutoSize = True
        Me.chk004BCP010F020.LinkControls = New String() {"msk005BCP010F020", "msk007BCP010F020"}
        Me.chk004BCP010F020.Location = New System.Drawing.Point(10, 20)
        Me.chk004BCP010F020.Name = "chk004BCP010F020"
        Me.chk004BCP010F020.Size = New System.Drawing.Size(90, 19)
        Me.chk004BCP010F020.TabIndex = 1
        Me.chk004BCP010F020.Text = "患者番号"
        Me.chk004BCP010F020.UseVisualStyleBackColor = True
        '
        'tpg014BCP010F020
        '
        Me.tpg014BCP010F020.BackColor = System.Drawing.SystemColors.Control
        Me.tpg014BCP010F020.Controls.Add(Me.lbl040BCP010F020)
        Me.tpg014BCP010F020.Controls.Add(Me.cmb039BCP010F020)
        Me.tpg014BCP010F020.Controls.Add(Me.btn038BCP010F020)
        Me.tpg014BCP010F020.Controls.Add(Me.lbl036BCP010F020)
        Me.tpg014BCP010F020.Controls.Add(Me.cmb035BCP010F020)
        Me.tpg014BCP010F020.Controls.Add(Me.lbl033BCP010F020)
        Me.tpg014BCP010F020.Controls.Add(Me.cmb032BCP010F020)
        Me.tpg014BCP010F020.Controls.Add(Me.dte030BCP010F020)
        Me.tpg014BCP010F020.Controls.Add(Me.lbl029BCP010F020)
        Me.tpg014BCP010F020.Controls.Add(Me.dte028BCP010F020)
        Me.tpg014BCP010F020.Controls.Add(Me.dte026BCP010F020)
        Me.tpg014BCP010F020.Controls.Add(Me.lbl025BCP010F020)
        Me.tpg014BCP010F020.Controls.Add(Me.dte024BCP010F020)
        Me.tpg014BCP010F020.Controls.Add(Me.lbl021BCP010F020)
        Me.tpg014BCP010F020.Controls.Add(Me.msk022BCP010F020)
        Me.tpg014BCP010F020.Controls.Add(Me.msk020BCP010F020)
        Me.tpg014BCP010F020.Controls.Add(Me.lbl017BCP010F020)
        Me.tpg014BCP010F020.Controls.Add(Me.num018BCP010F020)
        Me.tpg014BCP010F020.Controls.Add(Me.num016BCP010F020)
        Me.tpg014BCP010F020.Controls.Add(Me.chk037BCP010F020)
        Me.tpg014BCP010F020.Controls.Add(Me.chk034BCP010F020)
        Me.tpg014BCP010F020.Controls.Add(Me.chk031BCP010F020)
        Me.tpg014BCP010F020.Controls.Add(Me.chk027BCP010F020)
        Me.tpg014BCP010F020.Controls.Add(Me.chk023BCP010F020)
        Me.tpg014BCP010F020.Controls.Add(Me.chk019BCP010F020)
        Me.tpg014BCP010F020.Controls.Add(Me.chk015BCP010F020)
        Me.tpg014BCP010F020.Location = New System.Drawing.Point(4, 25)
        Me.tpg014BCP010F020.Name = "tpg014BCP010F020"
        Me.tpg014BCP010F020.Padding = New System.Windows.Forms.Padding(3)
        Me.tpg014BCP010F020.Size = New System.Drawing.Size(861, 336)
        Me.tpg014BCP010F020.TabIndex = 1
        Me.tpg014BCP010F020.Text = "入退院情報"
        '
        'lbl040BCP010F020
        '
        Me.lbl040BCP010F020.AutoEllipsis = True
        Me.lbl040BCP010F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl040BCP010F020.Location = New System.Drawing.Point(235, 255)
        Me.lbl040BCP010F020.Name = "lbl040BCP010F020"
        Me.lbl040BCP010F020.Size = New System.Drawing.Size(250, 23)
        Me.lbl040BCP010F020.TabIndex = 35
        Me.lbl040BCP010F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb039BCP010F020
        '
        Me.cmb039BCP010F020.ColWidths = New String() {"8", "60"}
        Me.cmb039BCP010F020.DisplayMember = "STAFF_CD"
        Me.cmb039BCP010F020.DisplayMemberEx = "STAFF_NM"
        Me.cmb039BCP010F020.DoctorFlg = True
        Me.cmb039BCP010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb039BCP010F020.DropDownWidth = 544
        Me.cmb039BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb039BCP010F020.FormattingEnabled = True
        Me.cmb039BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb039BCP010F020.LinkControl = "lbl040BCP010F020"
        Me.cmb039BCP010F020.Location = New System.Drawing.Point(142, 255)
        Me.cmb039BCP010F020.MaxLength = 8
        Me.cmb039BCP010F020.Name = "cmb039BCP010F020"
        Me.cmb039BCP010F020.Size = New System.Drawing.Size(90, 23)
        Me.cmb039BCP010F020.StaffCombo = True
        Me.cmb039BCP010F020.TabIndex = 18
        Me.cmb039BCP010F020.ValueMember = "STAFF_CD"
        '
        'btn038BCP010F020
        '
        Me.btn038BCP010F020.BackColor = System.Drawing.SystemColors.Control
        Me.btn038BCP010F020.ForeColor = System.Drawing.Color.Black
        Me.btn038BCP010F020.Location = New System.Drawing.Point(30, 255)
        Me.btn038BCP010F020.Name = "btn038BCP010F020"
        Me.btn038BCP010F020.Size = New System.Drawing.Size(85, 23)
        Me.btn038BCP010F020.TabIndex = 0
        Me.btn038BCP010F020.TabStop = False
        Me.btn038BCP010F020.Text = "代表医師"
        Me.btn038BCP010F020.UseVisualStyleBackColor = True
        '
        'lbl036BCP010F020
        '
        Me.lbl036BCP010F020.AutoEllipsis = True
        Me.lbl036BCP010F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl036BCP010F020.Location = New System.Drawing.Point(195, 217)
        Me.lbl036BCP010F020.Name = "lbl036BCP010F020"
        Me.lbl036BCP010F020.Size = New System.Drawing.Size(169, 23)
        Me.lbl036BCP010F020.TabIndex = 32
        Me.lbl036BCP010F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb035BCP010F020
        '
        Me.cmb035BCP010F020.ColWidths = New String() {"3", "32"}
        Me.cmb035BCP010F020.DisplayMember = "WARD_CD"
        Me.cmb035BCP010F020.DisplayMemberEx = "WARD_NM"
        Me.cmb035BCP010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb035BCP010F020.DropDownWidth = 289
        Me.cmb035BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb035BCP010F020.FormattingEnabled = True
        Me.cmb035BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb035BCP010F020.LinkControl = "lbl036BCP010F020"
        Me.cmb035BCP010F020.Location = New System.Drawing.Point(142, 217)
        Me.cmb035BCP010F020.MaxLength = 3
        Me.cmb035BCP010F020.Name = "cmb035BCP010F020"
        Me.cmb035BCP010F020.Size = New System.Drawing.Size(50, 23)
        Me.cmb035BCP010F020.TabIndex = 16
        Me.cmb035BCP010F020.ValueMember = "WARD_CD"
        '
        'lbl033BCP010F020
        '
        Me.lbl033BCP010F020.AutoEllipsis = True
        Me.lbl033BCP010F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl033BCP010F020.Location = New System.Drawing.Point(195, 177)
        Me.lbl033BCP010F020.Name = "lbl033BCP010F020"
        Me.lbl033BCP010F020.Size = New System.Drawing.Size(169, 23)
        Me.lbl033BCP010F020.TabIndex = 30
        Me.lbl033BCP010F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb032BCP010F020
        '
        Me.cmb032BCP010F020.ColWidths = New String() {"2", "32"}
        Me.cmb032BCP010F020.DisplayMember = "DEPT_CD"
        Me.cmb032BCP010F020.DisplayMemberEx = "DEPT_NM"
        Me.cmb032BCP010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb032BCP010F020.DropDownWidth = 281
        Me.cmb032BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb032BCP010F020.FormattingEnabled = True
        Me.cmb032BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb032BCP010F020.LinkControl = "lbl033BCP010F020"
        Me.cmb032BCP010F020.Location = New System.Drawing.Point(142, 177)
        Me.cmb032BCP010F020.MaxLength = 2
        Me.cmb032BCP010F020.Name = "cmb032BCP010F020"
        Me.cmb032BCP010F020.Size = New System.Drawing.Size(50, 23)
        Me.cmb032BCP010F020.TabIndex = 14
        Me.cmb032BCP010F020.ValueMember = "DEPT_CD"
        '
        'dte030BCP010F020
        '
        Me.dte030BCP010F020.DateValue = New Date(CType(0, Long))
        Me.dte030BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte030BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte030BCP010F020.Location = New System.Drawing.Point(327, 135)
        Me.dte030BCP010F020.Name = "dte030BCP010F020"
        Me.dte030BCP010F020.Size = New System.Drawing.Size(112, 24)
        Me.dte030BCP010F020.TabIndex = 12
        '
        'lbl029BCP010F020
        '
        Me.lbl029BCP010F020.AutoSize = True
        Me.lbl029BCP010F020.Location = New System.Drawing.Point(270, 141)
        Me.lbl029BCP010F020.Name = "lbl029BCP010F020"
        Me.lbl029BCP010F020.Size = New System.Drawing.Size(23, 15)
        Me.lbl029BCP010F020.TabIndex = 27
        Me.lbl029BCP010F020.Text = "～"
        '
        'dte028BCP010F020
        '
        Me.dte028BCP010F020.DateValue = New Date(CType(0, Long))
        Me.dte028BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte028BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte028BCP010F020.Location = New System.Drawing.Point(142, 135)
        Me.dte028BCP010F020.Name = "dte028BCP010F020"
        Me.dte028BCP010F020.Size = New System.Drawing.Size(112, 24)
        Me.dte028BCP010F020.TabIndex = 11
        '
        'dte026BCP010F020
        '
        Me.dte026BCP010F020.DateValue = New Date(CType(0, Long))
        Me.dte026BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte026BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte026BCP010F020.Location = New System.Drawing.Point(327, 95)
        Me.dte026BCP010F020.Name = "dte026BCP010F020"
        Me.dte026BCP010F020.Size = New System.Drawing.Size(112, 24)
        Me.dte026BCP010F020.TabIndex = 9
        '
        'lbl025BCP010F020
        '
        Me.lbl025BCP010F020.AutoSize = True
        Me.lbl025BCP010F020.Location = New System.Drawing.Point(270, 101)
        Me.lbl025BCP010F020.Name = "lbl025BCP010F020"
        Me.lbl025BCP010F020.Size = New System.Drawing.Size(23, 15)
        Me.lbl025BCP010F020.TabIndex = 24
        Me.lbl025BCP010F020.Text = "～"
        '
        'dte024BCP010F020
        '
        Me.dte024BCP010F020.DateValue = New Date(CType(0, Long))
        Me.dte024BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte024BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte024BCP010F020.Location = New System.Drawing.Point(142, 95)
        Me.dte024BCP010F020.Name = "dte024BCP010F020"
        Me.dte024BCP010F020.Size = New System.Drawing.Size(112, 24)
        Me.dte024BCP010F020.TabIndex = 8
        '
        'lbl021BCP010F020
        '
        Me.lbl021BCP010F020.AutoSize = True
        Me.lbl021BCP010F020.Location = New System.Drawing.Point(270, 62)
        Me.lbl021BCP010F020.Name = "lbl021BCP010F020"
        Me.lbl021BCP010F020.Size = New System.Drawing.Size(23, 15)
        Me.lbl021BCP010F020.TabIndex = 22
        Me.lbl021BCP010F020.Text = "～"
        '
        'msk022BCP010F020
        '
        Me.msk022BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msk022BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.msk022BCP010F020.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.msk022BCP010F020.Location = New System.Drawing.Point(327, 58)
        Me.msk022BCP010F020.Mask = "CCCCCCCCCC"
        Me.msk022BCP010F020.MaskMode = XCM.BT_Mask.Enm_MaskMode.Enable
        Me.msk022BCP010F020.Name = "msk022BCP010F020"
        Me.msk022BCP010F020.Size = New System.Drawing.Size(87, 22)
        Me.msk022BCP010F020.TabIndex = 6
        Me.msk022BCP010F020.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'msk020BCP010F020
        '
        Me.msk020BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msk020BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.msk020BCP010F020.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.msk020BCP010F020.Location = New System.Drawing.Point(142, 58)
        Me.msk020BCP010F020.Mask = "CCCCCCCCCC"
        Me.msk020BCP010F020.MaskMode = XCM.BT_Mask.Enm_MaskMode.Enable
        Me.msk020BCP010F020.Name = "msk020BCP010F020"
        Me.msk020BCP010F020.Size = New System.Drawing.Size(87, 22)
        Me.msk020BCP010F020.TabIndex = 5
        Me.msk020BCP010F020.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl017BCP010F020
        '
        Me.lbl017BCP010F020.AutoSize = True
        Me.lbl017BCP010F020.Location = New System.Drawing.Point(270, 24)
        Me.lbl017BCP010F020.Name = "lbl017BCP010F020"
        Me.lbl017BCP010F020.Size = New System.Drawing.Size(23, 15)
        Me.lbl017BCP010F020.TabIndex = 19
        Me.lbl017BCP010F020.Text = "～"
        '
        'num018BCP010F020
        '
        Me.num018BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.num018BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.num018BCP010F020.Location = New System.Drawing.Point(327, 20)
        Me.num018BCP010F020.Maximum = "999"
        Me.num018BCP010F020.MaxLength = 3
        Me.num018BCP010F020.Minimum = "0"
        Me.num018BCP010F020.Name = "num018BCP010F020"
        Me.num018BCP010F020.Size = New System.Drawing.Size(89, 22)
        Me.num018BCP010F020.TabIndex = 3
        Me.num018BCP010F020.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'num016BCP010F020
        '
        Me.num016BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.num016BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.num016BCP010F020.Location = New System.Drawing.Point(142, 20)
        Me.num016BCP010F020.Maximum = "999"
        Me.num016BCP010F020.MaxLength = 3
        Me.num016BCP010F020.Minimum = "0"
        Me.num016BCP010F020.Name = "num016BCP010F020"
        Me.num016BCP010F020.Size = New System.Drawing.Size(89, 22)
        Me.num016BCP010F020.TabIndex = 2
        Me.num016BCP010F020.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chk037BCP010F020
        '
        Me.chk037BCP010F020.AutoSize = True
        Me.chk037BCP010F020.LinkControls = New String() {"btn038BCP010F020", "cmb039BCP010F020"}
        Me.chk037BCP010F020.Location = New System.Drawing.Point(10, 260)
        Me.chk037BCP010F020.Name = "chk037BCP010F020"
        Me.chk037BCP010F020.Size = New System.Drawing.Size(15, 14)
        Me.chk037BCP010F020.TabIndex = 17
        Me.chk037BCP010F020.UseVisualStyleBackColor = True
        '
        'chk034BCP010F020
        '
        Me.chk034BCP010F020.AutoSize = True
        Me.chk034BCP010F020.LinkControls = New String() {"cmb035BCP010F020"}
        Me.chk034BCP010F020.Location = New System.Drawing.Point(10, 220)
        Me.chk034BCP010F020.Name = "chk034BCP010F020"
        Me.chk034BCP010F020.Size = New System.Drawing.Size(58, 19)
        Me.chk034BCP010F020.TabIndex = 15
        Me.chk034BCP010F020.Text = "病棟"
        Me.chk034BCP010F020.UseVisualStyleBackColor = True
        '
        'chk031BCP010F020
        '
        Me.chk031BCP010F020.AutoSize = True
        Me.chk031BCP010F020.LinkControls = New String() {"cmb032BCP010F020"}
        Me.chk031BCP010F020.Location = New System.Drawing.Point(10, 180)
        Me.chk031BCP010F020.Name = "chk031BCP010F020"
        Me.chk031BCP010F020.Size = New System.Drawing.Size(74, 19)
        Me.chk031BCP010F020.TabIndex = 13
        Me.chk031BCP010F020.Text = "診療科"
        Me.chk031BCP010F020.UseVisualStyleBackColor = True
        '
        'chk027BCP010F020
        '
        Me.chk027BCP010F020.AutoSize = True
        Me.chk027BCP010F020.LinkControls = New String() {"dte028BCP010F020", "dte030BCP010F020"}
        Me.chk027BCP010F020.Location = New System.Drawing.Point(10, 140)
        Me.chk027BCP010F020.Name = "chk027BCP010F020"
        Me.chk027BCP010F020.Size = New System.Drawing.Size(74, 19)
        Me.chk027BCP010F020.TabIndex = 10
        Me.chk027BCP010F020.Text = "退院日"
        Me.chk027BCP010F020.UseVisualStyleBackColor = True
        '
        'chk023BCP010F020
        '
        Me.chk023BCP010F020.AutoSize = True
        Me.chk023BCP010F020.LinkControls = New String() {"dte024BCP010F020", "dte026BCP010F020"}
        Me.chk023BCP010F020.Location = New System.Drawing.Point(10, 100)
        Me.chk023BCP010F020.Name = "chk023BCP010F020"
        Me.chk023BCP010F020.Size = New System.Drawing.Size(74, 19)
        Me.chk023BCP010F020.TabIndex = 7
        Me.chk023BCP010F020.Text = "入院日"
        Me.chk023BCP010F020.UseVisualStyleBackColor = True
        '
        'chk019BCP010F020
        '
        Me.chk019BCP010F020.AutoSize = True
        Me.chk019BCP010F020.LinkControls = New String() {"msk020BCP010F020", "msk022BCP010F020"}
        Me.chk019BCP010F020.Location = New System.Drawing.Point(10, 60)
        Me.chk019BCP010F020.Name = "chk019BCP010F020"
        Me.chk019BCP010F020.Size = New System.Drawing.Size(90, 19)
        Me.chk019BCP010F020.TabIndex = 4
        Me.chk019BCP010F020.Text = "病歴番号"
        Me.chk019BCP010F020.UseVisualStyleBackColor = True
        '
        'chk015BCP010F020
        '
        Me.chk015BCP010F020.AutoSize = True
        Me.chk015BCP010F020.LinkControls = New String() {"num016BCP010F020", "num018BCP010F020"}
        Me.chk015BCP010F020.Location = New System.Drawing.Point(10, 20)
        Me.chk015BCP010F020.Name = "chk015BCP010F020"
        Me.chk015BCP010F020.Size = New System.Drawing.Size(122, 19)
        Me.chk015BCP010F020.TabIndex = 1
        Me.chk015BCP010F020.Text = "入退院歴番号"
        Me.chk015BCP010F020.UseVisualStyleBackColor = True
        '
        'tpg041BCP010F020
        '
        Me.tpg041BCP010F020.BackColor = System.Drawing.SystemColors.Control
        Me.tpg041BCP010F020.Controls.Add(Me.lbl063BCP010F020)
        Me.tpg041BCP010F020.Controls.Add(Me.cmb062BCP010F020)
        Me.tpg041BCP010F020.Controls.Add(Me.btn061BCP010F020)
        Me.tpg041BCP010F020.Controls.Add(Me.lbl059BCP010F020)
        Me.tpg041BCP010F020.Controls.Add(Me.cmb058BCP010F020)
        Me.tpg041BCP010F020.Controls.Add(Me.lbl056BCP010F020)
        Me.tpg041BCP010F020.Controls.Add(Me.cmb055BCP010F020)
        Me.tpg041BCP010F020.Controls.Add(Me.dte053BCP010F020)
        Me.tpg041BCP010F020.Controls.Add(Me.lbl052BCP010F020)
        Me.tpg041BCP010F020.Controls.Add(Me.dte051BCP010F020)
        Me.tpg041BCP010F020.Controls.Add(Me.dte049BCP010F020)
        Me.tpg041BCP010F020.Controls.Add(Me.lbl048BCP010F020)
        Me.tpg041BCP010F020.Controls.Add(Me.dte047BCP010F020)
        Me.tpg041BCP010F020.Controls.Add(Me.lbl044BCP010F020)
        Me.tpg041BCP010F020.Controls.Add(Me.msk045BCP010F020)
        Me.tpg041BCP010F020.Controls.Add(Me.msk043BCP010F020)
        Me.tpg041BCP010F020.Controls.Add(Me.chk060BCP010F020)
        Me.tpg041BCP010F020.Controls.Add(Me.chk057BCP010F020)
        Me.tpg041BCP010F020.Controls.Add(Me.chk054BCP010F020)
        Me.tpg041BCP010F020.Controls.Add(Me.chk050BCP010F020)
        Me.tpg041BCP010F020.Controls.Add(Me.chk046BCP010F020)
        Me.tpg041BCP010F020.Controls.Add(Me.chk042BCP010F020)
        Me.tpg041BCP010F020.Location = New System.Drawing.Point(4, 25)
        Me.tpg041BCP010F020.Name = "tpg041BCP010F020"
        Me.tpg041BCP010F020.Padding = New System.Windows.Forms.Padding(3)
        Me.tpg041BCP010F020.Size = New System.Drawing.Size(861, 336)
        Me.tpg041BCP010F020.TabIndex = 2
        Me.tpg041BCP010F020.Text = "科歴情報"
        '
        'lbl063BCP010F020
        '
        Me.lbl063BCP010F020.AutoEllipsis = True
        Me.lbl063BCP010F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl063BCP010F020.Location = New System.Drawing.Point(235, 217)
        Me.lbl063BCP010F020.Name = "lbl063BCP010F020"
        Me.lbl063BCP010F020.Size = New System.Drawing.Size(250, 23)
        Me.lbl063BCP010F020.TabIndex = 57
        Me.lbl063BCP010F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb062BCP010F020
        '
        Me.cmb062BCP010F020.ColWidths = New String() {"8", "60"}
        Me.cmb062BCP010F020.DisplayMember = "STAFF_CD"
        Me.cmb062BCP010F020.DisplayMemberEx = "STAFF_NM"
        Me.cmb062BCP010F020.DoctorFlg = True
        Me.cmb062BCP010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb062BCP010F020.DropDownWidth = 544
        Me.cmb062BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb062BCP010F020.FormattingEnabled = True
        Me.cmb062BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb062BCP010F020.LinkControl = "lbl063BCP010F020"
        Me.cmb062BCP010F020.Location = New System.Drawing.Point(142, 217)
        Me.cmb062BCP010F020.MaxLength = 8
        Me.cmb062BCP010F020.Name = "cmb062BCP010F020"
        Me.cmb062BCP010F020.Size = New System.Drawing.Size(90, 23)
        Me.cmb062BCP010F020.StaffCombo = True
        Me.cmb062BCP010F020.TabIndex = 15
        Me.cmb062BCP010F020.ValueMember = "STAFF_CD"
        '
        'btn061BCP010F020
        '
        Me.btn061BCP010F020.BackColor = System.Drawing.SystemColors.Control
        Me.btn061BCP010F020.ForeColor = System.Drawing.Color.Black
        Me.btn061BCP010F020.Location = New System.Drawing.Point(31, 217)
        Me.btn061BCP010F020.Name = "btn061BCP010F020"
        Me.btn061BCP010F020.Size = New System.Drawing.Size(85, 23)
        Me.btn061BCP010F020.TabIndex = 0
        Me.btn061BCP010F020.TabStop = False
        Me.btn061BCP010F020.Text = "代表医師"
        Me.btn061BCP010F020.UseVisualStyleBackColor = True
        '
        'lbl059BCP010F020
        '
        Me.lbl059BCP010F020.AutoEllipsis = True
        Me.lbl059BCP010F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl059BCP010F020.Location = New System.Drawing.Point(195, 179)
        Me.lbl059BCP010F020.Name = "lbl059BCP010F020"
        Me.lbl059BCP010F020.Size = New System.Drawing.Size(169, 23)
        Me.lbl059BCP010F020.TabIndex = 54
        Me.lbl059BCP010F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb058BCP010F020
        '
        Me.cmb058BCP010F020.ColWidths = New String() {"3", "32"}
        Me.cmb058BCP010F020.DisplayMember = "WARD_CD"
        Me.cmb058BCP010F020.DisplayMemberEx = "WARD_NM"
        Me.cmb058BCP010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb058BCP010F020.DropDownWidth = 289
        Me.cmb058BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb058BCP010F020.FormattingEnabled = True
        Me.cmb058BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb058BCP010F020.LinkControl = "lbl059BCP010F020"
        Me.cmb058BCP010F020.Location = New System.Drawing.Point(142, 179)
        Me.cmb058BCP010F020.MaxLength = 3
        Me.cmb058BCP010F020.Name = "cmb058BCP010F020"
        Me.cmb058BCP010F020.Size = New System.Drawing.Size(50, 23)
        Me.cmb058BCP010F020.TabIndex = 13
        Me.cmb058BCP010F020.ValueMember = "WARD_CD"
        '
        'lbl056BCP010F020
        '
        Me.lbl056BCP010F020.AutoEllipsis = True
        Me.lbl056BCP010F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl056BCP010F020.Location = New System.Drawing.Point(195, 139)
        Me.lbl056BCP010F020.Name = "lbl056BCP010F020"
        Me.lbl056BCP010F020.Size = New System.Drawing.Size(169, 23)
        Me.lbl056BCP010F020.TabIndex = 52
        Me.lbl056BCP010F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb055BCP010F020
        '
        Me.cmb055BCP010F020.ColWidths = New String() {"2", "32"}
        Me.cmb055BCP010F020.DisplayMember = "DEPT_CD"
        Me.cmb055BCP010F020.DisplayMemberEx = "DEPT_NM"
        Me.cmb055BCP010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb055BCP010F020.DropDownWidth = 281
        Me.cmb055BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb055BCP010F020.FormattingEnabled = True
        Me.cmb055BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb055BCP010F020.LinkControl = "lbl056BCP010F020"
        Me.cmb055BCP010F020.Location = New System.Drawing.Point(142, 139)
        Me.cmb055BCP010F020.MaxLength = 2
        Me.cmb055BCP010F020.Name = "cmb055BCP010F020"
        Me.cmb055BCP010F020.Size = New System.Drawing.Size(50, 23)
        Me.cmb055BCP010F020.TabIndex = 11
        Me.cmb055BCP010F020.ValueMember = "DEPT_CD"
        '
        'dte053BCP010F020
        '
        Me.dte053BCP010F020.DateValue = New Date(CType(0, Long))
        Me.dte053BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte053BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte053BCP010F020.Location = New System.Drawing.Point(327, 97)
        Me.dte053BCP010F020.Name = "dte053BCP010F020"
        Me.dte053BCP010F020.Size = New System.Drawing.Size(112, 24)
        Me.dte053BCP010F020.TabIndex = 9
        '
        'lbl052BCP010F020
        '
        Me.lbl052BCP010F020.AutoSize = True
        Me.lbl052BCP010F020.Location = New System.Drawing.Point(270, 103)
        Me.lbl052BCP010F020.Name = "lbl052BCP010F020"
        Me.lbl052BCP010F020.Size = New System.Drawing.Size(23, 15)
        Me.lbl052BCP010F020.TabIndex = 49
        Me.lbl052BCP010F020.Text = "～"
        '
        'dte051BCP010F020
        '
        Me.dte051BCP010F020.DateValue = New Date(CType(0, Long))
        Me.dte051BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte051BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte051BCP010F020.Location = New System.Drawing.Point(142, 97)
        Me.dte051BCP010F020.Name = "dte051BCP010F020"
        Me.dte051BCP010F020.Size = New System.Drawing.Size(112, 24)
        Me.dte051BCP010F020.TabIndex = 8
        '
        'dte049BCP010F020
        '
        Me.dte049BCP010F020.DateValue = New Date(CType(0, Long))
        Me.dte049BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte049BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte049BCP010F020.Location = New System.Drawing.Point(327, 57)
        Me.dte049BCP010F020.Name = "dte049BCP010F020"
        Me.dte049BCP010F020.Size = New System.Drawing.Size(112, 24)
        Me.dte049BCP010F020.TabIndex = 6
        '
        'lbl048BCP010F020
        '
        Me.lbl048BCP010F020.AutoSize = True
        Me.lbl048BCP010F020.Location = New System.Drawing.Point(270, 63)
        Me.lbl048BCP010F020.Name = "lbl048BCP010F020"
        Me.lbl048BCP010F020.Size = New System.Drawing.Size(23, 15)
        Me.lbl048BCP010F020.TabIndex = 46
        Me.lbl048BCP010F020.Text = "～"
        '
        'dte047BCP010F020
        '
        Me.dte047BCP010F020.DateValue = New Date(CType(0, Long))
        Me.dte047BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte047BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte047BCP010F020.Location = New System.Drawing.Point(142, 57)
        Me.dte047BCP010F020.Name = "dte047BCP010F020"
        Me.dte047BCP010F020.Size = New System.Drawing.Size(112, 24)
        Me.dte047BCP010F020.TabIndex = 5
        '
        'lbl044BCP010F020
        '
        Me.lbl044BCP010F020.AutoSize = True
        Me.lbl044BCP010F020.Location = New System.Drawing.Point(270, 24)
        Me.lbl044BCP010F020.Name = "lbl044BCP010F020"
        Me.lbl044BCP010F020.Size = New System.Drawing.Size(23, 15)
        Me.lbl044BCP010F020.TabIndex = 44
        Me.lbl044BCP010F020.Text = "～"
        '
        'msk045BCP010F020
        '
        Me.msk045BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msk045BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.msk045BCP010F020.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.msk045BCP010F020.Location = New System.Drawing.Point(327, 20)
        Me.msk045BCP010F020.Mask = "CCCCCCCCCC"
        Me.msk045BCP010F020.MaskMode = XCM.BT_Mask.Enm_MaskMode.Enable
        Me.msk045BCP010F020.Name = "msk045BCP010F020"
        Me.msk045BCP010F020.Size = New System.Drawing.Size(87, 22)
        Me.msk045BCP010F020.TabIndex = 3
        Me.msk045BCP010F020.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'msk043BCP010F020
        '
        Me.msk043BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msk043BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.msk043BCP010F020.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.msk043BCP010F020.Location = New System.Drawing.Point(142, 20)
        Me.msk043BCP010F020.Mask = "CCCCCCCCCC"
        Me.msk043BCP010F020.MaskMode = XCM.BT_Mask.Enm_MaskMode.Enable
        Me.msk043BCP010F020.Name = "msk043BCP010F020"
        Me.msk043BCP010F020.Size = New System.Drawing.Size(87, 22)
        Me.msk043BCP010F020.TabIndex = 2
        Me.msk043BCP010F020.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chk060BCP010F020
        '
        Me.chk060BCP010F020.AutoSize = True
        Me.chk060BCP010F020.LinkControls = New String() {"btn061BCP010F020", "cmb062BCP010F020"}
        Me.chk060BCP010F020.Location = New System.Drawing.Point(10, 222)
        Me.chk060BCP010F020.Name = "chk060BCP010F020"
        Me.chk060BCP010F020.Size = New System.Drawing.Size(15, 14)
        Me.chk060BCP010F020.TabIndex = 14
        Me.chk060BCP010F020.UseVisualStyleBackColor = True
        '
        'chk057BCP010F020
        '
        Me.chk057BCP010F020.AutoSize = True
        Me.chk057BCP010F020.LinkControls = New String() {"cmb058BCP010F020"}
        Me.chk057BCP010F020.Location = New System.Drawing.Point(10, 180)
        Me.chk057BCP010F020.Name = "chk057BCP010F020"
        Me.chk057BCP010F020.Size = New System.Drawing.Size(58, 19)
        Me.chk057BCP010F020.TabIndex = 12
        Me.chk057BCP010F020.Text = "病棟"
        Me.chk057BCP010F020.UseVisualStyleBackColor = True
        '
        'chk054BCP010F020
        '
        Me.chk054BCP010F020.AutoSize = True
        Me.chk054BCP010F020.LinkControls = New String() {"cmb055BCP010F020"}
        Me.chk054BCP010F020.Location = New System.Drawing.Point(10, 140)
        Me.chk054BCP010F020.Name = "chk054BCP010F020"
        Me.chk054BCP010F020.Size = New System.Drawing.Size(74, 19)
        Me.chk054BCP010F020.TabIndex = 10
        Me.chk054BCP010F020.Text = "診療科"
        Me.chk054BCP010F020.UseVisualStyleBackColor = True
        '
        'chk050BCP010F020
        '
        Me.chk050BCP010F020.AutoSize = True
        Me.chk050BCP010F020.LinkControls = New String() {"dte051BCP010F020", "dte053BCP010F020"}
        Me.chk050BCP010F020.Location = New System.Drawing.Point(10, 100)
        Me.chk050BCP010F020.Name = "chk050BCP010F020"
        Me.chk050BCP010F020.Size = New System.Drawing.Size(74, 19)
        Me.chk050BCP010F020.TabIndex = 7
        Me.chk050BCP010F020.Text = "終了日"
        Me.chk050BCP010F020.UseVisualStyleBackColor = True
        '
        'chk046BCP010F020
        '
        Me.chk046BCP010F020.AutoSize = True
        Me.chk046BCP010F020.LinkControls = New String() {"dte047BCP010F020", "dte049BCP010F020"}
        Me.chk046BCP010F020.Location = New System.Drawing.Point(10, 60)
        Me.chk046BCP010F020.Name = "chk046BCP010F020"
        Me.chk046BCP010F020.Size = New System.Drawing.Size(74, 19)
        Me.chk046BCP010F020.TabIndex = 4
        Me.chk046BCP010F020.Text = "開始日"
        Me.chk046BCP010F020.UseVisualStyleBackColor = True
        '
        'chk042BCP010F020
        '
        Me.chk042BCP010F020.AutoSize = True
        Me.chk042BCP010F020.LinkControls = New String() {"msk043BCP010F020", "msk045BCP010F020"}
        Me.chk042BCP010F020.Location = New System.Drawing.Point(10, 20)
        Me.chk042BCP010F020.Name = "chk042BCP010F020"
        Me.chk042BCP010F020.Size = New System.Drawing.Size(90, 19)
        Me.chk042BCP010F020.TabIndex = 1
        Me.chk042BCP010F020.Text = "病歴番号"
        Me.chk042BCP010F020.UseVisualStyleBackColor = True
        '
        'tpg064BCP010F020
        '
        Me.tpg064BCP010F020.BackColor = System.Drawing.SystemColors.Control
        Me.tpg064BCP010F020.Controls.Add(Me.cmb080BCP010F020)
        Me.tpg064BCP010F020.Controls.Add(Me.cmb076BCP010F020)
        Me.tpg064BCP010F020.Controls.Add(Me.cmb072BCP010F020)
        Me.tpg064BCP010F020.Controls.Add(Me.lbl084BCP010F020)
        Me.tpg064BCP010F020.Controls.Add(Me.cmb083BCP010F020)
        Me.tpg064BCP010F020.Controls.Add(Me.btn082BCP010F020)
        Me.tpg064BCP010F020.Controls.Add(Me.chk081BCP010F020)
        Me.tpg064BCP010F020.Controls.Add(Me.lbl079BCP010F020)
        Me.tpg064BCP010F020.Controls.Add(Me.cmb078BCP010F020)
        Me.tpg064BCP010F020.Controls.Add(Me.chk077BCP010F020)
        Me.tpg064BCP010F020.Controls.Add(Me.lbl075BCP010F020)
        Me.tpg064BCP010F020.Controls.Add(Me.cmb074BCP010F020)
        Me.tpg064BCP010F020.Controls.Add(Me.lbl071BCP010F020)
        Me.tpg064BCP010F020.Controls.Add(Me.cmb070BCP010F020)
        Me.tpg064BCP010F020.Controls.Add(Me.chk073BCP010F020)
        Me.tpg064BCP010F020.Controls.Add(Me.chk069BCP010F020)
        Me.tpg064BCP010F020.Controls.Add(Me.dte068BCP010F020)
        Me.tpg064BCP010F020.Controls.Add(Me.lbl067BCP010F020)
        Me.tpg064BCP010F020.Controls.Add(Me.dte066BCP010F020)
        Me.tpg064BCP010F020.Controls.Add(Me.chk065BCP010F020)
        Me.tpg064BCP010F020.Location = New System.Drawing.Point(4, 25)
        Me.tpg064BCP010F020.Name = "tpg064BCP010F020"
        Me.tpg064BCP010F020.Padding = New System.Windows.Forms.Padding(3)
        Me.tpg064BCP010F020.Size = New System.Drawing.Size(861, 336)
        Me.tpg064BCP010F020.TabIndex = 3
        Me.tpg064BCP010F020.Text = "カルテ情報"
        '
        'cmb080BCP010F020
        '
        Me.cmb080BCP010F020.ColWidths = New String() {"0", "4"}
        Me.cmb080BCP010F020.DisplayMember = "NOT_NM"
        Me.cmb080BCP010F020.DisplayMemberEx = "NOT_NM"
        Me.cmb080BCP010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb080BCP010F020.DropDownWidth = 32
        Me.cmb080BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb080BCP010F020.FormattingEnabled = True
        Me.cmb080BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb080BCP010F020.Location = New System.Drawing.Point(389, 136)
        Me.cmb080BCP010F020.Name = "cmb080BCP010F020"
        Me.cmb080BCP010F020.Size = New System.Drawing.Size(50, 23)
        Me.cmb080BCP010F020.TabIndex = 12
        Me.cmb080BCP010F020.ValueMember = "NOT_CD"
        '
        'cmb076BCP010F020
        '
        Me.cmb076BCP010F020.ColWidths = New String() {"0", "4"}
        Me.cmb076BCP010F020.DisplayMember = "NOT_NM"
        Me.cmb076BCP010F020.DisplayMemberEx = "NOT_NM"
        Me.cmb076BCP010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb076BCP010F020.DropDownWidth = 32
        Me.cmb076BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb076BCP010F020.FormattingEnabled = True
        Me.cmb076BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb076BCP010F020.Location = New System.Drawing.Point(389, 97)
        Me.cmb076BCP010F020.Name = "cmb076BCP010F020"
        Me.cmb076BCP010F020.Size = New System.Drawing.Size(50, 23)
        Me.cmb076BCP010F020.TabIndex = 9
        Me.cmb076BCP010F020.ValueMember = "NOT_CD"
        '
        'cmb072BCP010F020
        '
        Me.cmb072BCP010F020.ColWidths = New String() {"0", "4"}
        Me.cmb072BCP010F020.DisplayMember = "NOT_NM"
        Me.cmb072BCP010F020.DisplayMemberEx = "NOT_NM"
        Me.cmb072BCP010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb072BCP010F020.DropDownWidth = 32
        Me.cmb072BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb072BCP010F020.FormattingEnabled = True
        Me.cmb072BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb072BCP010F020.Location = New System.Drawing.Point(389, 57)
        Me.cmb072BCP010F020.Name = "cmb072BCP010F020"
        Me.cmb072BCP010F020.Size = New System.Drawing.Size(50, 23)
        Me.cmb072BCP010F020.TabIndex = 6
        Me.cmb072BCP010F020.ValueMember = "NOT_CD"
        '
        'lbl084BCP010F020
        '
        Me.lbl084BCP010F020.AutoEllipsis = True
        Me.lbl084BCP010F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl084BCP010F020.Location = New System.Drawing.Point(235, 176)
        Me.lbl084BCP010F020.Name = "lbl084BCP010F020"
        Me.lbl084BCP010F020.Size = New System.Drawing.Size(250, 23)
        Me.lbl084BCP010F020.TabIndex = 70
        Me.lbl084BCP010F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb083BCP010F020
        '
        Me.cmb083BCP010F020.ColWidths = New String() {"8", "60"}
        Me.cmb083BCP010F020.DisplayMember = "STAFF_CD"
        Me.cmb083BCP010F020.DisplayMemberEx = "STAFF_NM"
        Me.cmb083BCP010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb083BCP010F020.DropDownWidth = 544
        Me.cmb083BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb083BCP010F020.FormattingEnabled = True
        Me.cmb083BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb083BCP010F020.LinkControl = "lbl084BCP010F020"
        Me.cmb083BCP010F020.Location = New System.Drawing.Point(142, 176)
        Me.cmb083BCP010F020.MaxLength = 8
        Me.cmb083BCP010F020.Name = "cmb083BCP010F020"
        Me.cmb083BCP010F020.Size = New System.Drawing.Size(90, 23)
        Me.cmb083BCP010F020.StaffCombo = True
        Me.cmb083BCP010F020.TabIndex = 18
        Me.cmb083BCP010F020.ValueMember = "STAFF_CD"
        '
        'btn082BCP010F020
        '
        Me.btn082BCP010F020.BackColor = System.Drawing.SystemColors.Control
        Me.btn082BCP010F020.ForeColor = System.Drawing.Color.Black
        Me.btn082BCP010F020.Location = New System.Drawing.Point(31, 175)
        Me.btn082BCP010F020.Name = "btn082BCP010F020"
        Me.btn082BCP010F020.Size = New System.Drawing.Size(85, 23)
        Me.btn082BCP010F020.TabIndex = 0
        Me.btn082BCP010F020.TabStop = False
        Me.btn082BCP010F020.Text = "受領者"
        Me.btn082BCP010F020.UseVisualStyleBackColor = True
        '
        'chk081BCP010F020
        '
        Me.chk081BCP010F020.AutoSize = True
        Me.chk081BCP010F020.LinkControls = New String() {"btn082BCP010F020", "cmb083BCP010F020"}
        Me.chk081BCP010F020.Location = New System.Drawing.Point(10, 180)
        Me.chk081BCP010F020.Name = "chk081BCP010F020"
        Me.chk081BCP010F020.Size = New System.Drawing.Size(15, 14)
        Me.chk081BCP010F020.TabIndex = 13
        Me.chk081BCP010F020.UseVisualStyleBackColor = True
        '
        'lbl079BCP010F020
        '
        Me.lbl079BCP010F020.AutoEllipsis = True
        Me.lbl079BCP010F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl079BCP010F020.Location = New System.Drawing.Point(195, 137)
        Me.lbl079BCP010F020.Name = "lbl079BCP010F020"
        Me.lbl079BCP010F020.Size = New System.Drawing.Size(190, 23)
        Me.lbl079BCP010F020.TabIndex = 65
        Me.lbl079BCP010F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb078BCP010F020
        '
        Me.cmb078BCP010F020.ColWidths = New String() {"2", "40"}
        Me.cmb078BCP010F020.DisplayMember = "ARG_STATUS_CD"
        Me.cmb078BCP010F020.DisplayMemberEx = "ARG_STATUS_NM"
        Me.cmb078BCP010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb078BCP010F020.DropDownWidth = 343
        Me.cmb078BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb078BCP010F020.FormattingEnabled = True
        Me.cmb078BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb078BCP010F020.LinkControl = "lbl079BCP010F020"
        Me.cmb078BCP010F020.Location = New System.Drawing.Point(142, 137)
        Me.cmb078BCP010F020.MaxLength = 3
        Me.cmb078BCP010F020.Name = "cmb078BCP010F020"
        Me.cmb078BCP010F020.Size = New System.Drawing.Size(50, 23)
        Me.cmb078BCP010F020.TabIndex = 11
        Me.cmb078BCP010F020.ValueMember = "ARG_STATUS_CD"
        '
        'chk077BCP010F020
        '
        Me.chk077BCP010F020.AutoSize = True
        Me.chk077BCP010F020.LinkControls = New String() {"cmb078BCP010F020", "cmb080BCP010F020"}
        Me.chk077BCP010F020.Location = New System.Drawing.Point(10, 140)
        Me.chk077BCP010F020.Name = "chk077BCP010F020"
        Me.chk077BCP010F020.Size = New System.Drawing.Size(90, 19)
        Me.chk077BCP010F020.TabIndex = 10
        Me.chk077BCP010F020.Text = "整理状況"
        Me.chk077BCP010F020.UseVisualStyleBackColor = True
        '
        'lbl075BCP010F020
        '
        Me.lbl075BCP010F020.AutoEllipsis = True
        Me.lbl075BCP010F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl075BCP010F020.Location = New System.Drawing.Point(195, 97)
        Me.lbl075BCP010F020.Name = "lbl075BCP010F020"
        Me.lbl075BCP010F020.Size = New System.Drawing.Size(190, 23)
        Me.lbl075BCP010F020.TabIndex = 60
        Me.lbl075BCP010F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb074BCP010F020
        '
        Me.cmb074BCP010F020.ColWidths = New String() {"3", "40"}
        Me.cmb074BCP010F020.DisplayMember = "KEEPLCT_CD"
        Me.cmb074BCP010F020.DisplayMemberEx = "KEEPLCT_NM"
        Me.cmb074BCP010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb074BCP010F020.DropDownWidth = 351
        Me.cmb074BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb074BCP010F020.FormattingEnabled = True
        Me.cmb074BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb074BCP010F020.LinkControl = "lbl075BCP010F020"
        Me.cmb074BCP010F020.Location = New System.Drawing.Point(142, 97)
        Me.cmb074BCP010F020.MaxLength = 3
        Me.cmb074BCP010F020.Name = "cmb074BCP010F020"
        Me.cmb074BCP010F020.Size = New System.Drawing.Size(50, 23)
        Me.cmb074BCP010F020.TabIndex = 8
        Me.cmb074BCP010F020.ValueMember = "KEEPLCT_CD"
        '
        'lbl071BCP010F020
        '
        Me.lbl071BCP010F020.AutoEllipsis = True
        Me.lbl071BCP010F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl071BCP010F020.Location = New System.Drawing.Point(195, 57)
        Me.lbl071BCP010F020.Name = "lbl071BCP010F020"
        Me.lbl071BCP010F020.Size = New System.Drawing.Size(190, 23)
        Me.lbl071BCP010F020.TabIndex = 58
        Me.lbl071BCP010F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb070BCP010F020
        '
        Me.cmb070BCP010F020.ColWidths = New String() {"2", "40"}
        Me.cmb070BCP010F020.DisplayMember = "MNGSTATUS_CD"
        Me.cmb070BCP010F020.DisplayMemberEx = "MNGSTATUS_NM"
        Me.cmb070BCP010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb070BCP010F020.DropDownWidth = 343
        Me.cmb070BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb070BCP010F020.FormattingEnabled = True
        Me.cmb070BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb070BCP010F020.LinkControl = "lbl071BCP010F020"
        Me.cmb070BCP010F020.Location = New System.Drawing.Point(142, 57)
        Me.cmb070BCP010F020.MaxLength = 2
        Me.cmb070BCP010F020.Name = "cmb070BCP010F020"
        Me.cmb070BCP010F020.Size = New System.Drawing.Size(50, 23)
        Me.cmb070BCP010F020.TabIndex = 5
        Me.cmb070BCP010F020.ValueMember = "MNGSTATUS_CD"
        '
        'chk073BCP010F020
        '
        Me.chk073BCP010F020.AutoSize = True
        Me.chk073BCP010F020.LinkControls = New String() {"cmb074BCP010F020", "cmb076BCP010F020"}
        Me.chk073BCP010F020.Location = New System.Drawing.Point(10, 100)
        Me.chk073BCP010F020.Name = "chk073BCP010F020"
        Me.chk073BCP010F020.Size = New System.Drawing.Size(90, 19)
        Me.chk073BCP010F020.TabIndex = 7
        Me.chk073BCP010F020.Text = "保管場所"
        Me.chk073BCP010F020.UseVisualStyleBackColor = True
        '
        'chk069BCP010F020
        '
        Me.chk069BCP010F020.AutoSize = True
        Me.chk069BCP010F020.LinkControls = New String() {"cmb070BCP010F020", "cmb072BCP010F020"}
        Me.chk069BCP010F020.Location = New System.Drawing.Point(10, 60)
        Me.chk069BCP010F020.Name = "chk069BCP010F020"
        Me.chk069BCP010F020.Size = New System.Drawing.Size(90, 19)
        Me.chk069BCP010F020.TabIndex = 4
        Me.chk069BCP010F020.Text = "管理状況"
        Me.chk069BCP010F020.UseVisualStyleBackColor = True
        '
        'dte068BCP010F020
        '
        Me.dte068BCP010F020.DateValue = New Date(CType(0, Long))
        Me.dte068BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte068BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte068BCP010F020.Location = New System.Drawing.Point(327, 20)
        Me.dte068BCP010F020.Name = "dte068BCP010F020"
        Me.dte068BCP010F020.Size = New System.Drawing.Size(112, 24)
        Me.dte068BCP010F020.TabIndex = 3
        '
        'lbl067BCP010F020
        '
        Me.lbl067BCP010F020.AutoSize = True
        Me.lbl067BCP010F020.Location = New System.Drawing.Point(270, 24)
        Me.lbl067BCP010F020.Name = "lbl067BCP010F020"
        Me.lbl067BCP010F020.Size = New System.Drawing.Size(23, 15)
        Me.lbl067BCP010F020.TabIndex = 50
        Me.lbl067BCP010F020.Text = "～"
        '
        'dte066BCP010F020
        '
        Me.dte066BCP010F020.DateValue = New Date(CType(0, Long))
        Me.dte066BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte066BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte066BCP010F020.Location = New System.Drawing.Point(142, 20)
        Me.dte066BCP010F020.Name = "dte066BCP010F020"
        Me.dte066BCP010F020.Size = New System.Drawing.Size(112, 24)
        Me.dte066BCP010F020.TabIndex = 2
        '
        'chk065BCP010F020
        '
        Me.chk065BCP010F020.AutoSize = True
        Me.chk065BCP010F020.LinkControls = New String() {"dte066BCP010F020", "dte068BCP010F020"}
        Me.chk065BCP010F020.Location = New System.Drawing.Point(10, 20)
        Me.chk065BCP010F020.Name = "chk065BCP010F020"
        Me.chk065BCP010F020.Size = New System.Drawing.Size(74, 19)
        Me.chk065BCP010F020.TabIndex = 1
        Me.chk065BCP010F020.Text = "受領日"
        Me.chk065BCP010F020.UseVisualStyleBackColor = True
        '
        'tpg085BCP010F020
        '
        Me.tpg085BCP010F020.BackColor = System.Drawing.SystemColors.Control
        Me.tpg085BCP010F020.Controls.Add(Me.cmb097BCP010F020)
        Me.tpg085BCP010F020.Controls.Add(Me.cmb093BCP010F020)
        Me.tpg085BCP010F020.Controls.Add(Me.dtn105BCP010F020)
        Me.tpg085BCP010F020.Controls.Add(Me.lbl104BCP010F020)
        Me.tpg085BCP010F020.Controls.Add(Me.dte103BCP010F020)
        Me.tpg085BCP010F020.Controls.Add(Me.chk102BCP010F020)
        Me.tpg085BCP010F020.Controls.Add(Me.lbl101BCP010F020)
        Me.tpg085BCP010F020.Controls.Add(Me.cmb100BCP010F020)
        Me.tpg085BCP010F020.Controls.Add(Me.btn099BCP010F020)
        Me.tpg085BCP010F020.Controls.Add(Me.chk098BCP010F020)
        Me.tpg085BCP010F020.Controls.Add(Me.lbl096BCP010F020)
        Me.tpg085BCP010F020.Controls.Add(Me.cmb095BCP010F020)
        Me.tpg085BCP010F020.Controls.Add(Me.lbl092BCP010F020)
        Me.tpg085BCP010F020.Controls.Add(Me.cmb091BCP010F020)
        Me.tpg085BCP010F020.Controls.Add(Me.chk094BCP010F020)
        Me.tpg085BCP010F020.Controls.Add(Me.chk090BCP010F020)
        Me.tpg085BCP010F020.Controls.Add(Me.dte089BCP010F020)
        Me.tpg085BCP010F020.Controls.Add(Me.lbl088BCP010F020)
        Me.tpg085BCP010F020.Controls.Add(Me.dte087BCP010F020)
        Me.tpg085BCP010F020.Controls.Add(Me.chk086BCP010F020)
        Me.tpg085BCP010F020.Location = New System.Drawing.Point(4, 25)
        Me.tpg085BCP010F020.Name = "tpg085BCP010F020"
        Me.tpg085BCP010F020.Padding = New System.Windows.Forms.Padding(3)
        Me.tpg085BCP010F020.Size = New System.Drawing.Size(861, 336)
        Me.tpg085BCP010F020.TabIndex = 4
        Me.tpg085BCP010F020.Text = "サマリ情報"
        '
        'cmb097BCP010F020
        '
        Me.cmb097BCP010F020.ColWidths = New String() {"0", "3"}
        Me.cmb097BCP010F020.DisplayMember = "NOT_NM"
        Me.cmb097BCP010F020.DisplayMemberEx = "NOT_NM"
        Me.cmb097BCP010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb097BCP010F020.DropDownWidth = 32
        Me.cmb097BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb097BCP010F020.FormattingEnabled = True
        Me.cmb097BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb097BCP010F020.Location = New System.Drawing.Point(389, 97)
        Me.cmb097BCP010F020.Name = "cmb097BCP010F020"
        Me.cmb097BCP010F020.Size = New System.Drawing.Size(50, 23)
        Me.cmb097BCP010F020.TabIndex = 9
        Me.cmb097BCP010F020.ValueMember = "NOT_CD"
        '
        'cmb093BCP010F020
        '
        Me.cmb093BCP010F020.ColWidths = New String() {"0", "3"}
        Me.cmb093BCP010F020.DisplayMember = "NOT_NM"
        Me.cmb093BCP010F020.DisplayMemberEx = "NOT_NM"
        Me.cmb093BCP010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb093BCP010F020.DropDownWidth = 32
        Me.cmb093BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb093BCP010F020.FormattingEnabled = True
        Me.cmb093BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb093BCP010F020.Location = New System.Drawing.Point(389, 57)
        Me.cmb093BCP010F020.Name = "cmb093BCP010F020"
        Me.cmb093BCP010F020.Size = New System.Drawing.Size(50, 23)
        Me.cmb093BCP010F020.TabIndex = 6
        Me.cmb093BCP010F020.ValueMember = "NOT_CD"
        '
        'dtn105BCP010F020
        '
        Me.dtn105BCP010F020.DateValue = New Date(CType(0, Long))
        Me.dtn105BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dtn105BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dtn105BCP010F020.Location = New System.Drawing.Point(327, 175)
        Me.dtn105BCP010F020.Name = "dtn105BCP010F020"
        Me.dtn105BCP010F020.Size = New System.Drawing.Size(112, 24)
        Me.dtn105BCP010F020.TabIndex = 14
        '
        'lbl104BCP010F020
        '
        Me.lbl104BCP010F020.AutoSize = True
        Me.lbl104BCP010F020.Location = New System.Drawing.Point(270, 181)
        Me.lbl104BCP010F020.Name = "lbl104BCP010F020"
        Me.lbl104BCP010F020.Size = New System.Drawing.Size(23, 15)
        Me.lbl104BCP010F020.TabIndex = 81
        Me.lbl104BCP010F020.Text = "～"
        '
        'dte103BCP010F020
        '
        Me.dte103BCP010F020.DateValue = New Date(CType(0, Long))
        Me.dte103BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte103BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte103BCP010F020.Location = New System.Drawing.Point(142, 175)
        Me.dte103BCP010F020.Name = "dte103BCP010F020"
        Me.dte103BCP010F020.Size = New System.Drawing.Size(112, 24)
        Me.dte103BCP010F020.TabIndex = 13
        '
        'chk102BCP010F020
        '
        Me.chk102BCP010F020.AutoSize = True
        Me.chk102BCP010F020.LinkControls = New String() {"dte103BCP010F020", "dtn105BCP010F020"}
        Me.chk102BCP010F020.Location = New System.Drawing.Point(10, 180)
        Me.chk102BCP010F020.Name = "chk102BCP010F020"
        Me.chk102BCP010F020.Size = New System.Drawing.Size(74, 19)
        Me.chk102BCP010F020.TabIndex = 12
        Me.chk102BCP010F020.Text = "承認日"
        Me.chk102BCP010F020.UseVisualStyleBackColor = True
        '
        'lbl101BCP010F020
        '
        Me.lbl101BCP010F020.AutoEllipsis = True
        Me.lbl101BCP010F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl101BCP010F020.Location = New System.Drawing.Point(235, 135)
        Me.lbl101BCP010F020.Name = "lbl101BCP010F020"
        Me.lbl101BCP010F020.Size = New System.Drawing.Size(250, 23)
        Me.lbl101BCP010F020.TabIndex = 78
        Me.lbl101BCP010F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb100BCP010F020
        '
        Me.cmb100BCP010F020.ColWidths = New String() {"8", "60"}
        Me.cmb100BCP010F020.DisplayMember = "STAFF_CD"
        Me.cmb100BCP010F020.DisplayMemberEx = "STAFF_NM"
        Me.cmb100BCP010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb100BCP010F020.DropDownWidth = 544
        Me.cmb100BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb100BCP010F020.FormattingEnabled = True
        Me.cmb100BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb100BCP010F020.LinkControl = "lbl101BCP010F020"
        Me.cmb100BCP010F020.Location = New System.Drawing.Point(142, 135)
        Me.cmb100BCP010F020.MaxLength = 8
        Me.cmb100BCP010F020.Name = "cmb100BCP010F020"
        Me.cmb100BCP010F020.Size = New System.Drawing.Size(90, 23)
        Me.cmb100BCP010F020.StaffCombo = True
        Me.cmb100BCP010F020.TabIndex = 11
        Me.cmb100BCP010F020.ValueMember = "STAFF_CD"
        '
        'btn099BCP010F020
        '
        Me.btn099BCP010F020.BackColor = System.Drawing.SystemColors.Control
        Me.btn099BCP010F020.ForeColor = System.Drawing.Color.Black
        Me.btn099BCP010F020.Location = New System.Drawing.Point(31, 135)
        Me.btn099BCP010F020.Name = "btn099BCP010F020"
        Me.btn099BCP010F020.Size = New System.Drawing.Size(85, 23)
        Me.btn099BCP010F020.TabIndex = 0
        Me.btn099BCP010F020.TabStop = False
        Me.btn099BCP010F020.Text = "作成者"
        Me.btn099BCP010F020.UseVisualStyleBackColor = True
        '
        'chk098BCP010F020
        '
        Me.chk098BCP010F020.AutoSize = True
        Me.chk098BCP010F020.LinkControls = New String() {"btn099BCP010F020", "cmb100BCP010F020"}
        Me.chk098BCP010F020.Location = New System.Drawing.Point(10, 140)
        Me.chk098BCP010F020.Name = "chk098BCP010F020"
        Me.chk098BCP010F020.Size = New System.Drawing.Size(15, 14)
        Me.chk098BCP010F020.TabIndex = 10
        Me.chk098BCP010F020.UseVisualStyleBackColor = True
        '
        'lbl096BCP010F020
        '
        Me.lbl096BCP010F020.AutoEllipsis = True
        Me.lbl096BCP010F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl096BCP010F020.Location = New System.Drawing.Point(195, 97)
        Me.lbl096BCP010F020.Name = "lbl096BCP010F020"
        Me.lbl096BCP010F020.Size = New System.Drawing.Size(190, 23)
        Me.lbl096BCP010F020.TabIndex = 72
        Me.lbl096BCP010F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb095BCP010F020
        '
        Me.cmb095BCP010F020.ColWidths = New String() {"3", "40"}
        Me.cmb095BCP010F020.DisplayMember = "KEEPLCT_CD"
        Me.cmb095BCP010F020.DisplayMemberEx = "KEEPLCT_NM"
        Me.cmb095BCP010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb095BCP010F020.DropDownWidth = 351
        Me.cmb095BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb095BCP010F020.FormattingEnabled = True
        Me.cmb095BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb095BCP010F020.LinkControl = "lbl096BCP010F020"
        Me.cmb095BCP010F020.Location = New System.Drawing.Point(142, 97)
        Me.cmb095BCP010F020.MaxLength = 3
        Me.cmb095BCP010F020.Name = "cmb095BCP010F020"
        Me.cmb095BCP010F020.Size = New System.Drawing.Size(50, 23)
        Me.cmb095BCP010F020.TabIndex = 8
        Me.cmb095BCP010F020.ValueMember = "KEEPLCT_CD"
        '
        'lbl092BCP010F020
        '
        Me.lbl092BCP010F020.AutoEllipsis = True
        Me.lbl092BCP010F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl092BCP010F020.Location = New System.Drawing.Point(195, 57)
        Me.lbl092BCP010F020.Name = "lbl092BCP010F020"
        Me.lbl092BCP010F020.Size = New System.Drawing.Size(190, 23)
        Me.lbl092BCP010F020.TabIndex = 70
        Me.lbl092BCP010F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb091BCP010F020
        '
        Me.cmb091BCP010F020.ColWidths = New String() {"2", "40"}
        Me.cmb091BCP010F020.DisplayMember = "MNGSTATUS_CD"
        Me.cmb091BCP010F020.DisplayMemberEx = "MNGSTATUS_NM"
        Me.cmb091BCP010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb091BCP010F020.DropDownWidth = 343
        Me.cmb091BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb091BCP010F020.FormattingEnabled = True
        Me.cmb091BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb091BCP010F020.LinkControl = "lbl092BCP010F020"
        Me.cmb091BCP010F020.Location = New System.Drawing.Point(142, 57)
        Me.cmb091BCP010F020.MaxLength = 2
        Me.cmb091BCP010F020.Name = "cmb091BCP010F020"
        Me.cmb091BCP010F020.Size = New System.Drawing.Size(50, 23)
        Me.cmb091BCP010F020.TabIndex = 5
        Me.cmb091BCP010F020.ValueMember = "MNGSTATUS_CD"
        '
        'chk094BCP010F020
        '
        Me.chk094BCP010F020.AutoSize = True
        Me.chk094BCP010F020.LinkControls = New String() {"cmb095BCP010F020", "cmb097BCP010F020"}
        Me.chk094BCP010F020.Location = New System.Drawing.Point(10, 100)
        Me.chk094BCP010F020.Name = "chk094BCP010F020"
        Me.chk094BCP010F020.Size = New System.Drawing.Size(90, 19)
        Me.chk094BCP010F020.TabIndex = 7
        Me.chk094BCP010F020.Text = "保管場所"
        Me.chk094BCP010F020.UseVisualStyleBackColor = True
        '
        'chk090BCP010F020
        '
        Me.chk090BCP010F020.AutoSize = True
        Me.chk090BCP010F020.LinkControls = New String() {"cmb091BCP010F020", "cmb093BCP010F020"}
        Me.chk090BCP010F020.Location = New System.Drawing.Point(10, 60)
        Me.chk090BCP010F020.Name = "chk090BCP010F020"
        Me.chk090BCP010F020.Size = New System.Drawing.Size(90, 19)
        Me.chk090BCP010F020.TabIndex = 4
        Me.chk090BCP010F020.Text = "管理状況"
        Me.chk090BCP010F020.UseVisualStyleBackColor = True
        '
        'dte089BCP010F020
        '
        Me.dte089BCP010F020.DateValue = New Date(CType(0, Long))
        Me.dte089BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte089BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte089BCP010F020.Location = New System.Drawing.Point(327, 20)
        Me.dte089BCP010F020.Name = "dte089BCP010F020"
        Me.dte089BCP010F020.Size = New System.Drawing.Size(112, 24)
        Me.dte089BCP010F020.TabIndex = 3
        '
        'lbl088BCP010F020
        '
        Me.lbl088BCP010F020.AutoSize = True
        Me.lbl088BCP010F020.Location = New System.Drawing.Point(270, 24)
        Me.lbl088BCP010F020.Name = "lbl088BCP010F020"
        Me.lbl088BCP010F020.Size = New System.Drawing.Size(23, 15)
        Me.lbl088BCP010F020.TabIndex = 65
        Me.lbl088BCP010F020.Text = "～"
        '
        'dte087BCP010F020
        '
        Me.dte087BCP010F020.DateValue = New Date(CType(0, Long))
        Me.dte087BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte087BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte087BCP010F020.Location = New System.Drawing.Point(142, 20)
        Me.dte087BCP010F020.Name = "dte087BCP010F020"
        Me.dte087BCP010F020.Size = New System.Drawing.Size(112, 24)
        Me.dte087BCP010F020.TabIndex = 2
        '
        'chk086BCP010F020
        '
        Me.chk086BCP010F020.AutoSize = True
        Me.chk086BCP010F020.LinkControls = New String() {"dte087BCP010F020", "dte089BCP010F020"}
        Me.chk086BCP010F020.Location = New System.Drawing.Point(10, 20)
        Me.chk086BCP010F020.Name = "chk086BCP010F020"
        Me.chk086BCP010F020.Size = New System.Drawing.Size(74, 19)
        Me.chk086BCP010F020.TabIndex = 1
        Me.chk086BCP010F020.Text = "受領日"
        Me.chk086BCP010F020.UseVisualStyleBackColor = True
        '
        'tpg106BCP010F020
        '
        Me.tpg106BCP010F020.BackColor = System.Drawing.SystemColors.Control
        Me.tpg106BCP010F020.Controls.Add(Me.cmb118BCP010F020)
        Me.tpg106BCP010F020.Controls.Add(Me.cmb114BCP010F020)
        Me.tpg106BCP010F020.Controls.Add(Me.lbl117BCP010F020)
        Me.tpg106BCP010F020.Controls.Add(Me.cmb116BCP010F020)
        Me.tpg106BCP010F020.Controls.Add(Me.lbl113BCP010F020)
        Me.tpg106BCP010F020.Controls.Add(Me.cmb112BCP010F020)
        Me.tpg106BCP010F020.Controls.Add(Me.chk115BCP010F020)
        Me.tpg106BCP010F020.Controls.Add(Me.chk111BCP010F020)
        Me.tpg106BCP010F020.Controls.Add(Me.dte110BCP010F020)
        Me.tpg106BCP010F020.Controls.Add(Me.lbl109BCP010F020)
        Me.tpg106BCP010F020.Controls.Add(Me.dte108BCP010F020)
        Me.tpg106BCP010F020.Controls.Add(Me.chk107BCP010F020)
        Me.tpg106BCP010F020.Location = New System.Drawing.Point(4, 25)
        Me.tpg106BCP010F020.Name = "tpg106BCP010F020"
        Me.tpg106BCP010F020.Padding = New System.Windows.Forms.Padding(3)
        Me.tpg106BCP010F020.Size = New System.Drawing.Size(861, 336)
        Me.tpg106BCP010F020.TabIndex = 5
        Me.tpg106BCP010F020.Text = "管理物情報１"
        '
        'cmb118BCP010F020
        '
        Me.cmb118BCP010F020.ColWidths = New String() {"0", "3"}
        Me.cmb118BCP010F020.DisplayMember = "NOT_NM"
        Me.cmb118BCP010F020.DisplayMemberEx = "NOT_NM"
        Me.cmb118BCP010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb118BCP010F020.DropDownWidth = 32
        Me.cmb118BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb118BCP010F020.FormattingEnabled = True
        Me.cmb118BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb118BCP010F020.Location = New System.Drawing.Point(389, 97)
        Me.cmb118BCP010F020.Name = "cmb118BCP010F020"
        Me.cmb118BCP010F020.Size = New System.Drawing.Size(50, 23)
        Me.cmb118BCP010F020.TabIndex = 9
        Me.cmb118BCP010F020.ValueMember = "NOT_CD"
        '
        'cmb114BCP010F020
        '
        Me.cmb114BCP010F020.ColWidths = New String() {"0", "3"}
        Me.cmb114BCP010F020.DisplayMember = "NOT_NM"
        Me.cmb114BCP010F020.DisplayMemberEx = "NOT_NM"
        Me.cmb114BCP010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb114BCP010F020.DropDownWidth = 32
        Me.cmb114BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb114BCP010F020.FormattingEnabled = True
        Me.cmb114BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb114BCP010F020.Location = New System.Drawing.Point(389, 57)
        Me.cmb114BCP010F020.Name = "cmb114BCP010F020"
        Me.cmb114BCP010F020.Size = New System.Drawing.Size(50, 23)
        Me.cmb114BCP010F020.TabIndex = 6
        Me.cmb114BCP010F020.ValueMember = "NOT_CD"
        '
        'lbl117BCP010F020
        '
        Me.lbl117BCP010F020.AutoEllipsis = True
        Me.lbl117BCP010F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl117BCP010F020.Location = New System.Drawing.Point(195, 97)
        Me.lbl117BCP010F020.Name = "lbl117BCP010F020"
        Me.lbl117BCP010F020.Size = New System.Drawing.Size(190, 23)
        Me.lbl117BCP010F020.TabIndex = 94
        Me.lbl117BCP010F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb116BCP010F020
        '
        Me.cmb116BCP010F020.ColWidths = New String() {"3", "40"}
        Me.cmb116BCP010F020.DisplayMember = "KEEPLCT_CD"
        Me.cmb116BCP010F020.DisplayMemberEx = "KEEPLCT_NM"
        Me.cmb116BCP010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb116BCP010F020.DropDownWidth = 351
        Me.cmb116BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb116BCP010F020.FormattingEnabled = True
        Me.cmb116BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb116BCP010F020.LinkControl = "lbl117BCP010F020"
        Me.cmb116BCP010F020.Location = New System.Drawing.Point(142, 97)
        Me.cmb116BCP010F020.MaxLength = 3
        Me.cmb116BCP010F020.Name = "cmb116BCP010F020"
        Me.cmb116BCP010F020.Size = New System.Drawing.Size(50, 23)
        Me.cmb116BCP010F020.TabIndex = 8
        Me.cmb116BCP010F020.ValueMember = "KEEPLCT_CD"
        '
        'lbl113BCP010F020
        '
        Me.lbl113BCP010F020.AutoEllipsis = True
        Me.lbl113BCP010F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl113BCP010F020.Location = New System.Drawing.Point(195, 57)
        Me.lbl113BCP010F020.Name = "lbl113BCP010F020"
        Me.lbl113BCP010F020.Size = New System.Drawing.Size(190, 23)
        Me.lbl113BCP010F020.TabIndex = 92
        Me.lbl113BCP010F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb112BCP010F020
        '
        Me.cmb112BCP010F020.ColWidths = New String() {"2", "40"}
        Me.cmb112BCP010F020.DisplayMember = "MNGSTATUS_CD"
        Me.cmb112BCP010F020.DisplayMemberEx = "MNGSTATUS_NM"
        Me.cmb112BCP010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb112BCP010F020.DropDownWidth = 343
        Me.cmb112BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb112BCP010F020.FormattingEnabled = True
        Me.cmb112BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb112BCP010F020.LinkControl = "lbl113BCP010F020"
        Me.cmb112BCP010F020.Location = New System.Drawing.Point(142, 57)
        Me.cmb112BCP010F020.MaxLength = 2
        Me.cmb112BCP010F020.Name = "cmb112BCP010F020"
        Me.cmb112BCP010F020.Size = New System.Drawing.Size(50, 23)
        Me.cmb112BCP010F020.TabIndex = 5
        Me.cmb112BCP010F020.ValueMember = "MNGSTATUS_CD"
        '
        'chk115BCP010F020
        '
        Me.chk115BCP010F020.AutoSize = True
        Me.chk115BCP010F020.LinkControls = New String() {"cmb116BCP010F020", "cmb118BCP010F020"}
        Me.chk115BCP010F020.Location = New System.Drawing.Point(10, 100)
        Me.chk115BCP010F020.Name = "chk115BCP010F020"
        Me.chk115BCP010F020.Size = New System.Drawing.Size(90, 19)
        Me.chk115BCP010F020.TabIndex = 7
        Me.chk115BCP010F020.Text = "保管場所"
        Me.chk115BCP010F020.UseVisualStyleBackColor = True
        '
        'chk111BCP010F020
        '
        Me.chk111BCP010F020.AutoSize = True
        Me.chk111BCP010F020.LinkControls = New String() {"cmb112BCP010F020", "cmb114BCP010F020"}
        Me.chk111BCP010F020.Location = New System.Drawing.Point(10, 60)
        Me.chk111BCP010F020.Name = "chk111BCP010F020"
        Me.chk111BCP010F020.Size = New System.Drawing.Size(90, 19)
        Me.chk111BCP010F020.TabIndex = 4
        Me.chk111BCP010F020.Text = "管理状況"
        Me.chk111BCP010F020.UseVisualStyleBackColor = True
        '
        'dte110BCP010F020
        '
        Me.dte110BCP010F020.DateValue = New Date(CType(0, Long))
        Me.dte110BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte110BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte110BCP010F020.Location = New System.Drawing.Point(327, 20)
        Me.dte110BCP010F020.Name = "dte110BCP010F020"
        Me.dte110BCP010F020.Size = New System.Drawing.Size(112, 24)
        Me.dte110BCP010F020.TabIndex = 3
        '
        'lbl109BCP010F020
        '
        Me.lbl109BCP010F020.AutoSize = True
        Me.lbl109BCP010F020.Location = New System.Drawing.Point(270, 24)
        Me.lbl109BCP010F020.Name = "lbl109BCP010F020"
        Me.lbl109BCP010F020.Size = New System.Drawing.Size(23, 15)
        Me.lbl109BCP010F020.TabIndex = 87
        Me.lbl109BCP010F020.Text = "～"
        '
        'dte108BCP010F020
        '
        Me.dte108BCP010F020.DateValue = New Date(CType(0, Long))
        Me.dte108BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte108BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte108BCP010F020.Location = New System.Drawing.Point(142, 20)
        Me.dte108BCP010F020.Name = "dte108BCP010F020"
        Me.dte108BCP010F020.Size = New System.Drawing.Size(112, 24)
        Me.dte108BCP010F020.TabIndex = 2
        '
        'chk107BCP010F020
        '
        Me.chk107BCP010F020.AutoSize = True
        Me.chk107BCP010F020.LinkControls = New String() {"dte108BCP010F020", "dte110BCP010F020"}
        Me.chk107BCP010F020.Location = New System.Drawing.Point(10, 20)
        Me.chk107BCP010F020.Name = "chk107BCP010F020"
        Me.chk107BCP010F020.Size = New System.Drawing.Size(74, 19)
        Me.chk107BCP010F020.TabIndex = 1
        Me.chk107BCP010F020.Text = "受領日"
        Me.chk107BCP010F020.UseVisualStyleBackColor = True
        '
        'tpg119BCP010F020
        '
        Me.tpg119BCP010F020.BackColor = System.Drawing.SystemColors.Control
        Me.tpg119BCP010F020.Controls.Add(Me.cmb131BCP010F020)
        Me.tpg119BCP010F020.Controls.Add(Me.cmb127BCP010F020)
        Me.tpg119BCP010F020.Controls.Add(Me.lbl130BCP010F020)
        Me.tpg119BCP010F020.Controls.Add(Me.cmb129BCP010F020)
        Me.tpg119BCP010F020.Controls.Add(Me.lbl126BCP010F020)
        Me.tpg119BCP010F020.Controls.Add(Me.cmb125BCP010F020)
        Me.tpg119BCP010F020.Controls.Add(Me.chk128BCP010F020)
        Me.tpg119BCP010F020.Controls.Add(Me.chk124BCP010F020)
        Me.tpg119BCP010F020.Controls.Add(Me.dte123BCP010F020)
        Me.tpg119BCP010F020.Controls.Add(Me.lbl122BCP010F020)
        Me.tpg119BCP010F020.Controls.Add(Me.dte121BCP010F020)
        Me.tpg119BCP010F020.Controls.Add(Me.chk120BCP010F020)
        Me.tpg119BCP010F020.Location = New System.Drawing.Point(4, 25)
        Me.tpg119BCP010F020.Name = "tpg119BCP010F020"
        Me.tpg119BCP010F020.Size = New System.Drawing.Size(861, 336)
        Me.tpg119BCP010F020.TabIndex = 6
        Me.tpg119BCP010F020.Text = "管理物情報２"
        '
        'cmb131BCP010F020
        '
        Me.cmb131BCP010F020.ColWidths = New String() {"0", "4"}
        Me.cmb131BCP010F020.DisplayMember = "NOT_NM"
        Me.cmb131BCP010F020.DisplayMemberEx = "NOT_NM"
        Me.cmb131BCP010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb131BCP010F020.DropDownWidth = 32
        Me.cmb131BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb131BCP010F020.FormattingEnabled = True
        Me.cmb131BCP010F020.Location = New System.Drawing.Point(389, 97)
        Me.cmb131BCP010F020.Name = "cmb131BCP010F020"
        Me.cmb131BCP010F020.Size = New System.Drawing.Size(50, 23)
        Me.cmb131BCP010F020.TabIndex = 9
        Me.cmb131BCP010F020.ValueMember = "NOT_CD"
        '
        'cmb127BCP010F020
        '
        Me.cmb127BCP010F020.ColWidths = New String() {"0", "4"}
        Me.cmb127BCP010F020.DisplayMember = "NOT_NM"
        Me.cmb127BCP010F020.DisplayMemberEx = "NOT_NM"
        Me.cmb127BCP010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb127BCP010F020.DropDownWidth = 32
        Me.cmb127BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb127BCP010F020.FormattingEnabled = True
        Me.cmb127BCP010F020.Location = New System.Drawing.Point(389, 57)
        Me.cmb127BCP010F020.Name = "cmb127BCP010F020"
        Me.cmb127BCP010F020.Size = New System.Drawing.Size(50, 23)
        Me.cmb127BCP010F020.TabIndex = 6
        Me.cmb127BCP010F020.ValueMember = "NOT_CD"
        '
        'lbl130BCP010F020
        '
        Me.lbl130BCP010F020.AutoEllipsis = True
        Me.lbl130BCP010F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl130BCP010F020.Location = New System.Drawing.Point(195, 97)
        Me.lbl130BCP010F020.Name = "lbl130BCP010F020"
        Me.lbl130BCP010F020.Size = New System.Drawing.Size(190, 23)
        Me.lbl130BCP010F020.TabIndex = 106
        Me.lbl130BCP010F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb129BCP010F020
        '
        Me.cmb129BCP010F020.ColWidths = New String() {"3", "40"}
        Me.cmb129BCP010F020.DisplayMember = "KEEPLCT_CD"
        Me.cmb129BCP010F020.DisplayMemberEx = "KEEPLCT_NM"
        Me.cmb129BCP010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb129BCP010F020.DropDownWidth = 351
        Me.cmb129BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb129BCP010F020.FormattingEnabled = True
        Me.cmb129BCP010F020.LinkControl = "lbl130BCP010F020"
        Me.cmb129BCP010F020.Location = New System.Drawing.Point(142, 97)
        Me.cmb129BCP010F020.MaxLength = 3
        Me.cmb129BCP010F020.Name = "cmb129BCP010F020"
        Me.cmb129BCP010F020.Size = New System.Drawing.Size(50, 23)
        Me.cmb129BCP010F020.TabIndex = 8
        Me.cmb129BCP010F020.ValueMember = "KEEPLCT_CD"
        '
        'lbl126BCP010F020
        '
        Me.lbl126BCP010F020.AutoEllipsis = True
        Me.lbl126BCP010F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl126BCP010F020.Location = New System.Drawing.Point(195, 57)
        Me.lbl126BCP010F020.Name = "lbl126BCP010F020"
        Me.lbl126BCP010F020.Size = New System.Drawing.Size(190, 23)
        Me.lbl126BCP010F020.TabIndex = 104
        Me.lbl126BCP010F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb125BCP010F020
        '
        Me.cmb125BCP010F020.ColWidths = New String() {"2", "40"}
        Me.cmb125BCP010F020.DisplayMember = "MNGSTATUS_CD"
        Me.cmb125BCP010F020.DisplayMemberEx = "MNGSTATUS_NM"
        Me.cmb125BCP010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb125BCP010F020.DropDownWidth = 343
        Me.cmb125BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb125BCP010F020.FormattingEnabled = True
        Me.cmb125BCP010F020.LinkControl = "lbl126BCP010F020"
        Me.cmb125BCP010F020.Location = New System.Drawing.Point(142, 57)
        Me.cmb125BCP010F020.MaxLength = 2
        Me.cmb125BCP010F020.Name = "cmb125BCP010F020"
        Me.cmb125BCP010F020.Size = New System.Drawing.Size(50, 23)
        Me.cmb125BCP010F020.TabIndex = 5
        Me.cmb125BCP010F020.ValueMember = "MNGSTATUS_CD"
        '
        'chk128BCP010F020
        '
        Me.chk128BCP010F020.AutoSize = True
        Me.chk128BCP010F020.LinkControls = New String() {"cmb129BCP010F020", "cmb131BCP010F020"}
        Me.chk128BCP010F020.Location = New System.Drawing.Point(10, 100)
        Me.chk128BCP010F020.Name = "chk128BCP010F020"
        Me.chk128BCP010F020.Size = New System.Drawing.Size(90, 19)
        Me.chk128BCP010F020.TabIndex = 7
        Me.chk128BCP010F020.Text = "保管場所"
        Me.chk128BCP010F020.UseVisualStyleBackColor = True
        '
        'chk124BCP010F020
        '
        Me.chk124BCP010F020.AutoSize = True
        Me.chk124BCP010F020.LinkControls = New String() {"cmb125BCP010F020", "cmb127BCP010F020"}
        Me.chk124BCP010F020.Location = New System.Drawing.Point(10, 60)
        Me.chk124BCP010F020.Name = "chk124BCP010F020"
        Me.chk124BCP010F020.Size = New System.Drawing.Size(90, 19)
        Me.chk124BCP010F020.TabIndex = 4
        Me.chk124BCP010F020.Text = "管理状況"
        Me.chk124BCP010F020.UseVisualStyleBackColor = True
        '
        'dte123BCP010F020
        '
        Me.dte123BCP010F020.DateValue = New Date(CType(0, Long))
        Me.dte123BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte123BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte123BCP010F020.Location = New System.Drawing.Point(327, 20)
        Me.dte123BCP010F020.Name = "dte123BCP010F020"
        Me.dte123BCP010F020.Size = New System.Drawing.Size(112, 24)
        Me.dte123BCP010F020.TabIndex = 3
        '
        'lbl122BCP010F020
        '
        Me.lbl122BCP010F020.AutoSize = True
        Me.lbl122BCP010F020.Location = New System.Drawing.Point(270, 24)
        Me.lbl122BCP010F020.Name = "lbl122BCP010F020"
        Me.lbl122BCP010F020.Size = New System.Drawing.Size(23, 15)
        Me.lbl122BCP010F020.TabIndex = 99
        Me.lbl122BCP010F020.Text = "～"
        '
        'dte121BCP010F020
        '
        Me.dte121BCP010F020.DateValue = New Date(CType(0, Long))
        Me.dte121BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte121BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte121BCP010F020.Location = New System.Drawing.Point(142, 20)
        Me.dte121BCP010F020.Name = "dte121BCP010F020"
        Me.dte121BCP010F020.Size = New System.Drawing.Size(112, 24)
        Me.dte121BCP010F020.TabIndex = 2
        '
        'chk120BCP010F020
        '
        Me.chk120BCP010F020.AutoSize = True
        Me.chk120BCP010F020.LinkControls = New String() {"dte121BCP010F020", "dte123BCP010F020"}
        Me.chk120BCP010F020.Location = New System.Drawing.Point(10, 20)
        Me.chk120BCP010F020.Name = "chk120BCP010F020"
        Me.chk120BCP010F020.Size = New System.Drawing.Size(74, 19)
        Me.chk120BCP010F020.TabIndex = 1
        Me.chk120BCP010F020.Text = "受領日"
        Me.chk120BCP010F020.UseVisualStyleBackColor = True
        '
        'tpg132BCP010F020
        '
        Me.tpg132BCP010F020.BackColor = System.Drawing.SystemColors.Control
        Me.tpg132BCP010F020.Controls.Add(Me.cmb144BCP010F020)
        Me.tpg132BCP010F020.Controls.Add(Me.cmb140BCP010F020)
        Me.tpg132BCP010F020.Controls.Add(Me.lbl143BCP010F020)
        Me.tpg132BCP010F020.Controls.Add(Me.cmb142BCP010F020)
        Me.tpg132BCP010F020.Controls.Add(Me.lbl139BCP010F020)
        Me.tpg132BCP010F020.Controls.Add(Me.cmb138BCP010F020)
        Me.tpg132BCP010F020.Controls.Add(Me.chk141BCP010F020)
        Me.tpg132BCP010F020.Controls.Add(Me.chk137BCP010F020)
        Me.tpg132BCP010F020.Controls.Add(Me.dte136BCP010F020)
        Me.tpg132BCP010F020.Controls.Add(Me.lbl135BCP010F020)
        Me.tpg132BCP010F020.Controls.Add(Me.dte134BCP010F020)
        Me.tpg132BCP010F020.Controls.Add(Me.chk133BCP010F020)
        Me.tpg132BCP010F020.Location = New System.Drawing.Point(4, 25)
        Me.tpg132BCP010F020.Name = "tpg132BCP010F020"
        Me.tpg132BCP010F020.Size = New System.Drawing.Size(861, 336)
        Me.tpg132BCP010F020.TabIndex = 7
        Me.tpg132BCP010F020.Text = "管理物情報３"
        '
        'cmb144BCP010F020
        '
        Me.cmb144BCP010F020.ColWidths = New String() {"0", "4"}
        Me.cmb144BCP010F020.DisplayMember = "NOT_NM"
        Me.cmb144BCP010F020.DisplayMemberEx = "NOT_NM"
        Me.cmb144BCP010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb144BCP010F020.DropDownWidth = 32
        Me.cmb144BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb144BCP010F020.FormattingEnabled = True
        Me.cmb144BCP010F020.Location = New System.Drawing.Point(389, 97)
        Me.cmb144BCP010F020.Name = "cmb144BCP010F020"
        Me.cmb144BCP010F020.Size = New System.Drawing.Size(50, 23)
        Me.cmb144BCP010F020.TabIndex = 9
        Me.cmb144BCP010F020.ValueMember = "NOT_CD"
        '
        'cmb140BCP010F020
        '
        Me.cmb140BCP010F020.ColWidths = New String() {"0", "4"}
        Me.cmb140BCP010F020.DisplayMember = "NOT_NM"
        Me.cmb140BCP010F020.DisplayMemberEx = "NOT_NM"
        Me.cmb140BCP010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb140BCP010F020.DropDownWidth = 32
        Me.cmb140BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb140BCP010F020.FormattingEnabled = True
        Me.cmb140BCP010F020.Location = New System.Drawing.Point(389, 57)
        Me.cmb140BCP010F020.Name = "cmb140BCP010F020"
        Me.cmb140BCP010F020.Size = New System.Drawing.Size(50, 23)
        Me.cmb140BCP010F020.TabIndex = 6
        Me.cmb140BCP010F020.ValueMember = "NOT_CD"
        '
        'lbl143BCP010F020
        '
        Me.lbl143BCP010F020.AutoEllipsis = True
        Me.lbl143BCP010F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl143BCP010F020.Location = New System.Drawing.Point(195, 97)
        Me.lbl143BCP010F020.Name = "lbl143BCP010F020"
        Me.lbl143BCP010F020.Size = New System.Drawing.Size(190, 23)
        Me.lbl143BCP010F020.TabIndex = 118
        Me.lbl143BCP010F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb142BCP010F020
        '
        Me.cmb142BCP010F020.ColWidths = New String() {"3", "40"}
        Me.cmb142BCP010F020.DisplayMember = "KEEPLCT_CD"
        Me.cmb142BCP010F020.DisplayMemberEx = "KEEPLCT_NM"
        Me.cmb142BCP010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb142BCP010F020.DropDownWidth = 351
        Me.cmb142BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb142BCP010F020.FormattingEnabled = True
        Me.cmb142BCP010F020.LinkControl = "lbl143BCP010F020"
        Me.cmb142BCP010F020.Location = New System.Drawing.Point(142, 97)
        Me.cmb142BCP010F020.MaxLength = 3
        Me.cmb142BCP010F020.Name = "cmb142BCP010F020"
        Me.cmb142BCP010F020.Size = New System.Drawing.Size(50, 23)
        Me.cmb142BCP010F020.TabIndex = 8
        Me.cmb142BCP010F020.ValueMember = "KEEPLCT_CD"
        '
        'lbl139BCP010F020
        '
        Me.lbl139BCP010F020.AutoEllipsis = True
        Me.lbl139BCP010F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl139BCP010F020.Location = New System.Drawing.Point(195, 57)
        Me.lbl139BCP010F020.Name = "lbl139BCP010F020"
        Me.lbl139BCP010F020.Size = New System.Drawing.Size(190, 23)
        Me.lbl139BCP010F020.TabIndex = 116
        Me.lbl139BCP010F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb138BCP010F020
        '
        Me.cmb138BCP010F020.ColWidths = New String() {"2", "40"}
        Me.cmb138BCP010F020.DisplayMember = "MNGSTATUS_CD"
        Me.cmb138BCP010F020.DisplayMemberEx = "MNGSTATUS_NM"
        Me.cmb138BCP010F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb138BCP010F020.DropDownWidth = 343
        Me.cmb138BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb138BCP010F020.FormattingEnabled = True
        Me.cmb138BCP010F020.LinkControl = "lbl139BCP010F020"
        Me.cmb138BCP010F020.Location = New System.Drawing.Point(142, 57)
        Me.cmb138BCP010F020.MaxLength = 2
        Me.cmb138BCP010F020.Name = "cmb138BCP010F020"
        Me.cmb138BCP010F020.Size = New System.Drawing.Size(50, 23)
        Me.cmb138BCP010F020.TabIndex = 5
        Me.cmb138BCP010F020.ValueMember = "MNGSTATUS_CD"
        '
        'chk141BCP010F020
        '
        Me.chk141BCP010F020.AutoSize = True
        Me.chk141BCP010F020.LinkControls = New String() {"cmb142BCP010F020", "cmb144BCP010F020"}
        Me.chk141BCP010F020.Location = New System.Drawing.Point(10, 100)
        Me.chk141BCP010F020.Name = "chk141BCP010F020"
        Me.chk141BCP010F020.Size = New System.Drawing.Size(90, 19)
        Me.chk141BCP010F020.TabIndex = 7
        Me.chk141BCP010F020.Text = "保管場所"
        Me.chk141BCP010F020.UseVisualStyleBackColor = True
        '
        'chk137BCP010F020
        '
        Me.chk137BCP010F020.AutoSize = True
        Me.chk137BCP010F020.LinkControls = New String() {"cmb138BCP010F020", "cmb140BCP010F020"}
        Me.chk137BCP010F020.Location = New System.Drawing.Point(10, 60)
        Me.chk137BCP010F020.Name = "chk137BCP010F020"
        Me.chk137BCP010F020.Size = New System.Drawing.Size(90, 19)
        Me.chk137BCP010F020.TabIndex = 4
        Me.chk137BCP010F020.Text = "管理状況"
        Me.chk137BCP010F020.UseVisualStyleBackColor = True
        '
        'dte136BCP010F020
        '
        Me.dte136BCP010F020.DateValue = New Date(CType(0, Long))
        Me.dte136BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte136BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte136BCP010F020.Location = New System.Drawing.Point(327, 20)
        Me.dte136BCP010F020.Name = "dte136BCP010F020"
        Me.dte136BCP010F020.Size = New System.Drawing.Size(112, 24)
        Me.dte136BCP010F020.TabIndex = 3
        '
        'lbl135BCP010F020
        '
        Me.lbl135BCP010F020.AutoSize = True
        Me.lbl135BCP010F020.Location = New System.Drawing.Point(270, 24)
        Me.lbl135BCP010F020.Name = "lbl135BCP010F020"
        Me.lbl135BCP010F020.Size = New System.Drawing.Size(23, 15)
        Me.lbl135BCP010F020.TabIndex = 111
        Me.lbl135BCP010F020.Text = "～"
        '
        'dte134BCP010F020
        '
        Me.dte134BCP010F020.DateValue = New Date(CType(0, Long))
        Me.dte134BCP010F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte134BCP010F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte134BCP010F020.Location = New System.Drawing.Point(142, 20)
        Me.dte134BCP010F020.Name = "dte134BCP010F020"
        Me.dte134BCP010F020.Size = New System.Drawing.Size(112, 24)
        Me.dte134BCP010F020.TabIndex = 2
        '
        'chk133BCP010F020
        '
        Me.chk133BCP010F020.AutoSize = True
        Me.chk133BCP010F020.LinkControls = New String() {"dte134BCP010F020", "dte136BCP010F020"}
        Me.chk133BCP010F020.Location = New System.Drawing.Point(10, 20)
        Me.chk133BCP010F020.Name = "chk133BCP010F020"
        Me.chk133BCP010F020.Size = New System.Drawing.Size(74, 19)
        Me.chk133BCP010F020.TabIndex = 1
        Me.chk133BCP010F020.Text = "受領日"
        Me.chk133BCP010F020.UseVisualStyleBackColor = True
        '
        'BCP010F020
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(870, 449)
        Me.Controls.Add(Me.tab002BCP010F020)
        Me.Name = "BCP010F020"
        Me.Text = "検索"
        Me.Controls.SetChildIndex(Me.tab002BCP010F020, 0)
        Me.Controls.SetChildIndex(Me.pnl001BCP000F010, 0)
        Me.pnl001BCP000F010.ResumeLayout(False)
        Me.pnl001BCP000F010.PerformLayout()
        CType(Me.pct003BCP000F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab002BCP010F020.ResumeLayout(False)
        Me.tpg003BCP010F020.ResumeLayout(False)
        Me.tpg003BCP010F020.PerformLayout()
        Me.tpg014BCP010F020.ResumeLayout(False)
        Me.tpg014BCP010F020.PerformLayout()
        Me.tpg041BCP010F020.ResumeLayout(False)
        Me.tpg041BCP010F020.PerformLayout()
        Me.tpg064BCP010F020.ResumeLayout(False)
        Me.tpg064BCP010F020.PerformLayout()
        Me.tpg085BCP010F020.ResumeLayout(False)
        Me.tpg085BCP010F020.PerformLayout()
        Me.tpg106BCP010F020.ResumeLayout(False)
        Me.tpg106BCP010F020.PerformLayout()
        Me.tpg119BCP010F020.ResumeLayout(False)
        Me.tpg119BCP010F020.PerformLayout()
        Me.tpg132BCP010F020.ResumeLayout(False)
        Me.tpg132BCP010F020.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
