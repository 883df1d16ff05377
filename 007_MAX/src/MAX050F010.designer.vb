Partial Class MAX050F010
    Inherits MAX.MAX000F010

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btn001MAX050F010 = New System.Windows.Forms.Button
        Me.pnl002MAX050F010 = New System.Windows.Forms.Panel
        Me.grp004MAX050F010 = New System.Windows.Forms.GroupBox
        Me.lbl005MAX050F010 = New System.Windows.Forms.Label
        Me.lbl006MAX050F010 = New System.Windows.Forms.Label
        Me.lbl007MAX050F010 = New System.Windows.Forms.Label
        Me.lbl008MAX050F010 = New System.Windows.Forms.Label
        Me.lbl009MAX050F010 = New System.Windows.Forms.Label
        Me.lbl010MAX050F010 = New System.Windows.Forms.Label
        Me.lbl011MAX050F010 = New System.Windows.Forms.Label
        Me.lbl012MAX050F010 = New System.Windows.Forms.Label
        Me.lbl013MAX050F010 = New System.Windows.Forms.Label
        Me.lbl014MAX050F010 = New System.Windows.Forms.Label
        Me.lbl015MAX050F010 = New System.Windows.Forms.Label
        Me.lbl016MAX050F010 = New System.Windows.Forms.Label
        Me.lbl017MAX050F010 = New System.Windows.Forms.Label
        Me.lbl018MAX050F010 = New System.Windows.Forms.Label
        Me.lbl019MAX050F010 = New System.Windows.Forms.Label
        Me.lbl020MAX050F010 = New System.Windows.Forms.Label
        Me.lbl021MAX050F010 = New System.Windows.Forms.Label
        Me.lbl022MAX050F010 = New System.Windows.Forms.Label
        Me.lbl023MAX050F010 = New System.Windows.Forms.Label
        Me.lbl024MAX050F010 = New System.Windows.Forms.Label
        Me.lbl025MAX050F010 = New System.Windows.Forms.Label
        Me.lbl026MAX050F010 = New System.Windows.Forms.Label
        Me.lbl003MAX050F010 = New System.Windows.Forms.Label
        Me.grp027MAX050F010 = New System.Windows.Forms.GroupBox
        Me.lbl049MAX050F010 = New System.Windows.Forms.Label
        Me.lbl028MAX050F010 = New System.Windows.Forms.Label
        Me.lbl048MAX050F010 = New System.Windows.Forms.Label
        Me.lbl029MAX050F010 = New System.Windows.Forms.Label
        Me.lbl047MAX050F010 = New System.Windows.Forms.Label
        Me.lbl030MAX050F010 = New System.Windows.Forms.Label
        Me.lbl046MAX050F010 = New System.Windows.Forms.Label
        Me.lbl031MAX050F010 = New System.Windows.Forms.Label
        Me.lbl045MAX050F010 = New System.Windows.Forms.Label
        Me.lbl032MAX050F010 = New System.Windows.Forms.Label
        Me.lbl044MAX050F010 = New System.Windows.Forms.Label
        Me.lbl033MAX050F010 = New System.Windows.Forms.Label
        Me.lbl043MAX050F010 = New System.Windows.Forms.Label
        Me.lbl034MAX050F010 = New System.Windows.Forms.Label
        Me.lbl042MAX050F010 = New System.Windows.Forms.Label
        Me.lbl035MAX050F010 = New System.Windows.Forms.Label
        Me.lbl041MAX050F010 = New System.Windows.Forms.Label
        Me.lbl036MAX050F010 = New System.Windows.Forms.Label
        Me.lbl040MAX050F010 = New System.Windows.Forms.Label
        Me.lbl037MAX050F010 = New System.Windows.Forms.Label
        Me.lbl039MAX050F010 = New System.Windows.Forms.Label
        Me.lbl038MAX050F010 = New System.Windows.Forms.Label
        Me.pnl001MAX000F010.SuspendLayout()
        Me.pnl002MAX050F010.SuspendLayout()
        Me.grp004MAX050F010.SuspendLayout()
        Me.grp027MAX050F010.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn005MAX000F010
        '
        Me.btn005MAX000F010.Location = New System.Drawing.Point(552, 8)
        '
        'btn004MAX000F010
        '
        Me.btn004MAX000F010.Location = New System.Drawing.Point(645, 8)
        '
        'lbl002MAX000F010
        '
        Me.lbl002MAX000F010.Size = New System.Drawing.Size(337, 35)
        Me.lbl002MAX000F010.Text = "矛 盾 デ ー タ 削 除"
        '
        'pnl001MAX000F010
        '
        Me.pnl001MAX000F010.Controls.Add(Me.btn001MAX050F010)
        Me.pnl001MAX000F010.Size = New System.Drawing.Size(740, 55)
        Me.pnl001MAX000F010.Controls.SetChildIndex(Me.btn001MAX050F010, 0)
        Me.pnl001MAX000F010.Controls.SetChildIndex(Me.btn005MAX000F010, 0)
        Me.pnl001MAX000F010.Controls.SetChildIndex(Me.btn004MAX000F010, 0)
        Me.pnl001MAX000F010.Controls.SetChildIndex(Me.lbl002MAX000F010, 0)
        '
        'btn001MAX050F010
        '
        Me.btn001MAX050F010.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn001MAX050F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn001MAX050F010.Location = New System.Drawing.Point(459, 8)
        Me.btn001MAX050F010.Margin = New System.Windows.Forms.Padding(3, 7, 3, 3)
        Me.btn001MAX050F010.Name = "btn001MAX050F010"
        Me.btn001MAX050F010.Size = New System.Drawing.Size(85, 40)
        Me.btn001MAX050F010.TabIndex = 0
        Me.btn001MAX050F010.TabStop = False
        Me.btn001MAX050F010.Text = "確認" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F11)"
        Me.btn001MAX050F010.UseVisualStyleBackColor = True
        '
        'pnl002MAX050F010
        '
        Me.pnl002MAX050F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl002MAX050F010.Controls.Add(Me.grp004MAX050F010)
        Me.pnl002MAX050F010.Controls.Add(Me.lbl003MAX050F010)
        Me.pnl002MAX050F010.Controls.Add(Me.grp027MAX050F010)
        Me.pnl002MAX050F010.Location = New System.Drawing.Point(22, 71)
        Me.pnl002MAX050F010.Name = "pnl002MAX050F010"
        Me.pnl002MAX050F010.Size = New System.Drawing.Size(700, 330)
        Me.pnl002MAX050F010.TabIndex = 0
        '
        'grp004MAX050F010
        '
        Me.grp004MAX050F010.Controls.Add(Me.lbl005MAX050F010)
        Me.grp004MAX050F010.Controls.Add(Me.lbl006MAX050F010)
        Me.grp004MAX050F010.Controls.Add(Me.lbl007MAX050F010)
        Me.grp004MAX050F010.Controls.Add(Me.lbl008MAX050F010)
        Me.grp004MAX050F010.Controls.Add(Me.lbl009MAX050F010)
        Me.grp004MAX050F010.Controls.Add(Me.lbl010MAX050F010)
        Me.grp004MAX050F010.Controls.Add(Me.lbl011MAX050F010)
        Me.grp004MAX050F010.Controls.Add(Me.lbl012MAX050F010)
        Me.grp004MAX050F010.Controls.Add(Me.lbl013MAX050F010)
        Me.grp004MAX050F010.Controls.Add(Me.lbl014MAX050F010)
        Me.grp004MAX050F010.Controls.Add(Me.lbl015MAX050F010)
        Me.grp004MAX050F010.Controls.Add(Me.lbl016MAX050F010)
        Me.grp004MAX050F010.Controls.Add(Me.lbl017MAX050F010)
        Me.grp004MAX050F010.Controls.Add(Me.lbl018MAX050F010)
        Me.grp004MAX050F010.Controls.Add(Me.lbl019MAX050F010)
        Me.grp004MAX050F010.Controls.Add(Me.lbl020MAX050F010)
        Me.grp004MAX050F010.Controls.Add(Me.lbl021MAX050F010)
        Me.grp004MAX050F010.Controls.Add(Me.lbl022MAX050F010)
        Me.grp004MAX050F010.Controls.Add(Me.lbl023MAX050F010)
        Me.grp004MAX050F010.Controls.Add(Me.lbl024MAX050F010)
        Me.grp004MAX050F010.Controls.Add(Me.lbl025MAX050F010)
        Me.grp004MAX050F010.Controls.Add(Me.lbl026MAX050F010)
        Me.grp004MAX050F010.Location = New System.Drawing.Point(19, 68)
        Me.grp004MAX050F010.Name = "grp004MAX050F010"
        Me.grp004MAX050F010.Size = New System.Drawing.Size(329, 241)
        Me.grp004MAX050F010.TabIndex = 0
        Me.grp004MAX050F010.TabStop = False
        '
        'lbl005MAX050F010
        '
        Me.lbl005MAX050F010.AutoSize = True
        Me.lbl005MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl005MAX050F010.ForeColor = System.Drawing.Color.Teal
        Me.lbl005MAX050F010.Location = New System.Drawing.Point(15, 18)
        Me.lbl005MAX050F010.Name = "lbl005MAX050F010"
        Me.lbl005MAX050F010.Size = New System.Drawing.Size(136, 16)
        Me.lbl005MAX050F010.TabIndex = 0
        Me.lbl005MAX050F010.Text = "０１．入退院情報"
        Me.lbl005MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl006MAX050F010
        '
        Me.lbl006MAX050F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl006MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl006MAX050F010.Location = New System.Drawing.Point(244, 18)
        Me.lbl006MAX050F010.Name = "lbl006MAX050F010"
        Me.lbl006MAX050F010.Size = New System.Drawing.Size(71, 19)
        Me.lbl006MAX050F010.TabIndex = 0
        Me.lbl006MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl007MAX050F010
        '
        Me.lbl007MAX050F010.AutoSize = True
        Me.lbl007MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl007MAX050F010.ForeColor = System.Drawing.Color.Teal
        Me.lbl007MAX050F010.Location = New System.Drawing.Point(15, 37)
        Me.lbl007MAX050F010.Name = "lbl007MAX050F010"
        Me.lbl007MAX050F010.Size = New System.Drawing.Size(120, 16)
        Me.lbl007MAX050F010.TabIndex = 0
        Me.lbl007MAX050F010.Text = "０２．科歴情報"
        Me.lbl007MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl008MAX050F010
        '
        Me.lbl008MAX050F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl008MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl008MAX050F010.Location = New System.Drawing.Point(244, 37)
        Me.lbl008MAX050F010.Name = "lbl008MAX050F010"
        Me.lbl008MAX050F010.Size = New System.Drawing.Size(71, 19)
        Me.lbl008MAX050F010.TabIndex = 0
        Me.lbl008MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl009MAX050F010
        '
        Me.lbl009MAX050F010.AutoSize = True
        Me.lbl009MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl009MAX050F010.ForeColor = System.Drawing.Color.Teal
        Me.lbl009MAX050F010.Location = New System.Drawing.Point(15, 56)
        Me.lbl009MAX050F010.Name = "lbl009MAX050F010"
        Me.lbl009MAX050F010.Size = New System.Drawing.Size(120, 16)
        Me.lbl009MAX050F010.TabIndex = 0
        Me.lbl009MAX050F010.Text = "０３．病棟情報"
        Me.lbl009MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl010MAX050F010
        '
        Me.lbl010MAX050F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl010MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl010MAX050F010.Location = New System.Drawing.Point(244, 56)
        Me.lbl010MAX050F010.Name = "lbl010MAX050F010"
        Me.lbl010MAX050F010.Size = New System.Drawing.Size(71, 19)
        Me.lbl010MAX050F010.TabIndex = 0
        Me.lbl010MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl011MAX050F010
        '
        Me.lbl011MAX050F010.AutoSize = True
        Me.lbl011MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl011MAX050F010.ForeColor = System.Drawing.Color.Teal
        Me.lbl011MAX050F010.Location = New System.Drawing.Point(15, 75)
        Me.lbl011MAX050F010.Name = "lbl011MAX050F010"
        Me.lbl011MAX050F010.Size = New System.Drawing.Size(120, 16)
        Me.lbl011MAX050F010.TabIndex = 0
        Me.lbl011MAX050F010.Text = "０４．医師情報"
        Me.lbl011MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl012MAX050F010
        '
        Me.lbl012MAX050F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl012MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl012MAX050F010.Location = New System.Drawing.Point(244, 75)
        Me.lbl012MAX050F010.Name = "lbl012MAX050F010"
        Me.lbl012MAX050F010.Size = New System.Drawing.Size(71, 19)
        Me.lbl012MAX050F010.TabIndex = 0
        Me.lbl012MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl013MAX050F010
        '
        Me.lbl013MAX050F010.AutoSize = True
        Me.lbl013MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl013MAX050F010.ForeColor = System.Drawing.Color.Teal
        Me.lbl013MAX050F010.Location = New System.Drawing.Point(15, 94)
        Me.lbl013MAX050F010.Name = "lbl013MAX050F010"
        Me.lbl013MAX050F010.Size = New System.Drawing.Size(136, 16)
        Me.lbl013MAX050F010.TabIndex = 0
        Me.lbl013MAX050F010.Text = "０５．医療費情報"
        Me.lbl013MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl014MAX050F010
        '
        Me.lbl014MAX050F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl014MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl014MAX050F010.Location = New System.Drawing.Point(244, 94)
        Me.lbl014MAX050F010.Name = "lbl014MAX050F010"
        Me.lbl014MAX050F010.Size = New System.Drawing.Size(71, 19)
        Me.lbl014MAX050F010.TabIndex = 0
        Me.lbl014MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl015MAX050F010
        '
        Me.lbl015MAX050F010.AutoSize = True
        Me.lbl015MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl015MAX050F010.ForeColor = System.Drawing.Color.Teal
        Me.lbl015MAX050F010.Location = New System.Drawing.Point(15, 113)
        Me.lbl015MAX050F010.Name = "lbl015MAX050F010"
        Me.lbl015MAX050F010.Size = New System.Drawing.Size(136, 16)
        Me.lbl015MAX050F010.TabIndex = 0
        Me.lbl015MAX050F010.Text = "０６．対診科情報"
        Me.lbl015MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl016MAX050F010
        '
        Me.lbl016MAX050F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl016MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl016MAX050F010.Location = New System.Drawing.Point(244, 113)
        Me.lbl016MAX050F010.Name = "lbl016MAX050F010"
        Me.lbl016MAX050F010.Size = New System.Drawing.Size(71, 19)
        Me.lbl016MAX050F010.TabIndex = 0
        Me.lbl016MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl017MAX050F010
        '
        Me.lbl017MAX050F010.AutoSize = True
        Me.lbl017MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl017MAX050F010.ForeColor = System.Drawing.Color.Teal
        Me.lbl017MAX050F010.Location = New System.Drawing.Point(15, 132)
        Me.lbl017MAX050F010.Name = "lbl017MAX050F010"
        Me.lbl017MAX050F010.Size = New System.Drawing.Size(120, 16)
        Me.lbl017MAX050F010.TabIndex = 0
        Me.lbl017MAX050F010.Text = "０７．死亡情報"
        Me.lbl017MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl018MAX050F010
        '
        Me.lbl018MAX050F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl018MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl018MAX050F010.Location = New System.Drawing.Point(244, 132)
        Me.lbl018MAX050F010.Name = "lbl018MAX050F010"
        Me.lbl018MAX050F010.Size = New System.Drawing.Size(71, 19)
        Me.lbl018MAX050F010.TabIndex = 0
        Me.lbl018MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl019MAX050F010
        '
        Me.lbl019MAX050F010.AutoSize = True
        Me.lbl019MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl019MAX050F010.ForeColor = System.Drawing.Color.Teal
        Me.lbl019MAX050F010.Location = New System.Drawing.Point(15, 151)
        Me.lbl019MAX050F010.Name = "lbl019MAX050F010"
        Me.lbl019MAX050F010.Size = New System.Drawing.Size(120, 16)
        Me.lbl019MAX050F010.TabIndex = 0
        Me.lbl019MAX050F010.Text = "０８．病名情報"
        Me.lbl019MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl020MAX050F010
        '
        Me.lbl020MAX050F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl020MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl020MAX050F010.Location = New System.Drawing.Point(244, 151)
        Me.lbl020MAX050F010.Name = "lbl020MAX050F010"
        Me.lbl020MAX050F010.Size = New System.Drawing.Size(71, 19)
        Me.lbl020MAX050F010.TabIndex = 0
        Me.lbl020MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl021MAX050F010
        '
        Me.lbl021MAX050F010.AutoSize = True
        Me.lbl021MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl021MAX050F010.ForeColor = System.Drawing.Color.Teal
        Me.lbl021MAX050F010.Location = New System.Drawing.Point(15, 170)
        Me.lbl021MAX050F010.Name = "lbl021MAX050F010"
        Me.lbl021MAX050F010.Size = New System.Drawing.Size(120, 16)
        Me.lbl021MAX050F010.TabIndex = 0
        Me.lbl021MAX050F010.Text = "０９．手術情報"
        Me.lbl021MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl022MAX050F010
        '
        Me.lbl022MAX050F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl022MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl022MAX050F010.Location = New System.Drawing.Point(244, 170)
        Me.lbl022MAX050F010.Name = "lbl022MAX050F010"
        Me.lbl022MAX050F010.Size = New System.Drawing.Size(71, 19)
        Me.lbl022MAX050F010.TabIndex = 0
        Me.lbl022MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl023MAX050F010
        '
        Me.lbl023MAX050F010.AutoSize = True
        Me.lbl023MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl023MAX050F010.ForeColor = System.Drawing.Color.Teal
        Me.lbl023MAX050F010.Location = New System.Drawing.Point(15, 189)
        Me.lbl023MAX050F010.Name = "lbl023MAX050F010"
        Me.lbl023MAX050F010.Size = New System.Drawing.Size(152, 16)
        Me.lbl023MAX050F010.TabIndex = 0
        Me.lbl023MAX050F010.Text = "１０．手術医師情報"
        Me.lbl023MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl024MAX050F010
        '
        Me.lbl024MAX050F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl024MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl024MAX050F010.Location = New System.Drawing.Point(244, 189)
        Me.lbl024MAX050F010.Name = "lbl024MAX050F010"
        Me.lbl024MAX050F010.Size = New System.Drawing.Size(71, 19)
        Me.lbl024MAX050F010.TabIndex = 0
        Me.lbl024MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl025MAX050F010
        '
        Me.lbl025MAX050F010.AutoSize = True
        Me.lbl025MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl025MAX050F010.ForeColor = System.Drawing.Color.Teal
        Me.lbl025MAX050F010.Location = New System.Drawing.Point(15, 208)
        Me.lbl025MAX050F010.Name = "lbl025MAX050F010"
        Me.lbl025MAX050F010.Size = New System.Drawing.Size(120, 16)
        Me.lbl025MAX050F010.TabIndex = 0
        Me.lbl025MAX050F010.Text = "１１．検査情報"
        Me.lbl025MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl026MAX050F010
        '
        Me.lbl026MAX050F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl026MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl026MAX050F010.Location = New System.Drawing.Point(244, 208)
        Me.lbl026MAX050F010.Name = "lbl026MAX050F010"
        Me.lbl026MAX050F010.Size = New System.Drawing.Size(71, 19)
        Me.lbl026MAX050F010.TabIndex = 0
        Me.lbl026MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl003MAX050F010
        '
        Me.lbl003MAX050F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl003MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl003MAX050F010.ForeColor = System.Drawing.Color.Teal
        Me.lbl003MAX050F010.Location = New System.Drawing.Point(19, 24)
        Me.lbl003MAX050F010.Name = "lbl003MAX050F010"
        Me.lbl003MAX050F010.Size = New System.Drawing.Size(658, 41)
        Me.lbl003MAX050F010.TabIndex = 0
        Me.lbl003MAX050F010.Text = "矛盾データを削除します。実行ボタンを押してください。"
        Me.lbl003MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp027MAX050F010
        '
        Me.grp027MAX050F010.Controls.Add(Me.lbl049MAX050F010)
        Me.grp027MAX050F010.Controls.Add(Me.lbl028MAX050F010)
        Me.grp027MAX050F010.Controls.Add(Me.lbl048MAX050F010)
        Me.grp027MAX050F010.Controls.Add(Me.lbl029MAX050F010)
        Me.grp027MAX050F010.Controls.Add(Me.lbl047MAX050F010)
        Me.grp027MAX050F010.Controls.Add(Me.lbl030MAX050F010)
        Me.grp027MAX050F010.Controls.Add(Me.lbl046MAX050F010)
        Me.grp027MAX050F010.Controls.Add(Me.lbl031MAX050F010)
        Me.grp027MAX050F010.Controls.Add(Me.lbl045MAX050F010)
        Me.grp027MAX050F010.Controls.Add(Me.lbl032MAX050F010)
        Me.grp027MAX050F010.Controls.Add(Me.lbl044MAX050F010)
        Me.grp027MAX050F010.Controls.Add(Me.lbl033MAX050F010)
        Me.grp027MAX050F010.Controls.Add(Me.lbl043MAX050F010)
        Me.grp027MAX050F010.Controls.Add(Me.lbl034MAX050F010)
        Me.grp027MAX050F010.Controls.Add(Me.lbl042MAX050F010)
        Me.grp027MAX050F010.Controls.Add(Me.lbl035MAX050F010)
        Me.grp027MAX050F010.Controls.Add(Me.lbl041MAX050F010)
        Me.grp027MAX050F010.Controls.Add(Me.lbl036MAX050F010)
        Me.grp027MAX050F010.Controls.Add(Me.lbl040MAX050F010)
        Me.grp027MAX050F010.Controls.Add(Me.lbl037MAX050F010)
        Me.grp027MAX050F010.Controls.Add(Me.lbl039MAX050F010)
        Me.grp027MAX050F010.Controls.Add(Me.lbl038MAX050F010)
        Me.grp027MAX050F010.Location = New System.Drawing.Point(348, 68)
        Me.grp027MAX050F010.Name = "grp027MAX050F010"
        Me.grp027MAX050F010.Size = New System.Drawing.Size(329, 241)
        Me.grp027MAX050F010.TabIndex = 0
        Me.grp027MAX050F010.TabStop = False
        '
        'lbl049MAX050F010
        '
        Me.lbl049MAX050F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl049MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl049MAX050F010.Location = New System.Drawing.Point(244, 208)
        Me.lbl049MAX050F010.Name = "lbl049MAX050F010"
        Me.lbl049MAX050F010.Size = New System.Drawing.Size(71, 19)
        Me.lbl049MAX050F010.TabIndex = 0
        Me.lbl049MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl028MAX050F010
        '
        Me.lbl028MAX050F010.AutoSize = True
        Me.lbl028MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl028MAX050F010.ForeColor = System.Drawing.Color.Teal
        Me.lbl028MAX050F010.Location = New System.Drawing.Point(15, 18)
        Me.lbl028MAX050F010.Name = "lbl028MAX050F010"
        Me.lbl028MAX050F010.Size = New System.Drawing.Size(152, 16)
        Me.lbl028MAX050F010.TabIndex = 0
        Me.lbl028MAX050F010.Text = "１２．治療処置情報"
        Me.lbl028MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl048MAX050F010
        '
        Me.lbl048MAX050F010.AutoSize = True
        Me.lbl048MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl048MAX050F010.ForeColor = System.Drawing.Color.Teal
        Me.lbl048MAX050F010.Location = New System.Drawing.Point(15, 208)
        Me.lbl048MAX050F010.Name = "lbl048MAX050F010"
        Me.lbl048MAX050F010.Size = New System.Drawing.Size(120, 16)
        Me.lbl048MAX050F010.TabIndex = 0
        Me.lbl048MAX050F010.Text = "２２．パス情報"
        Me.lbl048MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl029MAX050F010
        '
        Me.lbl029MAX050F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl029MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl029MAX050F010.Location = New System.Drawing.Point(244, 18)
        Me.lbl029MAX050F010.Name = "lbl029MAX050F010"
        Me.lbl029MAX050F010.Size = New System.Drawing.Size(71, 19)
        Me.lbl029MAX050F010.TabIndex = 0
        Me.lbl029MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl047MAX050F010
        '
        Me.lbl047MAX050F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl047MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl047MAX050F010.Location = New System.Drawing.Point(244, 189)
        Me.lbl047MAX050F010.Name = "lbl047MAX050F010"
        Me.lbl047MAX050F010.Size = New System.Drawing.Size(71, 19)
        Me.lbl047MAX050F010.TabIndex = 0
        Me.lbl047MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl030MAX050F010
        '
        Me.lbl030MAX050F010.AutoSize = True
        Me.lbl030MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl030MAX050F010.ForeColor = System.Drawing.Color.Teal
        Me.lbl030MAX050F010.Location = New System.Drawing.Point(15, 37)
        Me.lbl030MAX050F010.Name = "lbl030MAX050F010"
        Me.lbl030MAX050F010.Size = New System.Drawing.Size(168, 16)
        Me.lbl030MAX050F010.TabIndex = 0
        Me.lbl030MAX050F010.Text = "１３．補足項目１情報"
        Me.lbl030MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl046MAX050F010
        '
        Me.lbl046MAX050F010.AutoSize = True
        Me.lbl046MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl046MAX050F010.ForeColor = System.Drawing.Color.Teal
        Me.lbl046MAX050F010.Location = New System.Drawing.Point(15, 189)
        Me.lbl046MAX050F010.Name = "lbl046MAX050F010"
        Me.lbl046MAX050F010.Size = New System.Drawing.Size(120, 16)
        Me.lbl046MAX050F010.TabIndex = 0
        Me.lbl046MAX050F010.Text = "２１．監査情報"
        Me.lbl046MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl031MAX050F010
        '
        Me.lbl031MAX050F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl031MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl031MAX050F010.Location = New System.Drawing.Point(244, 37)
        Me.lbl031MAX050F010.Name = "lbl031MAX050F010"
        Me.lbl031MAX050F010.Size = New System.Drawing.Size(71, 19)
        Me.lbl031MAX050F010.TabIndex = 0
        Me.lbl031MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl045MAX050F010
        '
        Me.lbl045MAX050F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl045MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl045MAX050F010.Location = New System.Drawing.Point(244, 170)
        Me.lbl045MAX050F010.Name = "lbl045MAX050F010"
        Me.lbl045MAX050F010.Size = New System.Drawing.Size(71, 19)
        Me.lbl045MAX050F010.TabIndex = 0
        Me.lbl045MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl032MAX050F010
        '
        Me.lbl032MAX050F010.AutoSize = True
        Me.lbl032MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl032MAX050F010.ForeColor = System.Drawing.Color.Teal
        Me.lbl032MAX050F010.Location = New System.Drawing.Point(15, 56)
        Me.lbl032MAX050F010.Name = "lbl032MAX050F010"
        Me.lbl032MAX050F010.Size = New System.Drawing.Size(168, 16)
        Me.lbl032MAX050F010.TabIndex = 0
        Me.lbl032MAX050F010.Text = "１４．補足項目２情報"
        Me.lbl032MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl044MAX050F010
        '
        Me.lbl044MAX050F010.AutoSize = True
        Me.lbl044MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl044MAX050F010.ForeColor = System.Drawing.Color.Teal
        Me.lbl044MAX050F010.Location = New System.Drawing.Point(15, 170)
        Me.lbl044MAX050F010.Name = "lbl044MAX050F010"
        Me.lbl044MAX050F010.Size = New System.Drawing.Size(120, 16)
        Me.lbl044MAX050F010.TabIndex = 0
        Me.lbl044MAX050F010.Text = "２０．貸出情報"
        Me.lbl044MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl033MAX050F010
        '
        Me.lbl033MAX050F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl033MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl033MAX050F010.Location = New System.Drawing.Point(244, 56)
        Me.lbl033MAX050F010.Name = "lbl033MAX050F010"
        Me.lbl033MAX050F010.Size = New System.Drawing.Size(71, 19)
        Me.lbl033MAX050F010.TabIndex = 0
        Me.lbl033MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl043MAX050F010
        '
        Me.lbl043MAX050F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl043MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl043MAX050F010.Location = New System.Drawing.Point(244, 151)
        Me.lbl043MAX050F010.Name = "lbl043MAX050F010"
        Me.lbl043MAX050F010.Size = New System.Drawing.Size(71, 19)
        Me.lbl043MAX050F010.TabIndex = 0
        Me.lbl043MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl034MAX050F010
        '
        Me.lbl034MAX050F010.AutoSize = True
        Me.lbl034MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl034MAX050F010.ForeColor = System.Drawing.Color.Teal
        Me.lbl034MAX050F010.Location = New System.Drawing.Point(15, 75)
        Me.lbl034MAX050F010.Name = "lbl034MAX050F010"
        Me.lbl034MAX050F010.Size = New System.Drawing.Size(152, 16)
        Me.lbl034MAX050F010.TabIndex = 0
        Me.lbl034MAX050F010.Text = "１５．救命救急情報"
        Me.lbl034MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl042MAX050F010
        '
        Me.lbl042MAX050F010.AutoSize = True
        Me.lbl042MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl042MAX050F010.ForeColor = System.Drawing.Color.Teal
        Me.lbl042MAX050F010.Location = New System.Drawing.Point(15, 151)
        Me.lbl042MAX050F010.Name = "lbl042MAX050F010"
        Me.lbl042MAX050F010.Size = New System.Drawing.Size(136, 16)
        Me.lbl042MAX050F010.TabIndex = 0
        Me.lbl042MAX050F010.Text = "１９．貸出物情報"
        Me.lbl042MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl035MAX050F010
        '
        Me.lbl035MAX050F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl035MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl035MAX050F010.Location = New System.Drawing.Point(244, 75)
        Me.lbl035MAX050F010.Name = "lbl035MAX050F010"
        Me.lbl035MAX050F010.Size = New System.Drawing.Size(71, 19)
        Me.lbl035MAX050F010.TabIndex = 0
        Me.lbl035MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl041MAX050F010
        '
        Me.lbl041MAX050F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl041MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl041MAX050F010.Location = New System.Drawing.Point(244, 132)
        Me.lbl041MAX050F010.Name = "lbl041MAX050F010"
        Me.lbl041MAX050F010.Size = New System.Drawing.Size(71, 19)
        Me.lbl041MAX050F010.TabIndex = 0
        Me.lbl041MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl036MAX050F010
        '
        Me.lbl036MAX050F010.AutoSize = True
        Me.lbl036MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl036MAX050F010.ForeColor = System.Drawing.Color.Teal
        Me.lbl036MAX050F010.Location = New System.Drawing.Point(15, 94)
        Me.lbl036MAX050F010.Name = "lbl036MAX050F010"
        Me.lbl036MAX050F010.Size = New System.Drawing.Size(120, 16)
        Me.lbl036MAX050F010.TabIndex = 0
        Me.lbl036MAX050F010.Text = "１６．分娩情報"
        Me.lbl036MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl040MAX050F010
        '
        Me.lbl040MAX050F010.AutoSize = True
        Me.lbl040MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl040MAX050F010.ForeColor = System.Drawing.Color.Teal
        Me.lbl040MAX050F010.Location = New System.Drawing.Point(15, 132)
        Me.lbl040MAX050F010.Name = "lbl040MAX050F010"
        Me.lbl040MAX050F010.Size = New System.Drawing.Size(184, 16)
        Me.lbl040MAX050F010.TabIndex = 0
        Me.lbl040MAX050F010.Text = "１８．分娩子流死産情報"
        Me.lbl040MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl037MAX050F010
        '
        Me.lbl037MAX050F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl037MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl037MAX050F010.Location = New System.Drawing.Point(244, 94)
        Me.lbl037MAX050F010.Name = "lbl037MAX050F010"
        Me.lbl037MAX050F010.Size = New System.Drawing.Size(71, 19)
        Me.lbl037MAX050F010.TabIndex = 0
        Me.lbl037MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl039MAX050F010
        '
        Me.lbl039MAX050F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl039MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl039MAX050F010.Location = New System.Drawing.Point(244, 113)
        Me.lbl039MAX050F010.Name = "lbl039MAX050F010"
        Me.lbl039MAX050F010.Size = New System.Drawing.Size(71, 19)
        Me.lbl039MAX050F010.TabIndex = 0
        Me.lbl039MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl038MAX050F010
        '
        Me.lbl038MAX050F010.AutoSize = True
        Me.lbl038MAX050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl038MAX050F010.ForeColor = System.Drawing.Color.Teal
        Me.lbl038MAX050F010.Location = New System.Drawing.Point(15, 113)
        Me.lbl038MAX050F010.Name = "lbl038MAX050F010"
        Me.lbl038MAX050F010.Size = New System.Drawing.Size(136, 16)
        Me.lbl038MAX050F010.TabIndex = 0
        Me.lbl038MAX050F010.Text = "１７．分娩子情報"
        Me.lbl038MAX050F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MAX050F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.ClientSize = New System.Drawing.Size(744, 435)
        Me.Controls.Add(Me.pnl002MAX050F010)
        Me.Name = "MAX050F010"
        Me.Text = "矛盾データ削除"
        Me.Title = "矛 盾 デ ー タ 削 除"
        Me.Controls.SetChildIndex(Me.pnl002MAX050F010, 0)
        Me.Controls.SetChildIndex(Me.pnl001MAX000F010, 0)
        Me.pnl001MAX000F010.ResumeLayout(False)
        Me.pnl001MAX000F010.PerformLayout()
        Me.pnl002MAX050F010.ResumeLayout(False)
        Me.grp004MAX050F010.ResumeLayout(False)
        Me.grp004MAX050F010.PerformLayout()
        Me.grp027MAX050F010.ResumeLayout(False)
        Me.grp027MAX050F010.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
