Partial Class MAX020F010
    Inherits MAX.MAX000F020

    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Me.lbl214MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl214MAX020F010.TabIndex = 0
        Me.lbl214MAX020F010.Text = "999,999"
        Me.lbl214MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk213MAX020F010.AutoSize = True
        Me.chk213MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk213MAX020F010.LinkControls = New String(-1) {}
        Me.chk213MAX020F010.Location = New System.Drawing.Point(603, 15)
        Me.chk213MAX020F010.Name = "chk213MAX020F010"
        Me.chk213MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk213MAX020F010.TabIndex = 0
        Me.chk213MAX020F010.TabStop = False
        Me.chk213MAX020F010.Text = "中分類"
        Me.chk213MAX020F010.UseVisualStyleBackColor = True
        Me.btn212MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn212MAX020F010.Location = New System.Drawing.Point(574, 11)
        Me.btn212MAX020F010.Name = "btn212MAX020F010"
        Me.btn212MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn212MAX020F010.TabIndex = 0
        Me.btn212MAX020F010.TabStop = False
        Me.btn212MAX020F010.UseVisualStyleBackColor = True
        Me.lbl211MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl211MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl211MAX020F010.Location = New System.Drawing.Point(506, 13)
        Me.lbl211MAX020F010.Name = "lbl211MAX020F010"
        Me.lbl211MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl211MAX020F010.TabIndex = 0
        Me.lbl211MAX020F010.Text = "999,999"
        Me.lbl211MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk210MAX020F010.AutoSize = True
        Me.chk210MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk210MAX020F010.LinkControls = New String(-1) {}
        Me.chk210MAX020F010.Location = New System.Drawing.Point(406, 15)
        Me.chk210MAX020F010.Name = "chk210MAX020F010"
        Me.chk210MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk210MAX020F010.TabIndex = 0
        Me.chk210MAX020F010.TabStop = False
        Me.chk210MAX020F010.Text = "大分類"
        Me.chk210MAX020F010.UseVisualStyleBackColor = True
        Me.btn209MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn209MAX020F010.Location = New System.Drawing.Point(377, 11)
        Me.btn209MAX020F010.Name = "btn209MAX020F010"
        Me.btn209MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn209MAX020F010.TabIndex = 0
        Me.btn209MAX020F010.TabStop = False
        Me.btn209MAX020F010.UseVisualStyleBackColor = True
        Me.lbl208MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl208MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl208MAX020F010.Location = New System.Drawing.Point(309, 13)
        Me.lbl208MAX020F010.Name = "lbl208MAX020F010"
        Me.lbl208MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl208MAX020F010.TabIndex = 0
        Me.lbl208MAX020F010.Text = "999,999"
        Me.lbl208MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk207MAX020F010.AutoSize = True
        Me.chk207MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk207MAX020F010.LinkControls = New String(-1) {}
        Me.chk207MAX020F010.Location = New System.Drawing.Point(209, 15)
        Me.chk207MAX020F010.Name = "chk207MAX020F010"
        Me.chk207MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk207MAX020F010.TabIndex = 0
        Me.chk207MAX020F010.TabStop = False
        Me.chk207MAX020F010.Text = "ICD9CM"
        Me.chk207MAX020F010.UseVisualStyleBackColor = True
        Me.lbl198MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl198MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl198MAX020F010.Location = New System.Drawing.Point(110, 13)
        Me.lbl198MAX020F010.Name = "lbl198MAX020F010"
        Me.lbl198MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl198MAX020F010.TabIndex = 0
        Me.lbl198MAX020F010.Text = "999,999"
        Me.lbl198MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk197MAX020F010.AutoSize = True
        Me.chk197MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk197MAX020F010.ForeColor = System.Drawing.Color.Blue
        Me.chk197MAX020F010.LinkControls = New String(-1) {}
        Me.chk197MAX020F010.Location = New System.Drawing.Point(10, 15)
        Me.chk197MAX020F010.Name = "chk197MAX020F010"
        Me.chk197MAX020F010.Size = New System.Drawing.Size(54, 17)
        Me.chk197MAX020F010.TabIndex = 0
        Me.chk197MAX020F010.TabStop = False
        Me.chk197MAX020F010.Text = "手術"
        Me.chk197MAX020F010.UseVisualStyleBackColor = True
        Me.grp199MAX020F010.Controls.Add(Me.cmb202MAX020F010)
        Me.grp199MAX020F010.Controls.Add(Me.lbl203MAX020F010)
        Me.grp199MAX020F010.Controls.Add(Me.rdo201MAX020F010)
        Me.grp199MAX020F010.Controls.Add(Me.rdo200MAX020F010)
        Me.grp199MAX020F010.Location = New System.Drawing.Point(20, 31)
        Me.grp199MAX020F010.Name = "grp199MAX020F010"
        Me.grp199MAX020F010.Size = New System.Drawing.Size(170, 53)
        Me.grp199MAX020F010.TabIndex = 59
        Me.grp199MAX020F010.TabStop = False
        Me.cmb202MAX020F010.ColWidths = New String() {"2", "16"}
        Me.cmb202MAX020F010.DisplayMember = "OPE_DIV_CD"
        Me.cmb202MAX020F010.DisplayMemberEx = "OPE_DIV_NM"
        Me.cmb202MAX020F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb202MAX020F010.DropDownWidth = 177
        Me.cmb202MAX020F010.Enabled = False
        Me.cmb202MAX020F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb202MAX020F010.LinkControl = "lbl203MAX020F010"
        Me.cmb202MAX020F010.Location = New System.Drawing.Point(22, 25)
        Me.cmb202MAX020F010.MaxLength = 2
        Me.cmb202MAX020F010.Name = "cmb202MAX020F010"
        Me.cmb202MAX020F010.Size = New System.Drawing.Size(55, 23)
        Me.cmb202MAX020F010.TabIndex = 3
        Me.cmb202MAX020F010.ValueMember = "OPE_DIV_CD"
        Me.lbl203MAX020F010.AutoEllipsis = True
        Me.lbl203MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl203MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl203MAX020F010.Location = New System.Drawing.Point(80, 28)
        Me.lbl203MAX020F010.Name = "lbl203MAX020F010"
        Me.lbl203MAX020F010.Size = New System.Drawing.Size(81, 18)
        Me.lbl203MAX020F010.TabIndex = 0
        Me.lbl203MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdo201MAX020F010.AutoSize = True
        Me.rdo201MAX020F010.BackColorLinkControls = New String(-1) {}
        Me.rdo201MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo201MAX020F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo201MAX020F010.LinkControls = New String() {"cmb202MAX020F010"}
        Me.rdo201MAX020F010.Location = New System.Drawing.Point(6, 31)
        Me.rdo201MAX020F010.Name = "rdo201MAX020F010"
        Me.rdo201MAX020F010.Size = New System.Drawing.Size(14, 13)
        Me.rdo201MAX020F010.TabIndex = 2
        Me.rdo201MAX020F010.UseVisualStyleBackColor = True
        Me.rdo200MAX020F010.AutoSize = True
        Me.rdo200MAX020F010.BackColorLinkControls = New String(-1) {}
        Me.rdo200MAX020F010.Checked = True
        Me.rdo200MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo200MAX020F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo200MAX020F010.LinkControls = New String(-1) {}
        Me.rdo200MAX020F010.Location = New System.Drawing.Point(6, 9)
        Me.rdo200MAX020F010.Name = "rdo200MAX020F010"
        Me.rdo200MAX020F010.Size = New System.Drawing.Size(67, 17)
        Me.rdo200MAX020F010.TabIndex = 1
        Me.rdo200MAX020F010.TabStop = True
        Me.rdo200MAX020F010.Text = "全手術"
        Me.rdo200MAX020F010.UseVisualStyleBackColor = True
        Me.tpg265MAX020F010.Controls.Add(Me.btn294MAX020F010)
        Me.tpg265MAX020F010.Controls.Add(Me.btn275MAX020F010)
        Me.tpg265MAX020F010.Controls.Add(Me.lbl274MAX020F010)
        Me.tpg265MAX020F010.Controls.Add(Me.chk273MAX020F010)
        Me.tpg265MAX020F010.Controls.Add(Me.btn293MAX020F010)
        Me.tpg265MAX020F010.Controls.Add(Me.lbl292MAX020F010)
        Me.tpg265MAX020F010.Controls.Add(Me.chk291MAX020F010)
        Me.tpg265MAX020F010.Controls.Add(Me.btn290MAX020F010)
        Me.tpg265MAX020F010.Controls.Add(Me.lbl289MAX020F010)
        Me.tpg265MAX020F010.Controls.Add(Me.chk288MAX020F010)
        Me.tpg265MAX020F010.Controls.Add(Me.btn287MAX020F010)
        Me.tpg265MAX020F010.Controls.Add(Me.lbl286MAX020F010)
        Me.tpg265MAX020F010.Controls.Add(Me.chk285MAX020F010)
        Me.tpg265MAX020F010.Controls.Add(Me.btn284MAX020F010)
        Me.tpg265MAX020F010.Controls.Add(Me.lbl283MAX020F010)
        Me.tpg265MAX020F010.Controls.Add(Me.chk282MAX020F010)
        Me.tpg265MAX020F010.Controls.Add(Me.btn281MAX020F010)
        Me.tpg265MAX020F010.Controls.Add(Me.lbl280MAX020F010)
        Me.tpg265MAX020F010.Controls.Add(Me.chk279MAX020F010)
        Me.tpg265MAX020F010.Controls.Add(Me.btn278MAX020F010)
        Me.tpg265MAX020F010.Controls.Add(Me.lbl277MAX020F010)
        Me.tpg265MAX020F010.Controls.Add(Me.chk276MAX020F010)
        Me.tpg265MAX020F010.Controls.Add(Me.lbl267MAX020F010)
        Me.tpg265MAX020F010.Controls.Add(Me.chk266MAX020F010)
        Me.tpg265MAX020F010.Controls.Add(Me.grp268MAX020F010)
        Me.tpg265MAX020F010.Location = New System.Drawing.Point(4, 24)
        Me.tpg265MAX020F010.Name = "tpg265MAX020F010"
        Me.tpg265MAX020F010.Size = New System.Drawing.Size(1102, 147)
        Me.tpg265MAX020F010.TabIndex = 2
        Me.tpg265MAX020F010.Text = "治療処置"
        Me.btn294MAX020F010.Enabled = False
        Me.btn294MAX020F010.Location = New System.Drawing.Point(1008, 11)
        Me.btn294MAX020F010.Name = "btn294MAX020F010"
        Me.btn294MAX020F010.Size = New System.Drawing.Size(85, 40)
        Me.btn294MAX020F010.TabIndex = 0
        Me.btn294MAX020F010.TabStop = False
        Me.btn294MAX020F010.Text = "実行" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F8)"
        Me.btn294MAX020F010.UseVisualStyleBackColor = True
        Me.btn275MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn275MAX020F010.Location = New System.Drawing.Point(178, 86)
        Me.btn275MAX020F010.Name = "btn275MAX020F010"
        Me.btn275MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn275MAX020F010.TabIndex = 0
        Me.btn275MAX020F010.TabStop = False
        Me.btn275MAX020F010.UseVisualStyleBackColor = True
        Me.lbl274MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl274MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl274MAX020F010.Location = New System.Drawing.Point(110, 88)
        Me.lbl274MAX020F010.Name = "lbl274MAX020F010"
        Me.lbl274MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl274MAX020F010.TabIndex = 0
        Me.lbl274MAX020F010.Text = "999,999"
        Me.lbl274MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk273MAX020F010.AutoSize = True
        Me.chk273MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk273MAX020F010.LinkControls = New String(-1) {}
        Me.chk273MAX020F010.Location = New System.Drawing.Point(10, 90)
        Me.chk273MAX020F010.Name = "chk273MAX020F010"
        Me.chk273MAX020F010.Size = New System.Drawing.Size(96, 16)
        Me.chk273MAX020F010.TabIndex = 0
        Me.chk273MAX020F010.TabStop = False
        Me.chk273MAX020F010.Text = "治療処置区分"
        Me.chk273MAX020F010.UseVisualStyleBackColor = True
        Me.btn293MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn293MAX020F010.Location = New System.Drawing.Point(377, 61)
        Me.btn293MAX020F010.Name = "btn293MAX020F010"
        Me.btn293MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn293MAX020F010.TabIndex = 0
        Me.btn293MAX020F010.TabStop = False
        Me.btn293MAX020F010.UseVisualStyleBackColor = True
        Me.lbl292MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl292MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl292MAX020F010.Location = New System.Drawing.Point(309, 63)
        Me.lbl292MAX020F010.Name = "lbl292MAX020F010"
        Me.lbl292MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl292MAX020F010.TabIndex = 0
        Me.lbl292MAX020F010.Text = "999,999"
        Me.lbl292MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk291MAX020F010.AutoSize = True
        Me.chk291MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk291MAX020F010.LinkControls = New String(-1) {}
        Me.chk291MAX020F010.Location = New System.Drawing.Point(209, 65)
        Me.chk291MAX020F010.Name = "chk291MAX020F010"
        Me.chk291MAX020F010.Size = New System.Drawing.Size(82, 17)
        Me.chk291MAX020F010.TabIndex = 0
        Me.chk291MAX020F010.TabStop = False
        Me.chk291MAX020F010.Text = "補助区分"
        Me.chk291MAX020F010.UseVisualStyleBackColor = True
        Me.btn290MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn290MAX020F010.Location = New System.Drawing.Point(377, 36)
        Me.btn290MAX020F010.Name = "btn290MAX020F010"
        Me.btn290MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn290MAX020F010.TabIndex = 0
        Me.btn290MAX020F010.TabStop = False
        Me.btn290MAX020F010.UseVisualStyleBackColor = True
        Me.lbl289MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl289MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl289MAX020F010.Location = New System.Drawing.Point(309, 38)
        Me.lbl289MAX020F010.Name = "lbl289MAX020F010"
        Me.lbl289MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl289MAX020F010.TabIndex = 0
        Me.lbl289MAX020F010.Text = "999,999"
        Me.lbl289MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk288MAX020F010.AutoSize = True
        Me.chk288MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk288MAX020F010.LinkControls = New String(-1) {}
        Me.chk288MAX020F010.Location = New System.Drawing.Point(209, 40)
        Me.chk288MAX020F010.Name = "chk288MAX020F010"
        Me.chk288MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk288MAX020F010.TabIndex = 0
        Me.chk288MAX020F010.TabStop = False
        Me.chk288MAX020F010.Text = "実施日"
        Me.chk288MAX020F010.UseVisualStyleBackColor = True
        Me.btn287MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn287MAX020F010.Location = New System.Drawing.Point(968, 11)
        Me.btn287MAX020F010.Name = "btn287MAX020F010"
        Me.btn287MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn287MAX020F010.TabIndex = 0
        Me.btn287MAX020F010.TabStop = False
        Me.btn287MAX020F010.UseVisualStyleBackColor = True
        Me.lbl286MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl286MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl286MAX020F010.Location = New System.Drawing.Point(900, 13)
        Me.lbl286MAX020F010.Name = "lbl286MAX020F010"
        Me.lbl286MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl286MAX020F010.TabIndex = 0
        Me.lbl286MAX020F010.Text = "999,999"
        Me.lbl286MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk285MAX020F010.AutoSize = True
        Me.chk285MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk285MAX020F010.LinkControls = New String(-1) {}
        Me.chk285MAX020F010.Location = New System.Drawing.Point(800, 15)
        Me.chk285MAX020F010.Name = "chk285MAX020F010"
        Me.chk285MAX020F010.Size = New System.Drawing.Size(82, 17)
        Me.chk285MAX020F010.TabIndex = 0
        Me.chk285MAX020F010.TabStop = False
        Me.chk285MAX020F010.Text = "３桁分類"
        Me.chk285MAX020F010.UseVisualStyleBackColor = True
        Me.btn284MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn284MAX020F010.Location = New System.Drawing.Point(771, 11)
        Me.btn284MAX020F010.Name = "btn284MAX020F010"
        Me.btn284MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn284MAX020F010.TabIndex = 0
        Me.btn284MAX020F010.TabStop = False
        Me.btn284MAX020F010.UseVisualStyleBackColor = True
        Me.lbl283MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl283MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl283MAX020F010.Location = New System.Drawing.Point(703, 13)
        Me.lbl283MAX020F010.Name = "lbl283MAX020F010"
        Me.lbl283MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl283MAX020F010.TabIndex = 0
        Me.lbl283MAX020F010.Text = "999,999"
        Me.lbl283MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk282MAX020F010.AutoSize = True
        Me.chk282MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk282MAX020F010.LinkControls = New String(-1) {}
        Me.chk282MAX020F010.Location = New System.Drawing.Point(603, 15)
        Me.chk282MAX020F010.Name = "chk282MAX020F010"
        Me.chk282MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk282MAX020F010.TabIndex = 0
        Me.chk282MAX020F010.TabStop = False
        Me.chk282MAX020F010.Text = "中分類"
        Me.chk282MAX020F010.UseVisualStyleBackColor = True
        Me.btn281MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn281MAX020F010.Location = New System.Drawing.Point(574, 11)
        Me.btn281MAX020F010.Name = "btn281MAX020F010"
        Me.btn281MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn281MAX020F010.TabIndex = 0
        Me.btn281MAX020F010.TabStop = False
        Me.btn281MAX020F010.UseVisualStyleBackColor = True
        Me.lbl280MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl280MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl280MAX020F010.Location = New System.Drawing.Point(506, 13)
        Me.lbl280MAX020F010.Name = "lbl280MAX020F010"
        Me.lbl280MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl280MAX020F010.TabIndex = 0
        Me.lbl280MAX020F010.Text = "999,999"
        Me.lbl280MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk279MAX020F010.AutoSize = True
        Me.chk279MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk279MAX020F010.LinkControls = New String(-1) {}
        Me.chk279MAX020F010.Location = New System.Drawing.Point(406, 15)
        Me.chk279MAX020F010.Name = "chk279MAX020F010"
        Me.chk279MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk279MAX020F010.TabIndex = 0
        Me.chk279MAX020F010.TabStop = False
        Me.chk279MAX020F010.Text = "大分類"
        Me.chk279MAX020F010.UseVisualStyleBackColor = True
        Me.btn278MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn278MAX020F010.Location = New System.Drawing.Point(377, 11)
        Me.btn278MAX020F010.Name = "btn278MAX020F010"
        Me.btn278MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn278MAX020F010.TabIndex = 0
        Me.btn278MAX020F010.TabStop = False
        Me.btn278MAX020F010.UseVisualStyleBackColor = True
        Me.lbl277MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl277MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl277MAX020F010.Location = New System.Drawing.Point(309, 13)
        Me.lbl277MAX020F010.Name = "lbl277MAX020F010"
        Me.lbl277MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl277MAX020F010.TabIndex = 0
        Me.lbl277MAX020F010.Text = "999,999"
        Me.lbl277MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk276MAX020F010.AutoSize = True
        Me.chk276MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk276MAX020F010.LinkControls = New String(-1) {}
        Me.chk276MAX020F010.Location = New System.Drawing.Point(209, 15)
        Me.chk276MAX020F010.Name = "chk276MAX020F010"
        Me.chk276MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk276MAX020F010.TabIndex = 0
        Me.chk276MAX020F010.TabStop = False
        Me.chk276MAX020F010.Text = "ICD9CM"
        Me.chk276MAX020F010.UseVisualStyleBackColor = True
        Me.lbl267MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl267MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl267MAX020F010.Location = New System.Drawing.Point(110, 13)
        Me.lbl267MAX020F010.Name = "lbl267MAX020F010"
        Me.lbl267MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl267MAX020F010.TabIndex = 0
        Me.lbl267MAX020F010.Text = "999,999"
        Me.lbl267MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk266MAX020F010.AutoSize = True
        Me.chk266MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk266MAX020F010.ForeColor = System.Drawing.Color.Blue
        Me.chk266MAX020F010.LinkControls = New String(-1) {}
        Me.chk266MAX020F010.Location = New System.Drawing.Point(10, 15)
        Me.chk266MAX020F010.Name = "chk266MAX020F010"
        Me.chk266MAX020F010.Size = New System.Drawing.Size(82, 17)
        Me.chk266MAX020F010.TabIndex = 0
        Me.chk266MAX020F010.TabStop = False
        Me.chk266MAX020F010.Text = "治療処置"
        Me.chk266MAX020F010.UseVisualStyleBackColor = True
        Me.grp268MAX020F010.Controls.Add(Me.cmb271MAX020F010)
        Me.grp268MAX020F010.Controls.Add(Me.lbl272MAX020F010)
        Me.grp268MAX020F010.Controls.Add(Me.rdo270MAX020F010)
        Me.grp268MAX020F010.Controls.Add(Me.rdo269MAX020F010)
        Me.grp268MAX020F010.Location = New System.Drawing.Point(20, 31)
        Me.grp268MAX020F010.Name = "grp268MAX020F010"
        Me.grp268MAX020F010.Size = New System.Drawing.Size(170, 53)
        Me.grp268MAX020F010.TabIndex = 123
        Me.grp268MAX020F010.TabStop = False
        Me.cmb271MAX020F010.ColWidths = New String() {"2", "16"}
        Me.cmb271MAX020F010.DisplayMember = "CARE_DIV_CD"
        Me.cmb271MAX020F010.DisplayMemberEx = "CARE_DIV_NM"
        Me.cmb271MAX020F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb271MAX020F010.DropDownWidth = 177
        Me.cmb271MAX020F010.Enabled = False
        Me.cmb271MAX020F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb271MAX020F010.LinkControl = "lbl272MAX020F010"
        Me.cmb271MAX020F010.Location = New System.Drawing.Point(22, 25)
        Me.cmb271MAX020F010.MaxLength = 2
        Me.cmb271MAX020F010.Name = "cmb271MAX020F010"
        Me.cmb271MAX020F010.Size = New System.Drawing.Size(55, 23)
        Me.cmb271MAX020F010.TabIndex = 3
        Me.cmb271MAX020F010.ValueMember = "CARE_DIV_CD"
        Me.lbl272MAX020F010.AutoEllipsis = True
        Me.lbl272MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl272MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl272MAX020F010.Location = New System.Drawing.Point(80, 28)
        Me.lbl272MAX020F010.Name = "lbl272MAX020F010"
        Me.lbl272MAX020F010.Size = New System.Drawing.Size(81, 18)
        Me.lbl272MAX020F010.TabIndex = 0
        Me.lbl272MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdo270MAX020F010.AutoSize = True
        Me.rdo270MAX020F010.BackColorLinkControls = New String(-1) {}
        Me.rdo270MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo270MAX020F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo270MAX020F010.LinkControls = New String() {"cmb271MAX020F010"}
        Me.rdo270MAX020F010.Location = New System.Drawing.Point(6, 31)
        Me.rdo270MAX020F010.Name = "rdo270MAX020F010"
        Me.rdo270MAX020F010.Size = New System.Drawing.Size(14, 13)
        Me.rdo270MAX020F010.TabIndex = 2
        Me.rdo270MAX020F010.UseVisualStyleBackColor = True
        Me.rdo269MAX020F010.AutoSize = True
        Me.rdo269MAX020F010.BackColorLinkControls = New String(-1) {}
        Me.rdo269MAX020F010.Checked = True
        Me.rdo269MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo269MAX020F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo269MAX020F010.LinkControls = New String(-1) {}
        Me.rdo269MAX020F010.Location = New System.Drawing.Point(6, 9)
        Me.rdo269MAX020F010.Name = "rdo269MAX020F010"
        Me.rdo269MAX020F010.Size = New System.Drawing.Size(95, 17)
        Me.rdo269MAX020F010.TabIndex = 1
        Me.rdo269MAX020F010.TabStop = True
        Me.rdo269MAX020F010.Text = "全治療処置"
        Me.rdo269MAX020F010.UseVisualStyleBackColor = True
        Me.tpg295MAX020F010.Controls.Add(Me.btn324MAX020F010)
        Me.tpg295MAX020F010.Controls.Add(Me.btn305MAX020F010)
        Me.tpg295MAX020F010.Controls.Add(Me.lbl304MAX020F010)
        Me.tpg295MAX020F010.Controls.Add(Me.chk303MAX020F010)
        Me.tpg295MAX020F010.Controls.Add(Me.btn323MAX020F010)
        Me.tpg295MAX020F010.Controls.Add(Me.lbl322MAX020F010)
        Me.tpg295MAX020F010.Controls.Add(Me.chk321MAX020F010)
        Me.tpg295MAX020F010.Controls.Add(Me.btn320MAX020F010)
        Me.tpg295MAX020F010.Controls.Add(Me.lbl319MAX020F010)
        Me.tpg295MAX020F010.Controls.Add(Me.chk318MAX020F010)
        Me.tpg295MAX020F010.Controls.Add(Me.btn317MAX020F010)
        Me.tpg295MAX020F010.Controls.Add(Me.lbl316MAX020F010)
        Me.tpg295MAX020F010.Controls.Add(Me.chk315MAX020F010)
        Me.tpg295MAX020F010.Controls.Add(Me.btn314MAX020F010)
        Me.tpg295MAX020F010.Controls.Add(Me.lbl313MAX020F010)
        Me.tpg295MAX020F010.Controls.Add(Me.chk312MAX020F010)
        Me.tpg295MAX020F010.Controls.Add(Me.btn311MAX020F010)
        Me.tpg295MAX020F010.Controls.Add(Me.lbl310MAX020F010)
        Me.tpg295MAX020F010.Controls.Add(Me.chk309MAX020F010)
        Me.tpg295MAX020F010.Controls.Add(Me.btn308MAX020F010)
        Me.tpg295MAX020F010.Controls.Add(Me.lbl307MAX020F010)
        Me.tpg295MAX020F010.Controls.Add(Me.chk306MAX020F010)
        Me.tpg295MAX020F010.Controls.Add(Me.lbl297MAX020F010)
        Me.tpg295MAX020F010.Controls.Add(Me.chk296MAX020F010)
        Me.tpg295MAX020F010.Controls.Add(Me.grp298MAX020F010)
        Me.tpg295MAX020F010.Location = New System.Drawing.Point(4, 24)
        Me.tpg295MAX020F010.Name = "tpg295MAX020F010"
        Me.tpg295MAX020F010.Size = New System.Drawing.Size(1102, 147)
        Me.tpg295MAX020F010.TabIndex = 3
        Me.tpg295MAX020F010.Text = "検査"
        Me.btn324MAX020F010.Enabled = False
        Me.btn324MAX020F010.Location = New System.Drawing.Point(1008, 11)
        Me.btn324MAX020F010.Name = "btn324MAX020F010"
        Me.btn324MAX020F010.Size = New System.Drawing.Size(85, 40)
        Me.btn324MAX020F010.TabIndex = 0
        Me.btn324MAX020F010.TabStop = False
        Me.btn324MAX020F010.Text = "実行" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F8)"
        Me.btn324MAX020F010.UseVisualStyleBackColor = True
        Me.btn305MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn305MAX020F010.Location = New System.Drawing.Point(178, 86)
        Me.btn305MAX020F010.Name = "btn305MAX020F010"
        Me.btn305MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn305MAX020F010.TabIndex = 0
        Me.btn305MAX020F010.TabStop = False
        Me.btn305MAX020F010.UseVisualStyleBackColor = True
        Me.lbl304MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl304MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl304MAX020F010.Location = New System.Drawing.Point(110, 88)
        Me.lbl304MAX020F010.Name = "lbl304MAX020F010"
        Me.lbl304MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl304MAX020F010.TabIndex = 0
        Me.lbl304MAX020F010.Text = "999,999"
        Me.lbl304MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk303MAX020F010.AutoSize = True
        Me.chk303MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk303MAX020F010.LinkControls = New String(-1) {}
        Me.chk303MAX020F010.Location = New System.Drawing.Point(10, 90)
        Me.chk303MAX020F010.Name = "chk303MAX020F010"
        Me.chk303MAX020F010.Size = New System.Drawing.Size(72, 16)
        Me.chk303MAX020F010.TabIndex = 0
        Me.chk303MAX020F010.TabStop = False
        Me.chk303MAX020F010.Text = "検査区分"
        Me.chk303MAX020F010.UseVisualStyleBackColor = True
        Me.btn323MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn323MAX020F010.Location = New System.Drawing.Point(377, 61)
        Me.btn323MAX020F010.Name = "btn323MAX020F010"
        Me.btn323MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn323MAX020F010.TabIndex = 0
        Me.btn323MAX020F010.TabStop = False
        Me.btn323MAX020F010.UseVisualStyleBackColor = True
        Me.lbl322MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl322MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl322MAX020F010.Location = New System.Drawing.Point(309, 63)
        Me.lbl322MAX020F010.Name = "lbl322MAX020F010"
        Me.lbl322MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl322MAX020F010.TabIndex = 0
        Me.lbl322MAX020F010.Text = "999,999"
        Me.lbl322MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk321MAX020F010.AutoSize = True
        Me.chk321MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk321MAX020F010.LinkControls = New String(-1) {}
        Me.chk321MAX020F010.Location = New System.Drawing.Point(209, 65)
        Me.chk321MAX020F010.Name = "chk321MAX020F010"
        Me.chk321MAX020F010.Size = New System.Drawing.Size(82, 17)
        Me.chk321MAX020F010.TabIndex = 0
        Me.chk321MAX020F010.TabStop = False
        Me.chk321MAX020F010.Text = "補助区分"
        Me.chk321MAX020F010.UseVisualStyleBackColor = True
        Me.btn320MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn320MAX020F010.Location = New System.Drawing.Point(377, 36)
        Me.btn320MAX020F010.Name = "btn320MAX020F010"
        Me.btn320MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn320MAX020F010.TabIndex = 0
        Me.btn320MAX020F010.TabStop = False
        Me.btn320MAX020F010.UseVisualStyleBackColor = True
        Me.lbl319MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl319MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl319MAX020F010.Location = New System.Drawing.Point(309, 38)
        Me.lbl319MAX020F010.Name = "lbl319MAX020F010"
        Me.lbl319MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl319MAX020F010.TabIndex = 0
        Me.lbl319MAX020F010.Text = "999,999"
        Me.lbl319MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk318MAX020F010.AutoSize = True
        Me.chk318MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk318MAX020F010.LinkControls = New String(-1) {}
        Me.chk318MAX020F010.Location = New System.Drawing.Point(209, 40)
        Me.chk318MAX020F010.Name = "chk318MAX020F010"
        Me.chk318MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk318MAX020F010.TabIndex = 0
        Me.chk318MAX020F010.TabStop = False
        Me.chk318MAX020F010.Text = "実施日"
        Me.chk318MAX020F010.UseVisualStyleBackColor = True
        Me.btn317MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn317MAX020F010.Location = New System.Drawing.Point(968, 11)
        Me.btn317MAX020F010.Name = "btn317MAX020F010"
        Me.btn317MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn317MAX020F010.TabIndex = 0
        Me.btn317MAX020F010.TabStop = False
        Me.btn317MAX020F010.UseVisualStyleBackColor = True
        Me.lbl316MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl316MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl316MAX020F010.Location = New System.Drawing.Point(900, 13)
        Me.lbl316MAX020F010.Name = "lbl316MAX020F010"
        Me.lbl316MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl316MAX020F010.TabIndex = 0
        Me.lbl316MAX020F010.Text = "999,999"
        Me.lbl316MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk315MAX020F010.AutoSize = True
        Me.chk315MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk315MAX020F010.LinkControls = New String(-1) {}
        Me.chk315MAX020F010.Location = New System.Drawing.Point(800, 15)
        Me.chk315MAX020F010.Name = "chk315MAX020F010"
        Me.chk315MAX020F010.Size = New System.Drawing.Size(82, 17)
        Me.chk315MAX020F010.TabIndex = 0
        Me.chk315MAX020F010.TabStop = False
        Me.chk315MAX020F010.Text = "３桁分類"
        Me.chk315MAX020F010.UseVisualStyleBackColor = True
        Me.btn314MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn314MAX020F010.Location = New System.Drawing.Point(771, 11)
        Me.btn314MAX020F010.Name = "btn314MAX020F010"
        Me.btn314MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn314MAX020F010.TabIndex = 0
        Me.btn314MAX020F010.TabStop = False
        Me.btn314MAX020F010.UseVisualStyleBackColor = True
        Me.lbl313MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl313MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl313MAX020F010.Location = New System.Drawing.Point(703, 13)
        Me.lbl313MAX020F010.Name = "lbl313MAX020F010"
        Me.lbl313MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl313MAX020F010.TabIndex = 0
        Me.lbl313MAX020F010.Text = "999,999"
        Me.lbl313MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk312MAX020F010.AutoSize = True
        Me.chk312MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk312MAX020F010.LinkControls = New String(-1) {}
        Me.chk312MAX020F010.Location = New System.Drawing.Point(603, 15)
        Me.chk312MAX020F010.Name = "chk312MAX020F010"
        Me.chk312MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk312MAX020F010.TabIndex = 0
        Me.chk312MAX020F010.TabStop = False
        Me.chk312MAX020F010.Text = "中分類"
        Me.chk312MAX020F010.UseVisualStyleBackColor = True
        Me.btn311MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn311MAX020F010.Location = New System.Drawing.Point(574, 11)
        Me.btn311MAX020F010.Name = "btn311MAX020F010"
        Me.btn311MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn311MAX020F010.TabIndex = 0
        Me.btn311MAX020F010.TabStop = False
        Me.btn311MAX020F010.UseVisualStyleBackColor = True
        Me.lbl310MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl310MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl310MAX020F010.Location = New System.Drawing.Point(506, 13)
        Me.lbl310MAX020F010.Name = "lbl310MAX020F010"
        Me.lbl310MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl310MAX020F010.TabIndex = 0
        Me.lbl310MAX020F010.Text = "999,999"
        Me.lbl310MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk309MAX020F010.AutoSize = True
        Me.chk309MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk309MAX020F010.LinkControls = New String(-1) {}
        Me.chk309MAX020F010.Location = New System.Drawing.Point(406, 15)
        Me.chk309MAX020F010.Name = "chk309MAX020F010"
        Me.chk309MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk309MAX020F010.TabIndex = 0
        Me.chk309MAX020F010.TabStop = False
        Me.chk309MAX020F010.Text = "大分類"
        Me.chk309MAX020F010.UseVisualStyleBackColor = True
        Me.btn308MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn308MAX020F010.Location = New System.Drawing.Point(377, 11)
        Me.btn308MAX020F010.Name = "btn308MAX020F010"
        Me.btn308MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn308MAX020F010.TabIndex = 0
        Me.btn308MAX020F010.TabStop = False
        Me.btn308MAX020F010.UseVisualStyleBackColor = True
        Me.lbl307MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl307MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl307MAX020F010.Location = New System.Drawing.Point(309, 13)
        Me.lbl307MAX020F010.Name = "lbl307MAX020F010"
        Me.lbl307MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl307MAX020F010.TabIndex = 0
        Me.lbl307MAX020F010.Text = "999,999"
        Me.lbl307MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk306MAX020F010.AutoSize = True
        Me.chk306MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk306MAX020F010.LinkControls = New String(-1) {}
        Me.chk306MAX020F010.Location = New System.Drawing.Point(209, 15)
        Me.chk306MAX020F010.Name = "chk306MAX020F010"
    End Sub

End Class
