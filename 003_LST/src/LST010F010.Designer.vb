Partial Public Class LST010F010
    Inherits LST000F010

    '''<summary>
    '''デザイナ サポートに必要なメソッドです。このメソッドの内容を
    '''コード エディタで変更しないでください。
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbl002LST010F010 = New System.Windows.Forms.Label()
        Me.lbl005LST010F010 = New System.Windows.Forms.Label()
        Me.lbl006LST010F010 = New System.Windows.Forms.Label()
        Me.dte007LST010F010 = New XCM.BT_Date()
        Me.lbl008LST010F010 = New System.Windows.Forms.Label()
        Me.dte009LST010F010 = New XCM.BT_Date()
        Me.lbl010LST010F010 = New System.Windows.Forms.Label()
        Me.lbl024LST010F010 = New System.Windows.Forms.Label()
        Me.chk011LST010F010 = New XCM.BT_CheckBox()
        Me.tlp012LST010F010 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl019LST010F010 = New System.Windows.Forms.Label()
        Me.lbl018LST010F010 = New System.Windows.Forms.Label()
        Me.lbl020LST010F010 = New System.Windows.Forms.Label()
        Me.pnl013LST010F010 = New System.Windows.Forms.Panel()
        Me.lbl016LST010F010 = New System.Windows.Forms.Label()
        Me.spc014LST010F010 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.lin015LST010F010 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lbl017LST010F010 = New System.Windows.Forms.Label()
        Me.lbl022LST010F010 = New System.Windows.Forms.Label()
        Me.rdo021LST010F010 = New XCM.BT_RadioButton()
        Me.rdo023LST010F010 = New XCM.BT_RadioButton()
        Me.grp001LST010F010 = New System.Windows.Forms.GroupBox()
        Me.btn66LST010F010 = New System.Windows.Forms.Button()
        Me.cmb003LST010F010 = New XCM.BT_MultiComboBox()
        Me.lbl004LST010F010 = New System.Windows.Forms.Label()
        Me.tlp025LST010F010 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl031LST010F010 = New System.Windows.Forms.Label()
        Me.rdo033LST010F010 = New XCM.BT_RadioButton()
        Me.lbl032LST010F010 = New System.Windows.Forms.Label()
        Me.pnl026LST010F010 = New System.Windows.Forms.Panel()
        Me.lbl030LST010F010 = New System.Windows.Forms.Label()
        Me.spc027LST010F010 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.lin028LST010F010 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lbl029LST010F010 = New System.Windows.Forms.Label()
        Me.lbl034LST010F010 = New System.Windows.Forms.Label()
        Me.rdo035LST010F010 = New XCM.BT_RadioButton()
        Me.grp036LST010F010 = New System.Windows.Forms.GroupBox()
        Me.rdo042LST010F010 = New XCM.BT_RadioButton()
        Me.dte041LST010F010 = New XCM.BT_Date()
        Me.lbl040LST010F010 = New System.Windows.Forms.Label()
        Me.dte039LST010F010 = New XCM.BT_Date()
        Me.lbl038LST010F010 = New System.Windows.Forms.Label()
        Me.lbl037LST010F010 = New System.Windows.Forms.Label()
        Me.grp043LST010F010 = New System.Windows.Forms.GroupBox()
        Me.cmb059LST010F010 = New XCM.BT_MultiComboBox()
        Me.lbl060LST010F010 = New System.Windows.Forms.Label()
        Me.lbl058LST010F010 = New System.Windows.Forms.Label()
        Me.txt051LST010F010 = New XCM.BT_TextBox()
        Me.btn050LST010F010 = New System.Windows.Forms.Button()
        Me.btn049LST010F010 = New System.Windows.Forms.Button()
        Me.btn048LST010F010 = New System.Windows.Forms.Button()
        Me.btn047LST010F010 = New System.Windows.Forms.Button()
        Me.lbl045LST010F010 = New System.Windows.Forms.Label()
        Me.lbl046LST010F010 = New System.Windows.Forms.Label()
        Me.lbl044LST010F010 = New System.Windows.Forms.Label()
        Me.cmb056LST010F010 = New XCM.BT_MultiComboBox()
        Me.lbl057LST010F010 = New System.Windows.Forms.Label()
        Me.cmb053LST010F010 = New XCM.BT_MultiComboBox()
        Me.lbl054LST010F010 = New System.Windows.Forms.Label()
        Me.cmb065LST010F010 = New XCM.BT_MultiComboBox()
        Me.lbl064LST010F010 = New System.Windows.Forms.Label()
        Me.txt062LST010F010 = New XCM.BT_TextBox()
        Me.btn063LST010F010 = New System.Windows.Forms.Button()
        Me.lbl061LST010F010 = New System.Windows.Forms.Label()
        Me.lbl055LST010F010 = New System.Windows.Forms.Label()
        Me.lbl052LST010F010 = New System.Windows.Forms.Label()
        Me.pnl001LST000F010.SuspendLayout()
        Me.tlp012LST010F010.SuspendLayout()
        Me.pnl013LST010F010.SuspendLayout()
        Me.grp001LST010F010.SuspendLayout()
        Me.tlp025LST010F010.SuspendLayout()
        Me.pnl026LST010F010.SuspendLayout()
        Me.grp036LST010F010.SuspendLayout()
        Me.grp043LST010F010.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn005LST000F010
        '
        Me.btn005LST000F010.Location = New System.Drawing.Point(530, 2)
        '
        'btn004LST000F010
        '
        Me.btn004LST000F010.Location = New System.Drawing.Point(412, 2)
        '
        'lbl002LST000F010
        '
        Me.lbl002LST000F010.Size = New System.Drawing.Size(180, 26)
        Me.lbl002LST000F010.Text = "統 計 表 選 択"
        '
        'pnl001LST000F010
        '
        Me.pnl001LST000F010.Size = New System.Drawing.Size(1002, 35)
        '
        'btn008LST000F010
        '
        Me.btn008LST000F010.Location = New System.Drawing.Point(884, 2)
        '
        'btn007LST000F010
        '
        Me.btn007LST000F010.Location = New System.Drawing.Point(766, 2)
        '
        'btn006LST000F010
        '
        Me.btn006LST000F010.Location = New System.Drawing.Point(648, 2)
        '
        'lbl002LST010F010
        '
        Me.lbl002LST010F010.Location = New System.Drawing.Point(8, 23)
        Me.lbl002LST010F010.Name = "lbl002LST010F010"
        Me.lbl002LST010F010.Size = New System.Drawing.Size(77, 15)
        Me.lbl002LST010F010.TabIndex = 0
        Me.lbl002LST010F010.Text = "対象物"
        Me.lbl002LST010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl005LST010F010
        '
        Me.lbl005LST010F010.Location = New System.Drawing.Point(8, 52)
        Me.lbl005LST010F010.Name = "lbl005LST010F010"
        Me.lbl005LST010F010.Size = New System.Drawing.Size(77, 15)
        Me.lbl005LST010F010.TabIndex = 3
        Me.lbl005LST010F010.Text = REP_STR_INTERVAL
        Me.lbl005LST010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl006LST010F010
        '
        Me.lbl006LST010F010.Location = New System.Drawing.Point(91, 52)
        Me.lbl006LST010F010.Name = "lbl006LST010F010"
        Me.lbl006LST010F010.Size = New System.Drawing.Size(58, 15)
        Me.lbl006LST010F010.TabIndex = 4
        Me.lbl006LST010F010.Text = "貸出日"
        Me.lbl006LST010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dte007LST010F010
        '
        Me.dte007LST010F010.DateValue = New Date(CType(0, Long))
        Me.dte007LST010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte007LST010F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte007LST010F010.Location = New System.Drawing.Point(153, 45)
        Me.dte007LST010F010.Name = "dte007LST010F010"
        Me.dte007LST010F010.Size = New System.Drawing.Size(120, 28)
        Me.dte007LST010F010.TabIndex = 5
        Me.dte007LST010F010.ToDateLinkControl = "dte009LST010F010"
        '
        'lbl008LST010F010
        '
        Me.lbl008LST010F010.Location = New System.Drawing.Point(280, 52)
        Me.lbl008LST010F010.Name = "lbl008LST010F010"
        Me.lbl008LST010F010.Size = New System.Drawing.Size(21, 15)
        Me.lbl008LST010F010.TabIndex = 6
        Me.lbl008LST010F010.Text = "～"
        Me.lbl008LST010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dte009LST010F010
        '
        Me.dte009LST010F010.DateValue = New Date(CType(0, Long))
        Me.dte009LST010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte009LST010F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte009LST010F010.Location = New System.Drawing.Point(307, 45)
        Me.dte009LST010F010.Name = "dte009LST010F010"
        Me.dte009LST010F010.Size = New System.Drawing.Size(120, 28)
        Me.dte009LST010F010.TabIndex = 7
        '
        'lbl010LST010F010
        '
        Me.lbl010LST010F010.Location = New System.Drawing.Point(33, 81)
        Me.lbl010LST010F010.Name = "lbl010LST010F010"
        Me.lbl010LST010F010.Size = New System.Drawing.Size(77, 15)
        Me.lbl010LST010F010.TabIndex = 8
        Me.lbl010LST010F010.Text = "貸出件数"
        Me.lbl010LST010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl024LST010F010
        '
        Me.lbl024LST010F010.Location = New System.Drawing.Point(288, 81)
        Me.lbl024LST010F010.Name = "lbl024LST010F010"
        Me.lbl024LST010F010.Size = New System.Drawing.Size(89, 15)
        Me.lbl024LST010F010.TabIndex = 11
        Me.lbl024LST010F010.Text = "未返却件数"
        Me.lbl024LST010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk011LST010F010
        '
        Me.chk011LST010F010.AutoSize = True
        Me.chk011LST010F010.LinkControls = New String(-1) {}
        Me.chk011LST010F010.Location = New System.Drawing.Point(120, 80)
        Me.chk011LST010F010.Name = "chk011LST010F010"
        Me.chk011LST010F010.Size = New System.Drawing.Size(106, 19)
        Me.chk011LST010F010.TabIndex = 9
        Me.chk011LST010F010.Text = "貸出中のみ"
        Me.chk011LST010F010.UseVisualStyleBackColor = True
        '
        'tlp012LST010F010
        '
        Me.tlp012LST010F010.BackColor = System.Drawing.SystemColors.Control
        Me.tlp012LST010F010.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tlp012LST010F010.ColumnCount = 3
        Me.tlp012LST010F010.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp012LST010F010.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlp012LST010F010.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlp012LST010F010.Controls.Add(Me.lbl019LST010F010, 2, 0)
        Me.tlp012LST010F010.Controls.Add(Me.lbl018LST010F010, 1, 0)
        Me.tlp012LST010F010.Controls.Add(Me.lbl020LST010F010, 0, 1)
        Me.tlp012LST010F010.Controls.Add(Me.pnl013LST010F010, 0, 0)
        Me.tlp012LST010F010.Controls.Add(Me.lbl022LST010F010, 0, 2)
        Me.tlp012LST010F010.Controls.Add(Me.rdo021LST010F010, 2, 1)
        Me.tlp012LST010F010.Controls.Add(Me.rdo023LST010F010, 1, 2)
        Me.tlp012LST010F010.Location = New System.Drawing.Point(54, 106)
        Me.tlp012LST010F010.Margin = New System.Windows.Forms.Padding(0)
        Me.tlp012LST010F010.Name = "tlp012LST010F010"
        Me.tlp012LST010F010.RowCount = 3
        Me.tlp012LST010F010.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp012LST010F010.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp012LST010F010.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp012LST010F010.Size = New System.Drawing.Size(163, 120)
        Me.tlp012LST010F010.TabIndex = 10
        '
        'lbl019LST010F010
        '
        Me.lbl019LST010F010.BackColor = System.Drawing.SystemColors.Control
        Me.lbl019LST010F010.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl019LST010F010.Location = New System.Drawing.Point(139, 1)
        Me.lbl019LST010F010.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl019LST010F010.Name = "lbl019LST010F010"
        Me.lbl019LST010F010.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.lbl019LST010F010.Size = New System.Drawing.Size(23, 72)
        Me.lbl019LST010F010.TabIndex = 14
        Me.lbl019LST010F010.Text = "貸出目的"
        Me.lbl019LST010F010.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbl018LST010F010
        '
        Me.lbl018LST010F010.BackColor = System.Drawing.SystemColors.Control
        Me.lbl018LST010F010.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl018LST010F010.Location = New System.Drawing.Point(115, 1)
        Me.lbl018LST010F010.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl018LST010F010.Name = "lbl018LST010F010"
        Me.lbl018LST010F010.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.lbl018LST010F010.Size = New System.Drawing.Size(23, 72)
        Me.lbl018LST010F010.TabIndex = 13
        Me.lbl018LST010F010.Text = "貸出月"
        Me.lbl018LST010F010.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbl020LST010F010
        '
        Me.lbl020LST010F010.BackColor = System.Drawing.SystemColors.Control
        Me.lbl020LST010F010.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl020LST010F010.Location = New System.Drawing.Point(1, 74)
        Me.lbl020LST010F010.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl020LST010F010.Name = "lbl020LST010F010"
        Me.lbl020LST010F010.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl020LST010F010.Size = New System.Drawing.Size(113, 22)
        Me.lbl020LST010F010.TabIndex = 15
        Me.lbl020LST010F010.Text = "借用者部門"
        Me.lbl020LST010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnl013LST010F010
        '
        Me.pnl013LST010F010.Controls.Add(Me.lbl016LST010F010)
        Me.pnl013LST010F010.Controls.Add(Me.spc014LST010F010)
        Me.pnl013LST010F010.Controls.Add(Me.lbl017LST010F010)
        Me.pnl013LST010F010.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl013LST010F010.Location = New System.Drawing.Point(1, 1)
        Me.pnl013LST010F010.Margin = New System.Windows.Forms.Padding(0)
        Me.pnl013LST010F010.Name = "pnl013LST010F010"
        Me.pnl013LST010F010.Size = New System.Drawing.Size(113, 72)
        Me.pnl013LST010F010.TabIndex = 12
        '
        'lbl016LST010F010
        '
        Me.lbl016LST010F010.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl016LST010F010.Location = New System.Drawing.Point(-1, 54)
        Me.lbl016LST010F010.Name = "lbl016LST010F010"
        Me.lbl016LST010F010.Size = New System.Drawing.Size(41, 15)
        Me.lbl016LST010F010.TabIndex = 1
        Me.lbl016LST010F010.Text = "縦軸"
        Me.lbl016LST010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'spc014LST010F010
        '
        Me.spc014LST010F010.Location = New System.Drawing.Point(0, 0)
        Me.spc014LST010F010.Margin = New System.Windows.Forms.Padding(0)
        Me.spc014LST010F010.Name = "spc014LST010F010"
        Me.spc014LST010F010.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.lin015LST010F010})
        Me.spc014LST010F010.Size = New System.Drawing.Size(113, 72)
        Me.spc014LST010F010.TabIndex = 0
        Me.spc014LST010F010.TabStop = False
        '
        'lin015LST010F010
        '
        Me.lin015LST010F010.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.lin015LST010F010.Enabled = False
        Me.lin015LST010F010.Name = "lin015LST010F010"
        Me.lin015LST010F010.X1 = 110
        Me.lin015LST010F010.X2 = 1
        Me.lin015LST010F010.Y1 = 69
        Me.lin015LST010F010.Y2 = 1
        '
        'lbl017LST010F010
        '
        Me.lbl017LST010F010.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl017LST010F010.Location = New System.Drawing.Point(75, 2)
        Me.lbl017LST010F010.Name = "lbl017LST010F010"
        Me.lbl017LST010F010.Size = New System.Drawing.Size(40, 15)
        Me.lbl017LST010F010.TabIndex = 2
        Me.lbl017LST010F010.Text = "横軸"
        Me.lbl017LST010F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl022LST010F010
        '
        Me.lbl022LST010F010.BackColor = System.Drawing.SystemColors.Control
        Me.lbl022LST010F010.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl022LST010F010.Location = New System.Drawing.Point(1, 97)
        Me.lbl022LST010F010.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl022LST010F010.Name = "lbl022LST010F010"
        Me.lbl022LST010F010.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl022LST010F010.Size = New System.Drawing.Size(113, 22)
        Me.lbl022LST010F010.TabIndex = 17
        Me.lbl022LST010F010.Text = "貸出目的"
        Me.lbl022LST010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdo021LST010F010
        '
        Me.rdo021LST010F010.AutoSize = True
        Me.rdo021LST010F010.BackColorLinkControls = New String() {"lbl019LST010F010", "lbl020LST010F010"}
        Me.rdo021LST010F010.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdo021LST010F010.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rdo021LST010F010.LinkContorolBackColor = System.Drawing.Color.GreenYellow
        Me.rdo021LST010F010.LinkControls = New String(-1) {}
        Me.rdo021LST010F010.Location = New System.Drawing.Point(142, 77)
        Me.rdo021LST010F010.Name = "rdo021LST010F010"
        Me.rdo021LST010F010.Size = New System.Drawing.Size(17, 16)
        Me.rdo021LST010F010.TabIndex = 11
        Me.rdo021LST010F010.TabStop = True
        Me.rdo021LST010F010.UseVisualStyleBackColor = True
        '
        'rdo023LST010F010
        '
        Me.rdo023LST010F010.AutoSize = True
        Me.rdo023LST010F010.BackColorLinkControls = New String() {"lbl018LST010F010", "lbl022LST010F010"}
        Me.rdo023LST010F010.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdo023LST010F010.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rdo023LST010F010.LinkContorolBackColor = System.Drawing.Color.GreenYellow
        Me.rdo023LST010F010.LinkControls = New String(-1) {}
        Me.rdo023LST010F010.Location = New System.Drawing.Point(118, 100)
        Me.rdo023LST010F010.Name = "rdo023LST010F010"
        Me.rdo023LST010F010.Size = New System.Drawing.Size(17, 16)
        Me.rdo023LST010F010.TabIndex = 12
        Me.rdo023LST010F010.TabStop = True
        Me.rdo023LST010F010.UseVisualStyleBackColor = True
        '
        'grp001LST010F010
        '
        Me.grp001LST010F010.Controls.Add(Me.btn66LST010F010)
        Me.grp001LST010F010.Controls.Add(Me.cmb003LST010F010)
        Me.grp001LST010F010.Controls.Add(Me.lbl004LST010F010)
        Me.grp001LST010F010.Controls.Add(Me.tlp025LST010F010)
        Me.grp001LST010F010.Controls.Add(Me.tlp012LST010F010)
        Me.grp001LST010F010.Controls.Add(Me.chk011LST010F010)
        Me.grp001LST010F010.Controls.Add(Me.lbl024LST010F010)
        Me.grp001LST010F010.Controls.Add(Me.lbl010LST010F010)
        Me.grp001LST010F010.Controls.Add(Me.dte009LST010F010)
        Me.grp001LST010F010.Controls.Add(Me.lbl008LST010F010)
        Me.grp001LST010F010.Controls.Add(Me.dte007LST010F010)
        Me.grp001LST010F010.Controls.Add(Me.lbl006LST010F010)
        Me.grp001LST010F010.Controls.Add(Me.lbl005LST010F010)
        Me.grp001LST010F010.Controls.Add(Me.lbl002LST010F010)
        Me.grp001LST010F010.Location = New System.Drawing.Point(17, 68)
        Me.grp001LST010F010.Name = "grp001LST010F010"
        Me.grp001LST010F010.Size = New System.Drawing.Size(485, 246)
        Me.grp001LST010F010.TabIndex = 1
        Me.grp001LST010F010.TabStop = False
        '
        'btn66LST010F010
        '
        Me.btn66LST010F010.Location = New System.Drawing.Point(11, 19)
        Me.btn66LST010F010.Name = "btn66LST010F010"
        Me.btn66LST010F010.Size = New System.Drawing.Size(74, 23)
        Me.btn66LST010F010.TabIndex = 22
        Me.btn66LST010F010.TabStop = False
        Me.btn66LST010F010.Text = "対象物"
        Me.btn66LST010F010.UseVisualStyleBackColor = True
        '
        'cmb003LST010F010
        '
        Me.cmb003LST010F010.ColWidths = New String() {"2", "14"}
        Me.cmb003LST010F010.DisplayMember = "MNGITEM_CD"
        Me.cmb003LST010F010.DisplayMemberEx = "MNGITEM_NM"
        Me.cmb003LST010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb003LST010F010.DropDownWidth = 184
        Me.cmb003LST010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb003LST010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb003LST010F010.Items.AddRange(New Object() {"01", "02"})
        Me.cmb003LST010F010.LinkControl = "lbl004LST010F010"
        Me.cmb003LST010F010.Location = New System.Drawing.Point(97, 20)
        Me.cmb003LST010F010.MaxLength = 3
        Me.cmb003LST010F010.Name = "cmb003LST010F010"
        Me.cmb003LST010F010.Size = New System.Drawing.Size(49, 23)
        Me.cmb003LST010F010.TabIndex = 1
        Me.cmb003LST010F010.ValueMember = "MNGITEM_CD"
        '
        'lbl004LST010F010
        '
        Me.lbl004LST010F010.AutoEllipsis = True
        Me.lbl004LST010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl004LST010F010.Location = New System.Drawing.Point(149, 20)
        Me.lbl004LST010F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl004LST010F010.Name = "lbl004LST010F010"
        Me.lbl004LST010F010.Size = New System.Drawing.Size(134, 21)
        Me.lbl004LST010F010.TabIndex = 2
        Me.lbl004LST010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tlp025LST010F010
        '
        Me.tlp025LST010F010.BackColor = System.Drawing.SystemColors.Control
        Me.tlp025LST010F010.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tlp025LST010F010.ColumnCount = 2
        Me.tlp025LST010F010.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp025LST010F010.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlp025LST010F010.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.tlp025LST010F010.Controls.Add(Me.lbl031LST010F010, 1, 0)
        Me.tlp025LST010F010.Controls.Add(Me.rdo033LST010F010, 1, 1)
        Me.tlp025LST010F010.Controls.Add(Me.lbl032LST010F010, 0, 1)
        Me.tlp025LST010F010.Controls.Add(Me.pnl026LST010F010, 0, 0)
        Me.tlp025LST010F010.Controls.Add(Me.lbl034LST010F010, 0, 2)
        Me.tlp025LST010F010.Controls.Add(Me.rdo035LST010F010, 1, 2)
        Me.tlp025LST010F010.Location = New System.Drawing.Point(307, 106)
        Me.tlp025LST010F010.Margin = New System.Windows.Forms.Padding(0)
        Me.tlp025LST010F010.Name = "tlp025LST010F010"
        Me.tlp025LST010F010.RowCount = 3
        Me.tlp025LST010F010.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp025LST010F010.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp025LST010F010.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp025LST010F010.Size = New System.Drawing.Size(141, 120)
        Me.tlp025LST010F010.TabIndex = 13
        '
        'lbl031LST010F010
        '
        Me.lbl031LST010F010.BackColor = System.Drawing.SystemColors.Control
        Me.lbl031LST010F010.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl031LST010F010.Location = New System.Drawing.Point(117, 1)
        Me.lbl031LST010F010.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl031LST010F010.Name = "lbl031LST010F010"
        Me.lbl031LST010F010.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.lbl031LST010F010.Size = New System.Drawing.Size(23, 72)
        Me.lbl031LST010F010.TabIndex = 13
        Me.lbl031LST010F010.Text = "貸出月"
        Me.lbl031LST010F010.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'rdo033LST010F010
        '
        Me.rdo033LST010F010.AutoSize = True
        Me.rdo033LST010F010.BackColorLinkControls = New String() {"lbl031LST010F010", "lbl032LST010F010"}
        Me.rdo033LST010F010.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdo033LST010F010.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rdo033LST010F010.LinkContorolBackColor = System.Drawing.Color.GreenYellow
        Me.rdo033LST010F010.LinkControls = New String(-1) {}
        Me.rdo033LST010F010.Location = New System.Drawing.Point(120, 77)
        Me.rdo033LST010F010.Name = "rdo033LST010F010"
        Me.rdo033LST010F010.Size = New System.Drawing.Size(17, 16)
        Me.rdo033LST010F010.TabIndex = 14
        Me.rdo033LST010F010.TabStop = True
        Me.rdo033LST010F010.UseVisualStyleBackColor = True
        '
        'lbl032LST010F010
        '
        Me.lbl032LST010F010.BackColor = System.Drawing.SystemColors.Control
        Me.lbl032LST010F010.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl032LST010F010.Location = New System.Drawing.Point(1, 74)
        Me.lbl032LST010F010.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl032LST010F010.Name = "lbl032LST010F010"
        Me.lbl032LST010F010.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl032LST010F010.Size = New System.Drawing.Size(115, 22)
        Me.lbl032LST010F010.TabIndex = 14
        Me.lbl032LST010F010.Text = "借用者部門"
        Me.lbl032LST010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnl026LST010F010
        '
        Me.pnl026LST010F010.Controls.Add(Me.lbl030LST010F010)
        Me.pnl026LST010F010.Controls.Add(Me.spc027LST010F010)
        Me.pnl026LST010F010.Controls.Add(Me.lbl029LST010F010)
        Me.pnl026LST010F010.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl026LST010F010.Location = New System.Drawing.Point(1, 1)
        Me.pnl026LST010F010.Margin = New System.Windows.Forms.Padding(0)
        Me.pnl026LST010F010.Name = "pnl026LST010F010"
        Me.pnl026LST010F010.Size = New System.Drawing.Size(115, 72)
        Me.pnl026LST010F010.TabIndex = 12
        '
        'lbl030LST010F010
        '
        Me.lbl030LST010F010.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl030LST010F010.Location = New System.Drawing.Point(-1, 54)
        Me.lbl030LST010F010.Name = "lbl030LST010F010"
        Me.lbl030LST010F010.Size = New System.Drawing.Size(41, 15)
        Me.lbl030LST010F010.TabIndex = 2
        Me.lbl030LST010F010.Text = "縦軸"
        Me.lbl030LST010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'spc027LST010F010
        '
        Me.spc027LST010F010.Location = New System.Drawing.Point(0, 0)
        Me.spc027LST010F010.Margin = New System.Windows.Forms.Padding(0)
        Me.spc027LST010F010.Name = "spc027LST010F010"
        Me.spc027LST010F010.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.lin028LST010F010})
        Me.spc027LST010F010.Size = New System.Drawing.Size(115, 72)
        Me.spc027LST010F010.TabIndex = 0
        Me.spc027LST010F010.TabStop = False
        '
        'lin028LST010F010
        '
        Me.lin028LST010F010.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.lin028LST010F010.Enabled = False
        Me.lin028LST010F010.Name = "lin015LST010F010"
        Me.lin028LST010F010.X1 = 113
        Me.lin028LST010F010.X2 = 1
        Me.lin028LST010F010.Y1 = 70
        Me.lin028LST010F010.Y2 = 1
        '
        'lbl029LST010F010
        '
        Me.lbl029LST010F010.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl029LST010F010.Location = New System.Drawing.Point(78, 2)
        Me.lbl029LST010F010.Name = "lbl029LST010F010"
        Me.lbl029LST010F010.Size = New System.Drawing.Size(40, 15)
        Me.lbl029LST010F010.TabIndex = 1
        Me.lbl029LST010F010.Text = "横軸"
        Me.lbl029LST010F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl034LST010F010
        '
        Me.lbl034LST010F010.BackColor = System.Drawing.SystemColors.Control
        Me.lbl034LST010F010.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl034LST010F010.Location = New System.Drawing.Point(1, 97)
        Me.lbl034LST010F010.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl034LST010F010.Name = "lbl034LST010F010"
        Me.lbl034LST010F010.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbl034LST010F010.Size = New System.Drawing.Size(115, 22)
        Me.lbl034LST010F010.TabIndex = 16
        Me.lbl034LST010F010.Text = "借用者"
        Me.lbl034LST010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdo035LST010F010
        '
        Me.rdo035LST010F010.AutoSize = True
        Me.rdo035LST010F010.BackColorLinkControls = New String() {"lbl031LST010F010", "lbl034LST010F010"}
        Me.rdo035LST010F010.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdo035LST010F010.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rdo035LST010F010.LinkContorolBackColor = System.Drawing.Color.GreenYellow
        Me.rdo035LST010F010.LinkControls = New String(-1) {}
        Me.rdo035LST010F010.Location = New System.Drawing.Point(120, 100)
        Me.rdo035LST010F010.Name = "rdo035LST010F010"
        Me.rdo035LST010F010.Size = New System.Drawing.Size(17, 16)
        Me.rdo035LST010F010.TabIndex = 15
        Me.rdo035LST010F010.TabStop = True
        Me.rdo035LST010F010.UseVisualStyleBackColor = True
        '
        'grp036LST010F010
        '
        Me.grp036LST010F010.Controls.Add(Me.rdo042LST010F010)
        Me.grp036LST010F010.Controls.Add(Me.dte041LST010F010)
        Me.grp036LST010F010.Controls.Add(Me.lbl040LST010F010)
        Me.grp036LST010F010.Controls.Add(Me.dte039LST010F010)
        Me.grp036LST010F010.Controls.Add(Me.lbl038LST010F010)
        Me.grp036LST010F010.Controls.Add(Me.lbl037LST010F010)
        Me.grp036LST010F010.Location = New System.Drawing.Point(17, 331)
        Me.grp036LST010F010.Name = "grp036LST010F010"
        Me.grp036LST010F010.Size = New System.Drawing.Size(485, 88)
        Me.grp036LST010F010.TabIndex = 2
        Me.grp036LST010F010.TabStop = False
        '
        'rdo042LST010F010
        '
        Me.rdo042LST010F010.BackColor = System.Drawing.SystemColors.Control
        Me.rdo042LST010F010.BackColorLinkControls = New String(-1) {}
        Me.rdo042LST010F010.LinkContorolBackColor = System.Drawing.Color.GreenYellow
        Me.rdo042LST010F010.LinkControls = New String(-1) {}
        Me.rdo042LST010F010.Location = New System.Drawing.Point(40, 52)
        Me.rdo042LST010F010.Name = "rdo042LST010F010"
        Me.rdo042LST010F010.Size = New System.Drawing.Size(110, 18)
        Me.rdo042LST010F010.TabIndex = 18
        Me.rdo042LST010F010.TabStop = True
        Me.rdo042LST010F010.Text = "業務量統計"
        Me.rdo042LST010F010.UseVisualStyleBackColor = False
        '
        'dte041LST010F010
        '
        Me.dte041LST010F010.DateValue = New Date(CType(0, Long))
        Me.dte041LST010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte041LST010F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte041LST010F010.Location = New System.Drawing.Point(307, 16)
        Me.dte041LST010F010.Name = "dte041LST010F010"
        Me.dte041LST010F010.Size = New System.Drawing.Size(125, 27)
        Me.dte041LST010F010.TabIndex = 17
        '
        'lbl040LST010F010
        '
        Me.lbl040LST010F010.Location = New System.Drawing.Point(282, 23)
        Me.lbl040LST010F010.Name = "lbl040LST010F010"
        Me.lbl040LST010F010.Size = New System.Drawing.Size(21, 15)
        Me.lbl040LST010F010.TabIndex = 3
        Me.lbl040LST010F010.Text = "～"
        Me.lbl040LST010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dte039LST010F010
        '
        Me.dte039LST010F010.DateValue = New Date(CType(0, Long))
        Me.dte039LST010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte039LST010F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte039LST010F010.Location = New System.Drawing.Point(153, 16)
        Me.dte039LST010F010.Name = "dte039LST010F010"
        Me.dte039LST010F010.Size = New System.Drawing.Size(126, 27)
        Me.dte039LST010F010.TabIndex = 16
        Me.dte039LST010F010.ToDateLinkControl = "dte041LST010F010"
        '
        'lbl038LST010F010
        '
        Me.lbl038LST010F010.Location = New System.Drawing.Point(91, 23)
        Me.lbl038LST010F010.Name = "lbl038LST010F010"
        Me.lbl038LST010F010.Size = New System.Drawing.Size(58, 15)
        Me.lbl038LST010F010.TabIndex = 1
        Me.lbl038LST010F010.Text = "基準日"
        Me.lbl038LST010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl037LST010F010
        '
        Me.lbl037LST010F010.Location = New System.Drawing.Point(8, 23)
        Me.lbl037LST010F010.Name = "lbl037LST010F010"
        Me.lbl037LST010F010.Size = New System.Drawing.Size(77, 15)
        Me.lbl037LST010F010.TabIndex = 0
        Me.lbl037LST010F010.Text = REP_STR_INTERVAL
        Me.lbl037LST010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp043LST010F010
        '
        Me.grp043LST010F010.Controls.Add(Me.cmb059LST010F010)
        Me.grp043LST010F010.Controls.Add(Me.lbl060LST010F010)
        Me.grp043LST010F010.Controls.Add(Me.lbl058LST010F010)
        Me.grp043LST010F010.Controls.Add(Me.txt051LST010F010)
        Me.grp043LST010F010.Controls.Add(Me.btn050LST010F010)
        Me.grp043LST010F010.Controls.Add(Me.btn049LST010F010)
        Me.grp043LST010F010.Controls.Add(Me.btn048LST010F010)
        Me.grp043LST010F010.Controls.Add(Me.btn047LST010F010)
        Me.grp043LST010F010.Controls.Add(Me.lbl045LST010F010)
        Me.grp043LST010F010.Controls.Add(Me.lbl046LST010F010)
        Me.grp043LST010F010.Controls.Add(Me.lbl044LST010F010)
        Me.grp043LST010F010.Controls.Add(Me.cmb056LST010F010)
        Me.grp043LST010F010.Controls.Add(Me.lbl057LST010F010)
        Me.grp043LST010F010.Controls.Add(Me.cmb053LST010F010)
        Me.grp043LST010F010.Controls.Add(Me.lbl054LST010F010)
        Me.grp043LST010F010.Controls.Add(Me.cmb065LST010F010)
        Me.grp043LST010F010.Controls.Add(Me.lbl064LST010F010)
        Me.grp043LST010F010.Controls.Add(Me.txt062LST010F010)
        Me.grp043LST010F010.Controls.Add(Me.btn063LST010F010)
        Me.grp043LST010F010.Controls.Add(Me.lbl061LST010F010)
        Me.grp043LST010F010.Controls.Add(Me.lbl055LST010F010)
        Me.grp043LST010F010.Controls.Add(Me.lbl052LST010F010)
        Me.grp043LST010F010.Location = New System.Drawing.Point(520, 68)
        Me.grp043LST010F010.Name = "grp043LST010F010"
        Me.grp043LST010F010.Size = New System.Drawing.Size(466, 351)
        Me.grp043LST010F010.TabIndex = 3
        Me.grp043LST010F010.TabStop = False
        Me.grp043LST010F010.Text = "個別設定"
        '
        'cmb059LST010F010
        '
        Me.cmb059LST010F010.ColWidths = New String() {"2", "8"}
        Me.cmb059LST010F010.DisplayMember = "IMPDSP_CD"
        Me.cmb059LST010F010.DisplayMemberEx = "IMPDSP_NM"
        Me.cmb059LST010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb059LST010F010.DropDownWidth = 184
        Me.cmb059LST010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb059LST010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb059LST010F010.Items.AddRange(New Object() {"1", "2"})
        Me.cmb059LST010F010.LinkControl = "lbl060LST010F010"
        Me.cmb059LST010F010.Location = New System.Drawing.Point(126, 239)
        Me.cmb059LST010F010.MaxLength = 2
        Me.cmb059LST010F010.Name = "cmb059LST010F010"
        Me.cmb059LST010F010.Size = New System.Drawing.Size(43, 23)
        Me.cmb059LST010F010.TabIndex = 15
        Me.cmb059LST010F010.ValueMember = "IMPDSP_CD"
        '
        'lbl060LST010F010
        '
        Me.lbl060LST010F010.AutoEllipsis = True
        Me.lbl060LST010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl060LST010F010.Location = New System.Drawing.Point(171, 240)
        Me.lbl060LST010F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl060LST010F010.Name = "lbl060LST010F010"
        Me.lbl060LST010F010.Size = New System.Drawing.Size(134, 21)
        Me.lbl060LST010F010.TabIndex = 16
        Me.lbl060LST010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl058LST010F010
        '
        Me.lbl058LST010F010.Location = New System.Drawing.Point(30, 243)
        Me.lbl058LST010F010.Name = "lbl058LST010F010"
        Me.lbl058LST010F010.Size = New System.Drawing.Size(89, 15)
        Me.lbl058LST010F010.TabIndex = 14
        Me.lbl058LST010F010.Text = "表示順"
        Me.lbl058LST010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt051LST010F010
        '
        Me.txt051LST010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt051LST010F010.Location = New System.Drawing.Point(21, 108)
        Me.txt051LST010F010.MaxLength = 50
        Me.txt051LST010F010.Name = "txt051LST010F010"
        Me.txt051LST010F010.Size = New System.Drawing.Size(396, 22)
        Me.txt051LST010F010.TabIndex = 7
        '
        'btn050LST010F010
        '
        Me.btn050LST010F010.Location = New System.Drawing.Point(331, 58)
        Me.btn050LST010F010.Name = "btn050LST010F010"
        Me.btn050LST010F010.Size = New System.Drawing.Size(85, 40)
        Me.btn050LST010F010.TabIndex = 6
        Me.btn050LST010F010.TabStop = False
        Me.btn050LST010F010.Text = "取消"
        Me.btn050LST010F010.UseVisualStyleBackColor = True
        '
        'btn049LST010F010
        '
        Me.btn049LST010F010.Location = New System.Drawing.Point(239, 58)
        Me.btn049LST010F010.Name = "btn049LST010F010"
        Me.btn049LST010F010.Size = New System.Drawing.Size(85, 40)
        Me.btn049LST010F010.TabIndex = 5
        Me.btn049LST010F010.TabStop = False
        Me.btn049LST010F010.Text = "保存"
        Me.btn049LST010F010.UseVisualStyleBackColor = True
        '
        'btn048LST010F010
        '
        Me.btn048LST010F010.Location = New System.Drawing.Point(146, 58)
        Me.btn048LST010F010.Name = "btn048LST010F010"
        Me.btn048LST010F010.Size = New System.Drawing.Size(85, 40)
        Me.btn048LST010F010.TabIndex = 4
        Me.btn048LST010F010.TabStop = False
        Me.btn048LST010F010.Text = "初期化"
        Me.btn048LST010F010.UseVisualStyleBackColor = True
        '
        'btn047LST010F010
        '
        Me.btn047LST010F010.Location = New System.Drawing.Point(21, 58)
        Me.btn047LST010F010.Name = "btn047LST010F010"
        Me.btn047LST010F010.Size = New System.Drawing.Size(85, 40)
        Me.btn047LST010F010.TabIndex = 3
        Me.btn047LST010F010.TabStop = False
        Me.btn047LST010F010.Text = "修正"
        Me.btn047LST010F010.UseVisualStyleBackColor = True
        '
        'lbl045LST010F010
        '
        Me.lbl045LST010F010.Location = New System.Drawing.Point(208, 24)
        Me.lbl045LST010F010.Name = "lbl045LST010F010"
        Me.lbl045LST010F010.Size = New System.Drawing.Size(23, 16)
        Me.lbl045LST010F010.TabIndex = 1
        Me.lbl045LST010F010.Text = "×"
        Me.lbl045LST010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl046LST010F010
        '
        Me.lbl046LST010F010.AutoEllipsis = True
        Me.lbl046LST010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl046LST010F010.Location = New System.Drawing.Point(234, 23)
        Me.lbl046LST010F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl046LST010F010.Name = "lbl046LST010F010"
        Me.lbl046LST010F010.Size = New System.Drawing.Size(183, 21)
        Me.lbl046LST010F010.TabIndex = 2
        Me.lbl046LST010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl044LST010F010
        '
        Me.lbl044LST010F010.AutoEllipsis = True
        Me.lbl044LST010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl044LST010F010.Location = New System.Drawing.Point(17, 22)
        Me.lbl044LST010F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl044LST010F010.Name = "lbl044LST010F010"
        Me.lbl044LST010F010.Size = New System.Drawing.Size(183, 21)
        Me.lbl044LST010F010.TabIndex = 0
        Me.lbl044LST010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb056LST010F010
        '
        Me.cmb056LST010F010.ColWidths = New String() {"2", "6"}
        Me.cmb056LST010F010.DisplayMember = "ZERODISPUMU_CD"
        Me.cmb056LST010F010.DisplayMemberEx = "ZERODISPUMU_NM"
        Me.cmb056LST010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb056LST010F010.DropDownWidth = 184
        Me.cmb056LST010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb056LST010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb056LST010F010.Items.AddRange(New Object() {"01", "02"})
        Me.cmb056LST010F010.LinkControl = "lbl057LST010F010"
        Me.cmb056LST010F010.Location = New System.Drawing.Point(125, 177)
        Me.cmb056LST010F010.MaxLength = 2
        Me.cmb056LST010F010.Name = "cmb056LST010F010"
        Me.cmb056LST010F010.Size = New System.Drawing.Size(43, 23)
        Me.cmb056LST010F010.TabIndex = 12
        Me.cmb056LST010F010.ValueMember = "ZERODISPUMU_CD"
        '
        'lbl057LST010F010
        '
        Me.lbl057LST010F010.AutoEllipsis = True
        Me.lbl057LST010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl057LST010F010.Location = New System.Drawing.Point(171, 178)
        Me.lbl057LST010F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl057LST010F010.Name = "lbl057LST010F010"
        Me.lbl057LST010F010.Size = New System.Drawing.Size(134, 21)
        Me.lbl057LST010F010.TabIndex = 13
        Me.lbl057LST010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb053LST010F010
        '
        Me.cmb053LST010F010.ColWidths = New String() {"2", "6"}
        Me.cmb053LST010F010.DisplayMember = "ZERODISPUMU_CD"
        Me.cmb053LST010F010.DisplayMemberEx = "ZERODISPUMU_NM"
        Me.cmb053LST010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb053LST010F010.DropDownWidth = 184
        Me.cmb053LST010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb053LST010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb053LST010F010.Items.AddRange(New Object() {"01", "02"})
        Me.cmb053LST010F010.LinkControl = "lbl054LST010F010"
        Me.cmb053LST010F010.Location = New System.Drawing.Point(125, 145)
        Me.cmb053LST010F010.MaxLength = 2
        Me.cmb053LST010F010.Name = "cmb053LST010F010"
        Me.cmb053LST010F010.Size = New System.Drawing.Size(43, 23)
        Me.cmb053LST010F010.TabIndex = 9
        Me.cmb053LST010F010.ValueMember = "ZERODISPUMU_CD"
        '
        'lbl054LST010F010
        '
        Me.lbl054LST010F010.AutoEllipsis = True
        Me.lbl054LST010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl054LST010F010.Location = New System.Drawing.Point(171, 145)
        Me.lbl054LST010F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl054LST010F010.Name = "lbl054LST010F010"
        Me.lbl054LST010F010.Size = New System.Drawing.Size(134, 21)
        Me.lbl054LST010F010.TabIndex = 10
        Me.lbl054LST010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb065LST010F010
        '
        Me.cmb065LST010F010.ColWidths = New String() {"31"}
        Me.cmb065LST010F010.DisplayMember = "SHEET_NM_DSP"
        Me.cmb065LST010F010.DisplayMemberEx = ""
        Me.cmb065LST010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb065LST010F010.DropDownWidth = 779
        Me.cmb065LST010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb065LST010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb065LST010F010.LinkControl = ""
        Me.cmb065LST010F010.Location = New System.Drawing.Point(143, 314)
        Me.cmb065LST010F010.MaxLength = 31
        Me.cmb065LST010F010.Name = "cmb065LST010F010"
        Me.cmb065LST010F010.Size = New System.Drawing.Size(274, 23)
        Me.cmb065LST010F010.TabIndex = 21
        Me.cmb065LST010F010.ValueMember = CST_COL_SHEETNM
        '
        'lbl064LST010F010
        '
        Me.lbl064LST010F010.AutoSize = True
        Me.lbl064LST010F010.Location = New System.Drawing.Point(29, 318)
        Me.lbl064LST010F010.Name = "lbl064LST010F010"
        Me.lbl064LST010F010.Size = New System.Drawing.Size(71, 15)
        Me.lbl064LST010F010.TabIndex = 20
        Me.lbl064LST010F010.Text = "シート名"
        '
        'txt062LST010F010
        '
        Me.txt062LST010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt062LST010F010.Location = New System.Drawing.Point(143, 286)
        Me.txt062LST010F010.MaxLength = 50
        Me.txt062LST010F010.Name = "txt062LST010F010"
        Me.txt062LST010F010.Size = New System.Drawing.Size(274, 22)
        Me.txt062LST010F010.TabIndex = 18
        '
        'btn063LST010F010
        '
        Me.btn063LST010F010.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn063LST010F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn063LST010F010.Location = New System.Drawing.Point(420, 286)
        Me.btn063LST010F010.Margin = New System.Windows.Forms.Padding(0)
        Me.btn063LST010F010.Name = "btn063LST010F010"
        Me.btn063LST010F010.Size = New System.Drawing.Size(24, 24)
        Me.btn063LST010F010.TabIndex = 19
        Me.btn063LST010F010.TabStop = False
        Me.btn063LST010F010.UseVisualStyleBackColor = True
        '
        'lbl061LST010F010
        '
        Me.lbl061LST010F010.AutoSize = True
        Me.lbl061LST010F010.Location = New System.Drawing.Point(29, 291)
        Me.lbl061LST010F010.Name = "lbl061LST010F010"
        Me.lbl061LST010F010.Size = New System.Drawing.Size(103, 15)
        Me.lbl061LST010F010.TabIndex = 17
        Me.lbl061LST010F010.Text = "テンプレート"
        '
        'lbl055LST010F010
        '
        Me.lbl055LST010F010.Location = New System.Drawing.Point(29, 181)
        Me.lbl055LST010F010.Name = "lbl055LST010F010"
        Me.lbl055LST010F010.Size = New System.Drawing.Size(89, 15)
        Me.lbl055LST010F010.TabIndex = 11
        Me.lbl055LST010F010.Text = "略称表示"
        Me.lbl055LST010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl052LST010F010
        '
        Me.lbl052LST010F010.Location = New System.Drawing.Point(29, 151)
        Me.lbl052LST010F010.Name = "lbl052LST010F010"
        Me.lbl052LST010F010.Size = New System.Drawing.Size(89, 15)
        Me.lbl052LST010F010.TabIndex = 8
        Me.lbl052LST010F010.Text = "ゼロ行表示"
        Me.lbl052LST010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LST010F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.ClientSize = New System.Drawing.Size(1002, 460)
        Me.Controls.Add(Me.grp043LST010F010)
        Me.Controls.Add(Me.grp036LST010F010)
        Me.Controls.Add(Me.grp001LST010F010)
        Me.Name = "LST010F010"
        Me.Text = "統計表選択"
        Me.Title = "統 計 表 選 択"
        Me.Controls.SetChildIndex(Me.grp001LST010F010, 0)
        Me.Controls.SetChildIndex(Me.pnl001LST000F010, 0)
        Me.Controls.SetChildIndex(Me.grp036LST010F010, 0)
        Me.Controls.SetChildIndex(Me.grp043LST010F010, 0)
        Me.pnl001LST000F010.ResumeLayout(False)
        Me.pnl001LST000F010.PerformLayout()
        Me.tlp012LST010F010.ResumeLayout(False)
        Me.tlp012LST010F010.PerformLayout()
        Me.pnl013LST010F010.ResumeLayout(False)
        Me.grp001LST010F010.ResumeLayout(False)
        Me.grp001LST010F010.PerformLayout()
        Me.tlp025LST010F010.ResumeLayout(False)
        Me.tlp025LST010F010.PerformLayout()
        Me.pnl026LST010F010.ResumeLayout(False)
        Me.grp036LST010F010.ResumeLayout(False)
        Me.grp043LST010F010.ResumeLayout(False)
        Me.grp043LST010F010.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
