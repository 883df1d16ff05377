Partial Class PRINELIN010F010
    Inherits PRINELIN000F010

    '補足: この部分のコードは、非表示にできる Windows フォーム デザイナで修正してください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        'グループ401
        '
        Me.grp401PRINELIN010F010.Controls.Add(Me.rdo405PRINELIN010F010)
        Me.grp401PRINELIN010F010.Controls.Add(Me.msk407PRINELIN010F010)
        Me.grp401PRINELIN010F010.Controls.Add(Me.cmb403PRINELIN010F010)
        Me.grp401PRINELIN010F010.Controls.Add(Me.lbl404PRINELIN010F010)
        Me.grp401PRINELIN010F010.Location = New System.Drawing.Point(3, -2)
        Me.grp401PRINELIN010F010.Name = "grp401PRINELIN010F010"
        Me.grp401PRINELIN010F010.Size = New System.Drawing.Size(552, 65)
        Me.grp401PRINELIN010F010.TabIndex = 1
        Me.grp401PRINELIN010F010.TabStop = False
        '
        'チェックボックス402『管理物』
        '
        Me.chk402PRINELIN010F010.Location = New System.Drawing.Point(12, 9)
        Me.chk402PRINELIN010F010.Name = "chk402PRINELIN010F010"
        Me.chk402PRINELIN010F010.Size = New System.Drawing.Size(74, 19)
        Me.chk402PRINELIN010F010.TabIndex = 7
        Me.chk402PRINELIN010F010.Text = "管理物"
        Me.chk402PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'ラジオボタン488『バーコード』
        '
        Me.rdo488PRINELIN010F010.ForeColor = System.Drawing.Color.Blue
        Me.rdo488PRINELIN010F010.Location = New System.Drawing.Point(434, 9)
        Me.rdo488PRINELIN010F010.Name = "rdo488PRINELIN010F010"
        Me.rdo488PRINELIN010F010.Size = New System.Drawing.Size(107, 19)
        Me.rdo488PRINELIN010F010.TabIndex = 5
        Me.rdo488PRINELIN010F010.Text = "バーコード"
        Me.rdo488PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'ラジオボタン406『物番号』
        '
        Me.rdo406PRINELIN010F010.ForeColor = System.Drawing.Color.Blue
        Me.rdo406PRINELIN010F010.Location = New System.Drawing.Point(338, 9)
        Me.rdo406PRINELIN010F010.Name = "rdo406PRINELIN010F010"
        Me.rdo406PRINELIN010F010.Size = New System.Drawing.Size(DGV_HIGH, 19)
        Me.rdo406PRINELIN010F010.TabIndex = 4
        Me.rdo406PRINELIN010F010.Text = "物番号"
        Me.rdo406PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'ラジオボタン405『患者番号』
        '
        Me.rdo405PRINELIN010F010.Checked = True
        Me.rdo405PRINELIN010F010.ForeColor = System.Drawing.Color.Blue
        Me.rdo405PRINELIN010F010.Location = New System.Drawing.Point(236, 9)
        Me.rdo405PRINELIN010F010.Name = "rdo405PRINELIN010F010"
        Me.rdo405PRINELIN010F010.Size = New System.Drawing.Size(DGV_HIGH, 19)
        Me.rdo405PRINELIN010F010.TabIndex = 3
        Me.rdo405PRINELIN010F010.TabStop = True
        Me.rdo405PRINELIN010F010.Text = "患者番号"
        Me.rdo405PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'マスク407
        '
        Me.msk407PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msk407PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.msk407PRINELIN010F010.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.msk407PRINELIN010F010.Location = New System.Drawing.Point(242, 32)
        Me.msk407PRINELIN010F010.Mask = "9999999999"
        Me.msk407PRINELIN010F010.Name = "msk407PRINELIN010F010"
        Me.msk407PRINELIN010F010.ResetOnSpace = False
        Me.msk407PRINELIN010F010.Size = New System.Drawing.Size(87, 22)
        Me.msk407PRINELIN010F010.TabIndex = 6
        '
        'コンボ403
        '
        Me.cmb403PRINELIN010F010.ColWidths = New String() {"2", "14"}
        Me.cmb403PRINELIN010F010.DisplayMember = "MNGITEM_CD"
        Me.cmb403PRINELIN010F010.DisplayMemberEx = "MNGITEM_NM"
        Me.cmb403PRINELIN010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb403PRINELIN010F010.DropDownWidth = 208
        Me.cmb403PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb403PRINELIN010F010.Items.AddRange(New Object() {"01", "02"})
        Me.cmb403PRINELIN010F010.LinkControl = "lbl404PRINELIN010F010"
        Me.cmb403PRINELIN010F010.Location = New System.Drawing.Point(12, 31)
        Me.cmb403PRINELIN010F010.MaxLength = 2
        Me.cmb403PRINELIN010F010.Name = "cmb403PRINELIN010F010"
        Me.cmb403PRINELIN010F010.Required = True
        Me.cmb403PRINELIN010F010.Size = New System.Drawing.Size(42, 23)
        Me.cmb403PRINELIN010F010.TabIndex = 1
        Me.cmb403PRINELIN010F010.ValueMember = "MNGITEM_CD"
        '
        'ラベル404『コンボ403の日本語解説を表示する』
        '
        Me.lbl404PRINELIN010F010.AutoEllipsis = True
        Me.lbl404PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl404PRINELIN010F010.Location = New System.Drawing.Point(57, 31)
        Me.lbl404PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl404PRINELIN010F010.Name = "lbl404PRINELIN010F010"
        Me.lbl404PRINELIN010F010.Size = New System.Drawing.Size(119, 23)
        Me.lbl404PRINELIN010F010.TabIndex = 2
        Me.lbl404PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'タブページ077『貸出』
        '
        Me.tpg077PRINELIN010F010.BackColor = System.Drawing.SystemColors.Control
        Me.tpg077PRINELIN010F010.Controls.Add(Me.btn363PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.pnl362PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.pnl360PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.pnl361PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.pnl359PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.pnl358PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.pnl357PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.btn092PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.grp350PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.btn135PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.btn128PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.lbl153PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.btn125PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.lbl137PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.grp154PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.txt130PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.txt127PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.dte120PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.cmb129PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.cmb126PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.dte118PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.cmb136PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.btn099PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.btn098PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.btn097PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.btn096PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.btn095PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.btn158PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.btn157PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.txt124PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.lbl123PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.txt122PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.lbl121PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.lbl119PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.lbl103PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.lbl101PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.lbl117PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.btn139PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.btn138PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.txt134PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.lbl133PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.cmb115PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.cmb112PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.lbl116PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.lbl113PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.lbl108PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.lbl105PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.cmb109PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.cmb106PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.txt110PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.lbl102PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.lbl100PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.lbl107PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.chk094PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.chk093PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.chk132PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.chk131PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.dgv104PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.lbl114PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Controls.Add(Me.lbl111PRINELIN010F010)
        Me.tpg077PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tpg077PRINELIN010F010.Location = New System.Drawing.Point(4, 25)
        Me.tpg077PRINELIN010F010.Name = "tpg077PRINELIN010F010"
        Me.tpg077PRINELIN010F010.Padding = New System.Windows.Forms.Padding(3)
        Me.tpg077PRINELIN010F010.Size = New System.Drawing.Size(1142, 582)
        Me.tpg077PRINELIN010F010.TabIndex = 1
        Me.tpg077PRINELIN010F010.Text = "貸出"
        '
        'ボタン363『表示項目選択』
        '
        Me.btn363PRINELIN010F010.Location = New System.Drawing.Point(636, 65)
        Me.btn363PRINELIN010F010.Name = "btn363PRINELIN010F010"
        Me.btn363PRINELIN010F010.Size = New System.Drawing.Size(125, 23)
        Me.btn363PRINELIN010F010.TabIndex = 9
        Me.btn363PRINELIN010F010.TabStop = False
        Me.btn363PRINELIN010F010.Text = "表示項目選択"
        Me.btn363PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'パネル362
        '
        Me.pnl362PRINELIN010F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl362PRINELIN010F010.Controls.Add(Me.btn152PRINELIN010F010)
        Me.pnl362PRINELIN010F010.Location = New System.Drawing.Point(925, 524)
        Me.pnl362PRINELIN010F010.Name = "pnl362PRINELIN010F010"
        Me.pnl362PRINELIN010F010.Size = New System.Drawing.Size(43, 52)
        Me.pnl362PRINELIN010F010.TabIndex = 55
        '
        'ボタン152『印刷実行』
        '
        Me.btn152PRINELIN010F010.Location = New System.Drawing.Point(7, 11)
        Me.btn152PRINELIN010F010.Name = "btn152PRINELIN010F010"
        Me.btn152PRINELIN010F010.Size = New System.Drawing.Size(24, 24)
        Me.btn152PRINELIN010F010.TabIndex = 6
        Me.btn152PRINELIN010F010.TabStop = False
        Me.btn152PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'パネル360
        '
        Me.pnl360PRINELIN010F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl360PRINELIN010F010.Controls.Add(Me.lbl151PRINELIN010F010)
        Me.pnl360PRINELIN010F010.Location = New System.Drawing.Point(925, 504)
        Me.pnl360PRINELIN010F010.Name = "pnl360PRINELIN010F010"
        Me.pnl360PRINELIN010F010.Size = New System.Drawing.Size(43, 20)
        Me.pnl360PRINELIN010F010.TabIndex = 54
        '
        'ラベル151『両方』
        '
        Me.lbl151PRINELIN010F010.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl151PRINELIN010F010.Location = New System.Drawing.Point(0, 0)
        Me.lbl151PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl151PRINELIN010F010.Name = "lbl151PRINELIN010F010"
        Me.lbl151PRINELIN010F010.Size = New System.Drawing.Size(39, 16)
        Me.lbl151PRINELIN010F010.TabIndex = 5
        Me.lbl151PRINELIN010F010.Text = "両方"
        Me.lbl151PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'パネル361
        '
        Me.pnl361PRINELIN010F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl361PRINELIN010F010.Controls.Add(Me.btn150PRINELIN010F010)
        Me.pnl361PRINELIN010F010.Controls.Add(Me.btn149PRINELIN010F010)
        Me.pnl361PRINELIN010F010.Controls.Add(Me.rdo146PRINELIN010F010)
        Me.pnl361PRINELIN010F010.Controls.Add(Me.rdo147PRINELIN010F010)
        Me.pnl361PRINELIN010F010.Controls.Add(Me.btn148PRINELIN010F010)
        Me.pnl361PRINELIN010F010.Location = New System.Drawing.Point(749, 524)
        Me.pnl361PRINELIN010F010.Name = "pnl361PRINELIN010F010"
        Me.pnl361PRINELIN010F010.Size = New System.Drawing.Size(176, 52)
        Me.pnl361PRINELIN010F010.TabIndex = 55
        '
        'ボタン150『印刷パターン更新』
        '
        Me.btn150PRINELIN010F010.Location = New System.Drawing.Point(145, 11)
        Me.btn150PRINELIN010F010.Name = "btn150PRINELIN010F010"
        Me.btn150PRINELIN010F010.Size = New System.Drawing.Size(24, 24)
        Me.btn150PRINELIN010F010.TabIndex = 4
        Me.btn150PRINELIN010F010.TabStop = False
        Me.btn150PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'ボタン149『印刷パターン削除』
        '
        Me.btn149PRINELIN010F010.Location = New System.Drawing.Point(119, 11)
        Me.btn149PRINELIN010F010.Name = "btn149PRINELIN010F010"
        Me.btn149PRINELIN010F010.Size = New System.Drawing.Size(24, 24)
        Me.btn149PRINELIN010F010.TabIndex = 3
        Me.btn149PRINELIN010F010.TabStop = False
        Me.btn149PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'ラジオボタン146『レポート』
        '
        Me.rdo146PRINELIN010F010.Checked = True
        Me.rdo146PRINELIN010F010.Location = New System.Drawing.Point(3, 3)
        Me.rdo146PRINELIN010F010.Name = "rdo146PRINELIN010F010"
        Me.rdo146PRINELIN010F010.Size = New System.Drawing.Size(DGV_HIGH, 19)
        Me.rdo146PRINELIN010F010.TabIndex = 0
        Me.rdo146PRINELIN010F010.TabStop = True
        Me.rdo146PRINELIN010F010.Text = "レポート"
        Me.rdo146PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'ラジオボタン147『エクセル』
        '
        Me.rdo147PRINELIN010F010.Location = New System.Drawing.Point(3, 27)
        Me.rdo147PRINELIN010F010.Name = "rdo147PRINELIN010F010"
        Me.rdo147PRINELIN010F010.Size = New System.Drawing.Size(65, 19)
        Me.rdo147PRINELIN010F010.TabIndex = 1
        Me.rdo147PRINELIN010F010.Text = "Excel"
        Me.rdo147PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'ボタン148『印刷内容選択』
        '
        Me.btn148PRINELIN010F010.Location = New System.Drawing.Point(93, 11)
        Me.btn148PRINELIN010F010.Name = "btn148PRINELIN010F010"
        Me.btn148PRINELIN010F010.Size = New System.Drawing.Size(24, 24)
        Me.btn148PRINELIN010F010.TabIndex = 2
        Me.btn148PRINELIN010F010.TabStop = False
        Me.btn148PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'パネル359
        '
        Me.pnl359PRINELIN010F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl359PRINELIN010F010.Controls.Add(Me.lbl144PRINELIN010F010)
        Me.pnl359PRINELIN010F010.Location = New System.Drawing.Point(749, 504)
        Me.pnl359PRINELIN010F010.Name = "pnl359PRINELIN010F010"
        Me.pnl359PRINELIN010F010.Size = New System.Drawing.Size(176, 20)
        Me.pnl359PRINELIN010F010.TabIndex = 54
        '
        'ラベル144『貸出一覧』
        '
        Me.lbl144PRINELIN010F010.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl144PRINELIN010F010.Location = New System.Drawing.Point(0, 0)
        Me.lbl144PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl144PRINELIN010F010.Name = "lbl144PRINELIN010F010"
        Me.lbl144PRINELIN010F010.Size = New System.Drawing.Size(172, 16)
        Me.lbl144PRINELIN010F010.TabIndex = 3
        Me.lbl144PRINELIN010F010.Text = "貸出一覧"
        Me.lbl144PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'パネル358
        '
        Me.pnl358PRINELIN010F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl358PRINELIN010F010.Controls.Add(Me.btn142PRINELIN010F010)
        Me.pnl358PRINELIN010F010.Controls.Add(Me.btn143PRINELIN010F010)
        Me.pnl358PRINELIN010F010.Location = New System.Drawing.Point(690, 524)
        Me.pnl358PRINELIN010F010.Name = "pnl358PRINELIN010F010"
        Me.pnl358PRINELIN010F010.Size = New System.Drawing.Size(59, 52)
        Me.pnl358PRINELIN010F010.TabIndex = 53
        '
        'ボタン142『貸出票選択』
        '
        Me.btn142PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn142PRINELIN010F010.Location = New System.Drawing.Point(3, 11)
        Me.btn142PRINELIN010F010.Name = "btn142PRINELIN010F010"
        Me.btn142PRINELIN010F010.Size = New System.Drawing.Size(24, 24)
        Me.btn142PRINELIN010F010.TabIndex = 1
        Me.btn142PRINELIN010F010.TabStop = False
        Me.btn142PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'ボタン143『貸出一覧選択』
        '
        Me.btn143PRINELIN010F010.Location = New System.Drawing.Point(29, 11)
        Me.btn143PRINELIN010F010.Name = "btn143PRINELIN010F010"
        Me.btn143PRINELIN010F010.Size = New System.Drawing.Size(24, 24)
        Me.btn143PRINELIN010F010.TabIndex = 2
        Me.btn143PRINELIN010F010.TabStop = False
        Me.btn143PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'パネル357
        '
        Me.pnl357PRINELIN010F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl357PRINELIN010F010.Controls.Add(Me.lbl141PRINELIN010F010)
        Me.pnl357PRINELIN010F010.Location = New System.Drawing.Point(690, 504)
        Me.pnl357PRINELIN010F010.Name = "pnl357PRINELIN010F010"
        Me.pnl357PRINELIN010F010.Size = New System.Drawing.Size(59, 20)
        Me.pnl357PRINELIN010F010.TabIndex = 52
        '
        'ラベル141『貸出票』
        '
        Me.lbl141PRINELIN010F010.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl141PRINELIN010F010.Location = New System.Drawing.Point(0, 0)
        Me.lbl141PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl141PRINELIN010F010.Name = "lbl141PRINELIN010F010"
        Me.lbl141PRINELIN010F010.Size = New System.Drawing.Size(55, 16)
        Me.lbl141PRINELIN010F010.TabIndex = 0
        Me.lbl141PRINELIN010F010.Text = "貸出票"
        Me.lbl141PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ボタン092『詳細条件』
        '
        Me.btn092PRINELIN010F010.Location = New System.Drawing.Point(784, 65)
        Me.btn092PRINELIN010F010.Name = "btn092PRINELIN010F010"
        Me.btn092PRINELIN010F010.Size = New System.Drawing.Size(125, 23)
        Me.btn092PRINELIN010F010.TabIndex = 1
        Me.btn092PRINELIN010F010.TabStop = False
        Me.btn092PRINELIN010F010.Text = "詳細条件(&W)"
        Me.btn092PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'グループ350
        '
        Me.grp350PRINELIN010F010.Controls.Add(Me.rdo394PRINELIN010F010)
        Me.grp350PRINELIN010F010.Controls.Add(Me.rdo391PRINELIN010F010)
        Me.grp350PRINELIN010F010.Controls.Add(Me.rdo089PRINELIN010F010)
        Me.grp350PRINELIN010F010.Controls.Add(Me.msk090PRINELIN010F010)
        Me.grp350PRINELIN010F010.Controls.Add(Me.cmb079PRINELIN010F010)
        Me.grp350PRINELIN010F010.Controls.Add(Me.lbl080PRINELIN010F010)
        Me.grp350PRINELIN010F010.Controls.Add(Me.chk085PRINELIN010F010)
        Me.grp350PRINELIN010F010.Controls.Add(Me.chk081PRINELIN010F010)
        Me.grp350PRINELIN010F010.Controls.Add(Me.chk078PRINELIN010F010)
        Me.grp350PRINELIN010F010.Controls.Add(Me.dte380PRINELIN010F010)
        Me.grp350PRINELIN010F010.Controls.Add(Me.dte379PRINELIN010F010)
        Me.grp350PRINELIN010F010.Controls.Add(Me.cmb086PRINELIN010F010)
        Me.grp350PRINELIN010F010.Controls.Add(Me.cmb082PRINELIN010F010)
        Me.grp350PRINELIN010F010.Controls.Add(Me.lbl087PRINELIN010F010)
        Me.grp350PRINELIN010F010.Controls.Add(Me.lbl083PRINELIN010F010)
        Me.grp350PRINELIN010F010.Controls.Add(Me.txt088PRINELIN010F010)
        Me.grp350PRINELIN010F010.Controls.Add(Me.txt084PRINELIN010F010)
        Me.grp350PRINELIN010F010.Location = New System.Drawing.Point(3, -2)
        Me.grp350PRINELIN010F010.Name = "grp350PRINELIN010F010"
        Me.grp350PRINELIN010F010.Size = New System.Drawing.Size(917, 65)
        Me.grp350PRINELIN010F010.TabIndex = 0
        Me.grp350PRINELIN010F010.TabStop = False
        '
        'ラジオボタン394『ラジオボタン394』
        '
        Me.rdo394PRINELIN010F010.ForeColor = System.Drawing.Color.Blue
        Me.rdo394PRINELIN010F010.Location = New System.Drawing.Point(804, 11)
        Me.rdo394PRINELIN010F010.Name = "rdo394PRINELIN010F010"
        Me.rdo394PRINELIN010F010.Size = New System.Drawing.Size(107, 19)
        Me.rdo394PRINELIN010F010.TabIndex = 12
        Me.rdo394PRINELIN010F010.Text = "バーコード"
        Me.rdo394PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'ラジオボタン391『ラジオボタン391』
        '
        Me.rdo391PRINELIN010F010.ForeColor = System.Drawing.Color.Blue
        Me.rdo391PRINELIN010F010.Location = New System.Drawing.Point(715, 11)
        Me.rdo391PRINELIN010F010.Name = "rdo391PRINELIN010F010"
        Me.rdo391PRINELIN010F010.Size = New System.Drawing.Size(DGV_HIGH, 19)
        Me.rdo391PRINELIN010F010.TabIndex = 11
        Me.rdo391PRINELIN010F010.Text = "物番号"
        Me.rdo391PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'ラジオボタン089『ラジオボタン089』
        '
        Me.rdo089PRINELIN010F010.Checked = True
        Me.rdo089PRINELIN010F010.ForeColor = System.Drawing.Color.Blue
        Me.rdo089PRINELIN010F010.Location = New System.Drawing.Point(624, 11)
        Me.rdo089PRINELIN010F010.Name = "rdo089PRINELIN010F010"
        Me.rdo089PRINELIN010F010.Size = New System.Drawing.Size(DGV_HIGH, 19)
        Me.rdo089PRINELIN010F010.TabIndex = 9
        Me.rdo089PRINELIN010F010.TabStop = True
        Me.rdo089PRINELIN010F010.Text = "患者番号"
        Me.rdo089PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'マスク090
        '
        Me.msk090PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msk090PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.msk090PRINELIN010F010.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.msk090PRINELIN010F010.Location = New System.Drawing.Point(643, 36)
        Me.msk090PRINELIN010F010.Mask = "9999999999"
        Me.msk090PRINELIN010F010.Name = "msk090PRINELIN010F010"
        Me.msk090PRINELIN010F010.ResetOnSpace = False
        Me.msk090PRINELIN010F010.Size = New System.Drawing.Size(87, 22)
        Me.msk090PRINELIN010F010.TabIndex = 13
        '
        'コンボ079
        '
        Me.cmb079PRINELIN010F010.ColWidths = New String() {"2", "14"}
        Me.cmb079PRINELIN010F010.DisplayMember = "MNGITEM_CD"
        Me.cmb079PRINELIN010F010.DisplayMemberEx = "MNGITEM_NM"
        Me.cmb079PRINELIN010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb079PRINELIN010F010.DropDownWidth = 208
        Me.cmb079PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb079PRINELIN010F010.Items.AddRange(New Object() {"01", "02"})
        Me.cmb079PRINELIN010F010.LinkControl = "lbl080PRINELIN010F010"
        Me.cmb079PRINELIN010F010.Location = New System.Drawing.Point(8, 35)
        Me.cmb079PRINELIN010F010.MaxLength = 2
        Me.cmb079PRINELIN010F010.Name = "cmb079PRINELIN010F010"
        Me.cmb079PRINELIN010F010.Size = New System.Drawing.Size(42, 23)
        Me.cmb079PRINELIN010F010.TabIndex = 1
        Me.cmb079PRINELIN010F010.ValueMember = "MNGITEM_CD"
        '
        'ラベル080『コンボ079の日本語解説を表示する』
        '
        Me.lbl080PRINELIN010F010.AutoEllipsis = True
        Me.lbl080PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl080PRINELIN010F010.Location = New System.Drawing.Point(53, 35)
        Me.lbl080PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl080PRINELIN010F010.Name = "lbl080PRINELIN010F010"
        Me.lbl080PRINELIN010F010.Size = New System.Drawing.Size(119, 23)
        Me.lbl080PRINELIN010F010.TabIndex = 2
        Me.lbl080PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'チェックボックス085『チェックボックス085』
        '
        Me.chk085PRINELIN010F010.Location = New System.Drawing.Point(412, 13)
        Me.chk085PRINELIN010F010.Name = "chk085PRINELIN010F010"
        Me.chk085PRINELIN010F010.Size = New System.Drawing.Size(74, 19)
        Me.chk085PRINELIN010F010.TabIndex = 6
        Me.chk085PRINELIN010F010.Text = DIV2_TEXT
        Me.chk085PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'チェックボックス081『チェックボックス081』
        '
        Me.chk081PRINELIN010F010.Location = New System.Drawing.Point(180, 13)
        Me.chk081PRINELIN010F010.Name = "chk081PRINELIN010F010"
        Me.chk081PRINELIN010F010.Size = New System.Drawing.Size(74, 19)
        Me.chk081PRINELIN010F010.TabIndex = 3
        Me.chk081PRINELIN010F010.Text = DIV1_TEXT
        Me.chk081PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'チェックボックス078『チェックボックス078』
        '
        Me.chk078PRINELIN010F010.Location = New System.Drawing.Point(9, 13)
        Me.chk078PRINELIN010F010.Name = "chk078PRINELIN010F010"
        Me.chk078PRINELIN010F010.Size = New System.Drawing.Size(74, 19)
        Me.chk078PRINELIN010F010.TabIndex = 0
        Me.chk078PRINELIN010F010.Text = "管理物"
        Me.chk078PRINELIN010F010.UseVisualStyleBackColor = True
        '
        '日付380
        '
        Me.dte380PRINELIN010F010.DateValue = New Date(CType(0, Long))
        Me.dte380PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte380PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte380PRINELIN010F010.Location = New System.Drawing.Point(412, 34)
        Me.dte380PRINELIN010F010.Name = "dte380PRINELIN010F010"
        Me.dte380PRINELIN010F010.Size = New System.Drawing.Size(113, 24)
        Me.dte380PRINELIN010F010.TabIndex = 7
        '
        '日付379
        '
        Me.dte379PRINELIN010F010.DateValue = New Date(CType(0, Long))
        Me.dte379PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte379PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte379PRINELIN010F010.Location = New System.Drawing.Point(180, 34)
        Me.dte379PRINELIN010F010.Name = "dte379PRINELIN010F010"
        Me.dte379PRINELIN010F010.Size = New System.Drawing.Size(113, 24)
        Me.dte379PRINELIN010F010.TabIndex = 4
        '
        'コンボ086『コンボ086』
        '
        Me.cmb086PRINELIN010F010.ColWidths = New String() {"4", "10"}
        Me.cmb086PRINELIN010F010.DisplayMember = "DIV2_CD"
        Me.cmb086PRINELIN010F010.DisplayMemberEx = "DIV2_NM"
        Me.cmb086PRINELIN010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb086PRINELIN010F010.DropDownWidth = 130
        Me.cmb086PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb086PRINELIN010F010.Items.AddRange(New Object() {"01", "02"})
        Me.cmb086PRINELIN010F010.LinkControl = "lbl087PRINELIN010F010"
        Me.cmb086PRINELIN010F010.Location = New System.Drawing.Point(412, 35)
        Me.cmb086PRINELIN010F010.MaxLength = 4
        Me.cmb086PRINELIN010F010.Name = "cmb086PRINELIN010F010"
        Me.cmb086PRINELIN010F010.Size = New System.Drawing.Size(54, 23)
        Me.cmb086PRINELIN010F010.TabIndex = 8
        Me.cmb086PRINELIN010F010.ValueMember = "DIV2_CD"
        '
        'コンボ082『コンボ082』
        '
        Me.cmb082PRINELIN010F010.ColWidths = New String() {"4", "10"}
        Me.cmb082PRINELIN010F010.DisplayMember = "DIV1_CD"
        Me.cmb082PRINELIN010F010.DisplayMemberEx = "DIV1_NM"
        Me.cmb082PRINELIN010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb082PRINELIN010F010.DropDownWidth = 130
        Me.cmb082PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb082PRINELIN010F010.Items.AddRange(New Object() {"01", "02"})
        Me.cmb082PRINELIN010F010.LinkControl = "lbl083PRINELIN010F010"
        Me.cmb082PRINELIN010F010.Location = New System.Drawing.Point(180, 35)
        Me.cmb082PRINELIN010F010.MaxLength = 4
        Me.cmb082PRINELIN010F010.Name = "cmb082PRINELIN010F010"
        Me.cmb082PRINELIN010F010.Size = New System.Drawing.Size(54, 23)
        Me.cmb082PRINELIN010F010.TabIndex = 4
        Me.cmb082PRINELIN010F010.ValueMember = "DIV1_CD"
        '
        'ラベル087『コンボ086の日本語解説を表示する』
        '
        Me.lbl087PRINELIN010F010.AutoEllipsis = True
        Me.lbl087PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl087PRINELIN010F010.Location = New System.Drawing.Point(469, 35)
        Me.lbl087PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl087PRINELIN010F010.Name = "lbl087PRINELIN010F010"
        Me.lbl087PRINELIN010F010.Size = New System.Drawing.Size(167, 23)
        Me.lbl087PRINELIN010F010.TabIndex = 8
        Me.lbl087PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ラベル083『コンボ082の日本語解説を表示する』
        '
        Me.lbl083PRINELIN010F010.AutoEllipsis = True
        Me.lbl083PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl083PRINELIN010F010.Location = New System.Drawing.Point(237, 35)
        Me.lbl083PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl083PRINELIN010F010.Name = "lbl083PRINELIN010F010"
        Me.lbl083PRINELIN010F010.Size = New System.Drawing.Size(167, 23)
        Me.lbl083PRINELIN010F010.TabIndex = 5
        Me.lbl083PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'テキスト088
        '
        Me.txt088PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt088PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt088PRINELIN010F010.Location = New System.Drawing.Point(412, 35)
        Me.txt088PRINELIN010F010.MaxLength = 10
        Me.txt088PRINELIN010F010.Name = "txt088PRINELIN010F010"
        Me.txt088PRINELIN010F010.Size = New System.Drawing.Size(174, 22)
        Me.txt088PRINELIN010F010.TabIndex = 10
        '
        'テキスト084
        '
        Me.txt084PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt084PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt084PRINELIN010F010.Location = New System.Drawing.Point(180, 35)
        Me.txt084PRINELIN010F010.MaxLength = 10
        Me.txt084PRINELIN010F010.Name = "txt084PRINELIN010F010"
        Me.txt084PRINELIN010F010.Size = New System.Drawing.Size(167, 22)
        Me.txt084PRINELIN010F010.TabIndex = 6
        '
        'ボタン135『貸出取扱者』
        '
        Me.btn135PRINELIN010F010.ForeColor = System.Drawing.Color.Blue
        Me.btn135PRINELIN010F010.Location = New System.Drawing.Point(29, 504)
        Me.btn135PRINELIN010F010.Name = "btn135PRINELIN010F010"
        Me.btn135PRINELIN010F010.Size = New System.Drawing.Size(103, 23)
        Me.btn135PRINELIN010F010.TabIndex = 44
        Me.btn135PRINELIN010F010.TabStop = False
        Me.btn135PRINELIN010F010.Text = "貸出取扱者"
        Me.btn135PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'ボタン128『帯出者』
        '
        Me.btn128PRINELIN010F010.Location = New System.Drawing.Point(676, 400)
        Me.btn128PRINELIN010F010.Name = "btn128PRINELIN010F010"
        Me.btn128PRINELIN010F010.Size = New System.Drawing.Size(85, 23)
        Me.btn128PRINELIN010F010.TabIndex = 37
        Me.btn128PRINELIN010F010.TabStop = False
        Me.btn128PRINELIN010F010.Text = "帯出者"
        Me.btn128PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'ラベル153
        '
        Me.lbl153PRINELIN010F010.Location = New System.Drawing.Point(989, 507)
        Me.lbl153PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl153PRINELIN010F010.Name = "lbl153PRINELIN010F010"
        Me.lbl153PRINELIN010F010.Size = New System.Drawing.Size(39, 15)
        Me.lbl153PRINELIN010F010.TabIndex = 7
        Me.lbl153PRINELIN010F010.Text = STAFF_TEXT_TITLE
        '
        'ボタン125『借用者』
        '
        Me.btn125PRINELIN010F010.Location = New System.Drawing.Point(676, 373)
        Me.btn125PRINELIN010F010.Name = "btn125PRINELIN010F010"
        Me.btn125PRINELIN010F010.Size = New System.Drawing.Size(85, 23)
        Me.btn125PRINELIN010F010.TabIndex = 34
        Me.btn125PRINELIN010F010.TabStop = False
        Me.btn125PRINELIN010F010.Text = "借用者"
        Me.btn125PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'ラベル137『ラベル137』
        '
        Me.lbl137PRINELIN010F010.AutoEllipsis = True
        Me.lbl137PRINELIN010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl137PRINELIN010F010.Location = New System.Drawing.Point(225, 504)
        Me.lbl137PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl137PRINELIN010F010.Name = "lbl137PRINELIN010F010"
        Me.lbl137PRINELIN010F010.Size = New System.Drawing.Size(130, 23)
        Me.lbl137PRINELIN010F010.TabIndex = 46
        Me.lbl137PRINELIN010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'グループ154『グループ154』
        '
        Me.grp154PRINELIN010F010.Controls.Add(Me.rdo156PRINELIN010F010)
        Me.grp154PRINELIN010F010.Controls.Add(Me.rdo155PRINELIN010F010)
        Me.grp154PRINELIN010F010.Location = New System.Drawing.Point(974, 516)
        Me.grp154PRINELIN010F010.Name = "grp154PRINELIN010F010"
        Me.grp154PRINELIN010F010.Size = New System.Drawing.Size(71, 60)
        Me.grp154PRINELIN010F010.TabIndex = 8
        Me.grp154PRINELIN010F010.TabStop = False
        '
        'ラジオボタン156『ラジオボタン156』
        '
        Me.rdo156PRINELIN010F010.Location = New System.Drawing.Point(6, 37)
        Me.rdo156PRINELIN010F010.Name = "rdo156PRINELIN010F010"
        Me.rdo156PRINELIN010F010.Size = New System.Drawing.Size(57, 19)
        Me.rdo156PRINELIN010F010.TabIndex = 1
        Me.rdo156PRINELIN010F010.Text = "無し"
        Me.rdo156PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'ラジオボタン155『ラジオボタン155』
        '
        Me.rdo155PRINELIN010F010.Checked = True
        Me.rdo155PRINELIN010F010.Location = New System.Drawing.Point(6, 13)
        Me.rdo155PRINELIN010F010.Name = "rdo155PRINELIN010F010"
        Me.rdo155PRINELIN010F010.Size = New System.Drawing.Size(57, 19)
        Me.rdo155PRINELIN010F010.TabIndex = 0
        Me.rdo155PRINELIN010F010.TabStop = True
        Me.rdo155PRINELIN010F010.Text = "有り"
        Me.rdo155PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'テキスト130
        '
        Me.txt130PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt130PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt130PRINELIN010F010.Location = New System.Drawing.Point(854, 400)
        Me.txt130PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txt130PRINELIN010F010.MaxLength = 20
        Me.txt130PRINELIN010F010.Name = "txt130PRINELIN010F010"
        Me.txt130PRINELIN010F010.Size = New System.Drawing.Size(165, 22)
        Me.txt130PRINELIN010F010.TabIndex = 39
        '
        'テキスト127
        '
        Me.txt127PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt127PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt127PRINELIN010F010.Location = New System.Drawing.Point(854, 375)
        Me.txt127PRINELIN010F010.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txt127PRINELIN010F010.MaxLength = 20
        Me.txt127PRINELIN010F010.Name = "txt127PRINELIN010F010"
        Me.txt127PRINELIN010F010.Size = New System.Drawing.Size(165, 22)
        Me.txt127PRINELIN010F010.TabIndex = 36
        '
        '日付120
        '
        Me.dte120PRINELIN010F010.DateValue = New Date(CType(0, Long))
        Me.dte120PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte120PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte120PRINELIN010F010.Location = New System.Drawing.Point(474, 399)
        Me.dte120PRINELIN010F010.Name = "dte120PRINELIN010F010"
        Me.dte120PRINELIN010F010.Size = New System.Drawing.Size(113, 24)
        Me.dte120PRINELIN010F010.TabIndex = 29
        '
        'コンボ129『コンボ129』
        '
        Me.cmb129PRINELIN010F010.ColWidths = New String() {"8", "40"}
        Me.cmb129PRINELIN010F010.DisplayMember = "STAFF_CD"
        Me.cmb129PRINELIN010F010.DisplayMemberEx = "STAFF_NM"
        Me.cmb129PRINELIN010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb129PRINELIN010F010.DropDownWidth = 255
        Me.cmb129PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb129PRINELIN010F010.LinkControl = "txt130PRINELIN010F010"
        Me.cmb129PRINELIN010F010.LinkControlClearFlg = False
        Me.cmb129PRINELIN010F010.Location = New System.Drawing.Point(764, 400)
        Me.cmb129PRINELIN010F010.MaxLength = 8
        Me.cmb129PRINELIN010F010.Name = "cmb129PRINELIN010F010"
        Me.cmb129PRINELIN010F010.Size = New System.Drawing.Size(87, 23)
        Me.cmb129PRINELIN010F010.StaffCombo = True
        Me.cmb129PRINELIN010F010.TabIndex = 38
        Me.cmb129PRINELIN010F010.ValueMember = "STAFF_CD"
        '
        'コンボ126『コンボ126』
        '
        Me.cmb126PRINELIN010F010.ColWidths = New String() {"8", "40"}
        Me.cmb126PRINELIN010F010.DisplayMember = "STAFF_CD"
        Me.cmb126PRINELIN010F010.DisplayMemberEx = "STAFF_NM"
        Me.cmb126PRINELIN010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb126PRINELIN010F010.DropDownWidth = 255
        Me.cmb126PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb126PRINELIN010F010.LinkControl = "txt127PRINELIN010F010"
        Me.cmb126PRINELIN010F010.LinkControlClearFlg = False
        Me.cmb126PRINELIN010F010.Location = New System.Drawing.Point(764, 374)
        Me.cmb126PRINELIN010F010.MaxLength = 8
        Me.cmb126PRINELIN010F010.Name = "cmb126PRINELIN010F010"
        Me.cmb126PRINELIN010F010.Size = New System.Drawing.Size(87, 23)
        Me.cmb126PRINELIN010F010.StaffCombo = True
        Me.cmb126PRINELIN010F010.TabIndex = 35
        Me.cmb126PRINELIN010F010.ValueMember = "STAFF_CD"
        '
        '日付118
        '
        Me.dte118PRINELIN010F010.DateValue = New Date(CType(0, Long))
        Me.dte118PRINELIN010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte118PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte118PRINELIN010F010.Location = New System.Drawing.Point(474, 373)
        Me.dte118PRINELIN010F010.Name = "dte118PRINELIN010F010"
        Me.dte118PRINELIN010F010.Size = New System.Drawing.Size(113, 24)
        Me.dte118PRINELIN010F010.TabIndex = 27
        '
        'コンボ136『コンボ136』
        '
        Me.cmb136PRINELIN010F010.ColWidths = New String() {"8", "40"}
        Me.cmb136PRINELIN010F010.DisplayMember = "STAFF_CD"
        Me.cmb136PRINELIN010F010.DisplayMemberEx = "STAFF_NM"
        Me.cmb136PRINELIN010F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb136PRINELIN010F010.DropDownWidth = 255
        Me.cmb136PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb136PRINELIN010F010.LinkControl = "lbl137PRINELIN010F010"
        Me.cmb136PRINELIN010F010.Location = New System.Drawing.Point(135, 504)
        Me.cmb136PRINELIN010F010.MaxLength = 8
        Me.cmb136PRINELIN010F010.Name = "cmb136PRINELIN010F010"
        Me.cmb136PRINELIN010F010.Size = New System.Drawing.Size(87, 23)
        Me.cmb136PRINELIN010F010.StaffCombo = True
        Me.cmb136PRINELIN010F010.TabIndex = 45
        Me.cmb136PRINELIN010F010.ValueMember = "STAFF_CD"
        '
        'ボタン099『全クリア』
        '
        Me.btn099PRINELIN010F010.Location = New System.Drawing.Point(509, 65)
        Me.btn099PRINELIN010F010.Name = "btn099PRINELIN010F010"
        Me.btn099PRINELIN010F010.Size = New System.Drawing.Size(125, 23)
        Me.btn099PRINELIN010F010.TabIndex = 8
        Me.btn099PRINELIN010F010.TabStop = False
        Me.btn099PRINELIN010F010.Text = "全クリア"
        Me.btn099PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'ボタン098『選択外クリア』
        '
        Me.btn098PRINELIN010F010.Location = New System.Drawing.Point(382, 65)
        Me.btn098PRINELIN010F010.Name = "btn098PRINELIN010F010"
        Me.btn098PRINELIN010F010.Size = New System.Drawing.Size(125, 23)
        Me.btn098PRINELIN010F010.TabIndex = 7
        Me.btn098PRINELIN010F010.TabStop = False
        Me.btn098PRINELIN010F010.Text = "選択外クリア"
        Me.btn098PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'ボタン097『並べ替え』
        '
        Me.btn097PRINELIN010F010.Location = New System.Drawing.Point(255, 65)
        Me.btn097PRINELIN010F010.Name = "btn097PRINELIN010F010"
        Me.btn097PRINELIN010F010.Size = New System.Drawing.Size(125, 23)
        Me.btn097PRINELIN010F010.TabIndex = 6
        Me.btn097PRINELIN010F010.TabStop = False
        Me.btn097PRINELIN010F010.Text = "並べ替え"
        Me.btn097PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'ボタン096『全解除』
        '
        Me.btn096PRINELIN010F010.Location = New System.Drawing.Point(129, 65)
        Me.btn096PRINELIN010F010.Name = "btn096PRINELIN010F010"
        Me.btn096PRINELIN010F010.Size = New System.Drawing.Size(125, 23)
        Me.btn096PRINELIN010F010.TabIndex = 5
        Me.btn096PRINELIN010F010.TabStop = False
        Me.btn096PRINELIN010F010.Text = "全解除"
        Me.btn096PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'ボタン095『全選択』
        '
        Me.btn095PRINELIN010F010.Location = New System.Drawing.Point(2, 65)
        Me.btn095PRINELIN010F010.Name = "btn095PRINELIN010F010"
        Me.btn095PRINELIN010F010.Size = New System.Drawing.Size(125, 23)
        Me.btn095PRINELIN010F010.TabIndex = 4
        Me.btn095PRINELIN010F010.TabStop = False
        Me.btn095PRINELIN010F010.Text = "全選択"
        Me.btn095PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'ボタン158『貸出更新へ』
        '
        Me.btn158PRINELIN010F010.Location = New System.Drawing.Point(1051, 536)
        Me.btn158PRINELIN010F010.Name = "btn158PRINELIN010F010"
        Me.btn158PRINELIN010F010.Size = New System.Drawing.Size(85, 40)
        Me.btn158PRINELIN010F010.TabIndex = 51
        Me.btn158PRINELIN010F010.TabStop = False
        Me.btn158PRINELIN010F010.Text = "貸出" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "更新へ"
        Me.btn158PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'ボタン157『返却へ』
        '
        Me.btn157PRINELIN010F010.Location = New System.Drawing.Point(1051, 490)
        Me.btn157PRINELIN010F010.Name = "btn157PRINELIN010F010"
        Me.btn157PRINELIN010F010.Size = New System.Drawing.Size(85, 40)
        Me.btn157PRINELIN010F010.TabIndex = 50
        Me.btn157PRINELIN010F010.TabStop = False
        Me.btn157PRINELIN010F010.Text = "返却へ"
        Me.btn157PRINELIN010F010.UseVisualStyleBackColor = True
        '
        'テキスト124
        '
        Me.txt124PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt124PRINELIN010F010.Location = New System.Drawing.Point(474, 452)
        Me.txt124PRINELIN010F010.MaxLength = 10
        Me.txt124PRINELIN010F010.Name = "txt124PRINELIN010F010"
        Me.txt124PRINELIN010F010.Size = New System.Drawing.Size(169, 22)
        Me.txt124PRINELIN010F010.TabIndex = 33
        '
        'ラベル123『ラベル123』
        '
        Me.lbl123PRINELIN010F010.AutoSize = True
        Me.lbl123PRINELIN010F010.Location = New System.Drawing.Point(386, 456)
        Me.lbl123PRINELIN010F010.Name = "lbl123PRINELIN010F010"
        Me.lbl123PRINELIN010F010.Size = New System.Drawing.Size(87, 15)
        Me.lbl123PRINELIN010F010.TabIndex = 32
        Me.lbl123PRINELIN010F010.Text = "自由テキ２"
        '
        'テキスト122『テキスト122』
        '
        Me.txt122PRINELIN010F010.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt122PRINELIN010F010.Location = New System.Drawing.Point(474, 426)
        Me.txt122PRINELIN010F010.MaxLength = 10
        Me.txt122PRINELIN010F010.Name = "txt122PRINELIN010F010"
        Me.txt122PRINELIN010F010.Size = New System.Drawing.Size(169, 22)
        Me.txt122PRINELIN010F010.TabIndex = 31
        '
        'ラベル121『ラベル121』
        '
        Me.lbl121PRINELIN010F010.AutoSize = True
        Me.lbl121PRINELIN010F010.Location = New System.Drawing.Point(386, 430)
        Me.lbl121PRINELIN010F010.Name = "lbl121PRINELIN010F010"
        Me.lbl121PRINELIN010F010.Size = New System.Drawing.Size(87, 15)
        Me.lbl121PRINELIN010F010.TabIndex = 30
        Me.lbl121PRINELIN010F010.Text = "自由テキ１"
        '
        'ラベル119『ラベル119』
        '
        Me.lbl119PRINELIN010F010.AutoSize = True
        Me.lbl119PRINELIN010F010.Location = New System.Drawing.Point(386, 404)
        Me.lbl119PRINELIN010F010.Name = "lbl119PRINELIN010F010"
        Me.lbl119PRINELIN010F010.Size = New System.Drawing.Size(87, 15)
        Me.lbl119PRINELIN010F010.TabIndex = 28
        Me.lbl119PRINELIN010F010.Text = "返却予定日"
        '
        'ラベル103『ラベル103』
        '
        Me.lbl103PRINELIN010F010.AutoSize = True
    End Sub

End Class
