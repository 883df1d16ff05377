Partial Class LSR010F080
    Inherits LSR000F020
    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim c02CellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim c10CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c11CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c12CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c13CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c14CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c15CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c16CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c17CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c18CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c20CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c22CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c23CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c24CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c25CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c26CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c27CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c28CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c29CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c31CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c33CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c34CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c35CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c36CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c37CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c38CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c39CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c40CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c42CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c44CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c45CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c46CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c47CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c48CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c49CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c50CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c51CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c52CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c61CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c63CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c64CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c65CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c66CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c67CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c68CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c69CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c70CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c72CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c74CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c75CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c76CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c77CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c78CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c79CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c80CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c83CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c84CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim c85CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim ca7CellStyle As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim dgv001CellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.dgv001LSR010F080 = New System.Windows.Forms.DataGridView
        Me.c01001LSR010F080 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.c02001LSR010F080 = New System.Windows.Forms.DataGridViewButtonColumn
        Me.c03001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c04001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c05001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c07001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c08001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c09001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ca7001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c10001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c11001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c12001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c13001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c14001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c15001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c16001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c17001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c18001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c19001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c20001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c21001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c22001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c23001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c24001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c25001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c26001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c27001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c28001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c29001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c30001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c31001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c32001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c33001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c34001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c35001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c36001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c37001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c38001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c39001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c40001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c41001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c42001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c43001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c44001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c45001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c46001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c47001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c48001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c49001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c50001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c51001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c52001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c53001LSR010F080 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.c54001LSR010F080 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.c55001LSR010F080 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.c56001LSR010F080 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.c57001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c58001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c59001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c60001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c61001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c62001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c63001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c64001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c66001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c67001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c68001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c69001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c70001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c71001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c72001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c73001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c74001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c75001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c76001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c77001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c78001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c79001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c80001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c81001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c82001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c83001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c84001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c85001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c86001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c87001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c88001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c89001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c90001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c91001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c92001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c93001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c94001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c95001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c96001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c97001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c98001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c99001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ca0001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ca1001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ca2001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ca3001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ca4001LSR010F080 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.ca5001LSR010F080 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.ca6001LSR010F080 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pnl001LSR000F020.SuspendLayout()
        CType(Me.pct003LSR000F020, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp008LSR000F020.SuspendLayout()
        CType(Me.dgv001LSR010F080, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl002LSR000F020
        '
        Me.lbl002LSR000F020.Size = New System.Drawing.Size(144, 26)
        Me.lbl002LSR000F020.Text = "貸 出 一 覧"
        '
        'pnl001LSR000F020
        '
        Me.pnl001LSR000F020.Size = New System.Drawing.Size(1036, 57)
        '
        'pct003LSR000F020
        '
        Me.pct003LSR000F020.Size = New System.Drawing.Size(144, 26)
        '
        'btn014LSR000F020
        '
        Me.btn014LSR000F020.Location = New System.Drawing.Point(676, 3)
        Me.btn014LSR000F020.TabIndex = 999
        '
        'btn016LSR000F020
        '
        Me.btn016LSR000F020.CausesValidation = False
        Me.btn016LSR000F020.Location = New System.Drawing.Point(918, 3)
        Me.btn016LSR000F020.TabIndex = 999
        '
        'btn015LSR000F020
        '
        Me.btn015LSR000F020.Location = New System.Drawing.Point(797, 3)
        '
        'lbl017LSR000F020
        '
        Me.lbl017LSR000F020.Location = New System.Drawing.Point(896, 33)
        '
        'grp008LSR000F020
        '
        Me.grp008LSR000F020.Visible = False
        '
        'lbl018LSR000F020
        '
        Me.lbl018LSR000F020.Location = New System.Drawing.Point(1005, 37)
        '
        'rdo020LSR000F020
        '
        Me.rdo020LSR000F020.Checked = True
        Me.rdo020LSR000F020.TabStop = True
        '
        'rdo019LSR000F020
        '
        Me.rdo019LSR000F020.Checked = False
        Me.rdo019LSR000F020.TabStop = False
        '
        'dgv001LSR010F080
        '
        Me.dgv001LSR010F080.AllowUserToAddRows = False
        Me.dgv001LSR010F080.AllowUserToDeleteRows = False
        Me.dgv001LSR010F080.AllowUserToResizeRows = False
        dgv001CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dgv001CellStyle.BackColor = System.Drawing.SystemColors.Control
        dgv001CellStyle.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        dgv001CellStyle.ForeColor = System.Drawing.SystemColors.WindowText
        dgv001CellStyle.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dgv001CellStyle.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dgv001CellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv001LSR010F080.ColumnHeadersDefaultCellStyle = dgv001CellStyle
        Me.dgv001LSR010F080.ColumnHeadersHeight = 21
        Me.dgv001LSR010F080.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv001LSR010F080.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c01001LSR010F080, Me.c02001LSR010F080, Me.c03001LSR010F080, Me.c04001LSR010F080, Me.c05001LSR010F080, Me.c07001LSR010F080, Me.c08001LSR010F080, Me.c09001LSR010F080, Me.ca7001LSR010F080, Me.c10001LSR010F080, Me.c11001LSR010F080, Me.c12001LSR010F080, Me.c13001LSR010F080, Me.c14001LSR010F080, Me.c15001LSR010F080, Me.c16001LSR010F080, Me.c17001LSR010F080, Me.c18001LSR010F080, Me.c19001LSR010F080, Me.c20001LSR010F080, Me.c21001LSR010F080, Me.c22001LSR010F080, Me.c23001LSR010F080, Me.c24001LSR010F080, Me.c25001LSR010F080, Me.c26001LSR010F080, Me.c27001LSR010F080, Me.c28001LSR010F080, Me.c29001LSR010F080, Me.c30001LSR010F080, Me.c31001LSR010F080, Me.c32001LSR010F080, Me.c33001LSR010F080, Me.c34001LSR010F080, Me.c35001LSR010F080, Me.c36001LSR010F080, Me.c37001LSR010F080, Me.c38001LSR010F080, Me.c39001LSR010F080, Me.c40001LSR010F080, Me.c41001LSR010F080, Me.c42001LSR010F080, Me.c43001LSR010F080, Me.c44001LSR010F080, Me.c45001LSR010F080, Me.c46001LSR010F080, Me.c47001LSR010F080, Me.c48001LSR010F080, Me.c49001LSR010F080, Me.c50001LSR010F080, Me.c51001LSR010F080, Me.c52001LSR010F080, Me.c53001LSR010F080, Me.c54001LSR010F080, Me.c55001LSR010F080, Me.c56001LSR010F080, Me.c57001LSR010F080, Me.c58001LSR010F080, Me.c59001LSR010F080, Me.c60001LSR010F080, Me.c61001LSR010F080, Me.c62001LSR010F080, Me.c63001LSR010F080, Me.c64001LSR010F080, Me.c66001LSR010F080, Me.c67001LSR010F080, Me.c68001LSR010F080, Me.c69001LSR010F080, Me.c70001LSR010F080, Me.c71001LSR010F080, Me.c72001LSR010F080, Me.c73001LSR010F080, Me.c74001LSR010F080, Me.c75001LSR010F080, Me.c76001LSR010F080, Me.c77001LSR010F080, Me.c78001LSR010F080, Me.c79001LSR010F080, Me.c80001LSR010F080, Me.c81001LSR010F080, Me.c82001LSR010F080, Me.c83001LSR010F080, Me.c84001LSR010F080, Me.c85001LSR010F080, Me.c86001LSR010F080, Me.c87001LSR010F080, Me.c88001LSR010F080, Me.c89001LSR010F080, Me.c90001LSR010F080, Me.c91001LSR010F080, Me.c92001LSR010F080, Me.c93001LSR010F080, Me.c94001LSR010F080, Me.c95001LSR010F080, Me.c96001LSR010F080, Me.c97001LSR010F080, Me.c98001LSR010F080, Me.c99001LSR010F080, Me.ca0001LSR010F080, Me.ca1001LSR010F080, Me.ca2001LSR010F080, Me.ca3001LSR010F080, Me.ca4001LSR010F080, Me.ca5001LSR010F080, Me.ca6001LSR010F080})
        Me.dgv001LSR010F080.EnableHeadersVisualStyles = False
        Me.dgv001LSR010F080.Location = New System.Drawing.Point(2, 59)
        Me.dgv001LSR010F080.MultiSelect = False
        Me.dgv001LSR010F080.Name = "dgv001LSR010F080"
        Me.dgv001LSR010F080.RowHeadersVisible = False
        Me.dgv001LSR010F080.RowTemplate.Height = 21
        Me.dgv001LSR010F080.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv001LSR010F080.Size = New System.Drawing.Size(1036, 613)
        Me.dgv001LSR010F080.StandardTab = True
        Me.dgv001LSR010F080.TabIndex = 0
        '
        'c01001LSR010F080
        '
        Me.c01001LSR010F080.DataPropertyName = "SELECTED"
        Me.c01001LSR010F080.FalseValue = "0"
        Me.c01001LSR010F080.Frozen = True
        Me.c01001LSR010F080.HeaderText = ""
        Me.c01001LSR010F080.Name = CST_CLM_SELECTED
        Me.c01001LSR010F080.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c01001LSR010F080.TrueValue = "-1"
        Me.c01001LSR010F080.Width = 25
        '
        'c02001LSR010F080
        '
        Me.c02001LSR010F080.DataPropertyName = "PATIENT_NO"
        c02CellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c02001LSR010F080.DefaultCellStyle = c02CellStyle1
        Me.c02001LSR010F080.Frozen = True
        Me.c02001LSR010F080.HeaderText = "患者番号"
        Me.c02001LSR010F080.Name = CST_CLM_PATIENT_NO
        Me.c02001LSR010F080.ReadOnly = True
        Me.c02001LSR010F080.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.c02001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c02001LSR010F080.ToolTipText = "患者番号"
        Me.c02001LSR010F080.Width = 95
        '
        'c03001LSR010F080
        '
        Me.c03001LSR010F080.DataPropertyName = "BYOREKI_NO"
        c10CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c10CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c03001LSR010F080.DefaultCellStyle = c10CellStyle
        Me.c03001LSR010F080.HeaderText = "病歴番号"
        Me.c03001LSR010F080.Name = CST_CLM_BYOREKI
        Me.c03001LSR010F080.ReadOnly = True
        Me.c03001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c03001LSR010F080.ToolTipText = "病歴番号"
        Me.c03001LSR010F080.Width = 90
        '
        'c04001LSR010F080
        '
        Me.c04001LSR010F080.DataPropertyName = "PATIENT_KNM"
        c11CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c11CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c04001LSR010F080.DefaultCellStyle = c11CellStyle
        Me.c04001LSR010F080.HeaderText = "カナ"
        Me.c04001LSR010F080.Name = "c04001LSR010F080"
        Me.c04001LSR010F080.ReadOnly = True
        Me.c04001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c04001LSR010F080.ToolTipText = "氏名カナ"
        Me.c04001LSR010F080.Visible = False
        Me.c04001LSR010F080.Width = 120
        '
        'c05001LSR010F080
        '
        Me.c05001LSR010F080.DataPropertyName = "PATIENT_NM"
        c12CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c12CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c05001LSR010F080.DefaultCellStyle = c12CellStyle
        Me.c05001LSR010F080.HeaderText = "氏名"
        Me.c05001LSR010F080.Name = "c05001LSR010F080"
        Me.c05001LSR010F080.ReadOnly = True
        Me.c05001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c05001LSR010F080.ToolTipText = "氏名"
        Me.c05001LSR010F080.Width = 120
        '
        'c07001LSR010F080
        '
        Me.c07001LSR010F080.DataPropertyName = "GENDER_CD"
        c13CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c13CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c07001LSR010F080.DefaultCellStyle = c13CellStyle
        Me.c07001LSR010F080.HeaderText = "性コード"
        Me.c07001LSR010F080.Name = "c07001LSR010F080"
        Me.c07001LSR010F080.ReadOnly = True
        Me.c07001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c07001LSR010F080.ToolTipText = "性別コード"
        Me.c07001LSR010F080.Visible = False
        Me.c07001LSR010F080.Width = 80
        '
        'c08001LSR010F080
        '
        Me.c08001LSR010F080.DataPropertyName = "GENDER_NM"
        c14CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c14CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c08001LSR010F080.DefaultCellStyle = c14CellStyle
        Me.c08001LSR010F080.HeaderText = "性"
        Me.c08001LSR010F080.Name = "c08001LSR010F080"
        Me.c08001LSR010F080.ReadOnly = True
        Me.c08001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c08001LSR010F080.ToolTipText = "性別"
        Me.c08001LSR010F080.Visible = False
        Me.c08001LSR010F080.Width = 35
        '
        'c09001LSR010F080
        '
        Me.c09001LSR010F080.DataPropertyName = "BIRTH_DT"
        c15CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c15CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        c15CellStyle.NullValue = Nothing
        Me.c09001LSR010F080.DefaultCellStyle = c15CellStyle
        Me.c09001LSR010F080.HeaderText = "生年月日"
        Me.c09001LSR010F080.Name = "c09001LSR010F080"
        Me.c09001LSR010F080.ReadOnly = True
        Me.c09001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c09001LSR010F080.ToolTipText = "生年月日"
        Me.c09001LSR010F080.Visible = False
        Me.c09001LSR010F080.Width = 95
        '
        'ca7001LSR010F080
        '
        Me.ca7001LSR010F080.DataPropertyName = "FIRSTHSPVST_DT"
        ca7CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        ca7CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ca7001LSR010F080.DefaultCellStyle = ca7CellStyle
        Me.ca7001LSR010F080.HeaderText = "初回来院日"
        Me.ca7001LSR010F080.Name = "ca7001LSR010F080"
        Me.ca7001LSR010F080.ReadOnly = True
        Me.ca7001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ca7001LSR010F080.ToolTipText = "初回来院日"
        Me.ca7001LSR010F080.Visible = False
        Me.ca7001LSR010F080.Width = 95
        '
        'c10001LSR010F080
        '
        Me.c10001LSR010F080.DataPropertyName = "LASTHSPVST_DT"
        c10CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c10CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        c10CellStyle.Format = "d"
        c10CellStyle.NullValue = Nothing
        Me.c10001LSR010F080.DefaultCellStyle = c10CellStyle
        Me.c10001LSR010F080.HeaderText = "最終来院日"
        Me.c10001LSR010F080.Name = "c10001LSR010F080"
        Me.c10001LSR010F080.ReadOnly = True
        Me.c10001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c10001LSR010F080.ToolTipText = "最終来院日"
        Me.c10001LSR010F080.Visible = False
        Me.c10001LSR010F080.Width = 95
        '
        'c11001LSR010F080
        '
        Me.c11001LSR010F080.DataPropertyName = "LASTLEFTHSP_DT"
        c11CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c11CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        c11CellStyle.Format = "d"
        Me.c11001LSR010F080.DefaultCellStyle = c11CellStyle
        Me.c11001LSR010F080.HeaderText = "最終退院日"
        Me.c11001LSR010F080.Name = "c11001LSR010F080"
        Me.c11001LSR010F080.ReadOnly = True
        Me.c11001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c11001LSR010F080.ToolTipText = "最終退院日"
        Me.c11001LSR010F080.Visible = False
        Me.c11001LSR010F080.Width = 95
        '
        'c12001LSR010F080
        '
        Me.c12001LSR010F080.DataPropertyName = "PATIENT_REMARKS"
        c12CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c12CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c12001LSR010F080.DefaultCellStyle = c12CellStyle
        Me.c12001LSR010F080.HeaderText = "患者コメント"
        Me.c12001LSR010F080.Name = "c12001LSR010F080"
        Me.c12001LSR010F080.ReadOnly = True
        Me.c12001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c12001LSR010F080.ToolTipText = "患者コメント"
        Me.c12001LSR010F080.Visible = False
        Me.c12001LSR010F080.Width = 300
        '
        'c13001LSR010F080
        '
        Me.c13001LSR010F080.DataPropertyName = "MNGITEM_CD"
        c13CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c13CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c13001LSR010F080.DefaultCellStyle = c13CellStyle
        Me.c13001LSR010F080.HeaderText = "物コード"
        Me.c13001LSR010F080.Name = "c13001LSR010F080"
        Me.c13001LSR010F080.ReadOnly = True
        Me.c13001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c13001LSR010F080.ToolTipText = "管理物コード"
        Me.c13001LSR010F080.Visible = False
        Me.c13001LSR010F080.Width = 80
        '
        'c14001LSR010F080
        '
        Me.c14001LSR010F080.DataPropertyName = "MNGITEM_NM"
        c14CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c14CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c14001LSR010F080.DefaultCellStyle = c14CellStyle
        Me.c14001LSR010F080.HeaderText = "物正式"
        Me.c14001LSR010F080.Name = "c14001LSR010F080"
        Me.c14001LSR010F080.ReadOnly = True
        Me.c14001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c14001LSR010F080.ToolTipText = "管理物名称"
        Me.c14001LSR010F080.Visible = False
        Me.c14001LSR010F080.Width = 125
        '
        'c15001LSR010F080
        '
        Me.c15001LSR010F080.DataPropertyName = "MNGITEM_RNM"
        c15CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c15CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c15001LSR010F080.DefaultCellStyle = c15CellStyle
        Me.c15001LSR010F080.HeaderText = "物"
        Me.c15001LSR010F080.Name = "c15001LSR010F080"
        Me.c15001LSR010F080.ReadOnly = True
        Me.c15001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c15001LSR010F080.ToolTipText = "管理物略称"
        Me.c15001LSR010F080.Width = 65
        '
        'c16001LSR010F080
        '
        Me.c16001LSR010F080.DataPropertyName = "MNG_DSPORDER"
        c16CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c16CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c16001LSR010F080.DefaultCellStyle = c16CellStyle
        Me.c16001LSR010F080.HeaderText = "物順"
        Me.c16001LSR010F080.Name = CST_CLM_MNGITEM_DSP
        Me.c16001LSR010F080.ReadOnly = True
        Me.c16001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c16001LSR010F080.ToolTipText = "管理物表示順"
        Me.c16001LSR010F080.Visible = False
        Me.c16001LSR010F080.Width = 45
        '
        'c17001LSR010F080
        '
        Me.c17001LSR010F080.DataPropertyName = "DIV1_CD"
        c17CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c17CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c17001LSR010F080.DefaultCellStyle = c17CellStyle
        Me.c17001LSR010F080.HeaderText = "区分１コード"
        Me.c17001LSR010F080.Name = CST_CLM_DIV1_CD
        Me.c17001LSR010F080.ReadOnly = True
        Me.c17001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c17001LSR010F080.ToolTipText = "区分１コード"
        Me.c17001LSR010F080.Visible = False
        Me.c17001LSR010F080.Width = 110
        '
        'c18001LSR010F080
        '
        Me.c18001LSR010F080.DataPropertyName = "DIV1_NM"
        c18CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c18CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c18001LSR010F080.DefaultCellStyle = c18CellStyle
        Me.c18001LSR010F080.HeaderText = "区分１正式"
        Me.c18001LSR010F080.Name = CST_CLM_DIV1_NM
        Me.c18001LSR010F080.ReadOnly = True
        Me.c18001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c18001LSR010F080.ToolTipText = "区分１名称"
        Me.c18001LSR010F080.Visible = False
        Me.c18001LSR010F080.Width = 170
        '
        'c19001LSR010F080
        '
        Me.c19001LSR010F080.DataPropertyName = "DIV1_RNM"
        c20CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c20CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c19001LSR010F080.DefaultCellStyle = c20CellStyle
        Me.c19001LSR010F080.HeaderText = "区分１"
        Me.c19001LSR010F080.Name = CST_CLM_DIV1_RNM
        Me.c19001LSR010F080.ReadOnly = True
        Me.c19001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c19001LSR010F080.ToolTipText = "区分１略称"
        Me.c19001LSR010F080.Width = 90
        '
        'c20001LSR010F080
        '
        Me.c20001LSR010F080.DataPropertyName = "DIV1_DSPORDER"
        c22CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c22CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c20001LSR010F080.DefaultCellStyle = c22CellStyle
        Me.c20001LSR010F080.HeaderText = "区分１順"
        Me.c20001LSR010F080.Name = CST_CLM_DIV1_DSP
        Me.c20001LSR010F080.ReadOnly = True
        Me.c20001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c20001LSR010F080.ToolTipText = "区分１表示順"
        Me.c20001LSR010F080.Visible = False
        Me.c20001LSR010F080.Width = 80
        '
        'c21001LSR010F080
        '
        Me.c21001LSR010F080.DataPropertyName = "DIV2_CD"
        c23CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c23CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c21001LSR010F080.DefaultCellStyle = c23CellStyle
        Me.c21001LSR010F080.HeaderText = "区分２コード"
        Me.c21001LSR010F080.Name = CST_CLM_DIV2_CD
        Me.c21001LSR010F080.ReadOnly = True
        Me.c21001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c21001LSR010F080.ToolTipText = "区分２コード"
        Me.c21001LSR010F080.Visible = False
        Me.c21001LSR010F080.Width = 110
        '
        'c22001LSR010F080
        '
        Me.c22001LSR010F080.DataPropertyName = "DIV2_NM"
        c24CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c24CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c22001LSR010F080.DefaultCellStyle = c24CellStyle
        Me.c22001LSR010F080.HeaderText = "区分２正式"
        Me.c22001LSR010F080.Name = CST_CLM_DIV2_NM
        Me.c22001LSR010F080.ReadOnly = True
        Me.c22001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c22001LSR010F080.ToolTipText = "区分２名称"
        Me.c22001LSR010F080.Visible = False
        Me.c22001LSR010F080.Width = 170
        '
        'c23001LSR010F080
        '
        Me.c23001LSR010F080.DataPropertyName = "DIV2_RNM"
        c25CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c25CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c23001LSR010F080.DefaultCellStyle = c25CellStyle
        Me.c23001LSR010F080.HeaderText = "区分２"
        Me.c23001LSR010F080.Name = CST_CLM_DIV2_RNM
        Me.c23001LSR010F080.ReadOnly = True
        Me.c23001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c23001LSR010F080.ToolTipText = "区分２略称"
        Me.c23001LSR010F080.Width = 90
        '
        'c24001LSR010F080
        '
        Me.c24001LSR010F080.DataPropertyName = "DIV2_DSPORDER"
        c26CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c26CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c24001LSR010F080.DefaultCellStyle = c26CellStyle
        Me.c24001LSR010F080.HeaderText = "区分２順"
        Me.c24001LSR010F080.Name = CST_CLM_DIV2_DSP
        Me.c24001LSR010F080.ReadOnly = True
        Me.c24001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c24001LSR010F080.ToolTipText = "区分２表示順"
        Me.c24001LSR010F080.Visible = False
        Me.c24001LSR010F080.Width = 80
        '
        'c25001LSR010F080
        '
        Me.c25001LSR010F080.DataPropertyName = "DATE1"
        c27CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c27CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        c27CellStyle.Format = "d"
        Me.c25001LSR010F080.DefaultCellStyle = c27CellStyle
        Me.c25001LSR010F080.HeaderText = "日付１"
        Me.c25001LSR010F080.Name = CST_CLM_DATE1
        Me.c25001LSR010F080.ReadOnly = True
        Me.c25001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c25001LSR010F080.ToolTipText = "日付１"
        Me.c25001LSR010F080.Visible = False
        Me.c25001LSR010F080.Width = 95
        '
        'c26001LSR010F080
        '
        Me.c26001LSR010F080.DataPropertyName = "DATE2"
        c28CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c28CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        c28CellStyle.Format = "d"
        Me.c26001LSR010F080.DefaultCellStyle = c28CellStyle
        Me.c26001LSR010F080.HeaderText = "日付２"
        Me.c26001LSR010F080.Name = CST_CLM_DATE2
        Me.c26001LSR010F080.ReadOnly = True
        Me.c26001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c26001LSR010F080.ToolTipText = "日付２"
        Me.c26001LSR010F080.Visible = False
        Me.c26001LSR010F080.Width = 95
        '
        'c27001LSR010F080
        '
        Me.c27001LSR010F080.DataPropertyName = "FIRSTRECEIVING_DT"
        c29CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c29CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        c29CellStyle.Format = "d"
        Me.c27001LSR010F080.DefaultCellStyle = c29CellStyle
        Me.c27001LSR010F080.HeaderText = "初回受領日"
        Me.c27001LSR010F080.Name = "c27001LSR010F080"
        Me.c27001LSR010F080.ReadOnly = True
        Me.c27001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c27001LSR010F080.ToolTipText = "初回受領日"
        Me.c27001LSR010F080.Visible = False
        Me.c27001LSR010F080.Width = 95
        '
        'c28001LSR010F080
        '
        Me.c28001LSR010F080.DataPropertyName = "LASTRECEIVING_DT"
        c31CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c31CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        c31CellStyle.Format = "d"
        Me.c28001LSR010F080.DefaultCellStyle = c31CellStyle
        Me.c28001LSR010F080.HeaderText = "最終受領日"
        Me.c28001LSR010F080.Name = "c28001LSR010F080"
        Me.c28001LSR010F080.ReadOnly = True
        Me.c28001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c28001LSR010F080.ToolTipText = "最終受領日"
        Me.c28001LSR010F080.Visible = False
        Me.c28001LSR010F080.Width = 95
        '
        'c29001LSR010F080
        '
        Me.c29001LSR010F080.DataPropertyName = "RECIPIENT_CD"
        c33CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c33CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c29001LSR010F080.DefaultCellStyle = c33CellStyle
        Me.c29001LSR010F080.HeaderText = "受領者コード"
        Me.c29001LSR010F080.Name = "c29001LSR010F080"
        Me.c29001LSR010F080.ReadOnly = True
        Me.c29001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c29001LSR010F080.ToolTipText = "受領者コード"
        Me.c29001LSR010F080.Visible = False
        Me.c29001LSR010F080.Width = 110
        '
        'c30001LSR010F080
        '
        Me.c30001LSR010F080.DataPropertyName = "RECIPIENT_NM"
        c34CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c34CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c30001LSR010F080.DefaultCellStyle = c34CellStyle
        Me.c30001LSR010F080.HeaderText = "受領者"
        Me.c30001LSR010F080.Name = "c30001LSR010F080"
        Me.c30001LSR010F080.ReadOnly = True
        Me.c30001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c30001LSR010F080.ToolTipText = "受領者"
        Me.c30001LSR010F080.Visible = False
        Me.c30001LSR010F080.Width = 120
        '
        'c31001LSR010F080
        '
        Me.c31001LSR010F080.DataPropertyName = "RECIPIENT_DSPORDER"
        c35CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c35CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c31001LSR010F080.DefaultCellStyle = c35CellStyle
        Me.c31001LSR010F080.HeaderText = "受領者順"
        Me.c31001LSR010F080.Name = CST_CLM_RECIPIENT_DSP
        Me.c31001LSR010F080.ReadOnly = True
        Me.c31001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c31001LSR010F080.ToolTipText = "受領者表示順"
        Me.c31001LSR010F080.Visible = False
        Me.c31001LSR010F080.Width = 80
        '
        'c32001LSR010F080
        '
        Me.c32001LSR010F080.DataPropertyName = "MNGSTATUS_CD"
        c36CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c36CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c32001LSR010F080.DefaultCellStyle = c36CellStyle
        Me.c32001LSR010F080.HeaderText = "状況コード"
        Me.c32001LSR010F080.Name = CST_CLM_MNGSTATUS_CD
        Me.c32001LSR010F080.ReadOnly = True
        Me.c32001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c32001LSR010F080.ToolTipText = "管理状況コード"
        Me.c32001LSR010F080.Visible = False
        Me.c32001LSR010F080.Width = 95
        '
        'c33001LSR010F080
        '
        Me.c33001LSR010F080.DataPropertyName = "MNGSTATUS_NM"
        c37CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c37CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c33001LSR010F080.DefaultCellStyle = c37CellStyle
        Me.c33001LSR010F080.HeaderText = "状況正式"
        Me.c33001LSR010F080.Name = CST_CLM_MNGSTATUS_NM
        Me.c33001LSR010F080.ReadOnly = True
        Me.c33001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c33001LSR010F080.ToolTipText = "管理状況名称"
        Me.c33001LSR010F080.Visible = False
        Me.c33001LSR010F080.Width = 170
        '
        'c34001LSR010F080
        '
        Me.c34001LSR010F080.DataPropertyName = "MNGSTATUS_RNM"
        c38CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c38CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c34001LSR010F080.DefaultCellStyle = c38CellStyle
        Me.c34001LSR010F080.HeaderText = "状況"
        Me.c34001LSR010F080.Name = CST_CLM_MNGSTATUS_RNM
        Me.c34001LSR010F080.ReadOnly = True
        Me.c34001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c34001LSR010F080.ToolTipText = "管理状況略称"
        Me.c34001LSR010F080.Visible = False
        Me.c34001LSR010F080.Width = 65
        '
        'c35001LSR010F080
        '
        Me.c35001LSR010F080.DataPropertyName = "MNGSTATUS_DSPORDER"
        c39CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c39CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c35001LSR010F080.DefaultCellStyle = c39CellStyle
        Me.c35001LSR010F080.HeaderText = "状況順"
        Me.c35001LSR010F080.Name = CST_CLM_MNGSTATUS_DSPORDER
        Me.c35001LSR010F080.ReadOnly = True
        Me.c35001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c35001LSR010F080.ToolTipText = "管理状況表示順"
        Me.c35001LSR010F080.Visible = False
        Me.c35001LSR010F080.Width = 65
        '
        'c36001LSR010F080
        '
        Me.c36001LSR010F080.DataPropertyName = "KEEPLCT_CD"
        c40CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c40CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c36001LSR010F080.DefaultCellStyle = c40CellStyle
        Me.c36001LSR010F080.HeaderText = "保場コード"
        Me.c36001LSR010F080.Name = "c36001LSR010F080"
        Me.c36001LSR010F080.ReadOnly = True
        Me.c36001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c36001LSR010F080.ToolTipText = "保管場所コード"
        Me.c36001LSR010F080.Visible = False
        Me.c36001LSR010F080.Width = 95
        '
        'c37001LSR010F080
        '
        Me.c37001LSR010F080.DataPropertyName = "KEEPLCT_NM"
        c42CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c42CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c37001LSR010F080.DefaultCellStyle = c42CellStyle
        Me.c37001LSR010F080.HeaderText = "保場正式"
        Me.c37001LSR010F080.Name = "c37001LSR010F080"
        Me.c37001LSR010F080.ReadOnly = True
        Me.c37001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c37001LSR010F080.ToolTipText = "保管場所名称"
        Me.c37001LSR010F080.Visible = False
        Me.c37001LSR010F080.Width = 170
        '
        'c38001LSR010F080
        '
        Me.c38001LSR010F080.DataPropertyName = "KEEPLCT_RNM"
        c44CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c44CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c38001LSR010F080.DefaultCellStyle = c44CellStyle
        Me.c38001LSR010F080.HeaderText = "保場"
        Me.c38001LSR010F080.Name = "c38001LSR010F080"
        Me.c38001LSR010F080.ReadOnly = True
        Me.c38001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c38001LSR010F080.ToolTipText = "保管場所略称"
        Me.c38001LSR010F080.Visible = False
        Me.c38001LSR010F080.Width = 65
        '
        'c39001LSR010F080
        '
        Me.c39001LSR010F080.DataPropertyName = "KEEPLCT_DSPORDER"
        c45CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c45CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c39001LSR010F080.DefaultCellStyle = c45CellStyle
        Me.c39001LSR010F080.HeaderText = "保場順"
        Me.c39001LSR010F080.Name = CST_CLM_MNGITEMKEEPLCT_DSP
        Me.c39001LSR010F080.ReadOnly = True
        Me.c39001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c39001LSR010F080.ToolTipText = "保管場所表示順"
        Me.c39001LSR010F080.Visible = False
        Me.c39001LSR010F080.Width = 65
        '
        'c40001LSR010F080
        '
        Me.c40001LSR010F080.DataPropertyName = "DOCTOR_CD"
        c46CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c46CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c40001LSR010F080.DefaultCellStyle = c46CellStyle
        Me.c40001LSR010F080.HeaderText = "医師コード"
        Me.c40001LSR010F080.Name = CST_CLM_DOCTOR_CD
        Me.c40001LSR010F080.ReadOnly = True
        Me.c40001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c40001LSR010F080.ToolTipText = "医師コード"
        Me.c40001LSR010F080.Visible = False
        Me.c40001LSR010F080.Width = 95
        '
        'c41001LSR010F080
        '
        Me.c41001LSR010F080.DataPropertyName = "DOCTOR_NM"
        c47CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c47CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c41001LSR010F080.DefaultCellStyle = c47CellStyle
        Me.c41001LSR010F080.HeaderText = "医師"
        Me.c41001LSR010F080.Name = CST_CLM_DOCTOR_NM
        Me.c41001LSR010F080.ReadOnly = True
        Me.c41001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c41001LSR010F080.ToolTipText = "医師名"
        Me.c41001LSR010F080.Visible = False
        Me.c41001LSR010F080.Width = 120
        '
        'c42001LSR010F080
        '
        Me.c42001LSR010F080.DataPropertyName = "DOCTOR_DSPORDER"
        c48CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c48CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c42001LSR010F080.DefaultCellStyle = c48CellStyle
        Me.c42001LSR010F080.HeaderText = "医師順"
        Me.c42001LSR010F080.Name = "c42001LSR010F080"
        Me.c42001LSR010F080.ReadOnly = True
        Me.c42001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c42001LSR010F080.ToolTipText = "医師表示順"
        Me.c42001LSR010F080.Visible = False
        Me.c42001LSR010F080.Width = 80
        '
        'c43001LSR010F080
        '
        Me.c43001LSR010F080.DataPropertyName = "MNGITEMCMB1"
        c49CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c49CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c43001LSR010F080.DefaultCellStyle = c49CellStyle
        Me.c43001LSR010F080.HeaderText = "コン１コード"
        Me.c43001LSR010F080.Name = CST_CLM_MCMB1_CD
        Me.c43001LSR010F080.ReadOnly = True
        Me.c43001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c43001LSR010F080.ToolTipText = "コンボ１コード"
        Me.c43001LSR010F080.Visible = False
        Me.c43001LSR010F080.Width = 125
        '
        'c44001LSR010F080
        '
        Me.c44001LSR010F080.DataPropertyName = "MNGCMB1_NM"
        c50CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c50CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c44001LSR010F080.DefaultCellStyle = c50CellStyle
        Me.c44001LSR010F080.HeaderText = "コン１正式"
        Me.c44001LSR010F080.Name = CST_CLM_MCMB1_NM
        Me.c44001LSR010F080.ReadOnly = True
        Me.c44001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c44001LSR010F080.ToolTipText = "コンボ１名称"
        Me.c44001LSR010F080.Visible = False
        Me.c44001LSR010F080.Width = 170
        '
        'c45001LSR010F080
        '
        Me.c45001LSR010F080.DataPropertyName = "MNGCMB1_RNM"
        c51CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c51CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c45001LSR010F080.DefaultCellStyle = c51CellStyle
        Me.c45001LSR010F080.HeaderText = "コン１"
        Me.c45001LSR010F080.Name = CST_CLM_MCMB1_RNM
        Me.c45001LSR010F080.ReadOnly = True
        Me.c45001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c45001LSR010F080.ToolTipText = "コンボ１略称"
        Me.c45001LSR010F080.Visible = False
        Me.c45001LSR010F080.Width = 80
        '
        'c46001LSR010F080
        '
        Me.c46001LSR010F080.DataPropertyName = "MNGCMB1_DSPORDER"
        c52CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c52CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c46001LSR010F080.DefaultCellStyle = c52CellStyle
        Me.c46001LSR010F080.HeaderText = "コン１順"
        Me.c46001LSR010F080.Name = CST_CLM_MCMB1_DSP
        Me.c46001LSR010F080.ReadOnly = True
        Me.c46001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c46001LSR010F080.ToolTipText = "コンボ１表示順"
        Me.c46001LSR010F080.Visible = False
        Me.c46001LSR010F080.Width = 95
        '
        'c47001LSR010F080
        '
        Me.c47001LSR010F080.DataPropertyName = "MNGITEMCMB2"
        c61CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c61CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c47001LSR010F080.DefaultCellStyle = c61CellStyle
        Me.c47001LSR010F080.HeaderText = "コン２コード"
        Me.c47001LSR010F080.Name = CST_CLM_MCMB2_CD
        Me.c47001LSR010F080.ReadOnly = True
        Me.c47001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c47001LSR010F080.ToolTipText = "コンボ２コード"
        Me.c47001LSR010F080.Visible = False
        Me.c47001LSR010F080.Width = 125
        '
        'c48001LSR010F080
        '
        Me.c48001LSR010F080.DataPropertyName = "MNGCMB2_NM"
        c63CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c63CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c48001LSR010F080.DefaultCellStyle = c63CellStyle
        Me.c48001LSR010F080.HeaderText = "コン２正式"
        Me.c48001LSR010F080.Name = CST_CLM_MCMB2_NM
        Me.c48001LSR010F080.ReadOnly = True
        Me.c48001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c48001LSR010F080.ToolTipText = "コンボ２名称"
        Me.c48001LSR010F080.Visible = False
        Me.c48001LSR010F080.Width = 170
        '
        'c49001LSR010F080
        '
        Me.c49001LSR010F080.DataPropertyName = "MNGCMB2_RNM"
        c64CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c64CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c49001LSR010F080.DefaultCellStyle = c64CellStyle
        Me.c49001LSR010F080.HeaderText = "コン２"
        Me.c49001LSR010F080.Name = CST_CLM_MCMB2_RNM
        Me.c49001LSR010F080.ReadOnly = True
        Me.c49001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c49001LSR010F080.ToolTipText = "コンボ２略称"
        Me.c49001LSR010F080.Visible = False
        Me.c49001LSR010F080.Width = 80
        '
        'c50001LSR010F080
        '
        Me.c50001LSR010F080.DataPropertyName = "MNGCMB2_DSPORDER"
        c65CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c65CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c50001LSR010F080.DefaultCellStyle = c65CellStyle
        Me.c50001LSR010F080.HeaderText = "コン２順"
        Me.c50001LSR010F080.Name = CST_CLM_MCMB2_DSP
        Me.c50001LSR010F080.ReadOnly = True
        Me.c50001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c50001LSR010F080.ToolTipText = "コンボ２表示順"
        Me.c50001LSR010F080.Visible = False
        Me.c50001LSR010F080.Width = 95
        '
        'c51001LSR010F080
        '
        Me.c51001LSR010F080.DataPropertyName = "MNGITEMTEXT1"
        c66CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c66CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c51001LSR010F080.DefaultCellStyle = c66CellStyle
        Me.c51001LSR010F080.HeaderText = "管テ１"
        Me.c51001LSR010F080.Name = CST_CLM_MTEXT1
        Me.c51001LSR010F080.ReadOnly = True
        Me.c51001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c51001LSR010F080.ToolTipText = "管テキス１"
        Me.c51001LSR010F080.Visible = False
        Me.c51001LSR010F080.Width = 170
        '
        'c52001LSR010F080
        '
        Me.c52001LSR010F080.DataPropertyName = "MNGITEMTEXT2"
        c67CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c67CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c52001LSR010F080.DefaultCellStyle = c67CellStyle
        Me.c52001LSR010F080.HeaderText = "管テ２"
        Me.c52001LSR010F080.Name = CST_CLM_MTEXT2
        Me.c52001LSR010F080.ReadOnly = True
        Me.c52001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c52001LSR010F080.ToolTipText = "管テキス２"
        Me.c52001LSR010F080.Visible = False
        Me.c52001LSR010F080.Width = 170
        '
        'c53001LSR010F080
        '
        Me.c53001LSR010F080.DataPropertyName = "MNGITEMCHK1"
        Me.c53001LSR010F080.FalseValue = "0"
        Me.c53001LSR010F080.HeaderText = "①"
        Me.c53001LSR010F080.Name = CST_CLM_MCHK1
        Me.c53001LSR010F080.ReadOnly = True
        Me.c53001LSR010F080.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c53001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c53001LSR010F080.ToolTipText = "チェック１"
        Me.c53001LSR010F080.TrueValue = "-1"
        Me.c53001LSR010F080.Visible = False
        Me.c53001LSR010F080.Width = 25
        '
        'c54001LSR010F080
        '
        Me.c54001LSR010F080.DataPropertyName = "MNGITEMCHK2"
        Me.c54001LSR010F080.FalseValue = "0"
        Me.c54001LSR010F080.HeaderText = "②"
        Me.c54001LSR010F080.Name = CST_CLM_MCHK2
        Me.c54001LSR010F080.ReadOnly = True
        Me.c54001LSR010F080.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c54001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c54001LSR010F080.ToolTipText = "チェック２"
        Me.c54001LSR010F080.TrueValue = "-1"
        Me.c54001LSR010F080.Visible = False
        Me.c54001LSR010F080.Width = 25
        '
        'c55001LSR010F080
        '
        Me.c55001LSR010F080.DataPropertyName = "MNGITEMCHK3"
        Me.c55001LSR010F080.FalseValue = "0"
        Me.c55001LSR010F080.HeaderText = "③"
        Me.c55001LSR010F080.Name = CST_CLM_MCHK3
        Me.c55001LSR010F080.ReadOnly = True
        Me.c55001LSR010F080.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c55001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c55001LSR010F080.ToolTipText = "チェック３"
        Me.c55001LSR010F080.TrueValue = "-1"
        Me.c55001LSR010F080.Visible = False
        Me.c55001LSR010F080.Width = 25
        '
        'c56001LSR010F080
        '
        Me.c56001LSR010F080.DataPropertyName = "MNGITEMCHK4"
        Me.c56001LSR010F080.FalseValue = "0"
        Me.c56001LSR010F080.HeaderText = "④"
        Me.c56001LSR010F080.Name = CST_CLM_MCHK4
        Me.c56001LSR010F080.ReadOnly = True
        Me.c56001LSR010F080.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c56001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c56001LSR010F080.ToolTipText = "チェック４"
        Me.c56001LSR010F080.TrueValue = "-1"
        Me.c56001LSR010F080.Visible = False
        Me.c56001LSR010F080.Width = 25
        '
        'c57001LSR010F080
        '
        Me.c57001LSR010F080.DataPropertyName = "MNG_REMARKS"
        c68CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c68CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c57001LSR010F080.DefaultCellStyle = c68CellStyle
        Me.c57001LSR010F080.HeaderText = "物コメント"
        Me.c57001LSR010F080.Name = CST_CLM_MTEXT3
        Me.c57001LSR010F080.ReadOnly = True
        Me.c57001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c57001LSR010F080.ToolTipText = "管理物コメント"
        Me.c57001LSR010F080.Visible = False
        Me.c57001LSR010F080.Width = 300
        '
        'c58001LSR010F080
        '
        Me.c58001LSR010F080.DataPropertyName = "SLIP_CD"
        c69CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c69CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c58001LSR010F080.DefaultCellStyle = c69CellStyle
        Me.c58001LSR010F080.HeaderText = "伝票番号"
        Me.c58001LSR010F080.Name = CST_CLM_SLIP_CD
        Me.c58001LSR010F080.ReadOnly = True
        Me.c58001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c58001LSR010F080.ToolTipText = "伝票番号"
        Me.c58001LSR010F080.Visible = False
        Me.c58001LSR010F080.Width = 90
        '
        'c59001LSR010F080
        '
        Me.c59001LSR010F080.DataPropertyName = "LENDAIM_CD"
        c70CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c70CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c59001LSR010F080.DefaultCellStyle = c70CellStyle
        Me.c59001LSR010F080.HeaderText = "目的コード"
        Me.c59001LSR010F080.Name = CST_CLM_LENDAIM_CD
        Me.c59001LSR010F080.ReadOnly = True
        Me.c59001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c59001LSR010F080.ToolTipText = "貸出目的コード"
        Me.c59001LSR010F080.Visible = False
        Me.c59001LSR010F080.Width = 95
        '
        'c60001LSR010F080
        '
        Me.c60001LSR010F080.DataPropertyName = "LENDAIM_NM"
        c72CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c72CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c60001LSR010F080.DefaultCellStyle = c72CellStyle
        Me.c60001LSR010F080.HeaderText = "目的正式"
        Me.c60001LSR010F080.Name = CST_CLM_LENDAIM_NM
        Me.c60001LSR010F080.ReadOnly = True
        Me.c60001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c60001LSR010F080.ToolTipText = "貸出目的名称"
        Me.c60001LSR010F080.Visible = False
        Me.c60001LSR010F080.Width = 170
        '
        'c61001LSR010F080
        '
        Me.c61001LSR010F080.DataPropertyName = "LENDAIM_RNM"
        c74CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c74CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c61001LSR010F080.DefaultCellStyle = c74CellStyle
        Me.c61001LSR010F080.HeaderText = "目的"
        Me.c61001LSR010F080.Name = CST_CLM_LENDAIM_RNM
        Me.c61001LSR010F080.ReadOnly = True
        Me.c61001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c61001LSR010F080.ToolTipText = "貸出目的略称"
        Me.c61001LSR010F080.Width = 65
        '
        'c62001LSR010F080
        '
        Me.c62001LSR010F080.DataPropertyName = "LENDAIM_DSPORDER"
        c75CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c75CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c62001LSR010F080.DefaultCellStyle = c75CellStyle
        Me.c62001LSR010F080.HeaderText = "目的順"
        Me.c62001LSR010F080.Name = CST_CLM_LENDAIM_DSP
        Me.c62001LSR010F080.ReadOnly = True
        Me.c62001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c62001LSR010F080.ToolTipText = "貸出目的表示順"
        Me.c62001LSR010F080.Visible = False
        Me.c62001LSR010F080.Width = 65
        '
        'c63001LSR010F080
        '
        Me.c63001LSR010F080.DataPropertyName = "LCT_CD"
        c76CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c76CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c63001LSR010F080.DefaultCellStyle = c76CellStyle
        Me.c63001LSR010F080.HeaderText = "貸場コード"
        Me.c63001LSR010F080.Name = CST_CLM_LENDLCT_CD
        Me.c63001LSR010F080.ReadOnly = True
        Me.c63001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c63001LSR010F080.ToolTipText = "貸出場所コード"
        Me.c63001LSR010F080.Visible = False
        Me.c63001LSR010F080.Width = 95
        '
        'c64001LSR010F080
        '
        Me.c64001LSR010F080.DataPropertyName = "LCT_NM"
        c77CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c77CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c64001LSR010F080.DefaultCellStyle = c77CellStyle
        Me.c64001LSR010F080.HeaderText = "貸場正式"
        Me.c64001LSR010F080.Name = CST_CLM_LENDLCT_NM
        Me.c64001LSR010F080.ReadOnly = True
        Me.c64001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c64001LSR010F080.ToolTipText = "貸出場所名称"
        Me.c64001LSR010F080.Visible = False
        Me.c64001LSR010F080.Width = 170
        '
        'c66001LSR010F080
        '
        Me.c66001LSR010F080.DataPropertyName = "LCT_DSPORDER"
        c78CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c78CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c66001LSR010F080.DefaultCellStyle = c78CellStyle
        Me.c66001LSR010F080.HeaderText = "貸場順"
        Me.c66001LSR010F080.Name = CST_CLM_LENDLCT_DSP
        Me.c66001LSR010F080.ReadOnly = True
        Me.c66001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c66001LSR010F080.ToolTipText = "貸出場所表示順"
        Me.c66001LSR010F080.Visible = False
        Me.c66001LSR010F080.Width = 65
        '
        'c67001LSR010F080
        '
        Me.c67001LSR010F080.DataPropertyName = "ISSUE_DT"
        c79CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c79CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        c79CellStyle.Format = "d"
        Me.c67001LSR010F080.DefaultCellStyle = c79CellStyle
        Me.c67001LSR010F080.HeaderText = "貸出日"
        Me.c67001LSR010F080.Name = CST_CLM_ISSUE_DT
        Me.c67001LSR010F080.ReadOnly = True
        Me.c67001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c67001LSR010F080.ToolTipText = "貸出日"
        Me.c67001LSR010F080.Width = 95
        '
        'c68001LSR010F080
        '
        Me.c68001LSR010F080.DataPropertyName = "EXPECTBACK_DT"
        c80CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c80CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        c80CellStyle.Format = "d"
        Me.c68001LSR010F080.DefaultCellStyle = c80CellStyle
        Me.c68001LSR010F080.HeaderText = "返却予定日"
        Me.c68001LSR010F080.Name = CST_CLM_EXPECTBACK_DT
        Me.c68001LSR010F080.ReadOnly = True
        Me.c68001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c68001LSR010F080.ToolTipText = "返却予定日"
        Me.c68001LSR010F080.Visible = False
        Me.c68001LSR010F080.Width = 95
        '
        'c69001LSR010F080
        '
        Me.c69001LSR010F080.DataPropertyName = "URGEDBACK_DT"
        c83CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c83CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        c83CellStyle.Format = "d"
        Me.c69001LSR010F080.DefaultCellStyle = c83CellStyle
        Me.c69001LSR010F080.HeaderText = "返却督促日"
        Me.c69001LSR010F080.Name = CST_CLM_URGEDBACK_DT
        Me.c69001LSR010F080.ReadOnly = True
        Me.c69001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c69001LSR010F080.ToolTipText = "返却督促日"
        Me.c69001LSR010F080.Visible = False
        Me.c69001LSR010F080.Width = 95
        '
        'c70001LSR010F080
        '
        Me.c70001LSR010F080.DataPropertyName = "BACK_DT"
        c84CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c84CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        c84CellStyle.Format = "d"
        Me.c70001LSR010F080.DefaultCellStyle = c84CellStyle
        Me.c70001LSR010F080.HeaderText = "返却日"
        Me.c70001LSR010F080.Name = CST_CLM_BACK_DT
        Me.c70001LSR010F080.ReadOnly = True
        Me.c70001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c70001LSR010F080.ToolTipText = "返却日"
        Me.c70001LSR010F080.Width = 95
        '
        'c71001LSR010F080
        '
        Me.c71001LSR010F080.DataPropertyName = "BORROWER_DIV_CD"
        c85CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c85CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c71001LSR010F080.DefaultCellStyle = c85CellStyle
        Me.c71001LSR010F080.HeaderText = "借用者部コード"
        Me.c71001LSR010F080.Name = CST_CLM_BORROWER_DIV_CD
        Me.c71001LSR010F080.ReadOnly = True
        Me.c71001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c71001LSR010F080.ToolTipText = "借用者部門コード"
        Me.c71001LSR010F080.Visible = False
        Me.c71001LSR010F080.Width = 125
        '
        'c72001LSR010F080
        '
        Me.c72001LSR010F080.DataPropertyName = "BORROWER_DIV_NM"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c72001LSR010F080.DefaultCellStyle = DataGridViewCellStyle1
        Me.c72001LSR010F080.HeaderText = "借用者部正式"
        Me.c72001LSR010F080.Name = CST_CLM_BORROWER_DIV_NM
        Me.c72001LSR010F080.ReadOnly = True
        Me.c72001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c72001LSR010F080.ToolTipText = "借用者部門名称"
        Me.c72001LSR010F080.Visible = False
        Me.c72001LSR010F080.Width = 170
        '
        'c73001LSR010F080
        '
        Me.c73001LSR010F080.DataPropertyName = "BORROWER_DIV_RNM"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c73001LSR010F080.DefaultCellStyle = DataGridViewCellStyle2
        Me.c73001LSR010F080.HeaderText = "借用者部"
        Me.c73001LSR010F080.Name = CST_CLM_BORROWER_DIV_RNM
        Me.c73001LSR010F080.ReadOnly = True
        Me.c73001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c73001LSR010F080.ToolTipText = "借用者部門略称"
        Me.c73001LSR010F080.Visible = False
        Me.c73001LSR010F080.Width = 80
        '
        'c74001LSR010F080
        '
        Me.c74001LSR010F080.DataPropertyName = "BORROWER_DIV_DSPORDER"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c74001LSR010F080.DefaultCellStyle = DataGridViewCellStyle3
        Me.c74001LSR010F080.HeaderText = "借用者部順"
        Me.c74001LSR010F080.Name = CST_CLM_BORROWER_DIV_DSP
        Me.c74001LSR010F080.ReadOnly = True
        Me.c74001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c74001LSR010F080.ToolTipText = "借用者部門表示順"
        Me.c74001LSR010F080.Visible = False
        Me.c74001LSR010F080.Width = 95
        '
        'c75001LSR010F080
        '
        Me.c75001LSR010F080.DataPropertyName = "BORROWER_CD"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c75001LSR010F080.DefaultCellStyle = DataGridViewCellStyle4
        Me.c75001LSR010F080.HeaderText = "借用者コード"
        Me.c75001LSR010F080.Name = CST_CLM_BORROWER_CD
        Me.c75001LSR010F080.ReadOnly = True
        Me.c75001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c75001LSR010F080.ToolTipText = "借用者コード"
        Me.c75001LSR010F080.Visible = False
        Me.c75001LSR010F080.Width = 110
        '
        'c76001LSR010F080
        '
        Me.c76001LSR010F080.DataPropertyName = "BORROWER_NM"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c76001LSR010F080.DefaultCellStyle = DataGridViewCellStyle5
        Me.c76001LSR010F080.HeaderText = "借用者"
        Me.c76001LSR010F080.Name = CST_CLM_BORROWER_NM
        Me.c76001LSR010F080.ReadOnly = True
        Me.c76001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c76001LSR010F080.ToolTipText = "借用者名"
        Me.c76001LSR010F080.Width = 120
        '
        'c77001LSR010F080
        '
        Me.c77001LSR010F080.DataPropertyName = "BORROWER_DSPORDER"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c77001LSR010F080.DefaultCellStyle = DataGridViewCellStyle6
        Me.c77001LSR010F080.HeaderText = "借用者順"
        Me.c77001LSR010F080.Name = CST_CLM_BORROWER_DSP
        Me.c77001LSR010F080.ReadOnly = True
        Me.c77001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c77001LSR010F080.ToolTipText = "借用者表示順"
        Me.c77001LSR010F080.Visible = False
        Me.c77001LSR010F080.Width = 80
        '
        'c78001LSR010F080
        '
        Me.c78001LSR010F080.DataPropertyName = "TAKER_DIV_CD"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c78001LSR010F080.DefaultCellStyle = DataGridViewCellStyle7
        Me.c78001LSR010F080.HeaderText = "帯出者部コード"
        Me.c78001LSR010F080.Name = CST_CLM_TAKER_DIV_CD
        Me.c78001LSR010F080.ReadOnly = True
        Me.c78001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c78001LSR010F080.ToolTipText = "帯出者部門コード"
        Me.c78001LSR010F080.Visible = False
        Me.c78001LSR010F080.Width = 125
        '
        'c79001LSR010F080
        '
        Me.c79001LSR010F080.DataPropertyName = "TAKER_DIV_NM"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c79001LSR010F080.DefaultCellStyle = DataGridViewCellStyle8
        Me.c79001LSR010F080.HeaderText = "帯出者部門正式"
        Me.c79001LSR010F080.Name = CST_CLM_TAKER_DIV_NM
        Me.c79001LSR010F080.ReadOnly = True
        Me.c79001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c79001LSR010F080.ToolTipText = "帯出者部門名称"
        Me.c79001LSR010F080.Visible = False
        Me.c79001LSR010F080.Width = 170
        '
        'c80001LSR010F080
        '
        Me.c80001LSR010F080.DataPropertyName = "TAKER_DIV_RNM"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c80001LSR010F080.DefaultCellStyle = DataGridViewCellStyle9
        Me.c80001LSR010F080.HeaderText = "帯出者部"
        Me.c80001LSR010F080.Name = CST_CLM_TAKER_DIV_RNM
        Me.c80001LSR010F080.ReadOnly = True
        Me.c80001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c80001LSR010F080.ToolTipText = "帯出者部門略称"
        Me.c80001LSR010F080.Visible = False
        Me.c80001LSR010F080.Width = 80
        '
        'c81001LSR010F080
        '
        Me.c81001LSR010F080.DataPropertyName = "TAKER_DIV_DSPORDER"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c81001LSR010F080.DefaultCellStyle = DataGridViewCellStyle10
        Me.c81001LSR010F080.HeaderText = "帯出者部順"
        Me.c81001LSR010F080.Name = CST_CLM_TAKER_DIV_DSP
        Me.c81001LSR010F080.ReadOnly = True
        Me.c81001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c81001LSR010F080.ToolTipText = "帯出者部門表示順"
        Me.c81001LSR010F080.Visible = False
        Me.c81001LSR010F080.Width = 95
        '
        'c82001LSR010F080
        '
        Me.c82001LSR010F080.DataPropertyName = "TAKER_CD"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c82001LSR010F080.DefaultCellStyle = DataGridViewCellStyle11
        Me.c82001LSR010F080.HeaderText = "帯出者コード"
        Me.c82001LSR010F080.Name = CST_CLM_TAKER_CD
        Me.c82001LSR010F080.ReadOnly = True
        Me.c82001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c82001LSR010F080.ToolTipText = "帯出者コード"
        Me.c82001LSR010F080.Visible = False
        Me.c82001LSR010F080.Width = 110
        '
        'c83001LSR010F080
        '
        Me.c83001LSR010F080.DataPropertyName = "TAKER_NM"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c83001LSR010F080.DefaultCellStyle = DataGridViewCellStyle12
        Me.c83001LSR010F080.HeaderText = "帯出者"
        Me.c83001LSR010F080.Name = CST_CLM_TAKER_NM
        Me.c83001LSR010F080.ReadOnly = True
        Me.c83001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c83001LSR010F080.ToolTipText = "帯出者名"
        Me.c83001LSR010F080.Visible = False
        Me.c83001LSR010F080.Width = 120
        '
        'c84001LSR010F080
        '
        Me.c84001LSR010F080.DataPropertyName = "TAKER_DSPORDER"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c84001LSR010F080.DefaultCellStyle = DataGridViewCellStyle13
        Me.c84001LSR010F080.HeaderText = "帯出者順"
        Me.c84001LSR010F080.Name = CST_CLM_TAKER_DSP
        Me.c84001LSR010F080.ReadOnly = True
        Me.c84001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c84001LSR010F080.ToolTipText = "帯出者表示順"
        Me.c84001LSR010F080.Visible = False
        Me.c84001LSR010F080.Width = 80
        '
        'c85001LSR010F080
        '
        Me.c85001LSR010F080.DataPropertyName = "LENDCLERK_CD"
        c85CellStyle = New System.Windows.Forms.DataGridViewCellStyle
        c85CellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c85001LSR010F080.DefaultCellStyle = c85CellStyle
        Me.c85001LSR010F080.HeaderText = "貸取扱者コード"
        Me.c85001LSR010F080.Name = CST_CLM_LENDCLERK_CD
        Me.c85001LSR010F080.ReadOnly = True
        Me.c85001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c85001LSR010F080.ToolTipText = "貸出取扱者コード"
        Me.c85001LSR010F080.Visible = False
        Me.c85001LSR010F080.Width = 125
        '
        'c86001LSR010F080
        '
        Me.c86001LSR010F080.DataPropertyName = "LENDCLERK_NM"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c86001LSR010F080.DefaultCellStyle = DataGridViewCellStyle14
        Me.c86001LSR010F080.HeaderText = "貸出取扱者"
        Me.c86001LSR010F080.Name = CST_CLM_LENDCLERK_NM
        Me.c86001LSR010F080.ReadOnly = True
        Me.c86001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c86001LSR010F080.ToolTipText = "貸出取扱者名"
        Me.c86001LSR010F080.Visible = False
        Me.c86001LSR010F080.Width = 120
        '
        'c87001LSR010F080
        '
        Me.c87001LSR010F080.DataPropertyName = "LENDCLERK_DSPORDER"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c87001LSR010F080.DefaultCellStyle = DataGridViewCellStyle15
        Me.c87001LSR010F080.HeaderText = "貸出取扱者順"
        Me.c87001LSR010F080.Name = CST_CLM_LENDCLERK_DSP
        Me.c87001LSR010F080.ReadOnly = True
        Me.c87001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c87001LSR010F080.ToolTipText = "貸出取扱者表示順"
        Me.c87001LSR010F080.Visible = False
        Me.c87001LSR010F080.Width = 110
        '
        'c88001LSR010F080
        '
        Me.c88001LSR010F080.DataPropertyName = "PERSONOFBACK_CD"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c88001LSR010F080.DefaultCellStyle = DataGridViewCellStyle16
        Me.c88001LSR010F080.HeaderText = "返却者コード"
        Me.c88001LSR010F080.Name = CST_CLM_PERSONOFBACK_CD
        Me.c88001LSR010F080.ReadOnly = True
        Me.c88001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c88001LSR010F080.ToolTipText = "返却者コード"
        Me.c88001LSR010F080.Visible = False
        Me.c88001LSR010F080.Width = 110
        '
        'c89001LSR010F080
        '
        Me.c89001LSR010F080.DataPropertyName = "PERSONOFBACK_NM"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c89001LSR010F080.DefaultCellStyle = DataGridViewCellStyle17
        Me.c89001LSR010F080.HeaderText = "返却者"
        Me.c89001LSR010F080.Name = CST_CLM_PERSONOFBACK_NM
        Me.c89001LSR010F080.ReadOnly = True
        Me.c89001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c89001LSR010F080.ToolTipText = "返却者名"
        Me.c89001LSR010F080.Visible = False
        Me.c89001LSR010F080.Width = 120
        '
        'c90001LSR010F080
        '
        Me.c90001LSR010F080.DataPropertyName = "PERSONOFBACK_DSPORDER"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c90001LSR010F080.DefaultCellStyle = DataGridViewCellStyle18
        Me.c90001LSR010F080.HeaderText = "返却者順"
        Me.c90001LSR010F080.Name = CST_CLM_PERSONOFBACK_DSP
        Me.c90001LSR010F080.ReadOnly = True
        Me.c90001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c90001LSR010F080.ToolTipText = "返却者表示順"
        Me.c90001LSR010F080.Visible = False
        Me.c90001LSR010F080.Width = 80
        '
        'c91001LSR010F080
        '
        Me.c91001LSR010F080.DataPropertyName = "BACKCLERK_CD"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c91001LSR010F080.DefaultCellStyle = DataGridViewCellStyle19
        Me.c91001LSR010F080.HeaderText = "返取扱者コード"
        Me.c91001LSR010F080.Name = CST_CLM_BACKCLERK_CD
        Me.c91001LSR010F080.ReadOnly = True
        Me.c91001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c91001LSR010F080.ToolTipText = "返却取扱者コード"
        Me.c91001LSR010F080.Visible = False
        Me.c91001LSR010F080.Width = 125
        '
        'c92001LSR010F080
        '
        Me.c92001LSR010F080.DataPropertyName = "BACKCLERK_NM"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c92001LSR010F080.DefaultCellStyle = DataGridViewCellStyle20
        Me.c92001LSR010F080.HeaderText = "返却取扱者"
        Me.c92001LSR010F080.Name = CST_CLM_BACKCLERK_NM
        Me.c92001LSR010F080.ReadOnly = True
        Me.c92001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c92001LSR010F080.ToolTipText = "返却取扱者名"
        Me.c92001LSR010F080.Visible = False
        Me.c92001LSR010F080.Width = 120
        '
        'c93001LSR010F080
        '
        Me.c93001LSR010F080.DataPropertyName = "BACKCLERK_DSPORDER"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c93001LSR010F080.DefaultCellStyle = DataGridViewCellStyle21
        Me.c93001LSR010F080.HeaderText = "返却取扱者順"
        Me.c93001LSR010F080.Name = CST_CLM_BACKCLERK_DSP
        Me.c93001LSR010F080.ReadOnly = True
        Me.c93001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c93001LSR010F080.ToolTipText = "返却取扱者表示順"
        Me.c93001LSR010F080.Visible = False
        Me.c93001LSR010F080.Width = 110
        '
        'c94001LSR010F080
        '
        Me.c94001LSR010F080.DataPropertyName = "LENDCMB1"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c94001LSR010F080.DefaultCellStyle = DataGridViewCellStyle22
        Me.c94001LSR010F080.HeaderText = "コン１コード"
        Me.c94001LSR010F080.Name = CST_CLM_LCMB1_CD
        Me.c94001LSR010F080.ReadOnly = True
        Me.c94001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c94001LSR010F080.ToolTipText = "コン１コード"
        Me.c94001LSR010F080.Visible = False
        Me.c94001LSR010F080.Width = 125
        '
        'c95001LSR010F080
        '
        Me.c95001LSR010F080.DataPropertyName = "LENDCMB1_NM"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c95001LSR010F080.DefaultCellStyle = DataGridViewCellStyle23
        Me.c95001LSR010F080.HeaderText = "コン１正式"
        Me.c95001LSR010F080.Name = CST_CLM_LCMB1_NM
        Me.c95001LSR010F080.ReadOnly = True
        Me.c95001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c95001LSR010F080.ToolTipText = "コン１名称"
        Me.c95001LSR010F080.Visible = False
        Me.c95001LSR010F080.Width = 170
        '
        'c96001LSR010F080
        '
        Me.c96001LSR010F080.DataPropertyName = "LENDCMB1_RNM"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c96001LSR010F080.DefaultCellStyle = DataGridViewCellStyle24
        Me.c96001LSR010F080.HeaderText = "コン１"
        Me.c96001LSR010F080.Name = CST_CLM_LCMB1_RNM
        Me.c96001LSR010F080.ReadOnly = True
        Me.c96001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c96001LSR010F080.ToolTipText = "コン１略称"
        Me.c96001LSR010F080.Visible = False
        Me.c96001LSR010F080.Width = 80
        '
        'c97001LSR010F080
        '
        Me.c97001LSR010F080.DataPropertyName = "LENDCMB1_DSPORDER"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c97001LSR010F080.DefaultCellStyle = DataGridViewCellStyle25
        Me.c97001LSR010F080.HeaderText = "コン１順"
        Me.c97001LSR010F080.Name = CST_CLM_LCMB1_DSP
        Me.c97001LSR010F080.ReadOnly = True
        Me.c97001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c97001LSR010F080.ToolTipText = "コン１順"
        Me.c97001LSR010F080.Visible = False
        Me.c97001LSR010F080.Width = 95
        '
        'c98001LSR010F080
        '
        Me.c98001LSR010F080.DataPropertyName = "LENDCMB2"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c98001LSR010F080.DefaultCellStyle = DataGridViewCellStyle26
        Me.c98001LSR010F080.HeaderText = "コン２コード"
        Me.c98001LSR010F080.Name = CST_CLM_LCMB2_CD
        Me.c98001LSR010F080.ReadOnly = True
        Me.c98001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c98001LSR010F080.ToolTipText = "コン２コード"
        Me.c98001LSR010F080.Visible = False
        Me.c98001LSR010F080.Width = 125
        '
        'c99001LSR010F080
        '
        Me.c99001LSR010F080.DataPropertyName = "LENDCMB2_NM"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c99001LSR010F080.DefaultCellStyle = DataGridViewCellStyle27
        Me.c99001LSR010F080.HeaderText = "コン２正式"
        Me.c99001LSR010F080.Name = CST_CLM_LCMB2_NM
        Me.c99001LSR010F080.ReadOnly = True
        Me.c99001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c99001LSR010F080.ToolTipText = "コン２名称"
        Me.c99001LSR010F080.Visible = False
        Me.c99001LSR010F080.Width = 170
        '
        'ca0001LSR010F080
        '
        Me.ca0001LSR010F080.DataPropertyName = "LENDCMB2_RNM"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ca0001LSR010F080.DefaultCellStyle = DataGridViewCellStyle28
        Me.ca0001LSR010F080.HeaderText = "コン２"
        Me.ca0001LSR010F080.Name = CST_CLM_LCMB2_RNM
        Me.ca0001LSR010F080.ReadOnly = True
        Me.ca0001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ca0001LSR010F080.ToolTipText = "コン２略称"
        Me.ca0001LSR010F080.Visible = False
        Me.ca0001LSR010F080.Width = 80
        '
        'ca1001LSR010F080
        '
        Me.ca1001LSR010F080.DataPropertyName = "LENDCMB2_DSPORDER"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ca1001LSR010F080.DefaultCellStyle = DataGridViewCellStyle29
        Me.ca1001LSR010F080.HeaderText = "コン２順"
        Me.ca1001LSR010F080.Name = CST_CLM_LCMB2_DSP
        Me.ca1001LSR010F080.ReadOnly = True
        Me.ca1001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ca1001LSR010F080.ToolTipText = "コンボ２表示順"
        Me.ca1001LSR010F080.Visible = False
        Me.ca1001LSR010F080.Width = 95
        '
        'ca2001LSR010F080
        '
        Me.ca2001LSR010F080.DataPropertyName = "LENDTEXT1"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ca2001LSR010F080.DefaultCellStyle = DataGridViewCellStyle30
        Me.ca2001LSR010F080.HeaderText = CST_RTITLE_MTXT1
        Me.ca2001LSR010F080.Name = CST_CLM_LTEXT1
        Me.ca2001LSR010F080.ReadOnly = True
        Me.ca2001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ca2001LSR010F080.ToolTipText = CST_RTITLE_MTXT1
        Me.ca2001LSR010F080.Visible = False
        Me.ca2001LSR010F080.Width = 170
        '
        'ca3001LSR010F080
        '
        Me.ca3001LSR010F080.DataPropertyName = "LENDTEXT2"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ca3001LSR010F080.DefaultCellStyle = DataGridViewCellStyle31
        Me.ca3001LSR010F080.HeaderText = CST_RTITLE_MTXT2
        Me.ca3001LSR010F080.Name = CST_CLM_LTEXT2
        Me.ca3001LSR010F080.ReadOnly = True
        Me.ca3001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ca3001LSR010F080.ToolTipText = CST_RTITLE_MTXT2
        Me.ca3001LSR010F080.Visible = False
        Me.ca3001LSR010F080.Width = 170
        '
        'ca4001LSR010F080
        '
        Me.ca4001LSR010F080.DataPropertyName = "LENDCHK1"
        Me.ca4001LSR010F080.FalseValue = "0"
        Me.ca4001LSR010F080.HeaderText = "①"
        Me.ca4001LSR010F080.Name = CST_CLM_LCHK1
        Me.ca4001LSR010F080.ReadOnly = True
        Me.ca4001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ca4001LSR010F080.ToolTipText = "チェック１"
        Me.ca4001LSR010F080.TrueValue = "-1"
        Me.ca4001LSR010F080.Visible = False
        Me.ca4001LSR010F080.Width = 65
        '
        'ca5001LSR010F080
        '
        Me.ca5001LSR010F080.DataPropertyName = "LENDCHK2"
        Me.ca5001LSR010F080.FalseValue = "0"
        Me.ca5001LSR010F080.HeaderText = "②"
        Me.ca5001LSR010F080.Name = CST_CLM_LCHK2
        Me.ca5001LSR010F080.ReadOnly = True
        Me.ca5001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ca5001LSR010F080.ToolTipText = "チェック２"
        Me.ca5001LSR010F080.TrueValue = "-1"
        Me.ca5001LSR010F080.Visible = False
        Me.ca5001LSR010F080.Width = 65
        '
        'ca6001LSR010F080
        '
        Me.ca6001LSR010F080.DataPropertyName = "LEND_REMARKS"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ca6001LSR010F080.DefaultCellStyle = DataGridViewCellStyle32
        Me.ca6001LSR010F080.HeaderText = "貸出コメント"
        Me.ca6001LSR010F080.Name = CST_CLM_LENDREMARKS
        Me.ca6001LSR010F080.ReadOnly = True
        Me.ca6001LSR010F080.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ca6001LSR010F080.ToolTipText = "貸出コメント"
        Me.ca6001LSR010F080.Visible = False
        Me.ca6001LSR010F080.Width = 300
        '
        'LSR010F080
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.ClientSize = New System.Drawing.Size(1040, 698)
        Me.Controls.Add(Me.dgv001LSR010F080)
        Me.Name = "LSR010F080"
        Me.Text = "貸出一覧"
        Me.Title = "貸 出 一 覧"
        Me.Controls.SetChildIndex(Me.pnl001LSR000F020, 0)
        Me.Controls.SetChildIndex(Me.dgv001LSR010F080, 0)
        Me.pnl001LSR000F020.ResumeLayout(False)
        Me.pnl001LSR000F020.PerformLayout()
        CType(Me.pct003LSR000F020, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp008LSR000F020.ResumeLayout(False)
        CType(Me.dgv001LSR010F080, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
