<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LSR010F010
    Inherits LSR000F010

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
        Me.pnl005LSR010F010 = New System.Windows.Forms.Panel()
        Me.btn012LSR010F010 = New System.Windows.Forms.Button()
        Me.btn011LSR010F010 = New System.Windows.Forms.Button()
        Me.btn010LSR010F010 = New System.Windows.Forms.Button()
        Me.lbl007LSR010F010 = New System.Windows.Forms.Label()
        Me.lbl009LSR010F010 = New System.Windows.Forms.Label()
        Me.lbl008LSR010F010 = New System.Windows.Forms.Label()
        Me.lbl006LSR010F010 = New System.Windows.Forms.Label()
        Me.pnl001LSR010F010 = New System.Windows.Forms.Panel()
        Me.lbl004LSR010F010 = New System.Windows.Forms.Label()
        Me.lbl003LSR010F010 = New System.Windows.Forms.Label()
        Me.lbl002LSR010F010 = New System.Windows.Forms.Label()
        Me.pnl037LSR010F010 = New System.Windows.Forms.Panel()
        Me.btn044LSR010F010 = New System.Windows.Forms.Button()
        Me.btn043LSR010F010 = New System.Windows.Forms.Button()
        Me.btn042LSR010F010 = New System.Windows.Forms.Button()
        Me.lbl039LSR010F010 = New System.Windows.Forms.Label()
        Me.lbl041LSR010F010 = New System.Windows.Forms.Label()
        Me.lbl040LSR010F010 = New System.Windows.Forms.Label()
        Me.lbl038LSR010F010 = New System.Windows.Forms.Label()
        Me.pnl029LSR010F010 = New System.Windows.Forms.Panel()
        Me.btn036LSR010F010 = New System.Windows.Forms.Button()
        Me.btn035LSR010F010 = New System.Windows.Forms.Button()
        Me.btn034LSR010F010 = New System.Windows.Forms.Button()
        Me.lbl031LSR010F010 = New System.Windows.Forms.Label()
        Me.lbl033LSR010F010 = New System.Windows.Forms.Label()
        Me.lbl032LSR010F010 = New System.Windows.Forms.Label()
        Me.lbl030LSR010F010 = New System.Windows.Forms.Label()
        Me.pnl021LSR010F010 = New System.Windows.Forms.Panel()
        Me.btn028LSR010F010 = New System.Windows.Forms.Button()
        Me.btn027LSR010F010 = New System.Windows.Forms.Button()
        Me.btn026LSR010F010 = New System.Windows.Forms.Button()
        Me.lbl023LSR010F010 = New System.Windows.Forms.Label()
        Me.lbl025LSR010F010 = New System.Windows.Forms.Label()
        Me.lbl024LSR010F010 = New System.Windows.Forms.Label()
        Me.lbl022LSR010F010 = New System.Windows.Forms.Label()
        Me.pnl013LSR010F010 = New System.Windows.Forms.Panel()
        Me.btn020LSR010F010 = New System.Windows.Forms.Button()
        Me.btn019LSR010F010 = New System.Windows.Forms.Button()
        Me.btn018LSR010F010 = New System.Windows.Forms.Button()
        Me.lbl015LSR010F010 = New System.Windows.Forms.Label()
        Me.lbl017LSR010F010 = New System.Windows.Forms.Label()
        Me.lbl016LSR010F010 = New System.Windows.Forms.Label()
        Me.lbl014LSR010F010 = New System.Windows.Forms.Label()
        Me.pnl045LSR010F010 = New System.Windows.Forms.Panel()
        Me.btn061LSR010F010 = New System.Windows.Forms.Button()
        Me.btn060LSR010F010 = New System.Windows.Forms.Button()
        Me.btn059LSR010F010 = New System.Windows.Forms.Button()
        Me.btn058LSR010F010 = New System.Windows.Forms.Button()
        Me.btn057LSR010F010 = New System.Windows.Forms.Button()
        Me.btn056LSR010F010 = New System.Windows.Forms.Button()
        Me.btn055LSR010F010 = New System.Windows.Forms.Button()
        Me.btn054LSR010F010 = New System.Windows.Forms.Button()
        Me.btn053LSR010F010 = New System.Windows.Forms.Button()
        Me.btn052LSR010F010 = New System.Windows.Forms.Button()
        Me.btn051LSR010F010 = New System.Windows.Forms.Button()
        Me.btn050LSR010F010 = New System.Windows.Forms.Button()
        Me.btn049LSR010F010 = New System.Windows.Forms.Button()
        Me.btn048LSR010F010 = New System.Windows.Forms.Button()
        Me.btn047LSR010F010 = New System.Windows.Forms.Button()
        Me.btn046LSR010F010 = New System.Windows.Forms.Button()
        Me.pnl001LSR000F010.SuspendLayout()
        CType(Me.pct008LSR000F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl005LSR010F010.SuspendLayout()
        Me.pnl001LSR010F010.SuspendLayout()
        Me.pnl037LSR010F010.SuspendLayout()
        Me.pnl029LSR010F010.SuspendLayout()
        Me.pnl021LSR010F010.SuspendLayout()
        Me.pnl013LSR010F010.SuspendLayout()
        Me.pnl045LSR010F010.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn006LSR000F010
        '
        Me.btn006LSR000F010.Location = New System.Drawing.Point(965, -5)
        Me.btn006LSR000F010.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        '
        'btn003LSR000F010
        '
        Me.btn003LSR000F010.Location = New System.Drawing.Point(435, -5)
        Me.btn003LSR000F010.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        '
        'btn004LSR000F010
        '
        Me.btn004LSR000F010.Location = New System.Drawing.Point(530, -5)
        Me.btn004LSR000F010.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        '
        'btn005LSR000F010
        '
        Me.btn005LSR000F010.Location = New System.Drawing.Point(625, -5)
        Me.btn005LSR000F010.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        '
        'btn007LSR000F010
        '
        Me.btn007LSR000F010.CausesValidation = False
        Me.btn007LSR000F010.Location = New System.Drawing.Point(1039, 2)
        Me.btn007LSR000F010.TabStop = False
        Me.btn007LSR000F010.Text = "終了(F12)"
        '
        'lbl002LSR000F010
        '
        Me.lbl002LSR000F010.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lbl002LSR000F010.Size = New System.Drawing.Size(144, 26)
        Me.lbl002LSR000F010.Text = "検 索 処 理"
        '
        'pnl001LSR000F010
        '
        Me.pnl001LSR000F010.Size = New System.Drawing.Size(1157, 35)
        Me.pnl001LSR000F010.TabIndex = 7
        '
        'pct008LSR000F010
        '
        Me.pct008LSR000F010.Size = New System.Drawing.Size(144, 26)
        '
        'pnl005LSR010F010
        '
        Me.pnl005LSR010F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl005LSR010F010.Controls.Add(Me.btn012LSR010F010)
        Me.pnl005LSR010F010.Controls.Add(Me.btn011LSR010F010)
        Me.pnl005LSR010F010.Controls.Add(Me.btn010LSR010F010)
        Me.pnl005LSR010F010.Controls.Add(Me.lbl007LSR010F010)
        Me.pnl005LSR010F010.Controls.Add(Me.lbl009LSR010F010)
        Me.pnl005LSR010F010.Controls.Add(Me.lbl008LSR010F010)
        Me.pnl005LSR010F010.Controls.Add(Me.lbl006LSR010F010)
        Me.pnl005LSR010F010.Location = New System.Drawing.Point(150, 40)
        Me.pnl005LSR010F010.Name = "pnl005LSR010F010"
        Me.pnl005LSR010F010.Size = New System.Drawing.Size(196, 88)
        Me.pnl005LSR010F010.TabIndex = 1
        '
        'btn012LSR010F010
        '
        Me.btn012LSR010F010.Location = New System.Drawing.Point(133, 56)
        Me.btn012LSR010F010.Name = "btn012LSR010F010"
        Me.btn012LSR010F010.Size = New System.Drawing.Size(55, 23)
        Me.btn012LSR010F010.TabIndex = 6
        Me.btn012LSR010F010.TabStop = False
        Me.btn012LSR010F010.Text = "ｸﾘｱ"
        Me.btn012LSR010F010.UseVisualStyleBackColor = True
        '
        'btn011LSR010F010
        '
        Me.btn011LSR010F010.Location = New System.Drawing.Point(133, 31)
        Me.btn011LSR010F010.Name = "btn011LSR010F010"
        Me.btn011LSR010F010.Size = New System.Drawing.Size(55, 23)
        Me.btn011LSR010F010.TabIndex = 5
        Me.btn011LSR010F010.TabStop = False
        Me.btn011LSR010F010.Text = "条件"
        Me.btn011LSR010F010.UseVisualStyleBackColor = True
        '
        'btn010LSR010F010
        '
        Me.btn010LSR010F010.Location = New System.Drawing.Point(90, 29)
        Me.btn010LSR010F010.Name = "btn010LSR010F010"
        Me.btn010LSR010F010.Size = New System.Drawing.Size(40, 52)
        Me.btn010LSR010F010.TabIndex = 4
        Me.btn010LSR010F010.TabStop = False
        Me.btn010LSR010F010.Text = "一覧"
        Me.btn010LSR010F010.UseVisualStyleBackColor = True
        '
        'lbl007LSR010F010
        '
        Me.lbl007LSR010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl007LSR010F010.Location = New System.Drawing.Point(106, 5)
        Me.lbl007LSR010F010.Name = "lbl007LSR010F010"
        Me.lbl007LSR010F010.Size = New System.Drawing.Size(83, 21)
        Me.lbl007LSR010F010.TabIndex = 1
        Me.lbl007LSR010F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl009LSR010F010
        '
        Me.lbl009LSR010F010.AutoEllipsis = True
        Me.lbl009LSR010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl009LSR010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl009LSR010F010.Location = New System.Drawing.Point(5, 57)
        Me.lbl009LSR010F010.Name = "lbl009LSR010F010"
        Me.lbl009LSR010F010.Size = New System.Drawing.Size(82, 21)
        Me.lbl009LSR010F010.TabIndex = 3
        Me.lbl009LSR010F010.Text = "0"
        Me.lbl009LSR010F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl008LSR010F010
        '
        Me.lbl008LSR010F010.AutoEllipsis = True
        Me.lbl008LSR010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl008LSR010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl008LSR010F010.Location = New System.Drawing.Point(5, 31)
        Me.lbl008LSR010F010.Name = "lbl008LSR010F010"
        Me.lbl008LSR010F010.Size = New System.Drawing.Size(82, 21)
        Me.lbl008LSR010F010.TabIndex = 2
        Me.lbl008LSR010F010.Text = "0"
        Me.lbl008LSR010F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl006LSR010F010
        '
        Me.lbl006LSR010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl006LSR010F010.Location = New System.Drawing.Point(5, 5)
        Me.lbl006LSR010F010.Name = "lbl006LSR010F010"
        Me.lbl006LSR010F010.Size = New System.Drawing.Size(98, 21)
        Me.lbl006LSR010F010.TabIndex = 0
        Me.lbl006LSR010F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnl001LSR010F010
        '
        Me.pnl001LSR010F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl001LSR010F010.Controls.Add(Me.lbl004LSR010F010)
        Me.pnl001LSR010F010.Controls.Add(Me.lbl003LSR010F010)
        Me.pnl001LSR010F010.Controls.Add(Me.lbl002LSR010F010)
        Me.pnl001LSR010F010.Location = New System.Drawing.Point(6, 40)
        Me.pnl001LSR010F010.Name = "pnl001LSR010F010"
        Me.pnl001LSR010F010.Size = New System.Drawing.Size(137, 88)
        Me.pnl001LSR010F010.TabIndex = 0
        '
        'lbl004LSR010F010
        '
        Me.lbl004LSR010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl004LSR010F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl004LSR010F010.Location = New System.Drawing.Point(17, 57)
        Me.lbl004LSR010F010.Name = "lbl004LSR010F010"
        Me.lbl004LSR010F010.Size = New System.Drawing.Size(104, 21)
        Me.lbl004LSR010F010.TabIndex = 2
        Me.lbl004LSR010F010.Text = "管理物数"
        Me.lbl004LSR010F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl003LSR010F010
        '
        Me.lbl003LSR010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl003LSR010F010.ForeColor = System.Drawing.Color.Purple
        Me.lbl003LSR010F010.Location = New System.Drawing.Point(17, 31)
        Me.lbl003LSR010F010.Name = "lbl003LSR010F010"
        Me.lbl003LSR010F010.Size = New System.Drawing.Size(104, 21)
        Me.lbl003LSR010F010.TabIndex = 1
        Me.lbl003LSR010F010.Text = "患者数"
        Me.lbl003LSR010F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl002LSR010F010
        '
        Me.lbl002LSR010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl002LSR010F010.Location = New System.Drawing.Point(17, 5)
        Me.lbl002LSR010F010.Name = "lbl002LSR010F010"
        Me.lbl002LSR010F010.Size = New System.Drawing.Size(104, 21)
        Me.lbl002LSR010F010.TabIndex = 0
        Me.lbl002LSR010F010.Text = "処理日時"
        Me.lbl002LSR010F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnl037LSR010F010
        '
        Me.pnl037LSR010F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl037LSR010F010.Controls.Add(Me.btn044LSR010F010)
        Me.pnl037LSR010F010.Controls.Add(Me.btn043LSR010F010)
        Me.pnl037LSR010F010.Controls.Add(Me.btn042LSR010F010)
        Me.pnl037LSR010F010.Controls.Add(Me.lbl039LSR010F010)
        Me.pnl037LSR010F010.Controls.Add(Me.lbl041LSR010F010)
        Me.pnl037LSR010F010.Controls.Add(Me.lbl040LSR010F010)
        Me.pnl037LSR010F010.Controls.Add(Me.lbl038LSR010F010)
        Me.pnl037LSR010F010.Location = New System.Drawing.Point(960, 40)
        Me.pnl037LSR010F010.Name = "pnl037LSR010F010"
        Me.pnl037LSR010F010.Size = New System.Drawing.Size(195, 88)
        Me.pnl037LSR010F010.TabIndex = 5
        '
        'btn044LSR010F010
        '
        Me.btn044LSR010F010.Location = New System.Drawing.Point(133, 56)
        Me.btn044LSR010F010.Name = "btn044LSR010F010"
        Me.btn044LSR010F010.Size = New System.Drawing.Size(55, 23)
        Me.btn044LSR010F010.TabIndex = 6
        Me.btn044LSR010F010.TabStop = False
        Me.btn044LSR010F010.Text = "ｸﾘｱ"
        Me.btn044LSR010F010.UseVisualStyleBackColor = True
        '
        'btn043LSR010F010
        '
        Me.btn043LSR010F010.Location = New System.Drawing.Point(133, 31)
        Me.btn043LSR010F010.Name = "btn043LSR010F010"
        Me.btn043LSR010F010.Size = New System.Drawing.Size(55, 23)
        Me.btn043LSR010F010.TabIndex = 5
        Me.btn043LSR010F010.TabStop = False
        Me.btn043LSR010F010.Text = "条件"
        Me.btn043LSR010F010.UseVisualStyleBackColor = True
        '
        'btn042LSR010F010
        '
        Me.btn042LSR010F010.Location = New System.Drawing.Point(90, 29)
        Me.btn042LSR010F010.Name = "btn042LSR010F010"
        Me.btn042LSR010F010.Size = New System.Drawing.Size(40, 52)
        Me.btn042LSR010F010.TabIndex = 4
        Me.btn042LSR010F010.TabStop = False
        Me.btn042LSR010F010.Text = "一覧"
        Me.btn042LSR010F010.UseVisualStyleBackColor = True
        '
        'lbl039LSR010F010
        '
        Me.lbl039LSR010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl039LSR010F010.Location = New System.Drawing.Point(106, 5)
        Me.lbl039LSR010F010.Name = "lbl039LSR010F010"
        Me.lbl039LSR010F010.Size = New System.Drawing.Size(83, 21)
        Me.lbl039LSR010F010.TabIndex = 1
        Me.lbl039LSR010F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl041LSR010F010
        '
        Me.lbl041LSR010F010.AutoEllipsis = True
        Me.lbl041LSR010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl041LSR010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl041LSR010F010.Location = New System.Drawing.Point(5, 57)
        Me.lbl041LSR010F010.Name = "lbl041LSR010F010"
        Me.lbl041LSR010F010.Size = New System.Drawing.Size(82, 21)
        Me.lbl041LSR010F010.TabIndex = 3
        Me.lbl041LSR010F010.Text = "0"
        Me.lbl041LSR010F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl040LSR010F010
        '
        Me.lbl040LSR010F010.AutoEllipsis = True
        Me.lbl040LSR010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl040LSR010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl040LSR010F010.Location = New System.Drawing.Point(5, 31)
        Me.lbl040LSR010F010.Name = "lbl040LSR010F010"
        Me.lbl040LSR010F010.Size = New System.Drawing.Size(82, 21)
        Me.lbl040LSR010F010.TabIndex = 2
        Me.lbl040LSR010F010.Text = "0"
        Me.lbl040LSR010F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl038LSR010F010
        '
        Me.lbl038LSR010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl038LSR010F010.Location = New System.Drawing.Point(5, 5)
        Me.lbl038LSR010F010.Name = "lbl038LSR010F010"
        Me.lbl038LSR010F010.Size = New System.Drawing.Size(98, 21)
        Me.lbl038LSR010F010.TabIndex = 0
        Me.lbl038LSR010F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnl029LSR010F010
        '
        Me.pnl029LSR010F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl029LSR010F010.Controls.Add(Me.btn036LSR010F010)
        Me.pnl029LSR010F010.Controls.Add(Me.btn035LSR010F010)
        Me.pnl029LSR010F010.Controls.Add(Me.btn034LSR010F010)
        Me.pnl029LSR010F010.Controls.Add(Me.lbl031LSR010F010)
        Me.pnl029LSR010F010.Controls.Add(Me.lbl033LSR010F010)
        Me.pnl029LSR010F010.Controls.Add(Me.lbl032LSR010F010)
        Me.pnl029LSR010F010.Controls.Add(Me.lbl030LSR010F010)
        Me.pnl029LSR010F010.Location = New System.Drawing.Point(758, 40)
        Me.pnl029LSR010F010.Name = "pnl029LSR010F010"
        Me.pnl029LSR010F010.Size = New System.Drawing.Size(196, 88)
        Me.pnl029LSR010F010.TabIndex = 4
        '
        'btn036LSR010F010
        '
        Me.btn036LSR010F010.Location = New System.Drawing.Point(133, 56)
        Me.btn036LSR010F010.Name = "btn036LSR010F010"
        Me.btn036LSR010F010.Size = New System.Drawing.Size(55, 23)
        Me.btn036LSR010F010.TabIndex = 6
        Me.btn036LSR010F010.TabStop = False
        Me.btn036LSR010F010.Text = "ｸﾘｱ"
        Me.btn036LSR010F010.UseVisualStyleBackColor = True
        '
        'btn035LSR010F010
        '
        Me.btn035LSR010F010.Location = New System.Drawing.Point(133, 31)
        Me.btn035LSR010F010.Name = "btn035LSR010F010"
        Me.btn035LSR010F010.Size = New System.Drawing.Size(55, 23)
        Me.btn035LSR010F010.TabIndex = 5
        Me.btn035LSR010F010.TabStop = False
        Me.btn035LSR010F010.Text = "条件"
        Me.btn035LSR010F010.UseVisualStyleBackColor = True
        '
        'btn034LSR010F010
        '
        Me.btn034LSR010F010.Location = New System.Drawing.Point(90, 29)
        Me.btn034LSR010F010.Name = "btn034LSR010F010"
        Me.btn034LSR010F010.Size = New System.Drawing.Size(40, 52)
        Me.btn034LSR010F010.TabIndex = 4
        Me.btn034LSR010F010.TabStop = False
        Me.btn034LSR010F010.Text = "一覧"
        Me.btn034LSR010F010.UseVisualStyleBackColor = True
        '
        'lbl031LSR010F010
        '
        Me.lbl031LSR010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl031LSR010F010.Location = New System.Drawing.Point(106, 5)
        Me.lbl031LSR010F010.Name = "lbl031LSR010F010"
        Me.lbl031LSR010F010.Size = New System.Drawing.Size(83, 21)
        Me.lbl031LSR010F010.TabIndex = 1
        Me.lbl031LSR010F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl033LSR010F010
        '
        Me.lbl033LSR010F010.AutoEllipsis = True
        Me.lbl033LSR010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl033LSR010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl033LSR010F010.Location = New System.Drawing.Point(5, 57)
        Me.lbl033LSR010F010.Name = "lbl033LSR010F010"
        Me.lbl033LSR010F010.Size = New System.Drawing.Size(82, 21)
        Me.lbl033LSR010F010.TabIndex = 3
        Me.lbl033LSR010F010.Text = "0"
        Me.lbl033LSR010F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl032LSR010F010
        '
        Me.lbl032LSR010F010.AutoEllipsis = True
        Me.lbl032LSR010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl032LSR010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl032LSR010F010.Location = New System.Drawing.Point(5, 31)
        Me.lbl032LSR010F010.Name = "lbl032LSR010F010"
        Me.lbl032LSR010F010.Size = New System.Drawing.Size(82, 21)
        Me.lbl032LSR010F010.TabIndex = 2
        Me.lbl032LSR010F010.Text = "0"
        Me.lbl032LSR010F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl030LSR010F010
        '
        Me.lbl030LSR010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl030LSR010F010.Location = New System.Drawing.Point(5, 5)
        Me.lbl030LSR010F010.Name = "lbl030LSR010F010"
        Me.lbl030LSR010F010.Size = New System.Drawing.Size(98, 21)
        Me.lbl030LSR010F010.TabIndex = 0
        Me.lbl030LSR010F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnl021LSR010F010
        '
        Me.pnl021LSR010F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl021LSR010F010.Controls.Add(Me.btn028LSR010F010)
        Me.pnl021LSR010F010.Controls.Add(Me.btn027LSR010F010)
        Me.pnl021LSR010F010.Controls.Add(Me.btn026LSR010F010)
        Me.pnl021LSR010F010.Controls.Add(Me.lbl023LSR010F010)
        Me.pnl021LSR010F010.Controls.Add(Me.lbl025LSR010F010)
        Me.pnl021LSR010F010.Controls.Add(Me.lbl024LSR010F010)
        Me.pnl021LSR010F010.Controls.Add(Me.lbl022LSR010F010)
        Me.pnl021LSR010F010.Location = New System.Drawing.Point(555, 40)
        Me.pnl021LSR010F010.Name = "pnl021LSR010F010"
        Me.pnl021LSR010F010.Size = New System.Drawing.Size(196, 88)
        Me.pnl021LSR010F010.TabIndex = 3
        '
        'btn028LSR010F010
        '
        Me.btn028LSR010F010.Location = New System.Drawing.Point(133, 56)
        Me.btn028LSR010F010.Name = "btn028LSR010F010"
        Me.btn028LSR010F010.Size = New System.Drawing.Size(55, 23)
        Me.btn028LSR010F010.TabIndex = 6
        Me.btn028LSR010F010.TabStop = False
        Me.btn028LSR010F010.Text = "ｸﾘｱ"
        Me.btn028LSR010F010.UseVisualStyleBackColor = True
        '
        'btn027LSR010F010
        '
        Me.btn027LSR010F010.Location = New System.Drawing.Point(133, 31)
        Me.btn027LSR010F010.Name = "btn027LSR010F010"
        Me.btn027LSR010F010.Size = New System.Drawing.Size(55, 23)
        Me.btn027LSR010F010.TabIndex = 5
        Me.btn027LSR010F010.TabStop = False
        Me.btn027LSR010F010.Text = "条件"
        Me.btn027LSR010F010.UseVisualStyleBackColor = True
        '
        'btn026LSR010F010
        '
        Me.btn026LSR010F010.Location = New System.Drawing.Point(90, 29)
        Me.btn026LSR010F010.Name = "btn026LSR010F010"
        Me.btn026LSR010F010.Size = New System.Drawing.Size(40, 52)
        Me.btn026LSR010F010.TabIndex = 4
        Me.btn026LSR010F010.TabStop = False
        Me.btn026LSR010F010.Text = "一覧"
        Me.btn026LSR010F010.UseVisualStyleBackColor = True
        '
        'lbl023LSR010F010
        '
        Me.lbl023LSR010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl023LSR010F010.Location = New System.Drawing.Point(106, 5)
        Me.lbl023LSR010F010.Name = "lbl023LSR010F010"
        Me.lbl023LSR010F010.Size = New System.Drawing.Size(83, 21)
        Me.lbl023LSR010F010.TabIndex = 1
        Me.lbl023LSR010F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl025LSR010F010
        '
        Me.lbl025LSR010F010.AutoEllipsis = True
        Me.lbl025LSR010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl025LSR010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl025LSR010F010.Location = New System.Drawing.Point(5, 57)
        Me.lbl025LSR010F010.Name = "lbl025LSR010F010"
        Me.lbl025LSR010F010.Size = New System.Drawing.Size(82, 21)
        Me.lbl025LSR010F010.TabIndex = 3
        Me.lbl025LSR010F010.Text = "0"
        Me.lbl025LSR010F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl024LSR010F010
        '
        Me.lbl024LSR010F010.AutoEllipsis = True
        Me.lbl024LSR010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl024LSR010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl024LSR010F010.Location = New System.Drawing.Point(5, 31)
        Me.lbl024LSR010F010.Name = "lbl024LSR010F010"
        Me.lbl024LSR010F010.Size = New System.Drawing.Size(82, 21)
        Me.lbl024LSR010F010.TabIndex = 2
        Me.lbl024LSR010F010.Text = "0"
        Me.lbl024LSR010F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl022LSR010F010
        '
        Me.lbl022LSR010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl022LSR010F010.Location = New System.Drawing.Point(5, 5)
        Me.lbl022LSR010F010.Name = "lbl022LSR010F010"
        Me.lbl022LSR010F010.Size = New System.Drawing.Size(98, 21)
        Me.lbl022LSR010F010.TabIndex = 0
        Me.lbl022LSR010F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnl013LSR010F010
        '
        Me.pnl013LSR010F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl013LSR010F010.Controls.Add(Me.btn020LSR010F010)
        Me.pnl013LSR010F010.Controls.Add(Me.btn019LSR010F010)
        Me.pnl013LSR010F010.Controls.Add(Me.btn018LSR010F010)
        Me.pnl013LSR010F010.Controls.Add(Me.lbl015LSR010F010)
        Me.pnl013LSR010F010.Controls.Add(Me.lbl017LSR010F010)
        Me.pnl013LSR010F010.Controls.Add(Me.lbl016LSR010F010)
        Me.pnl013LSR010F010.Controls.Add(Me.lbl014LSR010F010)
        Me.pnl013LSR010F010.Location = New System.Drawing.Point(353, 40)
        Me.pnl013LSR010F010.Name = "pnl013LSR010F010"
        Me.pnl013LSR010F010.Size = New System.Drawing.Size(196, 88)
        Me.pnl013LSR010F010.TabIndex = 2
        '
        'btn020LSR010F010
        '
        Me.btn020LSR010F010.Location = New System.Drawing.Point(133, 56)
        Me.btn020LSR010F010.Name = "btn020LSR010F010"
        Me.btn020LSR010F010.Size = New System.Drawing.Size(55, 23)
        Me.btn020LSR010F010.TabIndex = 6
        Me.btn020LSR010F010.TabStop = False
        Me.btn020LSR010F010.Text = "ｸﾘｱ"
        Me.btn020LSR010F010.UseVisualStyleBackColor = True
        '
        'btn019LSR010F010
        '
        Me.btn019LSR010F010.Location = New System.Drawing.Point(133, 31)
        Me.btn019LSR010F010.Name = "btn019LSR010F010"
        Me.btn019LSR010F010.Size = New System.Drawing.Size(55, 23)
        Me.btn019LSR010F010.TabIndex = 5
        Me.btn019LSR010F010.TabStop = False
        Me.btn019LSR010F010.Text = "条件"
        Me.btn019LSR010F010.UseVisualStyleBackColor = True
        '
        'btn018LSR010F010
        '
        Me.btn018LSR010F010.Location = New System.Drawing.Point(90, 29)
        Me.btn018LSR010F010.Name = "btn018LSR010F010"
        Me.btn018LSR010F010.Size = New System.Drawing.Size(40, 52)
        Me.btn018LSR010F010.TabIndex = 4
        Me.btn018LSR010F010.TabStop = False
        Me.btn018LSR010F010.Text = "一覧"
        Me.btn018LSR010F010.UseVisualStyleBackColor = True
        '
        'lbl015LSR010F010
        '
        Me.lbl015LSR010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl015LSR010F010.Location = New System.Drawing.Point(106, 5)
        Me.lbl015LSR010F010.Name = "lbl015LSR010F010"
        Me.lbl015LSR010F010.Size = New System.Drawing.Size(83, 21)
        Me.lbl015LSR010F010.TabIndex = 1
        Me.lbl015LSR010F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl017LSR010F010
        '
        Me.lbl017LSR010F010.AutoEllipsis = True
        Me.lbl017LSR010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl017LSR010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl017LSR010F010.Location = New System.Drawing.Point(5, 57)
        Me.lbl017LSR010F010.Name = "lbl017LSR010F010"
        Me.lbl017LSR010F010.Size = New System.Drawing.Size(82, 21)
        Me.lbl017LSR010F010.TabIndex = 3
        Me.lbl017LSR010F010.Text = "0"
        Me.lbl017LSR010F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl016LSR010F010
        '
        Me.lbl016LSR010F010.AutoEllipsis = True
        Me.lbl016LSR010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl016LSR010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl016LSR010F010.Location = New System.Drawing.Point(5, 31)
        Me.lbl016LSR010F010.Name = "lbl016LSR010F010"
        Me.lbl016LSR010F010.Size = New System.Drawing.Size(82, 21)
        Me.lbl016LSR010F010.TabIndex = 2
        Me.lbl016LSR010F010.Text = "0"
        Me.lbl016LSR010F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl014LSR010F010
        '
        Me.lbl014LSR010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl014LSR010F010.Location = New System.Drawing.Point(5, 5)
        Me.lbl014LSR010F010.Name = "lbl014LSR010F010"
        Me.lbl014LSR010F010.Size = New System.Drawing.Size(98, 21)
        Me.lbl014LSR010F010.TabIndex = 0
        Me.lbl014LSR010F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnl045LSR010F010
        '
        Me.pnl045LSR010F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl045LSR010F010.Controls.Add(Me.btn061LSR010F010)
        Me.pnl045LSR010F010.Controls.Add(Me.btn060LSR010F010)
        Me.pnl045LSR010F010.Controls.Add(Me.btn059LSR010F010)
        Me.pnl045LSR010F010.Controls.Add(Me.btn058LSR010F010)
        Me.pnl045LSR010F010.Controls.Add(Me.btn057LSR010F010)
        Me.pnl045LSR010F010.Controls.Add(Me.btn056LSR010F010)
        Me.pnl045LSR010F010.Controls.Add(Me.btn055LSR010F010)
        Me.pnl045LSR010F010.Controls.Add(Me.btn054LSR010F010)
        Me.pnl045LSR010F010.Controls.Add(Me.btn053LSR010F010)
        Me.pnl045LSR010F010.Controls.Add(Me.btn052LSR010F010)
        Me.pnl045LSR010F010.Controls.Add(Me.btn051LSR010F010)
        Me.pnl045LSR010F010.Controls.Add(Me.btn050LSR010F010)
        Me.pnl045LSR010F010.Controls.Add(Me.btn049LSR010F010)
        Me.pnl045LSR010F010.Controls.Add(Me.btn048LSR010F010)
        Me.pnl045LSR010F010.Controls.Add(Me.btn047LSR010F010)
        Me.pnl045LSR010F010.Controls.Add(Me.btn046LSR010F010)
        Me.pnl045LSR010F010.Location = New System.Drawing.Point(6, 131)
        Me.pnl045LSR010F010.Name = "pnl045LSR010F010"
        Me.pnl045LSR010F010.Size = New System.Drawing.Size(1149, 535)
        Me.pnl045LSR010F010.TabIndex = 6
        '
        'btn061LSR010F010
        '
        Me.btn061LSR010F010.Location = New System.Drawing.Point(1098, 3)
        Me.btn061LSR010F010.Name = "btn061LSR010F010"
        Me.btn061LSR010F010.Size = New System.Drawing.Size(46, 23)
        Me.btn061LSR010F010.TabIndex = 15
        Me.btn061LSR010F010.TabStop = False
        Me.btn061LSR010F010.Text = "OR"
        Me.btn061LSR010F010.UseVisualStyleBackColor = True
        '
        'btn060LSR010F010
        '
        Me.btn060LSR010F010.Location = New System.Drawing.Point(1053, 3)
        Me.btn060LSR010F010.Name = "btn060LSR010F010"
        Me.btn060LSR010F010.Size = New System.Drawing.Size(46, 23)
        Me.btn060LSR010F010.TabIndex = 14
        Me.btn060LSR010F010.TabStop = False
        Me.btn060LSR010F010.Text = "AND"
        Me.btn060LSR010F010.UseVisualStyleBackColor = True
        '
        'btn059LSR010F010
        '
        Me.btn059LSR010F010.Location = New System.Drawing.Point(954, 3)
        Me.btn059LSR010F010.Name = "btn059LSR010F010"
        Me.btn059LSR010F010.Size = New System.Drawing.Size(97, 23)
        Me.btn059LSR010F010.TabIndex = 13
        Me.btn059LSR010F010.TabStop = False
        Me.btn059LSR010F010.Text = "検索５"
        Me.btn059LSR010F010.UseVisualStyleBackColor = True
        '
        'btn058LSR010F010
        '
        Me.btn058LSR010F010.Location = New System.Drawing.Point(896, 3)
        Me.btn058LSR010F010.Name = "btn058LSR010F010"
        Me.btn058LSR010F010.Size = New System.Drawing.Size(46, 23)
        Me.btn058LSR010F010.TabIndex = 12
        Me.btn058LSR010F010.TabStop = False
        Me.btn058LSR010F010.Text = "OR"
        Me.btn058LSR010F010.UseVisualStyleBackColor = True
        '
        'btn057LSR010F010
        '
        Me.btn057LSR010F010.Location = New System.Drawing.Point(850, 3)
        Me.btn057LSR010F010.Name = "btn057LSR010F010"
        Me.btn057LSR010F010.Size = New System.Drawing.Size(46, 23)
        Me.btn057LSR010F010.TabIndex = 11
        Me.btn057LSR010F010.TabStop = False
        Me.btn057LSR010F010.Text = "AND"
        Me.btn057LSR010F010.UseVisualStyleBackColor = True
        '
        'btn056LSR010F010
        '
        Me.btn056LSR010F010.Location = New System.Drawing.Point(752, 3)
        Me.btn056LSR010F010.Name = "btn056LSR010F010"
        Me.btn056LSR010F010.Size = New System.Drawing.Size(97, 23)
        Me.btn056LSR010F010.TabIndex = 10
        Me.btn056LSR010F010.TabStop = False
        Me.btn056LSR010F010.Text = "検索４"
        Me.btn056LSR010F010.UseVisualStyleBackColor = True
        '
        'btn055LSR010F010
        '
        Me.btn055LSR010F010.Location = New System.Drawing.Point(694, 3)
        Me.btn055LSR010F010.Name = "btn055LSR010F010"
        Me.btn055LSR010F010.Size = New System.Drawing.Size(46, 23)
        Me.btn055LSR010F010.TabIndex = 9
        Me.btn055LSR010F010.TabStop = False
        Me.btn055LSR010F010.Text = "OR"
        Me.btn055LSR010F010.UseVisualStyleBackColor = True
        '
        'btn054LSR010F010
        '
        Me.btn054LSR010F010.Location = New System.Drawing.Point(648, 3)
        Me.btn054LSR010F010.Name = "btn054LSR010F010"
        Me.btn054LSR010F010.Size = New System.Drawing.Size(46, 23)
        Me.btn054LSR010F010.TabIndex = 8
        Me.btn054LSR010F010.TabStop = False
        Me.btn054LSR010F010.Text = "AND"
        Me.btn054LSR010F010.UseVisualStyleBackColor = True
        '
        'btn053LSR010F010
        '
        Me.btn053LSR010F010.Location = New System.Drawing.Point(550, 3)
        Me.btn053LSR010F010.Name = "btn053LSR010F010"
        Me.btn053LSR010F010.Size = New System.Drawing.Size(97, 23)
        Me.btn053LSR010F010.TabIndex = 7
        Me.btn053LSR010F010.TabStop = False
        Me.btn053LSR010F010.Text = "検索３"
        Me.btn053LSR010F010.UseVisualStyleBackColor = True
        '
        'btn052LSR010F010
        '
        Me.btn052LSR010F010.Location = New System.Drawing.Point(489, 3)
        Me.btn052LSR010F010.Name = "btn052LSR010F010"
        Me.btn052LSR010F010.Size = New System.Drawing.Size(46, 23)
        Me.btn052LSR010F010.TabIndex = 6
        Me.btn052LSR010F010.TabStop = False
        Me.btn052LSR010F010.Text = "OR"
        Me.btn052LSR010F010.UseVisualStyleBackColor = True
        '
        'btn051LSR010F010
        '
        Me.btn051LSR010F010.Location = New System.Drawing.Point(443, 3)
        Me.btn051LSR010F010.Name = "btn051LSR010F010"
        Me.btn051LSR010F010.Size = New System.Drawing.Size(46, 23)
        Me.btn051LSR010F010.TabIndex = 5
        Me.btn051LSR010F010.TabStop = False
        Me.btn051LSR010F010.Text = "AND"
        Me.btn051LSR010F010.UseVisualStyleBackColor = True
        '
        'btn050LSR010F010
        '
        Me.btn050LSR010F010.Location = New System.Drawing.Point(345, 3)
        Me.btn050LSR010F010.Name = "btn050LSR010F010"
        Me.btn050LSR010F010.Size = New System.Drawing.Size(97, 23)
        Me.btn050LSR010F010.TabIndex = 4
        Me.btn050LSR010F010.TabStop = False
        Me.btn050LSR010F010.Text = "検索２"
        Me.btn050LSR010F010.UseVisualStyleBackColor = True
        '
        'btn049LSR010F010
        '
        Me.btn049LSR010F010.Location = New System.Drawing.Point(289, 3)
        Me.btn049LSR010F010.Name = "btn049LSR010F010"
        Me.btn049LSR010F010.Size = New System.Drawing.Size(46, 23)
        Me.btn049LSR010F010.TabIndex = 3
        Me.btn049LSR010F010.TabStop = False
        Me.btn049LSR010F010.Text = "OR"
        Me.btn049LSR010F010.UseVisualStyleBackColor = True
        '
        'btn048LSR010F010
        '
        Me.btn048LSR010F010.Location = New System.Drawing.Point(243, 3)
        Me.btn048LSR010F010.Name = "btn048LSR010F010"
        Me.btn048LSR010F010.Size = New System.Drawing.Size(46, 23)
        Me.btn048LSR010F010.TabIndex = 2
        Me.btn048LSR010F010.TabStop = False
        Me.btn048LSR010F010.Text = "AND"
        Me.btn048LSR010F010.UseVisualStyleBackColor = True
        '
        'btn047LSR010F010
        '
        Me.btn047LSR010F010.Location = New System.Drawing.Point(145, 3)
        Me.btn047LSR010F010.Name = "btn047LSR010F010"
        Me.btn047LSR010F010.Size = New System.Drawing.Size(97, 23)
        Me.btn047LSR010F010.TabIndex = 1
        Me.btn047LSR010F010.TabStop = False
        Me.btn047LSR010F010.Text = "検索１"
        Me.btn047LSR010F010.UseVisualStyleBackColor = True
        '
        'btn046LSR010F010
        '
        Me.btn046LSR010F010.Location = New System.Drawing.Point(5, 3)
        Me.btn046LSR010F010.Name = "btn046LSR010F010"
        Me.btn046LSR010F010.Size = New System.Drawing.Size(101, 23)
        Me.btn046LSR010F010.TabIndex = 0
        Me.btn046LSR010F010.TabStop = False
        Me.btn046LSR010F010.Text = "条件クリア"
        Me.btn046LSR010F010.UseVisualStyleBackColor = True
        '
        'LSR010F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1161, 696)
        Me.Controls.Add(Me.pnl037LSR010F010)
        Me.Controls.Add(Me.pnl045LSR010F010)
        Me.Controls.Add(Me.pnl029LSR010F010)
        Me.Controls.Add(Me.pnl005LSR010F010)
        Me.Controls.Add(Me.pnl001LSR010F010)
        Me.Controls.Add(Me.pnl021LSR010F010)
        Me.Controls.Add(Me.pnl013LSR010F010)
        Me.HeaderButtonCount = 1
        Me.Name = "LSR010F010"
        Me.Text = "検索処理"
        Me.Title = "検 索 処 理"
        Me.Controls.SetChildIndex(Me.pnl013LSR010F010, 0)
        Me.Controls.SetChildIndex(Me.pnl021LSR010F010, 0)
        Me.Controls.SetChildIndex(Me.pnl001LSR010F010, 0)
        Me.Controls.SetChildIndex(Me.pnl005LSR010F010, 0)
        Me.Controls.SetChildIndex(Me.pnl029LSR010F010, 0)
        Me.Controls.SetChildIndex(Me.pnl045LSR010F010, 0)
        Me.Controls.SetChildIndex(Me.pnl037LSR010F010, 0)
        Me.Controls.SetChildIndex(Me.pnl001LSR000F010, 0)
        Me.pnl001LSR000F010.ResumeLayout(False)
        Me.pnl001LSR000F010.PerformLayout()
        CType(Me.pct008LSR000F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl005LSR010F010.ResumeLayout(False)
        Me.pnl001LSR010F010.ResumeLayout(False)
        Me.pnl037LSR010F010.ResumeLayout(False)
        Me.pnl029LSR010F010.ResumeLayout(False)
        Me.pnl021LSR010F010.ResumeLayout(False)
        Me.pnl013LSR010F010.ResumeLayout(False)
        Me.pnl045LSR010F010.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnl005LSR010F010 As System.Windows.Forms.Panel
    Friend WithEvents btn012LSR010F010 As System.Windows.Forms.Button
    Friend WithEvents btn011LSR010F010 As System.Windows.Forms.Button
    Friend WithEvents btn010LSR010F010 As System.Windows.Forms.Button
    Friend WithEvents lbl007LSR010F010 As System.Windows.Forms.Label
    Friend WithEvents lbl009LSR010F010 As System.Windows.Forms.Label
    Friend WithEvents lbl006LSR010F010 As System.Windows.Forms.Label
    Friend WithEvents pnl001LSR010F010 As System.Windows.Forms.Panel
    Friend WithEvents lbl004LSR010F010 As System.Windows.Forms.Label
    Friend WithEvents lbl003LSR010F010 As System.Windows.Forms.Label
    Friend WithEvents lbl002LSR010F010 As System.Windows.Forms.Label
    Friend WithEvents pnl021LSR010F010 As System.Windows.Forms.Panel
    Friend WithEvents btn028LSR010F010 As System.Windows.Forms.Button
    Friend WithEvents btn027LSR010F010 As System.Windows.Forms.Button
    Friend WithEvents btn026LSR010F010 As System.Windows.Forms.Button
    Friend WithEvents lbl023LSR010F010 As System.Windows.Forms.Label
    Friend WithEvents lbl025LSR010F010 As System.Windows.Forms.Label
    Friend WithEvents lbl024LSR010F010 As System.Windows.Forms.Label
    Friend WithEvents lbl022LSR010F010 As System.Windows.Forms.Label
    Friend WithEvents pnl013LSR010F010 As System.Windows.Forms.Panel
    Friend WithEvents btn020LSR010F010 As System.Windows.Forms.Button
    Friend WithEvents btn019LSR010F010 As System.Windows.Forms.Button
    Friend WithEvents btn018LSR010F010 As System.Windows.Forms.Button
    Friend WithEvents lbl015LSR010F010 As System.Windows.Forms.Label
    Friend WithEvents lbl017LSR010F010 As System.Windows.Forms.Label
    Friend WithEvents lbl016LSR010F010 As System.Windows.Forms.Label
    Friend WithEvents lbl014LSR010F010 As System.Windows.Forms.Label
    Friend WithEvents pnl037LSR010F010 As System.Windows.Forms.Panel
    Friend WithEvents btn044LSR010F010 As System.Windows.Forms.Button
    Friend WithEvents btn043LSR010F010 As System.Windows.Forms.Button
    Friend WithEvents btn042LSR010F010 As System.Windows.Forms.Button
    Friend WithEvents lbl039LSR010F010 As System.Windows.Forms.Label
    Friend WithEvents lbl041LSR010F010 As System.Windows.Forms.Label
    Friend WithEvents lbl040LSR010F010 As System.Windows.Forms.Label
    Friend WithEvents lbl038LSR010F010 As System.Windows.Forms.Label
    Friend WithEvents pnl029LSR010F010 As System.Windows.Forms.Panel
    Friend WithEvents btn036LSR010F010 As System.Windows.Forms.Button
    Friend WithEvents btn035LSR010F010 As System.Windows.Forms.Button
    Friend WithEvents btn034LSR010F010 As System.Windows.Forms.Button
    Friend WithEvents lbl031LSR010F010 As System.Windows.Forms.Label
    Friend WithEvents lbl033LSR010F010 As System.Windows.Forms.Label
    Friend WithEvents lbl032LSR010F010 As System.Windows.Forms.Label
    Friend WithEvents lbl030LSR010F010 As System.Windows.Forms.Label
    Friend WithEvents pnl045LSR010F010 As System.Windows.Forms.Panel
    Friend WithEvents lbl008LSR010F010 As System.Windows.Forms.Label
    Protected WithEvents btn061LSR010F010 As System.Windows.Forms.Button
    Protected WithEvents btn060LSR010F010 As System.Windows.Forms.Button
    Protected WithEvents btn059LSR010F010 As System.Windows.Forms.Button
    Protected WithEvents btn058LSR010F010 As System.Windows.Forms.Button
    Protected WithEvents btn057LSR010F010 As System.Windows.Forms.Button
    Protected WithEvents btn056LSR010F010 As System.Windows.Forms.Button
    Protected WithEvents btn055LSR010F010 As System.Windows.Forms.Button
    Protected WithEvents btn054LSR010F010 As System.Windows.Forms.Button
    Protected WithEvents btn053LSR010F010 As System.Windows.Forms.Button
    Protected WithEvents btn052LSR010F010 As System.Windows.Forms.Button
    Protected WithEvents btn051LSR010F010 As System.Windows.Forms.Button
    Protected WithEvents btn050LSR010F010 As System.Windows.Forms.Button
    Protected WithEvents btn049LSR010F010 As System.Windows.Forms.Button
    Protected WithEvents btn048LSR010F010 As System.Windows.Forms.Button
    Protected WithEvents btn047LSR010F010 As System.Windows.Forms.Button
    Protected WithEvents btn046LSR010F010 As System.Windows.Forms.Button
End Class
