<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PRINELIN010F140
    Inherits PRINELIN000F010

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
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgv006PRINELIN010F140 = New System.Windows.Forms.DataGridView()
        Me.c01006PRINELIN010F140 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c02006PRINELIN010F140 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c03006PRINELIN010F140 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c04006PRINELIN010F140 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c05006PRINELIN010F140 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c06006PRINELIN010F140 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c07006PRINELIN010F140 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c08006PRINELIN010F140 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c09006PRINELIN010F140 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c10006PRINELIN010F140 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c11006PRINELIN010F140 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c12006PRINELIN010F140 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c13006PRINELIN010F140 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c14006PRINELIN010F140 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbl004PRINELIN010F140 = New System.Windows.Forms.Label()
        Me.dgv002PRINELIN010F140 = New System.Windows.Forms.DataGridView()
        Me.c01002PRINELIN010F140 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c02002PRINELIN010F140 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c03002PRINELIN010F140 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c04002PRINELIN010F140 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c05002PRINELIN010F140 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c06002PRINELIN010F140 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c07002PRINELIN010F140 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c08002PRINELIN010F140 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c09002PRINELIN010F140 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c10002PRINELIN010F140 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c11002PRINELIN010F140 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c12002PRINELIN010F140 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c13002PRINELIN010F140 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbl001PRINELIN010F140 = New System.Windows.Forms.Label()
        Me.btn005PRINELIN010F140 = New System.Windows.Forms.Button()
        Me.btn002PRINELIN010F140 = New System.Windows.Forms.Button()
        Me.pnl001PRINELIN000F010.SuspendLayout()
        CType(Me.dgv006PRINELIN010F140, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv002PRINELIN010F140, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn007PRINELIN000F010
        '
        Me.btn007PRINELIN000F010.Location = New System.Drawing.Point(935, 3)
        Me.btn007PRINELIN000F010.TabIndex = 0
        Me.btn007PRINELIN000F010.TabStop = False
        Me.btn007PRINELIN000F010.Text = "閉じる(F12)"
        '
        'lbl002PRINELIN000F010
        '
        Me.lbl002PRINELIN000F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!)
        Me.lbl002PRINELIN000F010.Size = New System.Drawing.Size(204, 26)
        Me.lbl002PRINELIN000F010.Text = "入退院・科歴一覧"
        '
        'pnl001PRINELIN000F010
        '
        Me.pnl001PRINELIN000F010.Size = New System.Drawing.Size(1054, 35)
        '
        'dgv006PRINELIN010F140
        '
        Me.dgv006PRINELIN010F140.AllowUserToAddRows = False
        Me.dgv006PRINELIN010F140.AllowUserToDeleteRows = False
        Me.dgv006PRINELIN010F140.AllowUserToResizeColumns = False
        Me.dgv006PRINELIN010F140.AllowUserToResizeRows = False
        Me.dgv006PRINELIN010F140.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv006PRINELIN010F140.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c01006PRINELIN010F140, Me.c02006PRINELIN010F140, Me.c03006PRINELIN010F140, Me.c04006PRINELIN010F140, Me.c05006PRINELIN010F140, Me.c06006PRINELIN010F140, Me.c07006PRINELIN010F140, Me.c08006PRINELIN010F140, Me.c09006PRINELIN010F140, Me.c10006PRINELIN010F140, Me.c11006PRINELIN010F140, Me.c12006PRINELIN010F140, Me.c13006PRINELIN010F140, Me.c14006PRINELIN010F140})
        Me.dgv006PRINELIN010F140.EnableHeadersVisualStyles = False
        Me.dgv006PRINELIN010F140.Location = New System.Drawing.Point(4, 349)
        Me.dgv006PRINELIN010F140.MultiSelect = False
        Me.dgv006PRINELIN010F140.Name = "dgv006PRINELIN010F140"
        Me.dgv006PRINELIN010F140.ReadOnly = True
        Me.dgv006PRINELIN010F140.RowHeadersVisible = False
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv006PRINELIN010F140.RowsDefaultCellStyle = DataGridViewCellStyle15
        Me.dgv006PRINELIN010F140.RowTemplate.Height = 21
        Me.dgv006PRINELIN010F140.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv006PRINELIN010F140.Size = New System.Drawing.Size(1046, 323)
        Me.dgv006PRINELIN010F140.StandardTab = True
        Me.dgv006PRINELIN010F140.TabIndex = 6
        '
        'c01006PRINELIN010F140
        '
        Me.c01006PRINELIN010F140.DataPropertyName = "CH_NO"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c01006PRINELIN010F140.DefaultCellStyle = DataGridViewCellStyle16
        Me.c01006PRINELIN010F140.FillWeight = 50.0!
        Me.c01006PRINELIN010F140.HeaderText = "科番"
        Me.c01006PRINELIN010F140.Name = "c01006PRINELIN010F140"
        Me.c01006PRINELIN010F140.ReadOnly = True
        Me.c01006PRINELIN010F140.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c01006PRINELIN010F140.Width = 50
        '
        'c02006PRINELIN010F140
        '
        Me.c02006PRINELIN010F140.DataPropertyName = "BYOREKI_NO"
        Me.c02006PRINELIN010F140.FillWeight = 90.0!
        Me.c02006PRINELIN010F140.HeaderText = "病歴番号"
        Me.c02006PRINELIN010F140.Name = "c02006PRINELIN010F140"
        Me.c02006PRINELIN010F140.ReadOnly = True
        Me.c02006PRINELIN010F140.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c02006PRINELIN010F140.Width = 90
        '
        'c03006PRINELIN010F140
        '
        Me.c03006PRINELIN010F140.DataPropertyName = "DEPT_RNM"
        Me.c03006PRINELIN010F140.FillWeight = 70.0!
        Me.c03006PRINELIN010F140.HeaderText = "診療科"
        Me.c03006PRINELIN010F140.Name = "c03006PRINELIN010F140"
        Me.c03006PRINELIN010F140.ReadOnly = True
        Me.c03006PRINELIN010F140.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c03006PRINELIN010F140.Width = 70
        '
        'c04006PRINELIN010F140
        '
        Me.c04006PRINELIN010F140.DataPropertyName = "START_DT"
        Me.c04006PRINELIN010F140.FillWeight = 90.0!
        Me.c04006PRINELIN010F140.HeaderText = "開始日"
        Me.c04006PRINELIN010F140.Name = "c04006PRINELIN010F140"
        Me.c04006PRINELIN010F140.ReadOnly = True
        Me.c04006PRINELIN010F140.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c04006PRINELIN010F140.Width = 90
        '
        'c05006PRINELIN010F140
        '
        Me.c05006PRINELIN010F140.DataPropertyName = "END_DT"
        Me.c05006PRINELIN010F140.FillWeight = 90.0!
        Me.c05006PRINELIN010F140.HeaderText = "終了日"
        Me.c05006PRINELIN010F140.Name = "c05006PRINELIN010F140"
        Me.c05006PRINELIN010F140.ReadOnly = True
        Me.c05006PRINELIN010F140.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c05006PRINELIN010F140.Width = 90
        '
        'c06006PRINELIN010F140
        '
        Me.c06006PRINELIN010F140.DataPropertyName = "START_CNL_RNM"
        Me.c06006PRINELIN010F140.FillWeight = 70.0!
        Me.c06006PRINELIN010F140.HeaderText = "始経路"
        Me.c06006PRINELIN010F140.Name = "c06006PRINELIN010F140"
        Me.c06006PRINELIN010F140.ReadOnly = True
        Me.c06006PRINELIN010F140.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c06006PRINELIN010F140.Width = 70
        '
        'c07006PRINELIN010F140
        '
        Me.c07006PRINELIN010F140.DataPropertyName = "END_CNL_RNM"
        Me.c07006PRINELIN010F140.FillWeight = 70.0!
        Me.c07006PRINELIN010F140.HeaderText = "終経路"
        Me.c07006PRINELIN010F140.Name = "c07006PRINELIN010F140"
        Me.c07006PRINELIN010F140.ReadOnly = True
        Me.c07006PRINELIN010F140.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c07006PRINELIN010F140.Width = 70
        '
        'c08006PRINELIN010F140
        '
        Me.c08006PRINELIN010F140.DataPropertyName = "END_OUTCOME_RNM"
        Me.c08006PRINELIN010F140.FillWeight = 70.0!
        Me.c08006PRINELIN010F140.HeaderText = "終転帰"
        Me.c08006PRINELIN010F140.Name = "c08006PRINELIN010F140"
        Me.c08006PRINELIN010F140.ReadOnly = True
        Me.c08006PRINELIN010F140.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c08006PRINELIN010F140.Width = 70
        '
        'c09006PRINELIN010F140
        '
        Me.c09006PRINELIN010F140.DataPropertyName = "HSP_DAYS"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "N0"
        DataGridViewCellStyle17.NullValue = "0"
        Me.c09006PRINELIN010F140.DefaultCellStyle = DataGridViewCellStyle17
        Me.c09006PRINELIN010F140.FillWeight = 60.0!
        Me.c09006PRINELIN010F140.HeaderText = "日数"
        Me.c09006PRINELIN010F140.Name = "c09006PRINELIN010F140"
        Me.c09006PRINELIN010F140.ReadOnly = True
        Me.c09006PRINELIN010F140.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c09006PRINELIN010F140.Width = 60
        '
        'c10006PRINELIN010F140
        '
        Me.c10006PRINELIN010F140.DataPropertyName = "DOCTOR_NM"
        Me.c10006PRINELIN010F140.FillWeight = 206.0!
        Me.c10006PRINELIN010F140.HeaderText = "医師"
        Me.c10006PRINELIN010F140.Name = "c10006PRINELIN010F140"
        Me.c10006PRINELIN010F140.ReadOnly = True
        Me.c10006PRINELIN010F140.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c10006PRINELIN010F140.Width = 206
        '
        'c11006PRINELIN010F140
        '
        Me.c11006PRINELIN010F140.DataPropertyName = "HSP_FLG_DSP"
        Me.c11006PRINELIN010F140.FillWeight = 30.0!
        Me.c11006PRINELIN010F140.HeaderText = "入"
        Me.c11006PRINELIN010F140.Name = "c11006PRINELIN010F140"
        Me.c11006PRINELIN010F140.ReadOnly = True
        Me.c11006PRINELIN010F140.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c11006PRINELIN010F140.Width = 30
        '
        'c12006PRINELIN010F140
        '
        Me.c12006PRINELIN010F140.DataPropertyName = "MAIN_DPM_FLG_DSP"
        Me.c12006PRINELIN010F140.FillWeight = 30.0!
        Me.c12006PRINELIN010F140.HeaderText = "主"
        Me.c12006PRINELIN010F140.Name = "c12006PRINELIN010F140"
        Me.c12006PRINELIN010F140.ReadOnly = True
        Me.c12006PRINELIN010F140.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c12006PRINELIN010F140.Width = 30
        '
        'c13006PRINELIN010F140
        '
        Me.c13006PRINELIN010F140.DataPropertyName = "OUT_HSP_FLG_DSP"
        Me.c13006PRINELIN010F140.FillWeight = 30.0!
        Me.c13006PRINELIN010F140.HeaderText = "退"
        Me.c13006PRINELIN010F140.Name = "c13006PRINELIN010F140"
        Me.c13006PRINELIN010F140.ReadOnly = True
        Me.c13006PRINELIN010F140.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c13006PRINELIN010F140.Width = 30
        '
        'c14006PRINELIN010F140
        '
        Me.c14006PRINELIN010F140.DataPropertyName = "REG_STATUS_RNM"
        Me.c14006PRINELIN010F140.FillWeight = 70.0!
        Me.c14006PRINELIN010F140.HeaderText = "登状況"
        Me.c14006PRINELIN010F140.Name = "c14006PRINELIN010F140"
        Me.c14006PRINELIN010F140.ReadOnly = True
        Me.c14006PRINELIN010F140.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c14006PRINELIN010F140.ToolTipText = "登録状況"
        Me.c14006PRINELIN010F140.Width = 70
        '
        'lbl004PRINELIN010F140
        '
        Me.lbl004PRINELIN010F140.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl004PRINELIN010F140.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl004PRINELIN010F140.ForeColor = System.Drawing.Color.Green
        Me.lbl004PRINELIN010F140.Location = New System.Drawing.Point(5, 326)
        Me.lbl004PRINELIN010F140.Name = "lbl004PRINELIN010F140"
        Me.lbl004PRINELIN010F140.Size = New System.Drawing.Size(95, 21)
        Me.lbl004PRINELIN010F140.TabIndex = 4
        Me.lbl004PRINELIN010F140.Text = "科　歴"
        Me.lbl004PRINELIN010F140.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'dgv002PRINELIN010F140
        '
        Me.dgv002PRINELIN010F140.AllowUserToAddRows = False
        Me.dgv002PRINELIN010F140.AllowUserToDeleteRows = False
        Me.dgv002PRINELIN010F140.AllowUserToResizeColumns = False
        Me.dgv002PRINELIN010F140.AllowUserToResizeRows = False
        Me.dgv002PRINELIN010F140.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv002PRINELIN010F140.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c01002PRINELIN010F140, Me.c02002PRINELIN010F140, Me.c03002PRINELIN010F140, Me.c04002PRINELIN010F140, Me.c05002PRINELIN010F140, Me.c06002PRINELIN010F140, Me.c07002PRINELIN010F140, Me.c08002PRINELIN010F140, Me.c09002PRINELIN010F140, Me.c10002PRINELIN010F140, Me.c11002PRINELIN010F140, Me.c12002PRINELIN010F140, Me.c13002PRINELIN010F140})
        Me.dgv002PRINELIN010F140.EnableHeadersVisualStyles = False
        Me.dgv002PRINELIN010F140.Location = New System.Drawing.Point(4, 64)
        Me.dgv002PRINELIN010F140.MultiSelect = False
        Me.dgv002PRINELIN010F140.Name = "dgv002PRINELIN010F140"
        Me.dgv002PRINELIN010F140.ReadOnly = True
        Me.dgv002PRINELIN010F140.RowHeadersVisible = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv002PRINELIN010F140.RowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgv002PRINELIN010F140.RowTemplate.Height = 21
        Me.dgv002PRINELIN010F140.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv002PRINELIN010F140.Size = New System.Drawing.Size(1046, 258)
        Me.dgv002PRINELIN010F140.StandardTab = True
        Me.dgv002PRINELIN010F140.TabIndex = 5
        '
        'c01002PRINELIN010F140
        '
        Me.c01002PRINELIN010F140.DataPropertyName = "HSP_HISTORY_NO"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c01002PRINELIN010F140.DefaultCellStyle = DataGridViewCellStyle8
        Me.c01002PRINELIN010F140.FillWeight = 50.0!
        Me.c01002PRINELIN010F140.HeaderText = "入番"
        Me.c01002PRINELIN010F140.Name = "c01002PRINELIN010F140"
        Me.c01002PRINELIN010F140.ReadOnly = True
        Me.c01002PRINELIN010F140.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c01002PRINELIN010F140.Width = 50
        '
        'c02002PRINELIN010F140
        '
        Me.c02002PRINELIN010F140.DataPropertyName = "BYOREKI_NO"
        Me.c02002PRINELIN010F140.FillWeight = 90.0!
        Me.c02002PRINELIN010F140.HeaderText = "病歴番号"
        Me.c02002PRINELIN010F140.Name = "c02002PRINELIN010F140"
        Me.c02002PRINELIN010F140.ReadOnly = True
        Me.c02002PRINELIN010F140.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c02002PRINELIN010F140.Width = 90
        '
        'c03002PRINELIN010F140
        '
        Me.c03002PRINELIN010F140.DataPropertyName = "DEPT_RNM"
        Me.c03002PRINELIN010F140.FillWeight = 70.0!
        Me.c03002PRINELIN010F140.HeaderText = "診療科"
        Me.c03002PRINELIN010F140.Name = "c03002PRINELIN010F140"
        Me.c03002PRINELIN010F140.ReadOnly = True
        Me.c03002PRINELIN010F140.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c03002PRINELIN010F140.Width = 70
        '
        'c04002PRINELIN010F140
        '
        Me.c04002PRINELIN010F140.DataPropertyName = "WARD_RNM"
        Me.c04002PRINELIN010F140.FillWeight = 80.0!
        Me.c04002PRINELIN010F140.HeaderText = "病棟"
        Me.c04002PRINELIN010F140.Name = "c04002PRINELIN010F140"
        Me.c04002PRINELIN010F140.ReadOnly = True
        Me.c04002PRINELIN010F140.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c04002PRINELIN010F140.Width = 80
        '
        'c05002PRINELIN010F140
        '
        Me.c05002PRINELIN010F140.DataPropertyName = "HSP_DT"
        Me.c05002PRINELIN010F140.FillWeight = 90.0!
        Me.c05002PRINELIN010F140.HeaderText = "入院日"
        Me.c05002PRINELIN010F140.Name = "c05002PRINELIN010F140"
        Me.c05002PRINELIN010F140.ReadOnly = True
        Me.c05002PRINELIN010F140.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c05002PRINELIN010F140.Width = 90
        '
        'c06002PRINELIN010F140
        '
        Me.c06002PRINELIN010F140.DataPropertyName = "OUT_HSP_DT"
        Me.c06002PRINELIN010F140.FillWeight = 90.0!
        Me.c06002PRINELIN010F140.HeaderText = "退院日"
        Me.c06002PRINELIN010F140.Name = "c06002PRINELIN010F140"
        Me.c06002PRINELIN010F140.ReadOnly = True
        Me.c06002PRINELIN010F140.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c06002PRINELIN010F140.Width = 90
        '
        'c07002PRINELIN010F140
        '
        Me.c07002PRINELIN010F140.DataPropertyName = "HSP_CNL_RNM"
        Me.c07002PRINELIN010F140.FillWeight = 70.0!
        Me.c07002PRINELIN010F140.HeaderText = "入経路"
        Me.c07002PRINELIN010F140.Name = "c07002PRINELIN010F140"
        Me.c07002PRINELIN010F140.ReadOnly = True
        Me.c07002PRINELIN010F140.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c07002PRINELIN010F140.Width = 70
        '
        'c08002PRINELIN010F140
        '
        Me.c08002PRINELIN010F140.DataPropertyName = "OUT_HSP_CNL_RNM"
        Me.c08002PRINELIN010F140.FillWeight = 70.0!
        Me.c08002PRINELIN010F140.HeaderText = "退経路"
        Me.c08002PRINELIN010F140.Name = "c08002PRINELIN010F140"
        Me.c08002PRINELIN010F140.ReadOnly = True
        Me.c08002PRINELIN010F140.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c08002PRINELIN010F140.Width = 70
        '
        'c09002PRINELIN010F140
        '
        Me.c09002PRINELIN010F140.DataPropertyName = "OUT_HSP_OUTCOME_RNM"
        Me.c09002PRINELIN010F140.FillWeight = 70.0!
        Me.c09002PRINELIN010F140.HeaderText = "退転帰"
        Me.c09002PRINELIN010F140.Name = "c09002PRINELIN010F140"
        Me.c09002PRINELIN010F140.ReadOnly = True
        Me.c09002PRINELIN010F140.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c09002PRINELIN010F140.Width = 70
        '
        'c10002PRINELIN010F140
        '
        Me.c10002PRINELIN010F140.DataPropertyName = "HSP_DAYS"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N0"
        DataGridViewCellStyle9.NullValue = "0"
        Me.c10002PRINELIN010F140.DefaultCellStyle = DataGridViewCellStyle9
        Me.c10002PRINELIN010F140.FillWeight = 60.0!
        Me.c10002PRINELIN010F140.HeaderText = "日数"
        Me.c10002PRINELIN010F140.Name = "c10002PRINELIN010F140"
        Me.c10002PRINELIN010F140.ReadOnly = True
        Me.c10002PRINELIN010F140.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c10002PRINELIN010F140.Width = 60
        '
        'c11002PRINELIN010F140
        '
        Me.c11002PRINELIN010F140.DataPropertyName = "DOCTOR_NM"
        Me.c11002PRINELIN010F140.FillWeight = 176.0!
        Me.c11002PRINELIN010F140.HeaderText = "医師"
        Me.c11002PRINELIN010F140.Name = "c11002PRINELIN010F140"
        Me.c11002PRINELIN010F140.ReadOnly = True
        Me.c11002PRINELIN010F140.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c11002PRINELIN010F140.Width = 176
        '
        'c12002PRINELIN010F140
        '
        Me.c12002PRINELIN010F140.DataPropertyName = "CHANGE_DEPT_CHK_NM"
        Me.c12002PRINELIN010F140.FillWeight = 55.0!
        Me.c12002PRINELIN010F140.HeaderText = "転科"
        Me.c12002PRINELIN010F140.Name = "c12002PRINELIN010F140"
        Me.c12002PRINELIN010F140.ReadOnly = True
        Me.c12002PRINELIN010F140.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c12002PRINELIN010F140.Width = 55
        '
        'c13002PRINELIN010F140
        '
        Me.c13002PRINELIN010F140.DataPropertyName = "HOLD_DEPT_CHK_NM"
        Me.c13002PRINELIN010F140.FillWeight = 55.0!
        Me.c13002PRINELIN010F140.HeaderText = "兼科"
        Me.c13002PRINELIN010F140.Name = "c13002PRINELIN010F140"
        Me.c13002PRINELIN010F140.ReadOnly = True
        Me.c13002PRINELIN010F140.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c13002PRINELIN010F140.Width = 55
        '
        'lbl001PRINELIN010F140
        '
        Me.lbl001PRINELIN010F140.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl001PRINELIN010F140.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl001PRINELIN010F140.ForeColor = System.Drawing.Color.Green
        Me.lbl001PRINELIN010F140.Location = New System.Drawing.Point(5, 40)
        Me.lbl001PRINELIN010F140.Name = "lbl001PRINELIN010F140"
        Me.lbl001PRINELIN010F140.Size = New System.Drawing.Size(95, 21)
        Me.lbl001PRINELIN010F140.TabIndex = 3
        Me.lbl001PRINELIN010F140.Text = "入退院歴"
        Me.lbl001PRINELIN010F140.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btn005PRINELIN010F140
        '
        Me.btn005PRINELIN010F140.Location = New System.Drawing.Point(826, 325)
        Me.btn005PRINELIN010F140.Name = "btn005PRINELIN010F140"
        Me.btn005PRINELIN010F140.Size = New System.Drawing.Size(110, 23)
        Me.btn005PRINELIN010F140.TabIndex = 8
        Me.btn005PRINELIN010F140.Text = "確定(F7)"
        Me.btn005PRINELIN010F140.UseVisualStyleBackColor = True
        '
        'btn002PRINELIN010F140
        '
        Me.btn002PRINELIN010F140.Location = New System.Drawing.Point(826, 39)
        Me.btn002PRINELIN010F140.Name = "btn002PRINELIN010F140"
        Me.btn002PRINELIN010F140.Size = New System.Drawing.Size(110, 23)
        Me.btn002PRINELIN010F140.TabIndex = 9
        Me.btn002PRINELIN010F140.Text = "確定(F7)"
        Me.btn002PRINELIN010F140.UseVisualStyleBackColor = True
        '
        'PRINELIN010F140
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.ClientSize = New System.Drawing.Size(1057, 699)
        Me.Controls.Add(Me.btn002PRINELIN010F140)
        Me.Controls.Add(Me.btn005PRINELIN010F140)
        Me.Controls.Add(Me.dgv006PRINELIN010F140)
        Me.Controls.Add(Me.lbl004PRINELIN010F140)
        Me.Controls.Add(Me.dgv002PRINELIN010F140)
        Me.Controls.Add(Me.lbl001PRINELIN010F140)
        Me.HeaderButtonCount = 1
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "PRINELIN010F140"
        Me.Text = "入退院・科歴一覧"
        Me.Title = "入退院・科歴一覧"
        Me.Controls.SetChildIndex(Me.pnl001PRINELIN000F010, 0)
        Me.Controls.SetChildIndex(Me.lbl001PRINELIN010F140, 0)
        Me.Controls.SetChildIndex(Me.dgv002PRINELIN010F140, 0)
        Me.Controls.SetChildIndex(Me.lbl004PRINELIN010F140, 0)
        Me.Controls.SetChildIndex(Me.dgv006PRINELIN010F140, 0)
        Me.Controls.SetChildIndex(Me.btn005PRINELIN010F140, 0)
        Me.Controls.SetChildIndex(Me.btn002PRINELIN010F140, 0)
        Me.pnl001PRINELIN000F010.ResumeLayout(False)
        Me.pnl001PRINELIN000F010.PerformLayout()
        CType(Me.dgv006PRINELIN010F140, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv002PRINELIN010F140, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents dgv006PRINELIN010F140 As System.Windows.Forms.DataGridView
    Private WithEvents c01006PRINELIN010F140 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents c02006PRINELIN010F140 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents c03006PRINELIN010F140 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents c04006PRINELIN010F140 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents c05006PRINELIN010F140 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents c06006PRINELIN010F140 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents c07006PRINELIN010F140 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents c08006PRINELIN010F140 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents c09006PRINELIN010F140 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents c10006PRINELIN010F140 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents c11006PRINELIN010F140 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents c12006PRINELIN010F140 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents c13006PRINELIN010F140 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents c14006PRINELIN010F140 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents lbl004PRINELIN010F140 As System.Windows.Forms.Label
    Private WithEvents dgv002PRINELIN010F140 As System.Windows.Forms.DataGridView
    Private WithEvents c01002PRINELIN010F140 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents c02002PRINELIN010F140 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents c03002PRINELIN010F140 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents c04002PRINELIN010F140 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents c05002PRINELIN010F140 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents c06002PRINELIN010F140 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents c07002PRINELIN010F140 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents c08002PRINELIN010F140 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents c09002PRINELIN010F140 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents c10002PRINELIN010F140 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents c11002PRINELIN010F140 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents c12002PRINELIN010F140 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents c13002PRINELIN010F140 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents lbl001PRINELIN010F140 As System.Windows.Forms.Label
    Private WithEvents btn005PRINELIN010F140 As System.Windows.Forms.Button
    Private WithEvents btn002PRINELIN010F140 As System.Windows.Forms.Button
End Class
