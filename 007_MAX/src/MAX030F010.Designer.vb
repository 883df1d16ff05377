Partial Class MAX030F010
    Inherits MAX.MAX000F020

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grp001MAX030F010 = New System.Windows.Forms.GroupBox()
        Me.btn091MAX030F010 = New System.Windows.Forms.Button()
        Me.lbl090MAX030F010 = New System.Windows.Forms.Label()
        Me.chk089MAX030F010 = New XCM.BT_CheckBox()
        Me.btn088MAX030F010 = New System.Windows.Forms.Button()
        Me.lbl087MAX030F010 = New System.Windows.Forms.Label()
        Me.chk086MAX030F010 = New XCM.BT_CheckBox()
        Me.lbl085MAX030F010 = New System.Windows.Forms.Label()
        Me.chk084MAX030F010 = New XCM.BT_CheckBox()
        Me.btn083MAX030F010 = New System.Windows.Forms.Button()
        Me.lbl082MAX030F010 = New System.Windows.Forms.Label()
        Me.chk081MAX030F010 = New XCM.BT_CheckBox()
        Me.btn080MAX030F010 = New System.Windows.Forms.Button()
        Me.lbl079MAX030F010 = New System.Windows.Forms.Label()
        Me.chk078MAX030F010 = New XCM.BT_CheckBox()
        Me.lbl077MAX030F010 = New System.Windows.Forms.Label()
        Me.chk076MAX030F010 = New XCM.BT_CheckBox()
        Me.btn075MAX030F010 = New System.Windows.Forms.Button()
        Me.lbl074MAX030F010 = New System.Windows.Forms.Label()
        Me.chk073MAX030F010 = New XCM.BT_CheckBox()
        Me.btn072MAX030F010 = New System.Windows.Forms.Button()
        Me.lbl071MAX030F010 = New System.Windows.Forms.Label()
        Me.chk070MAX030F010 = New XCM.BT_CheckBox()
        Me.btn069MAX030F010 = New System.Windows.Forms.Button()
        Me.lbl068MAX030F010 = New System.Windows.Forms.Label()
        Me.chk067MAX030F010 = New XCM.BT_CheckBox()
        Me.btn066MAX030F010 = New System.Windows.Forms.Button()
        Me.lbl065MAX030F010 = New System.Windows.Forms.Label()
        Me.chk064MAX030F010 = New XCM.BT_CheckBox()
        Me.btn063MAX030F010 = New System.Windows.Forms.Button()
        Me.lbl062MAX030F010 = New System.Windows.Forms.Label()
        Me.chk061MAX030F010 = New XCM.BT_CheckBox()
        Me.lbl060MAX030F010 = New System.Windows.Forms.Label()
        Me.chk059MAX030F010 = New XCM.BT_CheckBox()
        Me.btn058MAX030F010 = New System.Windows.Forms.Button()
        Me.lbl057MAX030F010 = New System.Windows.Forms.Label()
        Me.chk056MAX030F010 = New XCM.BT_CheckBox()
        Me.btn055MAX030F010 = New System.Windows.Forms.Button()
        Me.lbl054MAX030F010 = New System.Windows.Forms.Label()
        Me.chk053MAX030F010 = New XCM.BT_CheckBox()
        Me.btn052MAX030F010 = New System.Windows.Forms.Button()
        Me.lbl051MAX030F010 = New System.Windows.Forms.Label()
        Me.chk050MAX030F010 = New XCM.BT_CheckBox()
        Me.btn049MAX030F010 = New System.Windows.Forms.Button()
        Me.lbl048MAX030F010 = New System.Windows.Forms.Label()
        Me.chk047MAX030F010 = New XCM.BT_CheckBox()
        Me.lbl046MAX030F010 = New System.Windows.Forms.Label()
        Me.chk045MAX030F010 = New XCM.BT_CheckBox()
        Me.btn044MAX030F010 = New System.Windows.Forms.Button()
        Me.lbl043MAX030F010 = New System.Windows.Forms.Label()
        Me.chk042MAX030F010 = New XCM.BT_CheckBox()
        Me.btn041MAX030F010 = New System.Windows.Forms.Button()
        Me.lbl040MAX030F010 = New System.Windows.Forms.Label()
        Me.chk039MAX030F010 = New XCM.BT_CheckBox()
        Me.btn038MAX030F010 = New System.Windows.Forms.Button()
        Me.lbl037MAX030F010 = New System.Windows.Forms.Label()
        Me.chk036MAX030F010 = New XCM.BT_CheckBox()
        Me.btn029MAX030F010 = New System.Windows.Forms.Button()
        Me.lbl028MAX030F010 = New System.Windows.Forms.Label()
        Me.chk027MAX030F010 = New XCM.BT_CheckBox()
        Me.lbl026MAX030F010 = New System.Windows.Forms.Label()
        Me.chk025MAX030F010 = New XCM.BT_CheckBox()
        Me.btn024MAX030F010 = New System.Windows.Forms.Button()
        Me.lbl023MAX030F010 = New System.Windows.Forms.Label()
        Me.chk022MAX030F010 = New XCM.BT_CheckBox()
        Me.btn021MAX030F010 = New System.Windows.Forms.Button()
        Me.lbl020MAX030F010 = New System.Windows.Forms.Label()
        Me.chk019MAX030F010 = New XCM.BT_CheckBox()
        Me.btn018MAX030F010 = New System.Windows.Forms.Button()
        Me.lbl017MAX030F010 = New System.Windows.Forms.Label()
        Me.chk016MAX030F010 = New XCM.BT_CheckBox()
        Me.btn015MAX030F010 = New System.Windows.Forms.Button()
        Me.lbl014MAX030F010 = New System.Windows.Forms.Label()
        Me.chk013MAX030F010 = New XCM.BT_CheckBox()
        Me.btn012MAX030F010 = New System.Windows.Forms.Button()
        Me.lbl011MAX030F010 = New System.Windows.Forms.Label()
        Me.chk010MAX030F010 = New XCM.BT_CheckBox()
        Me.btn006MAX030F010 = New System.Windows.Forms.Button()
        Me.btn035MAX030F010 = New System.Windows.Forms.Button()
        Me.lbl034MAX030F010 = New System.Windows.Forms.Label()
        Me.chk033MAX030F010 = New XCM.BT_CheckBox()
        Me.btn009MAX030F010 = New System.Windows.Forms.Button()
        Me.lbl030MAX030F010 = New System.Windows.Forms.Label()
        Me.lbl032MAX030F010 = New System.Windows.Forms.Label()
        Me.chk031MAX030F010 = New XCM.BT_CheckBox()
        Me.lbl008MAX030F010 = New System.Windows.Forms.Label()
        Me.lbl005MAX030F010 = New System.Windows.Forms.Label()
        Me.chk007MAX030F010 = New XCM.BT_CheckBox()
        Me.chk004MAX030F010 = New XCM.BT_CheckBox()
        Me.lbl003MAX030F010 = New System.Windows.Forms.Label()
        Me.chk002MAX030F010 = New XCM.BT_CheckBox()
        Me.pnl001MAX000F020.SuspendLayout
        Me.grp004MAX000F020.SuspendLayout
        Me.grp006MAX000F020.SuspendLayout
        Me.grp024MAX000F020.SuspendLayout
        Me.grp001MAX030F010.SuspendLayout
        Me.SuspendLayout
        '
        'lbl002MAX000F020
        '
        Me.lbl002MAX000F020.Size = New System.Drawing.Size(289, 35)
        Me.lbl002MAX000F020.Text = "論 理 チ ェ ッ ク"
        '
        'grp001MAX030F010
        '
        Me.grp001MAX030F010.Controls.Add(Me.btn091MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.lbl090MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.chk089MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.btn088MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.lbl087MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.chk086MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.lbl085MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.chk084MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.btn083MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.lbl082MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.chk081MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.btn080MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.lbl079MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.chk078MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.lbl077MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.chk076MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.btn075MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.lbl074MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.chk073MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.btn072MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.lbl071MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.chk070MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.btn069MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.lbl068MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.chk067MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.btn066MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.lbl065MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.chk064MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.btn063MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.lbl062MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.chk061MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.lbl060MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.chk059MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.btn058MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.lbl057MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.chk056MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.btn055MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.lbl054MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.chk053MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.btn052MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.lbl051MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.chk050MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.btn049MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.lbl048MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.chk047MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.lbl046MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.chk045MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.btn044MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.lbl043MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.chk042MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.btn041MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.lbl040MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.chk039MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.btn038MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.lbl037MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.chk036MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.btn029MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.lbl028MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.chk027MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.lbl026MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.chk025MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.btn024MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.lbl023MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.chk022MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.btn021MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.lbl020MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.chk019MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.btn018MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.lbl017MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.chk016MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.btn015MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.lbl014MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.chk013MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.btn012MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.lbl011MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.chk010MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.btn006MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.btn035MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.lbl034MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.chk033MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.btn009MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.lbl030MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.lbl032MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.chk031MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.lbl008MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.lbl005MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.chk007MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.chk004MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.lbl003MAX030F010)
        Me.grp001MAX030F010.Controls.Add(Me.chk002MAX030F010)
        Me.grp001MAX030F010.Location = New System.Drawing.Point(4, 190)
        Me.grp001MAX030F010.Name = "grp001MAX030F010"
        Me.grp001MAX030F010.Size = New System.Drawing.Size(1110, 470)
        Me.grp001MAX030F010.TabIndex = 0
        Me.grp001MAX030F010.TabStop = false
        '
        'btn091MAX030F010
        '
        Me.btn091MAX030F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn091MAX030F010.Location = New System.Drawing.Point(1062, 431)
        Me.btn091MAX030F010.Name = "btn091MAX030F010"
        Me.btn091MAX030F010.Size = New System.Drawing.Size(24, 24)
        Me.btn091MAX030F010.TabIndex = 0
        Me.btn091MAX030F010.TabStop = false
        Me.btn091MAX030F010.UseVisualStyleBackColor = true
        '
        'lbl090MAX030F010
        '
        Me.lbl090MAX030F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lbl090MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lbl090MAX030F010.Location = New System.Drawing.Point(989, 433)
        Me.lbl090MAX030F010.Name = "lbl090MAX030F010"
        Me.lbl090MAX030F010.Size = New System.Drawing.Size(70, 20)
        Me.lbl090MAX030F010.TabIndex = 0
        Me.lbl090MAX030F010.Text = "999,999"
        Me.lbl090MAX030F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk089MAX030F010
        '
        Me.chk089MAX030F010.AutoSize = true
        Me.chk089MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.chk089MAX030F010.LinkControls = New String(-1) {}
        Me.chk089MAX030F010.Location = New System.Drawing.Point(589, 435)
        Me.chk089MAX030F010.Name = "chk089MAX030F010"
        Me.chk089MAX030F010.Size = New System.Drawing.Size(264, 17)
        Me.chk089MAX030F010.TabIndex = 0
        Me.chk089MAX030F010.TabStop = false
        Me.chk089MAX030F010.Text = strCB_WORD_STARTEND2
        Me.chk089MAX030F010.UseVisualStyleBackColor = true
        '
        'btn088MAX030F010
        '
        Me.btn088MAX030F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn088MAX030F010.Location = New System.Drawing.Point(1062, 406)
        Me.btn088MAX030F010.Name = "btn088MAX030F010"
        Me.btn088MAX030F010.Size = New System.Drawing.Size(24, 24)
        Me.btn088MAX030F010.TabIndex = 0
        Me.btn088MAX030F010.TabStop = false
        Me.btn088MAX030F010.UseVisualStyleBackColor = true
        '
        'lbl087MAX030F010
        '
        Me.lbl087MAX030F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lbl087MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lbl087MAX030F010.Location = New System.Drawing.Point(989, 408)
        Me.lbl087MAX030F010.Name = "lbl087MAX030F010"
        Me.lbl087MAX030F010.Size = New System.Drawing.Size(70, 20)
        Me.lbl087MAX030F010.TabIndex = 0
        Me.lbl087MAX030F010.Text = "999,999"
        Me.lbl087MAX030F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk086MAX030F010
        '
        Me.chk086MAX030F010.AutoSize = true
        Me.chk086MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.chk086MAX030F010.LinkControls = New String(-1) {}
        Me.chk086MAX030F010.Location = New System.Drawing.Point(589, 410)
        Me.chk086MAX030F010.Name = "chk086MAX030F010"
        Me.chk086MAX030F010.Size = New System.Drawing.Size(264, 17)
        Me.chk086MAX030F010.TabIndex = 0
        Me.chk086MAX030F010.TabStop = false
        Me.chk086MAX030F010.Text = strCB_WORD_STARTEND1
        Me.chk086MAX030F010.UseVisualStyleBackColor = true
        '
        'lbl085MAX030F010
        '
        Me.lbl085MAX030F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lbl085MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lbl085MAX030F010.Location = New System.Drawing.Point(731, 385)
        Me.lbl085MAX030F010.Name = "lbl085MAX030F010"
        Me.lbl085MAX030F010.Size = New System.Drawing.Size(70, 20)
        Me.lbl085MAX030F010.TabIndex = 0
        Me.lbl085MAX030F010.Text = "999,999"
        Me.lbl085MAX030F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk084MAX030F010
        '
        Me.chk084MAX030F010.AutoSize = true
        Me.chk084MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.chk084MAX030F010.LinkControls = New String(-1) {}
        Me.chk084MAX030F010.Location = New System.Drawing.Point(579, 385)
        Me.chk084MAX030F010.Name = "chk084MAX030F010"
        Me.chk084MAX030F010.Size = New System.Drawing.Size(91, 20)
        Me.chk084MAX030F010.TabIndex = 0
        Me.chk084MAX030F010.TabStop = false
        Me.chk084MAX030F010.Text = "７．分娩"
        Me.chk084MAX030F010.UseVisualStyleBackColor = true
        '
        'btn083MAX030F010
        '
        Me.btn083MAX030F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn083MAX030F010.Location = New System.Drawing.Point(1062, 351)
        Me.btn083MAX030F010.Name = "btn083MAX030F010"
        Me.btn083MAX030F010.Size = New System.Drawing.Size(24, 24)
        Me.btn083MAX030F010.TabIndex = 0
        Me.btn083MAX030F010.TabStop = false
        Me.btn083MAX030F010.UseVisualStyleBackColor = true
        '
        'lbl082MAX030F010
        '
        Me.lbl082MAX030F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lbl082MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lbl082MAX030F010.Location = New System.Drawing.Point(989, 353)
        Me.lbl082MAX030F010.Name = "lbl082MAX030F010"
        Me.lbl082MAX030F010.Size = New System.Drawing.Size(70, 20)
        Me.lbl082MAX030F010.TabIndex = 0
        Me.lbl082MAX030F010.Text = "999,999"
        Me.lbl082MAX030F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk081MAX030F010
        '
        Me.chk081MAX030F010.AutoSize = true
        Me.chk081MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.chk081MAX030F010.LinkControls = New String(-1) {}
        Me.chk081MAX030F010.Location = New System.Drawing.Point(589, 355)
        Me.chk081MAX030F010.Name = "chk081MAX030F010"
        Me.chk081MAX030F010.Size = New System.Drawing.Size(320, 17)
        Me.chk081MAX030F010.TabIndex = 0
        Me.chk081MAX030F010.TabStop = false
        Me.chk081MAX030F010.Text = "２）救命救急退室日が科終了日より未来である"
        Me.chk081MAX030F010.UseVisualStyleBackColor = true
        '
        'btn080MAX030F010
        '
        Me.btn080MAX030F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn080MAX030F010.Location = New System.Drawing.Point(1062, 326)
        Me.btn080MAX030F010.Name = "btn080MAX030F010"
        Me.btn080MAX030F010.Size = New System.Drawing.Size(24, 24)
        Me.btn080MAX030F010.TabIndex = 0
        Me.btn080MAX030F010.TabStop = false
        Me.btn080MAX030F010.UseVisualStyleBackColor = true
        '
        'lbl079MAX030F010
        '
        Me.lbl079MAX030F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lbl079MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lbl079MAX030F010.Location = New System.Drawing.Point(989, 328)
        Me.lbl079MAX030F010.Name = "lbl079MAX030F010"
        Me.lbl079MAX030F010.Size = New System.Drawing.Size(70, 20)
        Me.lbl079MAX030F010.TabIndex = 0
        Me.lbl079MAX030F010.Text = "999,999"
        Me.lbl079MAX030F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk078MAX030F010
        '
        Me.chk078MAX030F010.AutoSize = true
        Me.chk078MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.chk078MAX030F010.LinkControls = New String(-1) {}
        Me.chk078MAX030F010.Location = New System.Drawing.Point(589, 330)
        Me.chk078MAX030F010.Name = "chk078MAX030F010"
        Me.chk078MAX030F010.Size = New System.Drawing.Size(320, 17)
        Me.chk078MAX030F010.TabIndex = 0
        Me.chk078MAX030F010.TabStop = false
        Me.chk078MAX030F010.Text = "１）救命救急入室日が科開始日より過去である"
        Me.chk078MAX030F010.UseVisualStyleBackColor = true
        '
        'lbl077MAX030F010
        '
        Me.lbl077MAX030F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lbl077MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lbl077MAX030F010.Location = New System.Drawing.Point(731, 305)
        Me.lbl077MAX030F010.Name = "lbl077MAX030F010"
        Me.lbl077MAX030F010.Size = New System.Drawing.Size(70, 20)
        Me.lbl077MAX030F010.TabIndex = 0
        Me.lbl077MAX030F010.Text = "999,999"
        Me.lbl077MAX030F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk076MAX030F010
        '
        Me.chk076MAX030F010.AutoSize = true
        Me.chk076MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.chk076MAX030F010.LinkControls = New String(-1) {}
        Me.chk076MAX030F010.Location = New System.Drawing.Point(579, 305)
        Me.chk076MAX030F010.Name = "chk076MAX030F010"
        Me.chk076MAX030F010.Size = New System.Drawing.Size(123, 20)
        Me.chk076MAX030F010.TabIndex = 0
        Me.chk076MAX030F010.TabStop = false
        Me.chk076MAX030F010.Text = "６．救命救急"
        Me.chk076MAX030F010.UseVisualStyleBackColor = true
        '
        'btn075MAX030F010
        '
        Me.btn075MAX030F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn075MAX030F010.Location = New System.Drawing.Point(1062, 271)
        Me.btn075MAX030F010.Name = "btn075MAX030F010"
        Me.btn075MAX030F010.Size = New System.Drawing.Size(24, 24)
        Me.btn075MAX030F010.TabIndex = 0
        Me.btn075MAX030F010.TabStop = false
        Me.btn075MAX030F010.UseVisualStyleBackColor = true
        '
        'lbl074MAX030F010
        '
        Me.lbl074MAX030F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lbl074MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lbl074MAX030F010.Location = New System.Drawing.Point(989, 273)
        Me.lbl074MAX030F010.Name = "lbl074MAX030F010"
        Me.lbl074MAX030F010.Size = New System.Drawing.Size(70, 20)
        Me.lbl074MAX030F010.TabIndex = 0
        Me.lbl074MAX030F010.Text = "999,999"
        Me.lbl074MAX030F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk073MAX030F010
        '
        Me.chk073MAX030F010.AutoSize = true
        Me.chk073MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.chk073MAX030F010.LinkControls = New String(-1) {}
        Me.chk073MAX030F010.Location = New System.Drawing.Point(589, 275)
        Me.chk073MAX030F010.Name = "chk073MAX030F010"
        Me.chk073MAX030F010.Size = New System.Drawing.Size(222, 17)
        Me.chk073MAX030F010.TabIndex = 0
        Me.chk073MAX030F010.TabStop = false
        Me.chk073MAX030F010.Text = "５）科歴内での病棟の前後関係"
        Me.chk073MAX030F010.UseVisualStyleBackColor = true
        '
        'btn072MAX030F010
        '
        Me.btn072MAX030F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn072MAX030F010.Location = New System.Drawing.Point(1062, 246)
        Me.btn072MAX030F010.Name = "btn072MAX030F010"
        Me.btn072MAX030F010.Size = New System.Drawing.Size(24, 24)
        Me.btn072MAX030F010.TabIndex = 0
        Me.btn072MAX030F010.TabStop = false
        Me.btn072MAX030F010.UseVisualStyleBackColor = true
        '
        'lbl071MAX030F010
        '
        Me.lbl071MAX030F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lbl071MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lbl071MAX030F010.Location = New System.Drawing.Point(989, 248)
        Me.lbl071MAX030F010.Name = "lbl071MAX030F010"
        Me.lbl071MAX030F010.Size = New System.Drawing.Size(70, 20)
        Me.lbl071MAX030F010.TabIndex = 0
        Me.lbl071MAX030F010.Text = "999,999"
        Me.lbl071MAX030F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk070MAX030F010
        '
        Me.chk070MAX030F010.AutoSize = true
        Me.chk070MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.chk070MAX030F010.LinkControls = New String(-1) {}
        Me.chk070MAX030F010.Location = New System.Drawing.Point(589, 250)
        Me.chk070MAX030F010.Name = "chk070MAX030F010"
        Me.chk070MAX030F010.Size = New System.Drawing.Size(306, 17)
        Me.chk070MAX030F010.TabIndex = 0
        Me.chk070MAX030F010.TabStop = false
        Me.chk070MAX030F010.Text = "４）病棟開始日が病棟終了日より過去である"
        Me.chk070MAX030F010.UseVisualStyleBackColor = true
        '
        'btn069MAX030F010
        '
        Me.btn069MAX030F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn069MAX030F010.Location = New System.Drawing.Point(1062, 221)
        Me.btn069MAX030F010.Name = "btn069MAX030F010"
        Me.btn069MAX030F010.Size = New System.Drawing.Size(24, 24)
        Me.btn069MAX030F010.TabIndex = 0
        Me.btn069MAX030F010.TabStop = false
        Me.btn069MAX030F010.UseVisualStyleBackColor = true
        '
        'lbl068MAX030F010
        '
        Me.lbl068MAX030F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lbl068MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lbl068MAX030F010.Location = New System.Drawing.Point(989, 223)
        Me.lbl068MAX030F010.Name = "lbl068MAX030F010"
        Me.lbl068MAX030F010.Size = New System.Drawing.Size(70, 20)
        Me.lbl068MAX030F010.TabIndex = 0
        Me.lbl068MAX030F010.Text = "999,999"
        Me.lbl068MAX030F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk067MAX030F010
        '
        Me.chk067MAX030F010.AutoSize = true
        Me.chk067MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.chk067MAX030F010.LinkControls = New String(-1) {}
        Me.chk067MAX030F010.Location = New System.Drawing.Point(589, 225)
        Me.chk067MAX030F010.Name = "chk067MAX030F010"
        Me.chk067MAX030F010.Size = New System.Drawing.Size(376, 17)
        Me.chk067MAX030F010.TabIndex = 0
        Me.chk067MAX030F010.TabStop = false
        Me.chk067MAX030F010.Text = "３）病棟開始日が前の病棟の病棟終了日より過去である"
        Me.chk067MAX030F010.UseVisualStyleBackColor = true
        '
        'btn066MAX030F010
        '
        Me.btn066MAX030F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn066MAX030F010.Location = New System.Drawing.Point(1062, 196)
        Me.btn066MAX030F010.Name = "btn066MAX030F010"
        Me.btn066MAX030F010.Size = New System.Drawing.Size(24, 24)
        Me.btn066MAX030F010.TabIndex = 0
        Me.btn066MAX030F010.TabStop = false
        Me.btn066MAX030F010.UseVisualStyleBackColor = true
        '
        'lbl065MAX030F010
        '
        Me.lbl065MAX030F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lbl065MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lbl065MAX030F010.Location = New System.Drawing.Point(989, 198)
        Me.lbl065MAX030F010.Name = "lbl065MAX030F010"
        Me.lbl065MAX030F010.Size = New System.Drawing.Size(70, 20)
        Me.lbl065MAX030F010.TabIndex = 0
        Me.lbl065MAX030F010.Text = "999,999"
        Me.lbl065MAX030F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk064MAX030F010
        '
        Me.chk064MAX030F010.AutoSize = true
        Me.chk064MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.chk064MAX030F010.LinkControls = New String(-1) {}
        Me.chk064MAX030F010.Location = New System.Drawing.Point(589, 200)
        Me.chk064MAX030F010.Name = "chk064MAX030F010"
        Me.chk064MAX030F010.Size = New System.Drawing.Size(292, 17)
        Me.chk064MAX030F010.TabIndex = 0
        Me.chk064MAX030F010.TabStop = false
        Me.chk064MAX030F010.Text = "２）病棟終了日が科終了日より未来である"
        Me.chk064MAX030F010.UseVisualStyleBackColor = true
        '
        'btn063MAX030F010
        '
        Me.btn063MAX030F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn063MAX030F010.Location = New System.Drawing.Point(1062, 171)
        Me.btn063MAX030F010.Name = "btn063MAX030F010"
        Me.btn063MAX030F010.Size = New System.Drawing.Size(24, 24)
        Me.btn063MAX030F010.TabIndex = 0
        Me.btn063MAX030F010.TabStop = false
        Me.btn063MAX030F010.UseVisualStyleBackColor = true
        '
        'lbl062MAX030F010
        '
        Me.lbl062MAX030F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lbl062MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lbl062MAX030F010.Location = New System.Drawing.Point(989, 173)
        Me.lbl062MAX030F010.Name = "lbl062MAX030F010"
        Me.lbl062MAX030F010.Size = New System.Drawing.Size(70, 20)
        Me.lbl062MAX030F010.TabIndex = 0
        Me.lbl062MAX030F010.Text = "999,999"
        Me.lbl062MAX030F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk061MAX030F010
        '
        Me.chk061MAX030F010.AutoSize = true
        Me.chk061MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.chk061MAX030F010.LinkControls = New String(-1) {}
        Me.chk061MAX030F010.Location = New System.Drawing.Point(589, 175)
        Me.chk061MAX030F010.Name = "chk061MAX030F010"
        Me.chk061MAX030F010.Size = New System.Drawing.Size(292, 17)
        Me.chk061MAX030F010.TabIndex = 0
        Me.chk061MAX030F010.TabStop = false
        Me.chk061MAX030F010.Text = "１）病棟開始日が科開始日より過去である"
        Me.chk061MAX030F010.UseVisualStyleBackColor = true
        '
        'lbl060MAX030F010
        '
        Me.lbl060MAX030F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lbl060MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lbl060MAX030F010.Location = New System.Drawing.Point(731, 150)
        Me.lbl060MAX030F010.Name = "lbl060MAX030F010"
        Me.lbl060MAX030F010.Size = New System.Drawing.Size(70, 20)
        Me.lbl060MAX030F010.TabIndex = 0
        Me.lbl060MAX030F010.Text = "999,999"
        Me.lbl060MAX030F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk059MAX030F010
        '
        Me.chk059MAX030F010.AutoSize = true
        Me.chk059MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.chk059MAX030F010.LinkControls = New String(-1) {}
        Me.chk059MAX030F010.Location = New System.Drawing.Point(579, 150)
        Me.chk059MAX030F010.Name = "chk059MAX030F010"
        Me.chk059MAX030F010.Size = New System.Drawing.Size(91, 20)
        Me.chk059MAX030F010.TabIndex = 0
        Me.chk059MAX030F010.TabStop = false
        Me.chk059MAX030F010.Text = "５．病棟"
        Me.chk059MAX030F010.UseVisualStyleBackColor = true
        '
        'btn058MAX030F010
        '
        Me.btn058MAX030F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn058MAX030F010.Location = New System.Drawing.Point(1062, 116)
        Me.btn058MAX030F010.Name = "btn058MAX030F010"
        Me.btn058MAX030F010.Size = New System.Drawing.Size(24, 24)
        Me.btn058MAX030F010.TabIndex = 0
        Me.btn058MAX030F010.TabStop = false
        Me.btn058MAX030F010.UseVisualStyleBackColor = true
        '
        'lbl057MAX030F010
        '
        Me.lbl057MAX030F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lbl057MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lbl057MAX030F010.Location = New System.Drawing.Point(989, 118)
        Me.lbl057MAX030F010.Name = "lbl057MAX030F010"
        Me.lbl057MAX030F010.Size = New System.Drawing.Size(70, 20)
        Me.lbl057MAX030F010.TabIndex = 0
        Me.lbl057MAX030F010.Text = "999,999"
        Me.lbl057MAX030F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk056MAX030F010
        '
        Me.chk056MAX030F010.AutoSize = true
        Me.chk056MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.chk056MAX030F010.LinkControls = New String(-1) {}
        Me.chk056MAX030F010.Location = New System.Drawing.Point(589, 120)
        Me.chk056MAX030F010.Name = "chk056MAX030F010"
        Me.chk056MAX030F010.Size = New System.Drawing.Size(390, 17)
        Me.chk056MAX030F010.TabIndex = 0
        Me.chk056MAX030F010.TabStop = false
        Me.chk056MAX030F010.Text = "４）術後日数が違っている、又はﾏｲﾅｽ (固定ｺｰﾄﾞ2が1or2)"
        Me.chk056MAX030F010.UseVisualStyleBackColor = true
        '
        'btn055MAX030F010
        '
        Me.btn055MAX030F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn055MAX030F010.Location = New System.Drawing.Point(1062, 91)
        Me.btn055MAX030F010.Name = "btn055MAX030F010"
        Me.btn055MAX030F010.Size = New System.Drawing.Size(24, 24)
        Me.btn055MAX030F010.TabIndex = 0
        Me.btn055MAX030F010.TabStop = false
        Me.btn055MAX030F010.UseVisualStyleBackColor = true
        '
        'lbl054MAX030F010
        '
        Me.lbl054MAX030F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lbl054MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lbl054MAX030F010.Location = New System.Drawing.Point(989, 93)
        Me.lbl054MAX030F010.Name = "lbl054MAX030F010"
        Me.lbl054MAX030F010.Size = New System.Drawing.Size(70, 20)
        Me.lbl054MAX030F010.TabIndex = 0
        Me.lbl054MAX030F010.Text = "999,999"
        Me.lbl054MAX030F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk053MAX030F010
        '
        Me.chk053MAX030F010.AutoSize = true
        Me.chk053MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.chk053MAX030F010.LinkControls = New String(-1) {}
        Me.chk053MAX030F010.Location = New System.Drawing.Point(589, 95)
        Me.chk053MAX030F010.Name = "chk053MAX030F010"
        Me.chk053MAX030F010.Size = New System.Drawing.Size(390, 17)
        Me.chk053MAX030F010.TabIndex = 0
        Me.chk053MAX030F010.TabStop = false
        Me.chk053MAX030F010.Text = "３）術前日数が違っている、又はﾏｲﾅｽ (固定ｺｰﾄﾞ2が1or2)"
        Me.chk053MAX030F010.UseVisualStyleBackColor = true
        '
        'btn052MAX030F010
        '
        Me.btn052MAX030F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn052MAX030F010.Location = New System.Drawing.Point(1062, 66)
        Me.btn052MAX030F010.Name = "btn052MAX030F010"
        Me.btn052MAX030F010.Size = New System.Drawing.Size(24, 24)
        Me.btn052MAX030F010.TabIndex = 0
        Me.btn052MAX030F010.TabStop = false
        Me.btn052MAX030F010.UseVisualStyleBackColor = true
        '
        'lbl051MAX030F010
        '
        Me.lbl051MAX030F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lbl051MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lbl051MAX030F010.Location = New System.Drawing.Point(989, 68)
        Me.lbl051MAX030F010.Name = "lbl051MAX030F010"
        Me.lbl051MAX030F010.Size = New System.Drawing.Size(70, 20)
        Me.lbl051MAX030F010.TabIndex = 0
        Me.lbl051MAX030F010.Text = "999,999"
        Me.lbl051MAX030F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk050MAX030F010
        '
        Me.chk050MAX030F010.AutoSize = true
        Me.chk050MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.chk050MAX030F010.LinkControls = New String(-1) {}
        Me.chk050MAX030F010.Location = New System.Drawing.Point(589, 70)
        Me.chk050MAX030F010.Name = "chk050MAX030F010"
        Me.chk050MAX030F010.Size = New System.Drawing.Size(54, 17)
        Me.chk050MAX030F010.TabIndex = 0
        Me.chk050MAX030F010.TabStop = false
        Me.chk050MAX030F010.Text = "２）"
        Me.chk050MAX030F010.UseVisualStyleBackColor = true
        '
        'btn049MAX030F010
        '
        Me.btn049MAX030F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn049MAX030F010.Location = New System.Drawing.Point(1062, 41)
        Me.btn049MAX030F010.Name = "btn049MAX030F010"
        Me.btn049MAX030F010.Size = New System.Drawing.Size(24, 24)
        Me.btn049MAX030F010.TabIndex = 0
        Me.btn049MAX030F010.TabStop = false
        Me.btn049MAX030F010.UseVisualStyleBackColor = true
        '
        'lbl048MAX030F010
        '
        Me.lbl048MAX030F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lbl048MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lbl048MAX030F010.Location = New System.Drawing.Point(989, 43)
        Me.lbl048MAX030F010.Name = "lbl048MAX030F010"
        Me.lbl048MAX030F010.Size = New System.Drawing.Size(70, 20)
        Me.lbl048MAX030F010.TabIndex = 0
        Me.lbl048MAX030F010.Text = "999,999"
        Me.lbl048MAX030F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk047MAX030F010
        '
        Me.chk047MAX030F010.AutoSize = true
        Me.chk047MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.chk047MAX030F010.LinkControls = New String(-1) {}
        Me.chk047MAX030F010.Location = New System.Drawing.Point(589, 45)
        Me.chk047MAX030F010.Name = "chk047MAX030F010"
        Me.chk047MAX030F010.Size = New System.Drawing.Size(54, 17)
        Me.chk047MAX030F010.TabIndex = 0
        Me.chk047MAX030F010.TabStop = false
        Me.chk047MAX030F010.Text = "１）"
        Me.chk047MAX030F010.UseVisualStyleBackColor = true
        '
        'lbl046MAX030F010
        '
        Me.lbl046MAX030F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lbl046MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lbl046MAX030F010.Location = New System.Drawing.Point(731, 20)
        Me.lbl046MAX030F010.Name = "lbl046MAX030F010"
        Me.lbl046MAX030F010.Size = New System.Drawing.Size(70, 20)
        Me.lbl046MAX030F010.TabIndex = 0
        Me.lbl046MAX030F010.Text = "999,999"
        Me.lbl046MAX030F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk045MAX030F010
        '
        Me.chk045MAX030F010.AutoSize = true
        Me.chk045MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.chk045MAX030F010.LinkControls = New String(-1) {}
        Me.chk045MAX030F010.Location = New System.Drawing.Point(579, 20)
        Me.chk045MAX030F010.Name = "chk045MAX030F010"
        Me.chk045MAX030F010.Size = New System.Drawing.Size(91, 20)
        Me.chk045MAX030F010.TabIndex = 0
        Me.chk045MAX030F010.TabStop = false
        Me.chk045MAX030F010.Text = "４．手術"
        Me.chk045MAX030F010.UseVisualStyleBackColor = true
        '
        'btn044MAX030F010
        '
        Me.btn044MAX030F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn044MAX030F010.Location = New System.Drawing.Point(507, 431)
        Me.btn044MAX030F010.Name = "btn044MAX030F010"
        Me.btn044MAX030F010.Size = New System.Drawing.Size(24, 24)
        Me.btn044MAX030F010.TabIndex = 0
        Me.btn044MAX030F010.TabStop = false
        Me.btn044MAX030F010.UseVisualStyleBackColor = true
        '
        'lbl043MAX030F010
        '
        Me.lbl043MAX030F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lbl043MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lbl043MAX030F010.Location = New System.Drawing.Point(434, 433)
        Me.lbl043MAX030F010.Name = "lbl043MAX030F010"
        Me.lbl043MAX030F010.Size = New System.Drawing.Size(70, 20)
        Me.lbl043MAX030F010.TabIndex = 0
        Me.lbl043MAX030F010.Text = "999,999"
        Me.lbl043MAX030F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk042MAX030F010
        '
        Me.chk042MAX030F010.AutoSize = true
        Me.chk042MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.chk042MAX030F010.LinkControls = New String(-1) {}
        Me.chk042MAX030F010.Location = New System.Drawing.Point(34, 435)
        Me.chk042MAX030F010.Name = "chk042MAX030F010"
        Me.chk042MAX030F010.Size = New System.Drawing.Size(320, 17)
        Me.chk042MAX030F010.TabIndex = 0
        Me.chk042MAX030F010.TabStop = false
        Me.chk042MAX030F010.Text = "４）終了日が退院科歴の終了日より未来である"
        Me.chk042MAX030F010.UseVisualStyleBackColor = true
        '
        'btn041MAX030F010
        '
        Me.btn041MAX030F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn041MAX030F010.Location = New System.Drawing.Point(507, 406)
        Me.btn041MAX030F010.Name = "btn041MAX030F010"
        Me.btn041MAX030F010.Size = New System.Drawing.Size(24, 24)
        Me.btn041MAX030F010.TabIndex = 0
        Me.btn041MAX030F010.TabStop = false
        Me.btn041MAX030F010.UseVisualStyleBackColor = true
        '
        'lbl040MAX030F010
        '
        Me.lbl040MAX030F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lbl040MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lbl040MAX030F010.Location = New System.Drawing.Point(434, 408)
        Me.lbl040MAX030F010.Name = "lbl040MAX030F010"
        Me.lbl040MAX030F010.Size = New System.Drawing.Size(70, 20)
        Me.lbl040MAX030F010.TabIndex = 0
        Me.lbl040MAX030F010.Text = "999,999"
        Me.lbl040MAX030F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk039MAX030F010
        '
        Me.chk039MAX030F010.AutoSize = true
        Me.chk039MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.chk039MAX030F010.LinkControls = New String(-1) {}
        Me.chk039MAX030F010.Location = New System.Drawing.Point(34, 410)
        Me.chk039MAX030F010.Name = "chk039MAX030F010"
        Me.chk039MAX030F010.Size = New System.Drawing.Size(320, 17)
        Me.chk039MAX030F010.TabIndex = 0
        Me.chk039MAX030F010.TabStop = false
        Me.chk039MAX030F010.Text = "３）開始日が入院科歴の開始日より過去である"
        Me.chk039MAX030F010.UseVisualStyleBackColor = true
        '
        'btn038MAX030F010
        '
        Me.btn038MAX030F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn038MAX030F010.Location = New System.Drawing.Point(507, 381)
        Me.btn038MAX030F010.Name = "btn038MAX030F010"
        Me.btn038MAX030F010.Size = New System.Drawing.Size(24, 24)
        Me.btn038MAX030F010.TabIndex = 0
        Me.btn038MAX030F010.TabStop = false
        Me.btn038MAX030F010.UseVisualStyleBackColor = true
        '
        'lbl037MAX030F010
        '
        Me.lbl037MAX030F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lbl037MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lbl037MAX030F010.Location = New System.Drawing.Point(434, 383)
        Me.lbl037MAX030F010.Name = "lbl037MAX030F010"
        Me.lbl037MAX030F010.Size = New System.Drawing.Size(70, 20)
        Me.lbl037MAX030F010.TabIndex = 0
        Me.lbl037MAX030F010.Text = "999,999"
        Me.lbl037MAX030F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk036MAX030F010
        '
        Me.chk036MAX030F010.AutoSize = true
        Me.chk036MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.chk036MAX030F010.LinkControls = New String(-1) {}
        Me.chk036MAX030F010.Location = New System.Drawing.Point(34, 385)
        Me.chk036MAX030F010.Name = "chk036MAX030F010"
        Me.chk036MAX030F010.Size = New System.Drawing.Size(362, 17)
        Me.chk036MAX030F010.TabIndex = 0
        Me.chk036MAX030F010.TabStop = false
        Me.chk036MAX030F010.Text = "２）終了経路が転科のとき転科先の科歴が存在しない"
        Me.chk036MAX030F010.UseVisualStyleBackColor = true
        '
        'btn029MAX030F010
        '
        Me.btn029MAX030F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn029MAX030F010.Location = New System.Drawing.Point(507, 247)
        Me.btn029MAX030F010.Name = "btn029MAX030F010"
        Me.btn029MAX030F010.Size = New System.Drawing.Size(24, 24)
        Me.btn029MAX030F010.TabIndex = 0
        Me.btn029MAX030F010.TabStop = false
        Me.btn029MAX030F010.UseVisualStyleBackColor = true
        '
        'lbl028MAX030F010
        '
        Me.lbl028MAX030F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lbl028MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lbl028MAX030F010.Location = New System.Drawing.Point(434, 249)
        Me.lbl028MAX030F010.Name = "lbl028MAX030F010"
        Me.lbl028MAX030F010.Size = New System.Drawing.Size(70, 20)
        Me.lbl028MAX030F010.TabIndex = 0
        Me.lbl028MAX030F010.Text = "999,999"
        Me.lbl028MAX030F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk027MAX030F010
        '
        Me.chk027MAX030F010.AutoSize = true
        Me.chk027MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.chk027MAX030F010.LinkControls = New String(-1) {}
        Me.chk027MAX030F010.Location = New System.Drawing.Point(34, 251)
        Me.chk027MAX030F010.Name = "chk027MAX030F010"
        Me.chk027MAX030F010.Size = New System.Drawing.Size(334, 17)
        Me.chk027MAX030F010.TabIndex = 0
        Me.chk027MAX030F010.TabStop = false
        Me.chk027MAX030F010.Text = "１）死亡日と最新入退院歴の退院日が一致しない"
        Me.chk027MAX030F010.UseVisualStyleBackColor = true
        '
        'lbl026MAX030F010
        '
        Me.lbl026MAX030F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lbl026MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lbl026MAX030F010.Location = New System.Drawing.Point(168, 226)
        Me.lbl026MAX030F010.Name = "lbl026MAX030F010"
        Me.lbl026MAX030F010.Size = New System.Drawing.Size(70, 20)
        Me.lbl026MAX030F010.TabIndex = 0
        Me.lbl026MAX030F010.Text = "999,999"
        Me.lbl026MAX030F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk025MAX030F010
        '
        Me.chk025MAX030F010.AutoSize = true
        Me.chk025MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.chk025MAX030F010.LinkControls = New String(-1) {}
        Me.chk025MAX030F010.Location = New System.Drawing.Point(24, 226)
        Me.chk025MAX030F010.Name = "chk025MAX030F010"
        Me.chk025MAX030F010.Size = New System.Drawing.Size(91, 20)
        Me.chk025MAX030F010.TabIndex = 0
        Me.chk025MAX030F010.TabStop = false
        Me.chk025MAX030F010.Text = "２．死亡"
        Me.chk025MAX030F010.UseVisualStyleBackColor = true
        '
        'btn024MAX030F010
        '
        Me.btn024MAX030F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn024MAX030F010.Location = New System.Drawing.Point(507, 191)
        Me.btn024MAX030F010.Name = "btn024MAX030F010"
        Me.btn024MAX030F010.Size = New System.Drawing.Size(24, 24)
        Me.btn024MAX030F010.TabIndex = 0
        Me.btn024MAX030F010.TabStop = false
        Me.btn024MAX030F010.UseVisualStyleBackColor = true
        '
        'lbl023MAX030F010
        '
        Me.lbl023MAX030F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lbl023MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lbl023MAX030F010.Location = New System.Drawing.Point(434, 193)
        Me.lbl023MAX030F010.Name = "lbl023MAX030F010"
        Me.lbl023MAX030F010.Size = New System.Drawing.Size(70, 20)
        Me.lbl023MAX030F010.TabIndex = 0
        Me.lbl023MAX030F010.Text = "999,999"
        Me.lbl023MAX030F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk022MAX030F010
        '
        Me.chk022MAX030F010.AutoSize = true
        Me.chk022MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.chk022MAX030F010.LinkControls = New String(-1) {}
        Me.chk022MAX030F010.Location = New System.Drawing.Point(34, 195)
        Me.chk022MAX030F010.Name = "chk022MAX030F010"
        Me.chk022MAX030F010.Size = New System.Drawing.Size(236, 17)
        Me.chk022MAX030F010.TabIndex = 0
        Me.chk022MAX030F010.TabStop = false
        Me.chk022MAX030F010.Text = "７）入退院歴内の科歴の前後関係"
        Me.chk022MAX030F010.UseVisualStyleBackColor = true
        '
        'btn021MAX030F010
        '
        Me.btn021MAX030F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn021MAX030F010.Location = New System.Drawing.Point(507, 166)
        Me.btn021MAX030F010.Name = "btn021MAX030F010"
        Me.btn021MAX030F010.Size = New System.Drawing.Size(24, 24)
        Me.btn021MAX030F010.TabIndex = 0
        Me.btn021MAX030F010.TabStop = false
        Me.btn021MAX030F010.UseVisualStyleBackColor = true
        '
        'lbl020MAX030F010
        '
        Me.lbl020MAX030F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lbl020MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lbl020MAX030F010.Location = New System.Drawing.Point(434, 168)
        Me.lbl020MAX030F010.Name = "lbl020MAX030F010"
        Me.lbl020MAX030F010.Size = New System.Drawing.Size(70, 20)
        Me.lbl020MAX030F010.TabIndex = 0
        Me.lbl020MAX030F010.Text = "999,999"
        Me.lbl020MAX030F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk019MAX030F010
        '
        Me.chk019MAX030F010.AutoSize = true
        Me.chk019MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.chk019MAX030F010.LinkControls = New String(-1) {}
        Me.chk019MAX030F010.Location = New System.Drawing.Point(34, 170)
        Me.chk019MAX030F010.Name = "chk019MAX030F010"
        Me.chk019MAX030F010.Size = New System.Drawing.Size(376, 17)
        Me.chk019MAX030F010.TabIndex = 0
        Me.chk019MAX030F010.TabStop = false
        Me.chk019MAX030F010.Text = "６）医療投入資源２位が１入退院内に２つ以上存在する"
        Me.chk019MAX030F010.UseVisualStyleBackColor = true
        '
        'btn018MAX030F010
        '
        Me.btn018MAX030F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn018MAX030F010.Location = New System.Drawing.Point(507, 141)
        Me.btn018MAX030F010.Name = "btn018MAX030F010"
        Me.btn018MAX030F010.Size = New System.Drawing.Size(24, 24)
        Me.btn018MAX030F010.TabIndex = 0
        Me.btn018MAX030F010.TabStop = false
        Me.btn018MAX030F010.UseVisualStyleBackColor = true
        '
        'lbl017MAX030F010
        '
        Me.lbl017MAX030F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lbl017MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lbl017MAX030F010.Location = New System.Drawing.Point(434, 143)
        Me.lbl017MAX030F010.Name = "lbl017MAX030F010"
        Me.lbl017MAX030F010.Size = New System.Drawing.Size(70, 20)
        Me.lbl017MAX030F010.TabIndex = 0
        Me.lbl017MAX030F010.Text = "999,999"
        Me.lbl017MAX030F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk016MAX030F010
        '
        Me.chk016MAX030F010.AutoSize = true
        Me.chk016MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.chk016MAX030F010.LinkControls = New String(-1) {}
        Me.chk016MAX030F010.Location = New System.Drawing.Point(34, 145)
        Me.chk016MAX030F010.Name = "chk016MAX030F010"
        Me.chk016MAX030F010.Size = New System.Drawing.Size(376, 17)
        Me.chk016MAX030F010.TabIndex = 0
        Me.chk016MAX030F010.TabStop = false
        Me.chk016MAX030F010.Text = "５）医療投入資源１位が１入退院内に２つ以上存在する"
        Me.chk016MAX030F010.UseVisualStyleBackColor = true
        '
        'btn015MAX030F010
        '
        Me.btn015MAX030F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn015MAX030F010.Location = New System.Drawing.Point(507, 116)
        Me.btn015MAX030F010.Name = "btn015MAX030F010"
        Me.btn015MAX030F010.Size = New System.Drawing.Size(24, 24)
        Me.btn015MAX030F010.TabIndex = 0
        Me.btn015MAX030F010.TabStop = false
        Me.btn015MAX030F010.UseVisualStyleBackColor = true
        '
        'lbl014MAX030F010
        '
        Me.lbl014MAX030F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lbl014MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lbl014MAX030F010.Location = New System.Drawing.Point(434, 118)
        Me.lbl014MAX030F010.Name = "lbl014MAX030F010"
        Me.lbl014MAX030F010.Size = New System.Drawing.Size(70, 20)
        Me.lbl014MAX030F010.TabIndex = 0
        Me.lbl014MAX030F010.Text = "999,999"
        Me.lbl014MAX030F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk013MAX030F010
        '
        Me.chk013MAX030F010.AutoSize = true
        Me.chk013MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.chk013MAX030F010.LinkControls = New String(-1) {}
        Me.chk013MAX030F010.Location = New System.Drawing.Point(34, 120)
        Me.chk013MAX030F010.Name = "chk013MAX030F010"
        Me.chk013MAX030F010.Size = New System.Drawing.Size(320, 17)
        Me.chk013MAX030F010.TabIndex = 0
        Me.chk013MAX030F010.TabStop = false
        Me.chk013MAX030F010.Text = "４）入院契機が１入退院内に２つ以上存在する"
        Me.chk013MAX030F010.UseVisualStyleBackColor = true
        '
        'btn012MAX030F010
        '
        Me.btn012MAX030F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn012MAX030F010.Location = New System.Drawing.Point(507, 91)
        Me.btn012MAX030F010.Name = "btn012MAX030F010"
        Me.btn012MAX030F010.Size = New System.Drawing.Size(24, 24)
        Me.btn012MAX030F010.TabIndex = 0
        Me.btn012MAX030F010.TabStop = false
        Me.btn012MAX030F010.UseVisualStyleBackColor = true
        '
        'lbl011MAX030F010
        '
        Me.lbl011MAX030F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lbl011MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lbl011MAX030F010.Location = New System.Drawing.Point(434, 93)
        Me.lbl011MAX030F010.Name = "lbl011MAX030F010"
        Me.lbl011MAX030F010.Size = New System.Drawing.Size(70, 20)
        Me.lbl011MAX030F010.TabIndex = 0
        Me.lbl011MAX030F010.Text = "999,999"
        Me.lbl011MAX030F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk010MAX030F010
        '
        Me.chk010MAX030F010.AutoSize = true
        Me.chk010MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.chk010MAX030F010.LinkControls = New String(-1) {}
        Me.chk010MAX030F010.Location = New System.Drawing.Point(34, 95)
        Me.chk010MAX030F010.Name = "chk010MAX030F010"
        Me.chk010MAX030F010.Size = New System.Drawing.Size(292, 17)
        Me.chk010MAX030F010.TabIndex = 0
        Me.chk010MAX030F010.TabStop = false
        Me.chk010MAX030F010.Text = "３）退院転帰が死亡のものが複数存在する"
        Me.chk010MAX030F010.UseVisualStyleBackColor = true
        '
        'btn006MAX030F010
        '
        Me.btn006MAX030F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn006MAX030F010.Location = New System.Drawing.Point(507, 41)
        Me.btn006MAX030F010.Name = "btn006MAX030F010"
        Me.btn006MAX030F010.Size = New System.Drawing.Size(24, 24)
        Me.btn006MAX030F010.TabIndex = 0
        Me.btn006MAX030F010.TabStop = false
        Me.btn006MAX030F010.UseVisualStyleBackColor = true
        '
        'btn035MAX030F010
        '
        Me.btn035MAX030F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn035MAX030F010.Location = New System.Drawing.Point(507, 356)
        Me.btn035MAX030F010.Name = "btn035MAX030F010"
        Me.btn035MAX030F010.Size = New System.Drawing.Size(24, 24)
        Me.btn035MAX030F010.TabIndex = 0
        Me.btn035MAX030F010.TabStop = false
        Me.btn035MAX030F010.UseVisualStyleBackColor = true
        '
        'lbl034MAX030F010
        '
        Me.lbl034MAX030F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lbl034MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lbl034MAX030F010.Location = New System.Drawing.Point(434, 358)
        Me.lbl034MAX030F010.Name = "lbl034MAX030F010"
        Me.lbl034MAX030F010.Size = New System.Drawing.Size(70, 20)
        Me.lbl034MAX030F010.TabIndex = 0
        Me.lbl034MAX030F010.Text = "999,999"
        Me.lbl034MAX030F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk033MAX030F010
        '
        Me.chk033MAX030F010.AutoSize = true
        Me.chk033MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.chk033MAX030F010.LinkControls = New String(-1) {}
        Me.chk033MAX030F010.Location = New System.Drawing.Point(34, 360)
        Me.chk033MAX030F010.Name = "chk033MAX030F010"
        Me.chk033MAX030F010.Size = New System.Drawing.Size(362, 17)
        Me.chk033MAX030F010.TabIndex = 0
        Me.chk033MAX030F010.TabStop = false
        Me.chk033MAX030F010.Text = "１）開始経路が転科のとき転科元の科歴が存在しない"
        Me.chk033MAX030F010.UseVisualStyleBackColor = true
        '
        'btn009MAX030F010
        '
        Me.btn009MAX030F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn009MAX030F010.Location = New System.Drawing.Point(507, 66)
        Me.btn009MAX030F010.Name = "btn009MAX030F010"
        Me.btn009MAX030F010.Size = New System.Drawing.Size(24, 24)
        Me.btn009MAX030F010.TabIndex = 0
        Me.btn009MAX030F010.TabStop = false
        Me.btn009MAX030F010.UseVisualStyleBackColor = true
        '
        'lbl030MAX030F010
        '
        Me.lbl030MAX030F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl030MAX030F010.Location = New System.Drawing.Point(555, 20)
        Me.lbl030MAX030F010.Name = "lbl030MAX030F010"
        Me.lbl030MAX030F010.Size = New System.Drawing.Size(1, 440)
        Me.lbl030MAX030F010.TabIndex = 0
        '
        'lbl032MAX030F010
        '
        Me.lbl032MAX030F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lbl032MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lbl032MAX030F010.Location = New System.Drawing.Point(168, 335)
        Me.lbl032MAX030F010.Name = "lbl032MAX030F010"
        Me.lbl032MAX030F010.Size = New System.Drawing.Size(70, 20)
        Me.lbl032MAX030F010.TabIndex = 0
        Me.lbl032MAX030F010.Text = "999,999"
        Me.lbl032MAX030F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk031MAX030F010
        '
        Me.chk031MAX030F010.AutoSize = true
        Me.chk031MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.chk031MAX030F010.LinkControls = New String(-1) {}
        Me.chk031MAX030F010.Location = New System.Drawing.Point(24, 335)
        Me.chk031MAX030F010.Name = "chk031MAX030F010"
        Me.chk031MAX030F010.Size = New System.Drawing.Size(91, 20)
        Me.chk031MAX030F010.TabIndex = 0
        Me.chk031MAX030F010.TabStop = false
        Me.chk031MAX030F010.Text = "３．科歴"
        Me.chk031MAX030F010.UseVisualStyleBackColor = true
        '
        'lbl008MAX030F010
        '
        Me.lbl008MAX030F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lbl008MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lbl008MAX030F010.Location = New System.Drawing.Point(434, 68)
        Me.lbl008MAX030F010.Name = "lbl008MAX030F010"
        Me.lbl008MAX030F010.Size = New System.Drawing.Size(70, 20)
        Me.lbl008MAX030F010.TabIndex = 0
        Me.lbl008MAX030F010.Text = "999,999"
        Me.lbl008MAX030F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl005MAX030F010
        '
        Me.lbl005MAX030F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lbl005MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lbl005MAX030F010.Location = New System.Drawing.Point(434, 43)
        Me.lbl005MAX030F010.Name = "lbl005MAX030F010"
        Me.lbl005MAX030F010.Size = New System.Drawing.Size(70, 20)
        Me.lbl005MAX030F010.TabIndex = 0
        Me.lbl005MAX030F010.Text = "999,999"
        Me.lbl005MAX030F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk007MAX030F010
        '
        Me.chk007MAX030F010.AutoSize = true
        Me.chk007MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.chk007MAX030F010.LinkControls = New String(-1) {}
        Me.chk007MAX030F010.Location = New System.Drawing.Point(34, 70)
        Me.chk007MAX030F010.Name = "chk007MAX030F010"
        Me.chk007MAX030F010.Size = New System.Drawing.Size(278, 17)
        Me.chk007MAX030F010.TabIndex = 0
        Me.chk007MAX030F010.TabStop = false
        Me.chk007MAX030F010.Text = "２）退院日が次の入院日より未来である"
        Me.chk007MAX030F010.UseVisualStyleBackColor = true
        '
        'chk004MAX030F010
        '
        Me.chk004MAX030F010.AutoSize = true
        Me.chk004MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.chk004MAX030F010.LinkControls = New String(-1) {}
        Me.chk004MAX030F010.Location = New System.Drawing.Point(34, 45)
        Me.chk004MAX030F010.Name = "chk004MAX030F010"
        Me.chk004MAX030F010.Size = New System.Drawing.Size(278, 17)
        Me.chk004MAX030F010.TabIndex = 0
        Me.chk004MAX030F010.TabStop = false
        Me.chk004MAX030F010.Text = "１）入院日が前の退院日より過去である"
        Me.chk004MAX030F010.UseVisualStyleBackColor = true
        '
        'lbl003MAX030F010
        '
        Me.lbl003MAX030F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lbl003MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lbl003MAX030F010.Location = New System.Drawing.Point(168, 19)
        Me.lbl003MAX030F010.Name = "lbl003MAX030F010"
        Me.lbl003MAX030F010.Size = New System.Drawing.Size(70, 20)
        Me.lbl003MAX030F010.TabIndex = 0
        Me.lbl003MAX030F010.Text = "999,999"
        Me.lbl003MAX030F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk002MAX030F010
        '
        Me.chk002MAX030F010.AutoSize = true
        Me.chk002MAX030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.chk002MAX030F010.LinkControls = New String(-1) {}
        Me.chk002MAX030F010.Location = New System.Drawing.Point(24, 20)
        Me.chk002MAX030F010.Name = "chk002MAX030F010"
        Me.chk002MAX030F010.Size = New System.Drawing.Size(123, 20)
        Me.chk002MAX030F010.TabIndex = 0
        Me.chk002MAX030F010.TabStop = false
        Me.chk002MAX030F010.Text = "１．入退院歴"
        Me.chk002MAX030F010.UseVisualStyleBackColor = true
        '
        'MAX030F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8!, 15!)
        Me.ClientSize = New System.Drawing.Size(1119, 691)
        Me.Controls.Add(Me.grp001MAX030F010)
        Me.Name = "MAX030F010"
        Me.Text = "論理チェック"
        Me.Title = "論 理 チ ェ ッ ク"
        Me.Controls.SetChildIndex(Me.grp001MAX030F010, 0)
        Me.Controls.SetChildIndex(Me.grp004MAX000F020, 0)
        Me.Controls.SetChildIndex(Me.pnl001MAX000F020, 0)
        Me.pnl001MAX000F020.ResumeLayout(false)
        Me.pnl001MAX000F020.PerformLayout
        Me.grp004MAX000F020.ResumeLayout(false)
        Me.grp004MAX000F020.PerformLayout
        Me.grp006MAX000F020.ResumeLayout(false)
        Me.grp006MAX000F020.PerformLayout
        Me.grp024MAX000F020.ResumeLayout(false)
        Me.grp024MAX000F020.PerformLayout
        Me.grp001MAX030F010.ResumeLayout(false)
        Me.grp001MAX030F010.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
End Class
