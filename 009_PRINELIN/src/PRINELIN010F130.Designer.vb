<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PRINELIN010F130
    Inherits PRINELIN.PRINELIN000F010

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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.dgv008PRINELIN010F130 = New System.Windows.Forms.DataGridView
        Me.lbl001PRINELIN010F130 = New System.Windows.Forms.Label
        Me.lbl002PRINELIN010F130 = New System.Windows.Forms.Label
        Me.btn007PRINELIN010F130 = New System.Windows.Forms.Button
        Me.lbl004PRINELIN010F130 = New System.Windows.Forms.Label
        Me.lbl003PRINELIN010F130 = New System.Windows.Forms.Label
        Me.lbl006PRINELIN010F130 = New System.Windows.Forms.Label
        Me.lbl005PRINELIN010F130 = New System.Windows.Forms.Label
        Me.c01008PRINELIN010F130 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c02008PRINELIN010F130 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c03008PRINELIN010F130 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c04008PRINELIN010F130 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c05008PRINELIN010F130 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c09008PRINELIN010F130 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c10008PRINELIN010F130 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c06008PRINELIN010F130 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c07008PRINELIN010F130 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c08008PRINELIN010F130 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c11008PRINELIN010F130 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c12008PRINELIN010F130 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c13008PRINELIN010F130 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c14008PRINELIN010F130 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c15008PRINELIN010F130 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.c16008PRINELIN010F130 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.c17008PRINELIN010F130 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.c18008PRINELIN010F130 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.c19008PRINELIN010F130 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c20008PRINELIN010F130 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c21008PRINELIN010F130 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.c22008PRINELIN010F130 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c23008PRINELIN010F130 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c24008PRINELIN010F130 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c25008PRINELIN010F130 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c26008PRINELIN010F130 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c27008PRINELIN010F130 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c28008PRINELIN010F130 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c29008PRINELIN010F130 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c30008PRINELIN010F130 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c31008PRINELIN010F130 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c32008PRINELIN010F130 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c33008PRINELIN010F130 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c34008PRINELIN010F130 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c35008PRINELIN010F130 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c36008PRINELIN010F130 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c37008PRINELIN010F130 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c38008PRINELIN010F130 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c39008PRINELIN010F130 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.c40008PRINELIN010F130 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.c41008PRINELIN010F130 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c42008PRINELIN010F130 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c43008PRINELIN010F130 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pnl001PRINELIN000F010.SuspendLayout()
        CType(Me.dgv008PRINELIN010F130, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn006PRINELIN000F010
        '
        Me.btn006PRINELIN000F010.Location = New System.Drawing.Point(906, -6)
        Me.btn006PRINELIN000F010.Margin = New System.Windows.Forms.Padding(8, 3, 8, 3)
        Me.btn006PRINELIN000F010.TabIndex = 999
        Me.btn006PRINELIN000F010.TabStop = False
        Me.btn006PRINELIN000F010.Text = ""
        Me.btn006PRINELIN000F010.Visible = False
        '
        'btn003PRINELIN000F010
        '
        Me.btn003PRINELIN000F010.Location = New System.Drawing.Point(-9021, -7)
        Me.btn003PRINELIN000F010.Margin = New System.Windows.Forms.Padding(8, 3, 8, 3)
        '
        'btn004PRINELIN000F010
        '
        Me.btn004PRINELIN000F010.Location = New System.Drawing.Point(-8926, -7)
        Me.btn004PRINELIN000F010.Margin = New System.Windows.Forms.Padding(8, 3, 8, 3)
        '
        'btn005PRINELIN000F010
        '
        Me.btn005PRINELIN000F010.Location = New System.Drawing.Point(-8831, -7)
        Me.btn005PRINELIN000F010.Margin = New System.Windows.Forms.Padding(8, 3, 8, 3)
        '
        'btn007PRINELIN000F010
        '
        Me.btn007PRINELIN000F010.CausesValidation = False
        Me.btn007PRINELIN000F010.Location = New System.Drawing.Point(980, 3)
        Me.btn007PRINELIN000F010.TabIndex = 0
        Me.btn007PRINELIN000F010.TabStop = False
        Me.btn007PRINELIN000F010.Text = "閉じる(F12)"
        '
        'lbl002PRINELIN000F010
        '
        Me.lbl002PRINELIN000F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!)
        Me.lbl002PRINELIN000F010.Size = New System.Drawing.Size(288, 26)
        Me.lbl002PRINELIN000F010.Text = "貸 出 準 備 明 細 一 覧"
        '
        'pnl001PRINELIN000F010
        '
        Me.pnl001PRINELIN000F010.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnl001PRINELIN000F010.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl001PRINELIN000F010.Location = New System.Drawing.Point(2, 2)
        Me.pnl001PRINELIN000F010.Size = New System.Drawing.Size(1098, 35)
        Me.pnl001PRINELIN000F010.TabIndex = 1
        '
        'dgv008PRINELIN010F130
        '
        Me.dgv008PRINELIN010F130.AllowUserToAddRows = False
        Me.dgv008PRINELIN010F130.AllowUserToDeleteRows = False
        Me.dgv008PRINELIN010F130.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv008PRINELIN010F130.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv008PRINELIN010F130.ColumnHeadersHeight = 21
        Me.dgv008PRINELIN010F130.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv008PRINELIN010F130.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c01008PRINELIN010F130, Me.c02008PRINELIN010F130, Me.c03008PRINELIN010F130, Me.c04008PRINELIN010F130, Me.c05008PRINELIN010F130, Me.c09008PRINELIN010F130, Me.c10008PRINELIN010F130, Me.c06008PRINELIN010F130, Me.c07008PRINELIN010F130, Me.c08008PRINELIN010F130, Me.c11008PRINELIN010F130, Me.c12008PRINELIN010F130, Me.c13008PRINELIN010F130, Me.c14008PRINELIN010F130, Me.c15008PRINELIN010F130, Me.c16008PRINELIN010F130, Me.c17008PRINELIN010F130, Me.c18008PRINELIN010F130, Me.c19008PRINELIN010F130, Me.c20008PRINELIN010F130, Me.c21008PRINELIN010F130, Me.c22008PRINELIN010F130, Me.c23008PRINELIN010F130, Me.c24008PRINELIN010F130, Me.c25008PRINELIN010F130, Me.c26008PRINELIN010F130, Me.c27008PRINELIN010F130, Me.c28008PRINELIN010F130, Me.c29008PRINELIN010F130, Me.c30008PRINELIN010F130, Me.c31008PRINELIN010F130, Me.c32008PRINELIN010F130, Me.c33008PRINELIN010F130, Me.c34008PRINELIN010F130, Me.c35008PRINELIN010F130, Me.c36008PRINELIN010F130, Me.c37008PRINELIN010F130, Me.c38008PRINELIN010F130, Me.c39008PRINELIN010F130, Me.c40008PRINELIN010F130, Me.c41008PRINELIN010F130, Me.c42008PRINELIN010F130, Me.c43008PRINELIN010F130})
        Me.dgv008PRINELIN010F130.EnableHeadersVisualStyles = False
        Me.dgv008PRINELIN010F130.Location = New System.Drawing.Point(5, 63)
        Me.dgv008PRINELIN010F130.MultiSelect = False
        Me.dgv008PRINELIN010F130.Name = "dgv008PRINELIN010F130"
        Me.dgv008PRINELIN010F130.ReadOnly = True
        Me.dgv008PRINELIN010F130.RowHeadersVisible = False
        Me.dgv008PRINELIN010F130.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv008PRINELIN010F130.RowTemplate.Height = 21
        Me.dgv008PRINELIN010F130.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv008PRINELIN010F130.Size = New System.Drawing.Size(1093, 575)
        Me.dgv008PRINELIN010F130.StandardTab = True
        Me.dgv008PRINELIN010F130.TabIndex = 1
        '
        'lbl001PRINELIN010F130
        '
        Me.lbl001PRINELIN010F130.Location = New System.Drawing.Point(13, 43)
        Me.lbl001PRINELIN010F130.Name = "lbl001PRINELIN010F130"
        Me.lbl001PRINELIN010F130.Size = New System.Drawing.Size(87, 16)
        Me.lbl001PRINELIN010F130.TabIndex = 0
        Me.lbl001PRINELIN010F130.Text = "伝票番号"
        '
        'lbl002PRINELIN010F130
        '
        Me.lbl002PRINELIN010F130.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl002PRINELIN010F130.Location = New System.Drawing.Point(91, 41)
        Me.lbl002PRINELIN010F130.Name = "lbl002PRINELIN010F130"
        Me.lbl002PRINELIN010F130.Size = New System.Drawing.Size(102, 19)
        Me.lbl002PRINELIN010F130.TabIndex = 0
        Me.lbl002PRINELIN010F130.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn007PRINELIN010F130
        '
        Me.btn007PRINELIN010F130.Location = New System.Drawing.Point(971, 39)
        Me.btn007PRINELIN010F130.Name = "btn007PRINELIN010F130"
        Me.btn007PRINELIN010F130.Size = New System.Drawing.Size(125, 23)
        Me.btn007PRINELIN010F130.TabIndex = 0
        Me.btn007PRINELIN010F130.TabStop = False
        Me.btn007PRINELIN010F130.Text = "表示項目選択"
        Me.btn007PRINELIN010F130.UseVisualStyleBackColor = True
        '
        'lbl004PRINELIN010F130
        '
        Me.lbl004PRINELIN010F130.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl004PRINELIN010F130.Location = New System.Drawing.Point(314, 41)
        Me.lbl004PRINELIN010F130.Name = "lbl004PRINELIN010F130"
        Me.lbl004PRINELIN010F130.Size = New System.Drawing.Size(102, 19)
        Me.lbl004PRINELIN010F130.TabIndex = 0
        Me.lbl004PRINELIN010F130.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl003PRINELIN010F130
        '
        Me.lbl003PRINELIN010F130.Location = New System.Drawing.Point(216, 43)
        Me.lbl003PRINELIN010F130.Name = "lbl003PRINELIN010F130"
        Me.lbl003PRINELIN010F130.Size = New System.Drawing.Size(87, 16)
        Me.lbl003PRINELIN010F130.TabIndex = 0
        Me.lbl003PRINELIN010F130.Text = "貸出準備日"
        '
        'lbl006PRINELIN010F130
        '
        Me.lbl006PRINELIN010F130.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl006PRINELIN010F130.Location = New System.Drawing.Point(541, 41)
        Me.lbl006PRINELIN010F130.Name = "lbl006PRINELIN010F130"
        Me.lbl006PRINELIN010F130.Size = New System.Drawing.Size(139, 19)
        Me.lbl006PRINELIN010F130.TabIndex = 0
        Me.lbl006PRINELIN010F130.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl005PRINELIN010F130
        '
        Me.lbl005PRINELIN010F130.Location = New System.Drawing.Point(443, 43)
        Me.lbl005PRINELIN010F130.Name = "lbl005PRINELIN010F130"
        Me.lbl005PRINELIN010F130.Size = New System.Drawing.Size(87, 16)
        Me.lbl005PRINELIN010F130.TabIndex = 0
        Me.lbl005PRINELIN010F130.Text = "貸出準備者"
        '
        'c01008PRINELIN010F130
        '
        Me.c01008PRINELIN010F130.DataPropertyName = "MNGITEM_NM"
        Me.c01008PRINELIN010F130.HeaderText = "管理物名称"
        Me.c01008PRINELIN010F130.Name = "c01008PRINELIN010F130"
        Me.c01008PRINELIN010F130.ReadOnly = True
        Me.c01008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c01008PRINELIN010F130.ToolTipText = "管理物名称"
        Me.c01008PRINELIN010F130.Width = 170
        '
        'c02008PRINELIN010F130
        '
        Me.c02008PRINELIN010F130.DataPropertyName = "DIV1_RNM"
        Me.c02008PRINELIN010F130.HeaderText = "区分１"
        Me.c02008PRINELIN010F130.Name = "c02008PRINELIN010F130"
        Me.c02008PRINELIN010F130.ReadOnly = True
        Me.c02008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c02008PRINELIN010F130.ToolTipText = "区分１"
        Me.c02008PRINELIN010F130.Width = 90
        '
        'c03008PRINELIN010F130
        '
        Me.c03008PRINELIN010F130.DataPropertyName = "DIV2_RNM"
        Me.c03008PRINELIN010F130.HeaderText = "区分２"
        Me.c03008PRINELIN010F130.Name = "c03008PRINELIN010F130"
        Me.c03008PRINELIN010F130.ReadOnly = True
        Me.c03008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c03008PRINELIN010F130.ToolTipText = "区分２"
        Me.c03008PRINELIN010F130.Width = 90
        '
        'c04008PRINELIN010F130
        '
        Me.c04008PRINELIN010F130.DataPropertyName = "BYOREKI_NO"
        Me.c04008PRINELIN010F130.HeaderText = "物番号"
        Me.c04008PRINELIN010F130.Name = "c04008PRINELIN010F130"
        Me.c04008PRINELIN010F130.ReadOnly = True
        Me.c04008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c04008PRINELIN010F130.ToolTipText = "物番号"
        Me.c04008PRINELIN010F130.Width = 90
        '
        'c05008PRINELIN010F130
        '
        Me.c05008PRINELIN010F130.DataPropertyName = "PATIENT_NM"
        Me.c05008PRINELIN010F130.HeaderText = "氏名"
        Me.c05008PRINELIN010F130.Name = "c05008PRINELIN010F130"
        Me.c05008PRINELIN010F130.ReadOnly = True
        Me.c05008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c05008PRINELIN010F130.ToolTipText = "氏名"
        Me.c05008PRINELIN010F130.Width = 120
        '
        'c09008PRINELIN010F130
        '
        Me.c09008PRINELIN010F130.DataPropertyName = "MNGSTATUS_RNM"
        Me.c09008PRINELIN010F130.HeaderText = "管理状況"
        Me.c09008PRINELIN010F130.Name = "c09008PRINELIN010F130"
        Me.c09008PRINELIN010F130.ReadOnly = True
        Me.c09008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c09008PRINELIN010F130.ToolTipText = "管理状況略称"
        Me.c09008PRINELIN010F130.Width = 90
        '
        'c10008PRINELIN010F130
        '
        Me.c10008PRINELIN010F130.DataPropertyName = "KEEPLCT_RNM"
        Me.c10008PRINELIN010F130.HeaderText = "保管場所"
        Me.c10008PRINELIN010F130.Name = "c10008PRINELIN010F130"
        Me.c10008PRINELIN010F130.ReadOnly = True
        Me.c10008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c10008PRINELIN010F130.ToolTipText = "保管場所略称"
        Me.c10008PRINELIN010F130.Width = 90
        '
        'c06008PRINELIN010F130
        '
        Me.c06008PRINELIN010F130.DataPropertyName = "DATE1"
        Me.c06008PRINELIN010F130.HeaderText = "日付１"
        Me.c06008PRINELIN010F130.Name = "c06008PRINELIN010F130"
        Me.c06008PRINELIN010F130.ReadOnly = True
        Me.c06008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c06008PRINELIN010F130.ToolTipText = "日付１"
        Me.c06008PRINELIN010F130.Width = 95
        '
        'c07008PRINELIN010F130
        '
        Me.c07008PRINELIN010F130.DataPropertyName = "DATE2"
        Me.c07008PRINELIN010F130.HeaderText = "日付２"
        Me.c07008PRINELIN010F130.Name = "c07008PRINELIN010F130"
        Me.c07008PRINELIN010F130.ReadOnly = True
        Me.c07008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c07008PRINELIN010F130.ToolTipText = "日付２"
        Me.c07008PRINELIN010F130.Width = 95
        '
        'c08008PRINELIN010F130
        '
        Me.c08008PRINELIN010F130.DataPropertyName = "DOCTOR_NM"
        Me.c08008PRINELIN010F130.HeaderText = "医師"
        Me.c08008PRINELIN010F130.Name = "c08008PRINELIN010F130"
        Me.c08008PRINELIN010F130.ReadOnly = True
        Me.c08008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c08008PRINELIN010F130.ToolTipText = "医師"
        Me.c08008PRINELIN010F130.Width = 95
        '
        'c11008PRINELIN010F130
        '
        Me.c11008PRINELIN010F130.DataPropertyName = "MNGCMB1_RNM"
        Me.c11008PRINELIN010F130.HeaderText = "コンボ１"
        Me.c11008PRINELIN010F130.Name = "c11008PRINELIN010F130"
        Me.c11008PRINELIN010F130.ReadOnly = True
        Me.c11008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c11008PRINELIN010F130.ToolTipText = "管理物コンボ１略称"
        Me.c11008PRINELIN010F130.Visible = False
        Me.c11008PRINELIN010F130.Width = 90
        '
        'c12008PRINELIN010F130
        '
        Me.c12008PRINELIN010F130.DataPropertyName = "MNGCMB2_RNM"
        Me.c12008PRINELIN010F130.HeaderText = "コンボ２"
        Me.c12008PRINELIN010F130.Name = "c12008PRINELIN010F130"
        Me.c12008PRINELIN010F130.ReadOnly = True
        Me.c12008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c12008PRINELIN010F130.ToolTipText = "管理物コンボ２略称"
        Me.c12008PRINELIN010F130.Visible = False
        Me.c12008PRINELIN010F130.Width = 90
        '
        'c13008PRINELIN010F130
        '
        Me.c13008PRINELIN010F130.DataPropertyName = "MNGITEMTEXT1"
        Me.c13008PRINELIN010F130.HeaderText = "管テ１"
        Me.c13008PRINELIN010F130.Name = "c13008PRINELIN010F130"
        Me.c13008PRINELIN010F130.ReadOnly = True
        Me.c13008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c13008PRINELIN010F130.ToolTipText = "管テキス１"
        Me.c13008PRINELIN010F130.Visible = False
        Me.c13008PRINELIN010F130.Width = 170
        '
        'c14008PRINELIN010F130
        '
        Me.c14008PRINELIN010F130.DataPropertyName = "MNGITEMTEXT2"
        Me.c14008PRINELIN010F130.HeaderText = "管テ２"
        Me.c14008PRINELIN010F130.Name = "c14008PRINELIN010F130"
        Me.c14008PRINELIN010F130.ReadOnly = True
        Me.c14008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c14008PRINELIN010F130.ToolTipText = "管テキス２"
        Me.c14008PRINELIN010F130.Visible = False
        Me.c14008PRINELIN010F130.Width = 170
        '
        'c15008PRINELIN010F130
        '
        Me.c15008PRINELIN010F130.DataPropertyName = "MNGITEMCHK1"
        Me.c15008PRINELIN010F130.FalseValue = "0"
        Me.c15008PRINELIN010F130.HeaderText = "①"
        Me.c15008PRINELIN010F130.Name = "c15008PRINELIN010F130"
        Me.c15008PRINELIN010F130.ReadOnly = True
        Me.c15008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c15008PRINELIN010F130.ToolTipText = "チェック１"
        Me.c15008PRINELIN010F130.TrueValue = "-1"
        Me.c15008PRINELIN010F130.Visible = False
        Me.c15008PRINELIN010F130.Width = 25
        '
        'c16008PRINELIN010F130
        '
        Me.c16008PRINELIN010F130.DataPropertyName = "MNGITEMCHK2"
        Me.c16008PRINELIN010F130.FalseValue = "0"
        Me.c16008PRINELIN010F130.HeaderText = "②"
        Me.c16008PRINELIN010F130.Name = "c16008PRINELIN010F130"
        Me.c16008PRINELIN010F130.ReadOnly = True
        Me.c16008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c16008PRINELIN010F130.ToolTipText = "チェック２"
        Me.c16008PRINELIN010F130.TrueValue = "-1"
        Me.c16008PRINELIN010F130.Visible = False
        Me.c16008PRINELIN010F130.Width = 25
        '
        'c17008PRINELIN010F130
        '
        Me.c17008PRINELIN010F130.DataPropertyName = "MNGITEMCHK3"
        Me.c17008PRINELIN010F130.FalseValue = "0"
        Me.c17008PRINELIN010F130.HeaderText = "③"
        Me.c17008PRINELIN010F130.Name = "c17008PRINELIN010F130"
        Me.c17008PRINELIN010F130.ReadOnly = True
        Me.c17008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c17008PRINELIN010F130.ToolTipText = "チェック３"
        Me.c17008PRINELIN010F130.TrueValue = "-1"
        Me.c17008PRINELIN010F130.Visible = False
        Me.c17008PRINELIN010F130.Width = 25
        '
        'c18008PRINELIN010F130
        '
        Me.c18008PRINELIN010F130.DataPropertyName = "MNGITEMCHK4"
        Me.c18008PRINELIN010F130.FalseValue = "0"
        Me.c18008PRINELIN010F130.HeaderText = "④"
        Me.c18008PRINELIN010F130.Name = "c18008PRINELIN010F130"
        Me.c18008PRINELIN010F130.ReadOnly = True
        Me.c18008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c18008PRINELIN010F130.ToolTipText = "チェック４"
        Me.c18008PRINELIN010F130.TrueValue = "-1"
        Me.c18008PRINELIN010F130.Visible = False
        Me.c18008PRINELIN010F130.Width = 25
        '
        'c19008PRINELIN010F130
        '
        Me.c19008PRINELIN010F130.DataPropertyName = "MNG_REMARKS"
        Me.c19008PRINELIN010F130.HeaderText = "物コメント"
        Me.c19008PRINELIN010F130.Name = "c19008PRINELIN010F130"
        Me.c19008PRINELIN010F130.ReadOnly = True
        Me.c19008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c19008PRINELIN010F130.ToolTipText = "管理物コメント"
        Me.c19008PRINELIN010F130.Visible = False
        Me.c19008PRINELIN010F130.Width = 300
        '
        'c20008PRINELIN010F130
        '
        Me.c20008PRINELIN010F130.DataPropertyName = "VOLUMEKEY_NM"
        Me.c20008PRINELIN010F130.HeaderText = "分冊"
        Me.c20008PRINELIN010F130.Name = "c20008PRINELIN010F130"
        Me.c20008PRINELIN010F130.ReadOnly = True
        Me.c20008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c20008PRINELIN010F130.ToolTipText = "分冊"
        Me.c20008PRINELIN010F130.Width = 45
        '
        'c21008PRINELIN010F130
        '
        Me.c21008PRINELIN010F130.DataPropertyName = "PERM_PRESERV_FLG"
        Me.c21008PRINELIN010F130.FalseValue = "0"
        Me.c21008PRINELIN010F130.HeaderText = "永久保存"
        Me.c21008PRINELIN010F130.Name = "c21008PRINELIN010F130"
        Me.c21008PRINELIN010F130.ReadOnly = True
        Me.c21008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c21008PRINELIN010F130.ToolTipText = "永久保存フラグ"
        Me.c21008PRINELIN010F130.TrueValue = "-1"
        Me.c21008PRINELIN010F130.Visible = False
        Me.c21008PRINELIN010F130.Width = 80
        '
        'c22008PRINELIN010F130
        '
        Me.c22008PRINELIN010F130.DataPropertyName = "LENDAIM_RNM"
        Me.c22008PRINELIN010F130.HeaderText = "貸出目的"
        Me.c22008PRINELIN010F130.Name = "c22008PRINELIN010F130"
        Me.c22008PRINELIN010F130.ReadOnly = True
        Me.c22008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c22008PRINELIN010F130.ToolTipText = "貸出目的略称"
        Me.c22008PRINELIN010F130.Visible = False
        Me.c22008PRINELIN010F130.Width = 90
        '
        'c23008PRINELIN010F130
        '
        Me.c23008PRINELIN010F130.DataPropertyName = "LCT_NM"
        Me.c23008PRINELIN010F130.HeaderText = "貸出場所"
        Me.c23008PRINELIN010F130.Name = "c23008PRINELIN010F130"
        Me.c23008PRINELIN010F130.ReadOnly = True
        Me.c23008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c23008PRINELIN010F130.ToolTipText = "貸出場所名称"
        Me.c23008PRINELIN010F130.Visible = False
        Me.c23008PRINELIN010F130.Width = 170
        '
        'c24008PRINELIN010F130
        '
        Me.c24008PRINELIN010F130.DataPropertyName = "ISSUE_DT"
        Me.c24008PRINELIN010F130.HeaderText = "貸出日"
        Me.c24008PRINELIN010F130.Name = "c24008PRINELIN010F130"
        Me.c24008PRINELIN010F130.ReadOnly = True
        Me.c24008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c24008PRINELIN010F130.ToolTipText = "貸出日"
        Me.c24008PRINELIN010F130.Visible = False
        Me.c24008PRINELIN010F130.Width = 95
        '
        'c25008PRINELIN010F130
        '
        Me.c25008PRINELIN010F130.DataPropertyName = "EXPECTBACK_DT"
        Me.c25008PRINELIN010F130.HeaderText = "返却予定日"
        Me.c25008PRINELIN010F130.Name = "c25008PRINELIN010F130"
        Me.c25008PRINELIN010F130.ReadOnly = True
        Me.c25008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c25008PRINELIN010F130.ToolTipText = "返却予定日"
        Me.c25008PRINELIN010F130.Visible = False
        Me.c25008PRINELIN010F130.Width = 95
        '
        'c26008PRINELIN010F130
        '
        Me.c26008PRINELIN010F130.DataPropertyName = "URGEDBACK_DT"
        Me.c26008PRINELIN010F130.HeaderText = "返却督促日"
        Me.c26008PRINELIN010F130.Name = "c26008PRINELIN010F130"
        Me.c26008PRINELIN010F130.ReadOnly = True
        Me.c26008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c26008PRINELIN010F130.ToolTipText = "返却督促日"
        Me.c26008PRINELIN010F130.Visible = False
        Me.c26008PRINELIN010F130.Width = 95
        '
        'c27008PRINELIN010F130
        '
        Me.c27008PRINELIN010F130.DataPropertyName = "BACK_DT"
        Me.c27008PRINELIN010F130.HeaderText = "返却日"
        Me.c27008PRINELIN010F130.Name = "c27008PRINELIN010F130"
        Me.c27008PRINELIN010F130.ReadOnly = True
        Me.c27008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c27008PRINELIN010F130.ToolTipText = "返却日"
        Me.c27008PRINELIN010F130.Visible = False
        Me.c27008PRINELIN010F130.Width = 95
        '
        'c28008PRINELIN010F130
        '
        Me.c28008PRINELIN010F130.DataPropertyName = "BORROWER_DIV_RNM"
        Me.c28008PRINELIN010F130.HeaderText = "借用者部"
        Me.c28008PRINELIN010F130.Name = "c28008PRINELIN010F130"
        Me.c28008PRINELIN010F130.ReadOnly = True
        Me.c28008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c28008PRINELIN010F130.ToolTipText = "借用者部門略称"
        Me.c28008PRINELIN010F130.Visible = False
        Me.c28008PRINELIN010F130.Width = 80
        '
        'c29008PRINELIN010F130
        '
        Me.c29008PRINELIN010F130.DataPropertyName = "BORROWER_NM"
        Me.c29008PRINELIN010F130.HeaderText = "借用者"
        Me.c29008PRINELIN010F130.Name = "c29008PRINELIN010F130"
        Me.c29008PRINELIN010F130.ReadOnly = True
        Me.c29008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c29008PRINELIN010F130.ToolTipText = "借用者名"
        Me.c29008PRINELIN010F130.Visible = False
        Me.c29008PRINELIN010F130.Width = 120
        '
        'c30008PRINELIN010F130
        '
        Me.c30008PRINELIN010F130.DataPropertyName = "TAKER_DIV_RNM"
        Me.c30008PRINELIN010F130.HeaderText = "帯出者部"
        Me.c30008PRINELIN010F130.Name = "c30008PRINELIN010F130"
        Me.c30008PRINELIN010F130.ReadOnly = True
        Me.c30008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c30008PRINELIN010F130.ToolTipText = "帯出者部門略称"
        Me.c30008PRINELIN010F130.Visible = False
        Me.c30008PRINELIN010F130.Width = 80
        '
        'c31008PRINELIN010F130
        '
        Me.c31008PRINELIN010F130.DataPropertyName = "TAKER_NM"
        Me.c31008PRINELIN010F130.HeaderText = "帯出者"
        Me.c31008PRINELIN010F130.Name = "c31008PRINELIN010F130"
        Me.c31008PRINELIN010F130.ReadOnly = True
        Me.c31008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c31008PRINELIN010F130.ToolTipText = "帯出者名"
        Me.c31008PRINELIN010F130.Visible = False
        Me.c31008PRINELIN010F130.Width = 120
        '
        'c32008PRINELIN010F130
        '
        Me.c32008PRINELIN010F130.DataPropertyName = "LENDCLERK_NM"
        Me.c32008PRINELIN010F130.HeaderText = "貸出取扱者"
        Me.c32008PRINELIN010F130.Name = "c32008PRINELIN010F130"
        Me.c32008PRINELIN010F130.ReadOnly = True
        Me.c32008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c32008PRINELIN010F130.ToolTipText = "貸出取扱者名"
        Me.c32008PRINELIN010F130.Visible = False
        Me.c32008PRINELIN010F130.Width = 120
        '
        'c33008PRINELIN010F130
        '
        Me.c33008PRINELIN010F130.DataPropertyName = "PERSONOFBACK_NM"
        Me.c33008PRINELIN010F130.HeaderText = "返却者"
        Me.c33008PRINELIN010F130.Name = "c33008PRINELIN010F130"
        Me.c33008PRINELIN010F130.ReadOnly = True
        Me.c33008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c33008PRINELIN010F130.ToolTipText = "返却者名"
        Me.c33008PRINELIN010F130.Visible = False
        Me.c33008PRINELIN010F130.Width = 120
        '
        'c34008PRINELIN010F130
        '
        Me.c34008PRINELIN010F130.DataPropertyName = "BACKCLERK_NM"
        Me.c34008PRINELIN010F130.HeaderText = "返却取扱者"
        Me.c34008PRINELIN010F130.Name = "c34008PRINELIN010F130"
        Me.c34008PRINELIN010F130.ReadOnly = True
        Me.c34008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c34008PRINELIN010F130.ToolTipText = "返却取扱者名"
        Me.c34008PRINELIN010F130.Visible = False
        Me.c34008PRINELIN010F130.Width = 120
        '
        'c35008PRINELIN010F130
        '
        Me.c35008PRINELIN010F130.DataPropertyName = "LENDCMB1_RNM"
        Me.c35008PRINELIN010F130.HeaderText = "コン１"
        Me.c35008PRINELIN010F130.Name = "c35008PRINELIN010F130"
        Me.c35008PRINELIN010F130.ReadOnly = True
        Me.c35008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c35008PRINELIN010F130.ToolTipText = "コン１略称"
        Me.c35008PRINELIN010F130.Visible = False
        Me.c35008PRINELIN010F130.Width = 90
        '
        'c36008PRINELIN010F130
        '
        Me.c36008PRINELIN010F130.DataPropertyName = "LENDCMB2_RNM"
        Me.c36008PRINELIN010F130.HeaderText = "コン２"
        Me.c36008PRINELIN010F130.Name = "c36008PRINELIN010F130"
        Me.c36008PRINELIN010F130.ReadOnly = True
        Me.c36008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c36008PRINELIN010F130.ToolTipText = "コン２略称"
        Me.c36008PRINELIN010F130.Visible = False
        Me.c36008PRINELIN010F130.Width = 90
        '
        'c37008PRINELIN010F130
        '
        Me.c37008PRINELIN010F130.DataPropertyName = "LENDTEXT1"
        Me.c37008PRINELIN010F130.HeaderText = "テキスト１"
        Me.c37008PRINELIN010F130.Name = "c37008PRINELIN010F130"
        Me.c37008PRINELIN010F130.ReadOnly = True
        Me.c37008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c37008PRINELIN010F130.ToolTipText = "テキスト１"
        Me.c37008PRINELIN010F130.Visible = False
        Me.c37008PRINELIN010F130.Width = 170
        '
        'c38008PRINELIN010F130
        '
        Me.c38008PRINELIN010F130.DataPropertyName = "LENDTEXT2"
        Me.c38008PRINELIN010F130.HeaderText = "テキスト２"
        Me.c38008PRINELIN010F130.Name = "c38008PRINELIN010F130"
        Me.c38008PRINELIN010F130.ReadOnly = True
        Me.c38008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c38008PRINELIN010F130.ToolTipText = "テキスト２"
        Me.c38008PRINELIN010F130.Visible = False
        Me.c38008PRINELIN010F130.Width = 170
        '
        'c39008PRINELIN010F130
        '
        Me.c39008PRINELIN010F130.DataPropertyName = "LENDCHK1"
        Me.c39008PRINELIN010F130.FalseValue = "0"
        Me.c39008PRINELIN010F130.HeaderText = "①"
        Me.c39008PRINELIN010F130.Name = "c39008PRINELIN010F130"
        Me.c39008PRINELIN010F130.ReadOnly = True
        Me.c39008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c39008PRINELIN010F130.ToolTipText = "チェック１"
        Me.c39008PRINELIN010F130.TrueValue = "-1"
        Me.c39008PRINELIN010F130.Visible = False
        Me.c39008PRINELIN010F130.Width = 65
        '
        'c40008PRINELIN010F130
        '
        Me.c40008PRINELIN010F130.DataPropertyName = "LENDCHK2"
        Me.c40008PRINELIN010F130.FalseValue = "0"
        Me.c40008PRINELIN010F130.HeaderText = "②"
        Me.c40008PRINELIN010F130.Name = "c40008PRINELIN010F130"
        Me.c40008PRINELIN010F130.ReadOnly = True
        Me.c40008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c40008PRINELIN010F130.ToolTipText = "チェック２"
        Me.c40008PRINELIN010F130.TrueValue = "-1"
        Me.c40008PRINELIN010F130.Visible = False
        Me.c40008PRINELIN010F130.Width = 65
        '
        'c41008PRINELIN010F130
        '
        Me.c41008PRINELIN010F130.DataPropertyName = "LEND_REMARKS"
        Me.c41008PRINELIN010F130.HeaderText = "貸出コメント"
        Me.c41008PRINELIN010F130.Name = "c41008PRINELIN010F130"
        Me.c41008PRINELIN010F130.ReadOnly = True
        Me.c41008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c41008PRINELIN010F130.ToolTipText = "貸出コメント"
        Me.c41008PRINELIN010F130.Visible = False
        Me.c41008PRINELIN010F130.Width = 300
        '
        'c42008PRINELIN010F130
        '
        Me.c42008PRINELIN010F130.DataPropertyName = "APPOINTMENT_DT"
        Me.c42008PRINELIN010F130.HeaderText = "予約日"
        Me.c42008PRINELIN010F130.Name = "c42008PRINELIN010F130"
        Me.c42008PRINELIN010F130.ReadOnly = True
        Me.c42008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c42008PRINELIN010F130.ToolTipText = "予約日"
        Me.c42008PRINELIN010F130.Visible = False
        Me.c42008PRINELIN010F130.Width = 95
        '
        'c43008PRINELIN010F130
        '
        Me.c43008PRINELIN010F130.DataPropertyName = "APPOINTMENT_TIME"
        Me.c43008PRINELIN010F130.HeaderText = "予約時間"
        Me.c43008PRINELIN010F130.Name = "c43008PRINELIN010F130"
        Me.c43008PRINELIN010F130.ReadOnly = True
        Me.c43008PRINELIN010F130.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c43008PRINELIN010F130.ToolTipText = "予約時間"
        Me.c43008PRINELIN010F130.Visible = False
        Me.c43008PRINELIN010F130.Width = 80
        '
        'PRINELIN010F130
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1102, 666)
        Me.Controls.Add(Me.dgv008PRINELIN010F130)
        Me.Controls.Add(Me.lbl006PRINELIN010F130)
        Me.Controls.Add(Me.lbl005PRINELIN010F130)
        Me.Controls.Add(Me.lbl004PRINELIN010F130)
        Me.Controls.Add(Me.lbl003PRINELIN010F130)
        Me.Controls.Add(Me.lbl002PRINELIN010F130)
        Me.Controls.Add(Me.lbl001PRINELIN010F130)
        Me.Controls.Add(Me.btn007PRINELIN010F130)
        Me.HeaderButtonCount = 1
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "PRINELIN010F130"
        Me.Text = "貸出準備明細一覧"
        Me.Title = "貸 出 準 備 明 細 一 覧"
        Me.Controls.SetChildIndex(Me.btn007PRINELIN010F130, 0)
        Me.Controls.SetChildIndex(Me.lbl001PRINELIN010F130, 0)
        Me.Controls.SetChildIndex(Me.lbl002PRINELIN010F130, 0)
        Me.Controls.SetChildIndex(Me.pnl001PRINELIN000F010, 0)
        Me.Controls.SetChildIndex(Me.lbl003PRINELIN010F130, 0)
        Me.Controls.SetChildIndex(Me.lbl004PRINELIN010F130, 0)
        Me.Controls.SetChildIndex(Me.lbl005PRINELIN010F130, 0)
        Me.Controls.SetChildIndex(Me.lbl006PRINELIN010F130, 0)
        Me.Controls.SetChildIndex(Me.dgv008PRINELIN010F130, 0)
        Me.pnl001PRINELIN000F010.ResumeLayout(False)
        Me.pnl001PRINELIN000F010.PerformLayout()
        CType(Me.dgv008PRINELIN010F130, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl001PRINELIN010F130 As System.Windows.Forms.Label
    Friend WithEvents dgv008PRINELIN010F130 As System.Windows.Forms.DataGridView
    Friend WithEvents lbl002PRINELIN010F130 As System.Windows.Forms.Label
    Friend WithEvents btn007PRINELIN010F130 As System.Windows.Forms.Button
    Friend WithEvents lbl004PRINELIN010F130 As System.Windows.Forms.Label
    Friend WithEvents lbl003PRINELIN010F130 As System.Windows.Forms.Label
    Friend WithEvents lbl006PRINELIN010F130 As System.Windows.Forms.Label
    Friend WithEvents lbl005PRINELIN010F130 As System.Windows.Forms.Label
    Friend WithEvents c01008PRINELIN010F130 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c02008PRINELIN010F130 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c03008PRINELIN010F130 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c04008PRINELIN010F130 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c05008PRINELIN010F130 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c09008PRINELIN010F130 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c10008PRINELIN010F130 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c06008PRINELIN010F130 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c07008PRINELIN010F130 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c08008PRINELIN010F130 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c11008PRINELIN010F130 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c12008PRINELIN010F130 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c13008PRINELIN010F130 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c14008PRINELIN010F130 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c15008PRINELIN010F130 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents c16008PRINELIN010F130 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents c17008PRINELIN010F130 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents c18008PRINELIN010F130 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents c19008PRINELIN010F130 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c20008PRINELIN010F130 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c21008PRINELIN010F130 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents c22008PRINELIN010F130 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c23008PRINELIN010F130 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c24008PRINELIN010F130 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c25008PRINELIN010F130 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c26008PRINELIN010F130 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c27008PRINELIN010F130 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c28008PRINELIN010F130 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c29008PRINELIN010F130 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c30008PRINELIN010F130 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c31008PRINELIN010F130 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c32008PRINELIN010F130 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c33008PRINELIN010F130 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c34008PRINELIN010F130 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c35008PRINELIN010F130 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c36008PRINELIN010F130 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c37008PRINELIN010F130 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c38008PRINELIN010F130 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c39008PRINELIN010F130 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents c40008PRINELIN010F130 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents c41008PRINELIN010F130 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c42008PRINELIN010F130 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c43008PRINELIN010F130 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
