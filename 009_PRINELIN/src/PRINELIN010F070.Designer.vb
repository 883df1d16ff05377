<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PRINELIN010F070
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
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle
        Me.dgv004PRINELIN010F070 = New System.Windows.Forms.DataGridView
        Me.lbl008PRINELIN010F070 = New System.Windows.Forms.Label
        Me.lbl009PRINELIN010F070 = New System.Windows.Forms.Label
        Me.pnl005PRINELIN010F070 = New System.Windows.Forms.Panel
        Me.btn001PRINELIN010F070 = New System.Windows.Forms.Button
        Me.lbl002PRINELIN010F070 = New System.Windows.Forms.Label
        Me.lbl003PRINELIN010F070 = New System.Windows.Forms.Label
        Me.lbl006PRINELIN010F070 = New System.Windows.Forms.Label
        Me.lbl007PRINELIN010F070 = New System.Windows.Forms.Label
        Me.c01004PRINELIN010F070 = New System.Windows.Forms.DataGridViewButtonColumn
        Me.c02004PRINELIN010F070 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c03004PRINELIN010F070 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c04004PRINELIN010F070 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c05004PRINELIN010F070 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c06004PRINELIN010F070 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c07004PRINELIN010F070 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c08004PRINELIN010F070 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c09004PRINELIN010F070 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c10004PRINELIN010F070 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c11004PRINELIN010F070 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pnl001PRINELIN000F010.SuspendLayout()
        CType(Me.dgv004PRINELIN010F070, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl005PRINELIN010F070.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn006PRINELIN000F010
        '
        Me.btn006PRINELIN000F010.Location = New System.Drawing.Point(935, 4)
        Me.btn006PRINELIN000F010.Margin = New System.Windows.Forms.Padding(8, 3, 8, 3)
        Me.btn006PRINELIN000F010.TabIndex = 999
        Me.btn006PRINELIN000F010.TabStop = False
        Me.btn006PRINELIN000F010.Text = "詳細"
        Me.btn006PRINELIN000F010.Visible = False
        '
        'btn003PRINELIN000F010
        '
        Me.btn003PRINELIN000F010.Location = New System.Drawing.Point(55, 3)
        Me.btn003PRINELIN000F010.Margin = New System.Windows.Forms.Padding(8, 3, 8, 3)
        '
        'btn004PRINELIN000F010
        '
        Me.btn004PRINELIN000F010.Location = New System.Drawing.Point(151, 3)
        Me.btn004PRINELIN000F010.Margin = New System.Windows.Forms.Padding(8, 3, 8, 3)
        '
        'btn005PRINELIN000F010
        '
        Me.btn005PRINELIN000F010.Location = New System.Drawing.Point(246, 3)
        Me.btn005PRINELIN000F010.Margin = New System.Windows.Forms.Padding(8, 3, 8, 3)
        '
        'btn007PRINELIN000F010
        '
        Me.btn007PRINELIN000F010.CausesValidation = False
        Me.btn007PRINELIN000F010.Location = New System.Drawing.Point(1035, 7)
        Me.btn007PRINELIN000F010.TabIndex = 999
        Me.btn007PRINELIN000F010.TabStop = False
        Me.btn007PRINELIN000F010.Text = "閉じる" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F12)"
        '
        'lbl002PRINELIN000F010
        '
        Me.lbl002PRINELIN000F010.Margin = New System.Windows.Forms.Padding(9, 0, 9, 0)
        Me.lbl002PRINELIN000F010.Size = New System.Drawing.Size(193, 35)
        Me.lbl002PRINELIN000F010.Text = "貸 出 履 歴"
        '
        'pnl001PRINELIN000F010
        '
        Me.pnl001PRINELIN000F010.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnl001PRINELIN000F010.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl001PRINELIN000F010.Location = New System.Drawing.Point(2, 2)
        Me.pnl001PRINELIN000F010.Size = New System.Drawing.Size(1127, 55)
        '
        'dgv004PRINELIN010F070
        '
        Me.dgv004PRINELIN010F070.AllowUserToAddRows = False
        Me.dgv004PRINELIN010F070.AllowUserToDeleteRows = False
        Me.dgv004PRINELIN010F070.AllowUserToResizeRows = False
        DataGridViewCellStyle20.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dgv004PRINELIN010F070.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle20
        Me.dgv004PRINELIN010F070.ColumnHeadersHeight = 21
        Me.dgv004PRINELIN010F070.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv004PRINELIN010F070.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c01004PRINELIN010F070, Me.c02004PRINELIN010F070, Me.c03004PRINELIN010F070, Me.c04004PRINELIN010F070, Me.c05004PRINELIN010F070, Me.c06004PRINELIN010F070, Me.c07004PRINELIN010F070, Me.c08004PRINELIN010F070, Me.c09004PRINELIN010F070, Me.c10004PRINELIN010F070, Me.c11004PRINELIN010F070})
        DataGridViewCellStyle7 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv004PRINELIN010F070.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgv004PRINELIN010F070.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgv004PRINELIN010F070.EnableHeadersVisualStyles = False
        Me.dgv004PRINELIN010F070.Location = New System.Drawing.Point(2, 104)
        Me.dgv004PRINELIN010F070.MultiSelect = False
        Me.dgv004PRINELIN010F070.Name = "dgv004PRINELIN010F070"
        Me.dgv004PRINELIN010F070.ReadOnly = True
        Me.dgv004PRINELIN010F070.RowHeadersVisible = False
        DataGridViewCellStyle13 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle13.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dgv004PRINELIN010F070.RowsDefaultCellStyle = DataGridViewCellStyle13
        Me.dgv004PRINELIN010F070.RowTemplate.Height = 21
        Me.dgv004PRINELIN010F070.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv004PRINELIN010F070.Size = New System.Drawing.Size(1127, 265)
        Me.dgv004PRINELIN010F070.StandardTab = True
        Me.dgv004PRINELIN010F070.TabIndex = 1
        '
        'lbl008PRINELIN010F070
        '
        Me.lbl008PRINELIN010F070.AutoSize = True
        Me.lbl008PRINELIN010F070.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl008PRINELIN010F070.Location = New System.Drawing.Point(879, 71)
        Me.lbl008PRINELIN010F070.Name = "lbl008PRINELIN010F070"
        Me.lbl008PRINELIN010F070.Size = New System.Drawing.Size(71, 15)
        Me.lbl008PRINELIN010F070.TabIndex = 1016
        Me.lbl008PRINELIN010F070.Text = "病歴番号"
        '
        'lbl009PRINELIN010F070
        '
        Me.lbl009PRINELIN010F070.AutoEllipsis = True
        Me.lbl009PRINELIN010F070.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl009PRINELIN010F070.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl009PRINELIN010F070.Location = New System.Drawing.Point(954, 67)
        Me.lbl009PRINELIN010F070.Name = "lbl009PRINELIN010F070"
        Me.lbl009PRINELIN010F070.Size = New System.Drawing.Size(168, 23)
        Me.lbl009PRINELIN010F070.TabIndex = 1015
        Me.lbl009PRINELIN010F070.Text = "１２３４５６７８９０"
        Me.lbl009PRINELIN010F070.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnl005PRINELIN010F070
        '
        Me.pnl005PRINELIN010F070.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl005PRINELIN010F070.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnl005PRINELIN010F070.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl005PRINELIN010F070.Controls.Add(Me.btn001PRINELIN010F070)
        Me.pnl005PRINELIN010F070.Controls.Add(Me.lbl002PRINELIN010F070)
        Me.pnl005PRINELIN010F070.Controls.Add(Me.lbl003PRINELIN010F070)
        Me.pnl005PRINELIN010F070.Controls.Add(Me.lbl006PRINELIN010F070)
        Me.pnl005PRINELIN010F070.Controls.Add(Me.lbl007PRINELIN010F070)
        Me.pnl005PRINELIN010F070.Location = New System.Drawing.Point(2, 59)
        Me.pnl005PRINELIN010F070.Name = "pnl005PRINELIN010F070"
        Me.pnl005PRINELIN010F070.Size = New System.Drawing.Size(872, 43)
        Me.pnl005PRINELIN010F070.TabIndex = 1014
        '
        'btn001PRINELIN010F070
        '
        Me.btn001PRINELIN010F070.AutoEllipsis = True
        Me.btn001PRINELIN010F070.BackColor = System.Drawing.SystemColors.Control
        Me.btn001PRINELIN010F070.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn001PRINELIN010F070.Location = New System.Drawing.Point(3, 3)
        Me.btn001PRINELIN010F070.Name = "btn001PRINELIN010F070"
        Me.btn001PRINELIN010F070.Size = New System.Drawing.Size(138, 34)
        Me.btn001PRINELIN010F070.TabIndex = 1017
        Me.btn001PRINELIN010F070.TabStop = False
        Me.btn001PRINELIN010F070.Text = "1000000001"
        Me.btn001PRINELIN010F070.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn001PRINELIN010F070.UseVisualStyleBackColor = True
        '
        'lbl002PRINELIN010F070
        '
        Me.lbl002PRINELIN010F070.AutoEllipsis = True
        Me.lbl002PRINELIN010F070.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl002PRINELIN010F070.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl002PRINELIN010F070.Location = New System.Drawing.Point(144, 5)
        Me.lbl002PRINELIN010F070.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl002PRINELIN010F070.Name = "lbl002PRINELIN010F070"
        Me.lbl002PRINELIN010F070.Size = New System.Drawing.Size(178, 30)
        Me.lbl002PRINELIN010F070.TabIndex = 999
        Me.lbl002PRINELIN010F070.Text = "１２３４５６７"
        Me.lbl002PRINELIN010F070.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl003PRINELIN010F070
        '
        Me.lbl003PRINELIN010F070.AutoEllipsis = True
        Me.lbl003PRINELIN010F070.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl003PRINELIN010F070.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl003PRINELIN010F070.Location = New System.Drawing.Point(325, 5)
        Me.lbl003PRINELIN010F070.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl003PRINELIN010F070.Name = "lbl003PRINELIN010F070"
        Me.lbl003PRINELIN010F070.Size = New System.Drawing.Size(178, 30)
        Me.lbl003PRINELIN010F070.TabIndex = 999
        Me.lbl003PRINELIN010F070.Text = "診療録１２３４"
        Me.lbl003PRINELIN010F070.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl006PRINELIN010F070
        '
        Me.lbl006PRINELIN010F070.AutoEllipsis = True
        Me.lbl006PRINELIN010F070.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl006PRINELIN010F070.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl006PRINELIN010F070.Location = New System.Drawing.Point(506, 5)
        Me.lbl006PRINELIN010F070.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl006PRINELIN010F070.Name = "lbl006PRINELIN010F070"
        Me.lbl006PRINELIN010F070.Size = New System.Drawing.Size(178, 30)
        Me.lbl006PRINELIN010F070.TabIndex = 999
        Me.lbl006PRINELIN010F070.Text = "区分３４５６１"
        Me.lbl006PRINELIN010F070.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl007PRINELIN010F070
        '
        Me.lbl007PRINELIN010F070.AutoEllipsis = True
        Me.lbl007PRINELIN010F070.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl007PRINELIN010F070.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl007PRINELIN010F070.Location = New System.Drawing.Point(687, 5)
        Me.lbl007PRINELIN010F070.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl007PRINELIN010F070.Name = "lbl007PRINELIN010F070"
        Me.lbl007PRINELIN010F070.Size = New System.Drawing.Size(178, 30)
        Me.lbl007PRINELIN010F070.TabIndex = 999
        Me.lbl007PRINELIN010F070.Text = "区分３４５１２"
        Me.lbl007PRINELIN010F070.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'c01004PRINELIN010F070
        '
        Me.c01004PRINELIN010F070.DataPropertyName = "SLIP_CD"
        DataGridViewCellStyle11 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.c01004PRINELIN010F070.DefaultCellStyle = DataGridViewCellStyle11
        Me.c01004PRINELIN010F070.HeaderText = "伝票番号"
        Me.c01004PRINELIN010F070.Name = "c01004PRINELIN010F070"
        Me.c01004PRINELIN010F070.ReadOnly = True
        Me.c01004PRINELIN010F070.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.c01004PRINELIN010F070.ToolTipText = "伝票番号"
        Me.c01004PRINELIN010F070.Width = 95
        '
        'c02004PRINELIN010F070
        '
        Me.c02004PRINELIN010F070.DataPropertyName = "LENDAIM_RNM"
        DataGridViewCellStyle14 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.c02004PRINELIN010F070.DefaultCellStyle = DataGridViewCellStyle14
        Me.c02004PRINELIN010F070.HeaderText = "目的"
        Me.c02004PRINELIN010F070.Name = "c02004PRINELIN010F070"
        Me.c02004PRINELIN010F070.ReadOnly = True
        Me.c02004PRINELIN010F070.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c02004PRINELIN010F070.ToolTipText = "貸出目的"
        Me.c02004PRINELIN010F070.Width = 65
        '
        'c03004PRINELIN010F070
        '
        Me.c03004PRINELIN010F070.DataPropertyName = "LCT_NM"
        DataGridViewCellStyle18 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.c03004PRINELIN010F070.DefaultCellStyle = DataGridViewCellStyle18
        Me.c03004PRINELIN010F070.HeaderText = "貸場"
        Me.c03004PRINELIN010F070.Name = "c03004PRINELIN010F070"
        Me.c03004PRINELIN010F070.ReadOnly = True
        Me.c03004PRINELIN010F070.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c03004PRINELIN010F070.ToolTipText = "貸出場所"
        Me.c03004PRINELIN010F070.Width = 120
        '
        'c04004PRINELIN010F070
        '
        Me.c04004PRINELIN010F070.DataPropertyName = "ISSUE_DT"
        DataGridViewCellStyle15 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle15.Format = "d"
        DataGridViewCellStyle15.NullValue = Nothing
        Me.c04004PRINELIN010F070.DefaultCellStyle = DataGridViewCellStyle15
        Me.c04004PRINELIN010F070.HeaderText = "貸出日"
        Me.c04004PRINELIN010F070.Name = "c04004PRINELIN010F070"
        Me.c04004PRINELIN010F070.ReadOnly = True
        Me.c04004PRINELIN010F070.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c04004PRINELIN010F070.ToolTipText = "貸出日"
        Me.c04004PRINELIN010F070.Width = 95
        '
        'c05004PRINELIN010F070
        '
        Me.c05004PRINELIN010F070.DataPropertyName = "EXPECTBACK_DT"
        DataGridViewCellStyle16 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle16.Format = "d"
        DataGridViewCellStyle16.NullValue = Nothing
        Me.c05004PRINELIN010F070.DefaultCellStyle = DataGridViewCellStyle16
        Me.c05004PRINELIN010F070.HeaderText = "返却予定日"
        Me.c05004PRINELIN010F070.Name = "c05004PRINELIN010F070"
        Me.c05004PRINELIN010F070.ReadOnly = True
        Me.c05004PRINELIN010F070.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c05004PRINELIN010F070.ToolTipText = "返却予定日"
        Me.c05004PRINELIN010F070.Width = 95
        '
        'c06004PRINELIN010F070
        '
        Me.c06004PRINELIN010F070.DataPropertyName = "URGEDBACK_DT"
        DataGridViewCellStyle17 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle17.Format = "d"
        DataGridViewCellStyle17.NullValue = Nothing
        Me.c06004PRINELIN010F070.DefaultCellStyle = DataGridViewCellStyle17
        Me.c06004PRINELIN010F070.HeaderText = "返却督促日"
        Me.c06004PRINELIN010F070.Name = "c06004PRINELIN010F070"
        Me.c06004PRINELIN010F070.ReadOnly = True
        Me.c06004PRINELIN010F070.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c06004PRINELIN010F070.ToolTipText = "返却督促日"
        Me.c06004PRINELIN010F070.Width = 95
        '
        'c07004PRINELIN010F070
        '
        Me.c07004PRINELIN010F070.DataPropertyName = "BACK_DT"
        DataGridViewCellStyle8 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle8.Format = "d"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.c07004PRINELIN010F070.DefaultCellStyle = DataGridViewCellStyle8
        Me.c07004PRINELIN010F070.HeaderText = "返却日"
        Me.c07004PRINELIN010F070.Name = "c07004PRINELIN010F070"
        Me.c07004PRINELIN010F070.ReadOnly = True
        Me.c07004PRINELIN010F070.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c07004PRINELIN010F070.ToolTipText = "返却日"
        Me.c07004PRINELIN010F070.Width = 95
        '
        'c08004PRINELIN010F070
        '
        Me.c08004PRINELIN010F070.DataPropertyName = "BORROWER_NM"
        DataGridViewCellStyle9 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.c08004PRINELIN010F070.DefaultCellStyle = DataGridViewCellStyle9
        Me.c08004PRINELIN010F070.HeaderText = "借用者"
        Me.c08004PRINELIN010F070.Name = "c08004PRINELIN010F070"
        Me.c08004PRINELIN010F070.ReadOnly = True
        Me.c08004PRINELIN010F070.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c08004PRINELIN010F070.ToolTipText = "借用者"
        Me.c08004PRINELIN010F070.Width = 120
        '
        'c09004PRINELIN010F070
        '
        Me.c09004PRINELIN010F070.DataPropertyName = "TAKER_NM"
        DataGridViewCellStyle10 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.c09004PRINELIN010F070.DefaultCellStyle = DataGridViewCellStyle10
        Me.c09004PRINELIN010F070.HeaderText = "帯出者"
        Me.c09004PRINELIN010F070.Name = "c09004PRINELIN010F070"
        Me.c09004PRINELIN010F070.ReadOnly = True
        Me.c09004PRINELIN010F070.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c09004PRINELIN010F070.ToolTipText = "帯出者"
        Me.c09004PRINELIN010F070.Width = 120
        '
        'c10004PRINELIN010F070
        '
        Me.c10004PRINELIN010F070.DataPropertyName = "LENDCLERK_NM"
        DataGridViewCellStyle12 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.c10004PRINELIN010F070.DefaultCellStyle = DataGridViewCellStyle12
        Me.c10004PRINELIN010F070.HeaderText = "貸出取扱者"
        Me.c10004PRINELIN010F070.Name = "c10004PRINELIN010F070"
        Me.c10004PRINELIN010F070.ReadOnly = True
        Me.c10004PRINELIN010F070.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c10004PRINELIN010F070.ToolTipText = "貸出取扱者"
        Me.c10004PRINELIN010F070.Width = 120
        '
        'c11004PRINELIN010F070
        '
        Me.c11004PRINELIN010F070.DataPropertyName = "BACKCLERK_NM"
        DataGridViewCellStyle1 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.c11004PRINELIN010F070.DefaultCellStyle = DataGridViewCellStyle1
        Me.c11004PRINELIN010F070.HeaderText = "返却取扱者"
        Me.c11004PRINELIN010F070.Name = "c11004PRINELIN010F070"
        Me.c11004PRINELIN010F070.ReadOnly = True
        Me.c11004PRINELIN010F070.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c11004PRINELIN010F070.ToolTipText = "返却取扱者"
        Me.c11004PRINELIN010F070.Width = 120
        '
        'PRINELIN010F070
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1131, 399)
        Me.Controls.Add(Me.lbl008PRINELIN010F070)
        Me.Controls.Add(Me.lbl009PRINELIN010F070)
        Me.Controls.Add(Me.pnl005PRINELIN010F070)
        Me.Controls.Add(Me.dgv004PRINELIN010F070)
        Me.HeaderButtonCount = 1
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "PRINELIN010F070"
        Me.Text = "貸出履歴"
        Me.Title = "貸 出 履 歴"
        Me.Controls.SetChildIndex(Me.pnl001PRINELIN000F010, 0)
        Me.Controls.SetChildIndex(Me.dgv004PRINELIN010F070, 0)
        Me.Controls.SetChildIndex(Me.pnl005PRINELIN010F070, 0)
        Me.Controls.SetChildIndex(Me.lbl009PRINELIN010F070, 0)
        Me.Controls.SetChildIndex(Me.lbl008PRINELIN010F070, 0)
        Me.pnl001PRINELIN000F010.ResumeLayout(False)
        Me.pnl001PRINELIN000F010.PerformLayout()
        CType(Me.dgv004PRINELIN010F070, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl005PRINELIN010F070.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgv004PRINELIN010F070 As System.Windows.Forms.DataGridView
    Friend WithEvents lbl008PRINELIN010F070 As System.Windows.Forms.Label
    Friend WithEvents lbl009PRINELIN010F070 As System.Windows.Forms.Label
    Friend WithEvents pnl005PRINELIN010F070 As System.Windows.Forms.Panel
    Friend WithEvents lbl002PRINELIN010F070 As System.Windows.Forms.Label
    Friend WithEvents lbl003PRINELIN010F070 As System.Windows.Forms.Label
    Friend WithEvents lbl006PRINELIN010F070 As System.Windows.Forms.Label
    Friend WithEvents lbl007PRINELIN010F070 As System.Windows.Forms.Label
    Friend WithEvents btn001PRINELIN010F070 As System.Windows.Forms.Button
    Friend WithEvents c01004PRINELIN010F070 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents c02004PRINELIN010F070 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c03004PRINELIN010F070 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c04004PRINELIN010F070 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c05004PRINELIN010F070 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c06004PRINELIN010F070 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c07004PRINELIN010F070 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c08004PRINELIN010F070 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c09004PRINELIN010F070 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c10004PRINELIN010F070 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c11004PRINELIN010F070 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
