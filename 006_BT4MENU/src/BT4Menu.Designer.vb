<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BT4Menu
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BT4Menu))
        Me.pnl002BT4Menu = New System.Windows.Forms.Panel()
        Me.lbl009BT4Menu = New System.Windows.Forms.Label()
        Me.lbl005BT4Menu = New System.Windows.Forms.Label()
        Me.btn012BT4Menu = New System.Windows.Forms.Button()
        Me.txt007BT4Menu = New System.Windows.Forms.TextBox()
        Me.txt004BT4Menu = New System.Windows.Forms.TextBox()
        Me.lbl008BT4Menu = New System.Windows.Forms.Label()
        Me.lbl006BT4Menu = New System.Windows.Forms.Label()
        Me.lbl003BT4Menu = New System.Windows.Forms.Label()
        Me.btn028BT4Menu = New System.Windows.Forms.Button()
        Me.btn010BT4Menu = New System.Windows.Forms.Button()
        Me.btn011BT4Menu = New System.Windows.Forms.Button()
        Me.sst024BT4Menu = New System.Windows.Forms.StatusStrip()
        Me.ssl027BT4Menu = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssl025BT4Menu = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssl026BT4Menu = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssl032BT4Menu = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lbl023BT4Menu = New System.Windows.Forms.Label()
        Me.lbl001BT4Menu = New System.Windows.Forms.Label()
        Me.tab016BT4Menu = New System.Windows.Forms.TabControl()
        Me.tpg017BT4Menu = New System.Windows.Forms.TabPage()
        Me.pnl018BT4Menu = New System.Windows.Forms.Panel()
        Me.lbl029BT4Menu = New System.Windows.Forms.Label()
        Me.lbl022BT4Menu = New System.Windows.Forms.Label()
        Me.pct020BT4Menu = New System.Windows.Forms.PictureBox()
        Me.pct021BT4Menu = New System.Windows.Forms.PictureBox()
        Me.lbl019BT4Menu = New System.Windows.Forms.Label()
        Me.pnl013BT4Menu = New System.Windows.Forms.Panel()
        Me.lbl014BT4Menu = New System.Windows.Forms.Label()
        Me.pct015BT4Menu = New System.Windows.Forms.PictureBox()
        Me.btn030BT4Menu = New System.Windows.Forms.Button()
        Me.lbl031BT4Menu = New System.Windows.Forms.Label()
        Me.lbl032BT4Menu = New System.Windows.Forms.Label()
        Me.pnl002BT4Menu.SuspendLayout()
        Me.sst024BT4Menu.SuspendLayout()
        Me.tab016BT4Menu.SuspendLayout()
        Me.pnl018BT4Menu.SuspendLayout()
        CType(Me.pct020BT4Menu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct021BT4Menu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl013BT4Menu.SuspendLayout()
        CType(Me.pct015BT4Menu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnl002BT4Menu
        '
        Me.pnl002BT4Menu.Controls.Add(Me.lbl009BT4Menu)
        Me.pnl002BT4Menu.Controls.Add(Me.lbl005BT4Menu)
        Me.pnl002BT4Menu.Controls.Add(Me.btn012BT4Menu)
        Me.pnl002BT4Menu.Controls.Add(Me.txt007BT4Menu)
        Me.pnl002BT4Menu.Controls.Add(Me.txt004BT4Menu)
        Me.pnl002BT4Menu.Controls.Add(Me.lbl008BT4Menu)
        Me.pnl002BT4Menu.Controls.Add(Me.lbl006BT4Menu)
        Me.pnl002BT4Menu.Controls.Add(Me.lbl003BT4Menu)
        Me.pnl002BT4Menu.Controls.Add(Me.btn028BT4Menu)
        Me.pnl002BT4Menu.Controls.Add(Me.btn010BT4Menu)
        Me.pnl002BT4Menu.Controls.Add(Me.btn011BT4Menu)
        Me.pnl002BT4Menu.Location = New System.Drawing.Point(613, 0)
        Me.pnl002BT4Menu.Name = "pnl002BT4Menu"
        Me.pnl002BT4Menu.Size = New System.Drawing.Size(475, 88)
        Me.pnl002BT4Menu.TabIndex = 1
        '
        'lbl009BT4Menu
        '
        Me.lbl009BT4Menu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl009BT4Menu.Location = New System.Drawing.Point(117, 59)
        Me.lbl009BT4Menu.Margin = New System.Windows.Forms.Padding(3)
        Me.lbl009BT4Menu.Name = "lbl009BT4Menu"
        Me.lbl009BT4Menu.Size = New System.Drawing.Size(161, 21)
        Me.lbl009BT4Menu.TabIndex = 7
        Me.lbl009BT4Menu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl005BT4Menu
        '
        Me.lbl005BT4Menu.AutoEllipsis = True
        Me.lbl005BT4Menu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl005BT4Menu.Location = New System.Drawing.Point(216, 7)
        Me.lbl005BT4Menu.Margin = New System.Windows.Forms.Padding(3)
        Me.lbl005BT4Menu.Name = "lbl005BT4Menu"
        Me.lbl005BT4Menu.Size = New System.Drawing.Size(167, 21)
        Me.lbl005BT4Menu.TabIndex = 6
        Me.lbl005BT4Menu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn012BT4Menu
        '
        Me.btn012BT4Menu.Location = New System.Drawing.Point(389, 45)
        Me.btn012BT4Menu.Name = "btn012BT4Menu"
        Me.btn012BT4Menu.Size = New System.Drawing.Size(85, 40)
        Me.btn012BT4Menu.TabIndex = 4
        Me.btn012BT4Menu.Text = "終了" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F12)"
        Me.btn012BT4Menu.UseVisualStyleBackColor = True
        '
        'txt007BT4Menu
        '
        Me.txt007BT4Menu.Location = New System.Drawing.Point(117, 33)
        Me.txt007BT4Menu.MaxLength = 200
        Me.txt007BT4Menu.Name = "txt007BT4Menu"
        Me.txt007BT4Menu.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt007BT4Menu.Size = New System.Drawing.Size(96, 22)
        Me.txt007BT4Menu.TabIndex = 2
        '
        'txt004BT4Menu
        '
        Me.txt004BT4Menu.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt004BT4Menu.Location = New System.Drawing.Point(117, 7)
        Me.txt004BT4Menu.MaxLength = 200
        Me.txt004BT4Menu.Name = "txt004BT4Menu"
        Me.txt004BT4Menu.Size = New System.Drawing.Size(96, 22)
        Me.txt004BT4Menu.TabIndex = 1
        '
        'lbl008BT4Menu
        '
        Me.lbl008BT4Menu.Location = New System.Drawing.Point(8, 62)
        Me.lbl008BT4Menu.Margin = New System.Windows.Forms.Padding(3)
        Me.lbl008BT4Menu.Name = "lbl008BT4Menu"
        Me.lbl008BT4Menu.Size = New System.Drawing.Size(103, 15)
        Me.lbl008BT4Menu.TabIndex = 3
        Me.lbl008BT4Menu.Text = "前回ログイン"
        '
        'lbl006BT4Menu
        '
        Me.lbl006BT4Menu.Location = New System.Drawing.Point(8, 36)
        Me.lbl006BT4Menu.Margin = New System.Windows.Forms.Padding(3)
        Me.lbl006BT4Menu.Name = "lbl006BT4Menu"
        Me.lbl006BT4Menu.Size = New System.Drawing.Size(87, 15)
        Me.lbl006BT4Menu.TabIndex = 1
        Me.lbl006BT4Menu.Text = "パスワード"
        '
        'lbl003BT4Menu
        '
        Me.lbl003BT4Menu.Location = New System.Drawing.Point(8, 10)
        Me.lbl003BT4Menu.Margin = New System.Windows.Forms.Padding(3)
        Me.lbl003BT4Menu.Name = "lbl003BT4Menu"
        Me.lbl003BT4Menu.Size = New System.Drawing.Size(103, 15)
        Me.lbl003BT4Menu.TabIndex = 0
        Me.lbl003BT4Menu.Text = "使用者コード"
        '
        'btn028BT4Menu
        '
        Me.btn028BT4Menu.Location = New System.Drawing.Point(9, 32)
        Me.btn028BT4Menu.Name = "btn028BT4Menu"
        Me.btn028BT4Menu.Size = New System.Drawing.Size(100, 23)
        Me.btn028BT4Menu.TabIndex = 0
        Me.btn028BT4Menu.TabStop = False
        Me.btn028BT4Menu.Text = "パスワード"
        Me.btn028BT4Menu.UseVisualStyleBackColor = True
        Me.btn028BT4Menu.Visible = False
        '
        'btn010BT4Menu
        '
        Me.btn010BT4Menu.Location = New System.Drawing.Point(389, 3)
        Me.btn010BT4Menu.Name = "btn010BT4Menu"
        Me.btn010BT4Menu.Size = New System.Drawing.Size(85, 40)
        Me.btn010BT4Menu.TabIndex = 3
        Me.btn010BT4Menu.Text = "ログイン"
        Me.btn010BT4Menu.UseVisualStyleBackColor = True
        '
        'btn011BT4Menu
        '
        Me.btn011BT4Menu.Location = New System.Drawing.Point(389, 3)
        Me.btn011BT4Menu.Name = "btn011BT4Menu"
        Me.btn011BT4Menu.Size = New System.Drawing.Size(85, 40)
        Me.btn011BT4Menu.TabIndex = 3
        Me.btn011BT4Menu.Text = "ログオフ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F12)"
        Me.btn011BT4Menu.UseVisualStyleBackColor = True
        Me.btn011BT4Menu.Visible = False
        '
        'sst024BT4Menu
        '
        Me.sst024BT4Menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ssl027BT4Menu, Me.ssl025BT4Menu, Me.ssl026BT4Menu, Me.ssl032BT4Menu})
        Me.sst024BT4Menu.Location = New System.Drawing.Point(0, 590)
        Me.sst024BT4Menu.Name = "sst024BT4Menu"
        Me.sst024BT4Menu.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.sst024BT4Menu.Size = New System.Drawing.Size(1088, 22)
        Me.sst024BT4Menu.TabIndex = 6
        Me.sst024BT4Menu.Text = "StatusStrip1"
        '
        'ssl027BT4Menu
        '
        Me.ssl027BT4Menu.Name = "ssl027BT4Menu"
        Me.ssl027BT4Menu.Size = New System.Drawing.Size(1068, 17)
        Me.ssl027BT4Menu.Spring = True
        Me.ssl027BT4Menu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ssl025BT4Menu
        '
        Me.ssl025BT4Menu.Name = "ssl025BT4Menu"
        Me.ssl025BT4Menu.Size = New System.Drawing.Size(0, 17)
        '
        'ssl026BT4Menu
        '
        Me.ssl026BT4Menu.Name = "ssl026BT4Menu"
        Me.ssl026BT4Menu.Size = New System.Drawing.Size(0, 17)
        '
        'ssl032BT4Menu
        '
        Me.ssl032BT4Menu.Name = "ssl032BT4Menu"
        Me.ssl032BT4Menu.Size = New System.Drawing.Size(0, 17)
        '
        'lbl023BT4Menu
        '
        Me.lbl023BT4Menu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl023BT4Menu.Location = New System.Drawing.Point(3, 569)
        Me.lbl023BT4Menu.Name = "lbl023BT4Menu"
        Me.lbl023BT4Menu.Size = New System.Drawing.Size(1082, 16)
        Me.lbl023BT4Menu.TabIndex = 9
        Me.lbl023BT4Menu.Text = "Copyright 2013 Example Corporation"
        Me.lbl023BT4Menu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl001BT4Menu
        '
        Me.lbl001BT4Menu.AutoEllipsis = True
        Me.lbl001BT4Menu.BackColor = System.Drawing.Color.DarkRed
        Me.lbl001BT4Menu.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl001BT4Menu.ForeColor = System.Drawing.Color.Transparent
        Me.lbl001BT4Menu.Location = New System.Drawing.Point(0, 0)
        Me.lbl001BT4Menu.Name = "lbl001BT4Menu"
        Me.lbl001BT4Menu.Size = New System.Drawing.Size(611, 88)
        Me.lbl001BT4Menu.TabIndex = 0
        Me.lbl001BT4Menu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tab016BT4Menu
        '
        Me.tab016BT4Menu.Alignment = System.Windows.Forms.TabAlignment.Left
        Me.tab016BT4Menu.Controls.Add(Me.tpg017BT4Menu)
        Me.tab016BT4Menu.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.tab016BT4Menu.Font = New System.Drawing.Font("ＭＳ ゴシック", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tab016BT4Menu.ItemSize = New System.Drawing.Size(60, 200)
        Me.tab016BT4Menu.Location = New System.Drawing.Point(2, 90)
        Me.tab016BT4Menu.Multiline = True
        Me.tab016BT4Menu.Name = "tab016BT4Menu"
        Me.tab016BT4Menu.SelectedIndex = 0
        Me.tab016BT4Menu.Size = New System.Drawing.Size(794, 474)
        Me.tab016BT4Menu.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tab016BT4Menu.TabIndex = 11
        Me.tab016BT4Menu.Visible = False
        '
        'tpg017BT4Menu
        '
        Me.tpg017BT4Menu.AutoScroll = True
        Me.tpg017BT4Menu.Location = New System.Drawing.Point(204, 4)
        Me.tpg017BT4Menu.Name = "tpg017BT4Menu"
        Me.tpg017BT4Menu.Size = New System.Drawing.Size(586, 466)
        Me.tpg017BT4Menu.TabIndex = 0
        Me.tpg017BT4Menu.Text = "TabPage1"
        '
        'pnl018BT4Menu
        '
        Me.pnl018BT4Menu.BackColor = System.Drawing.SystemColors.Window
        Me.pnl018BT4Menu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl018BT4Menu.Controls.Add(Me.lbl029BT4Menu)
        Me.pnl018BT4Menu.Controls.Add(Me.lbl022BT4Menu)
        Me.pnl018BT4Menu.Controls.Add(Me.pct020BT4Menu)
        Me.pnl018BT4Menu.Controls.Add(Me.pct021BT4Menu)
        Me.pnl018BT4Menu.Controls.Add(Me.lbl019BT4Menu)
        Me.pnl018BT4Menu.Location = New System.Drawing.Point(797, 90)
        Me.pnl018BT4Menu.Name = "pnl018BT4Menu"
        Me.pnl018BT4Menu.Size = New System.Drawing.Size(291, 474)
        Me.pnl018BT4Menu.TabIndex = 12
        '
        'lbl029BT4Menu
        '
        Me.lbl029BT4Menu.AutoEllipsis = True
        Me.lbl029BT4Menu.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl029BT4Menu.Location = New System.Drawing.Point(1, 443)
        Me.lbl029BT4Menu.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl029BT4Menu.Name = "lbl029BT4Menu"
        Me.lbl029BT4Menu.Size = New System.Drawing.Size(287, 21)
        Me.lbl029BT4Menu.TabIndex = 13
        Me.lbl029BT4Menu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl022BT4Menu
        '
        Me.lbl022BT4Menu.Location = New System.Drawing.Point(1, 421)
        Me.lbl022BT4Menu.Name = "lbl022BT4Menu"
        Me.lbl022BT4Menu.Size = New System.Drawing.Size(287, 21)
        Me.lbl022BT4Menu.TabIndex = 0
        Me.lbl022BT4Menu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pct020BT4Menu
        '
        Me.pct020BT4Menu.Image = My.Resources.Resources.logo
        Me.pct020BT4Menu.Location = New System.Drawing.Point(-1, 50)
        Me.pct020BT4Menu.Name = "pct020BT4Menu"
        Me.pct020BT4Menu.Size = New System.Drawing.Size(291, 77)
        Me.pct020BT4Menu.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pct020BT4Menu.TabIndex = 10
        Me.pct020BT4Menu.TabStop = False
        '
        'pct021BT4Menu
        '
        Me.pct021BT4Menu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pct021BT4Menu.Image = My.Resources.Resources.kuma
        Me.pct021BT4Menu.Location = New System.Drawing.Point(-1, 126)
        Me.pct021BT4Menu.Name = "pct021BT4Menu"
        Me.pct021BT4Menu.Size = New System.Drawing.Size(291, 294)
        Me.pct021BT4Menu.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pct021BT4Menu.TabIndex = 1
        Me.pct021BT4Menu.TabStop = False
        '
        'lbl019BT4Menu
        '
        Me.lbl019BT4Menu.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl019BT4Menu.ForeColor = System.Drawing.Color.Teal
        Me.lbl019BT4Menu.Location = New System.Drawing.Point(1, 30)
        Me.lbl019BT4Menu.Name = "lbl019BT4Menu"
        Me.lbl019BT4Menu.Size = New System.Drawing.Size(289, 19)
        Me.lbl019BT4Menu.TabIndex = 12
        Me.lbl019BT4Menu.Text = "入院診療情報管理システム"
        Me.lbl019BT4Menu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnl013BT4Menu
        '
        Me.pnl013BT4Menu.BackColor = System.Drawing.SystemColors.Window
        Me.pnl013BT4Menu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl013BT4Menu.Controls.Add(Me.lbl014BT4Menu)
        Me.pnl013BT4Menu.Controls.Add(Me.pct015BT4Menu)
        Me.pnl013BT4Menu.Location = New System.Drawing.Point(61, 127)
        Me.pnl013BT4Menu.Name = "pnl013BT4Menu"
        Me.pnl013BT4Menu.Size = New System.Drawing.Size(676, 400)
        Me.pnl013BT4Menu.TabIndex = 13
        '
        'lbl014BT4Menu
        '
        Me.lbl014BT4Menu.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl014BT4Menu.Location = New System.Drawing.Point(32, 200)
        Me.lbl014BT4Menu.Name = "lbl014BT4Menu"
        Me.lbl014BT4Menu.Size = New System.Drawing.Size(243, 21)
        Me.lbl014BT4Menu.TabIndex = 13
        Me.lbl014BT4Menu.Text = "ログインしてください"
        '
        'pct015BT4Menu
        '
        Me.pct015BT4Menu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pct015BT4Menu.Image = My.Resources.Resources.kuma2
        Me.pct015BT4Menu.Location = New System.Drawing.Point(283, -1)
        Me.pct015BT4Menu.Name = "pct015BT4Menu"
        Me.pct015BT4Menu.Size = New System.Drawing.Size(391, 399)
        Me.pct015BT4Menu.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pct015BT4Menu.TabIndex = 2
        Me.pct015BT4Menu.TabStop = False
        '
        'btn030BT4Menu
        '
        Me.btn030BT4Menu.Font = New System.Drawing.Font("ＭＳ ゴシック", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn030BT4Menu.Location = New System.Drawing.Point(266, 291)
        Me.btn030BT4Menu.Name = "btn030BT4Menu"
        Me.btn030BT4Menu.Padding = New System.Windows.Forms.Padding(60, 0, 0, 0)
        Me.btn030BT4Menu.Size = New System.Drawing.Size(285, 72)
        Me.btn030BT4Menu.TabIndex = 11
        Me.btn030BT4Menu.Text = "ﾗｲｾﾝｽ登録"
        Me.btn030BT4Menu.UseVisualStyleBackColor = True
        Me.btn030BT4Menu.Visible = False
        '
        'lbl031BT4Menu
        '
        Me.lbl031BT4Menu.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl031BT4Menu.ForeColor = System.Drawing.Color.Red
        Me.lbl031BT4Menu.Location = New System.Drawing.Point(66, 231)
        Me.lbl031BT4Menu.Name = "lbl031BT4Menu"
        Me.lbl031BT4Menu.Size = New System.Drawing.Size(705, 58)
        Me.lbl031BT4Menu.TabIndex = 9
        Me.lbl031BT4Menu.Text = "　　　　　使用している端末では利用できる製品がありません。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　　　　　端末登録を行ってくだ" & _
    "さい。"
        Me.lbl031BT4Menu.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.lbl031BT4Menu.Visible = False
        '
        'lbl032BT4Menu
        '
        Me.lbl032BT4Menu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl032BT4Menu.Font = New System.Drawing.Font("ＭＳ ゴシック", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl032BT4Menu.ForeColor = System.Drawing.Color.Red
        Me.lbl032BT4Menu.Location = New System.Drawing.Point(2, 272)
        Me.lbl032BT4Menu.Name = "lbl032BT4Menu"
        Me.lbl032BT4Menu.Size = New System.Drawing.Size(792, 58)
        Me.lbl032BT4Menu.TabIndex = 14
        Me.lbl032BT4Menu.Text = "起動中です。しばらくおまちください。"
        Me.lbl032BT4Menu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl032BT4Menu.Visible = False
        '
        'BT4Menu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1088, 612)
        Me.Controls.Add(Me.lbl032BT4Menu)
        Me.Controls.Add(Me.lbl031BT4Menu)
        Me.Controls.Add(Me.pnl018BT4Menu)
        Me.Controls.Add(Me.lbl023BT4Menu)
        Me.Controls.Add(Me.lbl001BT4Menu)
        Me.Controls.Add(Me.sst024BT4Menu)
        Me.Controls.Add(Me.pnl002BT4Menu)
        Me.Controls.Add(Me.btn030BT4Menu)
        Me.Controls.Add(Me.pnl013BT4Menu)
        Me.Controls.Add(Me.tab016BT4Menu)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "BT4Menu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "病歴大将"
        Me.pnl002BT4Menu.ResumeLayout(False)
        Me.pnl002BT4Menu.PerformLayout()
        Me.sst024BT4Menu.ResumeLayout(False)
        Me.sst024BT4Menu.PerformLayout()
        Me.tab016BT4Menu.ResumeLayout(False)
        Me.pnl018BT4Menu.ResumeLayout(False)
        CType(Me.pct020BT4Menu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct021BT4Menu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl013BT4Menu.ResumeLayout(False)
        CType(Me.pct015BT4Menu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents sst024BT4Menu As System.Windows.Forms.StatusStrip
    Friend WithEvents ssl025BT4Menu As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ssl026BT4Menu As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ssl027BT4Menu As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl029BT4Menu As System.Windows.Forms.Label
    Friend WithEvents ssl032BT4Menu As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents pnl002BT4Menu As System.Windows.Forms.Panel
    Private WithEvents lbl008BT4Menu As System.Windows.Forms.Label
    Private WithEvents lbl006BT4Menu As System.Windows.Forms.Label
    Private WithEvents lbl003BT4Menu As System.Windows.Forms.Label
    Private WithEvents btn012BT4Menu As System.Windows.Forms.Button
    Private WithEvents txt007BT4Menu As System.Windows.Forms.TextBox
    Private WithEvents btn010BT4Menu As System.Windows.Forms.Button
    Private WithEvents btn011BT4Menu As System.Windows.Forms.Button
    Private WithEvents lbl005BT4Menu As System.Windows.Forms.Label
    Private WithEvents lbl009BT4Menu As System.Windows.Forms.Label
    Private WithEvents lbl001BT4Menu As System.Windows.Forms.Label
    Private WithEvents pnl018BT4Menu As System.Windows.Forms.Panel
    Private WithEvents txt004BT4Menu As System.Windows.Forms.TextBox
    Private WithEvents btn028BT4Menu As System.Windows.Forms.Button
    Private WithEvents pct021BT4Menu As System.Windows.Forms.PictureBox
    Private WithEvents lbl023BT4Menu As System.Windows.Forms.Label
    Private WithEvents pct020BT4Menu As System.Windows.Forms.PictureBox
    Private WithEvents tab016BT4Menu As System.Windows.Forms.TabControl
    Private WithEvents pnl013BT4Menu As System.Windows.Forms.Panel
    Private WithEvents pct015BT4Menu As System.Windows.Forms.PictureBox
    Private WithEvents lbl019BT4Menu As System.Windows.Forms.Label
    Private WithEvents lbl014BT4Menu As System.Windows.Forms.Label
    Private WithEvents tpg017BT4Menu As System.Windows.Forms.TabPage
    Private WithEvents lbl022BT4Menu As System.Windows.Forms.Label
    Private WithEvents btn030BT4Menu As System.Windows.Forms.Button
    Private WithEvents lbl031BT4Menu As System.Windows.Forms.Label
    Private WithEvents lbl032BT4Menu As System.Windows.Forms.Label
End Class
