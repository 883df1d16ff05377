Partial Class MAX020F010
    Inherits MAX.MAX000F020

    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.grp070MAX020F010.Controls.Add(Me.lbl086MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.chk085MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.btn084MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.btn075MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.lbl083MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.lbl074MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.chk082MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.chk073MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.chk071MAX020F010)
        Me.grp070MAX020F010.Location = New System.Drawing.Point(4, 323)
        Me.grp070MAX020F010.Name = "grp070MAX020F010"
        Me.grp070MAX020F010.Size = New System.Drawing.Size(1110, 165)
        Me.grp070MAX020F010.TabIndex = 0
        Me.grp070MAX020F010.TabStop = False
        '
        'lbl072MAX020F010
        '
        Me.lbl072MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl072MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl072MAX020F010.Location = New System.Drawing.Point(45, 42)
        Me.lbl072MAX020F010.Name = "lbl072MAX020F010"
        Me.lbl072MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl072MAX020F010.TabIndex = 0
        Me.lbl072MAX020F010.Text = "999,999"
        Me.lbl072MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn126MAX020F010
        '
        Me.btn126MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn126MAX020F010.Location = New System.Drawing.Point(684, 113)
        Me.btn126MAX020F010.Name = "btn126MAX020F010"
        Me.btn126MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn126MAX020F010.TabIndex = 0
        Me.btn126MAX020F010.TabStop = False
        Me.btn126MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl129MAX020F010
        '
        Me.lbl129MAX020F010.AutoSize = True
        Me.lbl129MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl129MAX020F010.Location = New System.Drawing.Point(826, 119)
        Me.lbl129MAX020F010.Name = "lbl129MAX020F010"
        Me.lbl129MAX020F010.Size = New System.Drawing.Size(21, 13)
        Me.lbl129MAX020F010.TabIndex = 0
        Me.lbl129MAX020F010.Text = "）"
        '
        'lbl128MAX020F010
        '
        Me.lbl128MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl128MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl128MAX020F010.Location = New System.Drawing.Point(756, 115)
        Me.lbl128MAX020F010.Name = "lbl128MAX020F010"
        Me.lbl128MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl128MAX020F010.TabIndex = 0
        Me.lbl128MAX020F010.Text = "999,999"
        Me.lbl128MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl127MAX020F010
        '
        Me.lbl127MAX020F010.AutoSize = True
        Me.lbl127MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl127MAX020F010.Location = New System.Drawing.Point(701, 119)
        Me.lbl127MAX020F010.Name = "lbl127MAX020F010"
        Me.lbl127MAX020F010.Size = New System.Drawing.Size(49, 13)
        Me.lbl127MAX020F010.TabIndex = 0
        Me.lbl127MAX020F010.Text = "（死亡"
        '
        'lbl125MAX020F010
        '
        Me.lbl125MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl125MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl125MAX020F010.Location = New System.Drawing.Point(616, 115)
        Me.lbl125MAX020F010.Name = "lbl125MAX020F010"
        Me.lbl125MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl125MAX020F010.TabIndex = 0
        Me.lbl125MAX020F010.Text = "999,999"
        Me.lbl125MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn118MAX020F010
        '
        Me.btn118MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn118MAX020F010.Location = New System.Drawing.Point(684, 88)
        Me.btn118MAX020F010.Name = "btn118MAX020F010"
        Me.btn118MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn118MAX020F010.TabIndex = 0
        Me.btn118MAX020F010.TabStop = False
        Me.btn118MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl123MAX020F010
        '
        Me.lbl123MAX020F010.AutoSize = True
        Me.lbl123MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl123MAX020F010.Location = New System.Drawing.Point(945, 94)
        Me.lbl123MAX020F010.Name = "lbl123MAX020F010"
        Me.lbl123MAX020F010.Size = New System.Drawing.Size(21, 13)
        Me.lbl123MAX020F010.TabIndex = 0
        Me.lbl123MAX020F010.Text = "）"
        '
        'lbl122MAX020F010
        '
        Me.lbl122MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl122MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl122MAX020F010.Location = New System.Drawing.Point(875, 90)
        Me.lbl122MAX020F010.Name = "lbl122MAX020F010"
        Me.lbl122MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl122MAX020F010.TabIndex = 0
        Me.lbl122MAX020F010.Text = "999,999"
        Me.lbl122MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl121MAX020F010
        '
        Me.lbl121MAX020F010.AutoSize = True
        Me.lbl121MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl121MAX020F010.Location = New System.Drawing.Point(836, 94)
        Me.lbl121MAX020F010.Name = "lbl121MAX020F010"
        Me.lbl121MAX020F010.Size = New System.Drawing.Size(35, 13)
        Me.lbl121MAX020F010.TabIndex = 0
        Me.lbl121MAX020F010.Text = "転科"
        '
        'lbl120MAX020F010
        '
        Me.lbl120MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl120MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl120MAX020F010.Location = New System.Drawing.Point(756, 90)
        Me.lbl120MAX020F010.Name = "lbl120MAX020F010"
        Me.lbl120MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl120MAX020F010.TabIndex = 0
        Me.lbl120MAX020F010.Text = "999,999"
        Me.lbl120MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl119MAX020F010
        '
        Me.lbl119MAX020F010.AutoSize = True
        Me.lbl119MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl119MAX020F010.Location = New System.Drawing.Point(701, 94)
        Me.lbl119MAX020F010.Name = "lbl119MAX020F010"
        Me.lbl119MAX020F010.Size = New System.Drawing.Size(49, 13)
        Me.lbl119MAX020F010.TabIndex = 0
        Me.lbl119MAX020F010.Text = "（紹介"
        '
        'lbl109MAX020F010
        '
        Me.lbl109MAX020F010.AutoSize = True
        Me.lbl109MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl109MAX020F010.Location = New System.Drawing.Point(1064, 69)
        Me.lbl109MAX020F010.Name = "lbl109MAX020F010"
        Me.lbl109MAX020F010.Size = New System.Drawing.Size(21, 13)
        Me.lbl109MAX020F010.TabIndex = 0
        Me.lbl109MAX020F010.Text = "）"
        '
        'lbl108MAX020F010
        '
        Me.lbl108MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl108MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl108MAX020F010.Location = New System.Drawing.Point(994, 65)
        Me.lbl108MAX020F010.Name = "lbl108MAX020F010"
        Me.lbl108MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl108MAX020F010.TabIndex = 0
        Me.lbl108MAX020F010.Text = "999,999"
        Me.lbl108MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl107MAX020F010
        '
        Me.lbl107MAX020F010.AutoSize = True
        Me.lbl107MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl107MAX020F010.Location = New System.Drawing.Point(955, 69)
        Me.lbl107MAX020F010.Name = "lbl107MAX020F010"
        Me.lbl107MAX020F010.Size = New System.Drawing.Size(35, 13)
        Me.lbl107MAX020F010.TabIndex = 0
        Me.lbl107MAX020F010.Text = "兼科"
        '
        'lbl106MAX020F010
        '
        Me.lbl106MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl106MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl106MAX020F010.Location = New System.Drawing.Point(875, 65)
        Me.lbl106MAX020F010.Name = "lbl106MAX020F010"
        Me.lbl106MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl106MAX020F010.TabIndex = 0
        Me.lbl106MAX020F010.Text = "999,999"
        Me.lbl106MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl105MAX020F010
        '
        Me.lbl105MAX020F010.AutoSize = True
        Me.lbl105MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl105MAX020F010.Location = New System.Drawing.Point(836, 69)
        Me.lbl105MAX020F010.Name = "lbl105MAX020F010"
        Me.lbl105MAX020F010.Size = New System.Drawing.Size(35, 13)
        Me.lbl105MAX020F010.TabIndex = 0
        Me.lbl105MAX020F010.Text = "転科"
        '
        'lbl104MAX020F010
        '
        Me.lbl104MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl104MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl104MAX020F010.Location = New System.Drawing.Point(756, 65)
        Me.lbl104MAX020F010.Name = "lbl104MAX020F010"
        Me.lbl104MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl104MAX020F010.TabIndex = 0
        Me.lbl104MAX020F010.Text = "999,999"
        Me.lbl104MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl103MAX020F010
        '
        Me.lbl103MAX020F010.AutoSize = True
        Me.lbl103MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl103MAX020F010.Location = New System.Drawing.Point(701, 69)
        Me.lbl103MAX020F010.Name = "lbl103MAX020F010"
        Me.lbl103MAX020F010.Size = New System.Drawing.Size(49, 13)
        Me.lbl103MAX020F010.TabIndex = 0
        Me.lbl103MAX020F010.Text = "（紹介"
        '
        'lbl117MAX020F010
        '
        Me.lbl117MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl117MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl117MAX020F010.Location = New System.Drawing.Point(616, 90)
        Me.lbl117MAX020F010.Name = "lbl117MAX020F010"
        Me.lbl117MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl117MAX020F010.TabIndex = 0
        Me.lbl117MAX020F010.Text = "999,999"
        Me.lbl117MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk116MAX020F010
        '
        Me.chk116MAX020F010.AutoSize = True
        Me.chk116MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk116MAX020F010.LinkControls = New String() {}
        Me.chk116MAX020F010.Location = New System.Drawing.Point(516, 92)
        Me.chk116MAX020F010.Name = "chk116MAX020F010"
        Me.chk116MAX020F010.Size = New System.Drawing.Size(82, 17)
        Me.chk116MAX020F010.TabIndex = 0
        Me.chk116MAX020F010.TabStop = False
        Me.chk116MAX020F010.Text = "終了経路"
        Me.chk116MAX020F010.UseVisualStyleBackColor = True
        '
        'tab133MAX020F010
        '
        Me.tab133MAX020F010.Controls.Add(Me.tpg134MAX020F010)
        Me.tab133MAX020F010.Controls.Add(Me.tpg196MAX020F010)
        Me.tab133MAX020F010.Controls.Add(Me.tpg265MAX020F010)
        Me.tab133MAX020F010.Controls.Add(Me.tpg295MAX020F010)
        Me.tab133MAX020F010.Controls.Add(Me.tpg325MAX020F010)
        Me.tab133MAX020F010.Controls.Add(Me.tpg362MAX020F010)
        Me.tab133MAX020F010.ItemSize = New System.Drawing.Size(100, 20)
        Me.tab133MAX020F010.Location = New System.Drawing.Point(4, 490)
        Me.tab133MAX020F010.Name = "tab133MAX020F010"
        Me.tab133MAX020F010.SelectedIndex = 0
        Me.tab133MAX020F010.Size = New System.Drawing.Size(1110, 175)
        Me.tab133MAX020F010.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tab133MAX020F010.TabIndex = 1012
        '
        'tpg134MAX020F010
        '
        Me.tpg134MAX020F010.Controls.Add(Me.lbl150MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.lbl151MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.btn195MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.chk192MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.lbl190MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.lbl185MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.lbl148MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.lbl146MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.btn194MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.lbl193MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.btn145MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.lbl144MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.chk143MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.lbl191MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.btn189MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.lbl188MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.chk187MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.lbl186MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.btn184MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.lbl183MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.chk182MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.btn181MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.lbl180MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.chk179MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.btn178MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.lbl177MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.chk176MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.btn175MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.lbl174MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.chk173MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.btn172MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.lbl171MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.chk170MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.btn169MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.lbl168MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.chk167MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.btn166MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.lbl165MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.chk164MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.btn163MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.lbl162MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.chk161MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.btn160MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.lbl159MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.chk158MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.btn157MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.lbl156MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.chk155MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.btn154MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.lbl153MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.chk152MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.lbl149MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.lbl147MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.btn137MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.lbl136MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.chk135MAX020F010)
        Me.tpg134MAX020F010.Controls.Add(Me.grp138MAX020F010)
        Me.tpg134MAX020F010.Location = New System.Drawing.Point(4, 24)
        Me.tpg134MAX020F010.Name = "tpg134MAX020F010"
        Me.tpg134MAX020F010.Padding = New System.Windows.Forms.Padding(3)
        Me.tpg134MAX020F010.Size = New System.Drawing.Size(1102, 147)
        Me.tpg134MAX020F010.TabIndex = 0
        Me.tpg134MAX020F010.Text = "病名"
        '
        'lbl150MAX020F010
        '
        Me.lbl150MAX020F010.AutoSize = True
        Me.lbl150MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl150MAX020F010.Location = New System.Drawing.Point(749, 17)
        Me.lbl150MAX020F010.Name = "lbl150MAX020F010"
        Me.lbl150MAX020F010.Size = New System.Drawing.Size(147, 13)
        Me.lbl150MAX020F010.TabIndex = 172
        Me.lbl150MAX020F010.Text = "ＩＣＤ１０orＩＣＤ９"
        Me.lbl150MAX020F010.Visible = False
        '
        'lbl151MAX020F010
        '
        Me.lbl151MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl151MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl151MAX020F010.Location = New System.Drawing.Point(900, 13)
        Me.lbl151MAX020F010.Name = "lbl151MAX020F010"
        Me.lbl151MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl151MAX020F010.TabIndex = 171
        Me.lbl151MAX020F010.Text = "999,999"
        Me.lbl151MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl151MAX020F010.Visible = False
        '
        'btn195MAX020F010
        '
        Me.btn195MAX020F010.Enabled = False
        Me.btn195MAX020F010.Location = New System.Drawing.Point(1008, 11)
        Me.btn195MAX020F010.Name = "btn195MAX020F010"
        Me.btn195MAX020F010.Size = New System.Drawing.Size(85, 40)
        Me.btn195MAX020F010.TabIndex = 0
        Me.btn195MAX020F010.TabStop = False
        Me.btn195MAX020F010.Text = "実行" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F8)"
        Me.btn195MAX020F010.UseVisualStyleBackColor = True
        '
        'chk192MAX020F010
        '
        Me.chk192MAX020F010.AutoSize = True
        Me.chk192MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk192MAX020F010.LinkControls = New String() {}
        Me.chk192MAX020F010.Location = New System.Drawing.Point(800, 115)
        Me.chk192MAX020F010.Name = "chk192MAX020F010"
        Me.chk192MAX020F010.Size = New System.Drawing.Size(82, 17)
        Me.chk192MAX020F010.TabIndex = 0
        Me.chk192MAX020F010.TabStop = False
        Me.chk192MAX020F010.Text = "死因分類"
        Me.chk192MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl190MAX020F010
        '
        Me.lbl190MAX020F010.AutoSize = True
        Me.lbl190MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl190MAX020F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl190MAX020F010.Location = New System.Drawing.Point(603, 117)
        Me.lbl190MAX020F010.Name = "lbl190MAX020F010"
        Me.lbl190MAX020F010.Size = New System.Drawing.Size(91, 13)
        Me.lbl190MAX020F010.TabIndex = 0
        Me.lbl190MAX020F010.Text = "原死因が外因"
        '
        'lbl185MAX020F010
        '
        Me.lbl185MAX020F010.AutoSize = True
        Me.lbl185MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl185MAX020F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl185MAX020F010.Location = New System.Drawing.Point(209, 117)
        Me.lbl185MAX020F010.Name = "lbl185MAX020F010"
        Me.lbl185MAX020F010.Size = New System.Drawing.Size(91, 13)
        Me.lbl185MAX020F010.TabIndex = 0
        Me.lbl185MAX020F010.Text = "原死因が病名"
        '
        'lbl148MAX020F010
        '
        Me.lbl148MAX020F010.AutoSize = True
        Me.lbl148MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl148MAX020F010.Location = New System.Drawing.Point(440, 17)
        Me.lbl148MAX020F010.Name = "lbl148MAX020F010"
        Me.lbl148MAX020F010.Size = New System.Drawing.Size(63, 13)
        Me.lbl148MAX020F010.TabIndex = 0
        Me.lbl148MAX020F010.Text = "ＩＣＤ９"
        '
        'lbl146MAX020F010
        '
        Me.lbl146MAX020F010.AutoSize = True
        Me.lbl146MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl146MAX020F010.Location = New System.Drawing.Point(230, 17)
        Me.lbl146MAX020F010.Name = "lbl146MAX020F010"
        Me.lbl146MAX020F010.Size = New System.Drawing.Size(77, 13)
        Me.lbl146MAX020F010.TabIndex = 0
        Me.lbl146MAX020F010.Text = "ＩＣＤ１０"
        '
        'btn194MAX020F010
        '
        Me.btn194MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn194MAX020F010.Location = New System.Drawing.Point(968, 111)
        Me.btn194MAX020F010.Name = "btn194MAX020F010"
        Me.btn194MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn194MAX020F010.TabIndex = 0
        Me.btn194MAX020F010.TabStop = False
        Me.btn194MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl193MAX020F010
        '
        Me.lbl193MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl193MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl193MAX020F010.Location = New System.Drawing.Point(900, 113)
        Me.lbl193MAX020F010.Name = "lbl193MAX020F010"
        Me.lbl193MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl193MAX020F010.TabIndex = 0
        Me.lbl193MAX020F010.Text = "999,999"
        Me.lbl193MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn145MAX020F010
        '
        Me.btn145MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn145MAX020F010.Location = New System.Drawing.Point(178, 86)
        Me.btn145MAX020F010.Name = "btn145MAX020F010"
        Me.btn145MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn145MAX020F010.TabIndex = 0
        Me.btn145MAX020F010.TabStop = False
        Me.btn145MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl144MAX020F010
        '
        Me.lbl144MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl144MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl144MAX020F010.Location = New System.Drawing.Point(110, 88)
        Me.lbl144MAX020F010.Name = "lbl144MAX020F010"
        Me.lbl144MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl144MAX020F010.TabIndex = 170
        Me.lbl144MAX020F010.Text = "999,999"
        Me.lbl144MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk143MAX020F010
        '
        Me.chk143MAX020F010.AutoSize = True
        Me.chk143MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk143MAX020F010.LinkControls = New String() {}
        Me.chk143MAX020F010.Location = New System.Drawing.Point(10, 90)
        Me.chk143MAX020F010.Name = "chk143MAX020F010"
        Me.chk143MAX020F010.Size = New System.Drawing.Size(82, 17)
        Me.chk143MAX020F010.TabIndex = 0
        Me.chk143MAX020F010.TabStop = False
        Me.chk143MAX020F010.Text = "病名区分"
        Me.chk143MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl191MAX020F010
        '
        Me.lbl191MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl191MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl191MAX020F010.Location = New System.Drawing.Point(703, 113)
        Me.lbl191MAX020F010.Name = "lbl191MAX020F010"
        Me.lbl191MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl191MAX020F010.TabIndex = 0
        Me.lbl191MAX020F010.Text = "999,999"
        Me.lbl191MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn189MAX020F010
        '
        Me.btn189MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn189MAX020F010.Location = New System.Drawing.Point(574, 111)
        Me.btn189MAX020F010.Name = "btn189MAX020F010"
        Me.btn189MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn189MAX020F010.TabIndex = 0
        Me.btn189MAX020F010.TabStop = False
        Me.btn189MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl188MAX020F010
        '
        Me.lbl188MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl188MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl188MAX020F010.Location = New System.Drawing.Point(506, 113)
        Me.lbl188MAX020F010.Name = "lbl188MAX020F010"
        Me.lbl188MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl188MAX020F010.TabIndex = 0
        Me.lbl188MAX020F010.Text = "999,999"
        Me.lbl188MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk187MAX020F010
        '
        Me.chk187MAX020F010.AutoSize = True
        Me.chk187MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk187MAX020F010.LinkControls = New String() {}
        Me.chk187MAX020F010.Location = New System.Drawing.Point(406, 115)
        Me.chk187MAX020F010.Name = "chk187MAX020F010"
        Me.chk187MAX020F010.Size = New System.Drawing.Size(82, 17)
        Me.chk187MAX020F010.TabIndex = 0
        Me.chk187MAX020F010.TabStop = False
        Me.chk187MAX020F010.Text = "死因分類"
        Me.chk187MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl186MAX020F010
        '
        Me.lbl186MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl186MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl186MAX020F010.Location = New System.Drawing.Point(309, 113)
        Me.lbl186MAX020F010.Name = "lbl186MAX020F010"
        Me.lbl186MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl186MAX020F010.TabIndex = 0
        Me.lbl186MAX020F010.Text = "999,999"
        Me.lbl186MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn184MAX020F010
        '
        Me.btn184MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn184MAX020F010.Location = New System.Drawing.Point(968, 86)
        Me.btn184MAX020F010.Name = "btn184MAX020F010"
        Me.btn184MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn184MAX020F010.TabIndex = 0
        Me.btn184MAX020F010.TabStop = False
        Me.btn184MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl183MAX020F010
        '
        Me.lbl183MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl183MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl183MAX020F010.Location = New System.Drawing.Point(900, 88)
        Me.lbl183MAX020F010.Name = "lbl183MAX020F010"
        Me.lbl183MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl183MAX020F010.TabIndex = 0
        Me.lbl183MAX020F010.Text = "999,999"
        Me.lbl183MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk182MAX020F010
        '
        Me.chk182MAX020F010.AutoSize = True
        Me.chk182MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk182MAX020F010.LinkControls = New String() {}
        Me.chk182MAX020F010.Location = New System.Drawing.Point(800, 90)
        Me.chk182MAX020F010.Name = "chk182MAX020F010"
        Me.chk182MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk182MAX020F010.TabIndex = 0
        Me.chk182MAX020F010.TabStop = False
        Me.chk182MAX020F010.Text = "終了日"
        Me.chk182MAX020F010.UseVisualStyleBackColor = True
        '
        'btn181MAX020F010
        '
        Me.btn181MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn181MAX020F010.Location = New System.Drawing.Point(771, 86)
        Me.btn181MAX020F010.Name = "btn181MAX020F010"
        Me.btn181MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn181MAX020F010.TabIndex = 0
        Me.btn181MAX020F010.TabStop = False
        Me.btn181MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl180MAX020F010
        '
        Me.lbl180MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl180MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl180MAX020F010.Location = New System.Drawing.Point(703, 88)
        Me.lbl180MAX020F010.Name = "lbl180MAX020F010"
        Me.lbl180MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl180MAX020F010.TabIndex = 0
        Me.lbl180MAX020F010.Text = "999,999"
        Me.lbl180MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk179MAX020F010
        '
        Me.chk179MAX020F010.AutoSize = True
        Me.chk179MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk179MAX020F010.LinkControls = New String() {}
        Me.chk179MAX020F010.Location = New System.Drawing.Point(603, 90)
        Me.chk179MAX020F010.Name = "chk179MAX020F010"
        Me.chk179MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk179MAX020F010.TabIndex = 0
        Me.chk179MAX020F010.TabStop = False
        Me.chk179MAX020F010.Text = "診断日"
        Me.chk179MAX020F010.UseVisualStyleBackColor = True
        '
        'btn178MAX020F010
        '
        Me.btn178MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn178MAX020F010.Location = New System.Drawing.Point(574, 86)
        Me.btn178MAX020F010.Name = "btn178MAX020F010"
        Me.btn178MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn178MAX020F010.TabIndex = 0
        Me.btn178MAX020F010.TabStop = False
        Me.btn178MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl177MAX020F010
        '
        Me.lbl177MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl177MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl177MAX020F010.Location = New System.Drawing.Point(506, 88)
        Me.lbl177MAX020F010.Name = "lbl177MAX020F010"
        Me.lbl177MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl177MAX020F010.TabIndex = 0
        Me.lbl177MAX020F010.Text = "999,999"
        Me.lbl177MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk176MAX020F010
        '
        Me.chk176MAX020F010.AutoSize = True
        Me.chk176MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk176MAX020F010.LinkControls = New String() {}
        Me.chk176MAX020F010.Location = New System.Drawing.Point(406, 90)
        Me.chk176MAX020F010.Name = "chk176MAX020F010"
        Me.chk176MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk176MAX020F010.TabIndex = 0
        Me.chk176MAX020F010.TabStop = False
        Me.chk176MAX020F010.Text = "発症日"
        Me.chk176MAX020F010.UseVisualStyleBackColor = True
        '
        'btn175MAX020F010
        '
        Me.btn175MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn175MAX020F010.Location = New System.Drawing.Point(377, 86)
        Me.btn175MAX020F010.Name = "btn175MAX020F010"
        Me.btn175MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn175MAX020F010.TabIndex = 0
        Me.btn175MAX020F010.TabStop = False
        Me.btn175MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl174MAX020F010
        '
        Me.lbl174MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl174MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl174MAX020F010.Location = New System.Drawing.Point(309, 88)
        Me.lbl174MAX020F010.Name = "lbl174MAX020F010"
        Me.lbl174MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl174MAX020F010.TabIndex = 0
        Me.lbl174MAX020F010.Text = "999,999"
        Me.lbl174MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk173MAX020F010
        '
        Me.chk173MAX020F010.AutoSize = True
        Me.chk173MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk173MAX020F010.LinkControls = New String() {}
        Me.chk173MAX020F010.Location = New System.Drawing.Point(209, 90)
        Me.chk173MAX020F010.Name = "chk173MAX020F010"
        Me.chk173MAX020F010.Size = New System.Drawing.Size(82, 17)
        Me.chk173MAX020F010.TabIndex = 0
        Me.chk173MAX020F010.TabStop = False
        Me.chk173MAX020F010.Text = "病名転帰"
        Me.chk173MAX020F010.UseVisualStyleBackColor = True
        '
        'btn172MAX020F010
        '
        Me.btn172MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn172MAX020F010.Location = New System.Drawing.Point(771, 61)
        Me.btn172MAX020F010.Name = "btn172MAX020F010"
        Me.btn172MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn172MAX020F010.TabIndex = 0
        Me.btn172MAX020F010.TabStop = False
        Me.btn172MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl171MAX020F010
        '
        Me.lbl171MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl171MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl171MAX020F010.Location = New System.Drawing.Point(703, 63)
        Me.lbl171MAX020F010.Name = "lbl171MAX020F010"
        Me.lbl171MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl171MAX020F010.TabIndex = 0
        Me.lbl171MAX020F010.Text = "999,999"
        Me.lbl171MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk170MAX020F010
        '
        Me.chk170MAX020F010.AutoSize = True
        Me.chk170MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk170MAX020F010.LinkControls = New String() {}
        Me.chk170MAX020F010.Location = New System.Drawing.Point(603, 65)
        Me.chk170MAX020F010.Name = "chk170MAX020F010"
        Me.chk170MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk170MAX020F010.TabIndex = 0
        Me.chk170MAX020F010.TabStop = False
        Me.chk170MAX020F010.Text = "ｃ分類"
        Me.chk170MAX020F010.UseVisualStyleBackColor = True
        '
        'btn169MAX020F010
        '
        Me.btn169MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn169MAX020F010.Location = New System.Drawing.Point(574, 61)
        Me.btn169MAX020F010.Name = "btn169MAX020F010"
        Me.btn169MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn169MAX020F010.TabIndex = 0
        Me.btn169MAX020F010.TabStop = False
        Me.btn169MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl168MAX020F010
        '
        Me.lbl168MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl168MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl168MAX020F010.Location = New System.Drawing.Point(506, 63)
        Me.lbl168MAX020F010.Name = "lbl168MAX020F010"
        Me.lbl168MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl168MAX020F010.TabIndex = 0
        Me.lbl168MAX020F010.Text = "999,999"
        Me.lbl168MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk167MAX020F010
        '
        Me.chk167MAX020F010.AutoSize = True
        Me.chk167MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk167MAX020F010.LinkControls = New String() {}
        Me.chk167MAX020F010.Location = New System.Drawing.Point(406, 65)
        Me.chk167MAX020F010.Name = "chk167MAX020F010"
        Me.chk167MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk167MAX020F010.TabIndex = 0
        Me.chk167MAX020F010.TabStop = False
        Me.chk167MAX020F010.Text = "ｂ分類"
        Me.chk167MAX020F010.UseVisualStyleBackColor = True
        '
        'btn166MAX020F010
        '
        Me.btn166MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn166MAX020F010.Location = New System.Drawing.Point(377, 61)
        Me.btn166MAX020F010.Name = "btn166MAX020F010"
        Me.btn166MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn166MAX020F010.TabIndex = 0
        Me.btn166MAX020F010.TabStop = False
        Me.btn166MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl165MAX020F010
        '
        Me.lbl165MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl165MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl165MAX020F010.Location = New System.Drawing.Point(309, 63)
        Me.lbl165MAX020F010.Name = "lbl165MAX020F010"
        Me.lbl165MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl165MAX020F010.TabIndex = 0
        Me.lbl165MAX020F010.Text = "999,999"
        Me.lbl165MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk164MAX020F010
        '
        Me.chk164MAX020F010.AutoSize = True
        Me.chk164MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk164MAX020F010.LinkControls = New String() {}
        Me.chk164MAX020F010.Location = New System.Drawing.Point(209, 65)
        Me.chk164MAX020F010.Name = "chk164MAX020F010"
        Me.chk164MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk164MAX020F010.TabIndex = 0
        Me.chk164MAX020F010.TabStop = False
        Me.chk164MAX020F010.Text = "ａ分類"
        Me.chk164MAX020F010.UseVisualStyleBackColor = True
        '
        'btn163MAX020F010
        '
        Me.btn163MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn163MAX020F010.Location = New System.Drawing.Point(968, 36)
        Me.btn163MAX020F010.Name = "btn163MAX020F010"
        Me.btn163MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn163MAX020F010.TabIndex = 0
        Me.btn163MAX020F010.TabStop = False
        Me.btn163MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl162MAX020F010
        '
        Me.lbl162MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl162MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl162MAX020F010.Location = New System.Drawing.Point(900, 38)
        Me.lbl162MAX020F010.Name = "lbl162MAX020F010"
        Me.lbl162MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl162MAX020F010.TabIndex = 0
        Me.lbl162MAX020F010.Text = "999,999"
        Me.lbl162MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk161MAX020F010
        '
        Me.chk161MAX020F010.AutoSize = True
        Me.chk161MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk161MAX020F010.LinkControls = New String() {}
        Me.chk161MAX020F010.Location = New System.Drawing.Point(800, 40)
        Me.chk161MAX020F010.Name = "chk161MAX020F010"
        Me.chk161MAX020F010.Size = New System.Drawing.Size(96, 17)
        Me.chk161MAX020F010.TabIndex = 0
        Me.chk161MAX020F010.TabStop = False
        Me.chk161MAX020F010.Text = "３００分類"
        Me.chk161MAX020F010.UseVisualStyleBackColor = True
        '
        'btn160MAX020F010
        '
        Me.btn160MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn160MAX020F010.Location = New System.Drawing.Point(771, 36)
        Me.btn160MAX020F010.Name = "btn160MAX020F010"
        Me.btn160MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn160MAX020F010.TabIndex = 0
        Me.btn160MAX020F010.TabStop = False
        Me.btn160MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl159MAX020F010
        '
        Me.lbl159MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl159MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl159MAX020F010.Location = New System.Drawing.Point(703, 38)
        Me.lbl159MAX020F010.Name = "lbl159MAX020F010"
        Me.lbl159MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl159MAX020F010.TabIndex = 0
        Me.lbl159MAX020F010.Text = "999,999"
        Me.lbl159MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk158MAX020F010
        '
        Me.chk158MAX020F010.AutoSize = True
        Me.chk158MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk158MAX020F010.LinkControls = New String() {}
        Me.chk158MAX020F010.Location = New System.Drawing.Point(603, 40)
        Me.chk158MAX020F010.Name = "chk158MAX020F010"
        Me.chk158MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk158MAX020F010.TabIndex = 0
        Me.chk158MAX020F010.TabStop = False
        Me.chk158MAX020F010.Text = "小分類"
        Me.chk158MAX020F010.UseVisualStyleBackColor = True
        '
        'btn157MAX020F010
        '
        Me.btn157MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn157MAX020F010.Location = New System.Drawing.Point(574, 36)
        Me.btn157MAX020F010.Name = "btn157MAX020F010"
        Me.btn157MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn157MAX020F010.TabIndex = 0
        Me.btn157MAX020F010.TabStop = False
        Me.btn157MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl156MAX020F010
        '
        Me.lbl156MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl156MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl156MAX020F010.Location = New System.Drawing.Point(506, 38)
        Me.lbl156MAX020F010.Name = "lbl156MAX020F010"
        Me.lbl156MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl156MAX020F010.TabIndex = 0
        Me.lbl156MAX020F010.Text = "999,999"
        Me.lbl156MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk155MAX020F010
        '
        Me.chk155MAX020F010.AutoSize = True
        Me.chk155MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk155MAX020F010.LinkControls = New String() {}
        Me.chk155MAX020F010.Location = New System.Drawing.Point(406, 40)
        Me.chk155MAX020F010.Name = "chk155MAX020F010"
        Me.chk155MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk155MAX020F010.TabIndex = 0
        Me.chk155MAX020F010.TabStop = False
        Me.chk155MAX020F010.Text = "中分類"
        Me.chk155MAX020F010.UseVisualStyleBackColor = True
        '
        'btn154MAX020F010
        '
        Me.btn154MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
    End Sub

End Class
