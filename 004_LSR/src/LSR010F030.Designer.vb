<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class LSR010F030
    Inherits LSR.LSR000F010

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.pnl001LSR010F030 = New System.Windows.Forms.Panel()
        Me.lbl004LSR010F030 = New System.Windows.Forms.Label()
        Me.pnl013LSR010F030 = New System.Windows.Forms.Panel()
        Me.lbl017LSR010F030 = New System.Windows.Forms.Label()
        Me.btn019LSR010F030 = New System.Windows.Forms.Button()
        Me.btn018LSR010F030 = New System.Windows.Forms.Button()
        Me.btn016LSR010F030 = New System.Windows.Forms.Button()
        Me.lbl015LSR010F030 = New System.Windows.Forms.Label()
        Me.lbl014LSR010F030 = New System.Windows.Forms.Label()
        Me.pnl009LSR010F030 = New System.Windows.Forms.Panel()
        Me.btn012LSR010F030 = New System.Windows.Forms.Button()
        Me.lbl011LSR010F030 = New System.Windows.Forms.Label()
        Me.lbl010LSR010F030 = New System.Windows.Forms.Label()
        Me.pnl005LSR010F030 = New System.Windows.Forms.Panel()
        Me.btn008LSR010F030 = New System.Windows.Forms.Button()
        Me.lbl007LSR010F030 = New System.Windows.Forms.Label()
        Me.lbl006LSR010F030 = New System.Windows.Forms.Label()
        Me.lbl003LSR010F030 = New System.Windows.Forms.Label()
        Me.lbl002LSR010F030 = New System.Windows.Forms.Label()
        Me.lbl020LSR010F030 = New System.Windows.Forms.Label()
        Me.pnl021LSR010F030 = New System.Windows.Forms.Panel()
        Me.lbl028LSR010F030 = New System.Windows.Forms.Label()
        Me.cmb027LSR010F030 = New XCM.BT_MultiComboBox()
        Me.btn025LSR010F030 = New System.Windows.Forms.Button()
        Me.btn024LSR010F030 = New System.Windows.Forms.Button()
        Me.btn023LSR010F030 = New System.Windows.Forms.Button()
        Me.btn022LSR010F030 = New System.Windows.Forms.Button()
        Me.btn026LSR010F030 = New System.Windows.Forms.Button()
        Me.pnl001LSR000F010.SuspendLayout()
        CType(Me.pct008LSR000F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl001LSR010F030.SuspendLayout()
        Me.pnl013LSR010F030.SuspendLayout()
        Me.pnl009LSR010F030.SuspendLayout()
        Me.pnl005LSR010F030.SuspendLayout()
        Me.pnl021LSR010F030.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn006LSR000F010
        '
        Me.btn006LSR000F010.Location = New System.Drawing.Point(271, -5)
        Me.btn006LSR000F010.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        '
        'btn003LSR000F010
        '
        Me.btn003LSR000F010.Location = New System.Drawing.Point(9363, -5)
        Me.btn003LSR000F010.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        '
        'btn004LSR000F010
        '
        Me.btn004LSR000F010.Location = New System.Drawing.Point(9458, -5)
        Me.btn004LSR000F010.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        '
        'btn005LSR000F010
        '
        Me.btn005LSR000F010.Location = New System.Drawing.Point(9553, -5)
        Me.btn005LSR000F010.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        '
        'btn007LSR000F010
        '
        Me.btn007LSR000F010.CausesValidation = False
        Me.btn007LSR000F010.Location = New System.Drawing.Point(359, 2)
        Me.btn007LSR000F010.TabIndex = 1
        Me.btn007LSR000F010.TabStop = False
        Me.btn007LSR000F010.Text = "閉じる(F12)"
        '
        'lbl002LSR000F010
        '
        Me.lbl002LSR000F010.Size = New System.Drawing.Size(144, 26)
        Me.lbl002LSR000F010.Text = "一 覧 選 択"
        '
        'pnl001LSR000F010
        '
        Me.pnl001LSR000F010.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnl001LSR000F010.Size = New System.Drawing.Size(477, 35)
        Me.pnl001LSR000F010.TabIndex = 3
        '
        'pct008LSR000F010
        '
        Me.pct008LSR000F010.Size = New System.Drawing.Size(144, 26)
        '
        'pnl001LSR010F030
        '
        Me.pnl001LSR010F030.BackColor = System.Drawing.SystemColors.Control
        Me.pnl001LSR010F030.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl001LSR010F030.Controls.Add(Me.lbl004LSR010F030)
        Me.pnl001LSR010F030.Controls.Add(Me.pnl013LSR010F030)
        Me.pnl001LSR010F030.Controls.Add(Me.pnl009LSR010F030)
        Me.pnl001LSR010F030.Controls.Add(Me.pnl005LSR010F030)
        Me.pnl001LSR010F030.Controls.Add(Me.lbl003LSR010F030)
        Me.pnl001LSR010F030.Controls.Add(Me.lbl002LSR010F030)
        Me.pnl001LSR010F030.Location = New System.Drawing.Point(3, 39)
        Me.pnl001LSR010F030.Name = "pnl001LSR010F030"
        Me.pnl001LSR010F030.Size = New System.Drawing.Size(473, 292)
        Me.pnl001LSR010F030.TabIndex = 0
        '
        'lbl004LSR010F030
        '
        Me.lbl004LSR010F030.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl004LSR010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl004LSR010F030.Location = New System.Drawing.Point(295, 32)
        Me.lbl004LSR010F030.Name = "lbl004LSR010F030"
        Me.lbl004LSR010F030.Size = New System.Drawing.Size(112, 23)
        Me.lbl004LSR010F030.TabIndex = 2
        Me.lbl004LSR010F030.Text = "hh:mm:ss"
        Me.lbl004LSR010F030.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnl013LSR010F030
        '
        Me.pnl013LSR010F030.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl013LSR010F030.Controls.Add(Me.lbl017LSR010F030)
        Me.pnl013LSR010F030.Controls.Add(Me.btn019LSR010F030)
        Me.pnl013LSR010F030.Controls.Add(Me.btn018LSR010F030)
        Me.pnl013LSR010F030.Controls.Add(Me.btn016LSR010F030)
        Me.pnl013LSR010F030.Controls.Add(Me.lbl015LSR010F030)
        Me.pnl013LSR010F030.Controls.Add(Me.lbl014LSR010F030)
        Me.pnl013LSR010F030.Location = New System.Drawing.Point(48, 153)
        Me.pnl013LSR010F030.Name = "pnl013LSR010F030"
        Me.pnl013LSR010F030.Size = New System.Drawing.Size(377, 97)
        Me.pnl013LSR010F030.TabIndex = 5
        '
        'lbl017LSR010F030
        '
        Me.lbl017LSR010F030.AutoEllipsis = True
        Me.lbl017LSR010F030.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl017LSR010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl017LSR010F030.Location = New System.Drawing.Point(160, 35)
        Me.lbl017LSR010F030.Name = "lbl017LSR010F030"
        Me.lbl017LSR010F030.Size = New System.Drawing.Size(82, 23)
        Me.lbl017LSR010F030.TabIndex = 3
        Me.lbl017LSR010F030.Text = "0"
        Me.lbl017LSR010F030.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn019LSR010F030
        '
        Me.btn019LSR010F030.Location = New System.Drawing.Point(248, 64)
        Me.btn019LSR010F030.Name = "btn019LSR010F030"
        Me.btn019LSR010F030.Size = New System.Drawing.Size(107, 23)
        Me.btn019LSR010F030.TabIndex = 5
        Me.btn019LSR010F030.TabStop = False
        Me.btn019LSR010F030.Text = "最新"
        Me.btn019LSR010F030.UseVisualStyleBackColor = True
        '
        'btn018LSR010F030
        '
        Me.btn018LSR010F030.Location = New System.Drawing.Point(248, 35)
        Me.btn018LSR010F030.Name = "btn018LSR010F030"
        Me.btn018LSR010F030.Size = New System.Drawing.Size(107, 23)
        Me.btn018LSR010F030.TabIndex = 4
        Me.btn018LSR010F030.TabStop = False
        Me.btn018LSR010F030.Text = "条件"
        Me.btn018LSR010F030.UseVisualStyleBackColor = True
        '
        'btn016LSR010F030
        '
        Me.btn016LSR010F030.Location = New System.Drawing.Point(248, 6)
        Me.btn016LSR010F030.Name = "btn016LSR010F030"
        Me.btn016LSR010F030.Size = New System.Drawing.Size(107, 23)
        Me.btn016LSR010F030.TabIndex = 2
        Me.btn016LSR010F030.TabStop = False
        Me.btn016LSR010F030.Text = "すべて"
        Me.btn016LSR010F030.UseVisualStyleBackColor = True
        '
        'lbl015LSR010F030
        '
        Me.lbl015LSR010F030.AutoEllipsis = True
        Me.lbl015LSR010F030.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl015LSR010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl015LSR010F030.Location = New System.Drawing.Point(160, 6)
        Me.lbl015LSR010F030.Name = "lbl015LSR010F030"
        Me.lbl015LSR010F030.Size = New System.Drawing.Size(82, 23)
        Me.lbl015LSR010F030.TabIndex = 1
        Me.lbl015LSR010F030.Text = "0"
        Me.lbl015LSR010F030.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl014LSR010F030
        '
        Me.lbl014LSR010F030.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lbl014LSR010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl014LSR010F030.ForeColor = System.Drawing.Color.Red
        Me.lbl014LSR010F030.Location = New System.Drawing.Point(23, 6)
        Me.lbl014LSR010F030.Name = "lbl014LSR010F030"
        Me.lbl014LSR010F030.Size = New System.Drawing.Size(130, 23)
        Me.lbl014LSR010F030.TabIndex = 0
        Me.lbl014LSR010F030.Text = "貸出履歴"
        Me.lbl014LSR010F030.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnl009LSR010F030
        '
        Me.pnl009LSR010F030.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl009LSR010F030.Controls.Add(Me.btn012LSR010F030)
        Me.pnl009LSR010F030.Controls.Add(Me.lbl011LSR010F030)
        Me.pnl009LSR010F030.Controls.Add(Me.lbl010LSR010F030)
        Me.pnl009LSR010F030.Location = New System.Drawing.Point(48, 106)
        Me.pnl009LSR010F030.Name = "pnl009LSR010F030"
        Me.pnl009LSR010F030.Size = New System.Drawing.Size(377, 40)
        Me.pnl009LSR010F030.TabIndex = 4
        '
        'btn012LSR010F030
        '
        Me.btn012LSR010F030.Location = New System.Drawing.Point(248, 8)
        Me.btn012LSR010F030.Name = "btn012LSR010F030"
        Me.btn012LSR010F030.Size = New System.Drawing.Size(107, 23)
        Me.btn012LSR010F030.TabIndex = 2
        Me.btn012LSR010F030.TabStop = False
        Me.btn012LSR010F030.Text = "すべて"
        Me.btn012LSR010F030.UseVisualStyleBackColor = True
        '
        'lbl011LSR010F030
        '
        Me.lbl011LSR010F030.AutoEllipsis = True
        Me.lbl011LSR010F030.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl011LSR010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl011LSR010F030.Location = New System.Drawing.Point(160, 8)
        Me.lbl011LSR010F030.Name = "lbl011LSR010F030"
        Me.lbl011LSR010F030.Size = New System.Drawing.Size(82, 23)
        Me.lbl011LSR010F030.TabIndex = 1
        Me.lbl011LSR010F030.Text = "0"
        Me.lbl011LSR010F030.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl010LSR010F030
        '
        Me.lbl010LSR010F030.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lbl010LSR010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl010LSR010F030.ForeColor = System.Drawing.Color.Blue
        Me.lbl010LSR010F030.Location = New System.Drawing.Point(23, 8)
        Me.lbl010LSR010F030.Name = "lbl010LSR010F030"
        Me.lbl010LSR010F030.Size = New System.Drawing.Size(130, 23)
        Me.lbl010LSR010F030.TabIndex = 0
        Me.lbl010LSR010F030.Text = "管理物"
        Me.lbl010LSR010F030.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnl005LSR010F030
        '
        Me.pnl005LSR010F030.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl005LSR010F030.Controls.Add(Me.btn008LSR010F030)
        Me.pnl005LSR010F030.Controls.Add(Me.lbl007LSR010F030)
        Me.pnl005LSR010F030.Controls.Add(Me.lbl006LSR010F030)
        Me.pnl005LSR010F030.Location = New System.Drawing.Point(48, 59)
        Me.pnl005LSR010F030.Name = "pnl005LSR010F030"
        Me.pnl005LSR010F030.Size = New System.Drawing.Size(377, 40)
        Me.pnl005LSR010F030.TabIndex = 3
        '
        'btn008LSR010F030
        '
        Me.btn008LSR010F030.Location = New System.Drawing.Point(249, 7)
        Me.btn008LSR010F030.Name = "btn008LSR010F030"
        Me.btn008LSR010F030.Size = New System.Drawing.Size(107, 23)
        Me.btn008LSR010F030.TabIndex = 2
        Me.btn008LSR010F030.TabStop = False
        Me.btn008LSR010F030.Text = "すべて"
        Me.btn008LSR010F030.UseVisualStyleBackColor = True
        '
        'lbl007LSR010F030
        '
        Me.lbl007LSR010F030.AutoEllipsis = True
        Me.lbl007LSR010F030.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl007LSR010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl007LSR010F030.Location = New System.Drawing.Point(160, 7)
        Me.lbl007LSR010F030.Name = "lbl007LSR010F030"
        Me.lbl007LSR010F030.Size = New System.Drawing.Size(82, 23)
        Me.lbl007LSR010F030.TabIndex = 1
        Me.lbl007LSR010F030.Text = "0"
        Me.lbl007LSR010F030.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl006LSR010F030
        '
        Me.lbl006LSR010F030.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lbl006LSR010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl006LSR010F030.ForeColor = System.Drawing.Color.Purple
        Me.lbl006LSR010F030.Location = New System.Drawing.Point(23, 7)
        Me.lbl006LSR010F030.Name = "lbl006LSR010F030"
        Me.lbl006LSR010F030.Size = New System.Drawing.Size(130, 23)
        Me.lbl006LSR010F030.TabIndex = 0
        Me.lbl006LSR010F030.Text = "基本"
        Me.lbl006LSR010F030.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl003LSR010F030
        '
        Me.lbl003LSR010F030.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl003LSR010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl003LSR010F030.Location = New System.Drawing.Point(176, 32)
        Me.lbl003LSR010F030.Name = "lbl003LSR010F030"
        Me.lbl003LSR010F030.Size = New System.Drawing.Size(115, 23)
        Me.lbl003LSR010F030.TabIndex = 1
        Me.lbl003LSR010F030.Text = "yyyy/mm/dd"
        Me.lbl003LSR010F030.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl002LSR010F030
        '
        Me.lbl002LSR010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl002LSR010F030.Location = New System.Drawing.Point(49, 32)
        Me.lbl002LSR010F030.Name = "lbl002LSR010F030"
        Me.lbl002LSR010F030.Size = New System.Drawing.Size(120, 23)
        Me.lbl002LSR010F030.TabIndex = 0
        Me.lbl002LSR010F030.Text = "処理日時"
        Me.lbl002LSR010F030.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl020LSR010F030
        '
        Me.lbl020LSR010F030.BackColor = System.Drawing.Color.Green
        Me.lbl020LSR010F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl020LSR010F030.ForeColor = System.Drawing.Color.White
        Me.lbl020LSR010F030.Location = New System.Drawing.Point(3, 334)
        Me.lbl020LSR010F030.Name = "lbl020LSR010F030"
        Me.lbl020LSR010F030.Size = New System.Drawing.Size(473, 23)
        Me.lbl020LSR010F030.TabIndex = 1
        Me.lbl020LSR010F030.Text = "検索結果を「登録／貸出」処理へ"
        Me.lbl020LSR010F030.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnl021LSR010F030
        '
        Me.pnl021LSR010F030.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl021LSR010F030.Controls.Add(Me.btn026LSR010F030)
        Me.pnl021LSR010F030.Controls.Add(Me.lbl028LSR010F030)
        Me.pnl021LSR010F030.Controls.Add(Me.cmb027LSR010F030)
        Me.pnl021LSR010F030.Controls.Add(Me.btn025LSR010F030)
        Me.pnl021LSR010F030.Controls.Add(Me.btn024LSR010F030)
        Me.pnl021LSR010F030.Controls.Add(Me.btn023LSR010F030)
        Me.pnl021LSR010F030.Controls.Add(Me.btn022LSR010F030)
        Me.pnl021LSR010F030.Location = New System.Drawing.Point(3, 361)
        Me.pnl021LSR010F030.Name = "pnl021LSR010F030"
        Me.pnl021LSR010F030.Size = New System.Drawing.Size(473, 138)
        Me.pnl021LSR010F030.TabIndex = 2
        '
        'lbl028LSR010F030
        '
        Me.lbl028LSR010F030.AutoEllipsis = True
        Me.lbl028LSR010F030.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl028LSR010F030.Location = New System.Drawing.Point(286, 85)
        Me.lbl028LSR010F030.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl028LSR010F030.Name = "lbl028LSR010F030"
        Me.lbl028LSR010F030.Size = New System.Drawing.Size(168, 21)
        Me.lbl028LSR010F030.TabIndex = 6
        Me.lbl028LSR010F030.Text = "あいうえおかきくけこ"
        Me.lbl028LSR010F030.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb027LSR010F030
        '
        Me.cmb027LSR010F030.ColWidths = New String() {"2", "14"}
        Me.cmb027LSR010F030.DisplayMember = "MNGITEM_CD"
        Me.cmb027LSR010F030.DisplayMemberEx = "MNGITEM_NM"
        Me.cmb027LSR010F030.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb027LSR010F030.DropDownWidth = 184
        Me.cmb027LSR010F030.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb027LSR010F030.LinkControl = "lbl028LSR010F030"
        Me.cmb027LSR010F030.Location = New System.Drawing.Point(217, 84)
        Me.cmb027LSR010F030.MaxLength = 3
        Me.cmb027LSR010F030.Name = "cmb027LSR010F030"
        Me.cmb027LSR010F030.Size = New System.Drawing.Size(66, 23)
        Me.cmb027LSR010F030.TabIndex = 5
        Me.cmb027LSR010F030.ValueMember = "MNGITEM_CD"
        '
        'btn025LSR010F030
        '
        Me.btn025LSR010F030.Location = New System.Drawing.Point(311, 14)
        Me.btn025LSR010F030.Name = "btn025LSR010F030"
        Me.btn025LSR010F030.Size = New System.Drawing.Size(85, 40)
        Me.btn025LSR010F030.TabIndex = 3
        Me.btn025LSR010F030.TabStop = False
        Me.btn025LSR010F030.Text = "返却督促"
        Me.btn025LSR010F030.UseVisualStyleBackColor = True
        '
        'btn024LSR010F030
        '
        Me.btn024LSR010F030.Location = New System.Drawing.Point(214, 14)
        Me.btn024LSR010F030.Margin = New System.Windows.Forms.Padding(3, 3, 9, 3)
        Me.btn024LSR010F030.Name = "btn024LSR010F030"
        Me.btn024LSR010F030.Size = New System.Drawing.Size(85, 40)
        Me.btn024LSR010F030.TabIndex = 2
        Me.btn024LSR010F030.TabStop = False
        Me.btn024LSR010F030.Text = "更新"
        Me.btn024LSR010F030.UseVisualStyleBackColor = True
        '
        'btn023LSR010F030
        '
        Me.btn023LSR010F030.Location = New System.Drawing.Point(117, 14)
        Me.btn023LSR010F030.Margin = New System.Windows.Forms.Padding(3, 3, 9, 3)
        Me.btn023LSR010F030.Name = "btn023LSR010F030"
        Me.btn023LSR010F030.Size = New System.Drawing.Size(85, 40)
        Me.btn023LSR010F030.TabIndex = 1
        Me.btn023LSR010F030.TabStop = False
        Me.btn023LSR010F030.Text = "返却"
        Me.btn023LSR010F030.UseVisualStyleBackColor = True
        '
        'btn022LSR010F030
        '
        Me.btn022LSR010F030.Location = New System.Drawing.Point(19, 14)
        Me.btn022LSR010F030.Margin = New System.Windows.Forms.Padding(3, 3, 9, 3)
        Me.btn022LSR010F030.Name = "btn022LSR010F030"
        Me.btn022LSR010F030.Size = New System.Drawing.Size(85, 40)
        Me.btn022LSR010F030.TabIndex = 0
        Me.btn022LSR010F030.TabStop = False
        Me.btn022LSR010F030.Text = "貸出"
        Me.btn022LSR010F030.UseVisualStyleBackColor = True
        '
        'btn026LSR010F030
        '
        Me.btn026LSR010F030.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btn026LSR010F030.ForeColor = System.Drawing.Color.Purple
        Me.btn026LSR010F030.Location = New System.Drawing.Point(214, 57)
        Me.btn026LSR010F030.Margin = New System.Windows.Forms.Padding(3, 3, 9, 3)
        Me.btn026LSR010F030.Name = "btn026LSR010F030"
        Me.btn026LSR010F030.Size = New System.Drawing.Size(71, 25)
        Me.btn026LSR010F030.TabIndex = 7
        Me.btn026LSR010F030.TabStop = False
        Me.btn026LSR010F030.Text = "管理物"
        Me.btn026LSR010F030.UseVisualStyleBackColor = False
        '
        'LSR010F030
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(481, 550)
        Me.Controls.Add(Me.lbl020LSR010F030)
        Me.Controls.Add(Me.pnl001LSR010F030)
        Me.Controls.Add(Me.pnl021LSR010F030)
        Me.HeaderButtonCount = 1
        Me.Name = "LSR010F030"
        Me.Text = "一覧選択"
        Me.Title = "一 覧 選 択"
        Me.Controls.SetChildIndex(Me.pnl021LSR010F030, 0)
        Me.Controls.SetChildIndex(Me.pnl001LSR010F030, 0)
        Me.Controls.SetChildIndex(Me.lbl020LSR010F030, 0)
        Me.Controls.SetChildIndex(Me.pnl001LSR000F010, 0)
        Me.pnl001LSR000F010.ResumeLayout(False)
        Me.pnl001LSR000F010.PerformLayout()
        CType(Me.pct008LSR000F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl001LSR010F030.ResumeLayout(False)
        Me.pnl013LSR010F030.ResumeLayout(False)
        Me.pnl009LSR010F030.ResumeLayout(False)
        Me.pnl005LSR010F030.ResumeLayout(False)
        Me.pnl021LSR010F030.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnl001LSR010F030 As System.Windows.Forms.Panel
    Friend WithEvents lbl002LSR010F030 As System.Windows.Forms.Label
    Friend WithEvents lbl004LSR010F030 As System.Windows.Forms.Label
    Friend WithEvents lbl003LSR010F030 As System.Windows.Forms.Label
    Friend WithEvents pnl009LSR010F030 As System.Windows.Forms.Panel
    Friend WithEvents btn012LSR010F030 As System.Windows.Forms.Button
    Friend WithEvents lbl011LSR010F030 As System.Windows.Forms.Label
    Friend WithEvents lbl010LSR010F030 As System.Windows.Forms.Label
    Friend WithEvents pnl005LSR010F030 As System.Windows.Forms.Panel
    Friend WithEvents btn008LSR010F030 As System.Windows.Forms.Button
    Friend WithEvents lbl007LSR010F030 As System.Windows.Forms.Label
    Friend WithEvents lbl006LSR010F030 As System.Windows.Forms.Label
    Friend WithEvents pnl013LSR010F030 As System.Windows.Forms.Panel
    Friend WithEvents btn019LSR010F030 As System.Windows.Forms.Button
    Friend WithEvents btn018LSR010F030 As System.Windows.Forms.Button
    Friend WithEvents btn016LSR010F030 As System.Windows.Forms.Button
    Friend WithEvents lbl015LSR010F030 As System.Windows.Forms.Label
    Friend WithEvents lbl014LSR010F030 As System.Windows.Forms.Label
    Friend WithEvents btn022LSR010F030 As System.Windows.Forms.Button
    Friend WithEvents lbl020LSR010F030 As System.Windows.Forms.Label
    Friend WithEvents pnl021LSR010F030 As System.Windows.Forms.Panel
    Friend WithEvents btn023LSR010F030 As System.Windows.Forms.Button
    Friend WithEvents btn025LSR010F030 As System.Windows.Forms.Button
    Friend WithEvents btn024LSR010F030 As System.Windows.Forms.Button
    Friend WithEvents cmb027LSR010F030 As XCM.BT_MultiComboBox
    Friend WithEvents lbl028LSR010F030 As System.Windows.Forms.Label
    Friend WithEvents lbl017LSR010F030 As System.Windows.Forms.Label
    Friend WithEvents btn026LSR010F030 As System.Windows.Forms.Button
End Class
