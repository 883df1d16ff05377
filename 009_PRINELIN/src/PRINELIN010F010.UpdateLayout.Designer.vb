Partial Class PRINELIN010F010
    Inherits PRINELIN.PRINELIN000F010

    '''<summary>
    '''PRINELIN010F010 の設計時にデザイナによって使用されます。
    '''このメソッドの内容を
    '''コード エディタで変更しないでください。
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart8()
        '
        'btn212PRINELIN010F010
        '
        Me.btn212PRINELIN010F010.Location = New System.Drawing.Point(129, 65)
        Me.btn212PRINELIN010F010.Name = "btn212PRINELIN010F010"
        Me.btn212PRINELIN010F010.Size = New System.Drawing.Size(125, 23)
        Me.btn212PRINELIN010F010.TabIndex = 4
        Me.btn212PRINELIN010F010.TabStop = False
        Me.btn212PRINELIN010F010.Text = "全解除"
        Me.btn212PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn211PRINELIN010F010
        '
        Me.btn211PRINELIN010F010.Location = New System.Drawing.Point(2, 65)
        Me.btn211PRINELIN010F010.Name = "btn211PRINELIN010F010"
        Me.btn211PRINELIN010F010.Size = New System.Drawing.Size(125, 23)
        Me.btn211PRINELIN010F010.TabIndex = 3
        Me.btn211PRINELIN010F010.TabStop = False
        Me.btn211PRINELIN010F010.Text = "全選択"
        Me.btn211PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'lbl219PRINELIN010F010
        '
        Me.lbl219PRINELIN010F010.AutoSize = True
        Me.lbl219PRINELIN010F010.Location = New System.Drawing.Point(1112, 69)
        Me.lbl219PRINELIN010F010.Name = "lbl219PRINELIN010F010"
        Me.lbl219PRINELIN010F010.Size = New System.Drawing.Size(23, 15)
        Me.lbl219PRINELIN010F010.TabIndex = 11
        Me.lbl219PRINELIN010F010.Text = "件"
        '
        'lbl217PRINELIN010F010
        '
        Me.lbl217PRINELIN010F010.AutoSize = True
        Me.lbl217PRINELIN010F010.Location = New System.Drawing.Point(1003, 69)
        Me.lbl217PRINELIN010F010.Name = "lbl217PRINELIN010F010"
        Me.lbl217PRINELIN010F010.Size = New System.Drawing.Size(15, 15)
        Me.lbl217PRINELIN010F010.TabIndex = 9
        Me.lbl217PRINELIN010F010.Text = "/"
        '
        'lbl218PRINELIN010F010
        '
        Me.lbl218PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl218PRINELIN010F010.Location = New System.Drawing.Point(1026, 66)
        Me.lbl218PRINELIN010F010.Name = "lbl218PRINELIN010F010"
        Me.lbl218PRINELIN010F010.Size = New System.Drawing.Size(79, 21)
        Me.lbl218PRINELIN010F010.TabIndex = 10
        Me.lbl218PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl216PRINELIN010F010
        '
        Me.lbl216PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl216PRINELIN010F010.Location = New System.Drawing.Point(918, 66)
        Me.lbl216PRINELIN010F010.Name = "lbl216PRINELIN010F010"
        Me.lbl216PRINELIN010F010.Size = New System.Drawing.Size(79, 21)
        Me.lbl216PRINELIN010F010.TabIndex = 9
        Me.lbl216PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk210PRINELIN010F010
        '
        Me.chk210PRINELIN010F010.Location = New System.Drawing.Point(929, 33)
        Me.chk210PRINELIN010F010.Name = "chk210PRINELIN010F010"
        Me.chk210PRINELIN010F010.Size = New System.Drawing.Size(154, 19)
        Me.chk210PRINELIN010F010.TabIndex = 2
        Me.chk210PRINELIN010F010.Text = "表示と同時に選択"
        Me.chk210PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'grp202PRINELIN010F010
        '
        Me.grp202PRINELIN010F010.Controls.Add(Me.rdo396PRINELIN010F010)
        Me.grp202PRINELIN010F010.Controls.Add(Me.rdo393PRINELIN010F010)
        Me.grp202PRINELIN010F010.Controls.Add(Me.rdo206PRINELIN010F010)
        Me.grp202PRINELIN010F010.Controls.Add(Me.msk207PRINELIN010F010)
        Me.grp202PRINELIN010F010.Controls.Add(Me.cmb204PRINELIN010F010)
        Me.grp202PRINELIN010F010.Controls.Add(Me.lbl205PRINELIN010F010)
        Me.grp202PRINELIN010F010.Controls.Add(Me.lbl203PRINELIN010F010)
        Me.grp202PRINELIN010F010.Location = New System.Drawing.Point(3, -2)
        Me.grp202PRINELIN010F010.Name = "grp202PRINELIN010F010"
        Me.grp202PRINELIN010F010.Size = New System.Drawing.Size(552, 65)
        Me.grp202PRINELIN010F010.TabIndex = 0
        Me.grp202PRINELIN010F010.TabStop = False
        '
        'rdo396PRINELIN010F010
        '
        Me.rdo396PRINELIN010F010.ForeColor = System.Drawing.Color.Blue
        Me.rdo396PRINELIN010F010.Location = New System.Drawing.Point(434, 9)
        Me.rdo396PRINELIN010F010.Name = "rdo396PRINELIN010F010"
        Me.rdo396PRINELIN010F010.Size = New System.Drawing.Size(107, 19)
        Me.rdo396PRINELIN010F010.TabIndex = 5
        Me.rdo396PRINELIN010F010.Text = "バーコード"
        Me.rdo396PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'rdo393PRINELIN010F010
        '
        Me.rdo393PRINELIN010F010.ForeColor = System.Drawing.Color.Blue
        Me.rdo393PRINELIN010F010.Location = New System.Drawing.Point(338, 9)
        Me.rdo393PRINELIN010F010.Name = "rdo393PRINELIN010F010"
        Me.rdo393PRINELIN010F010.Size = New System.Drawing.Size(DGV_HIGH, 19)
        Me.rdo393PRINELIN010F010.TabIndex = 4
        Me.rdo393PRINELIN010F010.Text = "物番号"
        Me.rdo393PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'rdo206PRINELIN010F010
        '
        Me.rdo206PRINELIN010F010.Checked = True
        Me.rdo206PRINELIN010F010.ForeColor = System.Drawing.Color.Blue
        Me.rdo206PRINELIN010F010.Location = New System.Drawing.Point(236, 9)
        Me.rdo206PRINELIN010F010.Name = "rdo206PRINELIN010F010"
        Me.rdo206PRINELIN010F010.Size = New System.Drawing.Size(DGV_HIGH, 19)
        Me.rdo206PRINELIN010F010.TabIndex = 3
        Me.rdo206PRINELIN010F010.TabStop = True
        Me.rdo206PRINELIN010F010.Text = "患者番号"
        Me.rdo206PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'msk207PRINELIN010F010
        '
        Me.msk207PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msk207PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.msk207PRINELIN010F010.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.msk207PRINELIN010F010.Location = New System.Drawing.Point(242, 32)
        Me.msk207PRINELIN010F010.Mask = "9999999999"
        Me.msk207PRINELIN010F010.Name = "msk207PRINELIN010F010"
        Me.msk207PRINELIN010F010.ResetOnSpace = False
        Me.msk207PRINELIN010F010.Size = New System.Drawing.Size(87, 22)
        Me.msk207PRINELIN010F010.TabIndex = 6
        '
        'cmb204PRINELIN010F010
        '
        Me.cmb204PRINELIN010F010.ColWidths = New String() {"2", "14"}
        Me.cmb204PRINELIN010F010.DisplayMember = "MNGITEM_CD"
        Me.cmb204PRINELIN010F010.DisplayMemberEx = "MNGITEM_NM"
        Me.cmb204PRINELIN010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb204PRINELIN010F010.DropDownWidth = 208
        Me.cmb204PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb204PRINELIN010F010.Items.AddRange(New Object() {"01", "02"})
        Me.cmb204PRINELIN010F010.LinkControl = "lbl205PRINELIN010F010"
        Me.cmb204PRINELIN010F010.Location = New System.Drawing.Point(70, 31)
        Me.cmb204PRINELIN010F010.MaxLength = 2
        Me.cmb204PRINELIN010F010.Name = "cmb204PRINELIN010F010"
        Me.cmb204PRINELIN010F010.Required = True
        Me.cmb204PRINELIN010F010.Size = New System.Drawing.Size(42, 23)
        Me.cmb204PRINELIN010F010.TabIndex = 1
        Me.cmb204PRINELIN010F010.ValueMember = "MNGITEM_CD"
        '
        'lbl205PRINELIN010F010
        '
        Me.lbl205PRINELIN010F010.AutoEllipsis = True
        Me.lbl205PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl205PRINELIN010F010.Location = New System.Drawing.Point(115, 31)
        Me.lbl205PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl205PRINELIN010F010.Name = "lbl205PRINELIN010F010"
        Me.lbl205PRINELIN010F010.Size = New System.Drawing.Size(119, 23)
        Me.lbl205PRINELIN010F010.TabIndex = 2
        Me.lbl205PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl203PRINELIN010F010
        '
        Me.lbl203PRINELIN010F010.AutoSize = True
        Me.lbl203PRINELIN010F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl203PRINELIN010F010.Location = New System.Drawing.Point(9, 34)
        Me.lbl203PRINELIN010F010.Name = "lbl203PRINELIN010F010"
        Me.lbl203PRINELIN010F010.Size = New System.Drawing.Size(55, 15)
        Me.lbl203PRINELIN010F010.TabIndex = 0
        Me.lbl203PRINELIN010F010.Text = "管理物"
        '
        'grp221PRINELIN010F010
        '
        Me.grp221PRINELIN010F010.Controls.Add(Me.btn241PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.btn234PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.dte240PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.lbl239PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.lbl243PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.lbl236PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.txt223PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.lbl222PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.cmb242PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.cmb235PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.dte227PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.dte238PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.dte225PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.txt253PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.txt251PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.chk257PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.chk256PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.chk255PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.chk254PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.txt259PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.lbl237PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.lbl252PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.lbl250PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.lbl247PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.lbl244PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.lbl231PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.lbl228PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.lbl258PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.lbl226PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.lbl224PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.cmb248PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.cmb245PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.cmb232PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.cmb229PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.lbl249PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.lbl246PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.lbl233PRINELIN010F010)
        Me.grp221PRINELIN010F010.Controls.Add(Me.lbl230PRINELIN010F010)
        Me.grp221PRINELIN010F010.Location = New System.Drawing.Point(3, 328)
        Me.grp221PRINELIN010F010.Name = "grp221PRINELIN010F010"
        Me.grp221PRINELIN010F010.Size = New System.Drawing.Size(1133, 171)
        Me.grp221PRINELIN010F010.TabIndex = 13
        Me.grp221PRINELIN010F010.TabStop = False
        '
        'btn241PRINELIN010F010
        '
        Me.btn241PRINELIN010F010.Location = New System.Drawing.Point(799, 142)
        Me.btn241PRINELIN010F010.Name = "btn241PRINELIN010F010"
        Me.btn241PRINELIN010F010.Size = New System.Drawing.Size(85, 23)
        Me.btn241PRINELIN010F010.TabIndex = 33
        Me.btn241PRINELIN010F010.TabStop = False
        Me.btn241PRINELIN010F010.Text = "受領者"
        Me.btn241PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn234PRINELIN010F010
        '
        Me.btn234PRINELIN010F010.Location = New System.Drawing.Point(18, 90)
        Me.btn234PRINELIN010F010.Name = "btn234PRINELIN010F010"
        Me.btn234PRINELIN010F010.Size = New System.Drawing.Size(85, 23)
        Me.btn234PRINELIN010F010.TabIndex = 6
        Me.btn234PRINELIN010F010.TabStop = False
        Me.btn234PRINELIN010F010.Text = "医師"
        Me.btn234PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'dte240PRINELIN010F010
        '
        Me.dte240PRINELIN010F010.DateValue = New Date(CType(0, Long))
        Me.dte240PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte240PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte240PRINELIN010F010.Location = New System.Drawing.Point(891, 115)
        Me.dte240PRINELIN010F010.Name = "dte240PRINELIN010F010"
        Me.dte240PRINELIN010F010.Size = New System.Drawing.Size(113, 24)
        Me.dte240PRINELIN010F010.TabIndex = 32
        '
        'lbl239PRINELIN010F010
        '
        Me.lbl239PRINELIN010F010.AutoSize = True
        Me.lbl239PRINELIN010F010.Location = New System.Drawing.Point(798, 120)
        Me.lbl239PRINELIN010F010.Name = "lbl239PRINELIN010F010"
        Me.lbl239PRINELIN010F010.Size = New System.Drawing.Size(87, 15)
        Me.lbl239PRINELIN010F010.TabIndex = 31
        Me.lbl239PRINELIN010F010.Text = "最終受領日"
        '
        'lbl243PRINELIN010F010
        '
        Me.lbl243PRINELIN010F010.AutoEllipsis = True
        Me.lbl243PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl243PRINELIN010F010.Location = New System.Drawing.Point(984, 141)
        Me.lbl243PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl243PRINELIN010F010.Name = "lbl243PRINELIN010F010"
        Me.lbl243PRINELIN010F010.Size = New System.Drawing.Size(130, 23)
        Me.lbl243PRINELIN010F010.TabIndex = 35
        Me.lbl243PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl236PRINELIN010F010
        '
        Me.lbl236PRINELIN010F010.AutoEllipsis = True
        Me.lbl236PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl236PRINELIN010F010.Location = New System.Drawing.Point(203, 90)
        Me.lbl236PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl236PRINELIN010F010.Name = "lbl236PRINELIN010F010"
        Me.lbl236PRINELIN010F010.Size = New System.Drawing.Size(130, 23)
        Me.lbl236PRINELIN010F010.TabIndex = 8
        Me.lbl236PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt223PRINELIN010F010
        '
        Me.txt223PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt223PRINELIN010F010.Location = New System.Drawing.Point(110, 13)
        Me.txt223PRINELIN010F010.MaxLength = 10
        Me.txt223PRINELIN010F010.Name = "txt223PRINELIN010F010"
        Me.txt223PRINELIN010F010.Size = New System.Drawing.Size(170, 22)
        Me.txt223PRINELIN010F010.TabIndex = 1
        '
        'lbl222PRINELIN010F010
        '
        Me.lbl222PRINELIN010F010.AutoSize = True
        Me.lbl222PRINELIN010F010.Location = New System.Drawing.Point(17, 16)
        Me.lbl222PRINELIN010F010.Name = "lbl222PRINELIN010F010"
        Me.lbl222PRINELIN010F010.Size = New System.Drawing.Size(71, 15)
        Me.lbl222PRINELIN010F010.TabIndex = 0
        Me.lbl222PRINELIN010F010.Text = "病歴番号"
        '
        'cmb242PRINELIN010F010
        '
        Me.cmb242PRINELIN010F010.ColWidths = New String() {"8", "40"}
        Me.cmb242PRINELIN010F010.DisplayMember = "STAFF_CD"
        Me.cmb242PRINELIN010F010.DisplayMemberEx = "STAFF_NM"
        Me.cmb242PRINELIN010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb242PRINELIN010F010.DropDownWidth = 255
        Me.cmb242PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb242PRINELIN010F010.LinkControl = "lbl243PRINELIN010F010"
        Me.cmb242PRINELIN010F010.Location = New System.Drawing.Point(891, 142)
        Me.cmb242PRINELIN010F010.MaxLength = 8
        Me.cmb242PRINELIN010F010.Name = "cmb242PRINELIN010F010"
        Me.cmb242PRINELIN010F010.Size = New System.Drawing.Size(90, 23)
        Me.cmb242PRINELIN010F010.StaffCombo = True
        Me.cmb242PRINELIN010F010.TabIndex = 34
        Me.cmb242PRINELIN010F010.ValueMember = "STAFF_CD"
        '
        'cmb235PRINELIN010F010
        '
        Me.cmb235PRINELIN010F010.ColWidths = New String() {"8", "40"}
        Me.cmb235PRINELIN010F010.DisplayMember = "STAFF_CD"
        Me.cmb235PRINELIN010F010.DisplayMemberEx = "STAFF_NM"
        Me.cmb235PRINELIN010F010.DoctorFlg = True
        Me.cmb235PRINELIN010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb235PRINELIN010F010.DropDownWidth = 255
        Me.cmb235PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb235PRINELIN010F010.LinkControl = "lbl236PRINELIN010F010"
        Me.cmb235PRINELIN010F010.Location = New System.Drawing.Point(110, 90)
        Me.cmb235PRINELIN010F010.MaxLength = 8
        Me.cmb235PRINELIN010F010.Name = "cmb235PRINELIN010F010"
        Me.cmb235PRINELIN010F010.Size = New System.Drawing.Size(90, 23)
        Me.cmb235PRINELIN010F010.StaffCombo = True
        Me.cmb235PRINELIN010F010.TabIndex = 7
        Me.cmb235PRINELIN010F010.ValueMember = "STAFF_CD"
        '
        'dte227PRINELIN010F010
        '
        Me.dte227PRINELIN010F010.DateValue = New Date(CType(0, Long))
        Me.dte227PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte227PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte227PRINELIN010F010.Location = New System.Drawing.Point(110, 63)
        Me.dte227PRINELIN010F010.Name = "dte227PRINELIN010F010"
        Me.dte227PRINELIN010F010.Size = New System.Drawing.Size(113, 24)
        Me.dte227PRINELIN010F010.TabIndex = 5
        '
        'dte238PRINELIN010F010
        '
        Me.dte238PRINELIN010F010.DateValue = New Date(CType(0, Long))
        Me.dte238PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte238PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte238PRINELIN010F010.Location = New System.Drawing.Point(891, DGV_HIGH)
        Me.dte238PRINELIN010F010.Name = "dte238PRINELIN010F010"
        Me.dte238PRINELIN010F010.Size = New System.Drawing.Size(113, 24)
        Me.dte238PRINELIN010F010.TabIndex = 30
        '
        'dte225PRINELIN010F010
        '
        Me.dte225PRINELIN010F010.DateValue = New Date(CType(0, Long))
        Me.dte225PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte225PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte225PRINELIN010F010.Location = New System.Drawing.Point(110, 37)
        Me.dte225PRINELIN010F010.Name = "dte225PRINELIN010F010"
        Me.dte225PRINELIN010F010.Size = New System.Drawing.Size(113, 24)
        Me.dte225PRINELIN010F010.TabIndex = 3
        '
        'txt253PRINELIN010F010
        '
        Me.txt253PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt253PRINELIN010F010.Location = New System.Drawing.Point(444, 117)
        Me.txt253PRINELIN010F010.MaxLength = 10
        Me.txt253PRINELIN010F010.Name = "txt253PRINELIN010F010"
        Me.txt253PRINELIN010F010.Size = New System.Drawing.Size(170, 22)
        Me.txt253PRINELIN010F010.TabIndex = 18
        '
        'txt251PRINELIN010F010
        '
        Me.txt251PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt251PRINELIN010F010.Location = New System.Drawing.Point(444, 91)
        Me.txt251PRINELIN010F010.MaxLength = 10
        Me.txt251PRINELIN010F010.Name = "txt251PRINELIN010F010"
        Me.txt251PRINELIN010F010.Size = New System.Drawing.Size(170, 22)
        Me.txt251PRINELIN010F010.TabIndex = 16
        '
        'chk257PRINELIN010F010
        '
        Me.chk257PRINELIN010F010.Location = New System.Drawing.Point(676, 118)
        Me.chk257PRINELIN010F010.Name = "chk257PRINELIN010F010"
        Me.chk257PRINELIN010F010.Size = New System.Drawing.Size(106, 19)
        Me.chk257PRINELIN010F010.TabIndex = 22
        Me.chk257PRINELIN010F010.Text = "自由チェ４"
        Me.chk257PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'chk256PRINELIN010F010
        '
        Me.chk256PRINELIN010F010.Location = New System.Drawing.Point(676, 92)
        Me.chk256PRINELIN010F010.Name = "chk256PRINELIN010F010"
        Me.chk256PRINELIN010F010.Size = New System.Drawing.Size(106, 19)
        Me.chk256PRINELIN010F010.TabIndex = 21
        Me.chk256PRINELIN010F010.Text = "自由チェ３"
        Me.chk256PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'chk255PRINELIN010F010
        '
        Me.chk255PRINELIN010F010.Location = New System.Drawing.Point(676, 66)
        Me.chk255PRINELIN010F010.Name = "chk255PRINELIN010F010"
        Me.chk255PRINELIN010F010.Size = New System.Drawing.Size(106, 19)
        Me.chk255PRINELIN010F010.TabIndex = 20
        Me.chk255PRINELIN010F010.Text = "自由チェ２"
        Me.chk255PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'chk254PRINELIN010F010
        '
        Me.chk254PRINELIN010F010.Location = New System.Drawing.Point(676, 40)
        Me.chk254PRINELIN010F010.Name = "chk254PRINELIN010F010"
        Me.chk254PRINELIN010F010.Size = New System.Drawing.Size(106, 19)
        Me.chk254PRINELIN010F010.TabIndex = 19
        Me.chk254PRINELIN010F010.Text = "自由チェ１"
        Me.chk254PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'txt259PRINELIN010F010
        '
        Me.txt259PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt259PRINELIN010F010.Location = New System.Drawing.Point(110, 143)
        Me.txt259PRINELIN010F010.MaxLength = 100
        Me.txt259PRINELIN010F010.Name = "txt259PRINELIN010F010"
        Me.txt259PRINELIN010F010.Size = New System.Drawing.Size(677, 22)
        Me.txt259PRINELIN010F010.TabIndex = 37
        '
        'lbl237PRINELIN010F010
        '
        Me.lbl237PRINELIN010F010.AutoSize = True
        Me.lbl237PRINELIN010F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl237PRINELIN010F010.Location = New System.Drawing.Point(798, 94)
        Me.lbl237PRINELIN010F010.Name = "lbl237PRINELIN010F010"
        Me.lbl237PRINELIN010F010.Size = New System.Drawing.Size(87, 15)
        Me.lbl237PRINELIN010F010.TabIndex = 29
        Me.lbl237PRINELIN010F010.Text = "初回受領日"
        '
        'lbl252PRINELIN010F010
        '
        Me.lbl252PRINELIN010F010.AutoSize = True
        Me.lbl252PRINELIN010F010.Location = New System.Drawing.Point(351, 120)
        Me.lbl252PRINELIN010F010.Name = "lbl252PRINELIN010F010"
        Me.lbl252PRINELIN010F010.Size = New System.Drawing.Size(87, 15)
        Me.lbl252PRINELIN010F010.TabIndex = 17
        Me.lbl252PRINELIN010F010.Text = "自由テキ２"
        '
        'lbl250PRINELIN010F010
        '
        Me.lbl250PRINELIN010F010.AutoSize = True
        Me.lbl250PRINELIN010F010.Location = New System.Drawing.Point(351, 94)
        Me.lbl250PRINELIN010F010.Name = "lbl250PRINELIN010F010"
        Me.lbl250PRINELIN010F010.Size = New System.Drawing.Size(87, 15)
        Me.lbl250PRINELIN010F010.TabIndex = 15
        Me.lbl250PRINELIN010F010.Text = "自由テキ１"
        '
        'lbl247PRINELIN010F010
        '
        Me.lbl247PRINELIN010F010.AutoSize = True
        Me.lbl247PRINELIN010F010.Location = New System.Drawing.Point(351, 68)
        Me.lbl247PRINELIN010F010.Name = "lbl247PRINELIN010F010"
        Me.lbl247PRINELIN010F010.Size = New System.Drawing.Size(87, 15)
        Me.lbl247PRINELIN010F010.TabIndex = 12
        Me.lbl247PRINELIN010F010.Text = "自由コン２"
        '
        'lbl244PRINELIN010F010
        '
        Me.lbl244PRINELIN010F010.AutoSize = True
        Me.lbl244PRINELIN010F010.Location = New System.Drawing.Point(351, 42)
        Me.lbl244PRINELIN010F010.Name = "lbl244PRINELIN010F010"
        Me.lbl244PRINELIN010F010.Size = New System.Drawing.Size(87, 15)
        Me.lbl244PRINELIN010F010.TabIndex = 9
        Me.lbl244PRINELIN010F010.Text = "自由コン１"
        '
        'lbl231PRINELIN010F010
        '
        Me.lbl231PRINELIN010F010.AutoSize = True
        Me.lbl231PRINELIN010F010.Location = New System.Drawing.Point(798, 68)
        Me.lbl231PRINELIN010F010.Name = "lbl231PRINELIN010F010"
        Me.lbl231PRINELIN010F010.Size = New System.Drawing.Size(71, 15)
        Me.lbl231PRINELIN010F010.TabIndex = 26
        Me.lbl231PRINELIN010F010.Text = "保管場所"
        '
        'lbl228PRINELIN010F010
        '
        Me.lbl228PRINELIN010F010.AutoSize = True
        Me.lbl228PRINELIN010F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl228PRINELIN010F010.Location = New System.Drawing.Point(798, 41)
        Me.lbl228PRINELIN010F010.Name = "lbl228PRINELIN010F010"
        Me.lbl228PRINELIN010F010.Size = New System.Drawing.Size(71, 15)
        Me.lbl228PRINELIN010F010.TabIndex = 23
        Me.lbl228PRINELIN010F010.Text = "管理状況"
        '
        'lbl258PRINELIN010F010
        '
        Me.lbl258PRINELIN010F010.AutoSize = True
        Me.lbl258PRINELIN010F010.Location = New System.Drawing.Point(17, 146)
        Me.lbl258PRINELIN010F010.Name = "lbl258PRINELIN010F010"
        Me.lbl258PRINELIN010F010.Size = New System.Drawing.Size(71, 15)
        Me.lbl258PRINELIN010F010.TabIndex = 36
        Me.lbl258PRINELIN010F010.Text = "コメント"
        '
        'lbl226PRINELIN010F010
        '
        Me.lbl226PRINELIN010F010.AutoSize = True
        Me.lbl226PRINELIN010F010.Location = New System.Drawing.Point(17, 68)
        Me.lbl226PRINELIN010F010.Name = "lbl226PRINELIN010F010"
        Me.lbl226PRINELIN010F010.Size = New System.Drawing.Size(55, 15)
        Me.lbl226PRINELIN010F010.TabIndex = 4
        Me.lbl226PRINELIN010F010.Text = DATE2_TEXT
        '
        'lbl224PRINELIN010F010
        '
        Me.lbl224PRINELIN010F010.AutoSize = True
        Me.lbl224PRINELIN010F010.Location = New System.Drawing.Point(17, 42)
        Me.lbl224PRINELIN010F010.Name = "lbl224PRINELIN010F010"
        Me.lbl224PRINELIN010F010.Size = New System.Drawing.Size(55, 15)
        Me.lbl224PRINELIN010F010.TabIndex = 2
        Me.lbl224PRINELIN010F010.Text = DATE1_TEXT
        '
        'cmb248PRINELIN010F010
        '
        Me.cmb248PRINELIN010F010.ColWidths = New String() {"2", "20"}
        Me.cmb248PRINELIN010F010.DisplayMember = "CMB_CD"
        Me.cmb248PRINELIN010F010.DisplayMemberEx = "CMBCNT_NM"
        Me.cmb248PRINELIN010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb248PRINELIN010F010.DropDownWidth = 208
        Me.cmb248PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb248PRINELIN010F010.LinkControl = "lbl249PRINELIN010F010"
        Me.cmb248PRINELIN010F010.Location = New System.Drawing.Point(444, 64)
        Me.cmb248PRINELIN010F010.MaxLength = 2
        Me.cmb248PRINELIN010F010.Name = "cmb248PRINELIN010F010"
        Me.cmb248PRINELIN010F010.Size = New System.Drawing.Size(42, 23)
        Me.cmb248PRINELIN010F010.TabIndex = 13
        Me.cmb248PRINELIN010F010.ValueMember = "CMB_CD"
        '
        'cmb245PRINELIN010F010
        '
        Me.cmb245PRINELIN010F010.ColWidths = New String() {"2", "20"}
        Me.cmb245PRINELIN010F010.DisplayMember = "CMB_CD"
        Me.cmb245PRINELIN010F010.DisplayMemberEx = "CMBCNT_NM"
        Me.cmb245PRINELIN010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb245PRINELIN010F010.DropDownWidth = 208
        Me.cmb245PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb245PRINELIN010F010.LinkControl = "lbl246PRINELIN010F010"
        Me.cmb245PRINELIN010F010.Location = New System.Drawing.Point(444, 38)
        Me.cmb245PRINELIN010F010.MaxLength = 2
        Me.cmb245PRINELIN010F010.Name = "cmb245PRINELIN010F010"
        Me.cmb245PRINELIN010F010.Size = New System.Drawing.Size(42, 23)
        Me.cmb245PRINELIN010F010.TabIndex = 10
        Me.cmb245PRINELIN010F010.ValueMember = "CMB_CD"
        '
        'cmb232PRINELIN010F010
        '
        Me.cmb232PRINELIN010F010.ColWidths = New String() {"2", "20"}
        Me.cmb232PRINELIN010F010.DisplayMember = "KEEPLCT_CD"
        Me.cmb232PRINELIN010F010.DisplayMemberEx = "KEEPLCT_NM"
        Me.cmb232PRINELIN010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb232PRINELIN010F010.DropDownWidth = 208
        Me.cmb232PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb232PRINELIN010F010.LinkControl = "lbl233PRINELIN010F010"
        Me.cmb232PRINELIN010F010.Location = New System.Drawing.Point(891, 64)
        Me.cmb232PRINELIN010F010.MaxLength = 2
        Me.cmb232PRINELIN010F010.Name = "cmb232PRINELIN010F010"
        Me.cmb232PRINELIN010F010.Size = New System.Drawing.Size(42, 23)
        Me.cmb232PRINELIN010F010.TabIndex = 27
        Me.cmb232PRINELIN010F010.ValueMember = "KEEPLCT_CD"
        '
        'cmb229PRINELIN010F010
        '
        Me.cmb229PRINELIN010F010.ColWidths = New String() {"2", "20"}
        Me.cmb229PRINELIN010F010.DisplayMember = "MNGSTATUS_CD"
        Me.cmb229PRINELIN010F010.DisplayMemberEx = "MNGSTATUS_NM"
        Me.cmb229PRINELIN010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb229PRINELIN010F010.DropDownWidth = 208
        Me.cmb229PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb229PRINELIN010F010.LinkControl = "lbl230PRINELIN010F010"
        Me.cmb229PRINELIN010F010.Location = New System.Drawing.Point(891, 38)
        Me.cmb229PRINELIN010F010.MaxLength = 2
        Me.cmb229PRINELIN010F010.Name = "cmb229PRINELIN010F010"
        Me.cmb229PRINELIN010F010.Size = New System.Drawing.Size(42, 23)
        Me.cmb229PRINELIN010F010.TabIndex = 24
        Me.cmb229PRINELIN010F010.ValueMember = "MNGSTATUS_CD"
        '
        'lbl249PRINELIN010F010
        '
        Me.lbl249PRINELIN010F010.AutoEllipsis = True
        Me.lbl249PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl249PRINELIN010F010.Location = New System.Drawing.Point(489, 64)
        Me.lbl249PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl249PRINELIN010F010.Name = "lbl249PRINELIN010F010"
        Me.lbl249PRINELIN010F010.Size = New System.Drawing.Size(167, 23)
        Me.lbl249PRINELIN010F010.TabIndex = 14
        Me.lbl249PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl246PRINELIN010F010
        '
        Me.lbl246PRINELIN010F010.AutoEllipsis = True
        Me.lbl246PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl246PRINELIN010F010.Location = New System.Drawing.Point(489, 37)
        Me.lbl246PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl246PRINELIN010F010.Name = "lbl246PRINELIN010F010"
        Me.lbl246PRINELIN010F010.Size = New System.Drawing.Size(167, 23)
        Me.lbl246PRINELIN010F010.TabIndex = 11
        Me.lbl246PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl233PRINELIN010F010
        '
        Me.lbl233PRINELIN010F010.AutoEllipsis = True
        Me.lbl233PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl233PRINELIN010F010.Location = New System.Drawing.Point(936, 64)
        Me.lbl233PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl233PRINELIN010F010.Name = "lbl233PRINELIN010F010"
        Me.lbl233PRINELIN010F010.Size = New System.Drawing.Size(167, 23)
        Me.lbl233PRINELIN010F010.TabIndex = 28
        Me.lbl233PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl230PRINELIN010F010
        '
        Me.lbl230PRINELIN010F010.AutoEllipsis = True
        Me.lbl230PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl230PRINELIN010F010.Location = New System.Drawing.Point(936, 38)
        Me.lbl230PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl230PRINELIN010F010.Name = "lbl230PRINELIN010F010"
        Me.lbl230PRINELIN010F010.Size = New System.Drawing.Size(167, 23)
        Me.lbl230PRINELIN010F010.TabIndex = 25
        Me.lbl230PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tpg278PRINELIN010F010
        '
        Me.tpg278PRINELIN010F010.BackColor = System.Drawing.SystemColors.Control
        Me.tpg278PRINELIN010F010.Controls.Add(Me.pnl374PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.pnl373PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.pnl375PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.pnl372PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.pnl371PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.pnl370PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.btn328PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.btn321PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.btn318PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.lbl346PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.lbl330PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.cmb322PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.grp347PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.cmb319PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.cmb329PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.btn332PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.lbl316PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.lbl314PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.lbl312PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.lbl310PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.btn331PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.lbl326PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.cmb308PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.cmb305PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.lbl309PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.lbl306PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.lbl301PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.lbl298PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.cmb302PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.cmb299PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.lbl300PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.chk325PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.chk324PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.dgv297PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.btn292PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.btn291PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.btn290PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.btn289PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.btn288PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.lbl296PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.lbl294PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.lbl295PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.lbl293PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.chk287PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.grp279PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.lbl307PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.lbl304PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.txt323PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.txt320PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.dte313PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.dte311PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.txt317PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.txt315PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.txt327PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Controls.Add(Me.txt303PRINELIN010F010)
        Me.tpg278PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tpg278PRINELIN010F010.Location = New System.Drawing.Point(4, 25)
        Me.tpg278PRINELIN010F010.Name = "tpg278PRINELIN010F010"
        Me.tpg278PRINELIN010F010.Padding = New System.Windows.Forms.Padding(3)
        Me.tpg278PRINELIN010F010.Size = New System.Drawing.Size(1142, 582)
        Me.tpg278PRINELIN010F010.TabIndex = 4
        Me.tpg278PRINELIN010F010.Text = "貸出更新"
        '
        'pnl374PRINELIN010F010
        '
        Me.pnl374PRINELIN010F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl374PRINELIN010F010.Controls.Add(Me.btn345PRINELIN010F010)
        Me.pnl374PRINELIN010F010.Location = New System.Drawing.Point(925, 524)
        Me.pnl374PRINELIN010F010.Name = "pnl374PRINELIN010F010"
        Me.pnl374PRINELIN010F010.Size = New System.Drawing.Size(43, 52)
        Me.pnl374PRINELIN010F010.TabIndex = 60
        '
        'btn345PRINELIN010F010
        '
        Me.btn345PRINELIN010F010.Location = New System.Drawing.Point(7, 11)
        Me.btn345PRINELIN010F010.Name = "btn345PRINELIN010F010"
        Me.btn345PRINELIN010F010.Size = New System.Drawing.Size(24, 24)
        Me.btn345PRINELIN010F010.TabIndex = 6
        Me.btn345PRINELIN010F010.TabStop = False
        Me.btn345PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'pnl373PRINELIN010F010
        '
        Me.pnl373PRINELIN010F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl373PRINELIN010F010.Controls.Add(Me.lbl344PRINELIN010F010)
        Me.pnl373PRINELIN010F010.Location = New System.Drawing.Point(925, 504)
        Me.pnl373PRINELIN010F010.Name = "pnl373PRINELIN010F010"
        Me.pnl373PRINELIN010F010.Size = New System.Drawing.Size(43, 20)
        Me.pnl373PRINELIN010F010.TabIndex = 59
        '
        'lbl344PRINELIN010F010
        '
        Me.lbl344PRINELIN010F010.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl344PRINELIN010F010.Location = New System.Drawing.Point(0, 0)
        Me.lbl344PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl344PRINELIN010F010.Name = "lbl344PRINELIN010F010"
        Me.lbl344PRINELIN010F010.Size = New System.Drawing.Size(39, 16)
        Me.lbl344PRINELIN010F010.TabIndex = 5
        Me.lbl344PRINELIN010F010.Text = "両方"
        Me.lbl344PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnl375PRINELIN010F010
        '
        Me.pnl375PRINELIN010F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl375PRINELIN010F010.Controls.Add(Me.btn342PRINELIN010F010)
        Me.pnl375PRINELIN010F010.Controls.Add(Me.rdo339PRINELIN010F010)
        Me.pnl375PRINELIN010F010.Controls.Add(Me.btn343PRINELIN010F010)
        Me.pnl375PRINELIN010F010.Controls.Add(Me.rdo340PRINELIN010F010)
        Me.pnl375PRINELIN010F010.Controls.Add(Me.btn341PRINELIN010F010)
        Me.pnl375PRINELIN010F010.Location = New System.Drawing.Point(749, 524)
        Me.pnl375PRINELIN010F010.Name = "pnl375PRINELIN010F010"
        Me.pnl375PRINELIN010F010.Size = New System.Drawing.Size(176, 52)
        Me.pnl375PRINELIN010F010.TabIndex = 61
        '
        'btn342PRINELIN010F010
        '
        Me.btn342PRINELIN010F010.Location = New System.Drawing.Point(119, 11)
        Me.btn342PRINELIN010F010.Name = "btn342PRINELIN010F010"
        Me.btn342PRINELIN010F010.Size = New System.Drawing.Size(24, 24)
        Me.btn342PRINELIN010F010.TabIndex = 3
        Me.btn342PRINELIN010F010.TabStop = False
        Me.btn342PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'rdo339PRINELIN010F010
        '
        Me.rdo339PRINELIN010F010.Checked = True
        Me.rdo339PRINELIN010F010.Location = New System.Drawing.Point(3, 3)
        Me.rdo339PRINELIN010F010.Name = "rdo339PRINELIN010F010"
        Me.rdo339PRINELIN010F010.Size = New System.Drawing.Size(DGV_HIGH, 19)
        Me.rdo339PRINELIN010F010.TabIndex = 0
        Me.rdo339PRINELIN010F010.TabStop = True
        Me.rdo339PRINELIN010F010.Text = "レポート"
        Me.rdo339PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn343PRINELIN010F010
        '
        Me.btn343PRINELIN010F010.Location = New System.Drawing.Point(145, 11)
        Me.btn343PRINELIN010F010.Name = "btn343PRINELIN010F010"
        Me.btn343PRINELIN010F010.Size = New System.Drawing.Size(24, 24)
        Me.btn343PRINELIN010F010.TabIndex = 4
        Me.btn343PRINELIN010F010.TabStop = False
        Me.btn343PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'rdo340PRINELIN010F010
        '
        Me.rdo340PRINELIN010F010.Location = New System.Drawing.Point(3, 27)
        Me.rdo340PRINELIN010F010.Name = "rdo340PRINELIN010F010"
        Me.rdo340PRINELIN010F010.Size = New System.Drawing.Size(65, 19)
        Me.rdo340PRINELIN010F010.TabIndex = 1
        Me.rdo340PRINELIN010F010.Text = "Excel"
        Me.rdo340PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn341PRINELIN010F010
        '
        Me.btn341PRINELIN010F010.Location = New System.Drawing.Point(93, 11)
        Me.btn341PRINELIN010F010.Name = "btn341PRINELIN010F010"
        Me.btn341PRINELIN010F010.Size = New System.Drawing.Size(24, 24)
        Me.btn341PRINELIN010F010.TabIndex = 2
        Me.btn341PRINELIN010F010.TabStop = False
        Me.btn341PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'pnl372PRINELIN010F010
        '
        Me.pnl372PRINELIN010F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl372PRINELIN010F010.Controls.Add(Me.lbl337PRINELIN010F010)
        Me.pnl372PRINELIN010F010.Location = New System.Drawing.Point(749, 504)
        Me.pnl372PRINELIN010F010.Name = "pnl372PRINELIN010F010"
        Me.pnl372PRINELIN010F010.Size = New System.Drawing.Size(176, 20)
        Me.pnl372PRINELIN010F010.TabIndex = 58
        '
        'lbl337PRINELIN010F010
        '
        Me.lbl337PRINELIN010F010.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl337PRINELIN010F010.Location = New System.Drawing.Point(0, 0)
        Me.lbl337PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl337PRINELIN010F010.Name = "lbl337PRINELIN010F010"
        Me.lbl337PRINELIN010F010.Size = New System.Drawing.Size(172, 16)
        Me.lbl337PRINELIN010F010.TabIndex = 3
        Me.lbl337PRINELIN010F010.Text = "貸出一覧"
        Me.lbl337PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnl371PRINELIN010F010
        '
        Me.pnl371PRINELIN010F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl371PRINELIN010F010.Controls.Add(Me.btn335PRINELIN010F010)
        Me.pnl371PRINELIN010F010.Controls.Add(Me.btn336PRINELIN010F010)
        Me.pnl371PRINELIN010F010.Location = New System.Drawing.Point(690, 524)
        Me.pnl371PRINELIN010F010.Name = "pnl371PRINELIN010F010"
        Me.pnl371PRINELIN010F010.Size = New System.Drawing.Size(59, 52)
        Me.pnl371PRINELIN010F010.TabIndex = 57
        '
        'btn335PRINELIN010F010
        '
        Me.btn335PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn335PRINELIN010F010.Location = New System.Drawing.Point(3, 11)
        Me.btn335PRINELIN010F010.Name = "btn335PRINELIN010F010"
        Me.btn335PRINELIN010F010.Size = New System.Drawing.Size(24, 24)
        Me.btn335PRINELIN010F010.TabIndex = 1
        Me.btn335PRINELIN010F010.TabStop = False
        Me.btn335PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn336PRINELIN010F010
        '
        Me.btn336PRINELIN010F010.Location = New System.Drawing.Point(29, 11)
        Me.btn336PRINELIN010F010.Name = "btn336PRINELIN010F010"
        Me.btn336PRINELIN010F010.Size = New System.Drawing.Size(24, 24)
        Me.btn336PRINELIN010F010.TabIndex = 2
        Me.btn336PRINELIN010F010.TabStop = False
        Me.btn336PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'pnl370PRINELIN010F010
        '
        Me.pnl370PRINELIN010F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl370PRINELIN010F010.Controls.Add(Me.lbl334PRINELIN010F010)
        Me.pnl370PRINELIN010F010.Location = New System.Drawing.Point(690, 504)
        Me.pnl370PRINELIN010F010.Name = "pnl370PRINELIN010F010"
        Me.pnl370PRINELIN010F010.Size = New System.Drawing.Size(59, 20)
        Me.pnl370PRINELIN010F010.TabIndex = 56
        '
        'lbl334PRINELIN010F010
        '
        Me.lbl334PRINELIN010F010.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl334PRINELIN010F010.Location = New System.Drawing.Point(0, 0)
        Me.lbl334PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl334PRINELIN010F010.Name = "lbl334PRINELIN010F010"
        Me.lbl334PRINELIN010F010.Size = New System.Drawing.Size(55, 16)
        Me.lbl334PRINELIN010F010.TabIndex = 0
        Me.lbl334PRINELIN010F010.Text = "貸出票"
        Me.lbl334PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn328PRINELIN010F010
        '
        Me.btn328PRINELIN010F010.ForeColor = System.Drawing.Color.Blue
        Me.btn328PRINELIN010F010.Location = New System.Drawing.Point(29, 504)
        Me.btn328PRINELIN010F010.Name = "btn328PRINELIN010F010"
        Me.btn328PRINELIN010F010.Size = New System.Drawing.Size(103, 23)
        Me.btn328PRINELIN010F010.TabIndex = 43
        Me.btn328PRINELIN010F010.TabStop = False
        Me.btn328PRINELIN010F010.Text = "貸出取扱者"
        Me.btn328PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn321PRINELIN010F010
        '
        Me.btn321PRINELIN010F010.Location = New System.Drawing.Point(676, 400)
        Me.btn321PRINELIN010F010.Name = "btn321PRINELIN010F010"
        Me.btn321PRINELIN010F010.Size = New System.Drawing.Size(85, 23)
        Me.btn321PRINELIN010F010.TabIndex = 36
        Me.btn321PRINELIN010F010.TabStop = False
        Me.btn321PRINELIN010F010.Text = "帯出者"
        Me.btn321PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'btn318PRINELIN010F010
        '
        Me.btn318PRINELIN010F010.Location = New System.Drawing.Point(676, 373)
        Me.btn318PRINELIN010F010.Name = "btn318PRINELIN010F010"
        Me.btn318PRINELIN010F010.Size = New System.Drawing.Size(85, 23)
        Me.btn318PRINELIN010F010.TabIndex = 33
        Me.btn318PRINELIN010F010.TabStop = False
        Me.btn318PRINELIN010F010.Text = "借用者"
        Me.btn318PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'lbl346PRINELIN010F010
        '
        Me.lbl346PRINELIN010F010.AutoSize = True
    End Sub

End Class
