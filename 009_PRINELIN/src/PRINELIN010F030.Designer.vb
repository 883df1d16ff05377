Partial Class PRINELIN010F030
    Inherits PRINELIN000F010

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbl008PRINELIN010F030 = New System.Windows.Forms.Label
        Me.grp009PRINELIN010F030 = New System.Windows.Forms.GroupBox
        Me.txt030PRINELIN010F030 = New XCM.BT_TextBox
        Me.btn041PRINELIN010F030 = New XCM.BT_Button
        Me.txt045PRINELIN010F030 = New XCM.BT_TextBox
        Me.btn037PRINELIN010F030 = New XCM.BT_Button
        Me.txt022PRINELIN010F030 = New XCM.BT_TextBox
        Me.cmb042PRINELIN010F030 = New XCM.BT_MultiComboBox
        Me.lbl043PRINELIN010F030 = New System.Windows.Forms.Label
        Me.cmb038PRINELIN010F030 = New XCM.BT_MultiComboBox
        Me.lbl039PRINELIN010F030 = New System.Windows.Forms.Label
        Me.dte033PRINELIN010F030 = New XCM.BT_Date
        Me.lbl032PRINELIN010F030 = New System.Windows.Forms.Label
        Me.dte025PRINELIN010F030 = New XCM.BT_Date
        Me.dte020PRINELIN010F030 = New XCM.BT_Date
        Me.dte011PRINELIN010F030 = New XCM.BT_Date
        Me.cmb017PRINELIN010F030 = New XCM.BT_MultiComboBox
        Me.cmb013PRINELIN010F030 = New XCM.BT_MultiComboBox
        Me.cmb035PRINELIN010F030 = New XCM.BT_MultiComboBox
        Me.cmb027PRINELIN010F030 = New XCM.BT_MultiComboBox
        Me.lbl018PRINELIN010F030 = New System.Windows.Forms.Label
        Me.lbl014PRINELIN010F030 = New System.Windows.Forms.Label
        Me.chk040PRINELIN010F030 = New System.Windows.Forms.CheckBox
        Me.chk031PRINELIN010F030 = New System.Windows.Forms.CheckBox
        Me.chk023PRINELIN010F030 = New System.Windows.Forms.CheckBox
        Me.chk015PRINELIN010F030 = New System.Windows.Forms.CheckBox
        Me.lbl024PRINELIN010F030 = New System.Windows.Forms.Label
        Me.lbl029PRINELIN010F030 = New System.Windows.Forms.Label
        Me.lbl021PRINELIN010F030 = New System.Windows.Forms.Label
        Me.lbl016PRINELIN010F030 = New System.Windows.Forms.Label
        Me.lbl012PRINELIN010F030 = New System.Windows.Forms.Label
        Me.lbl034PRINELIN010F030 = New System.Windows.Forms.Label
        Me.lbl026PRINELIN010F030 = New System.Windows.Forms.Label
        Me.lbl044PRINELIN010F030 = New System.Windows.Forms.Label
        Me.lbl019PRINELIN010F030 = New System.Windows.Forms.Label
        Me.lbl010PRINELIN010F030 = New System.Windows.Forms.Label
        Me.lbl036PRINELIN010F030 = New System.Windows.Forms.Label
        Me.lbl028PRINELIN010F030 = New System.Windows.Forms.Label
        Me.lbl007PRINELIN010F030 = New System.Windows.Forms.Label
        Me.lbl006PRINELIN010F030 = New System.Windows.Forms.Label
        Me.lbl005PRINELIN010F030 = New System.Windows.Forms.Label
        Me.lbl004PRINELIN010F030 = New System.Windows.Forms.Label
        Me.lbl047PRINELIN010F030 = New System.Windows.Forms.Label
        Me.cmb081PRINELIN010F030 = New XCM.BT_MultiComboBox
        Me.lbl082PRINELIN010F030 = New System.Windows.Forms.Label
        Me.cmb077PRINELIN010F030 = New XCM.BT_MultiComboBox
        Me.lbl078PRINELIN010F030 = New System.Windows.Forms.Label
        Me.dte072PRINELIN010F030 = New XCM.BT_Date
        Me.lbl071PRINELIN010F030 = New System.Windows.Forms.Label
        Me.dte059PRINELIN010F030 = New XCM.BT_Date
        Me.dte064PRINELIN010F030 = New XCM.BT_Date
        Me.dte050PRINELIN010F030 = New XCM.BT_Date
        Me.cmb056PRINELIN010F030 = New XCM.BT_MultiComboBox
        Me.cmb052PRINELIN010F030 = New XCM.BT_MultiComboBox
        Me.lbl057PRINELIN010F030 = New System.Windows.Forms.Label
        Me.cmb074PRINELIN010F030 = New XCM.BT_MultiComboBox
        Me.lbl053PRINELIN010F030 = New System.Windows.Forms.Label
        Me.cmb066PRINELIN010F030 = New XCM.BT_MultiComboBox
        Me.chk079PRINELIN010F030 = New System.Windows.Forms.CheckBox
        Me.chk070PRINELIN010F030 = New System.Windows.Forms.CheckBox
        Me.chk062PRINELIN010F030 = New System.Windows.Forms.CheckBox
        Me.chk054PRINELIN010F030 = New System.Windows.Forms.CheckBox
        Me.lbl063PRINELIN010F030 = New System.Windows.Forms.Label
        Me.lbl068PRINELIN010F030 = New System.Windows.Forms.Label
        Me.lbl060PRINELIN010F030 = New System.Windows.Forms.Label
        Me.lbl055PRINELIN010F030 = New System.Windows.Forms.Label
        Me.lbl051PRINELIN010F030 = New System.Windows.Forms.Label
        Me.lbl073PRINELIN010F030 = New System.Windows.Forms.Label
        Me.lbl065PRINELIN010F030 = New System.Windows.Forms.Label
        Me.lbl083PRINELIN010F030 = New System.Windows.Forms.Label
        Me.lbl058PRINELIN010F030 = New System.Windows.Forms.Label
        Me.lbl049PRINELIN010F030 = New System.Windows.Forms.Label
        Me.lbl075PRINELIN010F030 = New System.Windows.Forms.Label
        Me.lbl067PRINELIN010F030 = New System.Windows.Forms.Label
        Me.pnl001PRINELIN010F030 = New System.Windows.Forms.Panel
        Me.lbl003PRINELIN010F030 = New System.Windows.Forms.Label
        Me.btn002PRINELIN010F030 = New System.Windows.Forms.Button
        Me.lbl046PRINELIN010F030 = New System.Windows.Forms.Label
        Me.pnl048PRINELIN010F030 = New System.Windows.Forms.Panel
        Me.btn080PRINELIN010F030 = New XCM.BT_Button
        Me.txt069PRINELIN010F030 = New XCM.BT_TextBox
        Me.txt084PRINELIN010F030 = New XCM.BT_TextBox
        Me.txt061PRINELIN010F030 = New XCM.BT_TextBox
        Me.btn076PRINELIN010F030 = New XCM.BT_Button
        Me.lbl086PRINELIN010F030 = New System.Windows.Forms.Label
        Me.lbl085PRINELIN010F030 = New System.Windows.Forms.Label
        Me.lbl087PRINELIN010F030 = New System.Windows.Forms.Label
        Me.pnl001PRINELIN000F010.SuspendLayout()
        Me.grp009PRINELIN010F030.SuspendLayout()
        Me.pnl001PRINELIN010F030.SuspendLayout()
        Me.pnl048PRINELIN010F030.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn006PRINELIN000F010
        '
        Me.btn006PRINELIN000F010.Location = New System.Drawing.Point(954, 7)
        Me.btn006PRINELIN000F010.TabIndex = 999
        Me.btn006PRINELIN000F010.TabStop = False
        Me.btn006PRINELIN000F010.Text = "登録" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F7)"
        '
        'btn003PRINELIN000F010
        '
        Me.btn003PRINELIN000F010.Location = New System.Drawing.Point(-3300, 8)
        Me.btn003PRINELIN000F010.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        '
        'btn004PRINELIN000F010
        '
        Me.btn004PRINELIN000F010.Location = New System.Drawing.Point(-3206, 8)
        Me.btn004PRINELIN000F010.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        '
        'btn005PRINELIN000F010
        '
        Me.btn005PRINELIN000F010.Location = New System.Drawing.Point(-3111, 8)
        Me.btn005PRINELIN000F010.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        '
        'btn007PRINELIN000F010
        '
        Me.btn007PRINELIN000F010.CausesValidation = False
        Me.btn007PRINELIN000F010.Location = New System.Drawing.Point(1045, 7)
        Me.btn007PRINELIN000F010.TabIndex = 999
        Me.btn007PRINELIN000F010.TabStop = False
        Me.btn007PRINELIN000F010.Text = "閉じる" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F12)"
        '
        'lbl002PRINELIN000F010
        '
        Me.lbl002PRINELIN000F010.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lbl002PRINELIN000F010.Size = New System.Drawing.Size(193, 35)
        Me.lbl002PRINELIN000F010.Text = "分 冊 登 録"
        '
        'pnl001PRINELIN000F010
        '
        Me.pnl001PRINELIN000F010.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnl001PRINELIN000F010.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl001PRINELIN000F010.Location = New System.Drawing.Point(2, 2)
        Me.pnl001PRINELIN000F010.Size = New System.Drawing.Size(1137, 55)
        '
        'lbl008PRINELIN010F030
        '
        Me.lbl008PRINELIN010F030.AutoSize = True
        Me.lbl008PRINELIN010F030.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl008PRINELIN010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl008PRINELIN010F030.Location = New System.Drawing.Point(37, 127)
        Me.lbl008PRINELIN010F030.Name = "lbl008PRINELIN010F030"
        Me.lbl008PRINELIN010F030.Size = New System.Drawing.Size(116, 21)
        Me.lbl008PRINELIN010F030.TabIndex = 999
        Me.lbl008PRINELIN010F030.Text = "分冊元情報"
        '
        'grp009PRINELIN010F030
        '
        Me.grp009PRINELIN010F030.Controls.Add(Me.txt030PRINELIN010F030)
        Me.grp009PRINELIN010F030.Controls.Add(Me.btn041PRINELIN010F030)
        Me.grp009PRINELIN010F030.Controls.Add(Me.txt045PRINELIN010F030)
        Me.grp009PRINELIN010F030.Controls.Add(Me.btn037PRINELIN010F030)
        Me.grp009PRINELIN010F030.Controls.Add(Me.txt022PRINELIN010F030)
        Me.grp009PRINELIN010F030.Controls.Add(Me.cmb042PRINELIN010F030)
        Me.grp009PRINELIN010F030.Controls.Add(Me.lbl043PRINELIN010F030)
        Me.grp009PRINELIN010F030.Controls.Add(Me.cmb038PRINELIN010F030)
        Me.grp009PRINELIN010F030.Controls.Add(Me.lbl039PRINELIN010F030)
        Me.grp009PRINELIN010F030.Controls.Add(Me.dte033PRINELIN010F030)
        Me.grp009PRINELIN010F030.Controls.Add(Me.lbl032PRINELIN010F030)
        Me.grp009PRINELIN010F030.Controls.Add(Me.dte025PRINELIN010F030)
        Me.grp009PRINELIN010F030.Controls.Add(Me.dte020PRINELIN010F030)
        Me.grp009PRINELIN010F030.Controls.Add(Me.dte011PRINELIN010F030)
        Me.grp009PRINELIN010F030.Controls.Add(Me.cmb017PRINELIN010F030)
        Me.grp009PRINELIN010F030.Controls.Add(Me.cmb013PRINELIN010F030)
        Me.grp009PRINELIN010F030.Controls.Add(Me.cmb035PRINELIN010F030)
        Me.grp009PRINELIN010F030.Controls.Add(Me.cmb027PRINELIN010F030)
        Me.grp009PRINELIN010F030.Controls.Add(Me.lbl018PRINELIN010F030)
        Me.grp009PRINELIN010F030.Controls.Add(Me.lbl014PRINELIN010F030)
        Me.grp009PRINELIN010F030.Controls.Add(Me.chk040PRINELIN010F030)
        Me.grp009PRINELIN010F030.Controls.Add(Me.chk031PRINELIN010F030)
        Me.grp009PRINELIN010F030.Controls.Add(Me.chk023PRINELIN010F030)
        Me.grp009PRINELIN010F030.Controls.Add(Me.chk015PRINELIN010F030)
        Me.grp009PRINELIN010F030.Controls.Add(Me.lbl024PRINELIN010F030)
        Me.grp009PRINELIN010F030.Controls.Add(Me.lbl029PRINELIN010F030)
        Me.grp009PRINELIN010F030.Controls.Add(Me.lbl021PRINELIN010F030)
        Me.grp009PRINELIN010F030.Controls.Add(Me.lbl016PRINELIN010F030)
        Me.grp009PRINELIN010F030.Controls.Add(Me.lbl012PRINELIN010F030)
        Me.grp009PRINELIN010F030.Controls.Add(Me.lbl034PRINELIN010F030)
        Me.grp009PRINELIN010F030.Controls.Add(Me.lbl026PRINELIN010F030)
        Me.grp009PRINELIN010F030.Controls.Add(Me.lbl044PRINELIN010F030)
        Me.grp009PRINELIN010F030.Controls.Add(Me.lbl019PRINELIN010F030)
        Me.grp009PRINELIN010F030.Controls.Add(Me.lbl010PRINELIN010F030)
        Me.grp009PRINELIN010F030.Controls.Add(Me.lbl036PRINELIN010F030)
        Me.grp009PRINELIN010F030.Controls.Add(Me.lbl028PRINELIN010F030)
        Me.grp009PRINELIN010F030.Location = New System.Drawing.Point(3, 143)
        Me.grp009PRINELIN010F030.Name = "grp009PRINELIN010F030"
        Me.grp009PRINELIN010F030.Size = New System.Drawing.Size(1133, 144)
        Me.grp009PRINELIN010F030.TabIndex = 0
        Me.grp009PRINELIN010F030.TabStop = False
        '
        'txt030PRINELIN010F030
        '
        Me.txt030PRINELIN010F030.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt030PRINELIN010F030.Location = New System.Drawing.Point(444, 91)
        Me.txt030PRINELIN010F030.MaxLength = 10
        Me.txt030PRINELIN010F030.Name = "txt030PRINELIN010F030"
        Me.txt030PRINELIN010F030.Size = New System.Drawing.Size(177, 22)
        Me.txt030PRINELIN010F030.TabIndex = 6
        '
        'btn041PRINELIN010F030
        '
        Me.btn041PRINELIN010F030.ButtonText = "受領者"
        Me.btn041PRINELIN010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn041PRINELIN010F030.Location = New System.Drawing.Point(799, 116)
        Me.btn041PRINELIN010F030.Name = "btn041PRINELIN010F030"
        Me.btn041PRINELIN010F030.Size = New System.Drawing.Size(85, 23)
        Me.btn041PRINELIN010F030.TabIndex = 999
        Me.btn041PRINELIN010F030.TabStop = False
        '
        'txt045PRINELIN010F030
        '
        Me.txt045PRINELIN010F030.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt045PRINELIN010F030.Location = New System.Drawing.Point(110, 117)
        Me.txt045PRINELIN010F030.MaxLength = 100
        Me.txt045PRINELIN010F030.Name = "txt045PRINELIN010F030"
        Me.txt045PRINELIN010F030.Size = New System.Drawing.Size(679, 22)
        Me.txt045PRINELIN010F030.TabIndex = 11
        '
        'btn037PRINELIN010F030
        '
        Me.btn037PRINELIN010F030.ButtonText = "医師"
        Me.btn037PRINELIN010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn037PRINELIN010F030.Location = New System.Drawing.Point(17, 64)
        Me.btn037PRINELIN010F030.Name = "btn037PRINELIN010F030"
        Me.btn037PRINELIN010F030.Size = New System.Drawing.Size(85, 23)
        Me.btn037PRINELIN010F030.TabIndex = 999
        Me.btn037PRINELIN010F030.TabStop = False
        '
        'txt022PRINELIN010F030
        '
        Me.txt022PRINELIN010F030.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt022PRINELIN010F030.Location = New System.Drawing.Point(444, 65)
        Me.txt022PRINELIN010F030.MaxLength = 10
        Me.txt022PRINELIN010F030.Name = "txt022PRINELIN010F030"
        Me.txt022PRINELIN010F030.Size = New System.Drawing.Size(177, 22)
        Me.txt022PRINELIN010F030.TabIndex = 5
        '
        'cmb042PRINELIN010F030
        '
        Me.cmb042PRINELIN010F030.ColWidths = New String() {"8", "40"}
        Me.cmb042PRINELIN010F030.DisplayMember = "STAFF_CD"
        Me.cmb042PRINELIN010F030.DisplayMemberEx = "STAFF_NM"
        Me.cmb042PRINELIN010F030.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb042PRINELIN010F030.DropDownWidth = 224
        Me.cmb042PRINELIN010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb042PRINELIN010F030.FormattingEnabled = True
        Me.cmb042PRINELIN010F030.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb042PRINELIN010F030.Items.AddRange(New Object() {"01", "02"})
        Me.cmb042PRINELIN010F030.LinkControl = "lbl043PRINELIN010F030"
        Me.cmb042PRINELIN010F030.Location = New System.Drawing.Point(891, 116)
        Me.cmb042PRINELIN010F030.MaxLength = 8
        Me.cmb042PRINELIN010F030.Name = "cmb042PRINELIN010F030"
        Me.cmb042PRINELIN010F030.Size = New System.Drawing.Size(90, 23)
        Me.cmb042PRINELIN010F030.StaffCombo = True
        Me.cmb042PRINELIN010F030.TabIndex = 16
        Me.cmb042PRINELIN010F030.ValueMember = "STAFF_CD"
        '
        'lbl043PRINELIN010F030
        '
        Me.lbl043PRINELIN010F030.AutoEllipsis = True
        Me.lbl043PRINELIN010F030.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl043PRINELIN010F030.Location = New System.Drawing.Point(984, 116)
        Me.lbl043PRINELIN010F030.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl043PRINELIN010F030.Name = "lbl043PRINELIN010F030"
        Me.lbl043PRINELIN010F030.Size = New System.Drawing.Size(130, 23)
        Me.lbl043PRINELIN010F030.TabIndex = 1012
        Me.lbl043PRINELIN010F030.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb038PRINELIN010F030
        '
        Me.cmb038PRINELIN010F030.ColWidths = New String() {"8", "40"}
        Me.cmb038PRINELIN010F030.DisplayMember = "STAFF_CD"
        Me.cmb038PRINELIN010F030.DisplayMemberEx = "STAFF_NM"
        Me.cmb038PRINELIN010F030.DoctorFlg = True
        Me.cmb038PRINELIN010F030.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb038PRINELIN010F030.DropDownWidth = 224
        Me.cmb038PRINELIN010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb038PRINELIN010F030.FormattingEnabled = True
        Me.cmb038PRINELIN010F030.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb038PRINELIN010F030.Items.AddRange(New Object() {"01", "02"})
        Me.cmb038PRINELIN010F030.LinkControl = "lbl039PRINELIN010F030"
        Me.cmb038PRINELIN010F030.Location = New System.Drawing.Point(110, 64)
        Me.cmb038PRINELIN010F030.MaxLength = 8
        Me.cmb038PRINELIN010F030.Name = "cmb038PRINELIN010F030"
        Me.cmb038PRINELIN010F030.Size = New System.Drawing.Size(90, 23)
        Me.cmb038PRINELIN010F030.StaffCombo = True
        Me.cmb038PRINELIN010F030.TabIndex = 2
        Me.cmb038PRINELIN010F030.ValueMember = "STAFF_CD"
        '
        'lbl039PRINELIN010F030
        '
        Me.lbl039PRINELIN010F030.AutoEllipsis = True
        Me.lbl039PRINELIN010F030.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl039PRINELIN010F030.Location = New System.Drawing.Point(203, 64)
        Me.lbl039PRINELIN010F030.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl039PRINELIN010F030.Name = "lbl039PRINELIN010F030"
        Me.lbl039PRINELIN010F030.Size = New System.Drawing.Size(130, 23)
        Me.lbl039PRINELIN010F030.TabIndex = 1010
        Me.lbl039PRINELIN010F030.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dte033PRINELIN010F030
        '
        Me.dte033PRINELIN010F030.DateValue = New Date(CType(0, Long))
        Me.dte033PRINELIN010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte033PRINELIN010F030.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte033PRINELIN010F030.Location = New System.Drawing.Point(891, 89)
        Me.dte033PRINELIN010F030.Name = "dte033PRINELIN010F030"
        Me.dte033PRINELIN010F030.Size = New System.Drawing.Size(113, 24)
        Me.dte033PRINELIN010F030.TabIndex = 15
        '
        'lbl032PRINELIN010F030
        '
        Me.lbl032PRINELIN010F030.AutoSize = True
        Me.lbl032PRINELIN010F030.Location = New System.Drawing.Point(798, 94)
        Me.lbl032PRINELIN010F030.Name = "lbl032PRINELIN010F030"
        Me.lbl032PRINELIN010F030.Size = New System.Drawing.Size(87, 15)
        Me.lbl032PRINELIN010F030.TabIndex = 1003
        Me.lbl032PRINELIN010F030.Text = "最終受領日"
        '
        'dte025PRINELIN010F030
        '
        Me.dte025PRINELIN010F030.DateValue = New Date(CType(0, Long))
        Me.dte025PRINELIN010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte025PRINELIN010F030.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte025PRINELIN010F030.Location = New System.Drawing.Point(891, 63)
        Me.dte025PRINELIN010F030.Name = "dte025PRINELIN010F030"
        Me.dte025PRINELIN010F030.Size = New System.Drawing.Size(113, 24)
        Me.dte025PRINELIN010F030.TabIndex = 14
        '
        'dte020PRINELIN010F030
        '
        Me.dte020PRINELIN010F030.DateValue = New Date(CType(0, Long))
        Me.dte020PRINELIN010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte020PRINELIN010F030.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte020PRINELIN010F030.Location = New System.Drawing.Point(110, 37)
        Me.dte020PRINELIN010F030.Name = "dte020PRINELIN010F030"
        Me.dte020PRINELIN010F030.Size = New System.Drawing.Size(113, 24)
        Me.dte020PRINELIN010F030.TabIndex = 1
        '
        'dte011PRINELIN010F030
        '
        Me.dte011PRINELIN010F030.DateValue = New Date(CType(0, Long))
        Me.dte011PRINELIN010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte011PRINELIN010F030.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte011PRINELIN010F030.Location = New System.Drawing.Point(110, 11)
        Me.dte011PRINELIN010F030.Name = "dte011PRINELIN010F030"
        Me.dte011PRINELIN010F030.Size = New System.Drawing.Size(113, 24)
        Me.dte011PRINELIN010F030.TabIndex = 0
        '
        'cmb017PRINELIN010F030
        '
        Me.cmb017PRINELIN010F030.ColWidths = New String() {"2", "20"}
        Me.cmb017PRINELIN010F030.DisplayMember = "CMB_CD"
        Me.cmb017PRINELIN010F030.DisplayMemberEx = "CMBCNT_NM"
        Me.cmb017PRINELIN010F030.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb017PRINELIN010F030.DropDownWidth = 184
        Me.cmb017PRINELIN010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb017PRINELIN010F030.FormattingEnabled = True
        Me.cmb017PRINELIN010F030.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb017PRINELIN010F030.Items.AddRange(New Object() {"01", "02"})
        Me.cmb017PRINELIN010F030.LinkControl = "lbl018PRINELIN010F030"
        Me.cmb017PRINELIN010F030.Location = New System.Drawing.Point(444, 38)
        Me.cmb017PRINELIN010F030.MaxLength = 2
        Me.cmb017PRINELIN010F030.Name = "cmb017PRINELIN010F030"
        Me.cmb017PRINELIN010F030.Size = New System.Drawing.Size(42, 23)
        Me.cmb017PRINELIN010F030.TabIndex = 4
        Me.cmb017PRINELIN010F030.ValueMember = "CMB_CD"
        '
        'cmb013PRINELIN010F030
        '
        Me.cmb013PRINELIN010F030.ColWidths = New String() {"2", "20"}
        Me.cmb013PRINELIN010F030.DisplayMember = "CMB_CD"
        Me.cmb013PRINELIN010F030.DisplayMemberEx = "CMBCNT_NM"
        Me.cmb013PRINELIN010F030.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb013PRINELIN010F030.DropDownWidth = 184
        Me.cmb013PRINELIN010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb013PRINELIN010F030.FormattingEnabled = True
        Me.cmb013PRINELIN010F030.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb013PRINELIN010F030.Items.AddRange(New Object() {"01", "02"})
        Me.cmb013PRINELIN010F030.LinkControl = "lbl014PRINELIN010F030"
        Me.cmb013PRINELIN010F030.Location = New System.Drawing.Point(444, 12)
        Me.cmb013PRINELIN010F030.MaxLength = 2
        Me.cmb013PRINELIN010F030.Name = "cmb013PRINELIN010F030"
        Me.cmb013PRINELIN010F030.Size = New System.Drawing.Size(42, 23)
        Me.cmb013PRINELIN010F030.TabIndex = 3
        Me.cmb013PRINELIN010F030.ValueMember = "CMB_CD"
        '
        'cmb035PRINELIN010F030
        '
        Me.cmb035PRINELIN010F030.ColWidths = New String() {"2", "20"}
        Me.cmb035PRINELIN010F030.DisplayMember = "KEEPLCT_CD"
        Me.cmb035PRINELIN010F030.DisplayMemberEx = "KEEPLCT_NM"
        Me.cmb035PRINELIN010F030.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb035PRINELIN010F030.DropDownWidth = 184
        Me.cmb035PRINELIN010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb035PRINELIN010F030.FormattingEnabled = True
        Me.cmb035PRINELIN010F030.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb035PRINELIN010F030.LinkControl = "lbl036PRINELIN010F030"
        Me.cmb035PRINELIN010F030.Location = New System.Drawing.Point(891, 38)
        Me.cmb035PRINELIN010F030.MaxLength = 2
        Me.cmb035PRINELIN010F030.Name = "cmb035PRINELIN010F030"
        Me.cmb035PRINELIN010F030.Size = New System.Drawing.Size(42, 23)
        Me.cmb035PRINELIN010F030.TabIndex = 13
        Me.cmb035PRINELIN010F030.ValueMember = "KEEPLCT_CD"
        '
        'cmb027PRINELIN010F030
        '
        Me.cmb027PRINELIN010F030.ColWidths = New String() {"2", "20"}
        Me.cmb027PRINELIN010F030.DisplayMember = "MNGSTATUS_CD"
        Me.cmb027PRINELIN010F030.DisplayMemberEx = "MNGSTATUS_NM"
        Me.cmb027PRINELIN010F030.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb027PRINELIN010F030.DropDownWidth = 184
        Me.cmb027PRINELIN010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb027PRINELIN010F030.FormattingEnabled = True
        Me.cmb027PRINELIN010F030.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb027PRINELIN010F030.LinkControl = "lbl028PRINELIN010F030"
        Me.cmb027PRINELIN010F030.Location = New System.Drawing.Point(891, 12)
        Me.cmb027PRINELIN010F030.MaxLength = 2
        Me.cmb027PRINELIN010F030.Name = "cmb027PRINELIN010F030"
        Me.cmb027PRINELIN010F030.Size = New System.Drawing.Size(42, 23)
        Me.cmb027PRINELIN010F030.TabIndex = 12
        Me.cmb027PRINELIN010F030.ValueMember = "MNGSTATUS_CD"
        '
        'lbl018PRINELIN010F030
        '
        Me.lbl018PRINELIN010F030.AutoEllipsis = True
        Me.lbl018PRINELIN010F030.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl018PRINELIN010F030.Location = New System.Drawing.Point(489, 38)
        Me.lbl018PRINELIN010F030.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl018PRINELIN010F030.Name = "lbl018PRINELIN010F030"
        Me.lbl018PRINELIN010F030.Size = New System.Drawing.Size(170, 23)
        Me.lbl018PRINELIN010F030.TabIndex = 999
        Me.lbl018PRINELIN010F030.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl014PRINELIN010F030
        '
        Me.lbl014PRINELIN010F030.AutoEllipsis = True
        Me.lbl014PRINELIN010F030.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl014PRINELIN010F030.Location = New System.Drawing.Point(489, 12)
        Me.lbl014PRINELIN010F030.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl014PRINELIN010F030.Name = "lbl014PRINELIN010F030"
        Me.lbl014PRINELIN010F030.Size = New System.Drawing.Size(170, 23)
        Me.lbl014PRINELIN010F030.TabIndex = 999
        Me.lbl014PRINELIN010F030.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk040PRINELIN010F030
        '
        Me.chk040PRINELIN010F030.Location = New System.Drawing.Point(676, 92)
        Me.chk040PRINELIN010F030.Name = "chk040PRINELIN010F030"
        Me.chk040PRINELIN010F030.Size = New System.Drawing.Size(107, 19)
        Me.chk040PRINELIN010F030.TabIndex = 10
        Me.chk040PRINELIN010F030.Text = "ててててて"
        Me.chk040PRINELIN010F030.UseVisualStyleBackColor = True
        '
        'chk031PRINELIN010F030
        '
        Me.chk031PRINELIN010F030.Location = New System.Drawing.Point(676, 66)
        Me.chk031PRINELIN010F030.Name = "chk031PRINELIN010F030"
        Me.chk031PRINELIN010F030.Size = New System.Drawing.Size(107, 19)
        Me.chk031PRINELIN010F030.TabIndex = 9
        Me.chk031PRINELIN010F030.Text = "つつつつつ"
        Me.chk031PRINELIN010F030.UseVisualStyleBackColor = True
        '
        'chk023PRINELIN010F030
        '
        Me.chk023PRINELIN010F030.Location = New System.Drawing.Point(676, 40)
        Me.chk023PRINELIN010F030.Name = "chk023PRINELIN010F030"
        Me.chk023PRINELIN010F030.Size = New System.Drawing.Size(107, 19)
        Me.chk023PRINELIN010F030.TabIndex = 8
        Me.chk023PRINELIN010F030.Text = "ちちちちち"
        Me.chk023PRINELIN010F030.UseVisualStyleBackColor = True
        '
        'chk015PRINELIN010F030
        '
        Me.chk015PRINELIN010F030.Location = New System.Drawing.Point(676, 14)
        Me.chk015PRINELIN010F030.Name = "chk015PRINELIN010F030"
        Me.chk015PRINELIN010F030.Size = New System.Drawing.Size(107, 19)
        Me.chk015PRINELIN010F030.TabIndex = 7
        Me.chk015PRINELIN010F030.Text = "たたたたた"
        Me.chk015PRINELIN010F030.UseVisualStyleBackColor = True
        '
        'lbl024PRINELIN010F030
        '
        Me.lbl024PRINELIN010F030.AutoSize = True
        Me.lbl024PRINELIN010F030.ForeColor = System.Drawing.Color.Blue
        Me.lbl024PRINELIN010F030.Location = New System.Drawing.Point(798, 68)
        Me.lbl024PRINELIN010F030.Name = "lbl024PRINELIN010F030"
        Me.lbl024PRINELIN010F030.Size = New System.Drawing.Size(87, 15)
        Me.lbl024PRINELIN010F030.TabIndex = 999
        Me.lbl024PRINELIN010F030.Text = "初回受領日"
        '
        'lbl029PRINELIN010F030
        '
        Me.lbl029PRINELIN010F030.AutoSize = True
        Me.lbl029PRINELIN010F030.Location = New System.Drawing.Point(351, 94)
        Me.lbl029PRINELIN010F030.Name = "lbl029PRINELIN010F030"
        Me.lbl029PRINELIN010F030.Size = New System.Drawing.Size(87, 15)
        Me.lbl029PRINELIN010F030.TabIndex = 999
        Me.lbl029PRINELIN010F030.Text = "ととととと"
        '
        'lbl021PRINELIN010F030
        '
        Me.lbl021PRINELIN010F030.AutoSize = True
        Me.lbl021PRINELIN010F030.Location = New System.Drawing.Point(351, 68)
        Me.lbl021PRINELIN010F030.Name = "lbl021PRINELIN010F030"
        Me.lbl021PRINELIN010F030.Size = New System.Drawing.Size(87, 15)
        Me.lbl021PRINELIN010F030.TabIndex = 999
        Me.lbl021PRINELIN010F030.Text = "ててててて"
        '
        'lbl016PRINELIN010F030
        '
        Me.lbl016PRINELIN010F030.AutoSize = True
        Me.lbl016PRINELIN010F030.Location = New System.Drawing.Point(351, 42)
        Me.lbl016PRINELIN010F030.Name = "lbl016PRINELIN010F030"
        Me.lbl016PRINELIN010F030.Size = New System.Drawing.Size(87, 15)
        Me.lbl016PRINELIN010F030.TabIndex = 999
        Me.lbl016PRINELIN010F030.Text = "ききききき"
        '
        'lbl012PRINELIN010F030
        '
        Me.lbl012PRINELIN010F030.AutoSize = True
        Me.lbl012PRINELIN010F030.Location = New System.Drawing.Point(351, 16)
        Me.lbl012PRINELIN010F030.Name = "lbl012PRINELIN010F030"
        Me.lbl012PRINELIN010F030.Size = New System.Drawing.Size(87, 15)
        Me.lbl012PRINELIN010F030.TabIndex = 999
        Me.lbl012PRINELIN010F030.Text = "かかかかか"
        '
        'lbl034PRINELIN010F030
        '
        Me.lbl034PRINELIN010F030.AutoSize = True
        Me.lbl034PRINELIN010F030.Location = New System.Drawing.Point(798, 42)
        Me.lbl034PRINELIN010F030.Name = "lbl034PRINELIN010F030"
        Me.lbl034PRINELIN010F030.Size = New System.Drawing.Size(71, 15)
        Me.lbl034PRINELIN010F030.TabIndex = 999
        Me.lbl034PRINELIN010F030.Text = "保管場所"
        '
        'lbl026PRINELIN010F030
        '
        Me.lbl026PRINELIN010F030.AutoSize = True
        Me.lbl026PRINELIN010F030.ForeColor = System.Drawing.Color.Blue
        Me.lbl026PRINELIN010F030.Location = New System.Drawing.Point(798, 16)
        Me.lbl026PRINELIN010F030.Name = "lbl026PRINELIN010F030"
        Me.lbl026PRINELIN010F030.Size = New System.Drawing.Size(71, 15)
        Me.lbl026PRINELIN010F030.TabIndex = 999
        Me.lbl026PRINELIN010F030.Text = "管理状況"
        '
        'lbl044PRINELIN010F030
        '
        Me.lbl044PRINELIN010F030.AutoSize = True
        Me.lbl044PRINELIN010F030.Location = New System.Drawing.Point(17, 120)
        Me.lbl044PRINELIN010F030.Name = "lbl044PRINELIN010F030"
        Me.lbl044PRINELIN010F030.Size = New System.Drawing.Size(71, 15)
        Me.lbl044PRINELIN010F030.TabIndex = 999
        Me.lbl044PRINELIN010F030.Text = "コメント"
        '
        'lbl019PRINELIN010F030
        '
        Me.lbl019PRINELIN010F030.AutoSize = True
        Me.lbl019PRINELIN010F030.Location = New System.Drawing.Point(17, 42)
        Me.lbl019PRINELIN010F030.Name = "lbl019PRINELIN010F030"
        Me.lbl019PRINELIN010F030.Size = New System.Drawing.Size(87, 15)
        Me.lbl019PRINELIN010F030.TabIndex = 999
        Me.lbl019PRINELIN010F030.Text = "えええええ"
        '
        'lbl010PRINELIN010F030
        '
        Me.lbl010PRINELIN010F030.AutoSize = True
        Me.lbl010PRINELIN010F030.Location = New System.Drawing.Point(17, 16)
        Me.lbl010PRINELIN010F030.Name = "lbl010PRINELIN010F030"
        Me.lbl010PRINELIN010F030.Size = New System.Drawing.Size(87, 15)
        Me.lbl010PRINELIN010F030.TabIndex = 999
        Me.lbl010PRINELIN010F030.Text = "ううううう"
        '
        'lbl036PRINELIN010F030
        '
        Me.lbl036PRINELIN010F030.AutoEllipsis = True
        Me.lbl036PRINELIN010F030.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl036PRINELIN010F030.Location = New System.Drawing.Point(936, 38)
        Me.lbl036PRINELIN010F030.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl036PRINELIN010F030.Name = "lbl036PRINELIN010F030"
        Me.lbl036PRINELIN010F030.Size = New System.Drawing.Size(170, 23)
        Me.lbl036PRINELIN010F030.TabIndex = 999
        Me.lbl036PRINELIN010F030.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl028PRINELIN010F030
        '
        Me.lbl028PRINELIN010F030.AutoEllipsis = True
        Me.lbl028PRINELIN010F030.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl028PRINELIN010F030.Location = New System.Drawing.Point(936, 12)
        Me.lbl028PRINELIN010F030.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl028PRINELIN010F030.Name = "lbl028PRINELIN010F030"
        Me.lbl028PRINELIN010F030.Size = New System.Drawing.Size(170, 23)
        Me.lbl028PRINELIN010F030.TabIndex = 999
        Me.lbl028PRINELIN010F030.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl007PRINELIN010F030
        '
        Me.lbl007PRINELIN010F030.AutoEllipsis = True
        Me.lbl007PRINELIN010F030.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl007PRINELIN010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl007PRINELIN010F030.Location = New System.Drawing.Point(954, 67)
        Me.lbl007PRINELIN010F030.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl007PRINELIN010F030.Name = "lbl007PRINELIN010F030"
        Me.lbl007PRINELIN010F030.Size = New System.Drawing.Size(168, 23)
        Me.lbl007PRINELIN010F030.TabIndex = 999
        Me.lbl007PRINELIN010F030.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl006PRINELIN010F030
        '
        Me.lbl006PRINELIN010F030.AutoEllipsis = True
        Me.lbl006PRINELIN010F030.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl006PRINELIN010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl006PRINELIN010F030.Location = New System.Drawing.Point(687, 5)
        Me.lbl006PRINELIN010F030.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl006PRINELIN010F030.Name = "lbl006PRINELIN010F030"
        Me.lbl006PRINELIN010F030.Size = New System.Drawing.Size(178, 30)
        Me.lbl006PRINELIN010F030.TabIndex = 999
        Me.lbl006PRINELIN010F030.Text = "区分３４５１２"
        Me.lbl006PRINELIN010F030.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl005PRINELIN010F030
        '
        Me.lbl005PRINELIN010F030.AutoEllipsis = True
        Me.lbl005PRINELIN010F030.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl005PRINELIN010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl005PRINELIN010F030.Location = New System.Drawing.Point(506, 5)
        Me.lbl005PRINELIN010F030.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl005PRINELIN010F030.Name = "lbl005PRINELIN010F030"
        Me.lbl005PRINELIN010F030.Size = New System.Drawing.Size(178, 30)
        Me.lbl005PRINELIN010F030.TabIndex = 999
        Me.lbl005PRINELIN010F030.Text = "区分３４５６１"
        Me.lbl005PRINELIN010F030.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl004PRINELIN010F030
        '
        Me.lbl004PRINELIN010F030.AutoEllipsis = True
        Me.lbl004PRINELIN010F030.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl004PRINELIN010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl004PRINELIN010F030.Location = New System.Drawing.Point(325, 5)
        Me.lbl004PRINELIN010F030.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl004PRINELIN010F030.Name = "lbl004PRINELIN010F030"
        Me.lbl004PRINELIN010F030.Size = New System.Drawing.Size(178, 30)
        Me.lbl004PRINELIN010F030.TabIndex = 999
        Me.lbl004PRINELIN010F030.Text = "診療録１２３４"
        Me.lbl004PRINELIN010F030.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl047PRINELIN010F030
        '
        Me.lbl047PRINELIN010F030.AutoSize = True
        Me.lbl047PRINELIN010F030.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl047PRINELIN010F030.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl047PRINELIN010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl047PRINELIN010F030.Location = New System.Drawing.Point(37, 289)
        Me.lbl047PRINELIN010F030.Name = "lbl047PRINELIN010F030"
        Me.lbl047PRINELIN010F030.Size = New System.Drawing.Size(116, 21)
        Me.lbl047PRINELIN010F030.TabIndex = 999
        Me.lbl047PRINELIN010F030.Text = "分冊先情報"
        '
        'cmb081PRINELIN010F030
        '
        Me.cmb081PRINELIN010F030.ColWidths = New String() {"8", "40"}
        Me.cmb081PRINELIN010F030.DisplayMember = "STAFF_CD"
        Me.cmb081PRINELIN010F030.DisplayMemberEx = "STAFF_NM"
        Me.cmb081PRINELIN010F030.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb081PRINELIN010F030.DropDownWidth = 224
        Me.cmb081PRINELIN010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb081PRINELIN010F030.FormattingEnabled = True
        Me.cmb081PRINELIN010F030.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb081PRINELIN010F030.Items.AddRange(New Object() {"01", "02"})
        Me.cmb081PRINELIN010F030.LinkControl = "lbl082PRINELIN010F030"
        Me.cmb081PRINELIN010F030.Location = New System.Drawing.Point(891, 107)
        Me.cmb081PRINELIN010F030.MaxLength = 8
        Me.cmb081PRINELIN010F030.Name = "cmb081PRINELIN010F030"
        Me.cmb081PRINELIN010F030.Size = New System.Drawing.Size(90, 23)
        Me.cmb081PRINELIN010F030.StaffCombo = True
        Me.cmb081PRINELIN010F030.TabIndex = 16
        Me.cmb081PRINELIN010F030.ValueMember = "STAFF_CD"
        '
        'lbl082PRINELIN010F030
        '
        Me.lbl082PRINELIN010F030.AutoEllipsis = True
        Me.lbl082PRINELIN010F030.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl082PRINELIN010F030.Location = New System.Drawing.Point(984, 107)
        Me.lbl082PRINELIN010F030.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl082PRINELIN010F030.Name = "lbl082PRINELIN010F030"
        Me.lbl082PRINELIN010F030.Size = New System.Drawing.Size(130, 23)
        Me.lbl082PRINELIN010F030.TabIndex = 1016
        Me.lbl082PRINELIN010F030.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb077PRINELIN010F030
        '
        Me.cmb077PRINELIN010F030.ColWidths = New String() {"8", "40"}
        Me.cmb077PRINELIN010F030.DisplayMember = "STAFF_CD"
        Me.cmb077PRINELIN010F030.DisplayMemberEx = "STAFF_NM"
        Me.cmb077PRINELIN010F030.DoctorFlg = True
        Me.cmb077PRINELIN010F030.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb077PRINELIN010F030.DropDownWidth = 224
        Me.cmb077PRINELIN010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb077PRINELIN010F030.FormattingEnabled = True
        Me.cmb077PRINELIN010F030.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb077PRINELIN010F030.Items.AddRange(New Object() {"01", "02"})
        Me.cmb077PRINELIN010F030.LinkControl = "lbl078PRINELIN010F030"
        Me.cmb077PRINELIN010F030.Location = New System.Drawing.Point(110, 55)
        Me.cmb077PRINELIN010F030.MaxLength = 8
        Me.cmb077PRINELIN010F030.Name = "cmb077PRINELIN010F030"
        Me.cmb077PRINELIN010F030.Size = New System.Drawing.Size(86, 23)
        Me.cmb077PRINELIN010F030.StaffCombo = True
        Me.cmb077PRINELIN010F030.TabIndex = 2
        Me.cmb077PRINELIN010F030.ValueMember = "STAFF_CD"
        '
        'lbl078PRINELIN010F030
        '
        Me.lbl078PRINELIN010F030.AutoEllipsis = True
        Me.lbl078PRINELIN010F030.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl078PRINELIN010F030.Location = New System.Drawing.Point(199, 55)
        Me.lbl078PRINELIN010F030.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl078PRINELIN010F030.Name = "lbl078PRINELIN010F030"
        Me.lbl078PRINELIN010F030.Size = New System.Drawing.Size(130, 23)
        Me.lbl078PRINELIN010F030.TabIndex = 1014
        Me.lbl078PRINELIN010F030.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dte072PRINELIN010F030
        '
        Me.dte072PRINELIN010F030.DateValue = New Date(CType(0, Long))
        Me.dte072PRINELIN010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte072PRINELIN010F030.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte072PRINELIN010F030.Location = New System.Drawing.Point(891, 80)
        Me.dte072PRINELIN010F030.Name = "dte072PRINELIN010F030"
        Me.dte072PRINELIN010F030.Size = New System.Drawing.Size(113, 24)
        Me.dte072PRINELIN010F030.TabIndex = 15
        '
        'lbl071PRINELIN010F030
        '
        Me.lbl071PRINELIN010F030.AutoSize = True
        Me.lbl071PRINELIN010F030.Location = New System.Drawing.Point(798, 85)
        Me.lbl071PRINELIN010F030.Name = "lbl071PRINELIN010F030"
        Me.lbl071PRINELIN010F030.Size = New System.Drawing.Size(87, 15)
        Me.lbl071PRINELIN010F030.TabIndex = 1007
        Me.lbl071PRINELIN010F030.Text = "最終受領日"
        '
        'dte059PRINELIN010F030
        '
        Me.dte059PRINELIN010F030.DateValue = New Date(CType(0, Long))
        Me.dte059PRINELIN010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte059PRINELIN010F030.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte059PRINELIN010F030.Location = New System.Drawing.Point(110, 28)
        Me.dte059PRINELIN010F030.Name = "dte059PRINELIN010F030"
        Me.dte059PRINELIN010F030.Size = New System.Drawing.Size(113, 24)
        Me.dte059PRINELIN010F030.TabIndex = 1
        '
        'dte064PRINELIN010F030
        '
        Me.dte064PRINELIN010F030.DateValue = New Date(CType(0, Long))
        Me.dte064PRINELIN010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte064PRINELIN010F030.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte064PRINELIN010F030.Location = New System.Drawing.Point(891, 54)
        Me.dte064PRINELIN010F030.Name = "dte064PRINELIN010F030"
        Me.dte064PRINELIN010F030.Size = New System.Drawing.Size(113, 24)
        Me.dte064PRINELIN010F030.TabIndex = 14
        '
        'dte050PRINELIN010F030
        '
        Me.dte050PRINELIN010F030.DateValue = New Date(CType(0, Long))
        Me.dte050PRINELIN010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte050PRINELIN010F030.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte050PRINELIN010F030.Location = New System.Drawing.Point(110, 2)
        Me.dte050PRINELIN010F030.Name = "dte050PRINELIN010F030"
        Me.dte050PRINELIN010F030.Size = New System.Drawing.Size(113, 24)
        Me.dte050PRINELIN010F030.TabIndex = 0
        '
        'cmb056PRINELIN010F030
        '
        Me.cmb056PRINELIN010F030.ColWidths = New String() {"2", "20"}
        Me.cmb056PRINELIN010F030.DisplayMember = "CMB_CD"
        Me.cmb056PRINELIN010F030.DisplayMemberEx = "CMBCNT_NM"
        Me.cmb056PRINELIN010F030.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb056PRINELIN010F030.DropDownWidth = 184
        Me.cmb056PRINELIN010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb056PRINELIN010F030.FormattingEnabled = True
        Me.cmb056PRINELIN010F030.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb056PRINELIN010F030.Items.AddRange(New Object() {"01", "02"})
        Me.cmb056PRINELIN010F030.LinkControl = "lbl057PRINELIN010F030"
        Me.cmb056PRINELIN010F030.Location = New System.Drawing.Point(442, 29)
        Me.cmb056PRINELIN010F030.MaxLength = 2
        Me.cmb056PRINELIN010F030.Name = "cmb056PRINELIN010F030"
        Me.cmb056PRINELIN010F030.Size = New System.Drawing.Size(42, 23)
        Me.cmb056PRINELIN010F030.TabIndex = 4
        Me.cmb056PRINELIN010F030.ValueMember = "CMB_CD"
        '
        'cmb052PRINELIN010F030
        '
        Me.cmb052PRINELIN010F030.ColWidths = New String() {"2", "20"}
        Me.cmb052PRINELIN010F030.DisplayMember = "CMB_CD"
        Me.cmb052PRINELIN010F030.DisplayMemberEx = "CMBCNT_NM"
        Me.cmb052PRINELIN010F030.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb052PRINELIN010F030.DropDownWidth = 184
        Me.cmb052PRINELIN010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb052PRINELIN010F030.FormattingEnabled = True
        Me.cmb052PRINELIN010F030.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb052PRINELIN010F030.Items.AddRange(New Object() {"01", "02"})
        Me.cmb052PRINELIN010F030.LinkControl = "lbl053PRINELIN010F030"
        Me.cmb052PRINELIN010F030.Location = New System.Drawing.Point(442, 3)
        Me.cmb052PRINELIN010F030.MaxLength = 2
        Me.cmb052PRINELIN010F030.Name = "cmb052PRINELIN010F030"
        Me.cmb052PRINELIN010F030.Size = New System.Drawing.Size(42, 23)
        Me.cmb052PRINELIN010F030.TabIndex = 3
        Me.cmb052PRINELIN010F030.ValueMember = "CMB_CD"
        '
        'lbl057PRINELIN010F030
        '
        Me.lbl057PRINELIN010F030.AutoEllipsis = True
        Me.lbl057PRINELIN010F030.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl057PRINELIN010F030.Location = New System.Drawing.Point(487, 29)
        Me.lbl057PRINELIN010F030.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl057PRINELIN010F030.Name = "lbl057PRINELIN010F030"
        Me.lbl057PRINELIN010F030.Size = New System.Drawing.Size(170, 23)
        Me.lbl057PRINELIN010F030.TabIndex = 999
        Me.lbl057PRINELIN010F030.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb074PRINELIN010F030
        '
        Me.cmb074PRINELIN010F030.ColWidths = New String() {"2", "20"}
        Me.cmb074PRINELIN010F030.DisplayMember = "KEEPLCT_CD"
        Me.cmb074PRINELIN010F030.DisplayMemberEx = "KEEPLCT_NM"
        Me.cmb074PRINELIN010F030.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb074PRINELIN010F030.DropDownWidth = 184
        Me.cmb074PRINELIN010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb074PRINELIN010F030.FormattingEnabled = True
        Me.cmb074PRINELIN010F030.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb074PRINELIN010F030.LinkControl = "lbl075PRINELIN010F030"
        Me.cmb074PRINELIN010F030.Location = New System.Drawing.Point(891, 29)
        Me.cmb074PRINELIN010F030.MaxLength = 2
        Me.cmb074PRINELIN010F030.Name = "cmb074PRINELIN010F030"
        Me.cmb074PRINELIN010F030.Size = New System.Drawing.Size(42, 23)
        Me.cmb074PRINELIN010F030.TabIndex = 13
        Me.cmb074PRINELIN010F030.ValueMember = "KEEPLCT_CD"
        '
        'lbl053PRINELIN010F030
        '
        Me.lbl053PRINELIN010F030.AutoEllipsis = True
        Me.lbl053PRINELIN010F030.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl053PRINELIN010F030.Location = New System.Drawing.Point(487, 3)
        Me.lbl053PRINELIN010F030.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl053PRINELIN010F030.Name = "lbl053PRINELIN010F030"
        Me.lbl053PRINELIN010F030.Size = New System.Drawing.Size(170, 23)
        Me.lbl053PRINELIN010F030.TabIndex = 999
        Me.lbl053PRINELIN010F030.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb066PRINELIN010F030
        '
        Me.cmb066PRINELIN010F030.ColWidths = New String() {"2", "20"}
        Me.cmb066PRINELIN010F030.DisplayMember = "MNGSTATUS_CD"
        Me.cmb066PRINELIN010F030.DisplayMemberEx = "MNGSTATUS_NM"
        Me.cmb066PRINELIN010F030.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb066PRINELIN010F030.DropDownWidth = 184
        Me.cmb066PRINELIN010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb066PRINELIN010F030.FormattingEnabled = True
        Me.cmb066PRINELIN010F030.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb066PRINELIN010F030.LinkControl = "lbl067PRINELIN010F030"
        Me.cmb066PRINELIN010F030.Location = New System.Drawing.Point(891, 3)
        Me.cmb066PRINELIN010F030.MaxLength = 2
        Me.cmb066PRINELIN010F030.Name = "cmb066PRINELIN010F030"
        Me.cmb066PRINELIN010F030.Size = New System.Drawing.Size(42, 23)
        Me.cmb066PRINELIN010F030.TabIndex = 12
        Me.cmb066PRINELIN010F030.ValueMember = "MNGSTATUS_CD"
        '
        'chk079PRINELIN010F030
        '
        Me.chk079PRINELIN010F030.Location = New System.Drawing.Point(676, 83)
        Me.chk079PRINELIN010F030.Name = "chk079PRINELIN010F030"
        Me.chk079PRINELIN010F030.Size = New System.Drawing.Size(107, 19)
        Me.chk079PRINELIN010F030.TabIndex = 10
        Me.chk079PRINELIN010F030.Text = "ててててて"
        Me.chk079PRINELIN010F030.UseVisualStyleBackColor = True
        '
        'chk070PRINELIN010F030
        '
        Me.chk070PRINELIN010F030.Location = New System.Drawing.Point(676, 57)
        Me.chk070PRINELIN010F030.Name = "chk070PRINELIN010F030"
        Me.chk070PRINELIN010F030.Size = New System.Drawing.Size(107, 19)
        Me.chk070PRINELIN010F030.TabIndex = 9
        Me.chk070PRINELIN010F030.Text = "つつつつつ"
        Me.chk070PRINELIN010F030.UseVisualStyleBackColor = True
        '
        'chk062PRINELIN010F030
        '
        Me.chk062PRINELIN010F030.Location = New System.Drawing.Point(676, 31)
        Me.chk062PRINELIN010F030.Name = "chk062PRINELIN010F030"
        Me.chk062PRINELIN010F030.Size = New System.Drawing.Size(107, 19)
        Me.chk062PRINELIN010F030.TabIndex = 8
        Me.chk062PRINELIN010F030.Text = "ちちちちち"
        Me.chk062PRINELIN010F030.UseVisualStyleBackColor = True
        '
        'chk054PRINELIN010F030
        '
        Me.chk054PRINELIN010F030.Location = New System.Drawing.Point(676, 5)
        Me.chk054PRINELIN010F030.Name = "chk054PRINELIN010F030"
        Me.chk054PRINELIN010F030.Size = New System.Drawing.Size(107, 19)
        Me.chk054PRINELIN010F030.TabIndex = 7
        Me.chk054PRINELIN010F030.Text = "たたたたた"
        Me.chk054PRINELIN010F030.UseVisualStyleBackColor = True
        '
        'lbl063PRINELIN010F030
        '
        Me.lbl063PRINELIN010F030.AutoSize = True
        Me.lbl063PRINELIN010F030.ForeColor = System.Drawing.Color.Blue
        Me.lbl063PRINELIN010F030.Location = New System.Drawing.Point(798, 59)
        Me.lbl063PRINELIN010F030.Name = "lbl063PRINELIN010F030"
        Me.lbl063PRINELIN010F030.Size = New System.Drawing.Size(87, 15)
        Me.lbl063PRINELIN010F030.TabIndex = 999
        Me.lbl063PRINELIN010F030.Text = "初回受領日"
        '
        'lbl068PRINELIN010F030
        '
        Me.lbl068PRINELIN010F030.AutoSize = True
        Me.lbl068PRINELIN010F030.Location = New System.Drawing.Point(351, 85)
        Me.lbl068PRINELIN010F030.Name = "lbl068PRINELIN010F030"
        Me.lbl068PRINELIN010F030.Size = New System.Drawing.Size(87, 15)
        Me.lbl068PRINELIN010F030.TabIndex = 999
        Me.lbl068PRINELIN010F030.Text = "自由スト２"
        '
        'lbl060PRINELIN010F030
        '
        Me.lbl060PRINELIN010F030.AutoSize = True
        Me.lbl060PRINELIN010F030.Location = New System.Drawing.Point(351, 59)
        Me.lbl060PRINELIN010F030.Name = "lbl060PRINELIN010F030"
        Me.lbl060PRINELIN010F030.Size = New System.Drawing.Size(87, 15)
        Me.lbl060PRINELIN010F030.TabIndex = 999
        Me.lbl060PRINELIN010F030.Text = "自由テキ１"
        '
        'lbl055PRINELIN010F030
        '
        Me.lbl055PRINELIN010F030.AutoSize = True
        Me.lbl055PRINELIN010F030.Location = New System.Drawing.Point(351, 33)
        Me.lbl055PRINELIN010F030.Name = "lbl055PRINELIN010F030"
        Me.lbl055PRINELIN010F030.Size = New System.Drawing.Size(87, 15)
        Me.lbl055PRINELIN010F030.TabIndex = 999
        Me.lbl055PRINELIN010F030.Text = "自由コン２"
        '
        'lbl051PRINELIN010F030
        '
        Me.lbl051PRINELIN010F030.AutoSize = True
        Me.lbl051PRINELIN010F030.Location = New System.Drawing.Point(351, 7)
        Me.lbl051PRINELIN010F030.Name = "lbl051PRINELIN010F030"
        Me.lbl051PRINELIN010F030.Size = New System.Drawing.Size(87, 15)
        Me.lbl051PRINELIN010F030.TabIndex = 999
        Me.lbl051PRINELIN010F030.Text = "自由コンボ"
        '
        'lbl073PRINELIN010F030
        '
        Me.lbl073PRINELIN010F030.AutoSize = True
        Me.lbl073PRINELIN010F030.Location = New System.Drawing.Point(798, 33)
        Me.lbl073PRINELIN010F030.Name = "lbl073PRINELIN010F030"
        Me.lbl073PRINELIN010F030.Size = New System.Drawing.Size(71, 15)
        Me.lbl073PRINELIN010F030.TabIndex = 999
        Me.lbl073PRINELIN010F030.Text = "保管場所"
        '
        'lbl065PRINELIN010F030
        '
        Me.lbl065PRINELIN010F030.AutoSize = True
        Me.lbl065PRINELIN010F030.ForeColor = System.Drawing.Color.Blue
        Me.lbl065PRINELIN010F030.Location = New System.Drawing.Point(798, 7)
        Me.lbl065PRINELIN010F030.Name = "lbl065PRINELIN010F030"
        Me.lbl065PRINELIN010F030.Size = New System.Drawing.Size(71, 15)
        Me.lbl065PRINELIN010F030.TabIndex = 999
        Me.lbl065PRINELIN010F030.Text = "管理状況"
        '
        'lbl083PRINELIN010F030
        '
        Me.lbl083PRINELIN010F030.AutoSize = True
        Me.lbl083PRINELIN010F030.Location = New System.Drawing.Point(17, 111)
        Me.lbl083PRINELIN010F030.Name = "lbl083PRINELIN010F030"
        Me.lbl083PRINELIN010F030.Size = New System.Drawing.Size(71, 15)
        Me.lbl083PRINELIN010F030.TabIndex = 999
        Me.lbl083PRINELIN010F030.Text = "コメント"
        '
        'lbl058PRINELIN010F030
        '
        Me.lbl058PRINELIN010F030.AutoSize = True
        Me.lbl058PRINELIN010F030.Location = New System.Drawing.Point(17, 33)
        Me.lbl058PRINELIN010F030.Name = "lbl058PRINELIN010F030"
        Me.lbl058PRINELIN010F030.Size = New System.Drawing.Size(55, 15)
        Me.lbl058PRINELIN010F030.TabIndex = 999
        Me.lbl058PRINELIN010F030.Text = "日付２"
        '
        'lbl049PRINELIN010F030
        '
        Me.lbl049PRINELIN010F030.AutoSize = True
        Me.lbl049PRINELIN010F030.Location = New System.Drawing.Point(17, 7)
        Me.lbl049PRINELIN010F030.Name = "lbl049PRINELIN010F030"
        Me.lbl049PRINELIN010F030.Size = New System.Drawing.Size(55, 15)
        Me.lbl049PRINELIN010F030.TabIndex = 999
        Me.lbl049PRINELIN010F030.Text = "日付１"
        '
        'lbl075PRINELIN010F030
        '
        Me.lbl075PRINELIN010F030.AutoEllipsis = True
        Me.lbl075PRINELIN010F030.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl075PRINELIN010F030.Location = New System.Drawing.Point(936, 29)
        Me.lbl075PRINELIN010F030.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl075PRINELIN010F030.Name = "lbl075PRINELIN010F030"
        Me.lbl075PRINELIN010F030.Size = New System.Drawing.Size(170, 23)
        Me.lbl075PRINELIN010F030.TabIndex = 18
        Me.lbl075PRINELIN010F030.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl067PRINELIN010F030
        '
        Me.lbl067PRINELIN010F030.AutoEllipsis = True
        Me.lbl067PRINELIN010F030.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl067PRINELIN010F030.Location = New System.Drawing.Point(936, 3)
        Me.lbl067PRINELIN010F030.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl067PRINELIN010F030.Name = "lbl067PRINELIN010F030"
        Me.lbl067PRINELIN010F030.Size = New System.Drawing.Size(170, 23)
        Me.lbl067PRINELIN010F030.TabIndex = 999
        Me.lbl067PRINELIN010F030.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnl001PRINELIN010F030
        '
        Me.pnl001PRINELIN010F030.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl001PRINELIN010F030.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnl001PRINELIN010F030.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl001PRINELIN010F030.Controls.Add(Me.lbl003PRINELIN010F030)
        Me.pnl001PRINELIN010F030.Controls.Add(Me.lbl004PRINELIN010F030)
        Me.pnl001PRINELIN010F030.Controls.Add(Me.btn002PRINELIN010F030)
        Me.pnl001PRINELIN010F030.Controls.Add(Me.lbl005PRINELIN010F030)
        Me.pnl001PRINELIN010F030.Controls.Add(Me.lbl006PRINELIN010F030)
        Me.pnl001PRINELIN010F030.Location = New System.Drawing.Point(2, 59)
        Me.pnl001PRINELIN010F030.Name = "pnl001PRINELIN010F030"
        Me.pnl001PRINELIN010F030.Size = New System.Drawing.Size(872, 43)
        Me.pnl001PRINELIN010F030.TabIndex = 999
        '
        'lbl003PRINELIN010F030
        '
        Me.lbl003PRINELIN010F030.AutoEllipsis = True
        Me.lbl003PRINELIN010F030.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl003PRINELIN010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl003PRINELIN010F030.Location = New System.Drawing.Point(144, 5)
        Me.lbl003PRINELIN010F030.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl003PRINELIN010F030.Name = "lbl003PRINELIN010F030"
        Me.lbl003PRINELIN010F030.Size = New System.Drawing.Size(178, 30)
        Me.lbl003PRINELIN010F030.TabIndex = 999
        Me.lbl003PRINELIN010F030.Text = "１２３４５６７"
        Me.lbl003PRINELIN010F030.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn002PRINELIN010F030
        '
        Me.btn002PRINELIN010F030.BackColor = System.Drawing.SystemColors.Control
        Me.btn002PRINELIN010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn002PRINELIN010F030.Location = New System.Drawing.Point(3, 3)
        Me.btn002PRINELIN010F030.Name = "btn002PRINELIN010F030"
        Me.btn002PRINELIN010F030.Size = New System.Drawing.Size(138, 34)
        Me.btn002PRINELIN010F030.TabIndex = 999
        Me.btn002PRINELIN010F030.TabStop = False
        Me.btn002PRINELIN010F030.Text = "0000000001"
        Me.btn002PRINELIN010F030.UseVisualStyleBackColor = True
        '
        'lbl046PRINELIN010F030
        '
        Me.lbl046PRINELIN010F030.AutoSize = True
        Me.lbl046PRINELIN010F030.BackColor = System.Drawing.SystemColors.Control
        Me.lbl046PRINELIN010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl046PRINELIN010F030.ForeColor = System.Drawing.Color.Black
        Me.lbl046PRINELIN010F030.Location = New System.Drawing.Point(5, 290)
        Me.lbl046PRINELIN010F030.Name = "lbl046PRINELIN010F030"
        Me.lbl046PRINELIN010F030.Size = New System.Drawing.Size(30, 19)
        Me.lbl046PRINELIN010F030.TabIndex = 999
        Me.lbl046PRINELIN010F030.Text = "＋"
        '
        'pnl048PRINELIN010F030
        '
        Me.pnl048PRINELIN010F030.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnl048PRINELIN010F030.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl048PRINELIN010F030.Controls.Add(Me.btn080PRINELIN010F030)
        Me.pnl048PRINELIN010F030.Controls.Add(Me.txt069PRINELIN010F030)
        Me.pnl048PRINELIN010F030.Controls.Add(Me.txt084PRINELIN010F030)
        Me.pnl048PRINELIN010F030.Controls.Add(Me.txt061PRINELIN010F030)
        Me.pnl048PRINELIN010F030.Controls.Add(Me.btn076PRINELIN010F030)
        Me.pnl048PRINELIN010F030.Controls.Add(Me.cmb081PRINELIN010F030)
        Me.pnl048PRINELIN010F030.Controls.Add(Me.lbl049PRINELIN010F030)
        Me.pnl048PRINELIN010F030.Controls.Add(Me.lbl082PRINELIN010F030)
        Me.pnl048PRINELIN010F030.Controls.Add(Me.lbl067PRINELIN010F030)
        Me.pnl048PRINELIN010F030.Controls.Add(Me.cmb077PRINELIN010F030)
        Me.pnl048PRINELIN010F030.Controls.Add(Me.lbl075PRINELIN010F030)
        Me.pnl048PRINELIN010F030.Controls.Add(Me.lbl078PRINELIN010F030)
        Me.pnl048PRINELIN010F030.Controls.Add(Me.lbl058PRINELIN010F030)
        Me.pnl048PRINELIN010F030.Controls.Add(Me.lbl083PRINELIN010F030)
        Me.pnl048PRINELIN010F030.Controls.Add(Me.lbl065PRINELIN010F030)
        Me.pnl048PRINELIN010F030.Controls.Add(Me.dte072PRINELIN010F030)
        Me.pnl048PRINELIN010F030.Controls.Add(Me.lbl073PRINELIN010F030)
        Me.pnl048PRINELIN010F030.Controls.Add(Me.lbl071PRINELIN010F030)
        Me.pnl048PRINELIN010F030.Controls.Add(Me.lbl051PRINELIN010F030)
        Me.pnl048PRINELIN010F030.Controls.Add(Me.dte059PRINELIN010F030)
        Me.pnl048PRINELIN010F030.Controls.Add(Me.lbl055PRINELIN010F030)
        Me.pnl048PRINELIN010F030.Controls.Add(Me.dte064PRINELIN010F030)
        Me.pnl048PRINELIN010F030.Controls.Add(Me.lbl060PRINELIN010F030)
        Me.pnl048PRINELIN010F030.Controls.Add(Me.dte050PRINELIN010F030)
        Me.pnl048PRINELIN010F030.Controls.Add(Me.lbl068PRINELIN010F030)
        Me.pnl048PRINELIN010F030.Controls.Add(Me.cmb056PRINELIN010F030)
        Me.pnl048PRINELIN010F030.Controls.Add(Me.lbl063PRINELIN010F030)
        Me.pnl048PRINELIN010F030.Controls.Add(Me.cmb052PRINELIN010F030)
        Me.pnl048PRINELIN010F030.Controls.Add(Me.lbl057PRINELIN010F030)
        Me.pnl048PRINELIN010F030.Controls.Add(Me.chk054PRINELIN010F030)
        Me.pnl048PRINELIN010F030.Controls.Add(Me.cmb074PRINELIN010F030)
        Me.pnl048PRINELIN010F030.Controls.Add(Me.chk062PRINELIN010F030)
        Me.pnl048PRINELIN010F030.Controls.Add(Me.lbl053PRINELIN010F030)
        Me.pnl048PRINELIN010F030.Controls.Add(Me.chk070PRINELIN010F030)
        Me.pnl048PRINELIN010F030.Controls.Add(Me.chk079PRINELIN010F030)
        Me.pnl048PRINELIN010F030.Controls.Add(Me.cmb066PRINELIN010F030)
        Me.pnl048PRINELIN010F030.Location = New System.Drawing.Point(2, 312)
        Me.pnl048PRINELIN010F030.Name = "pnl048PRINELIN010F030"
        Me.pnl048PRINELIN010F030.Size = New System.Drawing.Size(1135, 136)
        Me.pnl048PRINELIN010F030.TabIndex = 1
        '
        'btn080PRINELIN010F030
        '
        Me.btn080PRINELIN010F030.BackColor = System.Drawing.SystemColors.Control
        Me.btn080PRINELIN010F030.ButtonText = "受領者"
        Me.btn080PRINELIN010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn080PRINELIN010F030.Location = New System.Drawing.Point(799, 107)
        Me.btn080PRINELIN010F030.Name = "btn080PRINELIN010F030"
        Me.btn080PRINELIN010F030.Size = New System.Drawing.Size(85, 23)
        Me.btn080PRINELIN010F030.TabIndex = 999
        Me.btn080PRINELIN010F030.TabStop = False
        '
        'txt069PRINELIN010F030
        '
        Me.txt069PRINELIN010F030.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt069PRINELIN010F030.Location = New System.Drawing.Point(442, 82)
        Me.txt069PRINELIN010F030.MaxLength = 10
        Me.txt069PRINELIN010F030.Name = "txt069PRINELIN010F030"
        Me.txt069PRINELIN010F030.Size = New System.Drawing.Size(177, 22)
        Me.txt069PRINELIN010F030.TabIndex = 6
        '
        'txt084PRINELIN010F030
        '
        Me.txt084PRINELIN010F030.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt084PRINELIN010F030.Location = New System.Drawing.Point(110, 108)
        Me.txt084PRINELIN010F030.MaxLength = 100
        Me.txt084PRINELIN010F030.Name = "txt084PRINELIN010F030"
        Me.txt084PRINELIN010F030.Size = New System.Drawing.Size(679, 22)
        Me.txt084PRINELIN010F030.TabIndex = 11
        '
        'txt061PRINELIN010F030
        '
        Me.txt061PRINELIN010F030.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt061PRINELIN010F030.Location = New System.Drawing.Point(442, 56)
        Me.txt061PRINELIN010F030.MaxLength = 10
        Me.txt061PRINELIN010F030.Name = "txt061PRINELIN010F030"
        Me.txt061PRINELIN010F030.Size = New System.Drawing.Size(177, 22)
        Me.txt061PRINELIN010F030.TabIndex = 5
        '
        'btn076PRINELIN010F030
        '
        Me.btn076PRINELIN010F030.BackColor = System.Drawing.SystemColors.Control
        Me.btn076PRINELIN010F030.ButtonText = "医師"
        Me.btn076PRINELIN010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn076PRINELIN010F030.Location = New System.Drawing.Point(18, 55)
        Me.btn076PRINELIN010F030.Name = "btn076PRINELIN010F030"
        Me.btn076PRINELIN010F030.Size = New System.Drawing.Size(85, 23)
        Me.btn076PRINELIN010F030.TabIndex = 999
        Me.btn076PRINELIN010F030.TabStop = False
        '
        'lbl086PRINELIN010F030
        '
        Me.lbl086PRINELIN010F030.AutoSize = True
        Me.lbl086PRINELIN010F030.BackColor = System.Drawing.SystemColors.Control
        Me.lbl086PRINELIN010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl086PRINELIN010F030.ForeColor = System.Drawing.Color.Black
        Me.lbl086PRINELIN010F030.Location = New System.Drawing.Point(5, 128)
        Me.lbl086PRINELIN010F030.Name = "lbl086PRINELIN010F030"
        Me.lbl086PRINELIN010F030.Size = New System.Drawing.Size(30, 19)
        Me.lbl086PRINELIN010F030.TabIndex = 1000
        Me.lbl086PRINELIN010F030.Text = "＋"
        '
        'lbl085PRINELIN010F030
        '
        Me.lbl085PRINELIN010F030.AutoSize = True
        Me.lbl085PRINELIN010F030.BackColor = System.Drawing.SystemColors.Control
        Me.lbl085PRINELIN010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl085PRINELIN010F030.ForeColor = System.Drawing.Color.Black
        Me.lbl085PRINELIN010F030.Location = New System.Drawing.Point(5, 104)
        Me.lbl085PRINELIN010F030.Name = "lbl085PRINELIN010F030"
        Me.lbl085PRINELIN010F030.Size = New System.Drawing.Size(30, 19)
        Me.lbl085PRINELIN010F030.TabIndex = 1001
        Me.lbl085PRINELIN010F030.Text = "＋"
        '
        'lbl087PRINELIN010F030
        '
        Me.lbl087PRINELIN010F030.AutoSize = True
        Me.lbl087PRINELIN010F030.Location = New System.Drawing.Point(879, 71)
        Me.lbl087PRINELIN010F030.Name = "lbl087PRINELIN010F030"
        Me.lbl087PRINELIN010F030.Size = New System.Drawing.Size(71, 15)
        Me.lbl087PRINELIN010F030.TabIndex = 1013
        Me.lbl087PRINELIN010F030.Text = "病歴番号"
        '
        'PRINELIN010F030
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1141, 494)
        Me.Controls.Add(Me.lbl007PRINELIN010F030)
        Me.Controls.Add(Me.lbl085PRINELIN010F030)
        Me.Controls.Add(Me.lbl087PRINELIN010F030)
        Me.Controls.Add(Me.lbl008PRINELIN010F030)
        Me.Controls.Add(Me.lbl086PRINELIN010F030)
        Me.Controls.Add(Me.pnl048PRINELIN010F030)
        Me.Controls.Add(Me.pnl001PRINELIN010F030)
        Me.Controls.Add(Me.lbl047PRINELIN010F030)
        Me.Controls.Add(Me.grp009PRINELIN010F030)
        Me.Controls.Add(Me.lbl046PRINELIN010F030)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "PRINELIN010F030"
        Me.Text = "分冊登録"
        Me.Title = "分 冊 登 録"
        Me.Controls.SetChildIndex(Me.lbl046PRINELIN010F030, 0)
        Me.Controls.SetChildIndex(Me.grp009PRINELIN010F030, 0)
        Me.Controls.SetChildIndex(Me.lbl047PRINELIN010F030, 0)
        Me.Controls.SetChildIndex(Me.pnl001PRINELIN010F030, 0)
        Me.Controls.SetChildIndex(Me.pnl048PRINELIN010F030, 0)
        Me.Controls.SetChildIndex(Me.lbl086PRINELIN010F030, 0)
        Me.Controls.SetChildIndex(Me.lbl008PRINELIN010F030, 0)
        Me.Controls.SetChildIndex(Me.lbl087PRINELIN010F030, 0)
        Me.Controls.SetChildIndex(Me.lbl085PRINELIN010F030, 0)
        Me.Controls.SetChildIndex(Me.lbl007PRINELIN010F030, 0)
        Me.Controls.SetChildIndex(Me.pnl001PRINELIN000F010, 0)
        Me.pnl001PRINELIN000F010.ResumeLayout(False)
        Me.pnl001PRINELIN000F010.PerformLayout()
        Me.grp009PRINELIN010F030.ResumeLayout(False)
        Me.grp009PRINELIN010F030.PerformLayout()
        Me.pnl001PRINELIN010F030.ResumeLayout(False)
        Me.pnl048PRINELIN010F030.ResumeLayout(False)
        Me.pnl048PRINELIN010F030.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
