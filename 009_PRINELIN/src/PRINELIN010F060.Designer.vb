Partial Class PRINELIN010F060
    Inherits PRINELIN.PRINELIN000F010

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grp001PRINELIN010F060 = New System.Windows.Forms.GroupBox()
        Me.chk047PRINELIN010F060 = New XCM.BT_CheckBox()
        Me.chk038PRINELIN010F060 = New XCM.BT_CheckBox()
        Me.chk030PRINELIN010F060 = New XCM.BT_CheckBox()
        Me.chk022PRINELIN010F060 = New XCM.BT_CheckBox()
        Me.txt052PRINELIN010F060 = New XCM.BT_TextBox()
        Me.btn048PRINELIN010F060 = New XCM.BT_Button()
        Me.cmb049PRINELIN010F060 = New XCM.BT_MultiComboBox()
        Me.btn044PRINELIN010F060 = New XCM.BT_Button()
        Me.lbl050PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.cmb045PRINELIN010F060 = New XCM.BT_MultiComboBox()
        Me.lbl046PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.txt037PRINELIN010F060 = New XCM.BT_TextBox()
        Me.txt029PRINELIN010F060 = New XCM.BT_TextBox()
        Me.dte040PRINELIN010F060 = New XCM.BT_Date()
        Me.dte032PRINELIN010F060 = New XCM.BT_Date()
        Me.dte027PRINELIN010F060 = New XCM.BT_Date()
        Me.dte018PRINELIN010F060 = New XCM.BT_Date()
        Me.lbl025PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl021PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl031PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl036PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl028PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl023PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl019PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl039PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl041PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl033PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl051PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl026PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl017PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.cmb024PRINELIN010F060 = New XCM.BT_MultiComboBox()
        Me.cmb020PRINELIN010F060 = New XCM.BT_MultiComboBox()
        Me.cmb034PRINELIN010F060 = New XCM.BT_MultiComboBox()
        Me.lbl035PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.cmb042PRINELIN010F060 = New XCM.BT_MultiComboBox()
        Me.lbl043PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.pnl005PRINELIN010F060 = New System.Windows.Forms.Panel()
        Me.lbl011PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.btn003PRINELIN010F060 = New System.Windows.Forms.Button()
        Me.lbl014PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl008PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl004PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl013PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl006PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl010PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl012PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl009PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl007PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl015PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl002PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl053PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.grp054PRINELIN010F060 = New System.Windows.Forms.GroupBox()
        Me.chk087PRINELIN010F060 = New XCM.BT_CheckBox()
        Me.chk081PRINELIN010F060 = New XCM.BT_CheckBox()
        Me.lbl066PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl058PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl074PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl055PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl056PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl057PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl059PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl073PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl065PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl067PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl075PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl083PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl077PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl069PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl061PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl085PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl079PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl071PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl063PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl088PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl082PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl076PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl089PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl084PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl078PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl068PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl060PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl070PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl064PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl086PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl080PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl072PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.lbl062PRINELIN010F060 = New System.Windows.Forms.Label()
        Me.txt016PRINELIN010F060 = New XCM.BT_TextBox()
        Me.pnl001PRINELIN000F010.SuspendLayout()
        Me.grp001PRINELIN010F060.SuspendLayout()
        Me.pnl005PRINELIN010F060.SuspendLayout()
        Me.grp054PRINELIN010F060.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn006PRINELIN000F010
        '
        Me.btn006PRINELIN000F010.Location = New System.Drawing.Point(956, 7)
        Me.btn006PRINELIN000F010.TabIndex = 999
        Me.btn006PRINELIN000F010.TabStop = False
        Me.btn006PRINELIN000F010.Text = CST_BTN_LEND_TEXT
        '
        'btn003PRINELIN000F010
        '
        Me.btn003PRINELIN000F010.Location = New System.Drawing.Point(-778, 8)
        Me.btn003PRINELIN000F010.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        '
        'btn004PRINELIN000F010
        '
        Me.btn004PRINELIN000F010.Location = New System.Drawing.Point(774, 7)
        Me.btn004PRINELIN000F010.TabIndex = 999
        Me.btn004PRINELIN000F010.TabStop = False
        Me.btn004PRINELIN000F010.Text = CST_BTN_DEL_TEXT
        '
        'btn005PRINELIN000F010
        '
        Me.btn005PRINELIN000F010.Location = New System.Drawing.Point(865, 7)
        Me.btn005PRINELIN000F010.TabIndex = 999
        Me.btn005PRINELIN000F010.TabStop = False
        Me.btn005PRINELIN000F010.Text = CST_BTN_UPD_TEXT
        '
        'btn007PRINELIN000F010
        '
        Me.btn007PRINELIN000F010.CausesValidation = False
        Me.btn007PRINELIN000F010.Location = New System.Drawing.Point(1047, 7)
        Me.btn007PRINELIN000F010.TabIndex = 999
        Me.btn007PRINELIN000F010.TabStop = False
        Me.btn007PRINELIN000F010.Text = "閉じる" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F12)"
        '
        'lbl002PRINELIN000F010
        '
        Me.lbl002PRINELIN000F010.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lbl002PRINELIN000F010.Size = New System.Drawing.Size(193, 35)
        Me.lbl002PRINELIN000F010.Text = "明 細 情 報"
        '
        'pnl001PRINELIN000F010
        '
        Me.pnl001PRINELIN000F010.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnl001PRINELIN000F010.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl001PRINELIN000F010.Location = New System.Drawing.Point(2, 2)
        Me.pnl001PRINELIN000F010.Size = New System.Drawing.Size(1139, 55)
        Me.pnl001PRINELIN000F010.TabIndex = 1
        '
        'grp001PRINELIN010F060
        '
        Me.grp001PRINELIN010F060.Controls.Add(Me.chk047PRINELIN010F060)
        Me.grp001PRINELIN010F060.Controls.Add(Me.chk038PRINELIN010F060)
        Me.grp001PRINELIN010F060.Controls.Add(Me.chk030PRINELIN010F060)
        Me.grp001PRINELIN010F060.Controls.Add(Me.chk022PRINELIN010F060)
        Me.grp001PRINELIN010F060.Controls.Add(Me.txt052PRINELIN010F060)
        Me.grp001PRINELIN010F060.Controls.Add(Me.btn048PRINELIN010F060)
        Me.grp001PRINELIN010F060.Controls.Add(Me.cmb049PRINELIN010F060)
        Me.grp001PRINELIN010F060.Controls.Add(Me.btn044PRINELIN010F060)
        Me.grp001PRINELIN010F060.Controls.Add(Me.lbl050PRINELIN010F060)
        Me.grp001PRINELIN010F060.Controls.Add(Me.cmb045PRINELIN010F060)
        Me.grp001PRINELIN010F060.Controls.Add(Me.lbl046PRINELIN010F060)
        Me.grp001PRINELIN010F060.Controls.Add(Me.txt037PRINELIN010F060)
        Me.grp001PRINELIN010F060.Controls.Add(Me.txt029PRINELIN010F060)
        Me.grp001PRINELIN010F060.Controls.Add(Me.dte040PRINELIN010F060)
        Me.grp001PRINELIN010F060.Controls.Add(Me.dte032PRINELIN010F060)
        Me.grp001PRINELIN010F060.Controls.Add(Me.dte027PRINELIN010F060)
        Me.grp001PRINELIN010F060.Controls.Add(Me.dte018PRINELIN010F060)
        Me.grp001PRINELIN010F060.Controls.Add(Me.lbl025PRINELIN010F060)
        Me.grp001PRINELIN010F060.Controls.Add(Me.lbl021PRINELIN010F060)
        Me.grp001PRINELIN010F060.Controls.Add(Me.lbl031PRINELIN010F060)
        Me.grp001PRINELIN010F060.Controls.Add(Me.lbl036PRINELIN010F060)
        Me.grp001PRINELIN010F060.Controls.Add(Me.lbl028PRINELIN010F060)
        Me.grp001PRINELIN010F060.Controls.Add(Me.lbl023PRINELIN010F060)
        Me.grp001PRINELIN010F060.Controls.Add(Me.lbl019PRINELIN010F060)
        Me.grp001PRINELIN010F060.Controls.Add(Me.lbl039PRINELIN010F060)
        Me.grp001PRINELIN010F060.Controls.Add(Me.lbl041PRINELIN010F060)
        Me.grp001PRINELIN010F060.Controls.Add(Me.lbl033PRINELIN010F060)
        Me.grp001PRINELIN010F060.Controls.Add(Me.lbl051PRINELIN010F060)
        Me.grp001PRINELIN010F060.Controls.Add(Me.lbl026PRINELIN010F060)
        Me.grp001PRINELIN010F060.Controls.Add(Me.lbl017PRINELIN010F060)
        Me.grp001PRINELIN010F060.Controls.Add(Me.cmb024PRINELIN010F060)
        Me.grp001PRINELIN010F060.Controls.Add(Me.cmb020PRINELIN010F060)
        Me.grp001PRINELIN010F060.Controls.Add(Me.cmb034PRINELIN010F060)
        Me.grp001PRINELIN010F060.Controls.Add(Me.lbl035PRINELIN010F060)
        Me.grp001PRINELIN010F060.Controls.Add(Me.cmb042PRINELIN010F060)
        Me.grp001PRINELIN010F060.Controls.Add(Me.lbl043PRINELIN010F060)
        Me.grp001PRINELIN010F060.Location = New System.Drawing.Point(3, 119)
        Me.grp001PRINELIN010F060.Name = "grp001PRINELIN010F060"
        Me.grp001PRINELIN010F060.Size = New System.Drawing.Size(1133, 144)
        Me.grp001PRINELIN010F060.TabIndex = 1
        Me.grp001PRINELIN010F060.TabStop = False
        '
        'chk047PRINELIN010F060
        '
        Me.chk047PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk047PRINELIN010F060.LinkControls = New String() {"", ""}
        Me.chk047PRINELIN010F060.Location = New System.Drawing.Point(676, 92)
        Me.chk047PRINELIN010F060.Name = "chk047PRINELIN010F060"
        Me.chk047PRINELIN010F060.Size = New System.Drawing.Size(106, 19)
        Me.chk047PRINELIN010F060.TabIndex = 11
        Me.chk047PRINELIN010F060.Text = "ててててて"
        Me.chk047PRINELIN010F060.UseVisualStyleBackColor = True
        '
        'chk038PRINELIN010F060
        '
        Me.chk038PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk038PRINELIN010F060.LinkControls = New String() {"", ""}
        Me.chk038PRINELIN010F060.Location = New System.Drawing.Point(676, 66)
        Me.chk038PRINELIN010F060.Name = "chk038PRINELIN010F060"
        Me.chk038PRINELIN010F060.Size = New System.Drawing.Size(106, 19)
        Me.chk038PRINELIN010F060.TabIndex = 10
        Me.chk038PRINELIN010F060.Text = "つつつつつ"
        Me.chk038PRINELIN010F060.UseVisualStyleBackColor = True
        '
        'chk030PRINELIN010F060
        '
        Me.chk030PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk030PRINELIN010F060.LinkControls = New String() {"", ""}
        Me.chk030PRINELIN010F060.Location = New System.Drawing.Point(676, 40)
        Me.chk030PRINELIN010F060.Name = "chk030PRINELIN010F060"
        Me.chk030PRINELIN010F060.Size = New System.Drawing.Size(106, 19)
        Me.chk030PRINELIN010F060.TabIndex = 9
        Me.chk030PRINELIN010F060.Text = "ちちちちち"
        Me.chk030PRINELIN010F060.UseVisualStyleBackColor = True
        '
        'chk022PRINELIN010F060
        '
        Me.chk022PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk022PRINELIN010F060.LinkControls = New String() {"", ""}
        Me.chk022PRINELIN010F060.Location = New System.Drawing.Point(676, 14)
        Me.chk022PRINELIN010F060.Name = "chk022PRINELIN010F060"
        Me.chk022PRINELIN010F060.Size = New System.Drawing.Size(106, 19)
        Me.chk022PRINELIN010F060.TabIndex = 8
        Me.chk022PRINELIN010F060.Text = "たたたたた"
        Me.chk022PRINELIN010F060.UseVisualStyleBackColor = True
        '
        'txt052PRINELIN010F060
        '
        Me.txt052PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt052PRINELIN010F060.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt052PRINELIN010F060.Location = New System.Drawing.Point(110, 117)
        Me.txt052PRINELIN010F060.MaxLength = 100
        Me.txt052PRINELIN010F060.Name = "txt052PRINELIN010F060"
        Me.txt052PRINELIN010F060.Size = New System.Drawing.Size(679, 22)
        Me.txt052PRINELIN010F060.TabIndex = 17
        '
        'btn048PRINELIN010F060
        '
        Me.btn048PRINELIN010F060.ButtonText = "受領者"
        Me.btn048PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn048PRINELIN010F060.Location = New System.Drawing.Point(799, 116)
        Me.btn048PRINELIN010F060.Name = "btn048PRINELIN010F060"
        Me.btn048PRINELIN010F060.Size = New System.Drawing.Size(85, 23)
        Me.btn048PRINELIN010F060.TabIndex = 999
        Me.btn048PRINELIN010F060.TabStop = False
        '
        'cmb049PRINELIN010F060
        '
        Me.cmb049PRINELIN010F060.ColWidths = New String() {"8", "40"}
        Me.cmb049PRINELIN010F060.DisplayMember = "STAFF_CD"
        Me.cmb049PRINELIN010F060.DisplayMemberEx = "STAFF_NM"
        Me.cmb049PRINELIN010F060.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb049PRINELIN010F060.DropDownWidth = 224
        Me.cmb049PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb049PRINELIN010F060.FormattingEnabled = True
        Me.cmb049PRINELIN010F060.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb049PRINELIN010F060.Items.AddRange(New Object() {"01", "02"})
        Me.cmb049PRINELIN010F060.LinkControl = "lbl050PRINELIN010F060"
        Me.cmb049PRINELIN010F060.Location = New System.Drawing.Point(891, 116)
        Me.cmb049PRINELIN010F060.MaxLength = 8
        Me.cmb049PRINELIN010F060.Name = "cmb049PRINELIN010F060"
        Me.cmb049PRINELIN010F060.Size = New System.Drawing.Size(90, 23)
        Me.cmb049PRINELIN010F060.StaffCombo = True
        Me.cmb049PRINELIN010F060.TabIndex = 16
        Me.cmb049PRINELIN010F060.ValueMember = "STAFF_CD"
        '
        'btn044PRINELIN010F060
        '
        Me.btn044PRINELIN010F060.ButtonText = "医師"
        Me.btn044PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn044PRINELIN010F060.Location = New System.Drawing.Point(18, 64)
        Me.btn044PRINELIN010F060.Name = "btn044PRINELIN010F060"
        Me.btn044PRINELIN010F060.Size = New System.Drawing.Size(85, 23)
        Me.btn044PRINELIN010F060.TabIndex = 999
        Me.btn044PRINELIN010F060.TabStop = False
        '
        'lbl050PRINELIN010F060
        '
        Me.lbl050PRINELIN010F060.AutoEllipsis = True
        Me.lbl050PRINELIN010F060.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl050PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl050PRINELIN010F060.Location = New System.Drawing.Point(983, 116)
        Me.lbl050PRINELIN010F060.Name = "lbl050PRINELIN010F060"
        Me.lbl050PRINELIN010F060.Size = New System.Drawing.Size(130, 23)
        Me.lbl050PRINELIN010F060.TabIndex = 999
        Me.lbl050PRINELIN010F060.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb045PRINELIN010F060
        '
        Me.cmb045PRINELIN010F060.ColWidths = New String() {"8", "40"}
        Me.cmb045PRINELIN010F060.DisplayMember = "STAFF_CD"
        Me.cmb045PRINELIN010F060.DisplayMemberEx = "STAFF_NM"
        Me.cmb045PRINELIN010F060.DoctorFlg = True
        Me.cmb045PRINELIN010F060.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb045PRINELIN010F060.DropDownWidth = 224
        Me.cmb045PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb045PRINELIN010F060.FormattingEnabled = True
        Me.cmb045PRINELIN010F060.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb045PRINELIN010F060.Items.AddRange(New Object() {"01", "02"})
        Me.cmb045PRINELIN010F060.LinkControl = "lbl046PRINELIN010F060"
        Me.cmb045PRINELIN010F060.Location = New System.Drawing.Point(110, 64)
        Me.cmb045PRINELIN010F060.MaxLength = 8
        Me.cmb045PRINELIN010F060.Name = "cmb045PRINELIN010F060"
        Me.cmb045PRINELIN010F060.Size = New System.Drawing.Size(90, 23)
        Me.cmb045PRINELIN010F060.StaffCombo = True
        Me.cmb045PRINELIN010F060.TabIndex = 3
        Me.cmb045PRINELIN010F060.ValueMember = "STAFF_CD"
        '
        'lbl046PRINELIN010F060
        '
        Me.lbl046PRINELIN010F060.AutoEllipsis = True
        Me.lbl046PRINELIN010F060.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl046PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl046PRINELIN010F060.Location = New System.Drawing.Point(203, 64)
        Me.lbl046PRINELIN010F060.Name = "lbl046PRINELIN010F060"
        Me.lbl046PRINELIN010F060.Size = New System.Drawing.Size(130, 23)
        Me.lbl046PRINELIN010F060.TabIndex = 999
        Me.lbl046PRINELIN010F060.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt037PRINELIN010F060
        '
        Me.txt037PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt037PRINELIN010F060.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt037PRINELIN010F060.Location = New System.Drawing.Point(444, 91)
        Me.txt037PRINELIN010F060.MaxLength = 10
        Me.txt037PRINELIN010F060.Name = "txt037PRINELIN010F060"
        Me.txt037PRINELIN010F060.Size = New System.Drawing.Size(170, 22)
        Me.txt037PRINELIN010F060.TabIndex = 7
        '
        'txt029PRINELIN010F060
        '
        Me.txt029PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt029PRINELIN010F060.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt029PRINELIN010F060.Location = New System.Drawing.Point(444, 65)
        Me.txt029PRINELIN010F060.MaxLength = 10
        Me.txt029PRINELIN010F060.Name = "txt029PRINELIN010F060"
        Me.txt029PRINELIN010F060.Size = New System.Drawing.Size(170, 22)
        Me.txt029PRINELIN010F060.TabIndex = 6
        '
        'dte040PRINELIN010F060
        '
        Me.dte040PRINELIN010F060.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.dte040PRINELIN010F060.DateValue = New Date(0)
        Me.dte040PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte040PRINELIN010F060.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte040PRINELIN010F060.Location = New System.Drawing.Point(891, 89)
        Me.dte040PRINELIN010F060.Margin = New System.Windows.Forms.Padding(0)
        Me.dte040PRINELIN010F060.Name = "dte040PRINELIN010F060"
        Me.dte040PRINELIN010F060.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte040PRINELIN010F060.Size = New System.Drawing.Size(113, 24)
        Me.dte040PRINELIN010F060.TabIndex = 15
        '
        'dte032PRINELIN010F060
        '
        Me.dte032PRINELIN010F060.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.dte032PRINELIN010F060.DateValue = New Date(0)
        Me.dte032PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte032PRINELIN010F060.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte032PRINELIN010F060.Location = New System.Drawing.Point(891, 63)
        Me.dte032PRINELIN010F060.Margin = New System.Windows.Forms.Padding(0)
        Me.dte032PRINELIN010F060.Name = "dte032PRINELIN010F060"
        Me.dte032PRINELIN010F060.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte032PRINELIN010F060.Size = New System.Drawing.Size(113, 24)
        Me.dte032PRINELIN010F060.TabIndex = 14
        '
        'dte027PRINELIN010F060
        '
        Me.dte027PRINELIN010F060.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.dte027PRINELIN010F060.DateValue = New Date(0)
        Me.dte027PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte027PRINELIN010F060.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte027PRINELIN010F060.Location = New System.Drawing.Point(110, 37)
        Me.dte027PRINELIN010F060.Margin = New System.Windows.Forms.Padding(0)
        Me.dte027PRINELIN010F060.Name = "dte027PRINELIN010F060"
        Me.dte027PRINELIN010F060.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte027PRINELIN010F060.Size = New System.Drawing.Size(113, 24)
        Me.dte027PRINELIN010F060.TabIndex = 2
        '
        'dte018PRINELIN010F060
        '
        Me.dte018PRINELIN010F060.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.dte018PRINELIN010F060.DateValue = New Date(0)
        Me.dte018PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte018PRINELIN010F060.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte018PRINELIN010F060.Location = New System.Drawing.Point(110, 11)
        Me.dte018PRINELIN010F060.Margin = New System.Windows.Forms.Padding(0)
        Me.dte018PRINELIN010F060.Name = "dte018PRINELIN010F060"
        Me.dte018PRINELIN010F060.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte018PRINELIN010F060.Size = New System.Drawing.Size(113, 24)
        Me.dte018PRINELIN010F060.TabIndex = 1
        '
        'lbl025PRINELIN010F060
        '
        Me.lbl025PRINELIN010F060.AutoEllipsis = True
        Me.lbl025PRINELIN010F060.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl025PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl025PRINELIN010F060.Location = New System.Drawing.Point(489, 38)
        Me.lbl025PRINELIN010F060.Name = "lbl025PRINELIN010F060"
        Me.lbl025PRINELIN010F060.Size = New System.Drawing.Size(167, 23)
        Me.lbl025PRINELIN010F060.TabIndex = 999
        Me.lbl025PRINELIN010F060.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl021PRINELIN010F060
        '
        Me.lbl021PRINELIN010F060.AutoEllipsis = True
        Me.lbl021PRINELIN010F060.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl021PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl021PRINELIN010F060.Location = New System.Drawing.Point(489, 12)
        Me.lbl021PRINELIN010F060.Name = "lbl021PRINELIN010F060"
        Me.lbl021PRINELIN010F060.Size = New System.Drawing.Size(167, 23)
        Me.lbl021PRINELIN010F060.TabIndex = 999
        Me.lbl021PRINELIN010F060.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl031PRINELIN010F060
        '
        Me.lbl031PRINELIN010F060.AutoSize = True
        Me.lbl031PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl031PRINELIN010F060.ForeColor = System.Drawing.Color.Blue
        Me.lbl031PRINELIN010F060.Location = New System.Drawing.Point(798, 68)
        Me.lbl031PRINELIN010F060.Name = "lbl031PRINELIN010F060"
        Me.lbl031PRINELIN010F060.Size = New System.Drawing.Size(87, 15)
        Me.lbl031PRINELIN010F060.TabIndex = 999
        Me.lbl031PRINELIN010F060.Text = "初回受領日"
        '
        'lbl036PRINELIN010F060
        '
        Me.lbl036PRINELIN010F060.AutoSize = True
        Me.lbl036PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl036PRINELIN010F060.Location = New System.Drawing.Point(351, 94)
        Me.lbl036PRINELIN010F060.Name = "lbl036PRINELIN010F060"
        Me.lbl036PRINELIN010F060.Size = New System.Drawing.Size(87, 15)
        Me.lbl036PRINELIN010F060.TabIndex = 999
        Me.lbl036PRINELIN010F060.Text = "ととととと"
        '
        'lbl028PRINELIN010F060
        '
        Me.lbl028PRINELIN010F060.AutoSize = True
        Me.lbl028PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl028PRINELIN010F060.Location = New System.Drawing.Point(351, 68)
        Me.lbl028PRINELIN010F060.Name = "lbl028PRINELIN010F060"
        Me.lbl028PRINELIN010F060.Size = New System.Drawing.Size(87, 15)
        Me.lbl028PRINELIN010F060.TabIndex = 999
        Me.lbl028PRINELIN010F060.Text = "ててててて"
        '
        'lbl023PRINELIN010F060
        '
        Me.lbl023PRINELIN010F060.AutoSize = True
        Me.lbl023PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl023PRINELIN010F060.Location = New System.Drawing.Point(351, 42)
        Me.lbl023PRINELIN010F060.Name = "lbl023PRINELIN010F060"
        Me.lbl023PRINELIN010F060.Size = New System.Drawing.Size(87, 15)
        Me.lbl023PRINELIN010F060.TabIndex = 999
        Me.lbl023PRINELIN010F060.Text = "ききききき"
        '
        'lbl019PRINELIN010F060
        '
        Me.lbl019PRINELIN010F060.AutoSize = True
        Me.lbl019PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl019PRINELIN010F060.Location = New System.Drawing.Point(351, 16)
        Me.lbl019PRINELIN010F060.Name = "lbl019PRINELIN010F060"
        Me.lbl019PRINELIN010F060.Size = New System.Drawing.Size(87, 15)
        Me.lbl019PRINELIN010F060.TabIndex = 999
        Me.lbl019PRINELIN010F060.Text = "かかかかか"
        '
        'lbl039PRINELIN010F060
        '
        Me.lbl039PRINELIN010F060.AutoSize = True
        Me.lbl039PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl039PRINELIN010F060.Location = New System.Drawing.Point(798, 94)
        Me.lbl039PRINELIN010F060.Name = "lbl039PRINELIN010F060"
        Me.lbl039PRINELIN010F060.Size = New System.Drawing.Size(87, 15)
        Me.lbl039PRINELIN010F060.TabIndex = 999
        Me.lbl039PRINELIN010F060.Text = "最終受領日"
        '
        'lbl041PRINELIN010F060
        '
        Me.lbl041PRINELIN010F060.AutoSize = True
        Me.lbl041PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl041PRINELIN010F060.Location = New System.Drawing.Point(798, 42)
        Me.lbl041PRINELIN010F060.Name = "lbl041PRINELIN010F060"
        Me.lbl041PRINELIN010F060.Size = New System.Drawing.Size(71, 15)
        Me.lbl041PRINELIN010F060.TabIndex = 999
        Me.lbl041PRINELIN010F060.Text = "保管場所"
        '
        'lbl033PRINELIN010F060
        '
        Me.lbl033PRINELIN010F060.AutoSize = True
        Me.lbl033PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl033PRINELIN010F060.ForeColor = System.Drawing.Color.Blue
        Me.lbl033PRINELIN010F060.Location = New System.Drawing.Point(798, 16)
        Me.lbl033PRINELIN010F060.Name = "lbl033PRINELIN010F060"
        Me.lbl033PRINELIN010F060.Size = New System.Drawing.Size(71, 15)
        Me.lbl033PRINELIN010F060.TabIndex = 999
        Me.lbl033PRINELIN010F060.Text = "管理状況"
        '
        'lbl051PRINELIN010F060
        '
        Me.lbl051PRINELIN010F060.AutoSize = True
        Me.lbl051PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl051PRINELIN010F060.Location = New System.Drawing.Point(17, 120)
        Me.lbl051PRINELIN010F060.Name = "lbl051PRINELIN010F060"
        Me.lbl051PRINELIN010F060.Size = New System.Drawing.Size(87, 15)
        Me.lbl051PRINELIN010F060.TabIndex = 999
        Me.lbl051PRINELIN010F060.Text = "コメント１"
        '
        'lbl026PRINELIN010F060
        '
        Me.lbl026PRINELIN010F060.AutoSize = True
        Me.lbl026PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl026PRINELIN010F060.Location = New System.Drawing.Point(17, 42)
        Me.lbl026PRINELIN010F060.Name = "lbl026PRINELIN010F060"
        Me.lbl026PRINELIN010F060.Size = New System.Drawing.Size(87, 15)
        Me.lbl026PRINELIN010F060.TabIndex = 999
        Me.lbl026PRINELIN010F060.Text = "えええええ"
        '
        'lbl017PRINELIN010F060
        '
        Me.lbl017PRINELIN010F060.AutoSize = True
        Me.lbl017PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl017PRINELIN010F060.Location = New System.Drawing.Point(17, 16)
        Me.lbl017PRINELIN010F060.Name = "lbl017PRINELIN010F060"
        Me.lbl017PRINELIN010F060.Size = New System.Drawing.Size(87, 15)
        Me.lbl017PRINELIN010F060.TabIndex = 999
        Me.lbl017PRINELIN010F060.Text = "ううううう"
        '
        'cmb024PRINELIN010F060
        '
        Me.cmb024PRINELIN010F060.ColWidths = New String() {"2", "20"}
        Me.cmb024PRINELIN010F060.DisplayMember = "CMB_CD"
        Me.cmb024PRINELIN010F060.DisplayMemberEx = "CMBCNT_NM"
        Me.cmb024PRINELIN010F060.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb024PRINELIN010F060.DropDownWidth = 164
        Me.cmb024PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb024PRINELIN010F060.FormattingEnabled = True
        Me.cmb024PRINELIN010F060.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb024PRINELIN010F060.Items.AddRange(New Object() {"01", "02"})
        Me.cmb024PRINELIN010F060.LinkControl = "lbl025PRINELIN010F060"
        Me.cmb024PRINELIN010F060.Location = New System.Drawing.Point(444, 38)
        Me.cmb024PRINELIN010F060.MaxLength = 2
        Me.cmb024PRINELIN010F060.Name = "cmb024PRINELIN010F060"
        Me.cmb024PRINELIN010F060.Size = New System.Drawing.Size(42, 23)
        Me.cmb024PRINELIN010F060.TabIndex = 5
        Me.cmb024PRINELIN010F060.ValueMember = "CMB_CD"
        '
        'cmb020PRINELIN010F060
        '
        Me.cmb020PRINELIN010F060.ColWidths = New String() {"2", "20"}
        Me.cmb020PRINELIN010F060.DisplayMember = "CMB_CD"
        Me.cmb020PRINELIN010F060.DisplayMemberEx = "CMBCNT_NM"
        Me.cmb020PRINELIN010F060.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb020PRINELIN010F060.DropDownWidth = 164
        Me.cmb020PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb020PRINELIN010F060.FormattingEnabled = True
        Me.cmb020PRINELIN010F060.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb020PRINELIN010F060.Items.AddRange(New Object() {"01", "02"})
        Me.cmb020PRINELIN010F060.LinkControl = "lbl021PRINELIN010F060"
        Me.cmb020PRINELIN010F060.Location = New System.Drawing.Point(444, 12)
        Me.cmb020PRINELIN010F060.MaxLength = 2
        Me.cmb020PRINELIN010F060.Name = "cmb020PRINELIN010F060"
        Me.cmb020PRINELIN010F060.Size = New System.Drawing.Size(42, 23)
        Me.cmb020PRINELIN010F060.TabIndex = 4
        Me.cmb020PRINELIN010F060.ValueMember = "CMB_CD"
        '
        'cmb034PRINELIN010F060
        '
        Me.cmb034PRINELIN010F060.ColWidths = New String() {"2", "20"}
        Me.cmb034PRINELIN010F060.DisplayMember = "MNGSTATUS_CD"
        Me.cmb034PRINELIN010F060.DisplayMemberEx = "MNGSTATUS_NM"
        Me.cmb034PRINELIN010F060.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb034PRINELIN010F060.DropDownWidth = 164
        Me.cmb034PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb034PRINELIN010F060.FormattingEnabled = True
        Me.cmb034PRINELIN010F060.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb034PRINELIN010F060.Items.AddRange(New Object() {"01", "02"})
        Me.cmb034PRINELIN010F060.LinkControl = "lbl035PRINELIN010F060"
        Me.cmb034PRINELIN010F060.Location = New System.Drawing.Point(891, 12)
        Me.cmb034PRINELIN010F060.MaxLength = 2
        Me.cmb034PRINELIN010F060.Name = "cmb034PRINELIN010F060"
        Me.cmb034PRINELIN010F060.Size = New System.Drawing.Size(42, 23)
        Me.cmb034PRINELIN010F060.TabIndex = 12
        Me.cmb034PRINELIN010F060.ValueMember = "MNGSTATUS_CD"
        '
        'lbl035PRINELIN010F060
        '
        Me.lbl035PRINELIN010F060.AutoEllipsis = True
        Me.lbl035PRINELIN010F060.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl035PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl035PRINELIN010F060.Location = New System.Drawing.Point(936, 11)
        Me.lbl035PRINELIN010F060.Name = "lbl035PRINELIN010F060"
        Me.lbl035PRINELIN010F060.Size = New System.Drawing.Size(167, 23)
        Me.lbl035PRINELIN010F060.TabIndex = 999
        Me.lbl035PRINELIN010F060.Text = "あいうえおかきくけこ"
        Me.lbl035PRINELIN010F060.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb042PRINELIN010F060
        '
        Me.cmb042PRINELIN010F060.ColWidths = New String() {"2", "20"}
        Me.cmb042PRINELIN010F060.DisplayMember = "KEEPLCT_CD"
        Me.cmb042PRINELIN010F060.DisplayMemberEx = "KEEPLCT_NM"
        Me.cmb042PRINELIN010F060.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb042PRINELIN010F060.DropDownWidth = 164
        Me.cmb042PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb042PRINELIN010F060.FormattingEnabled = True
        Me.cmb042PRINELIN010F060.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb042PRINELIN010F060.Items.AddRange(New Object() {"01", "02"})
        Me.cmb042PRINELIN010F060.LinkControl = "lbl043PRINELIN010F060"
        Me.cmb042PRINELIN010F060.Location = New System.Drawing.Point(891, 38)
        Me.cmb042PRINELIN010F060.MaxLength = 2
        Me.cmb042PRINELIN010F060.Name = "cmb042PRINELIN010F060"
        Me.cmb042PRINELIN010F060.Size = New System.Drawing.Size(42, 23)
        Me.cmb042PRINELIN010F060.TabIndex = 13
        Me.cmb042PRINELIN010F060.ValueMember = "KEEPLCT_CD"
        '
        'lbl043PRINELIN010F060
        '
        Me.lbl043PRINELIN010F060.AutoEllipsis = True
        Me.lbl043PRINELIN010F060.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl043PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl043PRINELIN010F060.Location = New System.Drawing.Point(936, 38)
        Me.lbl043PRINELIN010F060.Name = "lbl043PRINELIN010F060"
        Me.lbl043PRINELIN010F060.Size = New System.Drawing.Size(167, 23)
        Me.lbl043PRINELIN010F060.TabIndex = 999
        Me.lbl043PRINELIN010F060.Text = "あいうえおかきくけこ"
        Me.lbl043PRINELIN010F060.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnl005PRINELIN010F060
        '
        Me.pnl005PRINELIN010F060.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnl005PRINELIN010F060.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl005PRINELIN010F060.Controls.Add(Me.lbl011PRINELIN010F060)
        Me.pnl005PRINELIN010F060.Controls.Add(Me.btn003PRINELIN010F060)
        Me.pnl005PRINELIN010F060.Controls.Add(Me.lbl014PRINELIN010F060)
        Me.pnl005PRINELIN010F060.Controls.Add(Me.lbl008PRINELIN010F060)
        Me.pnl005PRINELIN010F060.Controls.Add(Me.lbl004PRINELIN010F060)
        Me.pnl005PRINELIN010F060.Location = New System.Drawing.Point(2, 59)
        Me.pnl005PRINELIN010F060.Name = "pnl005PRINELIN010F060"
        Me.pnl005PRINELIN010F060.Size = New System.Drawing.Size(872, 43)
        Me.pnl005PRINELIN010F060.TabIndex = 0
        '
        'lbl011PRINELIN010F060
        '
        Me.lbl011PRINELIN010F060.AutoEllipsis = True
        Me.lbl011PRINELIN010F060.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl011PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl011PRINELIN010F060.Location = New System.Drawing.Point(506, 5)
        Me.lbl011PRINELIN010F060.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl011PRINELIN010F060.Name = "lbl011PRINELIN010F060"
        Me.lbl011PRINELIN010F060.Size = New System.Drawing.Size(178, 30)
        Me.lbl011PRINELIN010F060.TabIndex = 999
        Me.lbl011PRINELIN010F060.Text = "あいうえおかき"
        Me.lbl011PRINELIN010F060.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn003PRINELIN010F060
        '
        Me.btn003PRINELIN010F060.BackColor = System.Drawing.SystemColors.Control
        Me.btn003PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn003PRINELIN010F060.Location = New System.Drawing.Point(3, 3)
        Me.btn003PRINELIN010F060.Name = "btn003PRINELIN010F060"
        Me.btn003PRINELIN010F060.Size = New System.Drawing.Size(138, 34)
        Me.btn003PRINELIN010F060.TabIndex = 999
        Me.btn003PRINELIN010F060.TabStop = False
        Me.btn003PRINELIN010F060.Text = "1000000001"
        Me.btn003PRINELIN010F060.UseVisualStyleBackColor = True
        '
        'lbl014PRINELIN010F060
        '
        Me.lbl014PRINELIN010F060.AutoEllipsis = True
        Me.lbl014PRINELIN010F060.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl014PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl014PRINELIN010F060.Location = New System.Drawing.Point(687, 5)
        Me.lbl014PRINELIN010F060.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl014PRINELIN010F060.Name = "lbl014PRINELIN010F060"
        Me.lbl014PRINELIN010F060.Size = New System.Drawing.Size(178, 30)
        Me.lbl014PRINELIN010F060.TabIndex = 999
        Me.lbl014PRINELIN010F060.Text = "あいうえおかき"
        Me.lbl014PRINELIN010F060.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl008PRINELIN010F060
        '
        Me.lbl008PRINELIN010F060.AutoEllipsis = True
        Me.lbl008PRINELIN010F060.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl008PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl008PRINELIN010F060.Location = New System.Drawing.Point(325, 5)
        Me.lbl008PRINELIN010F060.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl008PRINELIN010F060.Name = "lbl008PRINELIN010F060"
        Me.lbl008PRINELIN010F060.Size = New System.Drawing.Size(178, 30)
        Me.lbl008PRINELIN010F060.TabIndex = 999
        Me.lbl008PRINELIN010F060.Text = "あいうえおかき"
        Me.lbl008PRINELIN010F060.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl004PRINELIN010F060
        '
        Me.lbl004PRINELIN010F060.AutoEllipsis = True
        Me.lbl004PRINELIN010F060.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl004PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl004PRINELIN010F060.Location = New System.Drawing.Point(144, 5)
        Me.lbl004PRINELIN010F060.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl004PRINELIN010F060.Name = "lbl004PRINELIN010F060"
        Me.lbl004PRINELIN010F060.Size = New System.Drawing.Size(178, 30)
        Me.lbl004PRINELIN010F060.TabIndex = 999
        Me.lbl004PRINELIN010F060.Text = "患者名称１１２"
        Me.lbl004PRINELIN010F060.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl013PRINELIN010F060
        '
        Me.lbl013PRINELIN010F060.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl013PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl013PRINELIN010F060.Location = New System.Drawing.Point(0, 0)
        Me.lbl013PRINELIN010F060.Name = "lbl013PRINELIN010F060"
        Me.lbl013PRINELIN010F060.Size = New System.Drawing.Size(45, 22)
        Me.lbl013PRINELIN010F060.TabIndex = 999
        Me.lbl013PRINELIN010F060.Text = "1111"
        Me.lbl013PRINELIN010F060.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl013PRINELIN010F060.Visible = False
        '
        'lbl006PRINELIN010F060
        '
        Me.lbl006PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl006PRINELIN010F060.Location = New System.Drawing.Point(0, 0)
        Me.lbl006PRINELIN010F060.Name = "lbl006PRINELIN010F060"
        Me.lbl006PRINELIN010F060.Size = New System.Drawing.Size(56, 15)
        Me.lbl006PRINELIN010F060.TabIndex = 999
        Me.lbl006PRINELIN010F060.Text = "管理物"
        Me.lbl006PRINELIN010F060.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl006PRINELIN010F060.Visible = False
        '
        'lbl010PRINELIN010F060
        '
        Me.lbl010PRINELIN010F060.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl010PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl010PRINELIN010F060.Location = New System.Drawing.Point(0, 0)
        Me.lbl010PRINELIN010F060.Name = "lbl010PRINELIN010F060"
        Me.lbl010PRINELIN010F060.Size = New System.Drawing.Size(45, 22)
        Me.lbl010PRINELIN010F060.TabIndex = 999
        Me.lbl010PRINELIN010F060.Text = "1111"
        Me.lbl010PRINELIN010F060.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl010PRINELIN010F060.Visible = False
        '
        'lbl012PRINELIN010F060
        '
        Me.lbl012PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl012PRINELIN010F060.Location = New System.Drawing.Point(0, 0)
        Me.lbl012PRINELIN010F060.Name = "lbl012PRINELIN010F060"
        Me.lbl012PRINELIN010F060.Size = New System.Drawing.Size(88, 15)
        Me.lbl012PRINELIN010F060.TabIndex = 999
        Me.lbl012PRINELIN010F060.Text = "いいいいい"
        Me.lbl012PRINELIN010F060.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl012PRINELIN010F060.Visible = False
        '
        'lbl009PRINELIN010F060
        '
        Me.lbl009PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl009PRINELIN010F060.Location = New System.Drawing.Point(0, 0)
        Me.lbl009PRINELIN010F060.Name = "lbl009PRINELIN010F060"
        Me.lbl009PRINELIN010F060.Size = New System.Drawing.Size(88, 15)
        Me.lbl009PRINELIN010F060.TabIndex = 999
        Me.lbl009PRINELIN010F060.Text = "あああああ"
        Me.lbl009PRINELIN010F060.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl009PRINELIN010F060.Visible = False
        '
        'lbl007PRINELIN010F060
        '
        Me.lbl007PRINELIN010F060.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl007PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl007PRINELIN010F060.Location = New System.Drawing.Point(0, 0)
        Me.lbl007PRINELIN010F060.Name = "lbl007PRINELIN010F060"
        Me.lbl007PRINELIN010F060.Size = New System.Drawing.Size(26, 22)
        Me.lbl007PRINELIN010F060.TabIndex = 999
        Me.lbl007PRINELIN010F060.Text = "11"
        Me.lbl007PRINELIN010F060.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl007PRINELIN010F060.Visible = False
        '
        'lbl015PRINELIN010F060
        '
        Me.lbl015PRINELIN010F060.AutoSize = True
        Me.lbl015PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl015PRINELIN010F060.Location = New System.Drawing.Point(879, 71)
        Me.lbl015PRINELIN010F060.Name = "lbl015PRINELIN010F060"
        Me.lbl015PRINELIN010F060.Size = New System.Drawing.Size(71, 15)
        Me.lbl015PRINELIN010F060.TabIndex = 999
        Me.lbl015PRINELIN010F060.Text = "病歴番号"
        '
        'lbl002PRINELIN010F060
        '
        Me.lbl002PRINELIN010F060.AutoSize = True
        Me.lbl002PRINELIN010F060.Location = New System.Drawing.Point(0, 0)
        Me.lbl002PRINELIN010F060.Name = "lbl002PRINELIN010F060"
        Me.lbl002PRINELIN010F060.Size = New System.Drawing.Size(71, 15)
        Me.lbl002PRINELIN010F060.TabIndex = 999
        Me.lbl002PRINELIN010F060.Text = "患者番号"
        Me.lbl002PRINELIN010F060.Visible = False
        '
        'lbl053PRINELIN010F060
        '
        Me.lbl053PRINELIN010F060.AutoSize = True
        Me.lbl053PRINELIN010F060.BackColor = System.Drawing.SystemColors.Control
        Me.lbl053PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl053PRINELIN010F060.ForeColor = System.Drawing.Color.Black
        Me.lbl053PRINELIN010F060.Location = New System.Drawing.Point(5, 104)
        Me.lbl053PRINELIN010F060.Name = "lbl053PRINELIN010F060"
        Me.lbl053PRINELIN010F060.Size = New System.Drawing.Size(30, 19)
        Me.lbl053PRINELIN010F060.TabIndex = 999
        Me.lbl053PRINELIN010F060.Text = "＋"
        '
        'grp054PRINELIN010F060
        '
        Me.grp054PRINELIN010F060.Controls.Add(Me.chk087PRINELIN010F060)
        Me.grp054PRINELIN010F060.Controls.Add(Me.chk081PRINELIN010F060)
        Me.grp054PRINELIN010F060.Controls.Add(Me.lbl066PRINELIN010F060)
        Me.grp054PRINELIN010F060.Controls.Add(Me.lbl058PRINELIN010F060)
        Me.grp054PRINELIN010F060.Controls.Add(Me.lbl074PRINELIN010F060)
        Me.grp054PRINELIN010F060.Controls.Add(Me.lbl055PRINELIN010F060)
        Me.grp054PRINELIN010F060.Controls.Add(Me.lbl056PRINELIN010F060)
        Me.grp054PRINELIN010F060.Controls.Add(Me.lbl057PRINELIN010F060)
        Me.grp054PRINELIN010F060.Controls.Add(Me.lbl059PRINELIN010F060)
        Me.grp054PRINELIN010F060.Controls.Add(Me.lbl073PRINELIN010F060)
        Me.grp054PRINELIN010F060.Controls.Add(Me.lbl065PRINELIN010F060)
        Me.grp054PRINELIN010F060.Controls.Add(Me.lbl067PRINELIN010F060)
        Me.grp054PRINELIN010F060.Controls.Add(Me.lbl075PRINELIN010F060)
        Me.grp054PRINELIN010F060.Controls.Add(Me.lbl083PRINELIN010F060)
        Me.grp054PRINELIN010F060.Controls.Add(Me.lbl077PRINELIN010F060)
        Me.grp054PRINELIN010F060.Controls.Add(Me.lbl069PRINELIN010F060)
        Me.grp054PRINELIN010F060.Controls.Add(Me.lbl061PRINELIN010F060)
        Me.grp054PRINELIN010F060.Controls.Add(Me.lbl085PRINELIN010F060)
        Me.grp054PRINELIN010F060.Controls.Add(Me.lbl079PRINELIN010F060)
        Me.grp054PRINELIN010F060.Controls.Add(Me.lbl071PRINELIN010F060)
        Me.grp054PRINELIN010F060.Controls.Add(Me.lbl063PRINELIN010F060)
        Me.grp054PRINELIN010F060.Controls.Add(Me.lbl088PRINELIN010F060)
        Me.grp054PRINELIN010F060.Controls.Add(Me.lbl082PRINELIN010F060)
        Me.grp054PRINELIN010F060.Controls.Add(Me.lbl076PRINELIN010F060)
        Me.grp054PRINELIN010F060.Controls.Add(Me.lbl089PRINELIN010F060)
        Me.grp054PRINELIN010F060.Controls.Add(Me.lbl084PRINELIN010F060)
        Me.grp054PRINELIN010F060.Controls.Add(Me.lbl078PRINELIN010F060)
        Me.grp054PRINELIN010F060.Controls.Add(Me.lbl068PRINELIN010F060)
        Me.grp054PRINELIN010F060.Controls.Add(Me.lbl060PRINELIN010F060)
        Me.grp054PRINELIN010F060.Controls.Add(Me.lbl070PRINELIN010F060)
        Me.grp054PRINELIN010F060.Controls.Add(Me.lbl064PRINELIN010F060)
        Me.grp054PRINELIN010F060.Controls.Add(Me.lbl086PRINELIN010F060)
        Me.grp054PRINELIN010F060.Controls.Add(Me.lbl080PRINELIN010F060)
        Me.grp054PRINELIN010F060.Controls.Add(Me.lbl072PRINELIN010F060)
        Me.grp054PRINELIN010F060.Controls.Add(Me.lbl062PRINELIN010F060)
        Me.grp054PRINELIN010F060.Location = New System.Drawing.Point(3, 259)
        Me.grp054PRINELIN010F060.Name = "grp054PRINELIN010F060"
        Me.grp054PRINELIN010F060.Size = New System.Drawing.Size(1133, 171)
        Me.grp054PRINELIN010F060.TabIndex = 1000
        Me.grp054PRINELIN010F060.TabStop = False
        '
        'chk087PRINELIN010F060
        '
        Me.chk087PRINELIN010F060.CanInput = False
        Me.chk087PRINELIN010F060.LinkControls = New String() {"", ""}
        Me.chk087PRINELIN010F060.Location = New System.Drawing.Point(724, 118)
        Me.chk087PRINELIN010F060.Name = "chk087PRINELIN010F060"
        Me.chk087PRINELIN010F060.Size = New System.Drawing.Size(106, 19)
        Me.chk087PRINELIN010F060.TabIndex = 999
        Me.chk087PRINELIN010F060.TabStop = False
        Me.chk087PRINELIN010F060.Text = "チェック２"
        Me.chk087PRINELIN010F060.UseVisualStyleBackColor = True
        '
        'chk081PRINELIN010F060
        '
        Me.chk081PRINELIN010F060.AutoCheck = False
        Me.chk081PRINELIN010F060.CanInput = False
        Me.chk081PRINELIN010F060.LinkControls = New String() {"", ""}
        Me.chk081PRINELIN010F060.Location = New System.Drawing.Point(724, 92)
        Me.chk081PRINELIN010F060.Name = "chk081PRINELIN010F060"
        Me.chk081PRINELIN010F060.Size = New System.Drawing.Size(106, 19)
        Me.chk081PRINELIN010F060.TabIndex = 999
        Me.chk081PRINELIN010F060.TabStop = False
        Me.chk081PRINELIN010F060.Text = "チェック１"
        Me.chk081PRINELIN010F060.UseVisualStyleBackColor = True
        '
        'lbl066PRINELIN010F060
        '
        Me.lbl066PRINELIN010F060.AutoEllipsis = True
        Me.lbl066PRINELIN010F060.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl066PRINELIN010F060.Location = New System.Drawing.Point(826, 38)
        Me.lbl066PRINELIN010F060.Name = "lbl066PRINELIN010F060"
        Me.lbl066PRINELIN010F060.Size = New System.Drawing.Size(72, 23)
        Me.lbl066PRINELIN010F060.TabIndex = 1006
        Me.lbl066PRINELIN010F060.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl058PRINELIN010F060
        '
        Me.lbl058PRINELIN010F060.AutoEllipsis = True
        Me.lbl058PRINELIN010F060.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl058PRINELIN010F060.Location = New System.Drawing.Point(826, 12)
        Me.lbl058PRINELIN010F060.Name = "lbl058PRINELIN010F060"
        Me.lbl058PRINELIN010F060.Size = New System.Drawing.Size(72, 23)
        Me.lbl058PRINELIN010F060.TabIndex = 1005
        Me.lbl058PRINELIN010F060.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl074PRINELIN010F060
        '
        Me.lbl074PRINELIN010F060.AutoEllipsis = True
        Me.lbl074PRINELIN010F060.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl074PRINELIN010F060.Location = New System.Drawing.Point(826, 64)
        Me.lbl074PRINELIN010F060.Name = "lbl074PRINELIN010F060"
        Me.lbl074PRINELIN010F060.Size = New System.Drawing.Size(72, 23)
        Me.lbl074PRINELIN010F060.TabIndex = 1004
        Me.lbl074PRINELIN010F060.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl055PRINELIN010F060
        '
        Me.lbl055PRINELIN010F060.AutoSize = True
        Me.lbl055PRINELIN010F060.Location = New System.Drawing.Point(55, 16)
        Me.lbl055PRINELIN010F060.Name = "lbl055PRINELIN010F060"
        Me.lbl055PRINELIN010F060.Size = New System.Drawing.Size(71, 15)
        Me.lbl055PRINELIN010F060.TabIndex = 1003
        Me.lbl055PRINELIN010F060.Text = "伝票番号"
        '
        'lbl056PRINELIN010F060
        '
        Me.lbl056PRINELIN010F060.AutoEllipsis = True
        Me.lbl056PRINELIN010F060.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl056PRINELIN010F060.Location = New System.Drawing.Point(148, 12)
        Me.lbl056PRINELIN010F060.Name = "lbl056PRINELIN010F060"
        Me.lbl056PRINELIN010F060.Size = New System.Drawing.Size(90, 23)
        Me.lbl056PRINELIN010F060.TabIndex = 1002
        Me.lbl056PRINELIN010F060.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl057PRINELIN010F060
        '
        Me.lbl057PRINELIN010F060.AutoSize = True
        Me.lbl057PRINELIN010F060.Location = New System.Drawing.Point(722, 16)
        Me.lbl057PRINELIN010F060.Name = "lbl057PRINELIN010F060"
        Me.lbl057PRINELIN010F060.Size = New System.Drawing.Size(87, 15)
        Me.lbl057PRINELIN010F060.TabIndex = 999
        Me.lbl057PRINELIN010F060.Text = "貸出取扱者"
        '
        'lbl059PRINELIN010F060
        '
        Me.lbl059PRINELIN010F060.AutoEllipsis = True
        Me.lbl059PRINELIN010F060.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl059PRINELIN010F060.Location = New System.Drawing.Point(901, 12)
        Me.lbl059PRINELIN010F060.Name = "lbl059PRINELIN010F060"
        Me.lbl059PRINELIN010F060.Size = New System.Drawing.Size(167, 23)
        Me.lbl059PRINELIN010F060.TabIndex = 999
        Me.lbl059PRINELIN010F060.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl073PRINELIN010F060
        '
        Me.lbl073PRINELIN010F060.AutoSize = True
        Me.lbl073PRINELIN010F060.Location = New System.Drawing.Point(721, 68)
        Me.lbl073PRINELIN010F060.Name = "lbl073PRINELIN010F060"
        Me.lbl073PRINELIN010F060.Size = New System.Drawing.Size(55, 15)
        Me.lbl073PRINELIN010F060.TabIndex = 999
        Me.lbl073PRINELIN010F060.Text = "帯出者"
        '
        'lbl065PRINELIN010F060
        '
        Me.lbl065PRINELIN010F060.AutoSize = True
        Me.lbl065PRINELIN010F060.Location = New System.Drawing.Point(721, 42)
        Me.lbl065PRINELIN010F060.Name = "lbl065PRINELIN010F060"
        Me.lbl065PRINELIN010F060.Size = New System.Drawing.Size(55, 15)
        Me.lbl065PRINELIN010F060.TabIndex = 999
        Me.lbl065PRINELIN010F060.Text = "借用者"
        '
        'lbl067PRINELIN010F060
        '
        Me.lbl067PRINELIN010F060.AutoEllipsis = True
        Me.lbl067PRINELIN010F060.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl067PRINELIN010F060.Location = New System.Drawing.Point(901, 38)
        Me.lbl067PRINELIN010F060.Name = "lbl067PRINELIN010F060"
        Me.lbl067PRINELIN010F060.Size = New System.Drawing.Size(167, 23)
        Me.lbl067PRINELIN010F060.TabIndex = 999
        Me.lbl067PRINELIN010F060.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl075PRINELIN010F060
        '
        Me.lbl075PRINELIN010F060.AutoEllipsis = True
        Me.lbl075PRINELIN010F060.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl075PRINELIN010F060.Location = New System.Drawing.Point(901, 64)
        Me.lbl075PRINELIN010F060.Name = "lbl075PRINELIN010F060"
        Me.lbl075PRINELIN010F060.Size = New System.Drawing.Size(167, 23)
        Me.lbl075PRINELIN010F060.TabIndex = 999
        Me.lbl075PRINELIN010F060.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl083PRINELIN010F060
        '
        Me.lbl083PRINELIN010F060.AutoEllipsis = True
        Me.lbl083PRINELIN010F060.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl083PRINELIN010F060.Location = New System.Drawing.Point(148, 116)
        Me.lbl083PRINELIN010F060.Name = "lbl083PRINELIN010F060"
        Me.lbl083PRINELIN010F060.Size = New System.Drawing.Size(31, 23)
        Me.lbl083PRINELIN010F060.TabIndex = 999
        Me.lbl083PRINELIN010F060.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl077PRINELIN010F060
        '
        Me.lbl077PRINELIN010F060.AutoEllipsis = True
        Me.lbl077PRINELIN010F060.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl077PRINELIN010F060.Location = New System.Drawing.Point(148, 90)
        Me.lbl077PRINELIN010F060.Name = "lbl077PRINELIN010F060"
        Me.lbl077PRINELIN010F060.Size = New System.Drawing.Size(31, 23)
        Me.lbl077PRINELIN010F060.TabIndex = 999
        Me.lbl077PRINELIN010F060.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl069PRINELIN010F060
        '
        Me.lbl069PRINELIN010F060.AutoEllipsis = True
        Me.lbl069PRINELIN010F060.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl069PRINELIN010F060.Location = New System.Drawing.Point(148, 64)
        Me.lbl069PRINELIN010F060.Name = "lbl069PRINELIN010F060"
        Me.lbl069PRINELIN010F060.Size = New System.Drawing.Size(31, 23)
        Me.lbl069PRINELIN010F060.TabIndex = 999
        Me.lbl069PRINELIN010F060.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl061PRINELIN010F060
        '
        Me.lbl061PRINELIN010F060.AutoEllipsis = True
        Me.lbl061PRINELIN010F060.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl061PRINELIN010F060.Location = New System.Drawing.Point(148, 38)
        Me.lbl061PRINELIN010F060.Name = "lbl061PRINELIN010F060"
        Me.lbl061PRINELIN010F060.Size = New System.Drawing.Size(31, 23)
        Me.lbl061PRINELIN010F060.TabIndex = 999
        Me.lbl061PRINELIN010F060.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl085PRINELIN010F060
        '
        Me.lbl085PRINELIN010F060.AutoSize = True
        Me.lbl085PRINELIN010F060.Location = New System.Drawing.Point(404, 120)
        Me.lbl085PRINELIN010F060.Name = "lbl085PRINELIN010F060"
        Me.lbl085PRINELIN010F060.Size = New System.Drawing.Size(87, 15)
        Me.lbl085PRINELIN010F060.TabIndex = 999
        Me.lbl085PRINELIN010F060.Text = "テキスト２"
        '
        'lbl079PRINELIN010F060
        '
        Me.lbl079PRINELIN010F060.AutoSize = True
        Me.lbl079PRINELIN010F060.Location = New System.Drawing.Point(404, 94)
        Me.lbl079PRINELIN010F060.Name = "lbl079PRINELIN010F060"
        Me.lbl079PRINELIN010F060.Size = New System.Drawing.Size(87, 15)
        Me.lbl079PRINELIN010F060.TabIndex = 999
        Me.lbl079PRINELIN010F060.Text = "１２３４５"
        '
        'lbl071PRINELIN010F060
        '
        Me.lbl071PRINELIN010F060.AutoSize = True
        Me.lbl071PRINELIN010F060.Location = New System.Drawing.Point(404, 68)
        Me.lbl071PRINELIN010F060.Name = "lbl071PRINELIN010F060"
        Me.lbl071PRINELIN010F060.Size = New System.Drawing.Size(87, 15)
        Me.lbl071PRINELIN010F060.TabIndex = 999
        Me.lbl071PRINELIN010F060.Text = "返却予定日"
        '
        'lbl063PRINELIN010F060
        '
        Me.lbl063PRINELIN010F060.AutoSize = True
        Me.lbl063PRINELIN010F060.Location = New System.Drawing.Point(404, 42)
        Me.lbl063PRINELIN010F060.Name = "lbl063PRINELIN010F060"
        Me.lbl063PRINELIN010F060.Size = New System.Drawing.Size(55, 15)
        Me.lbl063PRINELIN010F060.TabIndex = 999
        Me.lbl063PRINELIN010F060.Text = "貸出日"
        '
        'lbl088PRINELIN010F060
        '
        Me.lbl088PRINELIN010F060.AutoSize = True
        Me.lbl088PRINELIN010F060.Location = New System.Drawing.Point(55, 146)
        Me.lbl088PRINELIN010F060.Name = "lbl088PRINELIN010F060"
        Me.lbl088PRINELIN010F060.Size = New System.Drawing.Size(71, 15)
        Me.lbl088PRINELIN010F060.TabIndex = 999
        Me.lbl088PRINELIN010F060.Text = "コメント"
        '
        'lbl082PRINELIN010F060
        '
        Me.lbl082PRINELIN010F060.AutoSize = True
        Me.lbl082PRINELIN010F060.Location = New System.Drawing.Point(55, 120)
        Me.lbl082PRINELIN010F060.Name = "lbl082PRINELIN010F060"
        Me.lbl082PRINELIN010F060.Size = New System.Drawing.Size(71, 15)
        Me.lbl082PRINELIN010F060.TabIndex = 999
        Me.lbl082PRINELIN010F060.Text = "コンボ２"
        '
        'lbl076PRINELIN010F060
        '
        Me.lbl076PRINELIN010F060.AutoSize = True
        Me.lbl076PRINELIN010F060.Location = New System.Drawing.Point(55, 94)
        Me.lbl076PRINELIN010F060.Name = "lbl076PRINELIN010F060"
        Me.lbl076PRINELIN010F060.Size = New System.Drawing.Size(87, 15)
        Me.lbl076PRINELIN010F060.TabIndex = 999
        Me.lbl076PRINELIN010F060.Text = "１２３４５"
        '
        'lbl089PRINELIN010F060
        '
        Me.lbl089PRINELIN010F060.AutoEllipsis = True
        Me.lbl089PRINELIN010F060.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl089PRINELIN010F060.Location = New System.Drawing.Point(148, 142)
        Me.lbl089PRINELIN010F060.Name = "lbl089PRINELIN010F060"
        Me.lbl089PRINELIN010F060.Size = New System.Drawing.Size(920, 23)
        Me.lbl089PRINELIN010F060.TabIndex = 999
        Me.lbl089PRINELIN010F060.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl084PRINELIN010F060
        '
        Me.lbl084PRINELIN010F060.AutoEllipsis = True
        Me.lbl084PRINELIN010F060.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl084PRINELIN010F060.Location = New System.Drawing.Point(182, 116)
        Me.lbl084PRINELIN010F060.Name = "lbl084PRINELIN010F060"
        Me.lbl084PRINELIN010F060.Size = New System.Drawing.Size(167, 23)
        Me.lbl084PRINELIN010F060.TabIndex = 999
        Me.lbl084PRINELIN010F060.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl078PRINELIN010F060
        '
        Me.lbl078PRINELIN010F060.AutoEllipsis = True
        Me.lbl078PRINELIN010F060.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl078PRINELIN010F060.Location = New System.Drawing.Point(182, 90)
        Me.lbl078PRINELIN010F060.Name = "lbl078PRINELIN010F060"
        Me.lbl078PRINELIN010F060.Size = New System.Drawing.Size(167, 23)
        Me.lbl078PRINELIN010F060.TabIndex = 999
        Me.lbl078PRINELIN010F060.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl068PRINELIN010F060
        '
        Me.lbl068PRINELIN010F060.AutoSize = True
        Me.lbl068PRINELIN010F060.Location = New System.Drawing.Point(55, 68)
        Me.lbl068PRINELIN010F060.Name = "lbl068PRINELIN010F060"
        Me.lbl068PRINELIN010F060.Size = New System.Drawing.Size(71, 15)
        Me.lbl068PRINELIN010F060.TabIndex = 999
        Me.lbl068PRINELIN010F060.Text = "貸出場所"
        '
        'lbl060PRINELIN010F060
        '
        Me.lbl060PRINELIN010F060.AutoSize = True
        Me.lbl060PRINELIN010F060.Location = New System.Drawing.Point(55, 42)
        Me.lbl060PRINELIN010F060.Name = "lbl060PRINELIN010F060"
        Me.lbl060PRINELIN010F060.Size = New System.Drawing.Size(71, 15)
        Me.lbl060PRINELIN010F060.TabIndex = 999
        Me.lbl060PRINELIN010F060.Text = "貸出目的"
        '
        'lbl070PRINELIN010F060
        '
        Me.lbl070PRINELIN010F060.AutoEllipsis = True
        Me.lbl070PRINELIN010F060.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl070PRINELIN010F060.Location = New System.Drawing.Point(182, 64)
        Me.lbl070PRINELIN010F060.Name = "lbl070PRINELIN010F060"
        Me.lbl070PRINELIN010F060.Size = New System.Drawing.Size(167, 23)
        Me.lbl070PRINELIN010F060.TabIndex = 999
        Me.lbl070PRINELIN010F060.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl064PRINELIN010F060
        '
        Me.lbl064PRINELIN010F060.AutoEllipsis = True
        Me.lbl064PRINELIN010F060.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl064PRINELIN010F060.Location = New System.Drawing.Point(497, 38)
        Me.lbl064PRINELIN010F060.Name = "lbl064PRINELIN010F060"
        Me.lbl064PRINELIN010F060.Size = New System.Drawing.Size(90, 23)
        Me.lbl064PRINELIN010F060.TabIndex = 999
        Me.lbl064PRINELIN010F060.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl086PRINELIN010F060
        '
        Me.lbl086PRINELIN010F060.AutoEllipsis = True
        Me.lbl086PRINELIN010F060.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl086PRINELIN010F060.Location = New System.Drawing.Point(497, 116)
        Me.lbl086PRINELIN010F060.Name = "lbl086PRINELIN010F060"
        Me.lbl086PRINELIN010F060.Size = New System.Drawing.Size(167, 23)
        Me.lbl086PRINELIN010F060.TabIndex = 999
        Me.lbl086PRINELIN010F060.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl080PRINELIN010F060
        '
        Me.lbl080PRINELIN010F060.AutoEllipsis = True
        Me.lbl080PRINELIN010F060.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl080PRINELIN010F060.Location = New System.Drawing.Point(497, 90)
        Me.lbl080PRINELIN010F060.Name = "lbl080PRINELIN010F060"
        Me.lbl080PRINELIN010F060.Size = New System.Drawing.Size(167, 23)
        Me.lbl080PRINELIN010F060.TabIndex = 999
        Me.lbl080PRINELIN010F060.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl072PRINELIN010F060
        '
        Me.lbl072PRINELIN010F060.AutoEllipsis = True
        Me.lbl072PRINELIN010F060.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl072PRINELIN010F060.Location = New System.Drawing.Point(497, 64)
        Me.lbl072PRINELIN010F060.Name = "lbl072PRINELIN010F060"
        Me.lbl072PRINELIN010F060.Size = New System.Drawing.Size(90, 23)
        Me.lbl072PRINELIN010F060.TabIndex = 999
        Me.lbl072PRINELIN010F060.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl062PRINELIN010F060
        '
        Me.lbl062PRINELIN010F060.AutoEllipsis = True
        Me.lbl062PRINELIN010F060.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl062PRINELIN010F060.Location = New System.Drawing.Point(182, 38)
        Me.lbl062PRINELIN010F060.Name = "lbl062PRINELIN010F060"
        Me.lbl062PRINELIN010F060.Size = New System.Drawing.Size(167, 23)
        Me.lbl062PRINELIN010F060.TabIndex = 999
        Me.lbl062PRINELIN010F060.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt016PRINELIN010F060
        '
        Me.txt016PRINELIN010F060.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt016PRINELIN010F060.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt016PRINELIN010F060.Location = New System.Drawing.Point(954, 66)
        Me.txt016PRINELIN010F060.MaxLength = 10
        Me.txt016PRINELIN010F060.Name = "txt016PRINELIN010F060"
        Me.txt016PRINELIN010F060.Size = New System.Drawing.Size(168, 22)
        Me.txt016PRINELIN010F060.TabIndex = 0
        Me.txt016PRINELIN010F060.Text = "あいうえおかきくけこ"
        '
        'PRINELIN010F060
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1143, 457)
        Me.Controls.Add(Me.txt016PRINELIN010F060)
        Me.Controls.Add(Me.pnl005PRINELIN010F060)
        Me.Controls.Add(Me.lbl053PRINELIN010F060)
        Me.Controls.Add(Me.lbl015PRINELIN010F060)
        Me.Controls.Add(Me.lbl013PRINELIN010F060)
        Me.Controls.Add(Me.grp001PRINELIN010F060)
        Me.Controls.Add(Me.lbl006PRINELIN010F060)
        Me.Controls.Add(Me.lbl010PRINELIN010F060)
        Me.Controls.Add(Me.lbl007PRINELIN010F060)
        Me.Controls.Add(Me.lbl012PRINELIN010F060)
        Me.Controls.Add(Me.lbl009PRINELIN010F060)
        Me.Controls.Add(Me.lbl002PRINELIN010F060)
        Me.Controls.Add(Me.grp054PRINELIN010F060)
        Me.HeaderButtonCount = 4
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "PRINELIN010F060"
        Me.Text = "明細情報"
        Me.Title = "明 細 情 報"
        Me.Controls.SetChildIndex(Me.grp054PRINELIN010F060, 0)
        Me.Controls.SetChildIndex(Me.lbl002PRINELIN010F060, 0)
        Me.Controls.SetChildIndex(Me.lbl009PRINELIN010F060, 0)
        Me.Controls.SetChildIndex(Me.lbl012PRINELIN010F060, 0)
        Me.Controls.SetChildIndex(Me.lbl007PRINELIN010F060, 0)
        Me.Controls.SetChildIndex(Me.lbl010PRINELIN010F060, 0)
        Me.Controls.SetChildIndex(Me.lbl006PRINELIN010F060, 0)
        Me.Controls.SetChildIndex(Me.grp001PRINELIN010F060, 0)
        Me.Controls.SetChildIndex(Me.lbl013PRINELIN010F060, 0)
        Me.Controls.SetChildIndex(Me.lbl015PRINELIN010F060, 0)
        Me.Controls.SetChildIndex(Me.lbl053PRINELIN010F060, 0)
        Me.Controls.SetChildIndex(Me.pnl005PRINELIN010F060, 0)
        Me.Controls.SetChildIndex(Me.txt016PRINELIN010F060, 0)
        Me.Controls.SetChildIndex(Me.pnl001PRINELIN000F010, 0)
        Me.pnl001PRINELIN000F010.ResumeLayout(False)
        Me.pnl001PRINELIN000F010.PerformLayout()
        Me.grp001PRINELIN010F060.ResumeLayout(False)
        Me.grp001PRINELIN010F060.PerformLayout()
        Me.pnl005PRINELIN010F060.ResumeLayout(False)
        Me.grp054PRINELIN010F060.ResumeLayout(False)
        Me.grp054PRINELIN010F060.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
