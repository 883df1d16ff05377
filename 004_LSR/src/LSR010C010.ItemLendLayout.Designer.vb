Partial Public Class LSR010C010
    Inherits LSR000C010

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'txt060LSR010C010
        '
        Me.txt060LSR010C010.Size = New System.Drawing.Size(203, 22)
        Me.txt060LSR010C010.TabIndex = 1
        '
        'lik061LSR010C010
        '
        Me.lik061LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lik061LSR010C010.LinkNextFocusControl = "txt060LSR010C010"
        Me.lik061LSR010C010.Location = New System.Drawing.Point(336, 3)
        Me.lik061LSR010C010.Margin = New System.Windows.Forms.Padding(4)
        Me.lik061LSR010C010.Name = "lik061LSR010C010"
        Me.lik061LSR010C010.Size = New System.Drawing.Size(193, 22)
        Me.lik061LSR010C010.TabIndex = 2
        '
        'pnl066LSR010C010
        '
        Me.pnl066LSR010C010.Controls.Add(Me.chk067LSR010C010)
        Me.pnl066LSR010C010.Controls.Add(Me.dte068LSR010C010)
        Me.pnl066LSR010C010.Controls.Add(Me.lbl069LSR010C010)
        Me.pnl066LSR010C010.Controls.Add(Me.dte070LSR010C010)
        Me.pnl066LSR010C010.Location = New System.Drawing.Point(2, 30)
        Me.pnl066LSR010C010.Name = "pnl066LSR010C010"
        Me.pnl066LSR010C010.Size = New System.Drawing.Size(540, 29)
        Me.pnl066LSR010C010.TabIndex = 5
        '
        'chk067LSR010C010
        '
        Me.chk067LSR010C010.Comment = "区分１コード"
        Me.chk067LSR010C010.LinkControls = New String() {"dte068LSR010C010", "dte070LSR010C010"}
        Me.chk067LSR010C010.Location = New System.Drawing.Point(14, 5)
        Me.chk067LSR010C010.Name = "chk067LSR010C010"
        Me.chk067LSR010C010.Size = New System.Drawing.Size(106, 18)
        Me.chk067LSR010C010.TabIndex = 0
        Me.chk067LSR010C010.Text = C_DIV1TITLE
        Me.chk067LSR010C010.UseVisualStyleBackColor = True
        '
        'dte068LSR010C010
        '
        Me.dte068LSR010C010.DateValue = New Date(CType(0, Long))
        Me.dte068LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte068LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte068LSR010C010.Location = New System.Drawing.Point(131, 2)
        Me.dte068LSR010C010.Margin = New System.Windows.Forms.Padding(0)
        Me.dte068LSR010C010.Name = "dte068LSR010C010"
        Me.dte068LSR010C010.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte068LSR010C010.Size = New System.Drawing.Size(111, 24)
        Me.dte068LSR010C010.TabIndex = 1
        Me.dte068LSR010C010.ToDateLinkControl = "dte070LSR010C010"
        '
        'lbl069LSR010C010
        '
        Me.lbl069LSR010C010.AutoSize = True
        Me.lbl069LSR010C010.Location = New System.Drawing.Point(243, 7)
        Me.lbl069LSR010C010.Name = "lbl069LSR010C010"
        Me.lbl069LSR010C010.Size = New System.Drawing.Size(23, 15)
        Me.lbl069LSR010C010.TabIndex = 2
        Me.lbl069LSR010C010.Text = "～"
        '
        'dte070LSR010C010
        '
        Me.dte070LSR010C010.DateValue = New Date(CType(0, Long))
        Me.dte070LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte070LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte070LSR010C010.Location = New System.Drawing.Point(269, 2)
        Me.dte070LSR010C010.Margin = New System.Windows.Forms.Padding(0)
        Me.dte070LSR010C010.Name = "dte070LSR010C010"
        Me.dte070LSR010C010.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte070LSR010C010.Size = New System.Drawing.Size(111, 24)
        Me.dte070LSR010C010.TabIndex = 3
        '
        'pnl075LSR010C010
        '
        Me.pnl075LSR010C010.Controls.Add(Me.chk076LSR010C010)
        Me.pnl075LSR010C010.Controls.Add(Me.txt077LSR010C010)
        Me.pnl075LSR010C010.Controls.Add(Me.lik078LSR010C010)
        Me.pnl075LSR010C010.Location = New System.Drawing.Point(2, 56)
        Me.pnl075LSR010C010.Name = "pnl075LSR010C010"
        Me.pnl075LSR010C010.Size = New System.Drawing.Size(540, 29)
        Me.pnl075LSR010C010.TabIndex = 7
        '
        'chk076LSR010C010
        '
        Me.chk076LSR010C010.Comment = "区分２コード"
        Me.chk076LSR010C010.LinkControls = New String() {"txt077LSR010C010", "lik078LSR010C010"}
        Me.chk076LSR010C010.Location = New System.Drawing.Point(14, 5)
        Me.chk076LSR010C010.Name = "chk076LSR010C010"
        Me.chk076LSR010C010.Size = New System.Drawing.Size(106, 18)
        Me.chk076LSR010C010.TabIndex = 0
        Me.chk076LSR010C010.Text = C_DIV2TITLE
        Me.chk076LSR010C010.UseVisualStyleBackColor = True
        '
        'txt077LSR010C010
        '
        Me.txt077LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt077LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt077LSR010C010.Location = New System.Drawing.Point(131, 4)
        Me.txt077LSR010C010.MaxLength = 10
        Me.txt077LSR010C010.Name = "txt077LSR010C010"
        Me.txt077LSR010C010.Size = New System.Drawing.Size(203, 22)
        Me.txt077LSR010C010.TabIndex = 1
        '
        'lik078LSR010C010
        '
        Me.lik078LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lik078LSR010C010.LinkNextFocusControl = "txt077LSR010C010"
        Me.lik078LSR010C010.Location = New System.Drawing.Point(336, 4)
        Me.lik078LSR010C010.Margin = New System.Windows.Forms.Padding(4)
        Me.lik078LSR010C010.Name = "lik078LSR010C010"
        Me.lik078LSR010C010.Size = New System.Drawing.Size(193, 22)
        Me.lik078LSR010C010.TabIndex = 2
        '
        'pnl083LSR010C010
        '
        Me.pnl083LSR010C010.Controls.Add(Me.chk084LSR010C010)
        Me.pnl083LSR010C010.Controls.Add(Me.dte087LSR010C010)
        Me.pnl083LSR010C010.Controls.Add(Me.lbl086LSR010C010)
        Me.pnl083LSR010C010.Controls.Add(Me.dte085LSR010C010)
        Me.pnl083LSR010C010.Location = New System.Drawing.Point(2, 56)
        Me.pnl083LSR010C010.Name = "pnl083LSR010C010"
        Me.pnl083LSR010C010.Size = New System.Drawing.Size(540, 29)
        Me.pnl083LSR010C010.TabIndex = 8
        '
        'chk084LSR010C010
        '
        Me.chk084LSR010C010.Comment = "区分２コード"
        Me.chk084LSR010C010.LinkControls = New String() {"dte085LSR010C010", "dte087LSR010C010"}
        Me.chk084LSR010C010.Location = New System.Drawing.Point(14, 5)
        Me.chk084LSR010C010.Name = "chk084LSR010C010"
        Me.chk084LSR010C010.Size = New System.Drawing.Size(106, 18)
        Me.chk084LSR010C010.TabIndex = 0
        Me.chk084LSR010C010.Text = C_DIV2TITLE
        Me.chk084LSR010C010.UseVisualStyleBackColor = True
        '
        'dte087LSR010C010
        '
        Me.dte087LSR010C010.DateValue = New Date(CType(0, Long))
        Me.dte087LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte087LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte087LSR010C010.Location = New System.Drawing.Point(269, 2)
        Me.dte087LSR010C010.Margin = New System.Windows.Forms.Padding(0)
        Me.dte087LSR010C010.Name = "dte087LSR010C010"
        Me.dte087LSR010C010.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte087LSR010C010.Size = New System.Drawing.Size(111, 24)
        Me.dte087LSR010C010.TabIndex = 3
        '
        'lbl086LSR010C010
        '
        Me.lbl086LSR010C010.AutoSize = True
        Me.lbl086LSR010C010.Location = New System.Drawing.Point(244, 7)
        Me.lbl086LSR010C010.Name = "lbl086LSR010C010"
        Me.lbl086LSR010C010.Size = New System.Drawing.Size(23, 15)
        Me.lbl086LSR010C010.TabIndex = 2
        Me.lbl086LSR010C010.Text = "～"
        '
        'dte085LSR010C010
        '
        Me.dte085LSR010C010.DateValue = New Date(CType(0, Long))
        Me.dte085LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte085LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte085LSR010C010.Location = New System.Drawing.Point(131, 2)
        Me.dte085LSR010C010.Margin = New System.Windows.Forms.Padding(0)
        Me.dte085LSR010C010.Name = "dte085LSR010C010"
        Me.dte085LSR010C010.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte085LSR010C010.Size = New System.Drawing.Size(111, 24)
        Me.dte085LSR010C010.TabIndex = 1
        Me.dte085LSR010C010.ToDateLinkControl = "dte087LSR010C010"
        '
        'lik106LSR010C010
        '
        Me.lik106LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lik106LSR010C010.LinkNextFocusControl = "txt105LSR010C010"
        Me.lik106LSR010C010.Location = New System.Drawing.Point(849, 60)
        Me.lik106LSR010C010.Margin = New System.Windows.Forms.Padding(4)
        Me.lik106LSR010C010.Name = "lik106LSR010C010"
        Me.lik106LSR010C010.Size = New System.Drawing.Size(193, 22)
        Me.lik106LSR010C010.TabIndex = 40
        '
        'lik113LSR010C010
        '
        Me.lik113LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lik113LSR010C010.LinkNextFocusControl = "txt112LSR010C010"
        Me.lik113LSR010C010.Location = New System.Drawing.Point(849, 86)
        Me.lik113LSR010C010.Margin = New System.Windows.Forms.Padding(4)
        Me.lik113LSR010C010.Name = "lik113LSR010C010"
        Me.lik113LSR010C010.Size = New System.Drawing.Size(193, 22)
        Me.lik113LSR010C010.TabIndex = 43
        '
        'btn156LSR010C010
        '
        Me.btn156LSR010C010.Location = New System.Drawing.Point(37, 335)
        Me.btn156LSR010C010.Name = "btn156LSR010C010"
        Me.btn156LSR010C010.Size = New System.Drawing.Size(90, 23)
        Me.btn156LSR010C010.TabIndex = 21
        Me.btn156LSR010C010.TabStop = False
        Me.btn156LSR010C010.Text = "受領者"
        Me.btn156LSR010C010.UseVisualStyleBackColor = True
        '
        'lbl158LSR010C010
        '
        Me.lbl158LSR010C010.AutoEllipsis = True
        Me.lbl158LSR010C010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl158LSR010C010.Location = New System.Drawing.Point(233, 335)
        Me.lbl158LSR010C010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl158LSR010C010.Name = "lbl158LSR010C010"
        Me.lbl158LSR010C010.Size = New System.Drawing.Size(135, 23)
        Me.lbl158LSR010C010.TabIndex = 23
        Me.lbl158LSR010C010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb157LSR010C010
        '
        Me.cmb157LSR010C010.ColWidths = New String() {"8", "40"}
        Me.cmb157LSR010C010.DisplayMember = "STAFF_CD"
        Me.cmb157LSR010C010.DisplayMemberEx = "STAFF_NM"
        Me.cmb157LSR010C010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb157LSR010C010.DropDownWidth = 204
        Me.cmb157LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb157LSR010C010.LinkControl = "lbl158LSR010C010"
        Me.cmb157LSR010C010.Location = New System.Drawing.Point(137, 335)
        Me.cmb157LSR010C010.MaxLength = 8
        Me.cmb157LSR010C010.Name = "cmb157LSR010C010"
        Me.cmb157LSR010C010.Size = New System.Drawing.Size(93, 23)
        Me.cmb157LSR010C010.StaffCombo = True
        Me.cmb157LSR010C010.TabIndex = 22
        Me.cmb157LSR010C010.ValueMember = "STAFF_CD"
        '
        'chk155LSR010C010
        '
        Me.chk155LSR010C010.Comment = "受領者コード"
        Me.chk155LSR010C010.LinkControls = New String() {"cmb157LSR010C010", "btn156LSR010C010"}
        Me.chk155LSR010C010.Location = New System.Drawing.Point(20, 337)
        Me.chk155LSR010C010.Name = "chk155LSR010C010"
        Me.chk155LSR010C010.Size = New System.Drawing.Size(19, 21)
        Me.chk155LSR010C010.TabIndex = 20
        Me.chk155LSR010C010.UseVisualStyleBackColor = True
        '
        'chk151LSR010C010
        '
        Me.chk151LSR010C010.Comment = "最終受領日"
        Me.chk151LSR010C010.LinkControls = New String() {"dte152LSR010C010", "dte154LSR010C010"}
        Me.chk151LSR010C010.Location = New System.Drawing.Point(20, 311)
        Me.chk151LSR010C010.Name = "chk151LSR010C010"
        Me.chk151LSR010C010.Size = New System.Drawing.Size(106, 18)
        Me.chk151LSR010C010.TabIndex = 16
        Me.chk151LSR010C010.Text = "最終受領日"
        Me.chk151LSR010C010.UseVisualStyleBackColor = True
        '
        'chk147LSR010C010
        '
        Me.chk147LSR010C010.Comment = "初回受領日"
        Me.chk147LSR010C010.LinkControls = New String() {"dte148LSR010C010", "dte150LSR010C010"}
        Me.chk147LSR010C010.Location = New System.Drawing.Point(20, 285)
        Me.chk147LSR010C010.Name = "chk147LSR010C010"
        Me.chk147LSR010C010.Size = New System.Drawing.Size(106, 18)
        Me.chk147LSR010C010.TabIndex = 12
        Me.chk147LSR010C010.Text = "初回受領日"
        Me.chk147LSR010C010.UseVisualStyleBackColor = True
        '
        'tpg159LSR010C010
        '
        Me.tpg159LSR010C010.BackColor = System.Drawing.SystemColors.Control
        Me.tpg159LSR010C010.Controls.Add(Me.lbl169LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.chk265LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.txt266LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.lik267LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.lbl221LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.chk258LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.txt259LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.lik260LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.msk163LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.msk161LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.txt227LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.lik228LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.lik235LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.lbl162LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.chk200LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.cmb201LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.lbl202LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.chk186LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.cmb187LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.lbl188LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.txt241LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.chk240LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.txt234LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.chk233LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.chk255LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.chk253LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.chk250LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.chk247LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.cmb256LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.cmb254LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.cmb251LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.cmb248LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.lbl252LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.lbl249LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.lik242LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.chk226LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.btn223LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.btn219LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.btn204LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.lbl206LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.btn190LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.cmb205LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.lbl192LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.chk207LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.cmb191LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.chk203LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.chk193LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.txt208LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.chk189LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.txt194LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.btn183LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.lbl225LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.lbl185LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.cmb184LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.cmb224LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.cmb220LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.dte181LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.dte177LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.dte173LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.dte217LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.dte215LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.dte179LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.dte175LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.chk182LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.chk222LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.lbl216LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.chk218LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.chk214LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.chk167LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.chk164LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.cmb165LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.cmb168LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.lbl180LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.lbl166LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.lbl176LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.chk178LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.chk174LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.lbl172LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.chk170LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.chk160LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.dte171LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.lik195LSR010C010)
        Me.tpg159LSR010C010.Controls.Add(Me.lik209LSR010C010)
        Me.tpg159LSR010C010.Location = New System.Drawing.Point(4, 25)
        Me.tpg159LSR010C010.Name = "tpg159LSR010C010"
        Me.tpg159LSR010C010.Padding = New System.Windows.Forms.Padding(3)
        Me.tpg159LSR010C010.Size = New System.Drawing.Size(1131, 471)
        Me.tpg159LSR010C010.TabIndex = 2
        Me.tpg159LSR010C010.Text = " 貸出 "
        '
        'lbl169LSR010C010
        '
        Me.lbl169LSR010C010.AutoEllipsis = True
        Me.lbl169LSR010C010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl169LSR010C010.Location = New System.Drawing.Point(206, 63)
        Me.lbl169LSR010C010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl169LSR010C010.Name = "lbl169LSR010C010"
        Me.lbl169LSR010C010.Size = New System.Drawing.Size(170, 23)
        Me.lbl169LSR010C010.TabIndex = 9
        Me.lbl169LSR010C010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk265LSR010C010
        '
        Me.chk265LSR010C010.Comment = "貸出場所名"
        Me.chk265LSR010C010.LinkControls = New String() {"txt266LSR010C010", "lik267LSR010C010"}
        Me.chk265LSR010C010.Location = New System.Drawing.Point(20, 92)
        Me.chk265LSR010C010.Name = "chk265LSR010C010"
        Me.chk265LSR010C010.Size = New System.Drawing.Size(106, 19)
        Me.chk265LSR010C010.TabIndex = 10
        Me.chk265LSR010C010.Text = "貸出場所名"
        Me.chk265LSR010C010.UseVisualStyleBackColor = True
        '
        'txt266LSR010C010
        '
        Me.txt266LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt266LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt266LSR010C010.Location = New System.Drawing.Point(137, 90)
        Me.txt266LSR010C010.MaxLength = 10
        Me.txt266LSR010C010.Name = "txt266LSR010C010"
        Me.txt266LSR010C010.Size = New System.Drawing.Size(172, 22)
        Me.txt266LSR010C010.TabIndex = 11
        '
        'lik267LSR010C010
        '
        Me.lik267LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lik267LSR010C010.LinkNextFocusControl = "txt266LSR010C010"
        Me.lik267LSR010C010.Location = New System.Drawing.Point(315, 91)
        Me.lik267LSR010C010.Margin = New System.Windows.Forms.Padding(4)
        Me.lik267LSR010C010.Name = "lik267LSR010C010"
        Me.lik267LSR010C010.Size = New System.Drawing.Size(193, 22)
        Me.lik267LSR010C010.TabIndex = 12
        '
        'lbl221LSR010C010
        '
        Me.lbl221LSR010C010.AutoEllipsis = True
        Me.lbl221LSR010C010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl221LSR010C010.Location = New System.Drawing.Point(773, 37)
        Me.lbl221LSR010C010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl221LSR010C010.Name = "lbl221LSR010C010"
        Me.lbl221LSR010C010.Size = New System.Drawing.Size(135, 23)
        Me.lbl221LSR010C010.TabIndex = 53
        Me.lbl221LSR010C010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk258LSR010C010
        '
        Me.chk258LSR010C010.Comment = "返却者名"
        Me.chk258LSR010C010.LinkControls = New String() {"txt259LSR010C010", "lik260LSR010C010"}
        Me.chk258LSR010C010.Location = New System.Drawing.Point(558, 66)
        Me.chk258LSR010C010.Name = "chk258LSR010C010"
        Me.chk258LSR010C010.Size = New System.Drawing.Size(106, 19)
        Me.chk258LSR010C010.TabIndex = 54
        Me.chk258LSR010C010.Text = "返却者氏名"
        Me.chk258LSR010C010.UseVisualStyleBackColor = True
        '
        'txt259LSR010C010
        '
        Me.txt259LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt259LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt259LSR010C010.Location = New System.Drawing.Point(676, 64)
        Me.txt259LSR010C010.MaxLength = 20
        Me.txt259LSR010C010.Name = "txt259LSR010C010"
        Me.txt259LSR010C010.Size = New System.Drawing.Size(172, 22)
        Me.txt259LSR010C010.TabIndex = 55
        '
        'lik260LSR010C010
        '
        Me.lik260LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lik260LSR010C010.LinkNextFocusControl = "txt259LSR010C010"
        Me.lik260LSR010C010.Location = New System.Drawing.Point(854, 64)
        Me.lik260LSR010C010.Margin = New System.Windows.Forms.Padding(4)
        Me.lik260LSR010C010.Name = "lik260LSR010C010"
        Me.lik260LSR010C010.Size = New System.Drawing.Size(193, 22)
        Me.lik260LSR010C010.TabIndex = 56
        '
        'msk163LSR010C010
        '
        Me.msk163LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msk163LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.msk163LSR010C010.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.msk163LSR010C010.Location = New System.Drawing.Point(251, 11)
        Me.msk163LSR010C010.Mask = "E0000-0000"
        Me.msk163LSR010C010.MaskMode = XCM.BT_Mask.Enm_MaskMode.ZenAlphaNum
        Me.msk163LSR010C010.Name = "msk163LSR010C010"
        Me.msk163LSR010C010.ResetOnSpace = False
        Me.msk163LSR010C010.Size = New System.Drawing.Size(87, 22)
        Me.msk163LSR010C010.TabIndex = 3
        '
        'msk161LSR010C010
        '
        Me.msk161LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msk161LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.msk161LSR010C010.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.msk161LSR010C010.Location = New System.Drawing.Point(137, 11)
        Me.msk161LSR010C010.Mask = "E0000-0000"
        Me.msk161LSR010C010.MaskMode = XCM.BT_Mask.Enm_MaskMode.ZenAlphaNum
        Me.msk161LSR010C010.Name = "msk161LSR010C010"
        Me.msk161LSR010C010.ResetOnSpace = False
        Me.msk161LSR010C010.Size = New System.Drawing.Size(87, 22)
        Me.msk161LSR010C010.TabIndex = 1
        '
        'txt227LSR010C010
        '
        Me.txt227LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt227LSR010C010.Location = New System.Drawing.Point(676, 117)
        Me.txt227LSR010C010.MaxLength = 100
        Me.txt227LSR010C010.Name = "txt227LSR010C010"
        Me.txt227LSR010C010.Size = New System.Drawing.Size(408, 22)
        Me.txt227LSR010C010.TabIndex = 62
        '
        'lik228LSR010C010
        '
        Me.lik228LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lik228LSR010C010.LinkNextFocusControl = "txt227LSR010C010"
        Me.lik228LSR010C010.Location = New System.Drawing.Point(676, 141)
        Me.lik228LSR010C010.Margin = New System.Windows.Forms.Padding(4)
        Me.lik228LSR010C010.Name = "lik228LSR010C010"
        Me.lik228LSR010C010.Size = New System.Drawing.Size(193, 22)
        Me.lik228LSR010C010.TabIndex = 63
        '
        'lik235LSR010C010
        '
        Me.lik235LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lik235LSR010C010.LinkNextFocusControl = "txt234LSR010C010"
        Me.lik235LSR010C010.Location = New System.Drawing.Point(854, 169)
        Me.lik235LSR010C010.Margin = New System.Windows.Forms.Padding(4)
        Me.lik235LSR010C010.Name = "lik235LSR010C010"
        Me.lik235LSR010C010.Size = New System.Drawing.Size(193, 22)
        Me.lik235LSR010C010.TabIndex = 66
        '
        'lbl162LSR010C010
        '
        Me.lbl162LSR010C010.AutoSize = True
        Me.lbl162LSR010C010.Location = New System.Drawing.Point(226, 15)
        Me.lbl162LSR010C010.Name = "lbl162LSR010C010"
        Me.lbl162LSR010C010.Size = New System.Drawing.Size(23, 15)
        Me.lbl162LSR010C010.TabIndex = 2
        Me.lbl162LSR010C010.Text = "～"
        '
        'chk200LSR010C010
        '
        Me.chk200LSR010C010.Comment = "帯出者部門コード"
        Me.chk200LSR010C010.LinkControls = New String() {"cmb201LSR010C010"}
        Me.chk200LSR010C010.Location = New System.Drawing.Point(20, 301)
        Me.chk200LSR010C010.Name = "chk200LSR010C010"
        Me.chk200LSR010C010.Size = New System.Drawing.Size(106, 19)
        Me.chk200LSR010C010.TabIndex = 36
        Me.chk200LSR010C010.Text = "帯出者部門"
        Me.chk200LSR010C010.UseVisualStyleBackColor = True
        '
        'cmb201LSR010C010
        '
        Me.cmb201LSR010C010.ColWidths = New String() {"3", "20"}
        Me.cmb201LSR010C010.DisplayMember = "STAFFDIV_CD"
        Me.cmb201LSR010C010.DisplayMemberEx = "STAFFDIV_NM"
        Me.cmb201LSR010C010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb201LSR010C010.DropDownWidth = 170
        Me.cmb201LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb201LSR010C010.LinkControl = "lbl202LSR010C010"
        Me.cmb201LSR010C010.Location = New System.Drawing.Point(136, 299)
        Me.cmb201LSR010C010.MaxLength = 3
        Me.cmb201LSR010C010.Name = "cmb201LSR010C010"
        Me.cmb201LSR010C010.Size = New System.Drawing.Size(66, 23)
        Me.cmb201LSR010C010.TabIndex = 37
        Me.cmb201LSR010C010.ValueMember = "STAFFDIV_CD"
        '
        'lbl202LSR010C010
        '
        Me.lbl202LSR010C010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl202LSR010C010.Location = New System.Drawing.Point(205, 299)
        Me.lbl202LSR010C010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl202LSR010C010.Name = "lbl202LSR010C010"
        Me.lbl202LSR010C010.Size = New System.Drawing.Size(135, 23)
        Me.lbl202LSR010C010.TabIndex = 38
        Me.lbl202LSR010C010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk186LSR010C010
        '
        Me.chk186LSR010C010.Comment = "借用者部門コード"
        Me.chk186LSR010C010.LinkControls = New String() {"cmb187LSR010C010"}
        Me.chk186LSR010C010.Location = New System.Drawing.Point(20, 223)
        Me.chk186LSR010C010.Name = "chk186LSR010C010"
        Me.chk186LSR010C010.Size = New System.Drawing.Size(106, 19)
        Me.chk186LSR010C010.TabIndex = 26
        Me.chk186LSR010C010.Text = "借用者部門"
        Me.chk186LSR010C010.UseVisualStyleBackColor = True
        '
        'cmb187LSR010C010
        '
        Me.cmb187LSR010C010.ColWidths = New String() {"3", "20"}
        Me.cmb187LSR010C010.DisplayMember = "STAFFDIV_CD"
        Me.cmb187LSR010C010.DisplayMemberEx = "STAFFDIV_NM"
        Me.cmb187LSR010C010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb187LSR010C010.DropDownWidth = 170
        Me.cmb187LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb187LSR010C010.LinkControl = "lbl188LSR010C010"
        Me.cmb187LSR010C010.Location = New System.Drawing.Point(136, 221)
        Me.cmb187LSR010C010.MaxLength = 3
        Me.cmb187LSR010C010.Name = "cmb187LSR010C010"
        Me.cmb187LSR010C010.Size = New System.Drawing.Size(66, 23)
        Me.cmb187LSR010C010.TabIndex = 27
        Me.cmb187LSR010C010.ValueMember = "STAFFDIV_CD"
        '
        'lbl188LSR010C010
        '
        Me.lbl188LSR010C010.AutoEllipsis = True
        Me.lbl188LSR010C010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl188LSR010C010.Location = New System.Drawing.Point(205, 220)
        Me.lbl188LSR010C010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl188LSR010C010.Name = "lbl188LSR010C010"
        Me.lbl188LSR010C010.Size = New System.Drawing.Size(135, 23)
        Me.lbl188LSR010C010.TabIndex = 28
        Me.lbl188LSR010C010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt241LSR010C010
        '
        Me.txt241LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt241LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt241LSR010C010.Location = New System.Drawing.Point(676, 195)
        Me.txt241LSR010C010.MaxLength = 20
        Me.txt241LSR010C010.Name = "txt241LSR010C010"
        Me.txt241LSR010C010.Size = New System.Drawing.Size(172, 22)
        Me.txt241LSR010C010.TabIndex = 68
        '
        'chk240LSR010C010
        '
        Me.chk240LSR010C010.Comment = "貸出テキスト２"
        Me.chk240LSR010C010.LinkControls = New String() {"txt241LSR010C010", "lik242LSR010C010"}
        Me.chk240LSR010C010.Location = New System.Drawing.Point(558, 196)
        Me.chk240LSR010C010.Name = "chk240LSR010C010"
        Me.chk240LSR010C010.Size = New System.Drawing.Size(106, 19)
        Me.chk240LSR010C010.TabIndex = 67
        Me.chk240LSR010C010.Text = C_MNGITEMTEXT2TITLE
        Me.chk240LSR010C010.UseVisualStyleBackColor = True
        '
        'txt234LSR010C010
        '
        Me.txt234LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt234LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt234LSR010C010.Location = New System.Drawing.Point(676, 169)
        Me.txt234LSR010C010.MaxLength = 20
        Me.txt234LSR010C010.Name = "txt234LSR010C010"
        Me.txt234LSR010C010.Size = New System.Drawing.Size(172, 22)
        Me.txt234LSR010C010.TabIndex = 65
        '
        'chk233LSR010C010
        '
        Me.chk233LSR010C010.Comment = "貸出テキスト１"
        Me.chk233LSR010C010.LinkControls = New String() {"txt234LSR010C010", "lik235LSR010C010"}
        Me.chk233LSR010C010.Location = New System.Drawing.Point(558, 170)
        Me.chk233LSR010C010.Name = "chk233LSR010C010"
        Me.chk233LSR010C010.Size = New System.Drawing.Size(106, 19)
        Me.chk233LSR010C010.TabIndex = 64
        Me.chk233LSR010C010.Text = C_MNGITEMTEXT1TITLE
        Me.chk233LSR010C010.UseVisualStyleBackColor = True
        '
        'chk255LSR010C010
        '
        Me.chk255LSR010C010.Comment = "貸出チェック２"
        Me.chk255LSR010C010.LinkControls = New String() {"cmb256LSR010C010"}
        Me.chk255LSR010C010.Location = New System.Drawing.Point(558, 300)
        Me.chk255LSR010C010.Name = "chk255LSR010C010"
        Me.chk255LSR010C010.Size = New System.Drawing.Size(106, 19)
        Me.chk255LSR010C010.TabIndex = 78
        Me.chk255LSR010C010.Text = C_MNGITEMCHK2TITLE
        Me.chk255LSR010C010.UseVisualStyleBackColor = True
        '
        'chk253LSR010C010
        '
        Me.chk253LSR010C010.Comment = "貸出チェック１"
        Me.chk253LSR010C010.LinkControls = New String() {"cmb254LSR010C010"}
        Me.chk253LSR010C010.Location = New System.Drawing.Point(558, 274)
        Me.chk253LSR010C010.Name = "chk253LSR010C010"
        Me.chk253LSR010C010.Size = New System.Drawing.Size(106, 19)
        Me.chk253LSR010C010.TabIndex = 76
        Me.chk253LSR010C010.Text = C_MNGITEMCHK1TITLE
        Me.chk253LSR010C010.UseVisualStyleBackColor = True
        '
        'chk250LSR010C010
        '
        Me.chk250LSR010C010.Comment = "貸出コンボ２"
        Me.chk250LSR010C010.LinkControls = New String() {"cmb251LSR010C010"}
        Me.chk250LSR010C010.Location = New System.Drawing.Point(558, 248)
        Me.chk250LSR010C010.Name = "chk250LSR010C010"
        Me.chk250LSR010C010.Size = New System.Drawing.Size(90, 19)
        Me.chk250LSR010C010.TabIndex = 73
        Me.chk250LSR010C010.Text = C_MNGITEMCMB2TITLE
        Me.chk250LSR010C010.UseVisualStyleBackColor = True
        '
        'chk247LSR010C010
        '
        Me.chk247LSR010C010.Comment = "貸出コンボ１"
        Me.chk247LSR010C010.LinkControls = New String() {"cmb248LSR010C010"}
        Me.chk247LSR010C010.Location = New System.Drawing.Point(558, 222)
        Me.chk247LSR010C010.Name = "chk247LSR010C010"
        Me.chk247LSR010C010.Size = New System.Drawing.Size(90, 19)
        Me.chk247LSR010C010.TabIndex = 70
        Me.chk247LSR010C010.Text = C_MNGITEMCMB1TITLE
        Me.chk247LSR010C010.UseVisualStyleBackColor = True
        '
        'cmb256LSR010C010
        '
        Me.cmb256LSR010C010.ColWidths = New String() {"0", "6"}
        Me.cmb256LSR010C010.DisplayMember = C_CHECK_NM
        Me.cmb256LSR010C010.DisplayMemberEx = Nothing
        Me.cmb256LSR010C010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb256LSR010C010.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb256LSR010C010.DropDownWidth = 69
        Me.cmb256LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.cmb256LSR010C010.Location = New System.Drawing.Point(676, 298)
        Me.cmb256LSR010C010.MaxLength = 2
        Me.cmb256LSR010C010.Name = "cmb256LSR010C010"
        Me.cmb256LSR010C010.Required = True
        Me.cmb256LSR010C010.Size = New System.Drawing.Size(81, 23)
        Me.cmb256LSR010C010.TabIndex = 79
        Me.cmb256LSR010C010.ValueMember = C_CHECK_CD
        '
        'cmb254LSR010C010
        '
        Me.cmb254LSR010C010.ColWidths = New String() {"0", "6"}
        Me.cmb254LSR010C010.DisplayMember = C_CHECK_NM
        Me.cmb254LSR010C010.DisplayMemberEx = Nothing
        Me.cmb254LSR010C010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb254LSR010C010.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb254LSR010C010.DropDownWidth = 69
        Me.cmb254LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.cmb254LSR010C010.Location = New System.Drawing.Point(676, 272)
        Me.cmb254LSR010C010.MaxLength = 2
        Me.cmb254LSR010C010.Name = "cmb254LSR010C010"
        Me.cmb254LSR010C010.Required = True
        Me.cmb254LSR010C010.Size = New System.Drawing.Size(81, 23)
        Me.cmb254LSR010C010.TabIndex = 77
        Me.cmb254LSR010C010.ValueMember = C_CHECK_CD
        '
        'cmb251LSR010C010
        '
        Me.cmb251LSR010C010.ColWidths = New String() {"2", "20"}
        Me.cmb251LSR010C010.DisplayMember = "CMB_CD"
        Me.cmb251LSR010C010.DisplayMemberEx = "CMBCNT_NM"
        Me.cmb251LSR010C010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb251LSR010C010.DropDownWidth = 164
        Me.cmb251LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb251LSR010C010.LinkControl = "lbl252LSR010C010"
        Me.cmb251LSR010C010.Location = New System.Drawing.Point(676, 246)
        Me.cmb251LSR010C010.MaxLength = 2
        Me.cmb251LSR010C010.Name = "cmb251LSR010C010"
        Me.cmb251LSR010C010.Size = New System.Drawing.Size(66, 23)
        Me.cmb251LSR010C010.TabIndex = 74
        Me.cmb251LSR010C010.ValueMember = "CMB_CD"
        '
        'cmb248LSR010C010
        '
        Me.cmb248LSR010C010.ColWidths = New String() {"2", "20"}
        Me.cmb248LSR010C010.DisplayMember = "CMB_CD"
        Me.cmb248LSR010C010.DisplayMemberEx = "CMBCNT_NM"
        Me.cmb248LSR010C010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb248LSR010C010.DropDownWidth = 164
        Me.cmb248LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb248LSR010C010.LinkControl = "lbl249LSR010C010"
        Me.cmb248LSR010C010.Location = New System.Drawing.Point(676, 220)
        Me.cmb248LSR010C010.MaxLength = 2
        Me.cmb248LSR010C010.Name = "cmb248LSR010C010"
        Me.cmb248LSR010C010.Size = New System.Drawing.Size(66, 23)
        Me.cmb248LSR010C010.TabIndex = 71
        Me.cmb248LSR010C010.ValueMember = "CMB_CD"
        '
        'lbl252LSR010C010
        '
        Me.lbl252LSR010C010.AutoEllipsis = True
        Me.lbl252LSR010C010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    End Sub

End Class
