Partial Public Class LSR010C010
    Inherits LSR.LSR000C010

    '''<summary>
    '''画面の初期設定を行います
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tpg001LSR010C010 = New System.Windows.Forms.TabPage()
        Me.msk005LSR010C010 = New XCM.BT_Mask()
        Me.msk003LSR010C010 = New XCM.BT_Mask()
        Me.dte260LSR010C010 = New XCM.BT_Date()
        Me.dte258LSR010C010 = New XCM.BT_Date()
        Me.lbl259LSR010C010 = New System.Windows.Forms.Label()
        Me.chk257LSR010C010 = New XCM.BT_CheckBox()
        Me.dte034LSR010C010 = New XCM.BT_Date()
        Me.dte032LSR010C010 = New XCM.BT_Date()
        Me.lbl033LSR010C010 = New System.Windows.Forms.Label()
        Me.chk031LSR010C010 = New XCM.BT_CheckBox()
        Me.dte030LSR010C010 = New XCM.BT_Date()
        Me.dte028LSR010C010 = New XCM.BT_Date()
        Me.lbl029LSR010C010 = New System.Windows.Forms.Label()
        Me.chk027LSR010C010 = New XCM.BT_CheckBox()
        Me.dte026LSR010C010 = New XCM.BT_Date()
        Me.dte024LSR010C010 = New XCM.BT_Date()
        Me.lbl004LSR010C010 = New System.Windows.Forms.Label()
        Me.lbl025LSR010C010 = New System.Windows.Forms.Label()
        Me.chk023LSR010C010 = New XCM.BT_CheckBox()
        Me.lik015LSR010C010 = New XCM.BT_Like()
        Me.lik008LSR010C010 = New XCM.BT_Like()
        Me.cmb021LSR010C010 = New XCM.BT_MultiComboBox()
        Me.lbl022LSR010C010 = New System.Windows.Forms.Label()
        Me.txt043LSR010C010 = New XCM.BT_TextBox()
        Me.txt014LSR010C010 = New XCM.BT_TextBox()
        Me.chk042LSR010C010 = New XCM.BT_CheckBox()
        Me.txt007LSR010C010 = New XCM.BT_TextBox()
        Me.chk013LSR010C010 = New XCM.BT_CheckBox()
        Me.chk020LSR010C010 = New XCM.BT_CheckBox()
        Me.chk006LSR010C010 = New XCM.BT_CheckBox()
        Me.chk002LSR010C010 = New XCM.BT_CheckBox()
        Me.lik044LSR010C010 = New XCM.BT_Like()
        Me.tpg049LSR010C010 = New System.Windows.Forms.TabPage()
        Me.dte154LSR010C010 = New XCM.BT_Date()
        Me.dte150LSR010C010 = New XCM.BT_Date()
        Me.dte152LSR010C010 = New XCM.BT_Date()
        Me.dte148LSR010C010 = New XCM.BT_Date()
        Me.lbl153LSR010C010 = New System.Windows.Forms.Label()
        Me.lbl149LSR010C010 = New System.Windows.Forms.Label()
        Me.pnl050LSR010C010 = New System.Windows.Forms.Panel()
        Me.btn268LSR010C010 = New System.Windows.Forms.Button()
        Me.lbl053LSR010C010 = New System.Windows.Forms.Label()
        Me.txt135LSR010C010 = New XCM.BT_TextBox()
        Me.txt133LSR010C010 = New XCM.BT_TextBox()
        Me.pnl071LSR010C010 = New System.Windows.Forms.Panel()
        Me.btn270LSR010C010 = New System.Windows.Forms.Button()
        Me.chk072LSR010C010 = New XCM.BT_CheckBox()
        Me.lbl074LSR010C010 = New System.Windows.Forms.Label()
        Me.cmb073LSR010C010 = New XCM.BT_MultiComboBox()
        Me.lbl134LSR010C010 = New System.Windows.Forms.Label()
        Me.txt112LSR010C010 = New XCM.BT_TextBox()
        Me.chk132LSR010C010 = New XCM.BT_CheckBox()
        Me.chk111LSR010C010 = New XCM.BT_CheckBox()
        Me.txt141LSR010C010 = New XCM.BT_TextBox()
        Me.txt105LSR010C010 = New XCM.BT_TextBox()
        Me.chk140LSR010C010 = New XCM.BT_CheckBox()
        Me.chk104LSR010C010 = New XCM.BT_CheckBox()
        Me.dte103LSR010C010 = New XCM.BT_Date()
        Me.dte099LSR010C010 = New XCM.BT_Date()
        Me.dte101LSR010C010 = New XCM.BT_Date()
        Me.dte097LSR010C010 = New XCM.BT_Date()
        Me.lbl102LSR010C010 = New System.Windows.Forms.Label()
        Me.lik142LSR010C010 = New XCM.BT_Like()
        Me.lbl098LSR010C010 = New System.Windows.Forms.Label()
        Me.chk100LSR010C010 = New XCM.BT_CheckBox()
        Me.chk096LSR010C010 = New XCM.BT_CheckBox()
        Me.btn137LSR010C010 = New System.Windows.Forms.Button()
        Me.chk130LSR010C010 = New XCM.BT_CheckBox()
        Me.chk128LSR010C010 = New XCM.BT_CheckBox()
        Me.chk126LSR010C010 = New XCM.BT_CheckBox()
        Me.lbl139LSR010C010 = New System.Windows.Forms.Label()
        Me.chk124LSR010C010 = New XCM.BT_CheckBox()
        Me.cmb138LSR010C010 = New XCM.BT_MultiComboBox()
        Me.chk121LSR010C010 = New XCM.BT_CheckBox()
        Me.chk118LSR010C010 = New XCM.BT_CheckBox()
        Me.chk136LSR010C010 = New XCM.BT_CheckBox()
        Me.chk088LSR010C010 = New XCM.BT_CheckBox()
        Me.chk092LSR010C010 = New XCM.BT_CheckBox()
        Me.cmb052LSR010C010 = New XCM.BT_MultiComboBox()
        Me.cmb131LSR010C010 = New XCM.BT_MultiComboBox()
        Me.cmb095LSR010C010 = New XCM.BT_MultiComboBox()
        Me.cmb091LSR010C010 = New XCM.BT_MultiComboBox()
        Me.cmb093LSR010C010 = New XCM.BT_MultiComboBox()
        Me.cmb129LSR010C010 = New XCM.BT_MultiComboBox()
        Me.cmb127LSR010C010 = New XCM.BT_MultiComboBox()
        Me.cmb125LSR010C010 = New XCM.BT_MultiComboBox()
        Me.cmb122LSR010C010 = New XCM.BT_MultiComboBox()
        Me.cmb119LSR010C010 = New XCM.BT_MultiComboBox()
        Me.cmb089LSR010C010 = New XCM.BT_MultiComboBox()
        Me.lbl094LSR010C010 = New System.Windows.Forms.Label()
        Me.lbl123LSR010C010 = New System.Windows.Forms.Label()
        Me.lbl120LSR010C010 = New System.Windows.Forms.Label()
        Me.lbl090LSR010C010 = New System.Windows.Forms.Label()
        Me.chk051LSR010C010 = New XCM.BT_CheckBox()
        Me.pnl054LSR010C010 = New System.Windows.Forms.Panel()
        Me.btn269LSR010C010 = New System.Windows.Forms.Button()
        Me.chk055LSR010C010 = New XCM.BT_CheckBox()
        Me.cmb056LSR010C010 = New XCM.BT_MultiComboBox()
        Me.lbl057LSR010C010 = New System.Windows.Forms.Label()
        Me.pnl058LSR010C010 = New System.Windows.Forms.Panel()
        Me.chk059LSR010C010 = New XCM.BT_CheckBox()
        Me.txt060LSR010C010 = New XCM.BT_TextBox()
        Me.lik061LSR010C010 = New XCM.BT_Like()
        Me.pnl066LSR010C010 = New System.Windows.Forms.Panel()
        Me.chk067LSR010C010 = New XCM.BT_CheckBox()
        Me.dte068LSR010C010 = New XCM.BT_Date()
        Me.lbl069LSR010C010 = New System.Windows.Forms.Label()
        Me.dte070LSR010C010 = New XCM.BT_Date()
        Me.pnl075LSR010C010 = New System.Windows.Forms.Panel()
        Me.chk076LSR010C010 = New XCM.BT_CheckBox()
        Me.txt077LSR010C010 = New XCM.BT_TextBox()
        Me.lik078LSR010C010 = New XCM.BT_Like()
        Me.pnl083LSR010C010 = New System.Windows.Forms.Panel()
        Me.chk084LSR010C010 = New XCM.BT_CheckBox()
        Me.dte087LSR010C010 = New XCM.BT_Date()
        Me.lbl086LSR010C010 = New System.Windows.Forms.Label()
        Me.dte085LSR010C010 = New XCM.BT_Date()
        Me.lik106LSR010C010 = New XCM.BT_Like()
        Me.lik113LSR010C010 = New XCM.BT_Like()
        Me.btn156LSR010C010 = New System.Windows.Forms.Button()
        Me.lbl158LSR010C010 = New System.Windows.Forms.Label()
        Me.cmb157LSR010C010 = New XCM.BT_MultiComboBox()
        Me.chk155LSR010C010 = New XCM.BT_CheckBox()
        Me.chk151LSR010C010 = New XCM.BT_CheckBox()
        Me.chk147LSR010C010 = New XCM.BT_CheckBox()
        Me.tpg159LSR010C010 = New System.Windows.Forms.TabPage()
        Me.lbl169LSR010C010 = New System.Windows.Forms.Label()
        Me.chk265LSR010C010 = New XCM.BT_CheckBox()
        Me.txt266LSR010C010 = New XCM.BT_TextBox()
        Me.lik267LSR010C010 = New XCM.BT_Like()
        Me.lbl221LSR010C010 = New System.Windows.Forms.Label()
        Me.chk258LSR010C010 = New XCM.BT_CheckBox()
        Me.txt259LSR010C010 = New XCM.BT_TextBox()
        Me.lik260LSR010C010 = New XCM.BT_Like()
        Me.msk163LSR010C010 = New XCM.BT_Mask()
        Me.msk161LSR010C010 = New XCM.BT_Mask()
        Me.txt227LSR010C010 = New XCM.BT_TextBox()
        Me.lik228LSR010C010 = New XCM.BT_Like()
        Me.lik235LSR010C010 = New XCM.BT_Like()
        Me.lbl162LSR010C010 = New System.Windows.Forms.Label()
        Me.chk200LSR010C010 = New XCM.BT_CheckBox()
        Me.cmb201LSR010C010 = New XCM.BT_MultiComboBox()
        Me.lbl202LSR010C010 = New System.Windows.Forms.Label()
        Me.chk186LSR010C010 = New XCM.BT_CheckBox()
        Me.cmb187LSR010C010 = New XCM.BT_MultiComboBox()
        Me.lbl188LSR010C010 = New System.Windows.Forms.Label()
        Me.txt241LSR010C010 = New XCM.BT_TextBox()
        Me.chk240LSR010C010 = New XCM.BT_CheckBox()
        Me.txt234LSR010C010 = New XCM.BT_TextBox()
        Me.chk233LSR010C010 = New XCM.BT_CheckBox()
        Me.chk255LSR010C010 = New XCM.BT_CheckBox()
        Me.chk253LSR010C010 = New XCM.BT_CheckBox()
        Me.chk250LSR010C010 = New XCM.BT_CheckBox()
        Me.chk247LSR010C010 = New XCM.BT_CheckBox()
        Me.cmb256LSR010C010 = New XCM.BT_MultiComboBox()
        Me.cmb254LSR010C010 = New XCM.BT_MultiComboBox()
        Me.cmb251LSR010C010 = New XCM.BT_MultiComboBox()
        Me.cmb248LSR010C010 = New XCM.BT_MultiComboBox()
        Me.lbl252LSR010C010 = New System.Windows.Forms.Label()
        Me.lbl249LSR010C010 = New System.Windows.Forms.Label()
        Me.lik242LSR010C010 = New XCM.BT_Like()
        Me.chk226LSR010C010 = New XCM.BT_CheckBox()
        Me.btn223LSR010C010 = New System.Windows.Forms.Button()
        Me.btn219LSR010C010 = New System.Windows.Forms.Button()
        Me.btn204LSR010C010 = New System.Windows.Forms.Button()
        Me.lbl206LSR010C010 = New System.Windows.Forms.Label()
        Me.btn190LSR010C010 = New System.Windows.Forms.Button()
        Me.cmb205LSR010C010 = New XCM.BT_MultiComboBox()
        Me.lbl192LSR010C010 = New System.Windows.Forms.Label()
        Me.chk207LSR010C010 = New XCM.BT_CheckBox()
        Me.cmb191LSR010C010 = New XCM.BT_MultiComboBox()
        Me.chk203LSR010C010 = New XCM.BT_CheckBox()
        Me.chk193LSR010C010 = New XCM.BT_CheckBox()
        Me.txt208LSR010C010 = New XCM.BT_TextBox()
        Me.chk189LSR010C010 = New XCM.BT_CheckBox()
        Me.txt194LSR010C010 = New XCM.BT_TextBox()
        Me.btn183LSR010C010 = New System.Windows.Forms.Button()
        Me.lbl225LSR010C010 = New System.Windows.Forms.Label()
        Me.lbl185LSR010C010 = New System.Windows.Forms.Label()
        Me.cmb184LSR010C010 = New XCM.BT_MultiComboBox()
        Me.cmb224LSR010C010 = New XCM.BT_MultiComboBox()
        Me.cmb220LSR010C010 = New XCM.BT_MultiComboBox()
        Me.dte181LSR010C010 = New XCM.BT_Date()
        Me.dte177LSR010C010 = New XCM.BT_Date()
        Me.dte173LSR010C010 = New XCM.BT_Date()
        Me.dte217LSR010C010 = New XCM.BT_Date()
        Me.dte215LSR010C010 = New XCM.BT_Date()
        Me.dte179LSR010C010 = New XCM.BT_Date()
        Me.dte175LSR010C010 = New XCM.BT_Date()
        Me.chk182LSR010C010 = New XCM.BT_CheckBox()
        Me.chk222LSR010C010 = New XCM.BT_CheckBox()
        Me.lbl216LSR010C010 = New System.Windows.Forms.Label()
        Me.chk218LSR010C010 = New XCM.BT_CheckBox()
        Me.chk214LSR010C010 = New XCM.BT_CheckBox()
        Me.chk167LSR010C010 = New XCM.BT_CheckBox()
        Me.chk164LSR010C010 = New XCM.BT_CheckBox()
        Me.cmb165LSR010C010 = New XCM.BT_MultiComboBox()
        Me.cmb168LSR010C010 = New XCM.BT_MultiComboBox()
        Me.lbl180LSR010C010 = New System.Windows.Forms.Label()
        Me.lbl166LSR010C010 = New System.Windows.Forms.Label()
        Me.lbl176LSR010C010 = New System.Windows.Forms.Label()
        Me.chk178LSR010C010 = New XCM.BT_CheckBox()
        Me.chk174LSR010C010 = New XCM.BT_CheckBox()
        Me.lbl172LSR010C010 = New System.Windows.Forms.Label()
        Me.chk170LSR010C010 = New XCM.BT_CheckBox()
        Me.chk160LSR010C010 = New XCM.BT_CheckBox()
        Me.dte171LSR010C010 = New XCM.BT_Date()
        Me.lik195LSR010C010 = New XCM.BT_Like()
        Me.lik209LSR010C010 = New XCM.BT_Like()
        Me.chk271LSR010C010 = New XCM.BT_CheckBox()
        Me.cmb272LSR010C010 = New XCM.BT_MultiComboBox()
        Me.tab001LSR000C010.SuspendLayout()
        Me.tpg001LSR010C010.SuspendLayout()
        Me.tpg049LSR010C010.SuspendLayout()
        Me.pnl050LSR010C010.SuspendLayout()
        Me.pnl071LSR010C010.SuspendLayout()
        Me.pnl054LSR010C010.SuspendLayout()
        Me.pnl058LSR010C010.SuspendLayout()
        Me.pnl066LSR010C010.SuspendLayout()
        Me.pnl075LSR010C010.SuspendLayout()
        Me.pnl083LSR010C010.SuspendLayout()
        Me.tpg159LSR010C010.SuspendLayout()
        Me.SuspendLayout()
        '
        'tab001LSR000C010
        '
        Me.tab001LSR000C010.Controls.Add(Me.tpg001LSR010C010)
        Me.tab001LSR000C010.Controls.Add(Me.tpg049LSR010C010)
        Me.tab001LSR000C010.Controls.Add(Me.tpg159LSR010C010)
        Me.tab001LSR000C010.Location = New System.Drawing.Point(0, 0)
        Me.tab001LSR000C010.Margin = New System.Windows.Forms.Padding(0)
        Me.tab001LSR000C010.Padding = New System.Drawing.Point(3, 3)
        Me.tab001LSR000C010.Size = New System.Drawing.Size(1139, 500)
        Me.tab001LSR000C010.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tab001LSR000C010.TabIndex = 34
        '
        'tpg001LSR010C010
        '
        Me.tpg001LSR010C010.BackColor = System.Drawing.SystemColors.Control
        Me.tpg001LSR010C010.Controls.Add(Me.msk005LSR010C010)
        Me.tpg001LSR010C010.Controls.Add(Me.msk003LSR010C010)
        Me.tpg001LSR010C010.Controls.Add(Me.dte260LSR010C010)
        Me.tpg001LSR010C010.Controls.Add(Me.dte258LSR010C010)
        Me.tpg001LSR010C010.Controls.Add(Me.lbl259LSR010C010)
        Me.tpg001LSR010C010.Controls.Add(Me.chk257LSR010C010)
        Me.tpg001LSR010C010.Controls.Add(Me.dte034LSR010C010)
        Me.tpg001LSR010C010.Controls.Add(Me.dte032LSR010C010)
        Me.tpg001LSR010C010.Controls.Add(Me.lbl033LSR010C010)
        Me.tpg001LSR010C010.Controls.Add(Me.chk031LSR010C010)
        Me.tpg001LSR010C010.Controls.Add(Me.dte030LSR010C010)
        Me.tpg001LSR010C010.Controls.Add(Me.dte028LSR010C010)
        Me.tpg001LSR010C010.Controls.Add(Me.lbl029LSR010C010)
        Me.tpg001LSR010C010.Controls.Add(Me.chk027LSR010C010)
        Me.tpg001LSR010C010.Controls.Add(Me.dte026LSR010C010)
        Me.tpg001LSR010C010.Controls.Add(Me.dte024LSR010C010)
        Me.tpg001LSR010C010.Controls.Add(Me.lbl004LSR010C010)
        Me.tpg001LSR010C010.Controls.Add(Me.lbl025LSR010C010)
        Me.tpg001LSR010C010.Controls.Add(Me.chk023LSR010C010)
        Me.tpg001LSR010C010.Controls.Add(Me.lik015LSR010C010)
        Me.tpg001LSR010C010.Controls.Add(Me.lik008LSR010C010)
        Me.tpg001LSR010C010.Controls.Add(Me.cmb021LSR010C010)
        Me.tpg001LSR010C010.Controls.Add(Me.lbl022LSR010C010)
        Me.tpg001LSR010C010.Controls.Add(Me.txt043LSR010C010)
        Me.tpg001LSR010C010.Controls.Add(Me.txt014LSR010C010)
        Me.tpg001LSR010C010.Controls.Add(Me.chk042LSR010C010)
        Me.tpg001LSR010C010.Controls.Add(Me.txt007LSR010C010)
        Me.tpg001LSR010C010.Controls.Add(Me.chk013LSR010C010)
        Me.tpg001LSR010C010.Controls.Add(Me.chk020LSR010C010)
        Me.tpg001LSR010C010.Controls.Add(Me.chk006LSR010C010)
        Me.tpg001LSR010C010.Controls.Add(Me.chk002LSR010C010)
        Me.tpg001LSR010C010.Controls.Add(Me.lik044LSR010C010)
        Me.tpg001LSR010C010.Location = New System.Drawing.Point(4, 25)
        Me.tpg001LSR010C010.Name = "tpg001LSR010C010"
        Me.tpg001LSR010C010.Padding = New System.Windows.Forms.Padding(3)
        Me.tpg001LSR010C010.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tpg001LSR010C010.Size = New System.Drawing.Size(1131, 471)
        Me.tpg001LSR010C010.TabIndex = 0
        Me.tpg001LSR010C010.Text = " 基本 "
        '
        'msk005LSR010C010
        '
        Me.msk005LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msk005LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.msk005LSR010C010.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.msk005LSR010C010.Location = New System.Drawing.Point(243, 11)
        Me.msk005LSR010C010.Mask = CST_MAX_PATIENT_NO
        Me.msk005LSR010C010.Name = "msk005LSR010C010"
        Me.msk005LSR010C010.ResetOnSpace = False
        Me.msk005LSR010C010.Size = New System.Drawing.Size(87, 22)
        Me.msk005LSR010C010.TabIndex = 3
        '
        'msk003LSR010C010
        '
        Me.msk003LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msk003LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.msk003LSR010C010.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.msk003LSR010C010.Location = New System.Drawing.Point(129, 11)
        Me.msk003LSR010C010.Mask = CST_MAX_PATIENT_NO
        Me.msk003LSR010C010.Name = "msk003LSR010C010"
        Me.msk003LSR010C010.ResetOnSpace = False
        Me.msk003LSR010C010.Size = New System.Drawing.Size(87, 22)
        Me.msk003LSR010C010.TabIndex = 1
        '
        'dte260LSR010C010
        '
        Me.dte260LSR010C010.DateValue = New Date(CType(0, Long))
        Me.dte260LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte260LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte260LSR010C010.Location = New System.Drawing.Point(266, 140)
        Me.dte260LSR010C010.Margin = New System.Windows.Forms.Padding(0)
        Me.dte260LSR010C010.Name = "dte260LSR010C010"
        Me.dte260LSR010C010.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte260LSR010C010.Size = New System.Drawing.Size(112, 24)
        Me.dte260LSR010C010.TabIndex = 20
        '
        'dte258LSR010C010
        '
        Me.dte258LSR010C010.DateValue = New Date(CType(0, Long))
        Me.dte258LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte258LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte258LSR010C010.Location = New System.Drawing.Point(129, 140)
        Me.dte258LSR010C010.Margin = New System.Windows.Forms.Padding(0)
        Me.dte258LSR010C010.Name = "dte258LSR010C010"
        Me.dte258LSR010C010.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte258LSR010C010.Size = New System.Drawing.Size(112, 24)
        Me.dte258LSR010C010.TabIndex = 18
        Me.dte258LSR010C010.ToDateLinkControl = "dte260LSR010C010"
        '
        'lbl259LSR010C010
        '
        Me.lbl259LSR010C010.AutoSize = True
        Me.lbl259LSR010C010.Location = New System.Drawing.Point(241, 144)
        Me.lbl259LSR010C010.Name = "lbl259LSR010C010"
        Me.lbl259LSR010C010.Size = New System.Drawing.Size(23, 15)
        Me.lbl259LSR010C010.TabIndex = 19
        Me.lbl259LSR010C010.Text = "～"
        '
        'chk257LSR010C010
        '
        Me.chk257LSR010C010.Comment = "初回来院日"
        Me.chk257LSR010C010.LinkControls = New String() {"dte258LSR010C010", "dte260LSR010C010"}
        Me.chk257LSR010C010.Location = New System.Drawing.Point(20, 143)
        Me.chk257LSR010C010.Name = "chk257LSR010C010"
        Me.chk257LSR010C010.Size = New System.Drawing.Size(106, 19)
        Me.chk257LSR010C010.TabIndex = 17
        Me.chk257LSR010C010.Text = "初回来院日"
        Me.chk257LSR010C010.UseVisualStyleBackColor = True
        '
        'dte034LSR010C010
        '
        Me.dte034LSR010C010.DateValue = New Date(CType(0, Long))
        Me.dte034LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte034LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte034LSR010C010.Location = New System.Drawing.Point(266, 192)
        Me.dte034LSR010C010.Margin = New System.Windows.Forms.Padding(0)
        Me.dte034LSR010C010.Name = "dte034LSR010C010"
        Me.dte034LSR010C010.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte034LSR010C010.Size = New System.Drawing.Size(112, 24)
        Me.dte034LSR010C010.TabIndex = 28
        '
        'dte032LSR010C010
        '
        Me.dte032LSR010C010.DateValue = New Date(CType(0, Long))
        Me.dte032LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte032LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte032LSR010C010.Location = New System.Drawing.Point(129, 192)
        Me.dte032LSR010C010.Margin = New System.Windows.Forms.Padding(0)
        Me.dte032LSR010C010.Name = "dte032LSR010C010"
        Me.dte032LSR010C010.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte032LSR010C010.Size = New System.Drawing.Size(112, 24)
        Me.dte032LSR010C010.TabIndex = 26
        Me.dte032LSR010C010.ToDateLinkControl = "dte034LSR010C010"
        '
        'lbl033LSR010C010
        '
        Me.lbl033LSR010C010.AutoSize = True
        Me.lbl033LSR010C010.Location = New System.Drawing.Point(241, 196)
        Me.lbl033LSR010C010.Name = "lbl033LSR010C010"
        Me.lbl033LSR010C010.Size = New System.Drawing.Size(23, 15)
        Me.lbl033LSR010C010.TabIndex = 27
        Me.lbl033LSR010C010.Text = "～"
        '
        'chk031LSR010C010
        '
        Me.chk031LSR010C010.Comment = "最終退院日"
        Me.chk031LSR010C010.LinkControls = New String() {"dte032LSR010C010", "dte034LSR010C010"}
        Me.chk031LSR010C010.Location = New System.Drawing.Point(20, 195)
        Me.chk031LSR010C010.Name = "chk031LSR010C010"
        Me.chk031LSR010C010.Size = New System.Drawing.Size(106, 19)
        Me.chk031LSR010C010.TabIndex = 25
        Me.chk031LSR010C010.Text = "最終退院日"
        Me.chk031LSR010C010.UseVisualStyleBackColor = True
        '
        'dte030LSR010C010
        '
        Me.dte030LSR010C010.DateValue = New Date(CType(0, Long))
        Me.dte030LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte030LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte030LSR010C010.Location = New System.Drawing.Point(266, 166)
        Me.dte030LSR010C010.Margin = New System.Windows.Forms.Padding(0)
        Me.dte030LSR010C010.Name = "dte030LSR010C010"
        Me.dte030LSR010C010.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte030LSR010C010.Size = New System.Drawing.Size(112, 24)
        Me.dte030LSR010C010.TabIndex = 24
        '
        'dte028LSR010C010
        '
        Me.dte028LSR010C010.DateValue = New Date(CType(0, Long))
        Me.dte028LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte028LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte028LSR010C010.Location = New System.Drawing.Point(129, 166)
        Me.dte028LSR010C010.Margin = New System.Windows.Forms.Padding(0)
        Me.dte028LSR010C010.Name = "dte028LSR010C010"
        Me.dte028LSR010C010.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte028LSR010C010.Size = New System.Drawing.Size(112, 24)
        Me.dte028LSR010C010.TabIndex = 22
        Me.dte028LSR010C010.ToDateLinkControl = "dte030LSR010C010"
        '
        'lbl029LSR010C010
        '
        Me.lbl029LSR010C010.AutoSize = True
        Me.lbl029LSR010C010.Location = New System.Drawing.Point(241, 170)
        Me.lbl029LSR010C010.Name = "lbl029LSR010C010"
        Me.lbl029LSR010C010.Size = New System.Drawing.Size(23, 15)
        Me.lbl029LSR010C010.TabIndex = 23
        Me.lbl029LSR010C010.Text = "～"
        '
        'chk027LSR010C010
        '
        Me.chk027LSR010C010.Comment = "最終来院日"
        Me.chk027LSR010C010.LinkControls = New String() {"dte028LSR010C010", "dte030LSR010C010"}
        Me.chk027LSR010C010.Location = New System.Drawing.Point(20, 169)
        Me.chk027LSR010C010.Name = "chk027LSR010C010"
        Me.chk027LSR010C010.Size = New System.Drawing.Size(106, 19)
        Me.chk027LSR010C010.TabIndex = 21
        Me.chk027LSR010C010.Text = "最終来院日"
        Me.chk027LSR010C010.UseVisualStyleBackColor = True
        '
        'dte026LSR010C010
        '
        Me.dte026LSR010C010.DateStyle = XCM.BT_Date.Enum_DateStyle.YYYYMM
        Me.dte026LSR010C010.DateValue = New Date(CType(0, Long))
        Me.dte026LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte026LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte026LSR010C010.Location = New System.Drawing.Point(266, 114)
        Me.dte026LSR010C010.Margin = New System.Windows.Forms.Padding(0)
        Me.dte026LSR010C010.Name = "dte026LSR010C010"
        Me.dte026LSR010C010.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte026LSR010C010.Size = New System.Drawing.Size(103, 24)
        Me.dte026LSR010C010.TabIndex = 16
        '
        'dte024LSR010C010
        '
        Me.dte024LSR010C010.DateStyle = XCM.BT_Date.Enum_DateStyle.YYYYMM
        Me.dte024LSR010C010.DateValue = New Date(CType(0, Long))
        Me.dte024LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte024LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte024LSR010C010.Location = New System.Drawing.Point(129, 114)
        Me.dte024LSR010C010.Margin = New System.Windows.Forms.Padding(0)
        Me.dte024LSR010C010.Name = "dte024LSR010C010"
        Me.dte024LSR010C010.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte024LSR010C010.Size = New System.Drawing.Size(103, 24)
        Me.dte024LSR010C010.TabIndex = 14
        Me.dte024LSR010C010.ToDateLinkControl = "dte026LSR010C010"
        '
        'lbl004LSR010C010
        '
        Me.lbl004LSR010C010.AutoSize = True
        Me.lbl004LSR010C010.Location = New System.Drawing.Point(218, 15)
        Me.lbl004LSR010C010.Name = "lbl004LSR010C010"
        Me.lbl004LSR010C010.Size = New System.Drawing.Size(23, 15)
        Me.lbl004LSR010C010.TabIndex = 2
        Me.lbl004LSR010C010.Text = "～"
        '
        'lbl025LSR010C010
        '
        Me.lbl025LSR010C010.AutoSize = True
        Me.lbl025LSR010C010.Location = New System.Drawing.Point(241, 118)
        Me.lbl025LSR010C010.Name = "lbl025LSR010C010"
        Me.lbl025LSR010C010.Size = New System.Drawing.Size(23, 15)
        Me.lbl025LSR010C010.TabIndex = 15
        Me.lbl025LSR010C010.Text = "～"
        '
        'chk023LSR010C010
        '
        Me.chk023LSR010C010.Comment = "生年月日"
        Me.chk023LSR010C010.LinkControls = New String() {"dte024LSR010C010", "dte026LSR010C010"}
        Me.chk023LSR010C010.Location = New System.Drawing.Point(20, 117)
        Me.chk023LSR010C010.Name = "chk023LSR010C010"
        Me.chk023LSR010C010.Size = New System.Drawing.Size(90, 19)
        Me.chk023LSR010C010.TabIndex = 13
        Me.chk023LSR010C010.Text = "生年月日"
        Me.chk023LSR010C010.UseVisualStyleBackColor = True
        '
        'lik015LSR010C010
        '
        Me.lik015LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lik015LSR010C010.LinkNextFocusControl = "txt014LSR010C010"
        Me.lik015LSR010C010.Location = New System.Drawing.Point(359, 38)
        Me.lik015LSR010C010.Margin = New System.Windows.Forms.Padding(4)
        Me.lik015LSR010C010.Name = "lik015LSR010C010"
        Me.lik015LSR010C010.Size = New System.Drawing.Size(193, 22)
        Me.lik015LSR010C010.TabIndex = 6
        '
        'lik008LSR010C010
        '
        Me.lik008LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lik008LSR010C010.LinkNextFocusControl = "txt007LSR010C010"
        Me.lik008LSR010C010.Location = New System.Drawing.Point(359, 64)
        Me.lik008LSR010C010.Margin = New System.Windows.Forms.Padding(4)
        Me.lik008LSR010C010.Name = "lik008LSR010C010"
        Me.lik008LSR010C010.Size = New System.Drawing.Size(193, 22)
        Me.lik008LSR010C010.TabIndex = 9
        '
        'cmb021LSR010C010
        '
        Me.cmb021LSR010C010.ColWidths = New String() {"1", "8"}
        Me.cmb021LSR010C010.DisplayMember = "GENDER_CD"
        Me.cmb021LSR010C010.DisplayMemberEx = "GENDER_NM"
        Me.cmb021LSR010C010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb021LSR010C010.DropDownWidth = 37
        Me.cmb021LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb021LSR010C010.LinkControl = "lbl022LSR010C010"
        Me.cmb021LSR010C010.Location = New System.Drawing.Point(129, 89)
        Me.cmb021LSR010C010.MaxLength = 1
        Me.cmb021LSR010C010.Name = "cmb021LSR010C010"
        Me.cmb021LSR010C010.Size = New System.Drawing.Size(55, 23)
        Me.cmb021LSR010C010.TabIndex = 11
        Me.cmb021LSR010C010.ValueMember = "GENDER_CD"
        '
        'lbl022LSR010C010
        '
        Me.lbl022LSR010C010.AutoEllipsis = True
        Me.lbl022LSR010C010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl022LSR010C010.Location = New System.Drawing.Point(187, 89)
        Me.lbl022LSR010C010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl022LSR010C010.Name = "lbl022LSR010C010"
        Me.lbl022LSR010C010.Size = New System.Drawing.Size(119, 23)
        Me.lbl022LSR010C010.TabIndex = 12
        Me.lbl022LSR010C010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt043LSR010C010
        '
        Me.txt043LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt043LSR010C010.Location = New System.Drawing.Point(129, 220)
        Me.txt043LSR010C010.MaxLength = 100
        Me.txt043LSR010C010.Name = "txt043LSR010C010"
        Me.txt043LSR010C010.Size = New System.Drawing.Size(408, 22)
        Me.txt043LSR010C010.TabIndex = 30
        '
        'txt014LSR010C010
        '
        Me.txt014LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt014LSR010C010.Location = New System.Drawing.Point(129, 38)
        Me.txt014LSR010C010.MaxLength = 20
        Me.txt014LSR010C010.Name = "txt014LSR010C010"
        Me.txt014LSR010C010.Size = New System.Drawing.Size(228, 22)
        Me.txt014LSR010C010.TabIndex = 5
        '
        'chk042LSR010C010
        '
        Me.chk042LSR010C010.Comment = "備考"
        Me.chk042LSR010C010.LinkControls = New String() {"txt043LSR010C010", "lik044LSR010C010"}
        Me.chk042LSR010C010.Location = New System.Drawing.Point(20, 221)
        Me.chk042LSR010C010.Name = "chk042LSR010C010"
        Me.chk042LSR010C010.Size = New System.Drawing.Size(58, 19)
        Me.chk042LSR010C010.TabIndex = 29
        Me.chk042LSR010C010.Text = "備考"
        Me.chk042LSR010C010.UseVisualStyleBackColor = True
        '
        'txt007LSR010C010
        '
        Me.txt007LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Katakana
        Me.txt007LSR010C010.Location = New System.Drawing.Point(129, 64)
        Me.txt007LSR010C010.MaxLength = 20
        Me.txt007LSR010C010.Name = "txt007LSR010C010"
        Me.txt007LSR010C010.Size = New System.Drawing.Size(228, 22)
        Me.txt007LSR010C010.TabIndex = 8
        '
        'chk013LSR010C010
        '
        Me.chk013LSR010C010.Comment = "氏名(旧姓含む)"
        Me.chk013LSR010C010.LinkControls = New String() {"txt014LSR010C010", "lik015LSR010C010"}
        Me.chk013LSR010C010.Location = New System.Drawing.Point(20, 39)
        Me.chk013LSR010C010.Name = "chk013LSR010C010"
        Me.chk013LSR010C010.Size = New System.Drawing.Size(58, 19)
        Me.chk013LSR010C010.TabIndex = 4
        Me.chk013LSR010C010.Text = "氏名"
        Me.chk013LSR010C010.UseVisualStyleBackColor = True
        '
        'chk020LSR010C010
        '
        Me.chk020LSR010C010.Comment = "性別コード"
        Me.chk020LSR010C010.LinkControls = New String() {"cmb021LSR010C010"}
        Me.chk020LSR010C010.Location = New System.Drawing.Point(20, 91)
        Me.chk020LSR010C010.Name = "chk020LSR010C010"
        Me.chk020LSR010C010.Size = New System.Drawing.Size(58, 19)
        Me.chk020LSR010C010.TabIndex = 10
        Me.chk020LSR010C010.Text = "性別"
        Me.chk020LSR010C010.UseVisualStyleBackColor = True
        '
        'chk006LSR010C010
        '
        Me.chk006LSR010C010.Comment = "氏名カナ(旧姓含む)"
        Me.chk006LSR010C010.LinkControls = New String() {"txt007LSR010C010", "lik008LSR010C010"}
        Me.chk006LSR010C010.Location = New System.Drawing.Point(20, 65)
        Me.chk006LSR010C010.Name = "chk006LSR010C010"
        Me.chk006LSR010C010.Size = New System.Drawing.Size(90, 19)
        Me.chk006LSR010C010.TabIndex = 7
        Me.chk006LSR010C010.Text = "氏名カナ"
        Me.chk006LSR010C010.UseVisualStyleBackColor = True
        '
        'chk002LSR010C010
        '
        Me.chk002LSR010C010.Comment = "患者番号"
        Me.chk002LSR010C010.LinkControls = New String() {"msk003LSR010C010", "msk005LSR010C010"}
        Me.chk002LSR010C010.Location = New System.Drawing.Point(20, 13)
        Me.chk002LSR010C010.Name = "chk002LSR010C010"
        Me.chk002LSR010C010.Size = New System.Drawing.Size(90, 19)
        Me.chk002LSR010C010.TabIndex = 0
        Me.chk002LSR010C010.Text = "患者番号"
        Me.chk002LSR010C010.UseVisualStyleBackColor = True
        '
        'lik044LSR010C010
        '
        Me.lik044LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lik044LSR010C010.LinkNextFocusControl = "txt043LSR010C010"
        Me.lik044LSR010C010.Location = New System.Drawing.Point(128, 245)
        Me.lik044LSR010C010.Margin = New System.Windows.Forms.Padding(4)
        Me.lik044LSR010C010.Name = "lik044LSR010C010"
        Me.lik044LSR010C010.Size = New System.Drawing.Size(193, 22)
        Me.lik044LSR010C010.TabIndex = 31
        '
        'tpg049LSR010C010
        '
        Me.tpg049LSR010C010.BackColor = System.Drawing.SystemColors.Control
        Me.tpg049LSR010C010.Controls.Add(Me.dte154LSR010C010)
        Me.tpg049LSR010C010.Controls.Add(Me.dte150LSR010C010)
        Me.tpg049LSR010C010.Controls.Add(Me.dte152LSR010C010)
        Me.tpg049LSR010C010.Controls.Add(Me.dte148LSR010C010)
        Me.tpg049LSR010C010.Controls.Add(Me.lbl153LSR010C010)
        Me.tpg049LSR010C010.Controls.Add(Me.lbl149LSR010C010)
        Me.tpg049LSR010C010.Controls.Add(Me.pnl050LSR010C010)
        Me.tpg049LSR010C010.Controls.Add(Me.btn156LSR010C010)
        Me.tpg049LSR010C010.Controls.Add(Me.lbl158LSR010C010)
        Me.tpg049LSR010C010.Controls.Add(Me.cmb157LSR010C010)
        Me.tpg049LSR010C010.Controls.Add(Me.chk155LSR010C010)
        Me.tpg049LSR010C010.Controls.Add(Me.chk151LSR010C010)
        Me.tpg049LSR010C010.Controls.Add(Me.chk147LSR010C010)
        Me.tpg049LSR010C010.Location = New System.Drawing.Point(4, 25)
        Me.tpg049LSR010C010.Name = "tpg049LSR010C010"
        Me.tpg049LSR010C010.Padding = New System.Windows.Forms.Padding(3)
        Me.tpg049LSR010C010.Size = New System.Drawing.Size(1131, 471)
        Me.tpg049LSR010C010.TabIndex = 1
        Me.tpg049LSR010C010.Text = " 管理物 "
        '
        'dte154LSR010C010
        '
        Me.dte154LSR010C010.DateValue = New Date(CType(0, Long))
        Me.dte154LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte154LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte154LSR010C010.Location = New System.Drawing.Point(275, 306)
        Me.dte154LSR010C010.Margin = New System.Windows.Forms.Padding(0)
        Me.dte154LSR010C010.Name = "dte154LSR010C010"
        Me.dte154LSR010C010.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte154LSR010C010.Size = New System.Drawing.Size(111, 24)
        Me.dte154LSR010C010.TabIndex = 19
        '
        'dte150LSR010C010
        '
        Me.dte150LSR010C010.DateValue = New Date(CType(0, Long))
        Me.dte150LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte150LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte150LSR010C010.Location = New System.Drawing.Point(275, 280)
        Me.dte150LSR010C010.Margin = New System.Windows.Forms.Padding(0)
        Me.dte150LSR010C010.Name = "dte150LSR010C010"
        Me.dte150LSR010C010.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte150LSR010C010.Size = New System.Drawing.Size(111, 24)
        Me.dte150LSR010C010.TabIndex = 15
        '
        'dte152LSR010C010
        '
        Me.dte152LSR010C010.DateValue = New Date(CType(0, Long))
        Me.dte152LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte152LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte152LSR010C010.Location = New System.Drawing.Point(137, 306)
        Me.dte152LSR010C010.Margin = New System.Windows.Forms.Padding(0)
        Me.dte152LSR010C010.Name = "dte152LSR010C010"
        Me.dte152LSR010C010.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte152LSR010C010.Size = New System.Drawing.Size(111, 24)
        Me.dte152LSR010C010.TabIndex = 17
        Me.dte152LSR010C010.ToDateLinkControl = "dte154LSR010C010"
        '
        'dte148LSR010C010
        '
        Me.dte148LSR010C010.DateValue = New Date(CType(0, Long))
        Me.dte148LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte148LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte148LSR010C010.Location = New System.Drawing.Point(137, 280)
        Me.dte148LSR010C010.Margin = New System.Windows.Forms.Padding(0)
        Me.dte148LSR010C010.Name = "dte148LSR010C010"
        Me.dte148LSR010C010.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte148LSR010C010.Size = New System.Drawing.Size(111, 24)
        Me.dte148LSR010C010.TabIndex = 13
        Me.dte148LSR010C010.ToDateLinkControl = "dte150LSR010C010"
        '
        'lbl153LSR010C010
        '
        Me.lbl153LSR010C010.AutoSize = True
        Me.lbl153LSR010C010.Location = New System.Drawing.Point(251, 312)
        Me.lbl153LSR010C010.Name = "lbl153LSR010C010"
        Me.lbl153LSR010C010.Size = New System.Drawing.Size(23, 15)
        Me.lbl153LSR010C010.TabIndex = 18
        Me.lbl153LSR010C010.Text = "～"
        '
        'lbl149LSR010C010
        '
        Me.lbl149LSR010C010.AutoSize = True
        Me.lbl149LSR010C010.Location = New System.Drawing.Point(251, 286)
        Me.lbl149LSR010C010.Name = "lbl149LSR010C010"
        Me.lbl149LSR010C010.Size = New System.Drawing.Size(23, 15)
        Me.lbl149LSR010C010.TabIndex = 14
        Me.lbl149LSR010C010.Text = "～"
        '
        'pnl050LSR010C010
        '
        Me.pnl050LSR010C010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl050LSR010C010.Controls.Add(Me.chk271LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.cmb272LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.btn268LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.lbl053LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.txt135LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.txt133LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.pnl071LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.lbl134LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.txt112LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.chk132LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.chk111LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.txt141LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.txt105LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.chk140LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.chk104LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.dte103LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.dte099LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.dte101LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.dte097LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.lbl102LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.lik142LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.lbl098LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.chk100LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.chk096LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.btn137LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.chk130LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.chk128LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.chk126LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.lbl139LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.chk124LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.cmb138LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.chk121LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.chk118LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.chk136LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.chk088LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.chk092LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.cmb052LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.cmb131LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.cmb095LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.cmb091LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.cmb093LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.cmb129LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.cmb127LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.cmb125LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.cmb122LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.cmb119LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.cmb089LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.lbl094LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.lbl123LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.lbl120LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.lbl090LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.chk051LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.pnl054LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.pnl058LSR010C010)
        Call InitializeComponentPart2()
        Call InitializeComponentPart3()
        Call InitializeComponentPart4()
    End Sub

End Class
