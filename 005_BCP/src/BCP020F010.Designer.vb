<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BCP020F010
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btn009BCP020F010 = New System.Windows.Forms.Button()
        Me.btn008BCP020F010 = New System.Windows.Forms.Button()
        Me.btn013BCP020F010 = New System.Windows.Forms.Button()
        Me.msk014BCP020F010 = New XCM.BT_Mask()
        Me.btn015BCP020F010 = New System.Windows.Forms.Button()
        Me.lbl021BCP020F010 = New System.Windows.Forms.Label()
        Me.lbl022BCP020F010 = New System.Windows.Forms.Label()
        Me.lbl023BCP020F010 = New System.Windows.Forms.Label()
        Me.lbl024BCP020F010 = New System.Windows.Forms.Label()
        Me.lbl004BCP020F010 = New System.Windows.Forms.Label()
        Me.lbl006BCP020F010 = New System.Windows.Forms.Label()
        Me.nud005BCP020F010 = New XCM.BT_NumericUpDown()
        Me.nud007BCP020F010 = New XCM.BT_NumericUpDown()
        Me.btn016BCP020F010 = New System.Windows.Forms.Button()
        Me.btn017BCP020F010 = New System.Windows.Forms.Button()
        Me.btn019BCP020F010 = New System.Windows.Forms.Button()
        Me.btn020BCP020F010 = New System.Windows.Forms.Button()
        Me.dgv025BCP020F010 = New System.Windows.Forms.DataGridView()
        Me.c01025BCP020F010 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.c02025BCP020F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c03025BCP020F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c04025BCP020F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c05025BCP020F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c06025BCP020F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c07025BCP020F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmb002BCP020F010 = New XCM.BT_MultiComboBox()
        Me.cmb011BCP020F010 = New XCM.BT_MultiComboBox()
        Me.lbl012BCP020F010 = New System.Windows.Forms.Label()
        Me.lbl003BCP020F010 = New System.Windows.Forms.Label()
        Me.chk010BCP020F010 = New System.Windows.Forms.CheckBox()
        Me.lbl001BCP020F010 = New System.Windows.Forms.Label()
        Me.btn018BCP020F010 = New System.Windows.Forms.Button()
        Me.pnl001BCP000F010.SuspendLayout()
        CType(Me.pct003BCP000F010, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud005BCP020F010, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud007BCP020F010, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv025BCP020F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl002BCP000F010
        '
        Me.lbl002BCP000F010.Size = New System.Drawing.Size(289, 35)
        Me.lbl002BCP000F010.TabIndex = 0
        Me.lbl002BCP000F010.Text = "ﾊﾞｰｺｰﾄﾞ印刷(貸出)"
        '
        'pnl001BCP000F010
        '
        Me.pnl001BCP000F010.Controls.Add(Me.lbl001BCP020F010)
        Me.pnl001BCP000F010.Controls.Add(Me.lbl004BCP020F010)
        Me.pnl001BCP000F010.Controls.Add(Me.btn008BCP020F010)
        Me.pnl001BCP000F010.Controls.Add(Me.lbl006BCP020F010)
        Me.pnl001BCP000F010.Controls.Add(Me.btn009BCP020F010)
        Me.pnl001BCP000F010.Controls.Add(Me.nud007BCP020F010)
        Me.pnl001BCP000F010.Controls.Add(Me.cmb002BCP020F010)
        Me.pnl001BCP000F010.Controls.Add(Me.nud005BCP020F010)
        Me.pnl001BCP000F010.Controls.Add(Me.lbl003BCP020F010)
        Me.pnl001BCP000F010.Size = New System.Drawing.Size(786, 55)
        Me.pnl001BCP000F010.TabIndex = 3
        Me.pnl001BCP000F010.Controls.SetChildIndex(Me.lbl003BCP020F010, 0)
        Me.pnl001BCP000F010.Controls.SetChildIndex(Me.nud005BCP020F010, 0)
        Me.pnl001BCP000F010.Controls.SetChildIndex(Me.cmb002BCP020F010, 0)
        Me.pnl001BCP000F010.Controls.SetChildIndex(Me.nud007BCP020F010, 0)
        Me.pnl001BCP000F010.Controls.SetChildIndex(Me.btn009BCP020F010, 0)
        Me.pnl001BCP000F010.Controls.SetChildIndex(Me.lbl006BCP020F010, 0)
        Me.pnl001BCP000F010.Controls.SetChildIndex(Me.btn008BCP020F010, 0)
        Me.pnl001BCP000F010.Controls.SetChildIndex(Me.lbl004BCP020F010, 0)
        Me.pnl001BCP000F010.Controls.SetChildIndex(Me.pct003BCP000F010, 0)
        Me.pnl001BCP000F010.Controls.SetChildIndex(Me.lbl002BCP000F010, 0)
        Me.pnl001BCP000F010.Controls.SetChildIndex(Me.btn004BCP000F010, 0)
        Me.pnl001BCP000F010.Controls.SetChildIndex(Me.lbl001BCP020F010, 0)
        '
        'btn004BCP000F010
        '
        Me.btn004BCP000F010.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btn004BCP000F010.Location = New System.Drawing.Point(695, 8)
        Me.btn004BCP000F010.TabIndex = 15
        Me.btn004BCP000F010.Text = "終了" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F12)"
        '
        'pct003BCP000F010
        '
        Me.pct003BCP000F010.Size = New System.Drawing.Size(289, 35)
        '
        'btn009BCP020F010
        '
        Me.btn009BCP020F010.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btn009BCP020F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn009BCP020F010.Location = New System.Drawing.Point(604, 8)
        Me.btn009BCP020F010.Margin = New System.Windows.Forms.Padding(3, 7, 3, 3)
        Me.btn009BCP020F010.Name = "btn009BCP020F010"
        Me.btn009BCP020F010.Size = New System.Drawing.Size(85, 40)
        Me.btn009BCP020F010.TabIndex = 0
        Me.btn009BCP020F010.TabStop = False
        Me.btn009BCP020F010.Text = "印刷" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&P)"
        Me.btn009BCP020F010.UseVisualStyleBackColor = True
        '
        'btn008BCP020F010
        '
        Me.btn008BCP020F010.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btn008BCP020F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn008BCP020F010.Location = New System.Drawing.Point(513, 8)
        Me.btn008BCP020F010.Margin = New System.Windows.Forms.Padding(3, 7, 3, 3)
        Me.btn008BCP020F010.Name = "btn008BCP020F010"
        Me.btn008BCP020F010.Size = New System.Drawing.Size(85, 40)
        Me.btn008BCP020F010.TabIndex = 0
        Me.btn008BCP020F010.TabStop = False
        Me.btn008BCP020F010.Text = "ﾌﾟﾚﾋﾞｭｰ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&L)"
        Me.btn008BCP020F010.UseVisualStyleBackColor = True
        '
        'btn013BCP020F010
        '
        Me.btn013BCP020F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn013BCP020F010.ForeColor = System.Drawing.Color.Blue
        Me.btn013BCP020F010.Location = New System.Drawing.Point(313, 72)
        Me.btn013BCP020F010.Name = "btn013BCP020F010"
        Me.btn013BCP020F010.Size = New System.Drawing.Size(85, 23)
        Me.btn013BCP020F010.TabIndex = 0
        Me.btn013BCP020F010.TabStop = False
        Me.btn013BCP020F010.Text = "患者番号"
        Me.btn013BCP020F010.UseVisualStyleBackColor = True
        '
        'msk014BCP020F010
        '
        Me.msk014BCP020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msk014BCP020F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.msk014BCP020F010.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.msk014BCP020F010.Location = New System.Drawing.Point(404, 72)
        Me.msk014BCP020F010.Mask = "9999999999"
        Me.msk014BCP020F010.Name = "msk014BCP020F010"
        Me.msk014BCP020F010.ResetOnSpace = False
        Me.msk014BCP020F010.Size = New System.Drawing.Size(89, 22)
        Me.msk014BCP020F010.TabIndex = 1
        Me.msk014BCP020F010.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btn015BCP020F010
        '
        Me.btn015BCP020F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn015BCP020F010.Location = New System.Drawing.Point(604, 65)
        Me.btn015BCP020F010.Margin = New System.Windows.Forms.Padding(3, 7, 3, 3)
        Me.btn015BCP020F010.Name = "btn015BCP020F010"
        Me.btn015BCP020F010.Size = New System.Drawing.Size(85, 40)
        Me.btn015BCP020F010.TabIndex = 0
        Me.btn015BCP020F010.TabStop = False
        Me.btn015BCP020F010.Text = "詳細検索" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&W)"
        Me.btn015BCP020F010.UseVisualStyleBackColor = True
        '
        'lbl021BCP020F010
        '
        Me.lbl021BCP020F010.AutoEllipsis = True
        Me.lbl021BCP020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl021BCP020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl021BCP020F010.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl021BCP020F010.Location = New System.Drawing.Point(597, 116)
        Me.lbl021BCP020F010.Name = "lbl021BCP020F010"
        Me.lbl021BCP020F010.Size = New System.Drawing.Size(71, 23)
        Me.lbl021BCP020F010.TabIndex = 0
        Me.lbl021BCP020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl022BCP020F010
        '
        Me.lbl022BCP020F010.AutoSize = True
        Me.lbl022BCP020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl022BCP020F010.ForeColor = System.Drawing.Color.Black
        Me.lbl022BCP020F010.Location = New System.Drawing.Point(669, 120)
        Me.lbl022BCP020F010.Name = "lbl022BCP020F010"
        Me.lbl022BCP020F010.Size = New System.Drawing.Size(15, 15)
        Me.lbl022BCP020F010.TabIndex = 0
        Me.lbl022BCP020F010.Text = "/"
        '
        'lbl023BCP020F010
        '
        Me.lbl023BCP020F010.AutoEllipsis = True
        Me.lbl023BCP020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl023BCP020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl023BCP020F010.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl023BCP020F010.Location = New System.Drawing.Point(685, 116)
        Me.lbl023BCP020F010.Name = "lbl023BCP020F010"
        Me.lbl023BCP020F010.Size = New System.Drawing.Size(71, 23)
        Me.lbl023BCP020F010.TabIndex = 0
        Me.lbl023BCP020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl024BCP020F010
        '
        Me.lbl024BCP020F010.AutoSize = True
        Me.lbl024BCP020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl024BCP020F010.ForeColor = System.Drawing.Color.Black
        Me.lbl024BCP020F010.Location = New System.Drawing.Point(756, 120)
        Me.lbl024BCP020F010.Name = "lbl024BCP020F010"
        Me.lbl024BCP020F010.Size = New System.Drawing.Size(23, 15)
        Me.lbl024BCP020F010.TabIndex = 0
        Me.lbl024BCP020F010.Text = "件"
        '
        'lbl004BCP020F010
        '
        Me.lbl004BCP020F010.AutoSize = True
        Me.lbl004BCP020F010.ForeColor = System.Drawing.Color.White
        Me.lbl004BCP020F010.Location = New System.Drawing.Point(308, 31)
        Me.lbl004BCP020F010.Name = "lbl004BCP020F010"
        Me.lbl004BCP020F010.Size = New System.Drawing.Size(39, 15)
        Me.lbl004BCP020F010.TabIndex = 0
        Me.lbl004BCP020F010.Text = "空白"
        '
        'lbl006BCP020F010
        '
        Me.lbl006BCP020F010.AutoSize = True
        Me.lbl006BCP020F010.ForeColor = System.Drawing.Color.White
        Me.lbl006BCP020F010.Location = New System.Drawing.Point(403, 32)
        Me.lbl006BCP020F010.Name = "lbl006BCP020F010"
        Me.lbl006BCP020F010.Size = New System.Drawing.Size(39, 15)
        Me.lbl006BCP020F010.TabIndex = 0
        Me.lbl006BCP020F010.Text = "部数"
        '
        'nud005BCP020F010
        '
        Me.nud005BCP020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.nud005BCP020F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.nud005BCP020F010.Location = New System.Drawing.Point(353, 29)
        Me.nud005BCP020F010.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nud005BCP020F010.Name = "nud005BCP020F010"
        Me.nud005BCP020F010.Size = New System.Drawing.Size(44, 22)
        Me.nud005BCP020F010.TabIndex = 3
        Me.nud005BCP020F010.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud005BCP020F010.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'nud007BCP020F010
        '
        Me.nud007BCP020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.nud007BCP020F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.nud007BCP020F010.Location = New System.Drawing.Point(448, 29)
        Me.nud007BCP020F010.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nud007BCP020F010.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud007BCP020F010.Name = "nud007BCP020F010"
        Me.nud007BCP020F010.Size = New System.Drawing.Size(46, 22)
        Me.nud007BCP020F010.TabIndex = 4
        Me.nud007BCP020F010.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud007BCP020F010.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btn016BCP020F010
        '
        Me.btn016BCP020F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn016BCP020F010.ForeColor = System.Drawing.Color.Black
        Me.btn016BCP020F010.Location = New System.Drawing.Point(6, 117)
        Me.btn016BCP020F010.Name = "btn016BCP020F010"
        Me.btn016BCP020F010.Size = New System.Drawing.Size(114, 23)
        Me.btn016BCP020F010.TabIndex = 0
        Me.btn016BCP020F010.TabStop = False
        Me.btn016BCP020F010.Text = "全選択"
        Me.btn016BCP020F010.UseVisualStyleBackColor = True
        '
        'btn017BCP020F010
        '
        Me.btn017BCP020F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn017BCP020F010.ForeColor = System.Drawing.Color.Black
        Me.btn017BCP020F010.Location = New System.Drawing.Point(120, 117)
        Me.btn017BCP020F010.Name = "btn017BCP020F010"
        Me.btn017BCP020F010.Size = New System.Drawing.Size(114, 23)
        Me.btn017BCP020F010.TabIndex = 0
        Me.btn017BCP020F010.TabStop = False
        Me.btn017BCP020F010.Text = "全解除"
        Me.btn017BCP020F010.UseVisualStyleBackColor = True
        '
        'btn019BCP020F010
        '
        Me.btn019BCP020F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn019BCP020F010.ForeColor = System.Drawing.Color.Black
        Me.btn019BCP020F010.Location = New System.Drawing.Point(348, 117)
        Me.btn019BCP020F010.Name = "btn019BCP020F010"
        Me.btn019BCP020F010.Size = New System.Drawing.Size(114, 23)
        Me.btn019BCP020F010.TabIndex = 0
        Me.btn019BCP020F010.TabStop = False
        Me.btn019BCP020F010.Text = "選択外クリア"
        Me.btn019BCP020F010.UseVisualStyleBackColor = True
        '
        'btn020BCP020F010
        '
        Me.btn020BCP020F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn020BCP020F010.ForeColor = System.Drawing.Color.Black
        Me.btn020BCP020F010.Location = New System.Drawing.Point(462, 117)
        Me.btn020BCP020F010.Name = "btn020BCP020F010"
        Me.btn020BCP020F010.Size = New System.Drawing.Size(114, 23)
        Me.btn020BCP020F010.TabIndex = 0
        Me.btn020BCP020F010.TabStop = False
        Me.btn020BCP020F010.Text = "全クリア"
        Me.btn020BCP020F010.UseVisualStyleBackColor = True
        '
        'dgv025BCP020F010
        '
        Me.dgv025BCP020F010.AllowUserToAddRows = False
        Me.dgv025BCP020F010.AllowUserToDeleteRows = False
        Me.dgv025BCP020F010.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv025BCP020F010.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv025BCP020F010.ColumnHeadersHeight = 21
        Me.dgv025BCP020F010.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv025BCP020F010.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c01025BCP020F010, Me.c02025BCP020F010, Me.c03025BCP020F010, Me.c04025BCP020F010, Me.c05025BCP020F010, Me.c06025BCP020F010, Me.c07025BCP020F010})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv025BCP020F010.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgv025BCP020F010.EnableHeadersVisualStyles = False
        Me.dgv025BCP020F010.Location = New System.Drawing.Point(7, 144)
        Me.dgv025BCP020F010.MultiSelect = False
        Me.dgv025BCP020F010.Name = "dgv025BCP020F010"
        Me.dgv025BCP020F010.RowHeadersVisible = False
        Me.dgv025BCP020F010.RowTemplate.Height = 21
        Me.dgv025BCP020F010.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv025BCP020F010.Size = New System.Drawing.Size(774, 520)
        Me.dgv025BCP020F010.TabIndex = 2
        '
        'c01025BCP020F010
        '
        Me.c01025BCP020F010.DataPropertyName = "SELECTED"
        Me.c01025BCP020F010.FalseValue = "0"
        Me.c01025BCP020F010.Frozen = True
        Me.c01025BCP020F010.HeaderText = ""
        Me.c01025BCP020F010.IndeterminateValue = ""
        Me.c01025BCP020F010.Name = "c01025BCP020F010"
        Me.c01025BCP020F010.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c01025BCP020F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c01025BCP020F010.TrueValue = "-1"
        Me.c01025BCP020F010.Width = 25
        '
        'c02025BCP020F010
        '
        Me.c02025BCP020F010.DataPropertyName = "MNGITEM_RNM"
        Me.c02025BCP020F010.HeaderText = "物"
        Me.c02025BCP020F010.Name = "c02025BCP020F010"
        Me.c02025BCP020F010.ReadOnly = True
        Me.c02025BCP020F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c02025BCP020F010.ToolTipText = "管理物"
        Me.c02025BCP020F010.Width = 68
        '
        'c03025BCP020F010
        '
        Me.c03025BCP020F010.DataPropertyName = "DIV1_RNM"
        Me.c03025BCP020F010.HeaderText = "区分１"
        Me.c03025BCP020F010.Name = "c03025BCP020F010"
        Me.c03025BCP020F010.ReadOnly = True
        Me.c03025BCP020F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c03025BCP020F010.ToolTipText = "区分１タイトル"
        Me.c03025BCP020F010.Width = 88
        '
        'c04025BCP020F010
        '
        Me.c04025BCP020F010.DataPropertyName = "DIV2_RNM"
        Me.c04025BCP020F010.HeaderText = "区分２"
        Me.c04025BCP020F010.Name = "c04025BCP020F010"
        Me.c04025BCP020F010.ReadOnly = True
        Me.c04025BCP020F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c04025BCP020F010.ToolTipText = "区分２タイトル"
        Me.c04025BCP020F010.Width = 88
        '
        'c05025BCP020F010
        '
        Me.c05025BCP020F010.DataPropertyName = "PATIENT_NO"
        Me.c05025BCP020F010.HeaderText = "患者番号"
        Me.c05025BCP020F010.Name = "c05025BCP020F010"
        Me.c05025BCP020F010.ReadOnly = True
        Me.c05025BCP020F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c05025BCP020F010.ToolTipText = "患者番号"
        Me.c05025BCP020F010.Width = 88
        '
        'c06025BCP020F010
        '
        Me.c06025BCP020F010.DataPropertyName = "PATIENT_NM"
        Me.c06025BCP020F010.HeaderText = "氏名"
        Me.c06025BCP020F010.Name = "c06025BCP020F010"
        Me.c06025BCP020F010.ReadOnly = True
        Me.c06025BCP020F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c06025BCP020F010.ToolTipText = "氏名"
        Me.c06025BCP020F010.Width = 150
        '
        'c07025BCP020F010
        '
        Me.c07025BCP020F010.DataPropertyName = "MNGSTATUS_RNM"
        Me.c07025BCP020F010.HeaderText = "管理状況"
        Me.c07025BCP020F010.Name = "c07025BCP020F010"
        Me.c07025BCP020F010.ReadOnly = True
        Me.c07025BCP020F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c07025BCP020F010.ToolTipText = "管理状況"
        Me.c07025BCP020F010.Width = 120
        '
        'cmb002BCP020F010
        '
        Me.cmb002BCP020F010.ColWidths = New String() {"2", "20"}
        Me.cmb002BCP020F010.DisplayMember = "PTN_CD"
        Me.cmb002BCP020F010.DisplayMemberEx = "PTN_NM"
        Me.cmb002BCP020F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb002BCP020F010.DropDownWidth = 208
        Me.cmb002BCP020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb002BCP020F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb002BCP020F010.LinkControl = "lbl003BCP020F010"
        Me.cmb002BCP020F010.Location = New System.Drawing.Point(353, 4)
        Me.cmb002BCP020F010.MaxLength = 1
        Me.cmb002BCP020F010.Name = "cmb002BCP020F010"
        Me.cmb002BCP020F010.Size = New System.Drawing.Size(44, 23)
        Me.cmb002BCP020F010.TabIndex = 1
        Me.cmb002BCP020F010.ValueMember = "PTN_CD"
        '
        'cmb011BCP020F010
        '
        Me.cmb011BCP020F010.ColWidths = New String() {"2", "14"}
        Me.cmb011BCP020F010.DisplayMember = "MNGITEM_CD"
        Me.cmb011BCP020F010.DisplayMemberEx = "MNGITEM_NM"
        Me.cmb011BCP020F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb011BCP020F010.DropDownWidth = 208
        Me.cmb011BCP020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb011BCP020F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb011BCP020F010.Items.AddRange(New Object() {"01", "02"})
        Me.cmb011BCP020F010.LinkControl = "lbl012BCP020F010"
        Me.cmb011BCP020F010.Location = New System.Drawing.Point(102, 72)
        Me.cmb011BCP020F010.MaxLength = 2
        Me.cmb011BCP020F010.Name = "cmb011BCP020F010"
        Me.cmb011BCP020F010.Size = New System.Drawing.Size(42, 23)
        Me.cmb011BCP020F010.TabIndex = 5
        Me.cmb011BCP020F010.ValueMember = "MNGITEM_CD"
        '
        'lbl012BCP020F010
        '
        Me.lbl012BCP020F010.AutoEllipsis = True
        Me.lbl012BCP020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl012BCP020F010.Location = New System.Drawing.Point(147, 71)
        Me.lbl012BCP020F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl012BCP020F010.Name = "lbl012BCP020F010"
        Me.lbl012BCP020F010.Size = New System.Drawing.Size(119, 23)
        Me.lbl012BCP020F010.TabIndex = 0
        Me.lbl012BCP020F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl003BCP020F010
        '
        Me.lbl003BCP020F010.AutoEllipsis = True
        Me.lbl003BCP020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl003BCP020F010.Location = New System.Drawing.Point(399, 4)
        Me.lbl003BCP020F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl003BCP020F010.Name = "lbl003BCP020F010"
        Me.lbl003BCP020F010.Size = New System.Drawing.Size(104, 23)
        Me.lbl003BCP020F010.TabIndex = 0
        Me.lbl003BCP020F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk010BCP020F010
        '
        Me.chk010BCP020F010.Location = New System.Drawing.Point(22, 74)
        Me.chk010BCP020F010.Name = "chk010BCP020F010"
        Me.chk010BCP020F010.Size = New System.Drawing.Size(74, 19)
        Me.chk010BCP020F010.TabIndex = 4
        Me.chk010BCP020F010.Text = "管理物"
        Me.chk010BCP020F010.UseVisualStyleBackColor = True
        '
        'lbl001BCP020F010
        '
        Me.lbl001BCP020F010.AutoSize = True
        Me.lbl001BCP020F010.ForeColor = System.Drawing.Color.White
        Me.lbl001BCP020F010.Location = New System.Drawing.Point(308, 9)
        Me.lbl001BCP020F010.Name = "lbl001BCP020F010"
        Me.lbl001BCP020F010.Size = New System.Drawing.Size(39, 15)
        Me.lbl001BCP020F010.TabIndex = 0
        Me.lbl001BCP020F010.Text = "種類"
        '
        'btn018BCP020F010
        '
        Me.btn018BCP020F010.Location = New System.Drawing.Point(234, 117)
        Me.btn018BCP020F010.Name = "btn018BCP020F010"
        Me.btn018BCP020F010.Size = New System.Drawing.Size(114, 23)
        Me.btn018BCP020F010.TabIndex = 8
        Me.btn018BCP020F010.TabStop = False
        Me.btn018BCP020F010.Text = "並べ替え"
        Me.btn018BCP020F010.UseVisualStyleBackColor = True
        '
        'BCP020F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(786, 689)
        Me.Controls.Add(Me.btn018BCP020F010)
        Me.Controls.Add(Me.dgv025BCP020F010)
        Me.Controls.Add(Me.btn013BCP020F010)
        Me.Controls.Add(Me.cmb011BCP020F010)
        Me.Controls.Add(Me.chk010BCP020F010)
        Me.Controls.Add(Me.lbl012BCP020F010)
        Me.Controls.Add(Me.btn020BCP020F010)
        Me.Controls.Add(Me.msk014BCP020F010)
        Me.Controls.Add(Me.btn019BCP020F010)
        Me.Controls.Add(Me.btn017BCP020F010)
        Me.Controls.Add(Me.btn016BCP020F010)
        Me.Controls.Add(Me.lbl021BCP020F010)
        Me.Controls.Add(Me.btn015BCP020F010)
        Me.Controls.Add(Me.lbl024BCP020F010)
        Me.Controls.Add(Me.lbl023BCP020F010)
        Me.Controls.Add(Me.lbl022BCP020F010)
        Me.Name = "BCP020F010"
        Me.Text = "バーコード印刷(貸出管理)"
        Me.Title = "ﾊﾞｰｺｰﾄﾞ印刷(貸出)"
        Me.Controls.SetChildIndex(Me.lbl022BCP020F010, 0)
        Me.Controls.SetChildIndex(Me.lbl023BCP020F010, 0)
        Me.Controls.SetChildIndex(Me.lbl024BCP020F010, 0)
        Me.Controls.SetChildIndex(Me.btn015BCP020F010, 0)
        Me.Controls.SetChildIndex(Me.lbl021BCP020F010, 0)
        Me.Controls.SetChildIndex(Me.btn016BCP020F010, 0)
        Me.Controls.SetChildIndex(Me.btn017BCP020F010, 0)
        Me.Controls.SetChildIndex(Me.btn019BCP020F010, 0)
        Me.Controls.SetChildIndex(Me.msk014BCP020F010, 0)
        Me.Controls.SetChildIndex(Me.btn020BCP020F010, 0)
        Me.Controls.SetChildIndex(Me.lbl012BCP020F010, 0)
        Me.Controls.SetChildIndex(Me.chk010BCP020F010, 0)
        Me.Controls.SetChildIndex(Me.cmb011BCP020F010, 0)
        Me.Controls.SetChildIndex(Me.btn013BCP020F010, 0)
        Me.Controls.SetChildIndex(Me.dgv025BCP020F010, 0)
        Me.Controls.SetChildIndex(Me.pnl001BCP000F010, 0)
        Me.Controls.SetChildIndex(Me.btn018BCP020F010, 0)
        Me.pnl001BCP000F010.ResumeLayout(False)
        Me.pnl001BCP000F010.PerformLayout()
        CType(Me.pct003BCP000F010, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud005BCP020F010, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud007BCP020F010, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv025BCP020F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn009BCP020F010 As System.Windows.Forms.Button
    Friend WithEvents btn013BCP020F010 As System.Windows.Forms.Button
    Friend WithEvents btn015BCP020F010 As System.Windows.Forms.Button
    Protected WithEvents lbl021BCP020F010 As System.Windows.Forms.Label
    Protected WithEvents lbl022BCP020F010 As System.Windows.Forms.Label
    Protected WithEvents lbl023BCP020F010 As System.Windows.Forms.Label
    Protected WithEvents lbl024BCP020F010 As System.Windows.Forms.Label
    Friend WithEvents lbl004BCP020F010 As System.Windows.Forms.Label
    Friend WithEvents lbl006BCP020F010 As System.Windows.Forms.Label
    Friend WithEvents nud005BCP020F010 As XCM.BT_NumericUpDown
    Friend WithEvents nud007BCP020F010 As XCM.BT_NumericUpDown
    Friend WithEvents btn016BCP020F010 As System.Windows.Forms.Button
    Friend WithEvents btn017BCP020F010 As System.Windows.Forms.Button
    Friend WithEvents btn019BCP020F010 As System.Windows.Forms.Button
    Friend WithEvents btn020BCP020F010 As System.Windows.Forms.Button
    Friend WithEvents dgv025BCP020F010 As System.Windows.Forms.DataGridView
    Public WithEvents msk014BCP020F010 As XCM.BT_Mask
    Friend WithEvents btn008BCP020F010 As System.Windows.Forms.Button
    Friend WithEvents cmb011BCP020F010 As XCM.BT_MultiComboBox
    Friend WithEvents lbl012BCP020F010 As System.Windows.Forms.Label
    Friend WithEvents lbl003BCP020F010 As System.Windows.Forms.Label
    Friend WithEvents chk010BCP020F010 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl001BCP020F010 As System.Windows.Forms.Label
    Friend WithEvents btn018BCP020F010 As System.Windows.Forms.Button
    Friend WithEvents cmb002BCP020F010 As XCM.BT_MultiComboBox
    Friend WithEvents c01025BCP020F010 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents c02025BCP020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c03025BCP020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c04025BCP020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c05025BCP020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c06025BCP020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c07025BCP020F010 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
