Partial Class LSR010C010
    Inherits LSR.LSR000C010

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.lbl252LSR010C010.Location = New System.Drawing.Point(745, 246)
        Me.lbl252LSR010C010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl252LSR010C010.Name = "lbl252LSR010C010"
        Me.lbl252LSR010C010.Size = New System.Drawing.Size(170, 23)
        Me.lbl252LSR010C010.TabIndex = 75
        Me.lbl252LSR010C010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl249LSR010C010
        '
        Me.lbl249LSR010C010.AutoEllipsis = True
        Me.lbl249LSR010C010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl249LSR010C010.Location = New System.Drawing.Point(745, 220)
        Me.lbl249LSR010C010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl249LSR010C010.Name = "lbl249LSR010C010"
        Me.lbl249LSR010C010.Size = New System.Drawing.Size(170, 23)
        Me.lbl249LSR010C010.TabIndex = 72
        Me.lbl249LSR010C010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lik242LSR010C010
        '
        Me.lik242LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lik242LSR010C010.LinkNextFocusControl = "txt241LSR010C010"
        Me.lik242LSR010C010.Location = New System.Drawing.Point(854, 195)
        Me.lik242LSR010C010.Margin = New System.Windows.Forms.Padding(4)
        Me.lik242LSR010C010.Name = "lik242LSR010C010"
        Me.lik242LSR010C010.Size = New System.Drawing.Size(193, 22)
        Me.lik242LSR010C010.TabIndex = 69
        '
        'chk226LSR010C010
        '
        Me.chk226LSR010C010.Comment = "コメント"
        Me.chk226LSR010C010.LinkControls = New String() {"txt227LSR010C010", "lik228LSR010C010"}
        Me.chk226LSR010C010.Location = New System.Drawing.Point(558, 118)
        Me.chk226LSR010C010.Name = "chk226LSR010C010"
        Me.chk226LSR010C010.Size = New System.Drawing.Size(90, 19)
        Me.chk226LSR010C010.TabIndex = 61
        Me.chk226LSR010C010.Text = "コメント"
        Me.chk226LSR010C010.UseVisualStyleBackColor = True
        '
        'btn223LSR010C010
        '
        Me.btn223LSR010C010.Location = New System.Drawing.Point(575, 91)
        Me.btn223LSR010C010.Name = "btn223LSR010C010"
        Me.btn223LSR010C010.Size = New System.Drawing.Size(95, 23)
        Me.btn223LSR010C010.TabIndex = 58
        Me.btn223LSR010C010.TabStop = False
        Me.btn223LSR010C010.Text = "返却取扱者"
        Me.btn223LSR010C010.UseVisualStyleBackColor = True
        '
        'btn219LSR010C010
        '
        Me.btn219LSR010C010.Location = New System.Drawing.Point(575, 37)
        Me.btn219LSR010C010.Name = "btn219LSR010C010"
        Me.btn219LSR010C010.Size = New System.Drawing.Size(95, 23)
        Me.btn219LSR010C010.TabIndex = 51
        Me.btn219LSR010C010.TabStop = False
        Me.btn219LSR010C010.Text = "返却者"
        Me.btn219LSR010C010.UseVisualStyleBackColor = True
        '
        'btn204LSR010C010
        '
        Me.btn204LSR010C010.Location = New System.Drawing.Point(37, 326)
        Me.btn204LSR010C010.Name = "btn204LSR010C010"
        Me.btn204LSR010C010.Size = New System.Drawing.Size(95, 23)
        Me.btn204LSR010C010.TabIndex = 40
        Me.btn204LSR010C010.TabStop = False
        Me.btn204LSR010C010.Text = "帯出者"
        Me.btn204LSR010C010.UseVisualStyleBackColor = True
        '
        'lbl206LSR010C010
        '
        Me.lbl206LSR010C010.AutoEllipsis = True
        Me.lbl206LSR010C010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl206LSR010C010.Location = New System.Drawing.Point(232, 325)
        Me.lbl206LSR010C010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl206LSR010C010.Name = "lbl206LSR010C010"
        Me.lbl206LSR010C010.Size = New System.Drawing.Size(135, 23)
        Me.lbl206LSR010C010.TabIndex = 42
        Me.lbl206LSR010C010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn190LSR010C010
        '
        Me.btn190LSR010C010.Location = New System.Drawing.Point(37, 247)
        Me.btn190LSR010C010.Name = "btn190LSR010C010"
        Me.btn190LSR010C010.Size = New System.Drawing.Size(95, 23)
        Me.btn190LSR010C010.TabIndex = 30
        Me.btn190LSR010C010.TabStop = False
        Me.btn190LSR010C010.Text = "借用者"
        Me.btn190LSR010C010.UseVisualStyleBackColor = True
        '
        'cmb205LSR010C010
        '
        Me.cmb205LSR010C010.ColWidths = New String() {"8", "40"}
        Me.cmb205LSR010C010.DisplayMember = "STAFF_CD"
        Me.cmb205LSR010C010.DisplayMemberEx = "STAFF_NM"
        Me.cmb205LSR010C010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb205LSR010C010.DropDownWidth = 204
        Me.cmb205LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb205LSR010C010.LinkControl = "lbl206LSR010C010"
        Me.cmb205LSR010C010.Location = New System.Drawing.Point(136, 326)
        Me.cmb205LSR010C010.MaxLength = 8
        Me.cmb205LSR010C010.Name = "cmb205LSR010C010"
        Me.cmb205LSR010C010.Size = New System.Drawing.Size(93, 23)
        Me.cmb205LSR010C010.StaffCombo = True
        Me.cmb205LSR010C010.TabIndex = 41
        Me.cmb205LSR010C010.ValueMember = "STAFF_CD"
        '
        'lbl192LSR010C010
        '
        Me.lbl192LSR010C010.AutoEllipsis = True
        Me.lbl192LSR010C010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl192LSR010C010.Location = New System.Drawing.Point(232, 246)
        Me.lbl192LSR010C010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl192LSR010C010.Name = "lbl192LSR010C010"
        Me.lbl192LSR010C010.Size = New System.Drawing.Size(135, 23)
        Me.lbl192LSR010C010.TabIndex = 32
        Me.lbl192LSR010C010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk207LSR010C010
        '
        Me.chk207LSR010C010.Comment = "帯出者名"
        Me.chk207LSR010C010.LinkControls = New String() {"txt208LSR010C010", "lik209LSR010C010"}
        Me.chk207LSR010C010.Location = New System.Drawing.Point(20, 353)
        Me.chk207LSR010C010.Name = "chk207LSR010C010"
        Me.chk207LSR010C010.Size = New System.Drawing.Size(106, 19)
        Me.chk207LSR010C010.TabIndex = 43
        Me.chk207LSR010C010.Text = "帯出者氏名"
        Me.chk207LSR010C010.UseVisualStyleBackColor = True
        '
        'cmb191LSR010C010
        '
        Me.cmb191LSR010C010.ColWidths = New String() {"8", "40"}
        Me.cmb191LSR010C010.DisplayMember = "STAFF_CD"
        Me.cmb191LSR010C010.DisplayMemberEx = "STAFF_NM"
        Me.cmb191LSR010C010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb191LSR010C010.DropDownWidth = 204
        Me.cmb191LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb191LSR010C010.LinkControl = "lbl192LSR010C010"
        Me.cmb191LSR010C010.Location = New System.Drawing.Point(136, 247)
        Me.cmb191LSR010C010.MaxLength = 8
        Me.cmb191LSR010C010.Name = "cmb191LSR010C010"
        Me.cmb191LSR010C010.Size = New System.Drawing.Size(93, 23)
        Me.cmb191LSR010C010.StaffCombo = True
        Me.cmb191LSR010C010.TabIndex = 31
        Me.cmb191LSR010C010.ValueMember = "STAFF_CD"
        '
        'chk203LSR010C010
        '
        Me.chk203LSR010C010.Comment = "帯出者コード"
        Me.chk203LSR010C010.LinkControls = New String() {"cmb205LSR010C010", "btn204LSR010C010"}
        Me.chk203LSR010C010.Location = New System.Drawing.Point(20, 327)
        Me.chk203LSR010C010.Name = "chk203LSR010C010"
        Me.chk203LSR010C010.Size = New System.Drawing.Size(19, 20)
        Me.chk203LSR010C010.TabIndex = 39
        Me.chk203LSR010C010.UseVisualStyleBackColor = True
        '
        'chk193LSR010C010
        '
        Me.chk193LSR010C010.Comment = "借用者名"
        Me.chk193LSR010C010.LinkControls = New String() {"txt194LSR010C010", "lik195LSR010C010"}
        Me.chk193LSR010C010.Location = New System.Drawing.Point(20, 275)
        Me.chk193LSR010C010.Name = "chk193LSR010C010"
        Me.chk193LSR010C010.Size = New System.Drawing.Size(106, 19)
        Me.chk193LSR010C010.TabIndex = 33
        Me.chk193LSR010C010.Text = "借用者氏名"
        Me.chk193LSR010C010.UseVisualStyleBackColor = True
        '
        'txt208LSR010C010
        '
        Me.txt208LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt208LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt208LSR010C010.Location = New System.Drawing.Point(136, 352)
        Me.txt208LSR010C010.MaxLength = 20
        Me.txt208LSR010C010.Name = "txt208LSR010C010"
        Me.txt208LSR010C010.Size = New System.Drawing.Size(172, 22)
        Me.txt208LSR010C010.TabIndex = 44
        '
        'chk189LSR010C010
        '
        Me.chk189LSR010C010.Comment = "借用者コード"
        Me.chk189LSR010C010.LinkControls = New String() {"cmb191LSR010C010", "btn190LSR010C010"}
        Me.chk189LSR010C010.Location = New System.Drawing.Point(20, 248)
        Me.chk189LSR010C010.Name = "chk189LSR010C010"
        Me.chk189LSR010C010.Size = New System.Drawing.Size(19, 20)
        Me.chk189LSR010C010.TabIndex = 29
        Me.chk189LSR010C010.UseVisualStyleBackColor = True
        '
        'txt194LSR010C010
        '
        Me.txt194LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt194LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt194LSR010C010.Location = New System.Drawing.Point(136, 273)
        Me.txt194LSR010C010.MaxLength = 20
        Me.txt194LSR010C010.Name = "txt194LSR010C010"
        Me.txt194LSR010C010.Size = New System.Drawing.Size(172, 22)
        Me.txt194LSR010C010.TabIndex = 34
        '
        'btn183LSR010C010
        '
        Me.btn183LSR010C010.Location = New System.Drawing.Point(37, 195)
        Me.btn183LSR010C010.Name = "btn183LSR010C010"
        Me.btn183LSR010C010.Size = New System.Drawing.Size(95, 23)
        Me.btn183LSR010C010.TabIndex = 23
        Me.btn183LSR010C010.TabStop = False
        Me.btn183LSR010C010.Text = "貸出取扱者"
        Me.btn183LSR010C010.UseVisualStyleBackColor = True
        '
        'lbl225LSR010C010
        '
        Me.lbl225LSR010C010.AutoEllipsis = True
        Me.lbl225LSR010C010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl225LSR010C010.Location = New System.Drawing.Point(773, 90)
        Me.lbl225LSR010C010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl225LSR010C010.Name = "lbl225LSR010C010"
        Me.lbl225LSR010C010.Size = New System.Drawing.Size(135, 23)
        Me.lbl225LSR010C010.TabIndex = 60
        Me.lbl225LSR010C010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl185LSR010C010
        '
        Me.lbl185LSR010C010.AutoEllipsis = True
        Me.lbl185LSR010C010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl185LSR010C010.Location = New System.Drawing.Point(232, 194)
        Me.lbl185LSR010C010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl185LSR010C010.Name = "lbl185LSR010C010"
        Me.lbl185LSR010C010.Size = New System.Drawing.Size(135, 23)
        Me.lbl185LSR010C010.TabIndex = 25
        Me.lbl185LSR010C010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb184LSR010C010
        '
        Me.cmb184LSR010C010.ColWidths = New String() {"8", "40"}
        Me.cmb184LSR010C010.DisplayMember = "STAFF_CD"
        Me.cmb184LSR010C010.DisplayMemberEx = "STAFF_NM"
        Me.cmb184LSR010C010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb184LSR010C010.DropDownWidth = 204
        Me.cmb184LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb184LSR010C010.LinkControl = "lbl185LSR010C010"
        Me.cmb184LSR010C010.Location = New System.Drawing.Point(136, 195)
        Me.cmb184LSR010C010.MaxLength = 8
        Me.cmb184LSR010C010.Name = "cmb184LSR010C010"
        Me.cmb184LSR010C010.Size = New System.Drawing.Size(93, 23)
        Me.cmb184LSR010C010.StaffCombo = True
        Me.cmb184LSR010C010.TabIndex = 24
        Me.cmb184LSR010C010.ValueMember = "STAFF_CD"
        '
        'cmb224LSR010C010
        '
        Me.cmb224LSR010C010.ColWidths = New String() {"8", "40"}
        Me.cmb224LSR010C010.DisplayMember = "STAFF_CD"
        Me.cmb224LSR010C010.DisplayMemberEx = "STAFF_NM"
        Me.cmb224LSR010C010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb224LSR010C010.DropDownWidth = 204
        Me.cmb224LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb224LSR010C010.LinkControl = "lbl225LSR010C010"
        Me.cmb224LSR010C010.Location = New System.Drawing.Point(676, 90)
        Me.cmb224LSR010C010.MaxLength = 8
        Me.cmb224LSR010C010.Name = "cmb224LSR010C010"
        Me.cmb224LSR010C010.Size = New System.Drawing.Size(93, 23)
        Me.cmb224LSR010C010.StaffCombo = True
        Me.cmb224LSR010C010.TabIndex = 59
        Me.cmb224LSR010C010.ValueMember = "STAFF_CD"
        '
        'cmb220LSR010C010
        '
        Me.cmb220LSR010C010.ColWidths = New String() {"8", "40"}
        Me.cmb220LSR010C010.DisplayMember = "STAFF_CD"
        Me.cmb220LSR010C010.DisplayMemberEx = "STAFF_NM"
        Me.cmb220LSR010C010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb220LSR010C010.DropDownWidth = 204
        Me.cmb220LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb220LSR010C010.LinkControl = "lbl221LSR010C010"
        Me.cmb220LSR010C010.Location = New System.Drawing.Point(676, 37)
        Me.cmb220LSR010C010.MaxLength = 8
        Me.cmb220LSR010C010.Name = "cmb220LSR010C010"
        Me.cmb220LSR010C010.Size = New System.Drawing.Size(93, 23)
        Me.cmb220LSR010C010.StaffCombo = True
        Me.cmb220LSR010C010.TabIndex = 52
        Me.cmb220LSR010C010.ValueMember = "STAFF_CD"
        '
        'dte181LSR010C010
        '
        Me.dte181LSR010C010.AutoSize = True
        Me.dte181LSR010C010.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.dte181LSR010C010.DateValue = New Date(CType(0, Long))
        Me.dte181LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte181LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte181LSR010C010.Location = New System.Drawing.Point(275, 168)
        Me.dte181LSR010C010.Margin = New System.Windows.Forms.Padding(0)
        Me.dte181LSR010C010.Name = "dte181LSR010C010"
        Me.dte181LSR010C010.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte181LSR010C010.Size = New System.Drawing.Size(115, 25)
        Me.dte181LSR010C010.TabIndex = 21
        '
        'dte177LSR010C010
        '
        Me.dte177LSR010C010.AutoSize = True
        Me.dte177LSR010C010.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.dte177LSR010C010.DateValue = New Date(CType(0, Long))
        Me.dte177LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte177LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte177LSR010C010.Location = New System.Drawing.Point(275, 142)
        Me.dte177LSR010C010.Margin = New System.Windows.Forms.Padding(0)
        Me.dte177LSR010C010.Name = "dte177LSR010C010"
        Me.dte177LSR010C010.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte177LSR010C010.Size = New System.Drawing.Size(115, 25)
        Me.dte177LSR010C010.TabIndex = 18
        '
        'dte173LSR010C010
        '
        Me.dte173LSR010C010.AutoSize = True
        Me.dte173LSR010C010.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.dte173LSR010C010.DateValue = New Date(CType(0, Long))
        Me.dte173LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte173LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte173LSR010C010.Location = New System.Drawing.Point(275, 116)
        Me.dte173LSR010C010.Margin = New System.Windows.Forms.Padding(0)
        Me.dte173LSR010C010.Name = "dte173LSR010C010"
        Me.dte173LSR010C010.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte173LSR010C010.Size = New System.Drawing.Size(115, 25)
        Me.dte173LSR010C010.TabIndex = 15
        '
        'dte217LSR010C010
        '
        Me.dte217LSR010C010.AutoSize = True
        Me.dte217LSR010C010.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.dte217LSR010C010.DateValue = New Date(CType(0, Long))
        Me.dte217LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte217LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte217LSR010C010.Location = New System.Drawing.Point(814, 10)
        Me.dte217LSR010C010.Margin = New System.Windows.Forms.Padding(0)
        Me.dte217LSR010C010.Name = "dte217LSR010C010"
        Me.dte217LSR010C010.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte217LSR010C010.Size = New System.Drawing.Size(115, 25)
        Me.dte217LSR010C010.TabIndex = 49
        '
        'dte215LSR010C010
        '
        Me.dte215LSR010C010.AutoSize = True
        Me.dte215LSR010C010.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.dte215LSR010C010.DateValue = New Date(CType(0, Long))
        Me.dte215LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte215LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte215LSR010C010.Location = New System.Drawing.Point(676, 10)
        Me.dte215LSR010C010.Margin = New System.Windows.Forms.Padding(0)
        Me.dte215LSR010C010.Name = "dte215LSR010C010"
        Me.dte215LSR010C010.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte215LSR010C010.Size = New System.Drawing.Size(115, 25)
        Me.dte215LSR010C010.TabIndex = 47
        Me.dte215LSR010C010.ToDateLinkControl = "dte217LSR010C010"
        '
        'dte179LSR010C010
        '
        Me.dte179LSR010C010.AutoSize = True
        Me.dte179LSR010C010.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.dte179LSR010C010.DateValue = New Date(CType(0, Long))
        Me.dte179LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte179LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte179LSR010C010.Location = New System.Drawing.Point(137, 168)
        Me.dte179LSR010C010.Margin = New System.Windows.Forms.Padding(0)
        Me.dte179LSR010C010.Name = "dte179LSR010C010"
        Me.dte179LSR010C010.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte179LSR010C010.Size = New System.Drawing.Size(115, 25)
        Me.dte179LSR010C010.TabIndex = 20
        Me.dte179LSR010C010.ToDateLinkControl = "dte181LSR010C010"
        '
        'dte175LSR010C010
        '
        Me.dte175LSR010C010.AutoSize = True
        Me.dte175LSR010C010.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.dte175LSR010C010.DateValue = New Date(CType(0, Long))
        Me.dte175LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte175LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte175LSR010C010.Location = New System.Drawing.Point(137, 142)
        Me.dte175LSR010C010.Margin = New System.Windows.Forms.Padding(0)
        Me.dte175LSR010C010.Name = "dte175LSR010C010"
        Me.dte175LSR010C010.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte175LSR010C010.Size = New System.Drawing.Size(115, 25)
        Me.dte175LSR010C010.TabIndex = 17
        Me.dte175LSR010C010.ToDateLinkControl = "dte177LSR010C010"
        '
        'chk182LSR010C010
        '
        Me.chk182LSR010C010.Comment = "貸出取扱者コード"
        Me.chk182LSR010C010.LinkControls = New String() {"cmb184LSR010C010", "btn183LSR010C010"}
        Me.chk182LSR010C010.Location = New System.Drawing.Point(20, 196)
        Me.chk182LSR010C010.Name = "chk182LSR010C010"
        Me.chk182LSR010C010.Size = New System.Drawing.Size(19, 20)
        Me.chk182LSR010C010.TabIndex = 22
        Me.chk182LSR010C010.UseVisualStyleBackColor = True
        '
        'chk222LSR010C010
        '
        Me.chk222LSR010C010.Comment = "返却取扱者コード"
        Me.chk222LSR010C010.LinkControls = New String() {"cmb224LSR010C010", "btn223LSR010C010"}
        Me.chk222LSR010C010.Location = New System.Drawing.Point(558, 92)
        Me.chk222LSR010C010.Name = "chk222LSR010C010"
        Me.chk222LSR010C010.Size = New System.Drawing.Size(19, 20)
        Me.chk222LSR010C010.TabIndex = 57
        Me.chk222LSR010C010.UseVisualStyleBackColor = True
        '
        'lbl216LSR010C010
        '
        Me.lbl216LSR010C010.AutoSize = True
        Me.lbl216LSR010C010.Location = New System.Drawing.Point(789, 15)
        Me.lbl216LSR010C010.Name = "lbl216LSR010C010"
        Me.lbl216LSR010C010.Size = New System.Drawing.Size(23, 15)
        Me.lbl216LSR010C010.TabIndex = 48
        Me.lbl216LSR010C010.Text = "～"
        '
        'chk218LSR010C010
        '
        Me.chk218LSR010C010.Comment = "返却者コード"
        Me.chk218LSR010C010.LinkControls = New String() {"cmb220LSR010C010", "btn219LSR010C010"}
        Me.chk218LSR010C010.Location = New System.Drawing.Point(558, 39)
        Me.chk218LSR010C010.Name = "chk218LSR010C010"
        Me.chk218LSR010C010.Size = New System.Drawing.Size(19, 20)
        Me.chk218LSR010C010.TabIndex = 50
        Me.chk218LSR010C010.UseVisualStyleBackColor = True
        '
        'chk214LSR010C010
        '
        Me.chk214LSR010C010.Comment = "返却日"
        Me.chk214LSR010C010.LinkControls = New String() {"dte215LSR010C010", "dte217LSR010C010"}
        Me.chk214LSR010C010.Location = New System.Drawing.Point(558, 13)
        Me.chk214LSR010C010.Name = "chk214LSR010C010"
        Me.chk214LSR010C010.Size = New System.Drawing.Size(74, 19)
        Me.chk214LSR010C010.TabIndex = 46
        Me.chk214LSR010C010.Text = "返却日"
        Me.chk214LSR010C010.UseVisualStyleBackColor = True
        '
        'chk167LSR010C010
        '
        Me.chk167LSR010C010.Comment = "所在場所コード"
        Me.chk167LSR010C010.LinkControls = New String() {"cmb168LSR010C010"}
        Me.chk167LSR010C010.Location = New System.Drawing.Point(20, 65)
        Me.chk167LSR010C010.Name = "chk167LSR010C010"
        Me.chk167LSR010C010.Size = New System.Drawing.Size(90, 19)
        Me.chk167LSR010C010.TabIndex = 7
        Me.chk167LSR010C010.Text = "貸出場所"
        Me.chk167LSR010C010.UseVisualStyleBackColor = True
        '
        'chk164LSR010C010
        '
        Me.chk164LSR010C010.Comment = "貸出目的コード"
        Me.chk164LSR010C010.LinkControls = New String() {"cmb165LSR010C010"}
        Me.chk164LSR010C010.Location = New System.Drawing.Point(20, 39)
        Me.chk164LSR010C010.Name = "chk164LSR010C010"
        Me.chk164LSR010C010.Size = New System.Drawing.Size(90, 19)
        Me.chk164LSR010C010.TabIndex = 4
        Me.chk164LSR010C010.Text = "貸出目的"
        Me.chk164LSR010C010.UseVisualStyleBackColor = True
        '
        'cmb165LSR010C010
        '
        Me.cmb165LSR010C010.ColWidths = New String() {"2", "20"}
        Me.cmb165LSR010C010.DisplayMember = "LENDAIM_CD"
        Me.cmb165LSR010C010.DisplayMemberEx = "LENDAIM_NM"
        Me.cmb165LSR010C010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb165LSR010C010.DropDownWidth = 164
        Me.cmb165LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb165LSR010C010.LinkControl = "lbl166LSR010C010"
        Me.cmb165LSR010C010.Location = New System.Drawing.Point(137, 37)
        Me.cmb165LSR010C010.MaxLength = 2
        Me.cmb165LSR010C010.Name = "cmb165LSR010C010"
        Me.cmb165LSR010C010.Size = New System.Drawing.Size(66, 23)
        Me.cmb165LSR010C010.TabIndex = 5
        Me.cmb165LSR010C010.ValueMember = "LENDAIM_CD"
        '
        'cmb168LSR010C010
        '
        Me.cmb168LSR010C010.ColWidths = New String() {"3", "20"}
        Me.cmb168LSR010C010.DisplayMember = "LCT_CD"
        Me.cmb168LSR010C010.DisplayMemberEx = "LCT_NM"
        Me.cmb168LSR010C010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb168LSR010C010.DropDownWidth = 170
        Me.cmb168LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb168LSR010C010.LinkControl = "lbl169LSR010C010"
        Me.cmb168LSR010C010.Location = New System.Drawing.Point(137, 63)
        Me.cmb168LSR010C010.MaxLength = 3
        Me.cmb168LSR010C010.Name = "cmb168LSR010C010"
        Me.cmb168LSR010C010.Size = New System.Drawing.Size(66, 23)
        Me.cmb168LSR010C010.TabIndex = 8
        Me.cmb168LSR010C010.ValueMember = "LCT_CD"
        '
        'lbl180LSR010C010
        '
        Me.lbl180LSR010C010.AutoSize = True
        Me.lbl180LSR010C010.Location = New System.Drawing.Point(250, 173)
        Me.lbl180LSR010C010.Name = "lbl180LSR010C010"
        Me.lbl180LSR010C010.Size = New System.Drawing.Size(23, 15)
        Me.lbl180LSR010C010.TabIndex = 20
        Me.lbl180LSR010C010.Text = "～"
        '
        'lbl166LSR010C010
        '
        Me.lbl166LSR010C010.AutoEllipsis = True
        Me.lbl166LSR010C010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl166LSR010C010.Location = New System.Drawing.Point(206, 37)
        Me.lbl166LSR010C010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl166LSR010C010.Name = "lbl166LSR010C010"
        Me.lbl166LSR010C010.Size = New System.Drawing.Size(170, 23)
        Me.lbl166LSR010C010.TabIndex = 6
        Me.lbl166LSR010C010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl176LSR010C010
        '
        Me.lbl176LSR010C010.AutoSize = True
        Me.lbl176LSR010C010.Location = New System.Drawing.Point(250, 147)
        Me.lbl176LSR010C010.Name = "lbl176LSR010C010"
        Me.lbl176LSR010C010.Size = New System.Drawing.Size(23, 15)
        Me.lbl176LSR010C010.TabIndex = 16
        Me.lbl176LSR010C010.Text = "～"
        '
        'chk178LSR010C010
        '
        Me.chk178LSR010C010.Comment = "返却督促日"
        Me.chk178LSR010C010.LinkControls = New String() {"dte179LSR010C010", "dte181LSR010C010"}
        Me.chk178LSR010C010.Location = New System.Drawing.Point(20, 171)
        Me.chk178LSR010C010.Name = "chk178LSR010C010"
        Me.chk178LSR010C010.Size = New System.Drawing.Size(106, 19)
        Me.chk178LSR010C010.TabIndex = 19
        Me.chk178LSR010C010.Text = "返却督促日"
        Me.chk178LSR010C010.UseVisualStyleBackColor = True
        '
        'chk174LSR010C010
        '
        Me.chk174LSR010C010.Comment = "返却予定日"
        Me.chk174LSR010C010.LinkControls = New String() {"dte175LSR010C010", "dte177LSR010C010"}
        Me.chk174LSR010C010.Location = New System.Drawing.Point(20, 145)
        Me.chk174LSR010C010.Name = "chk174LSR010C010"
        Me.chk174LSR010C010.Size = New System.Drawing.Size(106, 19)
        Me.chk174LSR010C010.TabIndex = 16
        Me.chk174LSR010C010.Text = "返却予定日"
        Me.chk174LSR010C010.UseVisualStyleBackColor = True
        '
        'lbl172LSR010C010
        '
        Me.lbl172LSR010C010.AutoSize = True
        Me.lbl172LSR010C010.Location = New System.Drawing.Point(250, 121)
        Me.lbl172LSR010C010.Name = "lbl172LSR010C010"
        Me.lbl172LSR010C010.Size = New System.Drawing.Size(23, 15)
        Me.lbl172LSR010C010.TabIndex = 12
        Me.lbl172LSR010C010.Text = "～"
        '
        'chk170LSR010C010
        '
        Me.chk170LSR010C010.Comment = "貸出日"
        Me.chk170LSR010C010.LinkControls = New String() {"dte171LSR010C010", "dte173LSR010C010"}
        Me.chk170LSR010C010.Location = New System.Drawing.Point(20, 119)
        Me.chk170LSR010C010.Name = "chk170LSR010C010"
        Me.chk170LSR010C010.Size = New System.Drawing.Size(74, 19)
        Me.chk170LSR010C010.TabIndex = 13
        Me.chk170LSR010C010.Text = "貸出日"
        Me.chk170LSR010C010.UseVisualStyleBackColor = True
        '
        'chk160LSR010C010
        '
        Me.chk160LSR010C010.Comment = "伝票コード"
        Me.chk160LSR010C010.LinkControls = New String() {"msk161LSR010C010", "msk163LSR010C010"}
        Me.chk160LSR010C010.Location = New System.Drawing.Point(20, 13)
        Me.chk160LSR010C010.Name = "chk160LSR010C010"
        Me.chk160LSR010C010.Size = New System.Drawing.Size(90, 19)
        Me.chk160LSR010C010.TabIndex = 0
        Me.chk160LSR010C010.Text = "伝票番号"
        Me.chk160LSR010C010.UseVisualStyleBackColor = True
        '
        'dte171LSR010C010
        '
        Me.dte171LSR010C010.AutoSize = True
        Me.dte171LSR010C010.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.dte171LSR010C010.DateValue = New Date(CType(0, Long))
        Me.dte171LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte171LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte171LSR010C010.Location = New System.Drawing.Point(137, 116)
        Me.dte171LSR010C010.Margin = New System.Windows.Forms.Padding(0)
        Me.dte171LSR010C010.Name = "dte171LSR010C010"
        Me.dte171LSR010C010.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte171LSR010C010.Size = New System.Drawing.Size(115, 25)
        Me.dte171LSR010C010.TabIndex = 14
        Me.dte171LSR010C010.ToDateLinkControl = "dte173LSR010C010"
        '
        'lik195LSR010C010
        '
        Me.lik195LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lik195LSR010C010.LinkNextFocusControl = "txt194LSR010C010"
        Me.lik195LSR010C010.Location = New System.Drawing.Point(314, 273)
        Me.lik195LSR010C010.Margin = New System.Windows.Forms.Padding(4)
        Me.lik195LSR010C010.Name = "lik195LSR010C010"
        Me.lik195LSR010C010.Size = New System.Drawing.Size(193, 22)
        Me.lik195LSR010C010.TabIndex = 35
        '
        'lik209LSR010C010
        '
        Me.lik209LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lik209LSR010C010.LinkNextFocusControl = "txt208LSR010C010"
        Me.lik209LSR010C010.Location = New System.Drawing.Point(314, 352)
        Me.lik209LSR010C010.Margin = New System.Windows.Forms.Padding(4)
        Me.lik209LSR010C010.Name = "lik209LSR010C010"
        Me.lik209LSR010C010.Size = New System.Drawing.Size(193, 22)
        Me.lik209LSR010C010.TabIndex = 45
        '
        'chk271LSR010C010
        '
        Me.chk271LSR010C010.Comment = "永久保存"
        Me.chk271LSR010C010.LinkControls = New String() {"cmb272LSR010C010"}
        Me.chk271LSR010C010.Location = New System.Drawing.Point(16, 244)
        Me.chk271LSR010C010.Name = "chk271LSR010C010"
        Me.chk271LSR010C010.Size = New System.Drawing.Size(106, 18)
        Me.chk271LSR010C010.TabIndex = 55
        Me.chk271LSR010C010.Text = "永久保存"
        Me.chk271LSR010C010.UseVisualStyleBackColor = True
        '
        'cmb272LSR010C010
        '
        Me.cmb272LSR010C010.AutoCompleteCustomSource.AddRange(New String() {"はい", "いいえ"})
        Me.cmb272LSR010C010.ColWidths = New String() {"2", "20"}
        Me.cmb272LSR010C010.DisplayMember = "KEEPLCT_CD"
        Me.cmb272LSR010C010.DisplayMemberEx = "KEEPLCT_NM"
        Me.cmb272LSR010C010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb272LSR010C010.DropDownWidth = 164
        Me.cmb272LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb272LSR010C010.LinkControl = ""
        Me.cmb272LSR010C010.Location = New System.Drawing.Point(133, 242)
        Me.cmb272LSR010C010.MaxLength = 3
        Me.cmb272LSR010C010.Name = "cmb272LSR010C010"
        Me.cmb272LSR010C010.Size = New System.Drawing.Size(66, 23)
        Me.cmb272LSR010C010.TabIndex = 56
        Me.cmb272LSR010C010.ValueMember = "KEEPLCT_CD"
        '
        'LSR010C010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Margin = New System.Windows.Forms.Padding(3, 38, 0, 0)
        Me.Name = "LSR010C010"
        Me.Size = New System.Drawing.Size(1139, 500)
        Me.tab001LSR000C010.ResumeLayout(False)
        Me.tpg001LSR010C010.ResumeLayout(False)
        Me.tpg001LSR010C010.PerformLayout()
        Me.tpg049LSR010C010.ResumeLayout(False)
        Me.tpg049LSR010C010.PerformLayout()
        Me.pnl050LSR010C010.ResumeLayout(False)
        Me.pnl050LSR010C010.PerformLayout()
        Me.pnl071LSR010C010.ResumeLayout(False)
        Me.pnl054LSR010C010.ResumeLayout(False)
        Me.pnl058LSR010C010.ResumeLayout(False)
        Me.pnl058LSR010C010.PerformLayout()
        Me.pnl066LSR010C010.ResumeLayout(False)
        Me.pnl066LSR010C010.PerformLayout()
        Me.pnl075LSR010C010.ResumeLayout(False)
        Me.pnl075LSR010C010.PerformLayout()
        Me.pnl083LSR010C010.ResumeLayout(False)
        Me.pnl083LSR010C010.PerformLayout()
        Me.tpg159LSR010C010.ResumeLayout(False)
        Me.tpg159LSR010C010.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
