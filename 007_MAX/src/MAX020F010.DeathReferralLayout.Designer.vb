Partial Class MAX020F010
    Inherits MAX000F020

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        '
        'chk306MAX020F010
        '
        Me.chk306MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk306MAX020F010.TabIndex = 0
        Me.chk306MAX020F010.TabStop = False
        Me.chk306MAX020F010.Text = "ICD9CM"
        Me.chk306MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl297MAX020F010
        '
        Me.lbl297MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl297MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl297MAX020F010.Location = New System.Drawing.Point(110, 13)
        Me.lbl297MAX020F010.Name = "lbl297MAX020F010"
        Me.lbl297MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl297MAX020F010.TabIndex = 0
        Me.lbl297MAX020F010.Text = "999,999"
        Me.lbl297MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk296MAX020F010
        '
        Me.chk296MAX020F010.AutoSize = True
        Me.chk296MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk296MAX020F010.ForeColor = System.Drawing.Color.Blue
        Me.chk296MAX020F010.LinkControls = New String(-1) {}
        Me.chk296MAX020F010.Location = New System.Drawing.Point(10, 15)
        Me.chk296MAX020F010.Name = "chk296MAX020F010"
        Me.chk296MAX020F010.Size = New System.Drawing.Size(54, 17)
        Me.chk296MAX020F010.TabIndex = 0
        Me.chk296MAX020F010.TabStop = False
        Me.chk296MAX020F010.Text = "検査"
        Me.chk296MAX020F010.UseVisualStyleBackColor = True
        '
        'grp298MAX020F010
        '
        Me.grp298MAX020F010.Controls.Add(Me.cmb301MAX020F010)
        Me.grp298MAX020F010.Controls.Add(Me.lbl302MAX020F010)
        Me.grp298MAX020F010.Controls.Add(Me.rdo300MAX020F010)
        Me.grp298MAX020F010.Controls.Add(Me.rdo299MAX020F010)
        Me.grp298MAX020F010.Location = New System.Drawing.Point(20, 31)
        Me.grp298MAX020F010.Name = "grp298MAX020F010"
        Me.grp298MAX020F010.Size = New System.Drawing.Size(170, 53)
        Me.grp298MAX020F010.TabIndex = 187
        Me.grp298MAX020F010.TabStop = False
        '
        'cmb301MAX020F010
        '
        Me.cmb301MAX020F010.ColWidths = New String() {"2", "16"}
        Me.cmb301MAX020F010.DisplayMember = "TEST_DIV_CD"
        Me.cmb301MAX020F010.DisplayMemberEx = "TEST_DIV_NM"
        Me.cmb301MAX020F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb301MAX020F010.DropDownWidth = 177
        Me.cmb301MAX020F010.Enabled = False
        Me.cmb301MAX020F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb301MAX020F010.LinkControl = "lbl302MAX020F010"
        Me.cmb301MAX020F010.Location = New System.Drawing.Point(22, 25)
        Me.cmb301MAX020F010.MaxLength = 2
        Me.cmb301MAX020F010.Name = "cmb301MAX020F010"
        Me.cmb301MAX020F010.Size = New System.Drawing.Size(55, 23)
        Me.cmb301MAX020F010.TabIndex = 3
        Me.cmb301MAX020F010.ValueMember = "TEST_DIV_CD"
        '
        'lbl302MAX020F010
        '
        Me.lbl302MAX020F010.AutoEllipsis = True
        Me.lbl302MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl302MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl302MAX020F010.Location = New System.Drawing.Point(80, 28)
        Me.lbl302MAX020F010.Name = "lbl302MAX020F010"
        Me.lbl302MAX020F010.Size = New System.Drawing.Size(81, 18)
        Me.lbl302MAX020F010.TabIndex = 0
        Me.lbl302MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdo300MAX020F010
        '
        Me.rdo300MAX020F010.AutoSize = True
        Me.rdo300MAX020F010.BackColorLinkControls = New String(-1) {}
        Me.rdo300MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo300MAX020F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo300MAX020F010.LinkControls = New String() {"cmb301MAX020F010"}
        Me.rdo300MAX020F010.Location = New System.Drawing.Point(6, 31)
        Me.rdo300MAX020F010.Name = "rdo300MAX020F010"
        Me.rdo300MAX020F010.Size = New System.Drawing.Size(14, 13)
        Me.rdo300MAX020F010.TabIndex = 2
        Me.rdo300MAX020F010.UseVisualStyleBackColor = True
        '
        'rdo299MAX020F010
        '
        Me.rdo299MAX020F010.AutoSize = True
        Me.rdo299MAX020F010.BackColorLinkControls = New String(-1) {}
        Me.rdo299MAX020F010.Checked = True
        Me.rdo299MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo299MAX020F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo299MAX020F010.LinkControls = New String(-1) {}
        Me.rdo299MAX020F010.Location = New System.Drawing.Point(6, 9)
        Me.rdo299MAX020F010.Name = "rdo299MAX020F010"
        Me.rdo299MAX020F010.Size = New System.Drawing.Size(67, 17)
        Me.rdo299MAX020F010.TabIndex = 1
        Me.rdo299MAX020F010.TabStop = True
        Me.rdo299MAX020F010.Text = "全検査"
        Me.rdo299MAX020F010.UseVisualStyleBackColor = True
        '
        'tpg325MAX020F010
        '
        Me.tpg325MAX020F010.Controls.Add(Me.btn361MAX020F010)
        Me.tpg325MAX020F010.Controls.Add(Me.lbl329MAX020F010)
        Me.tpg325MAX020F010.Controls.Add(Me.lbl356MAX020F010)
        Me.tpg325MAX020F010.Controls.Add(Me.btn350MAX020F010)
        Me.tpg325MAX020F010.Controls.Add(Me.lbl355MAX020F010)
        Me.tpg325MAX020F010.Controls.Add(Me.lbl353MAX020F010)
        Me.tpg325MAX020F010.Controls.Add(Me.lbl351MAX020F010)
        Me.tpg325MAX020F010.Controls.Add(Me.btn335MAX020F010)
        Me.tpg325MAX020F010.Controls.Add(Me.lbl334MAX020F010)
        Me.tpg325MAX020F010.Controls.Add(Me.chk333MAX020F010)
        Me.tpg325MAX020F010.Controls.Add(Me.lbl328MAX020F010)
        Me.tpg325MAX020F010.Controls.Add(Me.lbl349MAX020F010)
        Me.tpg325MAX020F010.Controls.Add(Me.chk348MAX020F010)
        Me.tpg325MAX020F010.Controls.Add(Me.btn360MAX020F010)
        Me.tpg325MAX020F010.Controls.Add(Me.lbl359MAX020F010)
        Me.tpg325MAX020F010.Controls.Add(Me.chk358MAX020F010)
        Me.tpg325MAX020F010.Controls.Add(Me.lbl357MAX020F010)
        Me.tpg325MAX020F010.Controls.Add(Me.lbl354MAX020F010)
        Me.tpg325MAX020F010.Controls.Add(Me.lbl352MAX020F010)
        Me.tpg325MAX020F010.Controls.Add(Me.btn347MAX020F010)
        Me.tpg325MAX020F010.Controls.Add(Me.lbl346MAX020F010)
        Me.tpg325MAX020F010.Controls.Add(Me.chk345MAX020F010)
        Me.tpg325MAX020F010.Controls.Add(Me.btn344MAX020F010)
        Me.tpg325MAX020F010.Controls.Add(Me.lbl343MAX020F010)
        Me.tpg325MAX020F010.Controls.Add(Me.chk342MAX020F010)
        Me.tpg325MAX020F010.Controls.Add(Me.btn341MAX020F010)
        Me.tpg325MAX020F010.Controls.Add(Me.lbl340MAX020F010)
        Me.tpg325MAX020F010.Controls.Add(Me.chk339MAX020F010)
        Me.tpg325MAX020F010.Controls.Add(Me.btn338MAX020F010)
        Me.tpg325MAX020F010.Controls.Add(Me.lbl337MAX020F010)
        Me.tpg325MAX020F010.Controls.Add(Me.chk336MAX020F010)
        Me.tpg325MAX020F010.Controls.Add(Me.btn332MAX020F010)
        Me.tpg325MAX020F010.Controls.Add(Me.lbl331MAX020F010)
        Me.tpg325MAX020F010.Controls.Add(Me.chk330MAX020F010)
        Me.tpg325MAX020F010.Controls.Add(Me.lbl327MAX020F010)
        Me.tpg325MAX020F010.Controls.Add(Me.chk326MAX020F010)
        Me.tpg325MAX020F010.Location = New System.Drawing.Point(4, 24)
        Me.tpg325MAX020F010.Name = "tpg325MAX020F010"
        Me.tpg325MAX020F010.Size = New System.Drawing.Size(1102, 147)
        Me.tpg325MAX020F010.TabIndex = 4
        Me.tpg325MAX020F010.Text = "死亡"
        '
        'btn361MAX020F010
        '
        Me.btn361MAX020F010.Enabled = False
        Me.btn361MAX020F010.Location = New System.Drawing.Point(1008, 11)
        Me.btn361MAX020F010.Name = "btn361MAX020F010"
        Me.btn361MAX020F010.Size = New System.Drawing.Size(85, 40)
        Me.btn361MAX020F010.TabIndex = 0
        Me.btn361MAX020F010.TabStop = False
        Me.btn361MAX020F010.Text = "実行" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F8)"
        Me.btn361MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl329MAX020F010
        '
        Me.lbl329MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl329MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl329MAX020F010.Location = New System.Drawing.Point(174, 38)
        Me.lbl329MAX020F010.Name = "lbl329MAX020F010"
        Me.lbl329MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl329MAX020F010.TabIndex = 0
        Me.lbl329MAX020F010.Text = "999,999"
        Me.lbl329MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl356MAX020F010
        '
        Me.lbl356MAX020F010.AutoSize = True
        Me.lbl356MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl356MAX020F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl356MAX020F010.Location = New System.Drawing.Point(27, 117)
        Me.lbl356MAX020F010.Name = "lbl356MAX020F010"
        Me.lbl356MAX020F010.Size = New System.Drawing.Size(91, 13)
        Me.lbl356MAX020F010.TabIndex = 0
        Me.lbl356MAX020F010.Text = "剖検区分が有"
        '
        'btn350MAX020F010
        '
        Me.btn350MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn350MAX020F010.Location = New System.Drawing.Point(178, 86)
        Me.btn350MAX020F010.Name = "btn350MAX020F010"
        Me.btn350MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn350MAX020F010.TabIndex = 0
        Me.btn350MAX020F010.TabStop = False
        Me.btn350MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl355MAX020F010
        '
        Me.lbl355MAX020F010.AutoSize = True
        Me.lbl355MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl355MAX020F010.Location = New System.Drawing.Point(497, 92)
        Me.lbl355MAX020F010.Name = "lbl355MAX020F010"
        Me.lbl355MAX020F010.Size = New System.Drawing.Size(21, 13)
        Me.lbl355MAX020F010.TabIndex = 0
        Me.lbl355MAX020F010.Text = "）"
        '
        'lbl353MAX020F010
        '
        Me.lbl353MAX020F010.AutoSize = True
        Me.lbl353MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl353MAX020F010.Location = New System.Drawing.Point(358, 92)
        Me.lbl353MAX020F010.Name = "lbl353MAX020F010"
        Me.lbl353MAX020F010.Size = New System.Drawing.Size(63, 13)
        Me.lbl353MAX020F010.TabIndex = 0
        Me.lbl353MAX020F010.Text = "外因死因"
        '
        'lbl351MAX020F010
        '
        Me.lbl351MAX020F010.AutoSize = True
        Me.lbl351MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl351MAX020F010.Location = New System.Drawing.Point(195, 92)
        Me.lbl351MAX020F010.Name = "lbl351MAX020F010"
        Me.lbl351MAX020F010.Size = New System.Drawing.Size(77, 13)
        Me.lbl351MAX020F010.TabIndex = 0
        Me.lbl351MAX020F010.Text = "（病名死因"
        '
        'btn335MAX020F010
        '
        Me.btn335MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn335MAX020F010.Location = New System.Drawing.Point(178, 61)
        Me.btn335MAX020F010.Name = "btn335MAX020F010"
        Me.btn335MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn335MAX020F010.TabIndex = 0
        Me.btn335MAX020F010.TabStop = False
        Me.btn335MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl334MAX020F010
        '
        Me.lbl334MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl334MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl334MAX020F010.Location = New System.Drawing.Point(110, 63)
        Me.lbl334MAX020F010.Name = "lbl334MAX020F010"
        Me.lbl334MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl334MAX020F010.TabIndex = 0
        Me.lbl334MAX020F010.Text = "999,999"
        Me.lbl334MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk333MAX020F010
        '
        Me.chk333MAX020F010.AutoSize = True
        Me.chk333MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk333MAX020F010.LinkControls = New String(-1) {}
        Me.chk333MAX020F010.Location = New System.Drawing.Point(10, 65)
        Me.chk333MAX020F010.Name = "chk333MAX020F010"
        Me.chk333MAX020F010.Size = New System.Drawing.Size(82, 17)
        Me.chk333MAX020F010.TabIndex = 0
        Me.chk333MAX020F010.TabStop = False
        Me.chk333MAX020F010.Text = "院内死亡"
        Me.chk333MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl328MAX020F010
        '
        Me.lbl328MAX020F010.AutoSize = True
        Me.lbl328MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl328MAX020F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl328MAX020F010.Location = New System.Drawing.Point(27, 42)
        Me.lbl328MAX020F010.Name = "lbl328MAX020F010"
        Me.lbl328MAX020F010.Size = New System.Drawing.Size(147, 13)
        Me.lbl328MAX020F010.TabIndex = 0
        Me.lbl328MAX020F010.Text = "重複患者を除いた死亡"
        '
        'lbl349MAX020F010
        '
        Me.lbl349MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl349MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl349MAX020F010.Location = New System.Drawing.Point(110, 88)
        Me.lbl349MAX020F010.Name = "lbl349MAX020F010"
        Me.lbl349MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl349MAX020F010.TabIndex = 0
        Me.lbl349MAX020F010.Text = "999,999"
        Me.lbl349MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk348MAX020F010
        '
        Me.chk348MAX020F010.AutoSize = True
        Me.chk348MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk348MAX020F010.LinkControls = New String(-1) {}
        Me.chk348MAX020F010.Location = New System.Drawing.Point(10, 90)
        Me.chk348MAX020F010.Name = "chk348MAX020F010"
        Me.chk348MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk348MAX020F010.TabIndex = 0
        Me.chk348MAX020F010.TabStop = False
        Me.chk348MAX020F010.Text = "原死因"
        Me.chk348MAX020F010.UseVisualStyleBackColor = True
        '
        'btn360MAX020F010
        '
        Me.btn360MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn360MAX020F010.Location = New System.Drawing.Point(377, 111)
        Me.btn360MAX020F010.Name = "btn360MAX020F010"
        Me.btn360MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn360MAX020F010.TabIndex = 0
        Me.btn360MAX020F010.TabStop = False
        Me.btn360MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl359MAX020F010
        '
        Me.lbl359MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl359MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl359MAX020F010.Location = New System.Drawing.Point(309, 113)
        Me.lbl359MAX020F010.Name = "lbl359MAX020F010"
        Me.lbl359MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl359MAX020F010.TabIndex = 0
        Me.lbl359MAX020F010.Text = "999,999"
        Me.lbl359MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk358MAX020F010
        '
        Me.chk358MAX020F010.AutoSize = True
        Me.chk358MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk358MAX020F010.LinkControls = New String(-1) {}
        Me.chk358MAX020F010.Location = New System.Drawing.Point(209, 115)
        Me.chk358MAX020F010.Name = "chk358MAX020F010"
        Me.chk358MAX020F010.Size = New System.Drawing.Size(82, 17)
        Me.chk358MAX020F010.TabIndex = 0
        Me.chk358MAX020F010.TabStop = False
        Me.chk358MAX020F010.Text = "剖検番号"
        Me.chk358MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl357MAX020F010
        '
        Me.lbl357MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl357MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl357MAX020F010.Location = New System.Drawing.Point(137, 113)
        Me.lbl357MAX020F010.Name = "lbl357MAX020F010"
        Me.lbl357MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl357MAX020F010.TabIndex = 0
        Me.lbl357MAX020F010.Text = "999,999"
        Me.lbl357MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl354MAX020F010
        '
        Me.lbl354MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl354MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl354MAX020F010.Location = New System.Drawing.Point(427, 88)
        Me.lbl354MAX020F010.Name = "lbl354MAX020F010"
        Me.lbl354MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl354MAX020F010.TabIndex = 0
        Me.lbl354MAX020F010.Text = "999,999"
        Me.lbl354MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl352MAX020F010
        '
        Me.lbl352MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl352MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl352MAX020F010.Location = New System.Drawing.Point(278, 88)
        Me.lbl352MAX020F010.Name = "lbl352MAX020F010"
        Me.lbl352MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl352MAX020F010.TabIndex = 0
        Me.lbl352MAX020F010.Text = "999,999"
        Me.lbl352MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn347MAX020F010
        '
        Me.btn347MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn347MAX020F010.Location = New System.Drawing.Point(968, 61)
        Me.btn347MAX020F010.Name = "btn347MAX020F010"
        Me.btn347MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn347MAX020F010.TabIndex = 0
        Me.btn347MAX020F010.TabStop = False
        Me.btn347MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl346MAX020F010
        '
        Me.lbl346MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl346MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl346MAX020F010.Location = New System.Drawing.Point(900, 63)
        Me.lbl346MAX020F010.Name = "lbl346MAX020F010"
        Me.lbl346MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl346MAX020F010.TabIndex = 0
        Me.lbl346MAX020F010.Text = "999,999"
        Me.lbl346MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk345MAX020F010
        '
        Me.chk345MAX020F010.AutoSize = True
        Me.chk345MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk345MAX020F010.LinkControls = New String(-1) {}
        Me.chk345MAX020F010.Location = New System.Drawing.Point(800, 65)
        Me.chk345MAX020F010.Name = "chk345MAX020F010"
        Me.chk345MAX020F010.Size = New System.Drawing.Size(82, 17)
        Me.chk345MAX020F010.TabIndex = 0
        Me.chk345MAX020F010.TabStop = False
        Me.chk345MAX020F010.Text = "剖検有無"
        Me.chk345MAX020F010.UseVisualStyleBackColor = True
        '
        'btn344MAX020F010
        '
        Me.btn344MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn344MAX020F010.Location = New System.Drawing.Point(771, 61)
        Me.btn344MAX020F010.Name = "btn344MAX020F010"
        Me.btn344MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn344MAX020F010.TabIndex = 0
        Me.btn344MAX020F010.TabStop = False
        Me.btn344MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl343MAX020F010
        '
        Me.lbl343MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl343MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl343MAX020F010.Location = New System.Drawing.Point(703, 63)
        Me.lbl343MAX020F010.Name = "lbl343MAX020F010"
        Me.lbl343MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl343MAX020F010.TabIndex = 0
        Me.lbl343MAX020F010.Text = "999,999"
        Me.lbl343MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk342MAX020F010
        '
        Me.chk342MAX020F010.AutoSize = True
        Me.chk342MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk342MAX020F010.LinkControls = New String(-1) {}
        Me.chk342MAX020F010.Location = New System.Drawing.Point(603, 65)
        Me.chk342MAX020F010.Name = "chk342MAX020F010"
        Me.chk342MAX020F010.Size = New System.Drawing.Size(82, 17)
        Me.chk342MAX020F010.TabIndex = 0
        Me.chk342MAX020F010.TabStop = False
        Me.chk342MAX020F010.Text = "死亡区分"
        Me.chk342MAX020F010.UseVisualStyleBackColor = True
        '
        'btn341MAX020F010
        '
        Me.btn341MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn341MAX020F010.Location = New System.Drawing.Point(574, 61)
        Me.btn341MAX020F010.Name = "btn341MAX020F010"
        Me.btn341MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn341MAX020F010.TabIndex = 0
        Me.btn341MAX020F010.TabStop = False
        Me.btn341MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl340MAX020F010
        '
        Me.lbl340MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl340MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl340MAX020F010.Location = New System.Drawing.Point(506, 63)
        Me.lbl340MAX020F010.Name = "lbl340MAX020F010"
        Me.lbl340MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl340MAX020F010.TabIndex = 0
        Me.lbl340MAX020F010.Text = "999,999"
        Me.lbl340MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk339MAX020F010
        '
        Me.chk339MAX020F010.AutoSize = True
        Me.chk339MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk339MAX020F010.LinkControls = New String(-1) {}
        Me.chk339MAX020F010.Location = New System.Drawing.Point(406, 65)
        Me.chk339MAX020F010.Name = "chk339MAX020F010"
        Me.chk339MAX020F010.Size = New System.Drawing.Size(82, 17)
        Me.chk339MAX020F010.TabIndex = 0
        Me.chk339MAX020F010.TabStop = False
        Me.chk339MAX020F010.Text = "死亡時刻"
        Me.chk339MAX020F010.UseVisualStyleBackColor = True
        '
        'btn338MAX020F010
        '
        Me.btn338MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn338MAX020F010.Location = New System.Drawing.Point(377, 61)
        Me.btn338MAX020F010.Name = "btn338MAX020F010"
        Me.btn338MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn338MAX020F010.TabIndex = 0
        Me.btn338MAX020F010.TabStop = False
        Me.btn338MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl337MAX020F010
        '
        Me.lbl337MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl337MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl337MAX020F010.Location = New System.Drawing.Point(309, 63)
        Me.lbl337MAX020F010.Name = "lbl337MAX020F010"
        Me.lbl337MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl337MAX020F010.TabIndex = 0
        Me.lbl337MAX020F010.Text = "999,999"
        Me.lbl337MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk336MAX020F010
        '
        Me.chk336MAX020F010.AutoSize = True
        Me.chk336MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk336MAX020F010.LinkControls = New String(-1) {}
        Me.chk336MAX020F010.Location = New System.Drawing.Point(209, 65)
        Me.chk336MAX020F010.Name = "chk336MAX020F010"
        Me.chk336MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk336MAX020F010.TabIndex = 0
        Me.chk336MAX020F010.TabStop = False
        Me.chk336MAX020F010.Text = "死亡日"
        Me.chk336MAX020F010.UseVisualStyleBackColor = True
        '
        'btn332MAX020F010
        '
        Me.btn332MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn332MAX020F010.Location = New System.Drawing.Point(377, 11)
        Me.btn332MAX020F010.Name = "btn332MAX020F010"
        Me.btn332MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn332MAX020F010.TabIndex = 0
        Me.btn332MAX020F010.TabStop = False
        Me.btn332MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl331MAX020F010
        '
        Me.lbl331MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl331MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl331MAX020F010.Location = New System.Drawing.Point(309, 13)
        Me.lbl331MAX020F010.Name = "lbl331MAX020F010"
        Me.lbl331MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl331MAX020F010.TabIndex = 0
        Me.lbl331MAX020F010.Text = "999,999"
        Me.lbl331MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk330MAX020F010
        '
        Me.chk330MAX020F010.AutoSize = True
        Me.chk330MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk330MAX020F010.LinkControls = New String(-1) {}
        Me.chk330MAX020F010.Location = New System.Drawing.Point(209, 15)
        Me.chk330MAX020F010.Name = "chk330MAX020F010"
        Me.chk330MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk330MAX020F010.TabIndex = 0
        Me.chk330MAX020F010.TabStop = False
        Me.chk330MAX020F010.Text = "主病名"
        Me.chk330MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl327MAX020F010
        '
        Me.lbl327MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl327MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl327MAX020F010.Location = New System.Drawing.Point(137, 13)
        Me.lbl327MAX020F010.Name = "lbl327MAX020F010"
        Me.lbl327MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl327MAX020F010.TabIndex = 0
        Me.lbl327MAX020F010.Text = "999,999"
        Me.lbl327MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk326MAX020F010
        '
        Me.chk326MAX020F010.AutoSize = True
        Me.chk326MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk326MAX020F010.ForeColor = System.Drawing.Color.Blue
        Me.chk326MAX020F010.LinkControls = New String(-1) {}
        Me.chk326MAX020F010.Location = New System.Drawing.Point(10, 15)
        Me.chk326MAX020F010.Name = "chk326MAX020F010"
        Me.chk326MAX020F010.Size = New System.Drawing.Size(124, 17)
        Me.chk326MAX020F010.TabIndex = 0
        Me.chk326MAX020F010.TabStop = False
        Me.chk326MAX020F010.Text = "終了転帰が死亡"
        Me.chk326MAX020F010.UseVisualStyleBackColor = True
        '
        'tpg362MAX020F010
        '
        Me.tpg362MAX020F010.Controls.Add(Me.btn385MAX020F010)
        Me.tpg362MAX020F010.Controls.Add(Me.btn384MAX020F010)
        Me.tpg362MAX020F010.Controls.Add(Me.lbl383MAX020F010)
        Me.tpg362MAX020F010.Controls.Add(Me.chk382MAX020F010)
        Me.tpg362MAX020F010.Controls.Add(Me.btn381MAX020F010)
        Me.tpg362MAX020F010.Controls.Add(Me.lbl380MAX020F010)
        Me.tpg362MAX020F010.Controls.Add(Me.chk379MAX020F010)
        Me.tpg362MAX020F010.Controls.Add(Me.btn378MAX020F010)
        Me.tpg362MAX020F010.Controls.Add(Me.lbl377MAX020F010)
        Me.tpg362MAX020F010.Controls.Add(Me.chk376MAX020F010)
        Me.tpg362MAX020F010.Controls.Add(Me.lbl375MAX020F010)
        Me.tpg362MAX020F010.Controls.Add(Me.chk374MAX020F010)
        Me.tpg362MAX020F010.Controls.Add(Me.btn373MAX020F010)
        Me.tpg362MAX020F010.Controls.Add(Me.lbl372MAX020F010)
        Me.tpg362MAX020F010.Controls.Add(Me.chk371MAX020F010)
        Me.tpg362MAX020F010.Controls.Add(Me.btn370MAX020F010)
        Me.tpg362MAX020F010.Controls.Add(Me.lbl369MAX020F010)
        Me.tpg362MAX020F010.Controls.Add(Me.chk368MAX020F010)
        Me.tpg362MAX020F010.Controls.Add(Me.btn367MAX020F010)
        Me.tpg362MAX020F010.Controls.Add(Me.lbl366MAX020F010)
        Me.tpg362MAX020F010.Controls.Add(Me.chk365MAX020F010)
        Me.tpg362MAX020F010.Controls.Add(Me.lbl364MAX020F010)
        Me.tpg362MAX020F010.Controls.Add(Me.chk363MAX020F010)
        Me.tpg362MAX020F010.Location = New System.Drawing.Point(4, 24)
        Me.tpg362MAX020F010.Name = "tpg362MAX020F010"
        Me.tpg362MAX020F010.Size = New System.Drawing.Size(1102, 147)
        Me.tpg362MAX020F010.TabIndex = 5
        Me.tpg362MAX020F010.Text = "紹介"
        '
        'btn385MAX020F010
        '
        Me.btn385MAX020F010.Enabled = False
        Me.btn385MAX020F010.Location = New System.Drawing.Point(1008, 11)
        Me.btn385MAX020F010.Name = "btn385MAX020F010"
        Me.btn385MAX020F010.Size = New System.Drawing.Size(85, 40)
        Me.btn385MAX020F010.TabIndex = 0
        Me.btn385MAX020F010.TabStop = False
        Me.btn385MAX020F010.Text = "実行" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F8)"
        Me.btn385MAX020F010.UseVisualStyleBackColor = True
        '
        'btn384MAX020F010
        '
        Me.btn384MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn384MAX020F010.Location = New System.Drawing.Point(795, 61)
        Me.btn384MAX020F010.Name = "btn384MAX020F010"
        Me.btn384MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn384MAX020F010.TabIndex = 0
        Me.btn384MAX020F010.TabStop = False
        Me.btn384MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl383MAX020F010
        '
        Me.lbl383MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl383MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl383MAX020F010.Location = New System.Drawing.Point(727, 63)
        Me.lbl383MAX020F010.Name = "lbl383MAX020F010"
        Me.lbl383MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl383MAX020F010.TabIndex = 0
        Me.lbl383MAX020F010.Text = "999,999"
        Me.lbl383MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk382MAX020F010
        '
        Me.chk382MAX020F010.AutoSize = True
        Me.chk382MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk382MAX020F010.LinkControls = New String(-1) {}
        Me.chk382MAX020F010.Location = New System.Drawing.Point(627, 65)
        Me.chk382MAX020F010.Name = "chk382MAX020F010"
        Me.chk382MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk382MAX020F010.TabIndex = 0
        Me.chk382MAX020F010.TabStop = False
        Me.chk382MAX020F010.Text = "医師名"
        Me.chk382MAX020F010.UseVisualStyleBackColor = True
        '
        'btn381MAX020F010
        '
        Me.btn381MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn381MAX020F010.Location = New System.Drawing.Point(598, 61)
        Me.btn381MAX020F010.Name = "btn381MAX020F010"
        Me.btn381MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn381MAX020F010.TabIndex = 0
        Me.btn381MAX020F010.TabStop = False
        Me.btn381MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl380MAX020F010
        '
        Me.lbl380MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl380MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl380MAX020F010.Location = New System.Drawing.Point(530, 63)
        Me.lbl380MAX020F010.Name = "lbl380MAX020F010"
        Me.lbl380MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl380MAX020F010.TabIndex = 0
        Me.lbl380MAX020F010.Text = "999,999"
        Me.lbl380MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk379MAX020F010
        '
        Me.chk379MAX020F010.AutoSize = True
        Me.chk379MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk379MAX020F010.LinkControls = New String(-1) {}
        Me.chk379MAX020F010.Location = New System.Drawing.Point(430, 65)
        Me.chk379MAX020F010.Name = "chk379MAX020F010"
        Me.chk379MAX020F010.Size = New System.Drawing.Size(96, 17)
        Me.chk379MAX020F010.TabIndex = 0
        Me.chk379MAX020F010.TabStop = False
        Me.chk379MAX020F010.Text = "医療機関名"
        Me.chk379MAX020F010.UseVisualStyleBackColor = True
        '
        'btn378MAX020F010
        '
        Me.btn378MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn378MAX020F010.Location = New System.Drawing.Point(401, 61)
        Me.btn378MAX020F010.Name = "btn378MAX020F010"
        Me.btn378MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn378MAX020F010.TabIndex = 0
        Me.btn378MAX020F010.TabStop = False
        Me.btn378MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl377MAX020F010
        '
        Me.lbl377MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl377MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl377MAX020F010.Location = New System.Drawing.Point(333, 63)
        Me.lbl377MAX020F010.Name = "lbl377MAX020F010"
        Me.lbl377MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl377MAX020F010.TabIndex = 0
        Me.lbl377MAX020F010.Text = "999,999"
        Me.lbl377MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk376MAX020F010
        '
        Me.chk376MAX020F010.AutoSize = True
        Me.chk376MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk376MAX020F010.LinkControls = New String(-1) {}
        Me.chk376MAX020F010.Location = New System.Drawing.Point(209, 65)
        Me.chk376MAX020F010.Name = "chk376MAX020F010"
        Me.chk376MAX020F010.Size = New System.Drawing.Size(124, 17)
        Me.chk376MAX020F010.TabIndex = 0
        Me.chk376MAX020F010.TabStop = False
        Me.chk376MAX020F010.Text = "医療機関コード"
        Me.chk376MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl375MAX020F010
        '
        Me.lbl375MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl375MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl375MAX020F010.Location = New System.Drawing.Point(137, 63)
        Me.lbl375MAX020F010.Name = "lbl375MAX020F010"
        Me.lbl375MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl375MAX020F010.TabIndex = 0
        Me.lbl375MAX020F010.Text = "999,999"
        Me.lbl375MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk374MAX020F010
        '
        Me.chk374MAX020F010.AutoSize = True
        Me.chk374MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk374MAX020F010.ForeColor = System.Drawing.Color.Blue
        Me.chk374MAX020F010.LinkControls = New String(-1) {}
        Me.chk374MAX020F010.Location = New System.Drawing.Point(10, 65)
        Me.chk374MAX020F010.Name = "chk374MAX020F010"
        Me.chk374MAX020F010.Size = New System.Drawing.Size(124, 17)
        Me.chk374MAX020F010.TabIndex = 0
        Me.chk374MAX020F010.TabStop = False
        Me.chk374MAX020F010.Text = "終了経路が紹介"
        Me.chk374MAX020F010.UseVisualStyleBackColor = True
        '
        'btn373MAX020F010
        '
        Me.btn373MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn373MAX020F010.Location = New System.Drawing.Point(795, 11)
        Me.btn373MAX020F010.Name = "btn373MAX020F010"
        Me.btn373MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn373MAX020F010.TabIndex = 0
        Me.btn373MAX020F010.TabStop = False
        Me.btn373MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl372MAX020F010
        '
        Me.lbl372MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl372MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl372MAX020F010.Location = New System.Drawing.Point(727, 13)
        Me.lbl372MAX020F010.Name = "lbl372MAX020F010"
        Me.lbl372MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl372MAX020F010.TabIndex = 0
        Me.lbl372MAX020F010.Text = "999,999"
        Me.lbl372MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk371MAX020F010
        '
        Me.chk371MAX020F010.AutoSize = True
        Me.chk371MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk371MAX020F010.LinkControls = New String(-1) {}
        Me.chk371MAX020F010.Location = New System.Drawing.Point(627, 15)
        Me.chk371MAX020F010.Name = "chk371MAX020F010"
        Me.chk371MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk371MAX020F010.TabIndex = 0
        Me.chk371MAX020F010.TabStop = False
        Me.chk371MAX020F010.Text = "医師名"
    End Sub

End Class
