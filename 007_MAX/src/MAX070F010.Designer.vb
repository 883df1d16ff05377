<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MAX070F010
    Inherits MAX000F010

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grp003MAX070F010 = New System.Windows.Forms.GroupBox()
        Me.msk010MAX070F010 = New XCM.BT_Mask()
        Me.lbl009MAX070F010 = New System.Windows.Forms.Label()
        Me.msk008MAX070F010 = New XCM.BT_Mask()
        Me.lbl006MAX070F010 = New System.Windows.Forms.Label()
        Me.cmb005MAX070F010 = New XCM.BT_MultiComboBox()
        Me.rdo011MAX070F010 = New XCM.BT_RadioButton()
        Me.rdo007MAX070F010 = New XCM.BT_RadioButton()
        Me.rdo004MAX070F010 = New XCM.BT_RadioButton()
        Me.lbl002MAX070F010 = New System.Windows.Forms.Label()
        Me.pnl001MAX070F010 = New System.Windows.Forms.Panel()
        Me.btn016MAX070F010 = New System.Windows.Forms.Button()
        Me.lbl014MAX070F010 = New System.Windows.Forms.Label()
        Me.dte013MAX070F010 = New XCM.BT_Date()
        Me.chk012MAX070F010 = New XCM.BT_CheckBox()
        Me.dte015MAX070F010 = New XCM.BT_Date()
        Me.pnl017MAX070F010 = New System.Windows.Forms.Panel()
        Me.btn021MAX070F010 = New System.Windows.Forms.Button()
        Me.lbl020MAX070F010 = New System.Windows.Forms.Label()
        Me.lbl019MAX070F010 = New System.Windows.Forms.Label()
        Me.lbl018MAX070F010 = New System.Windows.Forms.Label()
        Me.pnl022MAX070F010 = New System.Windows.Forms.Panel()
        Me.btn026MAX070F010 = New System.Windows.Forms.Button()
        Me.lbl025MAX070F010 = New System.Windows.Forms.Label()
        Me.cmb024MAX070F010 = New XCM.BT_MultiComboBox()
        Me.lbl023MAX070F010 = New System.Windows.Forms.Label()
        Me.pnl001MAX000F010.SuspendLayout()
        Me.grp003MAX070F010.SuspendLayout()
        Me.pnl001MAX070F010.SuspendLayout()
        Me.pnl017MAX070F010.SuspendLayout()
        Me.pnl022MAX070F010.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn005MAX000F010
        '
        Me.btn005MAX000F010.Location = New System.Drawing.Point(358, 8)
        Me.btn005MAX000F010.Text = "クリア" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&C)"
        '
        'btn004MAX000F010
        '
        Me.btn004MAX000F010.Location = New System.Drawing.Point(457, 8)
        '
        'lbl002MAX000F010
        '
        Me.lbl002MAX000F010.Size = New System.Drawing.Size(241, 35)
        Me.lbl002MAX000F010.Text = "診 療 圏 変 更"
        '
        'pnl001MAX000F010
        '
        Me.pnl001MAX000F010.Size = New System.Drawing.Size(551, 55)
        '
        'grp003MAX070F010
        '
        Me.grp003MAX070F010.Controls.Add(Me.msk010MAX070F010)
        Me.grp003MAX070F010.Controls.Add(Me.lbl009MAX070F010)
        Me.grp003MAX070F010.Controls.Add(Me.msk008MAX070F010)
        Me.grp003MAX070F010.Controls.Add(Me.lbl006MAX070F010)
        Me.grp003MAX070F010.Controls.Add(Me.cmb005MAX070F010)
        Me.grp003MAX070F010.Controls.Add(Me.rdo011MAX070F010)
        Me.grp003MAX070F010.Controls.Add(Me.rdo007MAX070F010)
        Me.grp003MAX070F010.Controls.Add(Me.rdo004MAX070F010)
        Me.grp003MAX070F010.Location = New System.Drawing.Point(15, 24)
        Me.grp003MAX070F010.Name = "grp003MAX070F010"
        Me.grp003MAX070F010.Size = New System.Drawing.Size(410, 100)
        Me.grp003MAX070F010.TabIndex = 4
        Me.grp003MAX070F010.TabStop = False
        '
        'msk010MAX070F010
        '
        Me.msk010MAX070F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msk010MAX070F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.msk010MAX070F010.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.msk010MAX070F010.Location = New System.Drawing.Point(216, 44)
        Me.msk010MAX070F010.Mask = "000-0000"
        Me.msk010MAX070F010.MaskMode = XCM.BT_Mask.Enm_MaskMode.ZipCode
        Me.msk010MAX070F010.Name = "msk010MAX070F010"
        Me.msk010MAX070F010.ResetOnSpace = False
        Me.msk010MAX070F010.Size = New System.Drawing.Size(72, 22)
        Me.msk010MAX070F010.TabIndex = 5
        '
        'lbl009MAX070F010
        '
        Me.lbl009MAX070F010.AutoSize = True
        Me.lbl009MAX070F010.Location = New System.Drawing.Point(188, 48)
        Me.lbl009MAX070F010.Name = "lbl009MAX070F010"
        Me.lbl009MAX070F010.Size = New System.Drawing.Size(23, 15)
        Me.lbl009MAX070F010.TabIndex = 6
        Me.lbl009MAX070F010.Text = "～"
        '
        'msk008MAX070F010
        '
        Me.msk008MAX070F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msk008MAX070F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.msk008MAX070F010.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.msk008MAX070F010.Location = New System.Drawing.Point(108, 44)
        Me.msk008MAX070F010.Mask = "000-0000"
        Me.msk008MAX070F010.MaskMode = XCM.BT_Mask.Enm_MaskMode.ZipCode
        Me.msk008MAX070F010.Name = "msk008MAX070F010"
        Me.msk008MAX070F010.ResetOnSpace = False
        Me.msk008MAX070F010.Size = New System.Drawing.Size(72, 22)
        Me.msk008MAX070F010.TabIndex = 4
        '
        'lbl006MAX070F010
        '
        Me.lbl006MAX070F010.AutoEllipsis = True
        Me.lbl006MAX070F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl006MAX070F010.Location = New System.Drawing.Point(232, 20)
        Me.lbl006MAX070F010.Name = "lbl006MAX070F010"
        Me.lbl006MAX070F010.Size = New System.Drawing.Size(164, 20)
        Me.lbl006MAX070F010.TabIndex = 0
        Me.lbl006MAX070F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb005MAX070F010
        '
        Me.cmb005MAX070F010.ColWidths = New String() {"11", "30"}
        Me.cmb005MAX070F010.DisplayMember = "AREA_CD"
        Me.cmb005MAX070F010.DisplayMemberEx = "AREA_NM"
        Me.cmb005MAX070F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb005MAX070F010.DropDownWidth = 355
        Me.cmb005MAX070F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb005MAX070F010.FormattingEnabled = True
        Me.cmb005MAX070F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb005MAX070F010.LinkControl = "lbl006MAX070F010"
        Me.cmb005MAX070F010.Location = New System.Drawing.Point(108, 19)
        Me.cmb005MAX070F010.MaxLength = 11
        Me.cmb005MAX070F010.Name = "cmb005MAX070F010"
        Me.cmb005MAX070F010.Size = New System.Drawing.Size(121, 23)
        Me.cmb005MAX070F010.TabIndex = 2
        Me.cmb005MAX070F010.ValueMember = "AREA_CD"
        '
        'rdo011MAX070F010
        '
        Me.rdo011MAX070F010.AutoSize = True
        Me.rdo011MAX070F010.BackColorLinkControls = New String(-1) {}
        Me.rdo011MAX070F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo011MAX070F010.LinkControls = New String(-1) {}
        Me.rdo011MAX070F010.Location = New System.Drawing.Point(6, 71)
        Me.rdo011MAX070F010.Name = "rdo011MAX070F010"
        Me.rdo011MAX070F010.Size = New System.Drawing.Size(269, 16)
        Me.rdo011MAX070F010.TabIndex = 6
        Me.rdo011MAX070F010.Text = "住所マスタの郵便番号を元に診療圏コードを再設定"
        Me.rdo011MAX070F010.UseVisualStyleBackColor = True
        '
        'rdo007MAX070F010
        '
        Me.rdo007MAX070F010.AutoSize = True
        Me.rdo007MAX070F010.BackColorLinkControls = New String(-1) {}
        Me.rdo007MAX070F010.Checked = True
        Me.rdo007MAX070F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo007MAX070F010.LinkControls = New String() {"msk008MAX070F010", "msk010MAX070F010"}
        Me.rdo007MAX070F010.Location = New System.Drawing.Point(6, 46)
        Me.rdo007MAX070F010.Name = "rdo007MAX070F010"
        Me.rdo007MAX070F010.Size = New System.Drawing.Size(71, 16)
        Me.rdo007MAX070F010.TabIndex = 3
        Me.rdo007MAX070F010.TabStop = True
        Me.rdo007MAX070F010.Text = "郵便番号"
        Me.rdo007MAX070F010.UseVisualStyleBackColor = True
        '
        'rdo004MAX070F010
        '
        Me.rdo004MAX070F010.AutoSize = True
        Me.rdo004MAX070F010.BackColorLinkControls = New String(-1) {}
        Me.rdo004MAX070F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo004MAX070F010.LinkControls = New String() {"cmb005MAX070F010"}
        Me.rdo004MAX070F010.Location = New System.Drawing.Point(6, 21)
        Me.rdo004MAX070F010.Name = "rdo004MAX070F010"
        Me.rdo004MAX070F010.Size = New System.Drawing.Size(59, 16)
        Me.rdo004MAX070F010.TabIndex = 1
        Me.rdo004MAX070F010.Text = "診療圏"
        Me.rdo004MAX070F010.UseVisualStyleBackColor = True
        '
        'lbl002MAX070F010
        '
        Me.lbl002MAX070F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl002MAX070F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl002MAX070F010.ForeColor = System.Drawing.Color.Teal
        Me.lbl002MAX070F010.Location = New System.Drawing.Point(11, 3)
        Me.lbl002MAX070F010.Name = "lbl002MAX070F010"
        Me.lbl002MAX070F010.Size = New System.Drawing.Size(100, 25)
        Me.lbl002MAX070F010.TabIndex = 0
        Me.lbl002MAX070F010.Text = "検索条件"
        Me.lbl002MAX070F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnl001MAX070F010
        '
        Me.pnl001MAX070F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl001MAX070F010.Controls.Add(Me.lbl002MAX070F010)
        Me.pnl001MAX070F010.Controls.Add(Me.btn016MAX070F010)
        Me.pnl001MAX070F010.Controls.Add(Me.lbl014MAX070F010)
        Me.pnl001MAX070F010.Controls.Add(Me.dte013MAX070F010)
        Me.pnl001MAX070F010.Controls.Add(Me.chk012MAX070F010)
        Me.pnl001MAX070F010.Controls.Add(Me.dte015MAX070F010)
        Me.pnl001MAX070F010.Controls.Add(Me.grp003MAX070F010)
        Me.pnl001MAX070F010.Location = New System.Drawing.Point(7, 67)
        Me.pnl001MAX070F010.Name = "pnl001MAX070F010"
        Me.pnl001MAX070F010.Size = New System.Drawing.Size(540, 164)
        Me.pnl001MAX070F010.TabIndex = 0
        '
        'btn016MAX070F010
        '
        Me.btn016MAX070F010.Location = New System.Drawing.Point(441, 113)
        Me.btn016MAX070F010.Margin = New System.Windows.Forms.Padding(3, 7, 3, 3)
        Me.btn016MAX070F010.Name = "btn016MAX070F010"
        Me.btn016MAX070F010.Size = New System.Drawing.Size(85, 40)
        Me.btn016MAX070F010.TabIndex = 0
        Me.btn016MAX070F010.TabStop = False
        Me.btn016MAX070F010.Text = "検索" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F11)"
        Me.btn016MAX070F010.UseVisualStyleBackColor = True
        '
        'lbl014MAX070F010
        '
        Me.lbl014MAX070F010.AutoSize = True
        Me.lbl014MAX070F010.Location = New System.Drawing.Point(261, 136)
        Me.lbl014MAX070F010.Name = "lbl014MAX070F010"
        Me.lbl014MAX070F010.Size = New System.Drawing.Size(23, 15)
        Me.lbl014MAX070F010.TabIndex = 0
        Me.lbl014MAX070F010.Text = "～"
        '
        'dte013MAX070F010
        '
        Me.dte013MAX070F010.DateValue = New Date(CType(0, Long))
        Me.dte013MAX070F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte013MAX070F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte013MAX070F010.Location = New System.Drawing.Point(136, 131)
        Me.dte013MAX070F010.Name = "dte013MAX070F010"
        Me.dte013MAX070F010.Size = New System.Drawing.Size(119, 24)
        Me.dte013MAX070F010.TabIndex = 8
        Me.dte013MAX070F010.ToDateLinkControl = "dte015MAX070F010"
        '
        'chk012MAX070F010
        '
        Me.chk012MAX070F010.AutoSize = True
        Me.chk012MAX070F010.LinkControls = New String() {"dte013MAX070F010", "dte015MAX070F010"}
        Me.chk012MAX070F010.Location = New System.Drawing.Point(21, 134)
        Me.chk012MAX070F010.Name = "chk012MAX070F010"
        Me.chk012MAX070F010.Size = New System.Drawing.Size(90, 19)
        Me.chk012MAX070F010.TabIndex = 7
        Me.chk012MAX070F010.Text = "科終了日"
        Me.chk012MAX070F010.UseVisualStyleBackColor = True
        '
        'dte015MAX070F010
        '
        Me.dte015MAX070F010.DateValue = New Date(CType(0, Long))
        Me.dte015MAX070F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte015MAX070F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte015MAX070F010.Location = New System.Drawing.Point(292, 131)
        Me.dte015MAX070F010.Name = "dte015MAX070F010"
        Me.dte015MAX070F010.Size = New System.Drawing.Size(119, 24)
        Me.dte015MAX070F010.TabIndex = 9
        '
        'pnl017MAX070F010
        '
        Me.pnl017MAX070F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl017MAX070F010.Controls.Add(Me.btn021MAX070F010)
        Me.pnl017MAX070F010.Controls.Add(Me.lbl020MAX070F010)
        Me.pnl017MAX070F010.Controls.Add(Me.lbl019MAX070F010)
        Me.pnl017MAX070F010.Controls.Add(Me.lbl018MAX070F010)
        Me.pnl017MAX070F010.Enabled = False
        Me.pnl017MAX070F010.Location = New System.Drawing.Point(7, 232)
        Me.pnl017MAX070F010.Name = "pnl017MAX070F010"
        Me.pnl017MAX070F010.Size = New System.Drawing.Size(540, 53)
        Me.pnl017MAX070F010.TabIndex = 0
        '
        'btn021MAX070F010
        '
        Me.btn021MAX070F010.Location = New System.Drawing.Point(441, 5)
        Me.btn021MAX070F010.Margin = New System.Windows.Forms.Padding(3, 7, 3, 3)
        Me.btn021MAX070F010.Name = "btn021MAX070F010"
        Me.btn021MAX070F010.Size = New System.Drawing.Size(85, 40)
        Me.btn021MAX070F010.TabIndex = 0
        Me.btn021MAX070F010.TabStop = False
        Me.btn021MAX070F010.Text = "Excel" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&K)"
        Me.btn021MAX070F010.UseVisualStyleBackColor = True
        '
        'lbl020MAX070F010
        '
        Me.lbl020MAX070F010.AutoSize = True
        Me.lbl020MAX070F010.Location = New System.Drawing.Point(184, 18)
        Me.lbl020MAX070F010.Name = "lbl020MAX070F010"
        Me.lbl020MAX070F010.Size = New System.Drawing.Size(23, 15)
        Me.lbl020MAX070F010.TabIndex = 0
        Me.lbl020MAX070F010.Text = "件"
        '
        'lbl019MAX070F010
        '
        Me.lbl019MAX070F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl019MAX070F010.Location = New System.Drawing.Point(95, 15)
        Me.lbl019MAX070F010.Name = "lbl019MAX070F010"
        Me.lbl019MAX070F010.Size = New System.Drawing.Size(84, 20)
        Me.lbl019MAX070F010.TabIndex = 0
        Me.lbl019MAX070F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl018MAX070F010
        '
        Me.lbl018MAX070F010.AutoSize = True
        Me.lbl018MAX070F010.Location = New System.Drawing.Point(18, 18)
        Me.lbl018MAX070F010.Name = "lbl018MAX070F010"
        Me.lbl018MAX070F010.Size = New System.Drawing.Size(71, 15)
        Me.lbl018MAX070F010.TabIndex = 0
        Me.lbl018MAX070F010.Text = "変更対象"
        '
        'pnl022MAX070F010
        '
        Me.pnl022MAX070F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl022MAX070F010.Controls.Add(Me.btn026MAX070F010)
        Me.pnl022MAX070F010.Controls.Add(Me.lbl025MAX070F010)
        Me.pnl022MAX070F010.Controls.Add(Me.cmb024MAX070F010)
        Me.pnl022MAX070F010.Controls.Add(Me.lbl023MAX070F010)
        Me.pnl022MAX070F010.Enabled = False
        Me.pnl022MAX070F010.Location = New System.Drawing.Point(7, 286)
        Me.pnl022MAX070F010.Name = "pnl022MAX070F010"
        Me.pnl022MAX070F010.Size = New System.Drawing.Size(540, 77)
        Me.pnl022MAX070F010.TabIndex = 0
        '
        'btn026MAX070F010
        '
        Me.btn026MAX070F010.Location = New System.Drawing.Point(441, 25)
        Me.btn026MAX070F010.Margin = New System.Windows.Forms.Padding(3, 7, 3, 3)
        Me.btn026MAX070F010.Name = "btn026MAX070F010"
        Me.btn026MAX070F010.Size = New System.Drawing.Size(85, 40)
        Me.btn026MAX070F010.TabIndex = 0
        Me.btn026MAX070F010.TabStop = False
        Me.btn026MAX070F010.Text = "変更" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F7)"
        Me.btn026MAX070F010.UseVisualStyleBackColor = True
        '
        'lbl025MAX070F010
        '
        Me.lbl025MAX070F010.AutoEllipsis = True
        Me.lbl025MAX070F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl025MAX070F010.Location = New System.Drawing.Point(245, 43)
        Me.lbl025MAX070F010.Name = "lbl025MAX070F010"
        Me.lbl025MAX070F010.Size = New System.Drawing.Size(164, 20)
        Me.lbl025MAX070F010.TabIndex = 0
        Me.lbl025MAX070F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb024MAX070F010
        '
        Me.cmb024MAX070F010.ColWidths = New String() {"11", "30"}
        Me.cmb024MAX070F010.DisplayMember = "AREA_CD"
        Me.cmb024MAX070F010.DisplayMemberEx = "AREA_NM"
        Me.cmb024MAX070F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb024MAX070F010.DropDownWidth = 355
        Me.cmb024MAX070F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb024MAX070F010.FormattingEnabled = True
        Me.cmb024MAX070F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb024MAX070F010.LinkControl = "lbl025MAX070F010"
        Me.cmb024MAX070F010.Location = New System.Drawing.Point(121, 42)
        Me.cmb024MAX070F010.Name = "cmb024MAX070F010"
        Me.cmb024MAX070F010.Size = New System.Drawing.Size(121, 23)
        Me.cmb024MAX070F010.TabIndex = 10
        Me.cmb024MAX070F010.ValueMember = "AREA_CD"
        '
        'lbl023MAX070F010
        '
        Me.lbl023MAX070F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl023MAX070F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl023MAX070F010.ForeColor = System.Drawing.Color.Teal
        Me.lbl023MAX070F010.Location = New System.Drawing.Point(11, 9)
        Me.lbl023MAX070F010.Name = "lbl023MAX070F010"
        Me.lbl023MAX070F010.Size = New System.Drawing.Size(151, 25)
        Me.lbl023MAX070F010.TabIndex = 0
        Me.lbl023MAX070F010.Text = "変更後診療圏"
        Me.lbl023MAX070F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MAX070F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.ClientSize = New System.Drawing.Size(554, 395)
        Me.Controls.Add(Me.pnl001MAX070F010)
        Me.Controls.Add(Me.pnl017MAX070F010)
        Me.Controls.Add(Me.pnl022MAX070F010)
        Me.Name = "MAX070F010"
        Me.Text = "診療圏変更"
        Me.Title = "診 療 圏 変 更"
        Me.Controls.SetChildIndex(Me.pnl022MAX070F010, 0)
        Me.Controls.SetChildIndex(Me.pnl017MAX070F010, 0)
        Me.Controls.SetChildIndex(Me.pnl001MAX070F010, 0)
        Me.Controls.SetChildIndex(Me.pnl001MAX000F010, 0)
        Me.pnl001MAX000F010.ResumeLayout(False)
        Me.pnl001MAX000F010.PerformLayout()
        Me.grp003MAX070F010.ResumeLayout(False)
        Me.grp003MAX070F010.PerformLayout()
        Me.pnl001MAX070F010.ResumeLayout(False)
        Me.pnl001MAX070F010.PerformLayout()
        Me.pnl017MAX070F010.ResumeLayout(False)
        Me.pnl017MAX070F010.PerformLayout()
        Me.pnl022MAX070F010.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grp003MAX070F010 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl002MAX070F010 As System.Windows.Forms.Label
    Friend WithEvents pnl001MAX070F010 As System.Windows.Forms.Panel
    Friend WithEvents rdo004MAX070F010 As XCM.BT_RadioButton
    Friend WithEvents cmb005MAX070F010 As XCM.BT_MultiComboBox
    Friend WithEvents rdo011MAX070F010 As XCM.BT_RadioButton
    Friend WithEvents rdo007MAX070F010 As XCM.BT_RadioButton
    Friend WithEvents btn016MAX070F010 As System.Windows.Forms.Button
    Friend WithEvents lbl014MAX070F010 As System.Windows.Forms.Label
    Friend WithEvents dte013MAX070F010 As XCM.BT_Date
    Friend WithEvents chk012MAX070F010 As XCM.BT_CheckBox
    Friend WithEvents dte015MAX070F010 As XCM.BT_Date
    Friend WithEvents pnl017MAX070F010 As System.Windows.Forms.Panel
    Friend WithEvents lbl019MAX070F010 As System.Windows.Forms.Label
    Friend WithEvents lbl018MAX070F010 As System.Windows.Forms.Label
    Friend WithEvents lbl006MAX070F010 As System.Windows.Forms.Label
    Friend WithEvents btn021MAX070F010 As System.Windows.Forms.Button
    Friend WithEvents lbl020MAX070F010 As System.Windows.Forms.Label
    Friend WithEvents pnl022MAX070F010 As System.Windows.Forms.Panel
    Friend WithEvents btn026MAX070F010 As System.Windows.Forms.Button
    Friend WithEvents lbl025MAX070F010 As System.Windows.Forms.Label
    Friend WithEvents cmb024MAX070F010 As XCM.BT_MultiComboBox
    Friend WithEvents lbl023MAX070F010 As System.Windows.Forms.Label
    Friend WithEvents msk008MAX070F010 As XCM.BT_Mask
    Friend WithEvents lbl009MAX070F010 As System.Windows.Forms.Label
    Friend WithEvents msk010MAX070F010 As XCM.BT_Mask
End Class
