<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BCP020F020
    Inherits BCP.BCP000F010

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btn002BCP020F020 = New System.Windows.Forms.Button()
        Me.tab003BCP020F020 = New System.Windows.Forms.TabControl()
        Me.tpg004BCP020F020 = New System.Windows.Forms.TabPage()
        Me.lik011BCP020F020 = New XCM.BT_Like()
        Me.lbl014BCP020F020 = New System.Windows.Forms.Label()
        Me.cmb013BCP020F020 = New XCM.BT_MultiComboBox()
        Me.chk012BCP020F020 = New XCM.BT_CheckBox()
        Me.txt010BCP020F020 = New XCM.BT_TextBox()
        Me.chk009BCP020F020 = New XCM.BT_CheckBox()
        Me.msk008BCP020F020 = New XCM.BT_Mask()
        Me.lbl007BCP020F020 = New System.Windows.Forms.Label()
        Me.msk006BCP020F020 = New XCM.BT_Mask()
        Me.chk005BCP020F020 = New XCM.BT_CheckBox()
        Me.tpg015BCP020F020 = New System.Windows.Forms.TabPage()
        Me.cmb017BCP020F020 = New XCM.BT_MultiComboBox()
        Me.lbl018BCP020F020 = New System.Windows.Forms.Label()
        Me.chk016BCP020F020 = New XCM.BT_CheckBox()
        Me.btn030BCP020F020 = New XCM.BT_Button()
        Me.lbl032BCP020F020 = New System.Windows.Forms.Label()
        Me.cmb031BCP020F020 = New XCM.BT_MultiComboBox()
        Me.chk029BCP020F020 = New XCM.BT_CheckBox()
        Me.dte028BCP020F020 = New XCM.BT_Date()
        Me.chk027BCP020F020 = New XCM.BT_CheckBox()
        Me.dte026BCP020F020 = New XCM.BT_Date()
        Me.chk025BCP020F020 = New XCM.BT_CheckBox()
        Me.chk022BCP020F020 = New XCM.BT_CheckBox()
        Me.cmb023BCP020F020 = New XCM.BT_MultiComboBox()
        Me.lbl024BCP020F020 = New System.Windows.Forms.Label()
        Me.chk019BCP020F020 = New XCM.BT_CheckBox()
        Me.cmb020BCP020F020 = New XCM.BT_MultiComboBox()
        Me.lbl021BCP020F020 = New System.Windows.Forms.Label()
        Me.chk001BCP020F020 = New XCM.BT_CheckBox()
        Me.pnl001BCP000F010.SuspendLayout()
        CType(Me.pct003BCP000F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab003BCP020F020.SuspendLayout()
        Me.tpg004BCP020F020.SuspendLayout()
        Me.tpg015BCP020F020.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl002BCP000F010
        '
        Me.lbl002BCP000F010.Size = New System.Drawing.Size(81, 35)
        Me.lbl002BCP000F010.TabIndex = 0
        Me.lbl002BCP000F010.Text = "検索"
        '
        'pnl001BCP000F010
        '
        Me.pnl001BCP000F010.Controls.Add(Me.chk001BCP020F020)
        Me.pnl001BCP000F010.Controls.Add(Me.btn002BCP020F020)
        Me.pnl001BCP000F010.TabIndex = 0
        Me.pnl001BCP000F010.Controls.SetChildIndex(Me.btn002BCP020F020, 0)
        Me.pnl001BCP000F010.Controls.SetChildIndex(Me.pct003BCP000F010, 0)
        Me.pnl001BCP000F010.Controls.SetChildIndex(Me.lbl002BCP000F010, 0)
        Me.pnl001BCP000F010.Controls.SetChildIndex(Me.btn004BCP000F010, 0)
        Me.pnl001BCP000F010.Controls.SetChildIndex(Me.chk001BCP020F020, 0)
        '
        'btn004BCP000F010
        '
        Me.btn004BCP000F010.Location = New System.Drawing.Point(780, 7)
        Me.btn004BCP000F010.TabIndex = 3
        '
        'pct003BCP000F010
        '
        Me.pct003BCP000F010.Size = New System.Drawing.Size(81, 35)
        '
        'btn002BCP020F020
        '
        Me.btn002BCP020F020.BackColor = System.Drawing.SystemColors.Control
        Me.btn002BCP020F020.Location = New System.Drawing.Point(689, 7)
        Me.btn002BCP020F020.Name = "btn002BCP020F020"
        Me.btn002BCP020F020.Size = New System.Drawing.Size(85, 40)
        Me.btn002BCP020F020.TabIndex = 2
        Me.btn002BCP020F020.TabStop = False
        Me.btn002BCP020F020.Text = "検索" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F11)"
        Me.btn002BCP020F020.UseVisualStyleBackColor = True
        '
        'tab003BCP020F020
        '
        Me.tab003BCP020F020.Controls.Add(Me.tpg004BCP020F020)
        Me.tab003BCP020F020.Controls.Add(Me.tpg015BCP020F020)
        Me.tab003BCP020F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.tab003BCP020F020.ItemSize = New System.Drawing.Size(108, 21)
        Me.tab003BCP020F020.Location = New System.Drawing.Point(0, 58)
        Me.tab003BCP020F020.Name = "tab003BCP020F020"
        Me.tab003BCP020F020.SelectedIndex = 0
        Me.tab003BCP020F020.Size = New System.Drawing.Size(869, 365)
        Me.tab003BCP020F020.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tab003BCP020F020.TabIndex = 2
        Me.tab003BCP020F020.Tag = ""
        '
        'tpg004BCP020F020
        '
        Me.tpg004BCP020F020.BackColor = System.Drawing.SystemColors.Control
        Me.tpg004BCP020F020.Controls.Add(Me.lik011BCP020F020)
        Me.tpg004BCP020F020.Controls.Add(Me.lbl014BCP020F020)
        Me.tpg004BCP020F020.Controls.Add(Me.cmb013BCP020F020)
        Me.tpg004BCP020F020.Controls.Add(Me.chk012BCP020F020)
        Me.tpg004BCP020F020.Controls.Add(Me.txt010BCP020F020)
        Me.tpg004BCP020F020.Controls.Add(Me.chk009BCP020F020)
        Me.tpg004BCP020F020.Controls.Add(Me.msk008BCP020F020)
        Me.tpg004BCP020F020.Controls.Add(Me.lbl007BCP020F020)
        Me.tpg004BCP020F020.Controls.Add(Me.msk006BCP020F020)
        Me.tpg004BCP020F020.Controls.Add(Me.chk005BCP020F020)
        Me.tpg004BCP020F020.Location = New System.Drawing.Point(4, 25)
        Me.tpg004BCP020F020.Name = "tpg004BCP020F020"
        Me.tpg004BCP020F020.Padding = New System.Windows.Forms.Padding(3)
        Me.tpg004BCP020F020.Size = New System.Drawing.Size(861, 336)
        Me.tpg004BCP020F020.TabIndex = 0
        Me.tpg004BCP020F020.Text = "基本情報"
        '
        'lik011BCP020F020
        '
        Me.lik011BCP020F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lik011BCP020F020.LinkNextFocusControl = "txt010BCP020F020"
        Me.lik011BCP020F020.Location = New System.Drawing.Point(405, 58)
        Me.lik011BCP020F020.Margin = New System.Windows.Forms.Padding(4)
        Me.lik011BCP020F020.Name = "lik011BCP020F020"
        Me.lik011BCP020F020.Size = New System.Drawing.Size(203, 27)
        Me.lik011BCP020F020.TabIndex = 6
        '
        'lbl014BCP020F020
        '
        Me.lbl014BCP020F020.AutoEllipsis = True
        Me.lbl014BCP020F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl014BCP020F020.Location = New System.Drawing.Point(190, 98)
        Me.lbl014BCP020F020.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl014BCP020F020.Name = "lbl014BCP020F020"
        Me.lbl014BCP020F020.Size = New System.Drawing.Size(169, 23)
        Me.lbl014BCP020F020.TabIndex = 9
        Me.lbl014BCP020F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb013BCP020F020
        '
        Me.cmb013BCP020F020.ColWidths = New String() {"1", "4"}
        Me.cmb013BCP020F020.DisplayMember = "GENDER_CD"
        Me.cmb013BCP020F020.DisplayMemberEx = "GENDER_NM"
        Me.cmb013BCP020F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb013BCP020F020.DropDownWidth = 57
        Me.cmb013BCP020F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb013BCP020F020.LinkControl = "lbl014BCP020F020"
        Me.cmb013BCP020F020.Location = New System.Drawing.Point(142, 98)
        Me.cmb013BCP020F020.MaxLength = 1
        Me.cmb013BCP020F020.Name = "cmb013BCP020F020"
        Me.cmb013BCP020F020.Size = New System.Drawing.Size(45, 23)
        Me.cmb013BCP020F020.TabIndex = 8
        Me.cmb013BCP020F020.ValueMember = "GENDER_CD"
        '
        'chk012BCP020F020
        '
        Me.chk012BCP020F020.AutoSize = True
        Me.chk012BCP020F020.LinkControls = New String() {"cmb013BCP020F020"}
        Me.chk012BCP020F020.Location = New System.Drawing.Point(10, 100)
        Me.chk012BCP020F020.Name = "chk012BCP020F020"
        Me.chk012BCP020F020.Size = New System.Drawing.Size(58, 19)
        Me.chk012BCP020F020.TabIndex = 7
        Me.chk012BCP020F020.Text = "性別"
        Me.chk012BCP020F020.UseVisualStyleBackColor = True
        '
        'txt010BCP020F020
        '
        Me.txt010BCP020F020.ImeMode = System.Windows.Forms.ImeMode.Katakana
        Me.txt010BCP020F020.Location = New System.Drawing.Point(142, 58)
        Me.txt010BCP020F020.MaxLength = 20
        Me.txt010BCP020F020.Name = "txt010BCP020F020"
        Me.txt010BCP020F020.Size = New System.Drawing.Size(247, 22)
        Me.txt010BCP020F020.TabIndex = 5
        '
        'chk009BCP020F020
        '
        Me.chk009BCP020F020.AutoSize = True
        Me.chk009BCP020F020.LinkControls = New String() {"txt010BCP020F020", "lik011BCP020F020"}
        Me.chk009BCP020F020.Location = New System.Drawing.Point(10, 60)
        Me.chk009BCP020F020.Name = "chk009BCP020F020"
        Me.chk009BCP020F020.Size = New System.Drawing.Size(90, 19)
        Me.chk009BCP020F020.TabIndex = 4
        Me.chk009BCP020F020.Text = "氏名カナ"
        Me.chk009BCP020F020.UseVisualStyleBackColor = True
        '
        'msk008BCP020F020
        '
        Me.msk008BCP020F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msk008BCP020F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.msk008BCP020F020.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.msk008BCP020F020.Location = New System.Drawing.Point(266, 18)
        Me.msk008BCP020F020.Mask = "9999999999"
        Me.msk008BCP020F020.Name = "msk008BCP020F020"
        Me.msk008BCP020F020.ResetOnSpace = False
        Me.msk008BCP020F020.Size = New System.Drawing.Size(89, 22)
        Me.msk008BCP020F020.TabIndex = 3
        Me.msk008BCP020F020.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl007BCP020F020
        '
        Me.lbl007BCP020F020.AutoSize = True
        Me.lbl007BCP020F020.Location = New System.Drawing.Point(237, 22)
        Me.lbl007BCP020F020.Name = "lbl007BCP020F020"
        Me.lbl007BCP020F020.Size = New System.Drawing.Size(23, 15)
        Me.lbl007BCP020F020.TabIndex = 2
        Me.lbl007BCP020F020.Text = "～"
        '
        'msk006BCP020F020
        '
        Me.msk006BCP020F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msk006BCP020F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.msk006BCP020F020.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.msk006BCP020F020.Location = New System.Drawing.Point(142, 18)
        Me.msk006BCP020F020.Mask = "9999999999"
        Me.msk006BCP020F020.Name = "msk006BCP020F020"
        Me.msk006BCP020F020.ResetOnSpace = False
        Me.msk006BCP020F020.Size = New System.Drawing.Size(89, 22)
        Me.msk006BCP020F020.TabIndex = 1
        Me.msk006BCP020F020.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chk005BCP020F020
        '
        Me.chk005BCP020F020.AutoSize = True
        Me.chk005BCP020F020.LinkControls = New String() {"msk006BCP020F020", "msk008BCP020F020"}
        Me.chk005BCP020F020.Location = New System.Drawing.Point(10, 20)
        Me.chk005BCP020F020.Name = "chk005BCP020F020"
        Me.chk005BCP020F020.Size = New System.Drawing.Size(90, 19)
        Me.chk005BCP020F020.TabIndex = 0
        Me.chk005BCP020F020.Text = "患者番号"
        Me.chk005BCP020F020.UseVisualStyleBackColor = True
        '
        'tpg015BCP020F020
        '
        Me.tpg015BCP020F020.BackColor = System.Drawing.SystemColors.Control
        Me.tpg015BCP020F020.Controls.Add(Me.cmb017BCP020F020)
        Me.tpg015BCP020F020.Controls.Add(Me.lbl018BCP020F020)
        Me.tpg015BCP020F020.Controls.Add(Me.chk016BCP020F020)
        Me.tpg015BCP020F020.Controls.Add(Me.btn030BCP020F020)
        Me.tpg015BCP020F020.Controls.Add(Me.lbl032BCP020F020)
        Me.tpg015BCP020F020.Controls.Add(Me.cmb031BCP020F020)
        Me.tpg015BCP020F020.Controls.Add(Me.chk029BCP020F020)
        Me.tpg015BCP020F020.Controls.Add(Me.dte028BCP020F020)
        Me.tpg015BCP020F020.Controls.Add(Me.chk027BCP020F020)
        Me.tpg015BCP020F020.Controls.Add(Me.dte026BCP020F020)
        Me.tpg015BCP020F020.Controls.Add(Me.chk025BCP020F020)
        Me.tpg015BCP020F020.Controls.Add(Me.chk022BCP020F020)
        Me.tpg015BCP020F020.Controls.Add(Me.cmb023BCP020F020)
        Me.tpg015BCP020F020.Controls.Add(Me.lbl024BCP020F020)
        Me.tpg015BCP020F020.Controls.Add(Me.chk019BCP020F020)
        Me.tpg015BCP020F020.Controls.Add(Me.cmb020BCP020F020)
        Me.tpg015BCP020F020.Controls.Add(Me.lbl021BCP020F020)
        Me.tpg015BCP020F020.Location = New System.Drawing.Point(4, 25)
        Me.tpg015BCP020F020.Name = "tpg015BCP020F020"
        Me.tpg015BCP020F020.Padding = New System.Windows.Forms.Padding(3)
        Me.tpg015BCP020F020.Size = New System.Drawing.Size(861, 336)
        Me.tpg015BCP020F020.TabIndex = 1
        Me.tpg015BCP020F020.Text = "明細情報"
        '
        'cmb017BCP020F020
        '
        Me.cmb017BCP020F020.ColWidths = New String() {"2", "14"}
        Me.cmb017BCP020F020.DisplayMember = "MNGITEM_CD"
        Me.cmb017BCP020F020.DisplayMemberEx = "MNGITEM_NM"
        Me.cmb017BCP020F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb017BCP020F020.DropDownWidth = 164
        Me.cmb017BCP020F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb017BCP020F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb017BCP020F020.LinkControl = "lbl018BCP020F020"
        Me.cmb017BCP020F020.Location = New System.Drawing.Point(142, 18)
        Me.cmb017BCP020F020.MaxLength = 2
        Me.cmb017BCP020F020.Name = "cmb017BCP020F020"
        Me.cmb017BCP020F020.Size = New System.Drawing.Size(60, 23)
        Me.cmb017BCP020F020.TabIndex = 1
        Me.cmb017BCP020F020.ValueMember = "MNGITEM_CD"
        '
        'lbl018BCP020F020
        '
        Me.lbl018BCP020F020.AutoEllipsis = True
        Me.lbl018BCP020F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl018BCP020F020.Location = New System.Drawing.Point(205, 18)
        Me.lbl018BCP020F020.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl018BCP020F020.Name = "lbl018BCP020F020"
        Me.lbl018BCP020F020.Size = New System.Drawing.Size(171, 23)
        Me.lbl018BCP020F020.TabIndex = 2
        Me.lbl018BCP020F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk016BCP020F020
        '
        Me.chk016BCP020F020.LinkControls = New String() {"cmb017BCP020F020", "chk019BCP020F020", "chk022BCP020F020"}
        Me.chk016BCP020F020.Location = New System.Drawing.Point(10, 20)
        Me.chk016BCP020F020.Name = "chk016BCP020F020"
        Me.chk016BCP020F020.Size = New System.Drawing.Size(74, 19)
        Me.chk016BCP020F020.TabIndex = 0
        Me.chk016BCP020F020.Text = "管理物"
        Me.chk016BCP020F020.UseVisualStyleBackColor = True
        '
        'btn030BCP020F020
        '
        Me.btn030BCP020F020.ButtonText = "受領者"
        Me.btn030BCP020F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn030BCP020F020.Location = New System.Drawing.Point(28, 217)
        Me.btn030BCP020F020.Name = "btn030BCP020F020"
        Me.btn030BCP020F020.Size = New System.Drawing.Size(85, 23)
        Me.btn030BCP020F020.TabIndex = 14
        Me.btn030BCP020F020.TabStop = False
        '
        'lbl032BCP020F020
        '
        Me.lbl032BCP020F020.AutoEllipsis = True
        Me.lbl032BCP020F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl032BCP020F020.Location = New System.Drawing.Point(242, 218)
        Me.lbl032BCP020F020.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl032BCP020F020.Name = "lbl032BCP020F020"
        Me.lbl032BCP020F020.Size = New System.Drawing.Size(170, 23)
        Me.lbl032BCP020F020.TabIndex = 16
        Me.lbl032BCP020F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb031BCP020F020
        '
        Me.cmb031BCP020F020.ColWidths = New String() {"8", "40"}
        Me.cmb031BCP020F020.DisplayMember = "STAFF_CD"
        Me.cmb031BCP020F020.DisplayMemberEx = "STAFF_NM"
        Me.cmb031BCP020F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb031BCP020F020.DropDownWidth = 204
        Me.cmb031BCP020F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb031BCP020F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb031BCP020F020.LinkControl = "lbl032BCP020F020"
        Me.cmb031BCP020F020.Location = New System.Drawing.Point(142, 218)
        Me.cmb031BCP020F020.MaxLength = 8
        Me.cmb031BCP020F020.Name = "cmb031BCP020F020"
        Me.cmb031BCP020F020.Size = New System.Drawing.Size(97, 23)
        Me.cmb031BCP020F020.StaffCombo = True
        Me.cmb031BCP020F020.TabIndex = 15
        Me.cmb031BCP020F020.ValueMember = "STAFF_CD"
        '
        'chk029BCP020F020
        '
        Me.chk029BCP020F020.LinkControls = New String() {"btn030BCP020F020", "cmb031BCP020F020"}
        Me.chk029BCP020F020.Location = New System.Drawing.Point(10, 220)
        Me.chk029BCP020F020.Name = "chk029BCP020F020"
        Me.chk029BCP020F020.Size = New System.Drawing.Size(15, 14)
        Me.chk029BCP020F020.TabIndex = 13
        Me.chk029BCP020F020.UseVisualStyleBackColor = True
        '
        'dte028BCP020F020
        '
        Me.dte028BCP020F020.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.dte028BCP020F020.DateValue = New Date(0)
        Me.dte028BCP020F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte028BCP020F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte028BCP020F020.Location = New System.Drawing.Point(142, 178)
        Me.dte028BCP020F020.Margin = New System.Windows.Forms.Padding(0)
        Me.dte028BCP020F020.Name = "dte028BCP020F020"
        Me.dte028BCP020F020.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte028BCP020F020.Size = New System.Drawing.Size(115, 24)
        Me.dte028BCP020F020.TabIndex = 12
        Me.dte028BCP020F020.ToDateLinkControl = ""
        '
        'chk027BCP020F020
        '
        Me.chk027BCP020F020.LinkControls = New String() {"dte028BCP020F020"}
        Me.chk027BCP020F020.Location = New System.Drawing.Point(10, 180)
        Me.chk027BCP020F020.Name = "chk027BCP020F020"
        Me.chk027BCP020F020.Size = New System.Drawing.Size(106, 19)
        Me.chk027BCP020F020.TabIndex = 11
        Me.chk027BCP020F020.Text = "最終受領日"
        Me.chk027BCP020F020.UseVisualStyleBackColor = True
        '
        'dte026BCP020F020
        '
        Me.dte026BCP020F020.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.dte026BCP020F020.DateValue = New Date(0)
        Me.dte026BCP020F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte026BCP020F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte026BCP020F020.Location = New System.Drawing.Point(142, 138)
        Me.dte026BCP020F020.Margin = New System.Windows.Forms.Padding(0)
        Me.dte026BCP020F020.Name = "dte026BCP020F020"
        Me.dte026BCP020F020.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.dte026BCP020F020.Size = New System.Drawing.Size(115, 24)
        Me.dte026BCP020F020.TabIndex = 10
        Me.dte026BCP020F020.ToDateLinkControl = ""
        '
        'chk025BCP020F020
        '
        Me.chk025BCP020F020.LinkControls = New String() {"dte026BCP020F020"}
        Me.chk025BCP020F020.Location = New System.Drawing.Point(10, 140)
        Me.chk025BCP020F020.Name = "chk025BCP020F020"
        Me.chk025BCP020F020.Size = New System.Drawing.Size(106, 19)
        Me.chk025BCP020F020.TabIndex = 9
        Me.chk025BCP020F020.Text = "初回受領日"
        Me.chk025BCP020F020.UseVisualStyleBackColor = True
        '
        'chk022BCP020F020
        '
        Me.chk022BCP020F020.LinkControls = New String() {"cmb023BCP020F020"}
        Me.chk022BCP020F020.Location = New System.Drawing.Point(10, 100)
        Me.chk022BCP020F020.Name = "chk022BCP020F020"
        Me.chk022BCP020F020.Size = New System.Drawing.Size(90, 19)
        Me.chk022BCP020F020.TabIndex = 6
        Me.chk022BCP020F020.Text = "保管場所"
        Me.chk022BCP020F020.UseVisualStyleBackColor = True
        '
        'cmb023BCP020F020
        '
        Me.cmb023BCP020F020.ColWidths = New String() {"2", "20"}
        Me.cmb023BCP020F020.DisplayMember = "KEEPLCT_CD"
        Me.cmb023BCP020F020.DisplayMemberEx = "KEEPLCT_NM"
        Me.cmb023BCP020F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb023BCP020F020.DropDownWidth = 164
        Me.cmb023BCP020F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb023BCP020F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb023BCP020F020.LinkControl = "lbl024BCP020F020"
        Me.cmb023BCP020F020.Location = New System.Drawing.Point(142, 98)
        Me.cmb023BCP020F020.MaxLength = 2
        Me.cmb023BCP020F020.Name = "cmb023BCP020F020"
        Me.cmb023BCP020F020.Size = New System.Drawing.Size(60, 23)
        Me.cmb023BCP020F020.TabIndex = 7
        Me.cmb023BCP020F020.ValueMember = "KEEPLCT_CD"
        '
        'lbl024BCP020F020
        '
        Me.lbl024BCP020F020.AutoEllipsis = True
        Me.lbl024BCP020F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl024BCP020F020.Location = New System.Drawing.Point(205, 98)
        Me.lbl024BCP020F020.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl024BCP020F020.Name = "lbl024BCP020F020"
        Me.lbl024BCP020F020.Size = New System.Drawing.Size(171, 23)
        Me.lbl024BCP020F020.TabIndex = 8
        Me.lbl024BCP020F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk019BCP020F020
        '
        Me.chk019BCP020F020.LinkControls = New String() {"cmb020BCP020F020"}
        Me.chk019BCP020F020.Location = New System.Drawing.Point(10, 60)
        Me.chk019BCP020F020.Name = "chk019BCP020F020"
        Me.chk019BCP020F020.Size = New System.Drawing.Size(90, 19)
        Me.chk019BCP020F020.TabIndex = 3
        Me.chk019BCP020F020.Text = "管理状況"
        Me.chk019BCP020F020.UseVisualStyleBackColor = True
        '
        'cmb020BCP020F020
        '
        Me.cmb020BCP020F020.ColWidths = New String() {"2", "20"}
        Me.cmb020BCP020F020.DisplayMember = "MNGSTATUS_CD"
        Me.cmb020BCP020F020.DisplayMemberEx = "MNGSTATUS_NM"
        Me.cmb020BCP020F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb020BCP020F020.DropDownWidth = 164
        Me.cmb020BCP020F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb020BCP020F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb020BCP020F020.LinkControl = "lbl021BCP020F020"
        Me.cmb020BCP020F020.Location = New System.Drawing.Point(142, 58)
        Me.cmb020BCP020F020.MaxLength = 2
        Me.cmb020BCP020F020.Name = "cmb020BCP020F020"
        Me.cmb020BCP020F020.Size = New System.Drawing.Size(60, 23)
        Me.cmb020BCP020F020.TabIndex = 4
        Me.cmb020BCP020F020.ValueMember = "MNGSTATUS_CD"
        '
        'lbl021BCP020F020
        '
        Me.lbl021BCP020F020.AutoEllipsis = True
        Me.lbl021BCP020F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl021BCP020F020.Location = New System.Drawing.Point(205, 58)
        Me.lbl021BCP020F020.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl021BCP020F020.Name = "lbl021BCP020F020"
        Me.lbl021BCP020F020.Size = New System.Drawing.Size(171, 23)
        Me.lbl021BCP020F020.TabIndex = 5
        Me.lbl021BCP020F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk001BCP020F020
        '
        Me.chk001BCP020F020.ForeColor = System.Drawing.Color.White
        Me.chk001BCP020F020.LinkControls = New String() {"num078BCP020F020"}
        Me.chk001BCP020F020.Location = New System.Drawing.Point(453, 18)
        Me.chk001BCP020F020.Name = "chk001BCP020F020"
        Me.chk001BCP020F020.Size = New System.Drawing.Size(204, 20)
        Me.chk001BCP020F020.TabIndex = 1
        Me.chk001BCP020F020.Text = "管理物ごとに１件目のみ"
        Me.chk001BCP020F020.UseVisualStyleBackColor = True
        '
        'BCP020F020
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(870, 449)
        Me.Controls.Add(Me.tab003BCP020F020)
        Me.Name = "BCP020F020"
        Me.Text = "検索"
        Me.Title = "検索"
        Me.Controls.SetChildIndex(Me.tab003BCP020F020, 0)
        Me.Controls.SetChildIndex(Me.pnl001BCP000F010, 0)
        Me.pnl001BCP000F010.ResumeLayout(False)
        Me.pnl001BCP000F010.PerformLayout()
        CType(Me.pct003BCP000F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab003BCP020F020.ResumeLayout(False)
        Me.tpg004BCP020F020.ResumeLayout(False)
        Me.tpg004BCP020F020.PerformLayout()
        Me.tpg015BCP020F020.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn002BCP020F020 As System.Windows.Forms.Button
    Friend WithEvents tab003BCP020F020 As System.Windows.Forms.TabControl
    Friend WithEvents tpg004BCP020F020 As System.Windows.Forms.TabPage
    Friend WithEvents chk005BCP020F020 As XCM.BT_CheckBox
    Friend WithEvents tpg015BCP020F020 As System.Windows.Forms.TabPage
    Public WithEvents msk008BCP020F020 As XCM.BT_Mask
    Friend WithEvents lbl007BCP020F020 As System.Windows.Forms.Label
    Public WithEvents msk006BCP020F020 As XCM.BT_Mask
    Friend WithEvents txt010BCP020F020 As XCM.BT_TextBox
    Friend WithEvents chk009BCP020F020 As XCM.BT_CheckBox
    Friend WithEvents lbl014BCP020F020 As System.Windows.Forms.Label
    Friend WithEvents cmb013BCP020F020 As XCM.BT_MultiComboBox
    Friend WithEvents chk012BCP020F020 As XCM.BT_CheckBox
    Friend WithEvents lik011BCP020F020 As XCM.BT_Like
    Friend WithEvents chk019BCP020F020 As XCM.BT_CheckBox
    Friend WithEvents cmb020BCP020F020 As XCM.BT_MultiComboBox
    Friend WithEvents lbl021BCP020F020 As System.Windows.Forms.Label
    Friend WithEvents chk022BCP020F020 As XCM.BT_CheckBox
    Friend WithEvents cmb023BCP020F020 As XCM.BT_MultiComboBox
    Friend WithEvents lbl024BCP020F020 As System.Windows.Forms.Label
    Friend WithEvents chk001BCP020F020 As XCM.BT_CheckBox
    Friend WithEvents dte028BCP020F020 As XCM.BT_Date
    Friend WithEvents chk027BCP020F020 As XCM.BT_CheckBox
    Friend WithEvents dte026BCP020F020 As XCM.BT_Date
    Friend WithEvents chk025BCP020F020 As XCM.BT_CheckBox
    Friend WithEvents btn030BCP020F020 As XCM.BT_Button
    Friend WithEvents lbl032BCP020F020 As System.Windows.Forms.Label
    Friend WithEvents cmb031BCP020F020 As XCM.BT_MultiComboBox
    Friend WithEvents chk029BCP020F020 As XCM.BT_CheckBox
    Friend WithEvents cmb017BCP020F020 As XCM.BT_MultiComboBox
    Friend WithEvents lbl018BCP020F020 As System.Windows.Forms.Label
    Friend WithEvents chk016BCP020F020 As XCM.BT_CheckBox
End Class
