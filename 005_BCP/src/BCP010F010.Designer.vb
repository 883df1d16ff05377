<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BCP010F010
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btn006BCP010F010 = New System.Windows.Forms.Button()
        Me.btn005BCP010F010 = New System.Windows.Forms.Button()
        Me.grp009BCP010F010 = New System.Windows.Forms.GroupBox()
        Me.btn007BCP010F010 = New System.Windows.Forms.Button()
        Me.msk008BCP010F010 = New XCM.BT_Mask()
        Me.btn010BCP010F010 = New System.Windows.Forms.Button()
        Me.lbl020BCP010F010 = New System.Windows.Forms.Label()
        Me.lbl021BCP010F010 = New System.Windows.Forms.Label()
        Me.lbl022BCP010F010 = New System.Windows.Forms.Label()
        Me.lbl023BCP010F010 = New System.Windows.Forms.Label()
        Me.grp014BCP010F010 = New System.Windows.Forms.GroupBox()
        Me.rdo013BCP010F010 = New System.Windows.Forms.RadioButton()
        Me.rdo012BCP010F010 = New System.Windows.Forms.RadioButton()
        Me.rdo011BCP010F010 = New System.Windows.Forms.RadioButton()
        Me.lbl001BCP010F010 = New System.Windows.Forms.Label()
        Me.lbl003BCP010F010 = New System.Windows.Forms.Label()
        Me.nud002BCP010F010 = New XCM.BT_NumericUpDown()
        Me.nud004BCP010F010 = New XCM.BT_NumericUpDown()
        Me.btn015BCP010F010 = New System.Windows.Forms.Button()
        Me.btn016BCP010F010 = New System.Windows.Forms.Button()
        Me.btn017BCP010F010 = New System.Windows.Forms.Button()
        Me.btn018BCP010F010 = New System.Windows.Forms.Button()
        Me.btn019BCP010F010 = New System.Windows.Forms.Button()
        Me.dgv024BCP010F010 = New System.Windows.Forms.DataGridView()
        Me.c01024BCP010F010 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.c02024BCP010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c03024BCP010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c04024BCP010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c05024BCP010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c06024BCP010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c07024BCP010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c08024BCP010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c09024BCP010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c10024BCP010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c11024BCP010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c12024BCP010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c13024BCP010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c14024BCP010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c15024BCP010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c16024BCP010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c17024BCP010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnl001BCP000F010.SuspendLayout()
        CType(Me.pct003BCP000F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp009BCP010F010.SuspendLayout()
        Me.grp014BCP010F010.SuspendLayout()
        CType(Me.nud002BCP010F010, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud004BCP010F010, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv024BCP010F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl002BCP000F010
        '
        Me.lbl002BCP000F010.Size = New System.Drawing.Size(337, 35)
        Me.lbl002BCP000F010.Text = "バーコードラベル印刷"
        '
        'pnl001BCP000F010
        '
        Me.pnl001BCP000F010.Controls.Add(Me.nud004BCP010F010)
        Me.pnl001BCP000F010.Controls.Add(Me.btn005BCP010F010)
        Me.pnl001BCP000F010.Controls.Add(Me.nud002BCP010F010)
        Me.pnl001BCP000F010.Controls.Add(Me.btn006BCP010F010)
        Me.pnl001BCP000F010.Controls.Add(Me.lbl003BCP010F010)
        Me.pnl001BCP000F010.Controls.Add(Me.lbl001BCP010F010)
        Me.pnl001BCP000F010.Size = New System.Drawing.Size(885, 55)
        Me.pnl001BCP000F010.TabIndex = 0
        Me.pnl001BCP000F010.Controls.SetChildIndex(Me.pct003BCP000F010, 0)
        Me.pnl001BCP000F010.Controls.SetChildIndex(Me.lbl002BCP000F010, 0)
        Me.pnl001BCP000F010.Controls.SetChildIndex(Me.btn004BCP000F010, 0)
        Me.pnl001BCP000F010.Controls.SetChildIndex(Me.lbl001BCP010F010, 0)
        Me.pnl001BCP000F010.Controls.SetChildIndex(Me.lbl003BCP010F010, 0)
        Me.pnl001BCP000F010.Controls.SetChildIndex(Me.btn006BCP010F010, 0)
        Me.pnl001BCP000F010.Controls.SetChildIndex(Me.nud002BCP010F010, 0)
        Me.pnl001BCP000F010.Controls.SetChildIndex(Me.btn005BCP010F010, 0)
        Me.pnl001BCP000F010.Controls.SetChildIndex(Me.nud004BCP010F010, 0)
        '
        'btn004BCP000F010
        '
        Me.btn004BCP000F010.Location = New System.Drawing.Point(795, 7)
        Me.btn004BCP000F010.TabIndex = 15
        Me.btn004BCP000F010.Text = "終了" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F12)"
        '
        'pct003BCP000F010
        '
        Me.pct003BCP000F010.Size = New System.Drawing.Size(334, 35)
        '
        'btn006BCP010F010
        '
        Me.btn006BCP010F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn006BCP010F010.Location = New System.Drawing.Point(704, 7)
        Me.btn006BCP010F010.Margin = New System.Windows.Forms.Padding(3, 7, 3, 3)
        Me.btn006BCP010F010.Name = "btn006BCP010F010"
        Me.btn006BCP010F010.Size = New System.Drawing.Size(85, 40)
        Me.btn006BCP010F010.TabIndex = 0
        Me.btn006BCP010F010.TabStop = False
        Me.btn006BCP010F010.Text = "印刷" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&P)"
        Me.btn006BCP010F010.UseVisualStyleBackColor = True
        '
        'btn005BCP010F010
        '
        Me.btn005BCP010F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn005BCP010F010.Location = New System.Drawing.Point(613, 7)
        Me.btn005BCP010F010.Margin = New System.Windows.Forms.Padding(3, 7, 3, 3)
        Me.btn005BCP010F010.Name = "btn005BCP010F010"
        Me.btn005BCP010F010.Size = New System.Drawing.Size(85, 40)
        Me.btn005BCP010F010.TabIndex = 0
        Me.btn005BCP010F010.TabStop = False
        Me.btn005BCP010F010.Text = "ﾌﾟﾚﾋﾞｭｰ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&L)"
        Me.btn005BCP010F010.UseVisualStyleBackColor = True
        '
        'grp009BCP010F010
        '
        Me.grp009BCP010F010.Controls.Add(Me.btn007BCP010F010)
        Me.grp009BCP010F010.Controls.Add(Me.msk008BCP010F010)
        Me.grp009BCP010F010.Location = New System.Drawing.Point(11, 61)
        Me.grp009BCP010F010.Name = "grp009BCP010F010"
        Me.grp009BCP010F010.Size = New System.Drawing.Size(212, 61)
        Me.grp009BCP010F010.TabIndex = 1
        Me.grp009BCP010F010.TabStop = False
        '
        'btn007BCP010F010
        '
        Me.btn007BCP010F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn007BCP010F010.ForeColor = System.Drawing.Color.Blue
        Me.btn007BCP010F010.Location = New System.Drawing.Point(15, 21)
        Me.btn007BCP010F010.Name = "btn007BCP010F010"
        Me.btn007BCP010F010.Size = New System.Drawing.Size(85, 23)
        Me.btn007BCP010F010.TabIndex = 1
        Me.btn007BCP010F010.TabStop = False
        Me.btn007BCP010F010.Text = "患者番号"
        Me.btn007BCP010F010.UseVisualStyleBackColor = True
        '
        'msk008BCP010F010
        '
        Me.msk008BCP010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msk008BCP010F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.msk008BCP010F010.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.msk008BCP010F010.Location = New System.Drawing.Point(106, 21)
        Me.msk008BCP010F010.Mask = "9999999999"
        Me.msk008BCP010F010.Name = "msk008BCP010F010"
        Me.msk008BCP010F010.ResetOnSpace = False
        Me.msk008BCP010F010.Size = New System.Drawing.Size(89, 22)
        Me.msk008BCP010F010.TabIndex = 1
        Me.msk008BCP010F010.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btn010BCP010F010
        '
        Me.btn010BCP010F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn010BCP010F010.Location = New System.Drawing.Point(363, 76)
        Me.btn010BCP010F010.Margin = New System.Windows.Forms.Padding(3, 7, 3, 3)
        Me.btn010BCP010F010.Name = "btn010BCP010F010"
        Me.btn010BCP010F010.Size = New System.Drawing.Size(85, 40)
        Me.btn010BCP010F010.TabIndex = 2
        Me.btn010BCP010F010.TabStop = False
        Me.btn010BCP010F010.Text = "詳細検索" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&W)"
        Me.btn010BCP010F010.UseVisualStyleBackColor = True
        '
        'lbl020BCP010F010
        '
        Me.lbl020BCP010F010.AutoEllipsis = True
        Me.lbl020BCP010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl020BCP010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl020BCP010F010.Location = New System.Drawing.Point(657, 128)
        Me.lbl020BCP010F010.Name = "lbl020BCP010F010"
        Me.lbl020BCP010F010.Size = New System.Drawing.Size(84, 23)
        Me.lbl020BCP010F010.TabIndex = 0
        Me.lbl020BCP010F010.Text = "999,999"
        Me.lbl020BCP010F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl021BCP010F010
        '
        Me.lbl021BCP010F010.AutoSize = True
        Me.lbl021BCP010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl021BCP010F010.ForeColor = System.Drawing.Color.Black
        Me.lbl021BCP010F010.Location = New System.Drawing.Point(747, 132)
        Me.lbl021BCP010F010.Name = "lbl021BCP010F010"
        Me.lbl021BCP010F010.Size = New System.Drawing.Size(15, 15)
        Me.lbl021BCP010F010.TabIndex = 0
        Me.lbl021BCP010F010.Text = "/"
        '
        'lbl022BCP010F010
        '
        Me.lbl022BCP010F010.AutoEllipsis = True
        Me.lbl022BCP010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl022BCP010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl022BCP010F010.Location = New System.Drawing.Point(768, 128)
        Me.lbl022BCP010F010.Name = "lbl022BCP010F010"
        Me.lbl022BCP010F010.Size = New System.Drawing.Size(84, 23)
        Me.lbl022BCP010F010.TabIndex = 0
        Me.lbl022BCP010F010.Text = "999,999"
        Me.lbl022BCP010F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl023BCP010F010
        '
        Me.lbl023BCP010F010.AutoSize = True
        Me.lbl023BCP010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl023BCP010F010.ForeColor = System.Drawing.Color.Black
        Me.lbl023BCP010F010.Location = New System.Drawing.Point(858, 132)
        Me.lbl023BCP010F010.Name = "lbl023BCP010F010"
        Me.lbl023BCP010F010.Size = New System.Drawing.Size(23, 15)
        Me.lbl023BCP010F010.TabIndex = 0
        Me.lbl023BCP010F010.Text = "件"
        '
        'grp014BCP010F010
        '
        Me.grp014BCP010F010.Controls.Add(Me.rdo013BCP010F010)
        Me.grp014BCP010F010.Controls.Add(Me.rdo012BCP010F010)
        Me.grp014BCP010F010.Controls.Add(Me.rdo011BCP010F010)
        Me.grp014BCP010F010.Location = New System.Drawing.Point(468, 68)
        Me.grp014BCP010F010.Name = "grp014BCP010F010"
        Me.grp014BCP010F010.Size = New System.Drawing.Size(409, 48)
        Me.grp014BCP010F010.TabIndex = 2
        Me.grp014BCP010F010.TabStop = False
        '
        'rdo013BCP010F010
        '
        Me.rdo013BCP010F010.Location = New System.Drawing.Point(294, 18)
        Me.rdo013BCP010F010.Name = "rdo013BCP010F010"
        Me.rdo013BCP010F010.Size = New System.Drawing.Size(109, 19)
        Me.rdo013BCP010F010.TabIndex = 3
        Me.rdo013BCP010F010.TabStop = True
        Me.rdo013BCP010F010.Text = "科歴単位"
        Me.rdo013BCP010F010.UseVisualStyleBackColor = True
        '
        'rdo012BCP010F010
        '
        Me.rdo012BCP010F010.Checked = True
        Me.rdo012BCP010F010.Location = New System.Drawing.Point(147, 18)
        Me.rdo012BCP010F010.Name = "rdo012BCP010F010"
        Me.rdo012BCP010F010.Size = New System.Drawing.Size(113, 19)
        Me.rdo012BCP010F010.TabIndex = 2
        Me.rdo012BCP010F010.TabStop = True
        Me.rdo012BCP010F010.Text = "入退歴単位"
        Me.rdo012BCP010F010.UseVisualStyleBackColor = True
        '
        'rdo011BCP010F010
        '
        Me.rdo011BCP010F010.Location = New System.Drawing.Point(18, 17)
        Me.rdo011BCP010F010.Name = "rdo011BCP010F010"
        Me.rdo011BCP010F010.Size = New System.Drawing.Size(109, 19)
        Me.rdo011BCP010F010.TabIndex = 1
        Me.rdo011BCP010F010.TabStop = True
        Me.rdo011BCP010F010.Text = "患者単位"
        Me.rdo011BCP010F010.UseVisualStyleBackColor = True
        '
        'lbl001BCP010F010
        '
        Me.lbl001BCP010F010.AutoSize = True
        Me.lbl001BCP010F010.ForeColor = System.Drawing.Color.White
        Me.lbl001BCP010F010.Location = New System.Drawing.Point(402, 20)
        Me.lbl001BCP010F010.Name = "lbl001BCP010F010"
        Me.lbl001BCP010F010.Size = New System.Drawing.Size(39, 15)
        Me.lbl001BCP010F010.TabIndex = 0
        Me.lbl001BCP010F010.Text = "空白"
        '
        'lbl003BCP010F010
        '
        Me.lbl003BCP010F010.AutoSize = True
        Me.lbl003BCP010F010.ForeColor = System.Drawing.Color.White
        Me.lbl003BCP010F010.Location = New System.Drawing.Point(507, 20)
        Me.lbl003BCP010F010.Name = "lbl003BCP010F010"
        Me.lbl003BCP010F010.Size = New System.Drawing.Size(39, 15)
        Me.lbl003BCP010F010.TabIndex = 0
        Me.lbl003BCP010F010.Text = "部数"
        '
        'nud002BCP010F010
        '
        Me.nud002BCP010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.nud002BCP010F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.nud002BCP010F010.Location = New System.Drawing.Point(447, 17)
        Me.nud002BCP010F010.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nud002BCP010F010.Name = "nud002BCP010F010"
        Me.nud002BCP010F010.Size = New System.Drawing.Size(44, 22)
        Me.nud002BCP010F010.TabIndex = 0
        Me.nud002BCP010F010.TabStop = False
        Me.nud002BCP010F010.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud002BCP010F010.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'nud004BCP010F010
        '
        Me.nud004BCP010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.nud004BCP010F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.nud004BCP010F010.Location = New System.Drawing.Point(552, 17)
        Me.nud004BCP010F010.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nud004BCP010F010.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud004BCP010F010.Name = "nud004BCP010F010"
        Me.nud004BCP010F010.Size = New System.Drawing.Size(46, 22)
        Me.nud004BCP010F010.TabIndex = 0
        Me.nud004BCP010F010.TabStop = False
        Me.nud004BCP010F010.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud004BCP010F010.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btn015BCP010F010
        '
        Me.btn015BCP010F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn015BCP010F010.ForeColor = System.Drawing.Color.Black
        Me.btn015BCP010F010.Location = New System.Drawing.Point(11, 128)
        Me.btn015BCP010F010.Name = "btn015BCP010F010"
        Me.btn015BCP010F010.Size = New System.Drawing.Size(85, 23)
        Me.btn015BCP010F010.TabIndex = 0
        Me.btn015BCP010F010.TabStop = False
        Me.btn015BCP010F010.Text = "全選択"
        Me.btn015BCP010F010.UseVisualStyleBackColor = True
        '
        'btn016BCP010F010
        '
        Me.btn016BCP010F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn016BCP010F010.ForeColor = System.Drawing.Color.Black
        Me.btn016BCP010F010.Location = New System.Drawing.Point(102, 128)
        Me.btn016BCP010F010.Name = "btn016BCP010F010"
        Me.btn016BCP010F010.Size = New System.Drawing.Size(85, 23)
        Me.btn016BCP010F010.TabIndex = 0
        Me.btn016BCP010F010.TabStop = False
        Me.btn016BCP010F010.Text = "全解除"
        Me.btn016BCP010F010.UseVisualStyleBackColor = True
        '
        'btn017BCP010F010
        '
        Me.btn017BCP010F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn017BCP010F010.ForeColor = System.Drawing.Color.Black
        Me.btn017BCP010F010.Location = New System.Drawing.Point(193, 128)
        Me.btn017BCP010F010.Name = "btn017BCP010F010"
        Me.btn017BCP010F010.Size = New System.Drawing.Size(114, 23)
        Me.btn017BCP010F010.TabIndex = 0
        Me.btn017BCP010F010.TabStop = False
        Me.btn017BCP010F010.Text = "選択外クリア"
        Me.btn017BCP010F010.UseVisualStyleBackColor = True
        '
        'btn018BCP010F010
        '
        Me.btn018BCP010F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn018BCP010F010.ForeColor = System.Drawing.Color.Black
        Me.btn018BCP010F010.Location = New System.Drawing.Point(313, 128)
        Me.btn018BCP010F010.Name = "btn018BCP010F010"
        Me.btn018BCP010F010.Size = New System.Drawing.Size(85, 23)
        Me.btn018BCP010F010.TabIndex = 0
        Me.btn018BCP010F010.TabStop = False
        Me.btn018BCP010F010.Text = "全クリア"
        Me.btn018BCP010F010.UseVisualStyleBackColor = True
        '
        'btn019BCP010F010
        '
        Me.btn019BCP010F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn019BCP010F010.ForeColor = System.Drawing.Color.Black
        Me.btn019BCP010F010.Location = New System.Drawing.Point(404, 128)
        Me.btn019BCP010F010.Name = "btn019BCP010F010"
        Me.btn019BCP010F010.Size = New System.Drawing.Size(114, 23)
        Me.btn019BCP010F010.TabIndex = 0
        Me.btn019BCP010F010.TabStop = False
        Me.btn019BCP010F010.Text = "初回入院のみ"
        Me.btn019BCP010F010.UseVisualStyleBackColor = True
        '
        'dgv024BCP010F010
        '
        Me.dgv024BCP010F010.AllowUserToAddRows = False
        Me.dgv024BCP010F010.AllowUserToDeleteRows = False
        Me.dgv024BCP010F010.AllowUserToResizeRows = False
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv024BCP010F010.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgv024BCP010F010.ColumnHeadersHeight = 21
        Me.dgv024BCP010F010.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.[DisableResizing]
        Me.dgv024BCP010F010.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c01024BCP010F010, Me.c02024BCP010F010, Me.c03024BCP010F010, Me.c04024BCP010F010, Me.c05024BCP010F010, Me.c06024BCP010F010, Me.c07024BCP010F010, Me.c08024BCP010F010, Me.c09024BCP010F010, Me.c10024BCP010F010, Me.c11024BCP010F010, Me.c12024BCP010F010, Me.c13024BCP010F010, Me.c14024BCP010F010, Me.c15024BCP010F010, Me.c16024BCP010F010, Me.c17024BCP010F010})
        Me.dgv024BCP010F010.EnableHeadersVisualStyles = False
        Me.dgv024BCP010F010.Location = New System.Drawing.Point(0, 157)
        Me.dgv024BCP010F010.MultiSelect = False
        Me.dgv024BCP010F010.Name = "dgv024BCP010F010"
        Me.dgv024BCP010F010.RowHeadersVisible = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv024BCP010F010.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv024BCP010F010.RowTemplate.Height = 21
        Me.dgv024BCP010F010.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv024BCP010F010.Size = New System.Drawing.Size(885, 507)
        Me.dgv024BCP010F010.TabIndex = 4
        '
        'c01024BCP010F010
        '
        Me.c01024BCP010F010.DataPropertyName = "SELECTED"
        Me.c01024BCP010F010.FalseValue = "0"
        Me.c01024BCP010F010.HeaderText = ""
        Me.c01024BCP010F010.IndeterminateValue = ""
        Me.c01024BCP010F010.Name = "c01024BCP010F010"
        Me.c01024BCP010F010.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c01024BCP010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c01024BCP010F010.TrueValue = "-1"
        Me.c01024BCP010F010.Width = 25
        '
        'c02024BCP010F010
        '
        Me.c02024BCP010F010.DataPropertyName = "PATIENT_NO"
        Me.c02024BCP010F010.HeaderText = "患者番号"
        Me.c02024BCP010F010.Name = "c02024BCP010F010"
        Me.c02024BCP010F010.ReadOnly = True
        Me.c02024BCP010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c02024BCP010F010.ToolTipText = "患者番号"
        Me.c02024BCP010F010.Width = 90
        '
        'c03024BCP010F010
        '
        Me.c03024BCP010F010.DataPropertyName = "HSP_HISTORY_NO"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c03024BCP010F010.DefaultCellStyle = DataGridViewCellStyle2
        Me.c03024BCP010F010.HeaderText = "入番"
        Me.c03024BCP010F010.Name = "c03024BCP010F010"
        Me.c03024BCP010F010.ReadOnly = True
        Me.c03024BCP010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c03024BCP010F010.ToolTipText = "入退院歴番号"
        Me.c03024BCP010F010.Width = 50
        '
        'c04024BCP010F010
        '
        Me.c04024BCP010F010.DataPropertyName = "CH_NO"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c04024BCP010F010.DefaultCellStyle = DataGridViewCellStyle3
        Me.c04024BCP010F010.HeaderText = "科番"
        Me.c04024BCP010F010.Name = "c04024BCP010F010"
        Me.c04024BCP010F010.ReadOnly = True
        Me.c04024BCP010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c04024BCP010F010.ToolTipText = "科歴番号"
        Me.c04024BCP010F010.Width = 50
        '
        'c05024BCP010F010
        '
        Me.c05024BCP010F010.DataPropertyName = "BYOREKI_NO"
        Me.c05024BCP010F010.HeaderText = "病歴番号"
        Me.c05024BCP010F010.Name = "c05024BCP010F010"
        Me.c05024BCP010F010.ReadOnly = True
        Me.c05024BCP010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c05024BCP010F010.ToolTipText = "病歴番号"
        Me.c05024BCP010F010.Width = 90
        '
        'c06024BCP010F010
        '
        Me.c06024BCP010F010.DataPropertyName = "PATIENT_NM"
        Me.c06024BCP010F010.HeaderText = "氏名"
        Me.c06024BCP010F010.Name = "c06024BCP010F010"
        Me.c06024BCP010F010.ReadOnly = True
        Me.c06024BCP010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c06024BCP010F010.ToolTipText = "氏名"
        Me.c06024BCP010F010.Width = 150
        '
        'c07024BCP010F010
        '
        Me.c07024BCP010F010.DataPropertyName = "DEPT_RNM"
        Me.c07024BCP010F010.HeaderText = "診療科"
        Me.c07024BCP010F010.Name = "c07024BCP010F010"
        Me.c07024BCP010F010.ReadOnly = True
        Me.c07024BCP010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c07024BCP010F010.ToolTipText = "診療科略称名"
        Me.c07024BCP010F010.Width = 70
        '
        'c08024BCP010F010
        '
        Me.c08024BCP010F010.DataPropertyName = "WARD_RNM"
        Me.c08024BCP010F010.HeaderText = "病棟"
        Me.c08024BCP010F010.Name = "c08024BCP010F010"
        Me.c08024BCP010F010.ReadOnly = True
        Me.c08024BCP010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c08024BCP010F010.ToolTipText = "病棟略称名"
        Me.c08024BCP010F010.Width = 70
        '
        'c09024BCP010F010
        '
        Me.c09024BCP010F010.DataPropertyName = "HSP_DT"
        Me.c09024BCP010F010.HeaderText = "入院日"
        Me.c09024BCP010F010.Name = "c09024BCP010F010"
        Me.c09024BCP010F010.ReadOnly = True
        Me.c09024BCP010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c09024BCP010F010.ToolTipText = "入院日"
        '
        'c10024BCP010F010
        '
        Me.c10024BCP010F010.DataPropertyName = "OUT_HSP_DT"
        Me.c10024BCP010F010.HeaderText = "退院日"
        Me.c10024BCP010F010.Name = "c10024BCP010F010"
        Me.c10024BCP010F010.ReadOnly = True
        Me.c10024BCP010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c10024BCP010F010.ToolTipText = "退院日"
        '
        'c11024BCP010F010
        '
        Me.c11024BCP010F010.DataPropertyName = "START_DT"
        Me.c11024BCP010F010.HeaderText = "開始日"
        Me.c11024BCP010F010.Name = "c11024BCP010F010"
        Me.c11024BCP010F010.ReadOnly = True
        Me.c11024BCP010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c11024BCP010F010.ToolTipText = "開始日"
        '
        'c12024BCP010F010
        '
        Me.c12024BCP010F010.DataPropertyName = "END_DT"
        Me.c12024BCP010F010.HeaderText = "終了日"
        Me.c12024BCP010F010.Name = "c12024BCP010F010"
        Me.c12024BCP010F010.ReadOnly = True
        Me.c12024BCP010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c12024BCP010F010.ToolTipText = "終了日"
        '
        'c13024BCP010F010
        '
        Me.c13024BCP010F010.DataPropertyName = "MNGSTATUS_NM"
        Me.c13024BCP010F010.HeaderText = "管理状況"
        Me.c13024BCP010F010.Name = "c13024BCP010F010"
        Me.c13024BCP010F010.ReadOnly = True
        Me.c13024BCP010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c13024BCP010F010.ToolTipText = "管理状況"
        Me.c13024BCP010F010.Width = 120
        '
        'c14024BCP010F010
        '
        Me.c14024BCP010F010.DataPropertyName = "DEPT_RNM_M"
        Me.c14024BCP010F010.HeaderText = "主科"
        Me.c14024BCP010F010.Name = "c14024BCP010F010"
        Me.c14024BCP010F010.ReadOnly = True
        Me.c14024BCP010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c14024BCP010F010.ToolTipText = "主科"
        Me.c14024BCP010F010.Width = 70
        '
        'c15024BCP010F010
        '
        Me.c15024BCP010F010.DataPropertyName = "WARD_RNM_M"
        Me.c15024BCP010F010.HeaderText = "主病棟"
        Me.c15024BCP010F010.Name = "c15024BCP010F010"
        Me.c15024BCP010F010.ReadOnly = True
        Me.c15024BCP010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c15024BCP010F010.ToolTipText = "主病棟"
        Me.c15024BCP010F010.Width = 70
        '
        'c16024BCP010F010
        '
        Me.c16024BCP010F010.DataPropertyName = "HSP_DT"
        Me.c16024BCP010F010.HeaderText = "入院日"
        Me.c16024BCP010F010.Name = "c16024BCP010F010"
        Me.c16024BCP010F010.ReadOnly = True
        Me.c16024BCP010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c16024BCP010F010.ToolTipText = "入院日"
        '
        'c17024BCP010F010
        '
        Me.c17024BCP010F010.DataPropertyName = "OUT_HSP_DT"
        Me.c17024BCP010F010.HeaderText = "退院日"
        Me.c17024BCP010F010.Name = "c17024BCP010F010"
        Me.c17024BCP010F010.ReadOnly = True
        Me.c17024BCP010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c17024BCP010F010.ToolTipText = "退院日"
        '
        'BCP010F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(885, 689)
        Me.Controls.Add(Me.dgv024BCP010F010)
        Me.Controls.Add(Me.btn019BCP010F010)
        Me.Controls.Add(Me.btn018BCP010F010)
        Me.Controls.Add(Me.btn017BCP010F010)
        Me.Controls.Add(Me.btn016BCP010F010)
        Me.Controls.Add(Me.btn015BCP010F010)
        Me.Controls.Add(Me.grp014BCP010F010)
        Me.Controls.Add(Me.lbl022BCP010F010)
        Me.Controls.Add(Me.lbl023BCP010F010)
        Me.Controls.Add(Me.lbl020BCP010F010)
        Me.Controls.Add(Me.lbl021BCP010F010)
        Me.Controls.Add(Me.btn010BCP010F010)
        Me.Controls.Add(Me.grp009BCP010F010)
        Me.Name = "BCP010F010"
        Me.Text = "バーコードラベル印刷"
        Me.Controls.SetChildIndex(Me.grp009BCP010F010, 0)
        Me.Controls.SetChildIndex(Me.btn010BCP010F010, 0)
        Me.Controls.SetChildIndex(Me.pnl001BCP000F010, 0)
        Me.Controls.SetChildIndex(Me.lbl021BCP010F010, 0)
        Me.Controls.SetChildIndex(Me.lbl020BCP010F010, 0)
        Me.Controls.SetChildIndex(Me.lbl023BCP010F010, 0)
        Me.Controls.SetChildIndex(Me.lbl022BCP010F010, 0)
        Me.Controls.SetChildIndex(Me.grp014BCP010F010, 0)
        Me.Controls.SetChildIndex(Me.btn015BCP010F010, 0)
        Me.Controls.SetChildIndex(Me.btn016BCP010F010, 0)
        Me.Controls.SetChildIndex(Me.btn017BCP010F010, 0)
        Me.Controls.SetChildIndex(Me.btn018BCP010F010, 0)
        Me.Controls.SetChildIndex(Me.btn019BCP010F010, 0)
        Me.Controls.SetChildIndex(Me.dgv024BCP010F010, 0)
        Me.pnl001BCP000F010.ResumeLayout(False)
        Me.pnl001BCP000F010.PerformLayout()
        CType(Me.pct003BCP000F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp009BCP010F010.ResumeLayout(False)
        Me.grp009BCP010F010.PerformLayout()
        Me.grp014BCP010F010.ResumeLayout(False)
        CType(Me.nud002BCP010F010, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud004BCP010F010, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv024BCP010F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn006BCP010F010 As System.Windows.Forms.Button
    Friend WithEvents grp009BCP010F010 As System.Windows.Forms.GroupBox
    Friend WithEvents btn007BCP010F010 As System.Windows.Forms.Button
    Friend WithEvents btn010BCP010F010 As System.Windows.Forms.Button
    Protected WithEvents lbl020BCP010F010 As System.Windows.Forms.Label
    Protected WithEvents lbl021BCP010F010 As System.Windows.Forms.Label
    Protected WithEvents lbl022BCP010F010 As System.Windows.Forms.Label
    Protected WithEvents lbl023BCP010F010 As System.Windows.Forms.Label
    Friend WithEvents grp014BCP010F010 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl001BCP010F010 As System.Windows.Forms.Label
    Friend WithEvents lbl003BCP010F010 As System.Windows.Forms.Label
    Friend WithEvents nud002BCP010F010 As XCM.BT_NumericUpDown
    Friend WithEvents nud004BCP010F010 As XCM.BT_NumericUpDown
    Friend WithEvents rdo013BCP010F010 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo012BCP010F010 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo011BCP010F010 As System.Windows.Forms.RadioButton
    Friend WithEvents btn015BCP010F010 As System.Windows.Forms.Button
    Friend WithEvents btn016BCP010F010 As System.Windows.Forms.Button
    Friend WithEvents btn017BCP010F010 As System.Windows.Forms.Button
    Friend WithEvents btn018BCP010F010 As System.Windows.Forms.Button
    Friend WithEvents btn019BCP010F010 As System.Windows.Forms.Button
    Friend WithEvents dgv024BCP010F010 As System.Windows.Forms.DataGridView
    Public WithEvents msk008BCP010F010 As XCM.BT_Mask
    Friend WithEvents btn005BCP010F010 As System.Windows.Forms.Button
    Friend WithEvents c01024BCP010F010 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents c02024BCP010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c03024BCP010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c04024BCP010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c05024BCP010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c06024BCP010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c07024BCP010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c08024BCP010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c09024BCP010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c10024BCP010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c11024BCP010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c12024BCP010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c13024BCP010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c14024BCP010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c15024BCP010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c16024BCP010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c17024BCP010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
