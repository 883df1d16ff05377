Partial Public Class LSR010C010
    Inherits LSR000C010

    '''<summary>
    ''' コンポーネント デザイナーで必要です。
    '''</summary>
    '''<remarks></remarks>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()

        '
        'pnl050LSR010C010
        '
        Me.pnl050LSR010C010.Controls.Add(Me.pnl066LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.pnl075LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.pnl083LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.lik106LSR010C010)
        Me.pnl050LSR010C010.Controls.Add(Me.lik113LSR010C010)
        Me.pnl050LSR010C010.Location = New System.Drawing.Point(3, 3)
        Me.pnl050LSR010C010.Name = "pnl050LSR010C010"
        Me.pnl050LSR010C010.Size = New System.Drawing.Size(1093, 274)
        Me.pnl050LSR010C010.TabIndex = 0
        '
        'btn268LSR010C010
        '
        Me.btn268LSR010C010.Location = New System.Drawing.Point(33, 6)
        Me.btn268LSR010C010.Name = "btn268LSR010C010"
        Me.btn268LSR010C010.Size = New System.Drawing.Size(90, 23)
        Me.btn268LSR010C010.TabIndex = 30
        Me.btn268LSR010C010.TabStop = False
        Me.btn268LSR010C010.Text = "管理物"
        Me.btn268LSR010C010.UseVisualStyleBackColor = True
        '
        'lbl053LSR010C010
        '
        Me.lbl053LSR010C010.AutoEllipsis = True
        Me.lbl053LSR010C010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl053LSR010C010.Location = New System.Drawing.Point(202, 7)
        Me.lbl053LSR010C010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl053LSR010C010.Name = "lbl053LSR010C010"
        Me.lbl053LSR010C010.Size = New System.Drawing.Size(170, 23)
        Me.lbl053LSR010C010.TabIndex = 2
        Me.lbl053LSR010C010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt135LSR010C010
        '
        Me.txt135LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt135LSR010C010.Location = New System.Drawing.Point(335, 190)
        Me.txt135LSR010C010.MaxLength = 20
        Me.txt135LSR010C010.Name = "txt135LSR010C010"
        Me.txt135LSR010C010.Size = New System.Drawing.Size(175, 22)
        Me.txt135LSR010C010.TabIndex = 27
        '
        'txt133LSR010C010
        '
        Me.txt133LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt133LSR010C010.Location = New System.Drawing.Point(133, 190)
        Me.txt133LSR010C010.MaxLength = 20
        Me.txt133LSR010C010.Name = "txt133LSR010C010"
        Me.txt133LSR010C010.Size = New System.Drawing.Size(175, 22)
        Me.txt133LSR010C010.TabIndex = 25
        '
        'pnl071LSR010C010
        '
        Me.pnl071LSR010C010.Controls.Add(Me.btn270LSR010C010)
        Me.pnl071LSR010C010.Controls.Add(Me.chk072LSR010C010)
        Me.pnl071LSR010C010.Controls.Add(Me.lbl074LSR010C010)
        Me.pnl071LSR010C010.Controls.Add(Me.cmb073LSR010C010)
        Me.pnl071LSR010C010.Location = New System.Drawing.Point(2, 56)
        Me.pnl071LSR010C010.Name = "pnl071LSR010C010"
        Me.pnl071LSR010C010.Size = New System.Drawing.Size(540, 29)
        Me.pnl071LSR010C010.TabIndex = 6
        '
        'btn270LSR010C010
        '
        Me.btn270LSR010C010.Location = New System.Drawing.Point(31, 2)
        Me.btn270LSR010C010.Name = "btn270LSR010C010"
        Me.btn270LSR010C010.Size = New System.Drawing.Size(90, 23)
        Me.btn270LSR010C010.TabIndex = 34
        Me.btn270LSR010C010.TabStop = False
        Me.btn270LSR010C010.Text = C_DIV2TITLE
        Me.btn270LSR010C010.UseVisualStyleBackColor = True
        '
        'chk072LSR010C010
        '
        Me.chk072LSR010C010.Comment = "区分２コード"
        Me.chk072LSR010C010.LinkControls = New String() {"cmb073LSR010C010", "btn270LSR010C010"}
        Me.chk072LSR010C010.Location = New System.Drawing.Point(14, 5)
        Me.chk072LSR010C010.Name = "chk072LSR010C010"
        Me.chk072LSR010C010.Size = New System.Drawing.Size(16, 18)
        Me.chk072LSR010C010.TabIndex = 0
        Me.chk072LSR010C010.UseVisualStyleBackColor = True
        '
        'lbl074LSR010C010
        '
        Me.lbl074LSR010C010.AutoEllipsis = True
        Me.lbl074LSR010C010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl074LSR010C010.Location = New System.Drawing.Point(200, 3)
        Me.lbl074LSR010C010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl074LSR010C010.Name = "lbl074LSR010C010"
        Me.lbl074LSR010C010.Size = New System.Drawing.Size(170, 23)
        Me.lbl074LSR010C010.TabIndex = 2
        Me.lbl074LSR010C010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb073LSR010C010
        '
        Me.cmb073LSR010C010.ColWidths = New String() {"2", "20"}
        Me.cmb073LSR010C010.DisplayMember = "DIV2_CD"
        Me.cmb073LSR010C010.DisplayMemberEx = "DIV2_NM"
        Me.cmb073LSR010C010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb073LSR010C010.DropDownWidth = 164
        Me.cmb073LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb073LSR010C010.LinkControl = "lbl074LSR010C010"
        Me.cmb073LSR010C010.Location = New System.Drawing.Point(131, 3)
        Me.cmb073LSR010C010.MaxLength = 2
        Me.cmb073LSR010C010.Name = "cmb073LSR010C010"
        Me.cmb073LSR010C010.Size = New System.Drawing.Size(66, 23)
        Me.cmb073LSR010C010.TabIndex = 1
        Me.cmb073LSR010C010.ValueMember = "DIV2_CD"
        '
        'lbl134LSR010C010
        '
        Me.lbl134LSR010C010.AutoSize = True
        Me.lbl134LSR010C010.Location = New System.Drawing.Point(310, 193)
        Me.lbl134LSR010C010.Name = "lbl134LSR010C010"
        Me.lbl134LSR010C010.Size = New System.Drawing.Size(23, 15)
        Me.lbl134LSR010C010.TabIndex = 26
        Me.lbl134LSR010C010.Text = "～"
        '
        'txt112LSR010C010
        '
        Me.txt112LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt112LSR010C010.Location = New System.Drawing.Point(671, 86)
        Me.txt112LSR010C010.MaxLength = 20
        Me.txt112LSR010C010.Name = "txt112LSR010C010"
        Me.txt112LSR010C010.Size = New System.Drawing.Size(172, 22)
        Me.txt112LSR010C010.TabIndex = 42
        '
        'chk132LSR010C010
        '
        Me.chk132LSR010C010.Comment = C_BYOREKITITLE
        Me.chk132LSR010C010.LinkControls = New String() {"txt133LSR010C010", "txt135LSR010C010"}
        Me.chk132LSR010C010.Location = New System.Drawing.Point(16, 191)
        Me.chk132LSR010C010.Name = "chk132LSR010C010"
        Me.chk132LSR010C010.Size = New System.Drawing.Size(106, 18)
        Me.chk132LSR010C010.TabIndex = 24
        Me.chk132LSR010C010.Text = C_BYOREKITITLE
        Me.chk132LSR010C010.UseVisualStyleBackColor = True
        '
        'chk111LSR010C010
        '
        Me.chk111LSR010C010.Comment = "管理物テキスト２"
        Me.chk111LSR010C010.LinkControls = New String() {"txt112LSR010C010", "lik113LSR010C010"}
        Me.chk111LSR010C010.Location = New System.Drawing.Point(554, 87)
        Me.chk111LSR010C010.Name = "chk111LSR010C010"
        Me.chk111LSR010C010.Size = New System.Drawing.Size(106, 18)
        Me.chk111LSR010C010.TabIndex = 41
        Me.chk111LSR010C010.Text = C_MNGITEMTEXT2TITLE
        Me.chk111LSR010C010.UseVisualStyleBackColor = True
        '
        'txt141LSR010C010
        '
        Me.txt141LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt141LSR010C010.Location = New System.Drawing.Point(671, 216)
        Me.txt141LSR010C010.MaxLength = 100
        Me.txt141LSR010C010.Name = "txt141LSR010C010"
        Me.txt141LSR010C010.Size = New System.Drawing.Size(408, 22)
        Me.txt141LSR010C010.TabIndex = 53
        '
        'txt105LSR010C010
        '
        Me.txt105LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt105LSR010C010.Location = New System.Drawing.Point(671, 60)
        Me.txt105LSR010C010.MaxLength = 20
        Me.txt105LSR010C010.Name = "txt105LSR010C010"
        Me.txt105LSR010C010.Size = New System.Drawing.Size(172, 22)
        Me.txt105LSR010C010.TabIndex = 39
        '
        'chk140LSR010C010
        '
        Me.chk140LSR010C010.Comment = "管理物テキスト３"
        Me.chk140LSR010C010.LinkControls = New String() {"txt141LSR010C010", "lik142LSR010C010"}
        Me.chk140LSR010C010.Location = New System.Drawing.Point(554, 217)
        Me.chk140LSR010C010.Name = "chk140LSR010C010"
        Me.chk140LSR010C010.Size = New System.Drawing.Size(106, 18)
        Me.chk140LSR010C010.TabIndex = 52
        Me.chk140LSR010C010.Text = C_MNGITEMTEXT3TITLE
        Me.chk140LSR010C010.UseVisualStyleBackColor = True
        '
        'chk104LSR010C010
        '
        Me.chk104LSR010C010.Comment = "管理物テキスト１"
        Me.chk104LSR010C010.LinkControls = New String() {"txt105LSR010C010", "lik106LSR010C010"}
        Me.chk104LSR010C010.Location = New System.Drawing.Point(554, 62)
        Me.chk104LSR010C010.Name = "chk104LSR010C010"
        Me.chk104LSR010C010.Size = New System.Drawing.Size(106, 18)
        Me.chk104LSR010C010.TabIndex = 38
        Me.chk104LSR010C010.Text = C_MNGITEMTEXT1TITLE
        Me.chk104LSR010C010.UseVisualStyleBackColor = True
        '
        'dte103LSR010C010
        '
        Me.dte103LSR010C010.DateValue = New Date(CType(0, Long))
        Me.dte103LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte103LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte103LSR010C010.Location = New System.Drawing.Point(271, 162)
        Me.dte103LSR010C010.Margin = New System.Windows.Forms.Padding(0)
        Me.dte103LSR010C010.Name = "dte103LSR010C010"
        Me.dte103LSR010C010.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte103LSR010C010.Size = New System.Drawing.Size(111, 24)
        Me.dte103LSR010C010.TabIndex = 23
        '
        'dte099LSR010C010
        '
        Me.dte099LSR010C010.DateValue = New Date(CType(0, Long))
        Me.dte099LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte099LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte099LSR010C010.Location = New System.Drawing.Point(271, 136)
        Me.dte099LSR010C010.Margin = New System.Windows.Forms.Padding(0)
        Me.dte099LSR010C010.Name = "dte099LSR010C010"
        Me.dte099LSR010C010.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte099LSR010C010.Size = New System.Drawing.Size(111, 24)
        Me.dte099LSR010C010.TabIndex = 19
        '
        'dte101LSR010C010
        '
        Me.dte101LSR010C010.DateValue = New Date(CType(0, Long))
        Me.dte101LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte101LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte101LSR010C010.Location = New System.Drawing.Point(133, 162)
        Me.dte101LSR010C010.Margin = New System.Windows.Forms.Padding(0)
        Me.dte101LSR010C010.Name = "dte101LSR010C010"
        Me.dte101LSR010C010.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte101LSR010C010.Size = New System.Drawing.Size(111, 24)
        Me.dte101LSR010C010.TabIndex = 21
        Me.dte101LSR010C010.ToDateLinkControl = "dte103LSR010C010"
        '
        'dte097LSR010C010
        '
        Me.dte097LSR010C010.DateValue = New Date(CType(0, Long))
        Me.dte097LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte097LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte097LSR010C010.Location = New System.Drawing.Point(133, 136)
        Me.dte097LSR010C010.Margin = New System.Windows.Forms.Padding(0)
        Me.dte097LSR010C010.Name = "dte097LSR010C010"
        Me.dte097LSR010C010.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte097LSR010C010.Size = New System.Drawing.Size(111, 24)
        Me.dte097LSR010C010.TabIndex = 17
        Me.dte097LSR010C010.ToDateLinkControl = "dte099LSR010C010"
        '
        'lbl102LSR010C010
        '
        Me.lbl102LSR010C010.AutoSize = True
        Me.lbl102LSR010C010.Location = New System.Drawing.Point(246, 167)
        Me.lbl102LSR010C010.Name = "lbl102LSR010C010"
        Me.lbl102LSR010C010.Size = New System.Drawing.Size(23, 15)
        Me.lbl102LSR010C010.TabIndex = 22
        Me.lbl102LSR010C010.Text = "～"
        '
        'lik142LSR010C010
        '
        Me.lik142LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lik142LSR010C010.LinkNextFocusControl = "txt141LSR010C010"
        Me.lik142LSR010C010.Location = New System.Drawing.Point(671, 241)
        Me.lik142LSR010C010.Margin = New System.Windows.Forms.Padding(4)
        Me.lik142LSR010C010.Name = "lik142LSR010C010"
        Me.lik142LSR010C010.Size = New System.Drawing.Size(193, 22)
        Me.lik142LSR010C010.TabIndex = 54
        '
        'lbl098LSR010C010
        '
        Me.lbl098LSR010C010.AutoSize = True
        Me.lbl098LSR010C010.Location = New System.Drawing.Point(246, 141)
        Me.lbl098LSR010C010.Name = "lbl098LSR010C010"
        Me.lbl098LSR010C010.Size = New System.Drawing.Size(23, 15)
        Me.lbl098LSR010C010.TabIndex = 18
        Me.lbl098LSR010C010.Text = "～"
        '
        'chk100LSR010C010
        '
        Me.chk100LSR010C010.Comment = C_DATE2TITLE
        Me.chk100LSR010C010.LinkControls = New String() {"dte101LSR010C010", "dte103LSR010C010"}
        Me.chk100LSR010C010.Location = New System.Drawing.Point(16, 165)
        Me.chk100LSR010C010.Name = "chk100LSR010C010"
        Me.chk100LSR010C010.Size = New System.Drawing.Size(106, 18)
        Me.chk100LSR010C010.TabIndex = 20
        Me.chk100LSR010C010.Text = C_DATE2TITLE
        Me.chk100LSR010C010.UseVisualStyleBackColor = True
        '
        'chk096LSR010C010
        '
        Me.chk096LSR010C010.Comment = C_DATE1TITLE
        Me.chk096LSR010C010.LinkControls = New String() {"dte097LSR010C010", "dte099LSR010C010"}
        Me.chk096LSR010C010.Location = New System.Drawing.Point(16, 139)
        Me.chk096LSR010C010.Name = "chk096LSR010C010"
        Me.chk096LSR010C010.Size = New System.Drawing.Size(106, 18)
        Me.chk096LSR010C010.TabIndex = 16
        Me.chk096LSR010C010.Text = C_DATE1TITLE
        Me.chk096LSR010C010.UseVisualStyleBackColor = True
        '
        'btn137LSR010C010
        '
        Me.btn137LSR010C010.Location = New System.Drawing.Point(33, 215)
        Me.btn137LSR010C010.Name = "btn137LSR010C010"
        Me.btn137LSR010C010.Size = New System.Drawing.Size(90, 23)
        Me.btn137LSR010C010.TabIndex = 29
        Me.btn137LSR010C010.TabStop = False
        Me.btn137LSR010C010.Text = "医師"
        Me.btn137LSR010C010.UseVisualStyleBackColor = True
        '
        'chk130LSR010C010
        '
        Me.chk130LSR010C010.Comment = "管理物チェック４"
        Me.chk130LSR010C010.LinkControls = New String() {"cmb131LSR010C010"}
        Me.chk130LSR010C010.Location = New System.Drawing.Point(554, 191)
        Me.chk130LSR010C010.Name = "chk130LSR010C010"
        Me.chk130LSR010C010.Size = New System.Drawing.Size(106, 18)
        Me.chk130LSR010C010.TabIndex = 50
        Me.chk130LSR010C010.Text = C_MNGITEMCHK4TITLE
        Me.chk130LSR010C010.UseVisualStyleBackColor = True
        '
        'chk128LSR010C010
        '
        Me.chk128LSR010C010.Comment = "管理物チェック３"
        Me.chk128LSR010C010.LinkControls = New String() {"cmb129LSR010C010"}
        Me.chk128LSR010C010.Location = New System.Drawing.Point(554, 165)
        Me.chk128LSR010C010.Name = "chk128LSR010C010"
        Me.chk128LSR010C010.Size = New System.Drawing.Size(106, 18)
        Me.chk128LSR010C010.TabIndex = 48
        Me.chk128LSR010C010.Text = C_MNGITEMCHK3TITLE
        Me.chk128LSR010C010.UseVisualStyleBackColor = True
        '
        'chk126LSR010C010
        '
        Me.chk126LSR010C010.Comment = "管理物チェック２"
        Me.chk126LSR010C010.LinkControls = New String() {"cmb127LSR010C010"}
        Me.chk126LSR010C010.Location = New System.Drawing.Point(554, 139)
        Me.chk126LSR010C010.Name = "chk126LSR010C010"
        Me.chk126LSR010C010.Size = New System.Drawing.Size(106, 18)
        Me.chk126LSR010C010.TabIndex = 46
        Me.chk126LSR010C010.Text = C_MNGITEMCHK2TITLE
        Me.chk126LSR010C010.UseVisualStyleBackColor = True
        '
        'lbl139LSR010C010
        '
        Me.lbl139LSR010C010.AutoEllipsis = True
        Me.lbl139LSR010C010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl139LSR010C010.Location = New System.Drawing.Point(229, 215)
        Me.lbl139LSR010C010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl139LSR010C010.Name = "lbl139LSR010C010"
        Me.lbl139LSR010C010.Size = New System.Drawing.Size(135, 23)
        Me.lbl139LSR010C010.TabIndex = 31
        Me.lbl139LSR010C010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk124LSR010C010
        '
        Me.chk124LSR010C010.Comment = "管理物チェック１"
        Me.chk124LSR010C010.LinkControls = New String() {"cmb125LSR010C010"}
        Me.chk124LSR010C010.Location = New System.Drawing.Point(554, 113)
        Me.chk124LSR010C010.Name = "chk124LSR010C010"
        Me.chk124LSR010C010.Size = New System.Drawing.Size(106, 18)
        Me.chk124LSR010C010.TabIndex = 44
        Me.chk124LSR010C010.Text = C_MNGITEMCHK1TITLE
        Me.chk124LSR010C010.UseVisualStyleBackColor = True
        '
        'cmb138LSR010C010
        '
        Me.cmb138LSR010C010.ColWidths = New String() {"8", "40"}
        Me.cmb138LSR010C010.DisplayMember = "STAFF_CD"
        Me.cmb138LSR010C010.DisplayMemberEx = "STAFF_NM"
        Me.cmb138LSR010C010.DoctorFlg = True
        Me.cmb138LSR010C010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb138LSR010C010.DropDownWidth = 204
        Me.cmb138LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb138LSR010C010.LinkControl = "lbl139LSR010C010"
        Me.cmb138LSR010C010.Location = New System.Drawing.Point(133, 215)
        Me.cmb138LSR010C010.MaxLength = 8
        Me.cmb138LSR010C010.Name = "cmb138LSR010C010"
        Me.cmb138LSR010C010.Size = New System.Drawing.Size(93, 23)
        Me.cmb138LSR010C010.StaffCombo = True
        Me.cmb138LSR010C010.TabIndex = 30
        Me.cmb138LSR010C010.ValueMember = "STAFF_CD"
        '
        'chk121LSR010C010
        '
        Me.chk121LSR010C010.Comment = "管理物コンボ２"
        Me.chk121LSR010C010.LinkControls = New String() {"cmb122LSR010C010"}
        Me.chk121LSR010C010.Location = New System.Drawing.Point(554, 36)
        Me.chk121LSR010C010.Name = "chk121LSR010C010"
        Me.chk121LSR010C010.Size = New System.Drawing.Size(106, 18)
        Me.chk121LSR010C010.TabIndex = 35
        Me.chk121LSR010C010.Text = C_MNGITEMCMB2TITLE
        Me.chk121LSR010C010.UseVisualStyleBackColor = True
        '
        'chk118LSR010C010
        '
        Me.chk118LSR010C010.Comment = "管理物コンボ１"
        Me.chk118LSR010C010.LinkControls = New String() {"cmb119LSR010C010"}
        Me.chk118LSR010C010.Location = New System.Drawing.Point(554, 9)
        Me.chk118LSR010C010.Name = "chk118LSR010C010"
        Me.chk118LSR010C010.Size = New System.Drawing.Size(106, 18)
        Me.chk118LSR010C010.TabIndex = 32
        Me.chk118LSR010C010.Text = C_MNGITEMCMB1TITLE
        Me.chk118LSR010C010.UseVisualStyleBackColor = True
        '
        'chk136LSR010C010
        '
        Me.chk136LSR010C010.Comment = "医師コード"
        Me.chk136LSR010C010.LinkControls = New String() {"cmb138LSR010C010", "btn137LSR010C010"}
        Me.chk136LSR010C010.Location = New System.Drawing.Point(16, 216)
        Me.chk136LSR010C010.Name = "chk136LSR010C010"
        Me.chk136LSR010C010.Size = New System.Drawing.Size(19, 20)
        Me.chk136LSR010C010.TabIndex = 28
        Me.chk136LSR010C010.UseVisualStyleBackColor = True
        '
        'chk088LSR010C010
        '
        Me.chk088LSR010C010.Comment = "管理状況コード"
        Me.chk088LSR010C010.LinkControls = New String() {"cmb089LSR010C010", "cmb091LSR010C010"}
        Me.chk088LSR010C010.Location = New System.Drawing.Point(16, 87)
        Me.chk088LSR010C010.Name = "chk088LSR010C010"
        Me.chk088LSR010C010.Size = New System.Drawing.Size(106, 18)
        Me.chk088LSR010C010.TabIndex = 9
        Me.chk088LSR010C010.Text = "管理状況"
        Me.chk088LSR010C010.UseVisualStyleBackColor = True
        '
        'chk092LSR010C010
        '
        Me.chk092LSR010C010.Comment = "保管場所コード"
        Me.chk092LSR010C010.LinkControls = New String() {"cmb093LSR010C010", "cmb095LSR010C010"}
        Me.chk092LSR010C010.Location = New System.Drawing.Point(16, 113)
        Me.chk092LSR010C010.Name = "chk092LSR010C010"
        Me.chk092LSR010C010.Size = New System.Drawing.Size(106, 18)
        Me.chk092LSR010C010.TabIndex = 12
        Me.chk092LSR010C010.Text = "保管場所"
        Me.chk092LSR010C010.UseVisualStyleBackColor = True
        '
        'cmb052LSR010C010
        '
        Me.cmb052LSR010C010.ColWidths = New String() {"3", "20"}
        Me.cmb052LSR010C010.DisplayMember = "MNGITEM_CD"
        Me.cmb052LSR010C010.DisplayMemberEx = "MNGITEM_NM"
        Me.cmb052LSR010C010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb052LSR010C010.DropDownWidth = 164
        Me.cmb052LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb052LSR010C010.LinkControl = "lbl053LSR010C010"
        Me.cmb052LSR010C010.Location = New System.Drawing.Point(133, 7)
        Me.cmb052LSR010C010.MaxLength = 3
        Me.cmb052LSR010C010.Name = "cmb052LSR010C010"
        Me.cmb052LSR010C010.Size = New System.Drawing.Size(66, 23)
        Me.cmb052LSR010C010.TabIndex = 1
        Me.cmb052LSR010C010.ValueMember = "MNGITEM_CD"
        '
        'cmb131LSR010C010
        '
        Me.cmb131LSR010C010.ColWidths = New String() {"0", "6"}
        Me.cmb131LSR010C010.DisplayMember = C_CHECK_NM
        Me.cmb131LSR010C010.DisplayMemberEx = Nothing
        Me.cmb131LSR010C010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb131LSR010C010.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb131LSR010C010.DropDownWidth = 69
        Me.cmb131LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.cmb131LSR010C010.Location = New System.Drawing.Point(671, 189)
        Me.cmb131LSR010C010.MaxLength = 2
        Me.cmb131LSR010C010.Name = "cmb131LSR010C010"
        Me.cmb131LSR010C010.Required = True
        Me.cmb131LSR010C010.Size = New System.Drawing.Size(81, 23)
        Me.cmb131LSR010C010.TabIndex = 51
        Me.cmb131LSR010C010.ValueMember = C_CHECK_CD
        '
        'cmb095LSR010C010
        '
        Me.cmb095LSR010C010.ColWidths = New String() {"0", "4"}
        Me.cmb095LSR010C010.DisplayMember = C_CONDITION_NM
        Me.cmb095LSR010C010.DisplayMemberEx = C_CONDITION_NM
        Me.cmb095LSR010C010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb095LSR010C010.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb095LSR010C010.DropDownWidth = 48
        Me.cmb095LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.cmb095LSR010C010.Location = New System.Drawing.Point(378, 112)
        Me.cmb095LSR010C010.MaxLength = 2
        Me.cmb095LSR010C010.Name = "cmb095LSR010C010"
        Me.cmb095LSR010C010.Size = New System.Drawing.Size(66, 23)
        Me.cmb095LSR010C010.TabIndex = 15
        Me.cmb095LSR010C010.ValueMember = C_CONDITION_CD
        '
        'cmb091LSR010C010
        '
        Me.cmb091LSR010C010.ColWidths = New String() {"0", "4"}
        Me.cmb091LSR010C010.DisplayMember = C_CONDITION_NM
        Me.cmb091LSR010C010.DisplayMemberEx = ""
        Me.cmb091LSR010C010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb091LSR010C010.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb091LSR010C010.DropDownWidth = 48
        Me.cmb091LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.cmb091LSR010C010.Location = New System.Drawing.Point(378, 86)
        Me.cmb091LSR010C010.MaxLength = 2
        Me.cmb091LSR010C010.Name = "cmb091LSR010C010"
        Me.cmb091LSR010C010.Size = New System.Drawing.Size(66, 23)
        Me.cmb091LSR010C010.TabIndex = 11
        Me.cmb091LSR010C010.ValueMember = C_CONDITION_CD
        '
        'cmb093LSR010C010
        '
        Me.cmb093LSR010C010.ColWidths = New String() {"2", "20"}
        Me.cmb093LSR010C010.DisplayMember = "KEEPLCT_CD"
        Me.cmb093LSR010C010.DisplayMemberEx = "KEEPLCT_NM"
        Me.cmb093LSR010C010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb093LSR010C010.DropDownWidth = 164
        Me.cmb093LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb093LSR010C010.LinkControl = "lbl094LSR010C010"
        Me.cmb093LSR010C010.Location = New System.Drawing.Point(133, 111)
        Me.cmb093LSR010C010.MaxLength = 3
        Me.cmb093LSR010C010.Name = "cmb093LSR010C010"
        Me.cmb093LSR010C010.Size = New System.Drawing.Size(66, 23)
        Me.cmb093LSR010C010.TabIndex = 13
        Me.cmb093LSR010C010.ValueMember = "KEEPLCT_CD"
        '
        'cmb129LSR010C010
        '
        Me.cmb129LSR010C010.ColWidths = New String() {"0", "6"}
        Me.cmb129LSR010C010.DisplayMember = C_CHECK_NM
        Me.cmb129LSR010C010.DisplayMemberEx = Nothing
        Me.cmb129LSR010C010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb129LSR010C010.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb129LSR010C010.DropDownWidth = 69
        Me.cmb129LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.cmb129LSR010C010.Location = New System.Drawing.Point(671, 163)
        Me.cmb129LSR010C010.MaxLength = 2
        Me.cmb129LSR010C010.Name = "cmb129LSR010C010"
        Me.cmb129LSR010C010.Required = True
        Me.cmb129LSR010C010.Size = New System.Drawing.Size(81, 23)
        Me.cmb129LSR010C010.TabIndex = 49
        Me.cmb129LSR010C010.ValueMember = C_CHECK_CD
        '
        'cmb127LSR010C010
        '
        Me.cmb127LSR010C010.ColWidths = New String() {"0", "6"}
        Me.cmb127LSR010C010.DisplayMember = C_CHECK_NM
        Me.cmb127LSR010C010.DisplayMemberEx = Nothing
        Me.cmb127LSR010C010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb127LSR010C010.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb127LSR010C010.DropDownWidth = 69
        Me.cmb127LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.cmb127LSR010C010.Location = New System.Drawing.Point(671, 137)
        Me.cmb127LSR010C010.MaxLength = 2
        Me.cmb127LSR010C010.Name = "cmb127LSR010C010"
        Me.cmb127LSR010C010.Required = True
        Me.cmb127LSR010C010.Size = New System.Drawing.Size(81, 23)
        Me.cmb127LSR010C010.TabIndex = 47
        Me.cmb127LSR010C010.ValueMember = C_CHECK_CD
        '
        'cmb125LSR010C010
        '
        Me.cmb125LSR010C010.ColWidths = New String() {"0", "6"}
        Me.cmb125LSR010C010.DisplayMember = C_CHECK_NM
        Me.cmb125LSR010C010.DisplayMemberEx = Nothing
        Me.cmb125LSR010C010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb125LSR010C010.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb125LSR010C010.DropDownWidth = 69
        Me.cmb125LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.cmb125LSR010C010.Location = New System.Drawing.Point(671, 111)
        Me.cmb125LSR010C010.MaxLength = 2
        Me.cmb125LSR010C010.Name = "cmb125LSR010C010"
        Me.cmb125LSR010C010.Required = True
        Me.cmb125LSR010C010.Size = New System.Drawing.Size(81, 23)
        Me.cmb125LSR010C010.TabIndex = 45
        Me.cmb125LSR010C010.ValueMember = C_CHECK_CD
        '
        'cmb122LSR010C010
        '
        Me.cmb122LSR010C010.ColWidths = New String() {"2", "20"}
        Me.cmb122LSR010C010.DisplayMember = "CMB_CD"
        Me.cmb122LSR010C010.DisplayMemberEx = "CMBCNT_NM"
        Me.cmb122LSR010C010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb122LSR010C010.DropDownWidth = 164
        Me.cmb122LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb122LSR010C010.LinkControl = "lbl123LSR010C010"
        Me.cmb122LSR010C010.Location = New System.Drawing.Point(671, 33)
        Me.cmb122LSR010C010.MaxLength = 2
        Me.cmb122LSR010C010.Name = "cmb122LSR010C010"
        Me.cmb122LSR010C010.Size = New System.Drawing.Size(66, 23)
        Me.cmb122LSR010C010.TabIndex = 36
        Me.cmb122LSR010C010.ValueMember = "CMB_CD"
        '
        'cmb119LSR010C010
        '
        Me.cmb119LSR010C010.ColWidths = New String() {"2", "20"}
        Me.cmb119LSR010C010.DisplayMember = "CMB_CD"
        Me.cmb119LSR010C010.DisplayMemberEx = "CMBCNT_NM"
        Me.cmb119LSR010C010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb119LSR010C010.DropDownWidth = 164
        Me.cmb119LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb119LSR010C010.LinkControl = "lbl120LSR010C010"
        Me.cmb119LSR010C010.Location = New System.Drawing.Point(671, 7)
        Me.cmb119LSR010C010.MaxLength = 2
        Me.cmb119LSR010C010.Name = "cmb119LSR010C010"
        Me.cmb119LSR010C010.Size = New System.Drawing.Size(66, 23)
        Me.cmb119LSR010C010.TabIndex = 33
        Me.cmb119LSR010C010.ValueMember = "CMB_CD"
        '
        'cmb089LSR010C010
        '
        Me.cmb089LSR010C010.ColWidths = New String() {"2", "20"}
        Me.cmb089LSR010C010.DisplayMember = "MNGSTATUS_CD"
        Me.cmb089LSR010C010.DisplayMemberEx = "MNGSTATUS_NM"
        Me.cmb089LSR010C010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb089LSR010C010.DropDownWidth = 164
        Me.cmb089LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb089LSR010C010.LinkControl = "lbl090LSR010C010"
        Me.cmb089LSR010C010.Location = New System.Drawing.Point(133, 85)
        Me.cmb089LSR010C010.MaxLength = 2
        Me.cmb089LSR010C010.Name = "cmb089LSR010C010"
        Me.cmb089LSR010C010.Size = New System.Drawing.Size(66, 23)
        Me.cmb089LSR010C010.TabIndex = 9
        Me.cmb089LSR010C010.ValueMember = "MNGSTATUS_CD"
        '
        'lbl094LSR010C010
        '
        Me.lbl094LSR010C010.AutoEllipsis = True
        Me.lbl094LSR010C010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl094LSR010C010.Location = New System.Drawing.Point(202, 111)
        Me.lbl094LSR010C010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl094LSR010C010.Name = "lbl094LSR010C010"
        Me.lbl094LSR010C010.Size = New System.Drawing.Size(170, 23)
        Me.lbl094LSR010C010.TabIndex = 14
        Me.lbl094LSR010C010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl123LSR010C010
        '
        Me.lbl123LSR010C010.AutoEllipsis = True
        Me.lbl123LSR010C010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl123LSR010C010.Location = New System.Drawing.Point(740, 33)
        Me.lbl123LSR010C010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl123LSR010C010.Name = "lbl123LSR010C010"
        Me.lbl123LSR010C010.Size = New System.Drawing.Size(170, 23)
        Me.lbl123LSR010C010.TabIndex = 37
        Me.lbl123LSR010C010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl120LSR010C010
        '
        Me.lbl120LSR010C010.AutoEllipsis = True
        Me.lbl120LSR010C010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl120LSR010C010.Location = New System.Drawing.Point(740, 7)
        Me.lbl120LSR010C010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl120LSR010C010.Name = "lbl120LSR010C010"
        Me.lbl120LSR010C010.Size = New System.Drawing.Size(170, 23)
        Me.lbl120LSR010C010.TabIndex = 34
        Me.lbl120LSR010C010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl090LSR010C010
        '
        Me.lbl090LSR010C010.AutoEllipsis = True
        Me.lbl090LSR010C010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl090LSR010C010.Location = New System.Drawing.Point(202, 85)
        Me.lbl090LSR010C010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl090LSR010C010.Name = "lbl090LSR010C010"
        Me.lbl090LSR010C010.Size = New System.Drawing.Size(170, 23)
        Me.lbl090LSR010C010.TabIndex = 10
        Me.lbl090LSR010C010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk051LSR010C010
        '
        Me.chk051LSR010C010.Comment = ""
        Me.chk051LSR010C010.LinkControls = New String() {"cmb052LSR010C010", "pnl054LSR010C010", "pnl058LSR010C010", "pnl066LSR010C010", "pnl071LSR010C010", "pnl075LSR010C010", "pnl083LSR010C010", "chk088LSR010C010", "chk092LSR010C010", "chk096LSR010C010", "chk100LSR010C010", "chk104LSR010C010", "chk111LSR010C010", "chk118LSR010C010", "chk121LSR010C010", "chk124LSR010C010", "chk126LSR010C010", "chk128LSR010C010", "chk130LSR010C010", "chk132LSR010C010", "chk136LSR010C010", "chk140LSR010C010", "btn268LSR010C010"}
        Me.chk051LSR010C010.Location = New System.Drawing.Point(16, 9)
        Me.chk051LSR010C010.Name = "chk051LSR010C010"
        Me.chk051LSR010C010.Size = New System.Drawing.Size(16, 18)
        Me.chk051LSR010C010.TabIndex = 0
        Me.chk051LSR010C010.Text = "管理物"
        Me.chk051LSR010C010.UseVisualStyleBackColor = True
        '
        'pnl054LSR010C010
        '
        Me.pnl054LSR010C010.Controls.Add(Me.btn269LSR010C010)
        Me.pnl054LSR010C010.Controls.Add(Me.chk055LSR010C010)
        Me.pnl054LSR010C010.Controls.Add(Me.cmb056LSR010C010)
        Me.pnl054LSR010C010.Controls.Add(Me.lbl057LSR010C010)
        Me.pnl054LSR010C010.Location = New System.Drawing.Point(2, 30)
        Me.pnl054LSR010C010.Name = "pnl054LSR010C010"
        Me.pnl054LSR010C010.Size = New System.Drawing.Size(540, 29)
        Me.pnl054LSR010C010.TabIndex = 3
        '
        'btn269LSR010C010
        '
        Me.btn269LSR010C010.Location = New System.Drawing.Point(31, 2)
        Me.btn269LSR010C010.Name = "btn269LSR010C010"
        Me.btn269LSR010C010.Size = New System.Drawing.Size(90, 23)
        Me.btn269LSR010C010.TabIndex = 33
        Me.btn269LSR010C010.TabStop = False
        Me.btn269LSR010C010.Text = C_DIV1TITLE
        Me.btn269LSR010C010.UseVisualStyleBackColor = True
        '
        'chk055LSR010C010
        '
        Me.chk055LSR010C010.Comment = "区分１コード"
        Me.chk055LSR010C010.LinkControls = New String() {"cmb056LSR010C010", "btn269LSR010C010"}
        Me.chk055LSR010C010.Location = New System.Drawing.Point(14, 5)
        Me.chk055LSR010C010.Name = "chk055LSR010C010"
        Me.chk055LSR010C010.Size = New System.Drawing.Size(16, 18)
        Me.chk055LSR010C010.TabIndex = 0
        Me.chk055LSR010C010.UseVisualStyleBackColor = True
        '
        'cmb056LSR010C010
        '
        Me.cmb056LSR010C010.ColWidths = New String() {"2", "20"}
        Me.cmb056LSR010C010.DisplayMember = "DIV1_CD"
        Me.cmb056LSR010C010.DisplayMemberEx = "DIV1_NM"
        Me.cmb056LSR010C010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb056LSR010C010.DropDownWidth = 164
        Me.cmb056LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb056LSR010C010.LinkControl = "lbl057LSR010C010"
        Me.cmb056LSR010C010.Location = New System.Drawing.Point(131, 3)
        Me.cmb056LSR010C010.MaxLength = 2
        Me.cmb056LSR010C010.Name = "cmb056LSR010C010"
        Me.cmb056LSR010C010.Size = New System.Drawing.Size(66, 23)
        Me.cmb056LSR010C010.TabIndex = 1
        Me.cmb056LSR010C010.ValueMember = "DIV1_CD"
        '
        'lbl057LSR010C010
        '
        Me.lbl057LSR010C010.AutoEllipsis = True
        Me.lbl057LSR010C010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl057LSR010C010.Location = New System.Drawing.Point(200, 3)
        Me.lbl057LSR010C010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl057LSR010C010.Name = "lbl057LSR010C010"
        Me.lbl057LSR010C010.Size = New System.Drawing.Size(170, 23)
        Me.lbl057LSR010C010.TabIndex = 2
        Me.lbl057LSR010C010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnl058LSR010C010
        '
        Me.pnl058LSR010C010.Controls.Add(Me.chk059LSR010C010)
        Me.pnl058LSR010C010.Controls.Add(Me.txt060LSR010C010)
        Me.pnl058LSR010C010.Controls.Add(Me.lik061LSR010C010)
        Me.pnl058LSR010C010.Location = New System.Drawing.Point(2, 30)
        Me.pnl058LSR010C010.Name = "pnl058LSR010C010"
        Me.pnl058LSR010C010.Size = New System.Drawing.Size(540, 29)
        Me.pnl058LSR010C010.TabIndex = 4
        '
        'chk059LSR010C010
        '
        Me.chk059LSR010C010.Comment = "区分１コード"
        Me.chk059LSR010C010.LinkControls = New String() {"txt060LSR010C010", "lik061LSR010C010"}
        Me.chk059LSR010C010.Location = New System.Drawing.Point(14, 5)
        Me.chk059LSR010C010.Name = "chk059LSR010C010"
        Me.chk059LSR010C010.Size = New System.Drawing.Size(106, 18)
        Me.chk059LSR010C010.TabIndex = 0
        Me.chk059LSR010C010.Text = C_DIV1TITLE
        Me.chk059LSR010C010.UseVisualStyleBackColor = True
        '
        'txt060LSR010C010
        '
        Me.txt060LSR010C010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt060LSR010C010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt060LSR010C010.Location = New System.Drawing.Point(131, 4)
        Me.txt060LSR010C010.MaxLength = 10
        Me.txt060LSR010C010.Name = "txt060LSR010C010"
    End Sub


End Class
