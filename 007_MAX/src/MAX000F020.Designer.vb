<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MAX000F020
    Inherits XCM.frmBase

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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnl001MAX000F020 = New System.Windows.Forms.Panel()
        Me.grp001MAX000F020 = New System.Windows.Forms.GroupBox()
        Me.rdo003MAX000F020 = New System.Windows.Forms.RadioButton()
        Me.rdo002MAX000F020 = New System.Windows.Forms.RadioButton()
        Me.lbl002MAX000F020 = New System.Windows.Forms.Label()
        Me.pct003MAX000F020 = New System.Windows.Forms.PictureBox()
        Me.btn004MAX000F020 = New System.Windows.Forms.Button()
        Me.btn005MAX000F020 = New System.Windows.Forms.Button()
        Me.grp004MAX000F020 = New System.Windows.Forms.GroupBox()
        Me.lbl005MAX000F020 = New System.Windows.Forms.Label()
        Me.grp006MAX000F020 = New System.Windows.Forms.GroupBox()
        Me.cmb012MAX000F020 = New XCM.BT_MultiComboBox()
        Me.chk014MAX000F020 = New XCM.BT_CheckBox()
        Me.dte023MAX000F020 = New XCM.BT_Date()
        Me.msk015MAX000F020 = New XCM.BT_Mask()
        Me.lbl022MAX000F020 = New System.Windows.Forms.Label()
        Me.dte021MAX000F020 = New XCM.BT_Date()
        Me.chk020MAX000F020 = New XCM.BT_CheckBox()
        Me.dte019MAX000F020 = New XCM.BT_Date()
        Me.lbl018MAX000F020 = New System.Windows.Forms.Label()
        Me.dte017MAX000F020 = New XCM.BT_Date()
        Me.chk016MAX000F020 = New XCM.BT_CheckBox()
        Me.lbl013MAX000F020 = New System.Windows.Forms.Label()
        Me.chk011MAX000F020 = New XCM.BT_CheckBox()
        Me.dte010MAX000F020 = New XCM.BT_Date()
        Me.lbl009MAX000F020 = New System.Windows.Forms.Label()
        Me.dte008MAX000F020 = New XCM.BT_Date()
        Me.chk007MAX000F020 = New XCM.BT_CheckBox()
        Me.btn035MAX000F020 = New System.Windows.Forms.Button()
        Me.grp024MAX000F020 = New System.Windows.Forms.GroupBox()
        Me.msk030MAX000F020 = New XCM.BT_Mask()
        Me.chk029MAX000F020 = New XCM.BT_CheckBox()
        Me.dte034MAX000F020 = New XCM.BT_Date()
        Me.lbl033MAX000F020 = New System.Windows.Forms.Label()
        Me.dte032MAX000F020 = New XCM.BT_Date()
        Me.chk031MAX000F020 = New XCM.BT_CheckBox()
        Me.dte028MAX000F020 = New XCM.BT_Date()
        Me.lbl027MAX000F020 = New System.Windows.Forms.Label()
        Me.dte026MAX000F020 = New XCM.BT_Date()
        Me.chk025MAX000F020 = New XCM.BT_CheckBox()
        Me.pnl001MAX000F020.SuspendLayout()
        Me.grp001MAX000F020.SuspendLayout()
        CType(Me.pct003MAX000F020, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp004MAX000F020.SuspendLayout()
        Me.grp006MAX000F020.SuspendLayout()
        Me.grp024MAX000F020.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnl001MAX000F020
        '
        Me.pnl001MAX000F020.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl001MAX000F020.BackColor = System.Drawing.Color.DarkRed
        Me.pnl001MAX000F020.Controls.Add(Me.grp001MAX000F020)
        Me.pnl001MAX000F020.Controls.Add(Me.lbl002MAX000F020)
        Me.pnl001MAX000F020.Controls.Add(Me.pct003MAX000F020)
        Me.pnl001MAX000F020.Controls.Add(Me.btn004MAX000F020)
        Me.pnl001MAX000F020.Controls.Add(Me.btn005MAX000F020)
        Me.pnl001MAX000F020.Location = New System.Drawing.Point(2, 1)
        Me.pnl001MAX000F020.Margin = New System.Windows.Forms.Padding(0)
        Me.pnl001MAX000F020.Name = "pnl001MAX000F020"
        Me.pnl001MAX000F020.Size = New System.Drawing.Size(1116, 55)
        Me.pnl001MAX000F020.TabIndex = 0
        '
        'grp001MAX000F020
        '
        Me.grp001MAX000F020.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.grp001MAX000F020.Controls.Add(Me.rdo003MAX000F020)
        Me.grp001MAX000F020.Controls.Add(Me.rdo002MAX000F020)
        Me.grp001MAX000F020.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grp001MAX000F020.Location = New System.Drawing.Point(749, -5)
        Me.grp001MAX000F020.Margin = New System.Windows.Forms.Padding(5)
        Me.grp001MAX000F020.Name = "grp001MAX000F020"
        Me.grp001MAX000F020.Size = New System.Drawing.Size(138, 56)
        Me.grp001MAX000F020.TabIndex = 7
        Me.grp001MAX000F020.TabStop = False
        '
        'rdo003MAX000F020
        '
        Me.rdo003MAX000F020.Checked = True
        Me.rdo003MAX000F020.ForeColor = System.Drawing.Color.White
        Me.rdo003MAX000F020.Location = New System.Drawing.Point(17, 32)
        Me.rdo003MAX000F020.Name = "rdo003MAX000F020"
        Me.rdo003MAX000F020.Size = New System.Drawing.Size(105, 19)
        Me.rdo003MAX000F020.TabIndex = 0
        Me.rdo003MAX000F020.TabStop = True
        Me.rdo003MAX000F020.Text = "プレビュー"
        Me.rdo003MAX000F020.UseVisualStyleBackColor = True
        '
        'rdo002MAX000F020
        '
        Me.rdo002MAX000F020.ForeColor = System.Drawing.Color.White
        Me.rdo002MAX000F020.Location = New System.Drawing.Point(17, 13)
        Me.rdo002MAX000F020.Name = "rdo002MAX000F020"
        Me.rdo002MAX000F020.Size = New System.Drawing.Size(57, 19)
        Me.rdo002MAX000F020.TabIndex = 0
        Me.rdo002MAX000F020.Text = "印刷"
        Me.rdo002MAX000F020.UseVisualStyleBackColor = True
        '
        'lbl002MAX000F020
        '
        Me.lbl002MAX000F020.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl002MAX000F020.AutoSize = True
        Me.lbl002MAX000F020.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl002MAX000F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl002MAX000F020.ForeColor = System.Drawing.Color.White
        Me.lbl002MAX000F020.Location = New System.Drawing.Point(11, 8)
        Me.lbl002MAX000F020.Margin = New System.Windows.Forms.Padding(7, 0, 7, 0)
        Me.lbl002MAX000F020.Name = "lbl002MAX000F020"
        Me.lbl002MAX000F020.Size = New System.Drawing.Size(193, 35)
        Me.lbl002MAX000F020.TabIndex = 0
        Me.lbl002MAX000F020.Text = "処 理 名 称"
        Me.lbl002MAX000F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pct003MAX000F020
        '
        Me.pct003MAX000F020.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.pct003MAX000F020.BackColor = System.Drawing.Color.Black
        Me.pct003MAX000F020.Location = New System.Drawing.Point(12, 11)
        Me.pct003MAX000F020.Name = "pct003MAX000F020"
        Me.pct003MAX000F020.Size = New System.Drawing.Size(196, 35)
        Me.pct003MAX000F020.TabIndex = 6
        Me.pct003MAX000F020.TabStop = False
        '
        'btn004MAX000F020
        '
        Me.btn004MAX000F020.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn004MAX000F020.AutoSize = True
        Me.btn004MAX000F020.BackColor = System.Drawing.SystemColors.Control
        Me.btn004MAX000F020.CausesValidation = False
        Me.btn004MAX000F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn004MAX000F020.Location = New System.Drawing.Point(1022, 8)
        Me.btn004MAX000F020.Margin = New System.Windows.Forms.Padding(3, 7, 7, 3)
        Me.btn004MAX000F020.Name = "btn004MAX000F020"
        Me.btn004MAX000F020.Size = New System.Drawing.Size(85, 40)
        Me.btn004MAX000F020.TabIndex = 0
        Me.btn004MAX000F020.TabStop = False
        Me.btn004MAX000F020.Text = "閉じる" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F12)"
        Me.btn004MAX000F020.UseVisualStyleBackColor = True
        '
        'btn005MAX000F020
        '
        Me.btn005MAX000F020.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn005MAX000F020.AutoSize = True
        Me.btn005MAX000F020.BackColor = System.Drawing.SystemColors.Control
        Me.btn005MAX000F020.CausesValidation = False
        Me.btn005MAX000F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn005MAX000F020.Location = New System.Drawing.Point(927, 8)
        Me.btn005MAX000F020.Margin = New System.Windows.Forms.Padding(3, 7, 3, 3)
        Me.btn005MAX000F020.Name = "btn005MAX000F020"
        Me.btn005MAX000F020.Size = New System.Drawing.Size(85, 40)
        Me.btn005MAX000F020.TabIndex = 0
        Me.btn005MAX000F020.TabStop = False
        Me.btn005MAX000F020.Text = "クリア" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&C)"
        Me.btn005MAX000F020.UseVisualStyleBackColor = True
        '
        'grp004MAX000F020
        '
        Me.grp004MAX000F020.Controls.Add(Me.lbl005MAX000F020)
        Me.grp004MAX000F020.Controls.Add(Me.grp006MAX000F020)
        Me.grp004MAX000F020.Controls.Add(Me.btn035MAX000F020)
        Me.grp004MAX000F020.Controls.Add(Me.grp024MAX000F020)
        Me.grp004MAX000F020.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grp004MAX000F020.Location = New System.Drawing.Point(4, 60)
        Me.grp004MAX000F020.Margin = New System.Windows.Forms.Padding(5)
        Me.grp004MAX000F020.Name = "grp004MAX000F020"
        Me.grp004MAX000F020.Size = New System.Drawing.Size(1110, 135)
        Me.grp004MAX000F020.TabIndex = 1010
        Me.grp004MAX000F020.TabStop = False
        '
        'lbl005MAX000F020
        '
        Me.lbl005MAX000F020.AutoSize = True
        Me.lbl005MAX000F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl005MAX000F020.ForeColor = System.Drawing.Color.Teal
        Me.lbl005MAX000F020.Location = New System.Drawing.Point(3, 9)
        Me.lbl005MAX000F020.Name = "lbl005MAX000F020"
        Me.lbl005MAX000F020.Size = New System.Drawing.Size(89, 19)
        Me.lbl005MAX000F020.TabIndex = 0
        Me.lbl005MAX000F020.Text = "検索条件"
        '
        'grp006MAX000F020
        '
        Me.grp006MAX000F020.Controls.Add(Me.cmb012MAX000F020)
        Me.grp006MAX000F020.Controls.Add(Me.chk014MAX000F020)
        Me.grp006MAX000F020.Controls.Add(Me.dte023MAX000F020)
        Me.grp006MAX000F020.Controls.Add(Me.msk015MAX000F020)
        Me.grp006MAX000F020.Controls.Add(Me.lbl022MAX000F020)
        Me.grp006MAX000F020.Controls.Add(Me.dte021MAX000F020)
        Me.grp006MAX000F020.Controls.Add(Me.chk020MAX000F020)
        Me.grp006MAX000F020.Controls.Add(Me.dte019MAX000F020)
        Me.grp006MAX000F020.Controls.Add(Me.lbl018MAX000F020)
        Me.grp006MAX000F020.Controls.Add(Me.dte017MAX000F020)
        Me.grp006MAX000F020.Controls.Add(Me.chk016MAX000F020)
        Me.grp006MAX000F020.Controls.Add(Me.lbl013MAX000F020)
        Me.grp006MAX000F020.Controls.Add(Me.chk011MAX000F020)
        Me.grp006MAX000F020.Controls.Add(Me.dte010MAX000F020)
        Me.grp006MAX000F020.Controls.Add(Me.lbl009MAX000F020)
        Me.grp006MAX000F020.Controls.Add(Me.dte008MAX000F020)
        Me.grp006MAX000F020.Controls.Add(Me.chk007MAX000F020)
        Me.grp006MAX000F020.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grp006MAX000F020.Location = New System.Drawing.Point(10, 27)
        Me.grp006MAX000F020.Margin = New System.Windows.Forms.Padding(5)
        Me.grp006MAX000F020.Name = "grp006MAX000F020"
        Me.grp006MAX000F020.Size = New System.Drawing.Size(980, 72)
        Me.grp006MAX000F020.TabIndex = 1
        Me.grp006MAX000F020.TabStop = False
        '
        'cmb012MAX000F020
        '
        Me.cmb012MAX000F020.ColWidths = New String() {"2", "20"}
        Me.cmb012MAX000F020.DisplayMember = "REG_STATUS_CD"
        Me.cmb012MAX000F020.DisplayMemberEx = "REG_STATUS_NM"
        Me.cmb012MAX000F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb012MAX000F020.DropDownWidth = 188
        Me.cmb012MAX000F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb012MAX000F020.FormattingEnabled = True
        Me.cmb012MAX000F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb012MAX000F020.LinkControl = "lbl013MAX000F020"
        Me.cmb012MAX000F020.Location = New System.Drawing.Point(449, 14)
        Me.cmb012MAX000F020.MaxLength = 2
        Me.cmb012MAX000F020.Name = "cmb012MAX000F020"
        Me.cmb012MAX000F020.Size = New System.Drawing.Size(45, 23)
        Me.cmb012MAX000F020.TabIndex = 5
        Me.cmb012MAX000F020.ValueMember = "REG_STATUS_CD"
        '
        'chk014MAX000F020
        '
        Me.chk014MAX000F020.AutoSize = True
        Me.chk014MAX000F020.LinkControls = New String() {"msk015MAX000F020"}
        Me.chk014MAX000F020.Location = New System.Drawing.Point(356, 43)
        Me.chk014MAX000F020.Name = "chk014MAX000F020"
        Me.chk014MAX000F020.Size = New System.Drawing.Size(72, 16)
        Me.chk014MAX000F020.TabIndex = 6
        Me.chk014MAX000F020.Text = "患者番号"
        Me.chk014MAX000F020.UseVisualStyleBackColor = True
        '
        'dte023MAX000F020
        '
        Me.dte023MAX000F020.DateValue = New Date(CType(0, Long))
        Me.dte023MAX000F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte023MAX000F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte023MAX000F020.Location = New System.Drawing.Point(852, 40)
        Me.dte023MAX000F020.Name = "dte023MAX000F020"
        Me.dte023MAX000F020.Size = New System.Drawing.Size(111, 24)
        Me.dte023MAX000F020.TabIndex = 13
        '
        'msk015MAX000F020
        '
        Me.msk015MAX000F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msk015MAX000F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.msk015MAX000F020.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.msk015MAX000F020.Location = New System.Drawing.Point(449, 41)
        Me.msk015MAX000F020.Mask = "9999999999"
        Me.msk015MAX000F020.Name = "msk015MAX000F020"
        Me.msk015MAX000F020.ResetOnSpace = False
        Me.msk015MAX000F020.Size = New System.Drawing.Size(86, 22)
        Me.msk015MAX000F020.TabIndex = 7
        '
        'lbl022MAX000F020
        '
        Me.lbl022MAX000F020.AutoSize = True
        Me.lbl022MAX000F020.Location = New System.Drawing.Point(825, 45)
        Me.lbl022MAX000F020.Name = "lbl022MAX000F020"
        Me.lbl022MAX000F020.Size = New System.Drawing.Size(23, 15)
        Me.lbl022MAX000F020.TabIndex = 0
        Me.lbl022MAX000F020.Text = "～"
        '
        'dte021MAX000F020
        '
        Me.dte021MAX000F020.DateValue = New Date(CType(0, Long))
        Me.dte021MAX000F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte021MAX000F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte021MAX000F020.Location = New System.Drawing.Point(708, 40)
        Me.dte021MAX000F020.Name = "dte021MAX000F020"
        Me.dte021MAX000F020.Size = New System.Drawing.Size(111, 24)
        Me.dte021MAX000F020.TabIndex = 12
        Me.dte021MAX000F020.ToDateLinkControl = "dte023MAX000F020"
        '
        'chk020MAX000F020
        '
        Me.chk020MAX000F020.AutoSize = True
        Me.chk020MAX000F020.LinkControls = New String() {"dte021MAX000F020", "dte023MAX000F020"}
        Me.chk020MAX000F020.Location = New System.Drawing.Point(631, 43)
        Me.chk020MAX000F020.Name = "chk020MAX000F020"
        Me.chk020MAX000F020.Size = New System.Drawing.Size(60, 16)
        Me.chk020MAX000F020.TabIndex = 11
        Me.chk020MAX000F020.Text = "更新日"
        Me.chk020MAX000F020.UseVisualStyleBackColor = True
        '
        'dte019MAX000F020
        '
        Me.dte019MAX000F020.DateValue = New Date(CType(0, Long))
        Me.dte019MAX000F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte019MAX000F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte019MAX000F020.Location = New System.Drawing.Point(852, 15)
        Me.dte019MAX000F020.Name = "dte019MAX000F020"
        Me.dte019MAX000F020.Size = New System.Drawing.Size(111, 24)
        Me.dte019MAX000F020.TabIndex = 10
        '
        'lbl018MAX000F020
        '
        Me.lbl018MAX000F020.AutoSize = True
        Me.lbl018MAX000F020.Location = New System.Drawing.Point(825, 20)
        Me.lbl018MAX000F020.Name = "lbl018MAX000F020"
        Me.lbl018MAX000F020.Size = New System.Drawing.Size(23, 15)
        Me.lbl018MAX000F020.TabIndex = 0
        Me.lbl018MAX000F020.Text = "～"
        '
        'dte017MAX000F020
        '
        Me.dte017MAX000F020.DateValue = New Date(CType(0, Long))
        Me.dte017MAX000F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte017MAX000F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte017MAX000F020.Location = New System.Drawing.Point(708, 15)
        Me.dte017MAX000F020.Name = "dte017MAX000F020"
        Me.dte017MAX000F020.Size = New System.Drawing.Size(111, 24)
        Me.dte017MAX000F020.TabIndex = 9
        Me.dte017MAX000F020.ToDateLinkControl = "dte019MAX000F020"
        '
        'chk016MAX000F020
        '
        Me.chk016MAX000F020.AutoSize = True
        Me.chk016MAX000F020.LinkControls = New String() {"dte017MAX000F020", "dte019MAX000F020"}
        Me.chk016MAX000F020.Location = New System.Drawing.Point(631, 18)
        Me.chk016MAX000F020.Name = "chk016MAX000F020"
        Me.chk016MAX000F020.Size = New System.Drawing.Size(60, 16)
        Me.chk016MAX000F020.TabIndex = 8
        Me.chk016MAX000F020.Text = "完了日"
        Me.chk016MAX000F020.UseVisualStyleBackColor = True
        '
        'lbl013MAX000F020
        '
        Me.lbl013MAX000F020.AutoEllipsis = True
        Me.lbl013MAX000F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl013MAX000F020.Location = New System.Drawing.Point(497, 17)
        Me.lbl013MAX000F020.Name = "lbl013MAX000F020"
        Me.lbl013MAX000F020.Size = New System.Drawing.Size(120, 20)
        Me.lbl013MAX000F020.TabIndex = 0
        '
        'chk011MAX000F020
        '
        Me.chk011MAX000F020.AutoSize = True
        Me.chk011MAX000F020.LinkControls = New String() {"cmb012MAX000F020"}
        Me.chk011MAX000F020.Location = New System.Drawing.Point(356, 18)
        Me.chk011MAX000F020.Name = "chk011MAX000F020"
        Me.chk011MAX000F020.Size = New System.Drawing.Size(72, 16)
        Me.chk011MAX000F020.TabIndex = 4
        Me.chk011MAX000F020.Text = "登録状況"
        Me.chk011MAX000F020.UseVisualStyleBackColor = True
        '
        'dte010MAX000F020
        '
        Me.dte010MAX000F020.DateValue = New Date(CType(0, Long))
        Me.dte010MAX000F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte010MAX000F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte010MAX000F020.Location = New System.Drawing.Point(230, 15)
        Me.dte010MAX000F020.Name = "dte010MAX000F020"
        Me.dte010MAX000F020.Size = New System.Drawing.Size(111, 24)
        Me.dte010MAX000F020.TabIndex = 3
        '
        'lbl009MAX000F020
        '
        Me.lbl009MAX000F020.AutoSize = True
        Me.lbl009MAX000F020.Location = New System.Drawing.Point(203, 20)
        Me.lbl009MAX000F020.Name = "lbl009MAX000F020"
        Me.lbl009MAX000F020.Size = New System.Drawing.Size(23, 15)
        Me.lbl009MAX000F020.TabIndex = 0
        Me.lbl009MAX000F020.Text = "～"
        '
        'dte008MAX000F020
        '
        Me.dte008MAX000F020.DateValue = New Date(CType(0, Long))
        Me.dte008MAX000F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte008MAX000F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte008MAX000F020.Location = New System.Drawing.Point(87, 15)
        Me.dte008MAX000F020.Name = "dte008MAX000F020"
        Me.dte008MAX000F020.Size = New System.Drawing.Size(111, 24)
        Me.dte008MAX000F020.TabIndex = 2
        Me.dte008MAX000F020.ToDateLinkControl = "dte010MAX000F020"
        '
        'chk007MAX000F020
        '
        Me.chk007MAX000F020.AutoSize = True
        Me.chk007MAX000F020.LinkControls = New String() {"dte008MAX000F020", "dte010MAX000F020"}
        Me.chk007MAX000F020.Location = New System.Drawing.Point(10, 18)
        Me.chk007MAX000F020.Name = "chk007MAX000F020"
        Me.chk007MAX000F020.Size = New System.Drawing.Size(60, 16)
        Me.chk007MAX000F020.TabIndex = 1
        Me.chk007MAX000F020.Text = "終了日"
        Me.chk007MAX000F020.UseVisualStyleBackColor = True
        '
        'btn035MAX000F020
        '
        Me.btn035MAX000F020.Location = New System.Drawing.Point(1008, 85)
        Me.btn035MAX000F020.Margin = New System.Windows.Forms.Padding(3, 7, 3, 3)
        Me.btn035MAX000F020.Name = "btn035MAX000F020"
        Me.btn035MAX000F020.Size = New System.Drawing.Size(85, 40)
        Me.btn035MAX000F020.TabIndex = 0
        Me.btn035MAX000F020.TabStop = False
        Me.btn035MAX000F020.Text = "実行" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F7)"
        Me.btn035MAX000F020.UseVisualStyleBackColor = True
        '
        'grp024MAX000F020
        '
        Me.grp024MAX000F020.Controls.Add(Me.msk030MAX000F020)
        Me.grp024MAX000F020.Controls.Add(Me.chk029MAX000F020)
        Me.grp024MAX000F020.Controls.Add(Me.dte034MAX000F020)
        Me.grp024MAX000F020.Controls.Add(Me.lbl033MAX000F020)
        Me.grp024MAX000F020.Controls.Add(Me.dte032MAX000F020)
        Me.grp024MAX000F020.Controls.Add(Me.chk031MAX000F020)
        Me.grp024MAX000F020.Controls.Add(Me.dte028MAX000F020)
        Me.grp024MAX000F020.Controls.Add(Me.lbl027MAX000F020)
        Me.grp024MAX000F020.Controls.Add(Me.dte026MAX000F020)
        Me.grp024MAX000F020.Controls.Add(Me.chk025MAX000F020)
        Me.grp024MAX000F020.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grp024MAX000F020.Location = New System.Drawing.Point(10, 92)
        Me.grp024MAX000F020.Margin = New System.Windows.Forms.Padding(5)
        Me.grp024MAX000F020.Name = "grp024MAX000F020"
        Me.grp024MAX000F020.Size = New System.Drawing.Size(980, 40)
        Me.grp024MAX000F020.TabIndex = 2
        Me.grp024MAX000F020.TabStop = False
        '
        'msk030MAX000F020
        '
        Me.msk030MAX000F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msk030MAX000F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.msk030MAX000F020.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.msk030MAX000F020.Location = New System.Drawing.Point(449, 12)
        Me.msk030MAX000F020.Mask = "9999999999"
        Me.msk030MAX000F020.Name = "msk030MAX000F020"
        Me.msk030MAX000F020.ResetOnSpace = False
        Me.msk030MAX000F020.Size = New System.Drawing.Size(86, 22)
        Me.msk030MAX000F020.TabIndex = 18
        '
        'chk029MAX000F020
        '
        Me.chk029MAX000F020.AutoSize = True
        Me.chk029MAX000F020.LinkControls = New String() {"msk030MAX000F020"}
        Me.chk029MAX000F020.Location = New System.Drawing.Point(356, 14)
        Me.chk029MAX000F020.Name = "chk029MAX000F020"
        Me.chk029MAX000F020.Size = New System.Drawing.Size(72, 16)
        Me.chk029MAX000F020.TabIndex = 17
        Me.chk029MAX000F020.Text = "患者番号"
        Me.chk029MAX000F020.UseVisualStyleBackColor = True
        '
        'dte034MAX000F020
        '
        Me.dte034MAX000F020.DateValue = New Date(CType(0, Long))
        Me.dte034MAX000F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte034MAX000F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte034MAX000F020.Location = New System.Drawing.Point(852, 11)
        Me.dte034MAX000F020.Name = "dte034MAX000F020"
        Me.dte034MAX000F020.Size = New System.Drawing.Size(111, 24)
        Me.dte034MAX000F020.TabIndex = 21
        '
        'lbl033MAX000F020
        '
        Me.lbl033MAX000F020.AutoSize = True
        Me.lbl033MAX000F020.Location = New System.Drawing.Point(825, 14)
        Me.lbl033MAX000F020.Name = "lbl033MAX000F020"
        Me.lbl033MAX000F020.Size = New System.Drawing.Size(23, 15)
        Me.lbl033MAX000F020.TabIndex = 0
        Me.lbl033MAX000F020.Text = "～"
        '
        'dte032MAX000F020
        '
        Me.dte032MAX000F020.DateValue = New Date(CType(0, Long))
        Me.dte032MAX000F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte032MAX000F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte032MAX000F020.Location = New System.Drawing.Point(708, 11)
        Me.dte032MAX000F020.Name = "dte032MAX000F020"
        Me.dte032MAX000F020.Size = New System.Drawing.Size(111, 24)
        Me.dte032MAX000F020.TabIndex = 20
        Me.dte032MAX000F020.ToDateLinkControl = "dte034MAX000F020"
        '
        'chk031MAX000F020
        '
        Me.chk031MAX000F020.AutoSize = True
        Me.chk031MAX000F020.LinkControls = New String() {"dte032MAX000F020", "dte034MAX000F020"}
        Me.chk031MAX000F020.Location = New System.Drawing.Point(631, 14)
        Me.chk031MAX000F020.Name = "chk031MAX000F020"
        Me.chk031MAX000F020.Size = New System.Drawing.Size(60, 16)
        Me.chk031MAX000F020.TabIndex = 19
        Me.chk031MAX000F020.Text = "更新日"
        Me.chk031MAX000F020.UseVisualStyleBackColor = True
        '
        'dte028MAX000F020
        '
        Me.dte028MAX000F020.DateValue = New Date(CType(0, Long))
        Me.dte028MAX000F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte028MAX000F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte028MAX000F020.Location = New System.Drawing.Point(230, 11)
        Me.dte028MAX000F020.Name = "dte028MAX000F020"
        Me.dte028MAX000F020.Size = New System.Drawing.Size(111, 24)
        Me.dte028MAX000F020.TabIndex = 16
        '
        'lbl027MAX000F020
        '
        Me.lbl027MAX000F020.AutoSize = True
        Me.lbl027MAX000F020.Location = New System.Drawing.Point(203, 17)
        Me.lbl027MAX000F020.Name = "lbl027MAX000F020"
        Me.lbl027MAX000F020.Size = New System.Drawing.Size(23, 15)
        Me.lbl027MAX000F020.TabIndex = 0
        Me.lbl027MAX000F020.Text = "～"
        '
        'dte026MAX000F020
        '
        Me.dte026MAX000F020.DateValue = New Date(CType(0, Long))
        Me.dte026MAX000F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte026MAX000F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte026MAX000F020.Location = New System.Drawing.Point(90, 11)
        Me.dte026MAX000F020.Name = "dte026MAX000F020"
        Me.dte026MAX000F020.Size = New System.Drawing.Size(111, 24)
        Me.dte026MAX000F020.TabIndex = 15
        Me.dte026MAX000F020.ToDateLinkControl = "dte028MAX000F020"
        '
        'chk025MAX000F020
        '
        Me.chk025MAX000F020.AutoSize = True
        Me.chk025MAX000F020.LinkControls = New String() {"dte026MAX000F020", "dte028MAX000F020"}
        Me.chk025MAX000F020.Location = New System.Drawing.Point(10, 14)
        Me.chk025MAX000F020.Name = "chk025MAX000F020"
        Me.chk025MAX000F020.Size = New System.Drawing.Size(60, 16)
        Me.chk025MAX000F020.TabIndex = 14
        Me.chk025MAX000F020.Text = "退院日"
        Me.chk025MAX000F020.UseVisualStyleBackColor = True
        '
        'MAX000F020
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1119, 523)
        Me.Controls.Add(Me.grp004MAX000F020)
        Me.Controls.Add(Me.pnl001MAX000F020)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "MAX000F020"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.Text = "MAX000F020"
        Me.Controls.SetChildIndex(Me.pnl001MAX000F020, 0)
        Me.Controls.SetChildIndex(Me.grp004MAX000F020, 0)
        Me.pnl001MAX000F020.ResumeLayout(False)
        Me.pnl001MAX000F020.PerformLayout()
        Me.grp001MAX000F020.ResumeLayout(False)
        CType(Me.pct003MAX000F020, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp004MAX000F020.ResumeLayout(False)
        Me.grp004MAX000F020.PerformLayout()
        Me.grp006MAX000F020.ResumeLayout(False)
        Me.grp006MAX000F020.PerformLayout()
        Me.grp024MAX000F020.ResumeLayout(False)
        Me.grp024MAX000F020.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Protected WithEvents btn005MAX000F020 As System.Windows.Forms.Button
    Protected WithEvents btn004MAX000F020 As System.Windows.Forms.Button
    Protected WithEvents lbl002MAX000F020 As System.Windows.Forms.Label
    Friend WithEvents pct003MAX000F020 As System.Windows.Forms.PictureBox
    Protected WithEvents pnl001MAX000F020 As System.Windows.Forms.Panel
    Protected WithEvents grp004MAX000F020 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl005MAX000F020 As System.Windows.Forms.Label
    Protected WithEvents grp006MAX000F020 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl022MAX000F020 As System.Windows.Forms.Label
    Friend WithEvents lbl018MAX000F020 As System.Windows.Forms.Label
    Friend WithEvents lbl013MAX000F020 As System.Windows.Forms.Label
    Friend WithEvents lbl009MAX000F020 As System.Windows.Forms.Label
    Friend WithEvents btn035MAX000F020 As System.Windows.Forms.Button
    Protected WithEvents grp024MAX000F020 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl033MAX000F020 As System.Windows.Forms.Label
    Friend WithEvents lbl027MAX000F020 As System.Windows.Forms.Label
    Protected WithEvents grp001MAX000F020 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo003MAX000F020 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo002MAX000F020 As System.Windows.Forms.RadioButton
    Protected WithEvents chk007MAX000F020 As XCM.BT_CheckBox
    Protected WithEvents cmb012MAX000F020 As XCM.BT_MultiComboBox
    Protected WithEvents chk014MAX000F020 As XCM.BT_CheckBox
    Protected WithEvents dte023MAX000F020 As XCM.BT_Date
    Protected WithEvents msk015MAX000F020 As XCM.BT_Mask
    Protected WithEvents dte021MAX000F020 As XCM.BT_Date
    Protected WithEvents chk020MAX000F020 As XCM.BT_CheckBox
    Protected WithEvents dte019MAX000F020 As XCM.BT_Date
    Protected WithEvents dte017MAX000F020 As XCM.BT_Date
    Protected WithEvents chk016MAX000F020 As XCM.BT_CheckBox
    Protected WithEvents chk011MAX000F020 As XCM.BT_CheckBox
    Protected WithEvents dte010MAX000F020 As XCM.BT_Date
    Protected WithEvents dte008MAX000F020 As XCM.BT_Date
    Protected WithEvents msk030MAX000F020 As XCM.BT_Mask
    Protected WithEvents chk029MAX000F020 As XCM.BT_CheckBox
    Protected WithEvents dte034MAX000F020 As XCM.BT_Date
    Protected WithEvents dte032MAX000F020 As XCM.BT_Date
    Protected WithEvents chk031MAX000F020 As XCM.BT_CheckBox
    Protected WithEvents dte028MAX000F020 As XCM.BT_Date
    Protected WithEvents dte026MAX000F020 As XCM.BT_Date
    Protected WithEvents chk025MAX000F020 As XCM.BT_CheckBox
End Class
