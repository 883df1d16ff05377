Partial Class LSR010F060
    Inherits LSR000F020

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle57 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle58 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle59 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle60 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle61 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle62 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle63 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle64 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle65 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle66 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle67 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle68 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle69 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle70 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle71 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle72 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle73 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle74 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle75 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle76 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle77 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle78 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle79 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle80 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle81 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle82 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle83 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle84 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle85 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle86 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle87 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle88 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle89 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle90 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle91 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle92 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle93 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle94 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle95 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle96 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle97 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle98 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle99 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle100 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgv001LSR010F060 = New System.Windows.Forms.DataGridView()
        Me.c01001LSR010F060 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.c02001LSR010F060 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.c03001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c04001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c05001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c07001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c08001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c09001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ca8001LSR010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c10001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c11001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c12001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c13001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c14001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c15001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c16001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c17001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c18001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c19001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c20001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c21001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c22001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c23001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c24001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c25001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c26001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c27001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c28001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c29001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c30001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c31001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c32001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c33001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c34001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c35001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c36001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c37001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c38001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c39001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c40001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c41001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c42001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c43001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c44001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c45001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c46001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c47001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c48001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c49001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c50001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c51001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c52001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c53001LSR010F060 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.c54001LSR010F060 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.c55001LSR010F060 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.c56001LSR010F060 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.c57001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c58001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c59001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c60001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c61001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c62001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c63001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c64001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c65001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c67001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c68001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c69001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c70001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c71001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c72001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c73001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c74001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c75001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c76001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c77001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c78001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c79001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c80001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c81001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c82001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c83001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c84001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c85001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c86001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c87001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c88001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c89001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c90001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c91001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c92001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c93001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c94001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c95001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c96001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c97001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c98001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c99001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ca0001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ca1001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ca2001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ca3001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ca4001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ca5001LSR010F060 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ca6001LSR010F060 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ca7001LSR010F060 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnl001LSR000F020.SuspendLayout()
        CType(Me.pct003LSR000F020, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp008LSR000F020.SuspendLayout()
        CType(Me.dgv001LSR010F060, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl002LSR000F020
        '
        Me.lbl002LSR000F020.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lbl002LSR000F020.Text = "管 理 物 一 覧"
        '
        'pnl001LSR000F020
        '
        Me.pnl001LSR000F020.Size = New System.Drawing.Size(1058, 57)
        '
        'btn014LSR000F020
        '
        Me.btn014LSR000F020.Location = New System.Drawing.Point(697, 3)
        Me.btn014LSR000F020.TabIndex = 999
        '
        'btn016LSR000F020
        '
        Me.btn016LSR000F020.CausesValidation = False
        Me.btn016LSR000F020.Location = New System.Drawing.Point(939, 3)
        Me.btn016LSR000F020.TabIndex = 999
        '
        'btn015LSR000F020
        '
        Me.btn015LSR000F020.Location = New System.Drawing.Point(818, 3)
        '
        'lbl017LSR000F020
        '
        Me.lbl017LSR000F020.Location = New System.Drawing.Point(922, 33)
        '
        'lbl018LSR000F020
        '
        Me.lbl018LSR000F020.Location = New System.Drawing.Point(1031, 37)
        '
        'dgv001LSR010F060
        '
        Me.dgv001LSR010F060.AllowUserToAddRows = False
        Me.dgv001LSR010F060.AllowUserToDeleteRows = False
        Me.dgv001LSR010F060.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv001LSR010F060.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv001LSR010F060.ColumnHeadersHeight = 21
        Me.dgv001LSR010F060.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv001LSR010F060.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c01001LSR010F060, Me.c02001LSR010F060, Me.c03001LSR010F060, Me.c04001LSR010F060, Me.c05001LSR010F060, Me.c07001LSR010F060, Me.c08001LSR010F060, Me.c09001LSR010F060, Me.ca8001LSR010F010, Me.c10001LSR010F060, Me.c11001LSR010F060, Me.c12001LSR010F060, Me.c13001LSR010F060, Me.c14001LSR010F060, Me.c15001LSR010F060, Me.c16001LSR010F060, Me.c17001LSR010F060, Me.c18001LSR010F060, Me.c19001LSR010F060, Me.c20001LSR010F060, Me.c21001LSR010F060, Me.c22001LSR010F060, Me.c23001LSR010F060, Me.c24001LSR010F060, Me.c25001LSR010F060, Me.c26001LSR010F060, Me.c27001LSR010F060, Me.c28001LSR010F060, Me.c29001LSR010F060, Me.c30001LSR010F060, Me.c31001LSR010F060, Me.c32001LSR010F060, Me.c33001LSR010F060, Me.c34001LSR010F060, Me.c35001LSR010F060, Me.c36001LSR010F060, Me.c37001LSR010F060, Me.c38001LSR010F060, Me.c39001LSR010F060, Me.c40001LSR010F060, Me.c41001LSR010F060, Me.c42001LSR010F060, Me.c43001LSR010F060, Me.c44001LSR010F060, Me.c45001LSR010F060, Me.c46001LSR010F060, Me.c47001LSR010F060, Me.c48001LSR010F060, Me.c49001LSR010F060, Me.c50001LSR010F060, Me.c51001LSR010F060, Me.c52001LSR010F060, Me.c53001LSR010F060, Me.c54001LSR010F060, Me.c55001LSR010F060, Me.c56001LSR010F060, Me.c57001LSR010F060, Me.c58001LSR010F060, Me.c59001LSR010F060, Me.c60001LSR010F060, Me.c61001LSR010F060, Me.c62001LSR010F060, Me.c63001LSR010F060, Me.c64001LSR010F060, Me.c65001LSR010F060, Me.c67001LSR010F060, Me.c68001LSR010F060, Me.c69001LSR010F060, Me.c70001LSR010F060, Me.c71001LSR010F060, Me.c72001LSR010F060, Me.c73001LSR010F060, Me.c74001LSR010F060, Me.c75001LSR010F060, Me.c76001LSR010F060, Me.c77001LSR010F060, Me.c78001LSR010F060, Me.c79001LSR010F060, Me.c80001LSR010F060, Me.c81001LSR010F060, Me.c82001LSR010F060, Me.c83001LSR010F060, Me.c84001LSR010F060, Me.c85001LSR010F060, Me.c86001LSR010F060, Me.c87001LSR010F060, Me.c88001LSR010F060, Me.c89001LSR010F060, Me.c90001LSR010F060, Me.c91001LSR010F060, Me.c92001LSR010F060, Me.c93001LSR010F060, Me.c94001LSR010F060, Me.c95001LSR010F060, Me.c96001LSR010F060, Me.c97001LSR010F060, Me.c98001LSR010F060, Me.c99001LSR010F060, Me.ca0001LSR010F060, Me.ca1001LSR010F060, Me.ca2001LSR010F060, Me.ca3001LSR010F060, Me.ca4001LSR010F060, Me.ca5001LSR010F060, Me.ca6001LSR010F060, Me.ca7001LSR010F060})
        Me.dgv001LSR010F060.EnableHeadersVisualStyles = False
        Me.dgv001LSR010F060.Location = New System.Drawing.Point(2, 59)
        Me.dgv001LSR010F060.MultiSelect = False
        Me.dgv001LSR010F060.Name = "dgv001LSR010F060"
        Me.dgv001LSR010F060.RowHeadersVisible = False
        Me.dgv001LSR010F060.RowTemplate.Height = 21
        Me.dgv001LSR010F060.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv001LSR010F060.Size = New System.Drawing.Size(1057, 614)
        Me.dgv001LSR010F060.StandardTab = True
        Me.dgv001LSR010F060.TabIndex = 0
        '
        'c01001LSR010F060
        '
        Me.c01001LSR010F060.DataPropertyName = "SELECTED"
        Me.c01001LSR010F060.FalseValue = "0"
        Me.c01001LSR010F060.Frozen = True
        Me.c01001LSR010F060.HeaderText = ""
        Me.c01001LSR010F060.Name = CST_CLM_SELECTED
        Me.c01001LSR010F060.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c01001LSR010F060.TrueValue = "-1"
        Me.c01001LSR010F060.Width = 25
        '
        'c02001LSR010F060
        '
        Me.c02001LSR010F060.DataPropertyName = "PATIENT_NO"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c02001LSR010F060.DefaultCellStyle = DataGridViewCellStyle2
        Me.c02001LSR010F060.Frozen = True
        Me.c02001LSR010F060.HeaderText = "患者番号"
        Me.c02001LSR010F060.Name = CST_CLM_PATIENT_NO
        Me.c02001LSR010F060.ReadOnly = True
        Me.c02001LSR010F060.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.c02001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c02001LSR010F060.ToolTipText = "患者番号"
        Me.c02001LSR010F060.Width = 95
        '
        'c03001LSR010F060
        '
        Me.c03001LSR010F060.DataPropertyName = "BYOREKI_NO"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c03001LSR010F060.DefaultCellStyle = DataGridViewCellStyle3
        Me.c03001LSR010F060.HeaderText = "病歴番号"
        Me.c03001LSR010F060.Name = CST_CLM_BYOREKI
        Me.c03001LSR010F060.ReadOnly = True
        Me.c03001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c03001LSR010F060.ToolTipText = "病歴番号"
        Me.c03001LSR010F060.Width = 90
        '
        'c04001LSR010F060
        '
        Me.c04001LSR010F060.DataPropertyName = "PATIENT_KNM"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c04001LSR010F060.DefaultCellStyle = DataGridViewCellStyle4
        Me.c04001LSR010F060.HeaderText = "カナ"
        Me.c04001LSR010F060.Name = "c04001LSR010F060"
        Me.c04001LSR010F060.ReadOnly = True
        Me.c04001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c04001LSR010F060.ToolTipText = "氏名カナ"
        Me.c04001LSR010F060.Visible = False
        Me.c04001LSR010F060.Width = 120
        '
        'c05001LSR010F060
        '
        Me.c05001LSR010F060.DataPropertyName = "PATIENT_NM"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c05001LSR010F060.DefaultCellStyle = DataGridViewCellStyle5
        Me.c05001LSR010F060.HeaderText = "氏名"
        Me.c05001LSR010F060.Name = "c05001LSR010F060"
        Me.c05001LSR010F060.ReadOnly = True
        Me.c05001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c05001LSR010F060.ToolTipText = "氏名"
        Me.c05001LSR010F060.Width = 120
        '
        'c07001LSR010F060
        '
        Me.c07001LSR010F060.DataPropertyName = "GENDER_CD"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c07001LSR010F060.DefaultCellStyle = DataGridViewCellStyle6
        Me.c07001LSR010F060.HeaderText = "性コード"
        Me.c07001LSR010F060.Name = "c07001LSR010F060"
        Me.c07001LSR010F060.ReadOnly = True
        Me.c07001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c07001LSR010F060.ToolTipText = "性別コード"
        Me.c07001LSR010F060.Visible = False
        Me.c07001LSR010F060.Width = 80
        '
        'c08001LSR010F060
        '
        Me.c08001LSR010F060.DataPropertyName = "GENDER_NM"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c08001LSR010F060.DefaultCellStyle = DataGridViewCellStyle7
        Me.c08001LSR010F060.HeaderText = "性"
        Me.c08001LSR010F060.Name = "c08001LSR010F060"
        Me.c08001LSR010F060.ReadOnly = True
        Me.c08001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c08001LSR010F060.ToolTipText = "性別"
        Me.c08001LSR010F060.Visible = False
        Me.c08001LSR010F060.Width = 30
        '
        'c09001LSR010F060
        '
        Me.c09001LSR010F060.DataPropertyName = "BIRTH_DT"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.NullValue = Nothing
        Me.c09001LSR010F060.DefaultCellStyle = DataGridViewCellStyle8
        Me.c09001LSR010F060.HeaderText = "生年月日"
        Me.c09001LSR010F060.Name = "c09001LSR010F060"
        Me.c09001LSR010F060.ReadOnly = True
        Me.c09001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c09001LSR010F060.ToolTipText = "生年月日"
        Me.c09001LSR010F060.Visible = False
        Me.c09001LSR010F060.Width = 95
        '
        'ca8001LSR010F010
        '
        Me.ca8001LSR010F010.DataPropertyName = "FIRSTHSPVST_DT"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.Format = "d"
        Me.ca8001LSR010F010.DefaultCellStyle = DataGridViewCellStyle9
        Me.ca8001LSR010F010.HeaderText = "初回来院日"
        Me.ca8001LSR010F010.Name = "ca8001LSR010F010"
        Me.ca8001LSR010F010.ReadOnly = True
        Me.ca8001LSR010F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ca8001LSR010F010.ToolTipText = "初回来院日"
        Me.ca8001LSR010F010.Visible = False
        Me.ca8001LSR010F010.Width = 95
        '
        'c10001LSR010F060
        '
        Me.c10001LSR010F060.DataPropertyName = "LASTHSPVST_DT"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.Format = "d"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.c10001LSR010F060.DefaultCellStyle = DataGridViewCellStyle10
        Me.c10001LSR010F060.HeaderText = "最終来院日"
        Me.c10001LSR010F060.Name = "c10001LSR010F060"
        Me.c10001LSR010F060.ReadOnly = True
        Me.c10001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c10001LSR010F060.ToolTipText = "最終来院日"
        Me.c10001LSR010F060.Visible = False
        Me.c10001LSR010F060.Width = 95
        '
        'c11001LSR010F060
        '
        Me.c11001LSR010F060.DataPropertyName = "LASTLEFTHSP_DT"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.Format = "d"
        Me.c11001LSR010F060.DefaultCellStyle = DataGridViewCellStyle11
        Me.c11001LSR010F060.HeaderText = "最終退院日"
        Me.c11001LSR010F060.Name = "c11001LSR010F060"
        Me.c11001LSR010F060.ReadOnly = True
        Me.c11001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c11001LSR010F060.ToolTipText = "最終退院日"
        Me.c11001LSR010F060.Visible = False
        Me.c11001LSR010F060.Width = 95
        '
        'c12001LSR010F060
        '
        Me.c12001LSR010F060.DataPropertyName = "PATIENT_REMARKS"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c12001LSR010F060.DefaultCellStyle = DataGridViewCellStyle12
        Me.c12001LSR010F060.HeaderText = "患者コメント"
        Me.c12001LSR010F060.Name = "c12001LSR010F060"
        Me.c12001LSR010F060.ReadOnly = True
        Me.c12001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c12001LSR010F060.ToolTipText = "患者コメント"
        Me.c12001LSR010F060.Visible = False
        Me.c12001LSR010F060.Width = 300
        '
        'c13001LSR010F060
        '
        Me.c13001LSR010F060.DataPropertyName = "MNGITEM_CD"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c13001LSR010F060.DefaultCellStyle = DataGridViewCellStyle13
        Me.c13001LSR010F060.HeaderText = "物コード"
        Me.c13001LSR010F060.Name = "c13001LSR010F060"
        Me.c13001LSR010F060.ReadOnly = True
        Me.c13001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c13001LSR010F060.ToolTipText = "管理物コード"
        Me.c13001LSR010F060.Visible = False
        Me.c13001LSR010F060.Width = 80
        '
        'c14001LSR010F060
        '
        Me.c14001LSR010F060.DataPropertyName = "MNGITEM_NM"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c14001LSR010F060.DefaultCellStyle = DataGridViewCellStyle14
        Me.c14001LSR010F060.HeaderText = "物正式"
        Me.c14001LSR010F060.Name = "c14001LSR010F060"
        Me.c14001LSR010F060.ReadOnly = True
        Me.c14001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c14001LSR010F060.ToolTipText = "管理物名称"
        Me.c14001LSR010F060.Visible = False
        Me.c14001LSR010F060.Width = 125
        '
        'c15001LSR010F060
        '
        Me.c15001LSR010F060.DataPropertyName = "MNGITEM_RNM"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c15001LSR010F060.DefaultCellStyle = DataGridViewCellStyle15
        Me.c15001LSR010F060.HeaderText = "物"
        Me.c15001LSR010F060.Name = "c15001LSR010F060"
        Me.c15001LSR010F060.ReadOnly = True
        Me.c15001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c15001LSR010F060.ToolTipText = "管理物略称"
        Me.c15001LSR010F060.Width = 65
        '
        'c16001LSR010F060
        '
        Me.c16001LSR010F060.DataPropertyName = "MNG_DSPORDER"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c16001LSR010F060.DefaultCellStyle = DataGridViewCellStyle16
        Me.c16001LSR010F060.HeaderText = "物順"
        Me.c16001LSR010F060.Name = CST_CLM_MNGITEM_DSP
        Me.c16001LSR010F060.ReadOnly = True
        Me.c16001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c16001LSR010F060.ToolTipText = "管理物表示順"
        Me.c16001LSR010F060.Visible = False
        Me.c16001LSR010F060.Width = 45
        '
        'c17001LSR010F060
        '
        Me.c17001LSR010F060.DataPropertyName = "DIV1_CD"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c17001LSR010F060.DefaultCellStyle = DataGridViewCellStyle17
        Me.c17001LSR010F060.HeaderText = "区分１コード"
        Me.c17001LSR010F060.Name = CST_CLM_DIV1_CD
        Me.c17001LSR010F060.ReadOnly = True
        Me.c17001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c17001LSR010F060.ToolTipText = "区分１コード"
        Me.c17001LSR010F060.Visible = False
        Me.c17001LSR010F060.Width = 110
        '
        'c18001LSR010F060
        '
        Me.c18001LSR010F060.DataPropertyName = "DIV1_NM"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c18001LSR010F060.DefaultCellStyle = DataGridViewCellStyle18
        Me.c18001LSR010F060.HeaderText = "区分１正式"
        Me.c18001LSR010F060.Name = CST_CLM_DIV1_NM
        Me.c18001LSR010F060.ReadOnly = True
        Me.c18001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c18001LSR010F060.ToolTipText = "区分１名称"
        Me.c18001LSR010F060.Visible = False
        Me.c18001LSR010F060.Width = 170
        '
        'c19001LSR010F060
        '
        Me.c19001LSR010F060.DataPropertyName = "DIV1_RNM"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c19001LSR010F060.DefaultCellStyle = DataGridViewCellStyle19
        Me.c19001LSR010F060.HeaderText = "区分１"
        Me.c19001LSR010F060.Name = CST_CLM_DIV1_RNM
        Me.c19001LSR010F060.ReadOnly = True
        Me.c19001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c19001LSR010F060.ToolTipText = "区分１略称"
        Me.c19001LSR010F060.Width = 90
        '
        'c20001LSR010F060
        '
        Me.c20001LSR010F060.DataPropertyName = "DIV1_DSPORDER"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c20001LSR010F060.DefaultCellStyle = DataGridViewCellStyle20
        Me.c20001LSR010F060.HeaderText = "区分１順"
        Me.c20001LSR010F060.Name = CST_CLM_DIV1_DSP
        Me.c20001LSR010F060.ReadOnly = True
        Me.c20001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c20001LSR010F060.ToolTipText = "区分１表示順"
        Me.c20001LSR010F060.Visible = False
        Me.c20001LSR010F060.Width = 80
        '
        'c21001LSR010F060
        '
        Me.c21001LSR010F060.DataPropertyName = "DIV2_CD"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c21001LSR010F060.DefaultCellStyle = DataGridViewCellStyle21
        Me.c21001LSR010F060.HeaderText = "区分２コード"
        Me.c21001LSR010F060.Name = CST_CLM_DIV2_CD
        Me.c21001LSR010F060.ReadOnly = True
        Me.c21001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c21001LSR010F060.ToolTipText = "区分２コード"
        Me.c21001LSR010F060.Visible = False
        Me.c21001LSR010F060.Width = 110
        '
        'c22001LSR010F060
        '
        Me.c22001LSR010F060.DataPropertyName = "DIV2_NM"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c22001LSR010F060.DefaultCellStyle = DataGridViewCellStyle22
        Me.c22001LSR010F060.HeaderText = "区分２正式"
        Me.c22001LSR010F060.Name = CST_CLM_DIV2_NM
        Me.c22001LSR010F060.ReadOnly = True
        Me.c22001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c22001LSR010F060.ToolTipText = "区分２名称"
        Me.c22001LSR010F060.Visible = False
        Me.c22001LSR010F060.Width = 170
        '
        'c23001LSR010F060
        '
        Me.c23001LSR010F060.DataPropertyName = "DIV2_RNM"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c23001LSR010F060.DefaultCellStyle = DataGridViewCellStyle23
        Me.c23001LSR010F060.HeaderText = "区分２"
        Me.c23001LSR010F060.Name = CST_CLM_DIV2_RNM
        Me.c23001LSR010F060.ReadOnly = True
        Me.c23001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c23001LSR010F060.ToolTipText = "区分２略称"
        Me.c23001LSR010F060.Width = 90
        '
        'c24001LSR010F060
        '
        Me.c24001LSR010F060.DataPropertyName = "DIV2_DSPORDER"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c24001LSR010F060.DefaultCellStyle = DataGridViewCellStyle24
        Me.c24001LSR010F060.HeaderText = "区分２順"
        Me.c24001LSR010F060.Name = CST_CLM_DIV2_DSP
        Me.c24001LSR010F060.ReadOnly = True
        Me.c24001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c24001LSR010F060.ToolTipText = "区分２表示順"
        Me.c24001LSR010F060.Visible = False
        Me.c24001LSR010F060.Width = 80
        '
        'c25001LSR010F060
        '
        Me.c25001LSR010F060.DataPropertyName = "DATE1"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.Format = "d"
        Me.c25001LSR010F060.DefaultCellStyle = DataGridViewCellStyle25
        Me.c25001LSR010F060.HeaderText = "日付１"
        Me.c25001LSR010F060.Name = CST_CLM_DATE1
        Me.c25001LSR010F060.ReadOnly = True
        Me.c25001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c25001LSR010F060.ToolTipText = "日付１"
        Me.c25001LSR010F060.Width = 95
        '
        'c26001LSR010F060
        '
        Me.c26001LSR010F060.DataPropertyName = "DATE2"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.Format = "d"
        Me.c26001LSR010F060.DefaultCellStyle = DataGridViewCellStyle26
        Me.c26001LSR010F060.HeaderText = "日付２"
        Me.c26001LSR010F060.Name = CST_CLM_DATE2
        Me.c26001LSR010F060.ReadOnly = True
        Me.c26001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c26001LSR010F060.ToolTipText = "日付２"
        Me.c26001LSR010F060.Width = 95
        '
        'c27001LSR010F060
        '
        Me.c27001LSR010F060.DataPropertyName = "FIRSTRECEIVING_DT"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle27.Format = "d"
        Me.c27001LSR010F060.DefaultCellStyle = DataGridViewCellStyle27
        Me.c27001LSR010F060.HeaderText = "初回受領日"
        Me.c27001LSR010F060.Name = "c27001LSR010F060"
        Me.c27001LSR010F060.ReadOnly = True
        Me.c27001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c27001LSR010F060.ToolTipText = "初回受領日"
        Me.c27001LSR010F060.Width = 95
        '
        'c28001LSR010F060
        '
        Me.c28001LSR010F060.DataPropertyName = "LASTRECEIVING_DT"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle28.Format = "d"
        Me.c28001LSR010F060.DefaultCellStyle = DataGridViewCellStyle28
        Me.c28001LSR010F060.HeaderText = "最終受領日"
        Me.c28001LSR010F060.Name = "c28001LSR010F060"
        Me.c28001LSR010F060.ReadOnly = True
        Me.c28001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c28001LSR010F060.ToolTipText = "最終受領日"
        Me.c28001LSR010F060.Visible = False
        Me.c28001LSR010F060.Width = 95
        '
        'c29001LSR010F060
        '
        Me.c29001LSR010F060.DataPropertyName = "RECIPIENT_CD"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c29001LSR010F060.DefaultCellStyle = DataGridViewCellStyle29
        Me.c29001LSR010F060.HeaderText = "受領者コード"
        Me.c29001LSR010F060.Name = "c29001LSR010F060"
        Me.c29001LSR010F060.ReadOnly = True
        Me.c29001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c29001LSR010F060.ToolTipText = "受領者コード"
        Me.c29001LSR010F060.Visible = False
        Me.c29001LSR010F060.Width = 110
        '
        'c30001LSR010F060
        '
        Me.c30001LSR010F060.DataPropertyName = "RECIPIENT_NM"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c30001LSR010F060.DefaultCellStyle = DataGridViewCellStyle30
        Me.c30001LSR010F060.HeaderText = "受領者"
        Me.c30001LSR010F060.Name = "c30001LSR010F060"
        Me.c30001LSR010F060.ReadOnly = True
        Me.c30001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c30001LSR010F060.ToolTipText = "受領者"
        Me.c30001LSR010F060.Visible = False
        Me.c30001LSR010F060.Width = 120
        '
        'c31001LSR010F060
        '
        Me.c31001LSR010F060.DataPropertyName = "RECIPIENT_DSPORDER"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c31001LSR010F060.DefaultCellStyle = DataGridViewCellStyle31
        Me.c31001LSR010F060.HeaderText = "受領者順"
        Me.c31001LSR010F060.Name = CST_CLM_RECIPIENT_DSP
        Me.c31001LSR010F060.ReadOnly = True
        Me.c31001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c31001LSR010F060.ToolTipText = "受領者表示順"
        Me.c31001LSR010F060.Visible = False
        Me.c31001LSR010F060.Width = 80
        '
        'c32001LSR010F060
        '
        Me.c32001LSR010F060.DataPropertyName = "MNGSTATUS_CD"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c32001LSR010F060.DefaultCellStyle = DataGridViewCellStyle32
        Me.c32001LSR010F060.HeaderText = "状況コード"
        Me.c32001LSR010F060.Name = CST_CLM_MNGSTATUS_CD
        Me.c32001LSR010F060.ReadOnly = True
        Me.c32001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c32001LSR010F060.ToolTipText = "管理状況コード"
        Me.c32001LSR010F060.Visible = False
        Me.c32001LSR010F060.Width = 95
        '
        'c33001LSR010F060
        '
        Me.c33001LSR010F060.DataPropertyName = "MNGSTATUS_NM"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c33001LSR010F060.DefaultCellStyle = DataGridViewCellStyle33
        Me.c33001LSR010F060.HeaderText = "状況正式"
        Me.c33001LSR010F060.Name = CST_CLM_MNGSTATUS_NM
        Me.c33001LSR010F060.ReadOnly = True
        Me.c33001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c33001LSR010F060.ToolTipText = "管理状況名称"
        Me.c33001LSR010F060.Visible = False
        Me.c33001LSR010F060.Width = 170
        '
        'c34001LSR010F060
        '
        Me.c34001LSR010F060.DataPropertyName = "MNGSTATUS_RNM"
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c34001LSR010F060.DefaultCellStyle = DataGridViewCellStyle34
        Me.c34001LSR010F060.HeaderText = "状況"
        Me.c34001LSR010F060.Name = CST_CLM_MNGSTATUS_RNM
        Me.c34001LSR010F060.ReadOnly = True
        Me.c34001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c34001LSR010F060.ToolTipText = "管理状況略称"
        Me.c34001LSR010F060.Width = 65
        '
        'c35001LSR010F060
        '
        Me.c35001LSR010F060.DataPropertyName = "MNGSTATUS_DSPORDER"
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c35001LSR010F060.DefaultCellStyle = DataGridViewCellStyle35
        Me.c35001LSR010F060.HeaderText = "状況順"
        Me.c35001LSR010F060.Name = CST_CLM_MNGSTATUS_DSPORDER
        Me.c35001LSR010F060.ReadOnly = True
        Me.c35001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c35001LSR010F060.ToolTipText = "管理状況表示順"
        Me.c35001LSR010F060.Visible = False
        Me.c35001LSR010F060.Width = 65
        '
        'c36001LSR010F060
        '
        Me.c36001LSR010F060.DataPropertyName = "KEEPLCT_CD"
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c36001LSR010F060.DefaultCellStyle = DataGridViewCellStyle36
        Me.c36001LSR010F060.HeaderText = "保場コード"
        Me.c36001LSR010F060.Name = "c36001LSR010F060"
        Me.c36001LSR010F060.ReadOnly = True
        Me.c36001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c36001LSR010F060.ToolTipText = "保管場所コード"
        Me.c36001LSR010F060.Visible = False
        Me.c36001LSR010F060.Width = 95
        '
        'c37001LSR010F060
        '
        Me.c37001LSR010F060.DataPropertyName = "KEEPLCT_NM"
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c37001LSR010F060.DefaultCellStyle = DataGridViewCellStyle37
        Me.c37001LSR010F060.HeaderText = "保場正式"
        Me.c37001LSR010F060.Name = "c37001LSR010F060"
        Me.c37001LSR010F060.ReadOnly = True
        Me.c37001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c37001LSR010F060.ToolTipText = "保管場所名称"
        Me.c37001LSR010F060.Visible = False
        Me.c37001LSR010F060.Width = 170
        '
        'c38001LSR010F060
        '
        Me.c38001LSR010F060.DataPropertyName = "KEEPLCT_RNM"
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.c38001LSR010F060.DefaultCellStyle = DataGridViewCellStyle38
        Me.c38001LSR010F060.HeaderText = "保場"
        Me.c38001LSR010F060.Name = "c38001LSR010F060"
        Me.c38001LSR010F060.ReadOnly = True
        Me.c38001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c38001LSR010F060.ToolTipText = "保管場所略称"
        Me.c38001LSR010F060.Width = 65
        '
        'c39001LSR010F060
        '
        Me.c39001LSR010F060.DataPropertyName = "KEEPLCT_DSPORDER"
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c39001LSR010F060.DefaultCellStyle = DataGridViewCellStyle39
        Me.c39001LSR010F060.HeaderText = "保場順"
        Me.c39001LSR010F060.Name = CST_CLM_MNGITEMKEEPLCT_DSP
        Me.c39001LSR010F060.ReadOnly = True
        Me.c39001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c39001LSR010F060.ToolTipText = "保管場所表示順"
        Me.c39001LSR010F060.Visible = False
        Me.c39001LSR010F060.Width = 65
        '
        'c40001LSR010F060
        '
        Me.c40001LSR010F060.DataPropertyName = "DOCTOR_CD"
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c40001LSR010F060.DefaultCellStyle = DataGridViewCellStyle40
        Me.c40001LSR010F060.HeaderText = "医師コード"
        Me.c40001LSR010F060.Name = CST_CLM_DOCTOR_CD
        Me.c40001LSR010F060.ReadOnly = True
        Me.c40001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c40001LSR010F060.ToolTipText = "医師コード"
        Me.c40001LSR010F060.Visible = False
        Me.c40001LSR010F060.Width = 95
        '
        'c41001LSR010F060
        '
        Me.c41001LSR010F060.DataPropertyName = "DOCTOR_NM"
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c41001LSR010F060.DefaultCellStyle = DataGridViewCellStyle41
        Me.c41001LSR010F060.HeaderText = "医師"
        Me.c41001LSR010F060.Name = CST_CLM_DOCTOR_NM
        Me.c41001LSR010F060.ReadOnly = True
        Me.c41001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c41001LSR010F060.ToolTipText = "医師名"
        Me.c41001LSR010F060.Visible = False
        Me.c41001LSR010F060.Width = 120
        '
        'c42001LSR010F060
        '
        Me.c42001LSR010F060.DataPropertyName = "DOCTOR_DSPORDER"
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c42001LSR010F060.DefaultCellStyle = DataGridViewCellStyle42
        Me.c42001LSR010F060.HeaderText = "医師順"
        Me.c42001LSR010F060.Name = "c42001LSR010F060"
        Me.c42001LSR010F060.ReadOnly = True
        Me.c42001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c42001LSR010F060.ToolTipText = "医師表示順"
        Me.c42001LSR010F060.Visible = False
        Me.c42001LSR010F060.Width = 80
        '
        'c43001LSR010F060
        '
        Me.c43001LSR010F060.DataPropertyName = "MNGITEMCMB1"
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c43001LSR010F060.DefaultCellStyle = DataGridViewCellStyle43
        Me.c43001LSR010F060.HeaderText = "コンボ１コード"
        Me.c43001LSR010F060.Name = CST_CLM_MCMB1_CD
        Me.c43001LSR010F060.ReadOnly = True
        Me.c43001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c43001LSR010F060.ToolTipText = "管理物コンボ１コード"
        Me.c43001LSR010F060.Visible = False
        Me.c43001LSR010F060.Width = 125
        '
        'c44001LSR010F060
        '
        Me.c44001LSR010F060.DataPropertyName = "MNGCMB1_NM"
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c44001LSR010F060.DefaultCellStyle = DataGridViewCellStyle44
        Me.c44001LSR010F060.HeaderText = "コンボ１正式"
        Me.c44001LSR010F060.Name = CST_CLM_MCMB1_NM
        Me.c44001LSR010F060.ReadOnly = True
        Me.c44001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c44001LSR010F060.ToolTipText = "管理物コンボ１名称"
        Me.c44001LSR010F060.Visible = False
        Me.c44001LSR010F060.Width = 170
        '
        'c45001LSR010F060
        '
        Me.c45001LSR010F060.DataPropertyName = "MNGCMB1_RNM"
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c45001LSR010F060.DefaultCellStyle = DataGridViewCellStyle45
        Me.c45001LSR010F060.HeaderText = CST_RTITLE_MCMB1
        Me.c45001LSR010F060.Name = CST_CLM_MCMB1_RNM
        Me.c45001LSR010F060.ReadOnly = True
        Me.c45001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c45001LSR010F060.ToolTipText = "管理物コンボ１略称"
        Me.c45001LSR010F060.Visible = False
        Me.c45001LSR010F060.Width = 80
        '
        'c46001LSR010F060
        '
        Me.c46001LSR010F060.DataPropertyName = "MNGCMB1_DSPORDER"
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c46001LSR010F060.DefaultCellStyle = DataGridViewCellStyle46
        Me.c46001LSR010F060.HeaderText = "コンボ１順"
        Me.c46001LSR010F060.Name = CST_CLM_MCMB1_DSP
        Me.c46001LSR010F060.ReadOnly = True
        Me.c46001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c46001LSR010F060.ToolTipText = "管理物コンボ１表示順"
        Me.c46001LSR010F060.Visible = False
        Me.c46001LSR010F060.Width = 95
        '
        'c47001LSR010F060
        '
        Me.c47001LSR010F060.DataPropertyName = "MNGITEMCMB2"
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c47001LSR010F060.DefaultCellStyle = DataGridViewCellStyle47
        Me.c47001LSR010F060.HeaderText = "コンボ２コード"
        Me.c47001LSR010F060.Name = CST_CLM_MCMB2_CD
        Me.c47001LSR010F060.ReadOnly = True
        Me.c47001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c47001LSR010F060.ToolTipText = "管理物コンボ２コード"
        Me.c47001LSR010F060.Visible = False
        Me.c47001LSR010F060.Width = 125
        '
        'c48001LSR010F060
        '
        Me.c48001LSR010F060.DataPropertyName = "MNGCMB2_NM"
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c48001LSR010F060.DefaultCellStyle = DataGridViewCellStyle48
        Me.c48001LSR010F060.HeaderText = "コンボ２正式"
        Me.c48001LSR010F060.Name = CST_CLM_MCMB2_NM
        Me.c48001LSR010F060.ReadOnly = True
        Me.c48001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c48001LSR010F060.ToolTipText = "管理物コンボ２名称"
        Me.c48001LSR010F060.Visible = False
        Me.c48001LSR010F060.Width = 170
        '
        'c49001LSR010F060
        '
        Me.c49001LSR010F060.DataPropertyName = "MNGCMB2_RNM"
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c49001LSR010F060.DefaultCellStyle = DataGridViewCellStyle49
        Me.c49001LSR010F060.HeaderText = CST_RTITLE_MCMB2
        Me.c49001LSR010F060.Name = CST_CLM_MCMB2_RNM
        Me.c49001LSR010F060.ReadOnly = True
        Me.c49001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c49001LSR010F060.ToolTipText = "管理物コンボ２略称"
        Me.c49001LSR010F060.Visible = False
        Me.c49001LSR010F060.Width = 80
        '
        'c50001LSR010F060
        '
        Me.c50001LSR010F060.DataPropertyName = "MNGCMB2_DSPORDER"
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c50001LSR010F060.DefaultCellStyle = DataGridViewCellStyle50
        Me.c50001LSR010F060.HeaderText = "コンボ２順"
        Me.c50001LSR010F060.Name = CST_CLM_MCMB2_DSP
        Me.c50001LSR010F060.ReadOnly = True
        Me.c50001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c50001LSR010F060.ToolTipText = "管理物コンボ２表示順"
        Me.c50001LSR010F060.Visible = False
        Me.c50001LSR010F060.Width = 95
        '
        'c51001LSR010F060
        '
        Me.c51001LSR010F060.DataPropertyName = "MNGITEMTEXT1"
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c51001LSR010F060.DefaultCellStyle = DataGridViewCellStyle51
        Me.c51001LSR010F060.HeaderText = "管テ１"
        Me.c51001LSR010F060.Name = CST_CLM_MTEXT1
        Me.c51001LSR010F060.ReadOnly = True
        Me.c51001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c51001LSR010F060.ToolTipText = "管テキス１"
        Me.c51001LSR010F060.Visible = False
        Me.c51001LSR010F060.Width = 170
        '
        'c52001LSR010F060
        '
        Me.c52001LSR010F060.DataPropertyName = "MNGITEMTEXT2"
        DataGridViewCellStyle52.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c52001LSR010F060.DefaultCellStyle = DataGridViewCellStyle52
        Me.c52001LSR010F060.HeaderText = "管テ２"
        Me.c52001LSR010F060.Name = CST_CLM_MTEXT2
        Me.c52001LSR010F060.ReadOnly = True
        Me.c52001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c52001LSR010F060.ToolTipText = "管テキス２"
        Me.c52001LSR010F060.Visible = False
        Me.c52001LSR010F060.Width = 170
        '
        'c53001LSR010F060
        '
        Me.c53001LSR010F060.DataPropertyName = "MNGITEMCHK1"
        Me.c53001LSR010F060.FalseValue = "0"
        Me.c53001LSR010F060.HeaderText = "①"
        Me.c53001LSR010F060.Name = CST_CLM_MCHK1
        Me.c53001LSR010F060.ReadOnly = True
        Me.c53001LSR010F060.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c53001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c53001LSR010F060.ToolTipText = "チェック１"
        Me.c53001LSR010F060.TrueValue = "-1"
        Me.c53001LSR010F060.Visible = False
        Me.c53001LSR010F060.Width = 25
        '
        'c54001LSR010F060
        '
        Me.c54001LSR010F060.DataPropertyName = "MNGITEMCHK2"
        Me.c54001LSR010F060.FalseValue = "0"
        Me.c54001LSR010F060.HeaderText = "②"
        Me.c54001LSR010F060.Name = CST_CLM_MCHK2
        Me.c54001LSR010F060.ReadOnly = True
        Me.c54001LSR010F060.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c54001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c54001LSR010F060.ToolTipText = "チェック２"
        Me.c54001LSR010F060.TrueValue = "-1"
        Me.c54001LSR010F060.Visible = False
        Me.c54001LSR010F060.Width = 25
        '
        'c55001LSR010F060
        '
        Me.c55001LSR010F060.DataPropertyName = "MNGITEMCHK3"
        Me.c55001LSR010F060.FalseValue = "0"
        Me.c55001LSR010F060.HeaderText = "③"
        Me.c55001LSR010F060.Name = CST_CLM_MCHK3
        Me.c55001LSR010F060.ReadOnly = True
        Me.c55001LSR010F060.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c55001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c55001LSR010F060.ToolTipText = "チェック３"
        Me.c55001LSR010F060.TrueValue = "-1"
        Me.c55001LSR010F060.Visible = False
        Me.c55001LSR010F060.Width = 25
        '
        'c56001LSR010F060
        '
        Me.c56001LSR010F060.DataPropertyName = "MNGITEMCHK4"
        Me.c56001LSR010F060.FalseValue = "0"
        Me.c56001LSR010F060.HeaderText = "④"
        Me.c56001LSR010F060.Name = CST_CLM_MCHK4
        Me.c56001LSR010F060.ReadOnly = True
        Me.c56001LSR010F060.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c56001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c56001LSR010F060.ToolTipText = "チェック４"
        Me.c56001LSR010F060.TrueValue = "-1"
        Me.c56001LSR010F060.Visible = False
        Me.c56001LSR010F060.Width = 25
        '
        'c57001LSR010F060
        '
        Me.c57001LSR010F060.DataPropertyName = "VOLUMEKEY_NM"
        DataGridViewCellStyle53.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c57001LSR010F060.DefaultCellStyle = DataGridViewCellStyle53
        Me.c57001LSR010F060.HeaderText = "分冊"
        Me.c57001LSR010F060.Name = "c57001LSR010F060"
        Me.c57001LSR010F060.ReadOnly = True
        Me.c57001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c57001LSR010F060.ToolTipText = "分冊"
        Me.c57001LSR010F060.Width = 45
        '
        'c58001LSR010F060
        '
        Me.c58001LSR010F060.DataPropertyName = "MNG_REMARKS"
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c58001LSR010F060.DefaultCellStyle = DataGridViewCellStyle54
        Me.c58001LSR010F060.HeaderText = "物コメント"
        Me.c58001LSR010F060.Name = CST_CLM_MTEXT3
        Me.c58001LSR010F060.ReadOnly = True
        Me.c58001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c58001LSR010F060.ToolTipText = "管理物コメント"
        Me.c58001LSR010F060.Visible = False
        Me.c58001LSR010F060.Width = 300
        '
        'c59001LSR010F060
        '
        Me.c59001LSR010F060.DataPropertyName = "SLIP_CD"
        DataGridViewCellStyle55.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c59001LSR010F060.DefaultCellStyle = DataGridViewCellStyle55
        Me.c59001LSR010F060.HeaderText = "伝票番号"
        Me.c59001LSR010F060.Name = CST_CLM_SLIP_CD
        Me.c59001LSR010F060.ReadOnly = True
        Me.c59001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c59001LSR010F060.ToolTipText = "伝票番号"
        Me.c59001LSR010F060.Visible = False
        Me.c59001LSR010F060.Width = 90
        '
        'c60001LSR010F060
        '
        Me.c60001LSR010F060.DataPropertyName = "LENDAIM_CD"
        DataGridViewCellStyle56.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c60001LSR010F060.DefaultCellStyle = DataGridViewCellStyle56
        Me.c60001LSR010F060.HeaderText = "目的コード"
        Me.c60001LSR010F060.Name = CST_CLM_LENDAIM_CD
        Me.c60001LSR010F060.ReadOnly = True
        Me.c60001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c60001LSR010F060.ToolTipText = "貸出目的コード"
        Me.c60001LSR010F060.Visible = False
        Me.c60001LSR010F060.Width = 95
        '
        'c61001LSR010F060
        '
        Me.c61001LSR010F060.DataPropertyName = "LENDAIM_NM"
        DataGridViewCellStyle57.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c61001LSR010F060.DefaultCellStyle = DataGridViewCellStyle57
        Me.c61001LSR010F060.HeaderText = "目的正式"
        Me.c61001LSR010F060.Name = CST_CLM_LENDAIM_NM
        Me.c61001LSR010F060.ReadOnly = True
        Me.c61001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c61001LSR010F060.ToolTipText = "貸出目的名称"
        Me.c61001LSR010F060.Visible = False
        Me.c61001LSR010F060.Width = 170
        '
        'c62001LSR010F060
        '
        Me.c62001LSR010F060.DataPropertyName = "LENDAIM_RNM"
        DataGridViewCellStyle58.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c62001LSR010F060.DefaultCellStyle = DataGridViewCellStyle58
        Me.c62001LSR010F060.HeaderText = "目的"
        Me.c62001LSR010F060.Name = CST_CLM_LENDAIM_RNM
        Me.c62001LSR010F060.ReadOnly = True
        Me.c62001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c62001LSR010F060.ToolTipText = "貸出目的略称"
        Me.c62001LSR010F060.Visible = False
        Me.c62001LSR010F060.Width = 65
        '
        'c63001LSR010F060
        '
        Me.c63001LSR010F060.DataPropertyName = "LENDAIM_DSPORDER"
        DataGridViewCellStyle59.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c63001LSR010F060.DefaultCellStyle = DataGridViewCellStyle59
        Me.c63001LSR010F060.HeaderText = "目的順"
        Me.c63001LSR010F060.Name = CST_CLM_LENDAIM_DSP
        Me.c63001LSR010F060.ReadOnly = True
        Me.c63001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c63001LSR010F060.ToolTipText = "貸出目的表示順"
        Me.c63001LSR010F060.Visible = False
        Me.c63001LSR010F060.Width = 65
        '
        'c64001LSR010F060
        '
        Me.c64001LSR010F060.DataPropertyName = "LCT_CD"
        DataGridViewCellStyle60.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c64001LSR010F060.DefaultCellStyle = DataGridViewCellStyle60
        Me.c64001LSR010F060.HeaderText = "貸場コード"
        Me.c64001LSR010F060.Name = CST_CLM_LENDLCT_CD
        Me.c64001LSR010F060.ReadOnly = True
        Me.c64001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c64001LSR010F060.ToolTipText = "貸出場所コード"
        Me.c64001LSR010F060.Visible = False
        Me.c64001LSR010F060.Width = 95
        '
        'c65001LSR010F060
        '
        Me.c65001LSR010F060.DataPropertyName = "LCT_NM"
        DataGridViewCellStyle61.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c65001LSR010F060.DefaultCellStyle = DataGridViewCellStyle61
        Me.c65001LSR010F060.HeaderText = "貸場正式"
        Me.c65001LSR010F060.Name = CST_CLM_LENDLCT_NM
        Me.c65001LSR010F060.ReadOnly = True
        Me.c65001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c65001LSR010F060.ToolTipText = "貸出場所名称"
        Me.c65001LSR010F060.Visible = False
        Me.c65001LSR010F060.Width = 170
        '
        'c67001LSR010F060
        '
        Me.c67001LSR010F060.DataPropertyName = "LCT_DSPORDER"
        DataGridViewCellStyle62.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c67001LSR010F060.DefaultCellStyle = DataGridViewCellStyle62
        Me.c67001LSR010F060.HeaderText = "貸場順"
        Me.c67001LSR010F060.Name = CST_CLM_LENDLCT_DSP
        Me.c67001LSR010F060.ReadOnly = True
        Me.c67001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c67001LSR010F060.ToolTipText = "貸出場所表示順"
        Me.c67001LSR010F060.Visible = False
        Me.c67001LSR010F060.Width = 65
        '
        'c68001LSR010F060
        '
        Me.c68001LSR010F060.DataPropertyName = "ISSUE_DT"
        DataGridViewCellStyle63.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle63.Format = "d"
        Me.c68001LSR010F060.DefaultCellStyle = DataGridViewCellStyle63
        Me.c68001LSR010F060.HeaderText = "貸出日"
        Me.c68001LSR010F060.Name = CST_CLM_ISSUE_DT
        Me.c68001LSR010F060.ReadOnly = True
        Me.c68001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c68001LSR010F060.ToolTipText = "貸出日"
        Me.c68001LSR010F060.Visible = False
        Me.c68001LSR010F060.Width = 95
        '
        'c69001LSR010F060
        '
        Me.c69001LSR010F060.DataPropertyName = "EXPECTBACK_DT"
        DataGridViewCellStyle64.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle64.Format = "d"
        Me.c69001LSR010F060.DefaultCellStyle = DataGridViewCellStyle64
        Me.c69001LSR010F060.HeaderText = "返却予定日"
        Me.c69001LSR010F060.Name = CST_CLM_EXPECTBACK_DT
        Me.c69001LSR010F060.ReadOnly = True
        Me.c69001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c69001LSR010F060.ToolTipText = "返却予定日"
        Me.c69001LSR010F060.Visible = False
        Me.c69001LSR010F060.Width = 95
        '
        'c70001LSR010F060
        '
        Me.c70001LSR010F060.DataPropertyName = "URGEDBACK_DT"
        DataGridViewCellStyle65.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle65.Format = "d"
        Me.c70001LSR010F060.DefaultCellStyle = DataGridViewCellStyle65
        Me.c70001LSR010F060.HeaderText = "返却督促日"
        Me.c70001LSR010F060.Name = CST_CLM_URGEDBACK_DT
        Me.c70001LSR010F060.ReadOnly = True
        Me.c70001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c70001LSR010F060.ToolTipText = "返却督促日"
        Me.c70001LSR010F060.Visible = False
        Me.c70001LSR010F060.Width = 95
        '
        'c71001LSR010F060
        '
        Me.c71001LSR010F060.DataPropertyName = "BACK_DT"
        DataGridViewCellStyle66.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle66.Format = "d"
        Me.c71001LSR010F060.DefaultCellStyle = DataGridViewCellStyle66
        Me.c71001LSR010F060.HeaderText = "返却日"
        Me.c71001LSR010F060.Name = CST_CLM_BACK_DT
        Me.c71001LSR010F060.ReadOnly = True
        Me.c71001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c71001LSR010F060.ToolTipText = "返却日"
        Me.c71001LSR010F060.Visible = False
        Me.c71001LSR010F060.Width = 95
        '
        'c72001LSR010F060
        '
        Me.c72001LSR010F060.DataPropertyName = "BORROWER_DIV_CD"
        DataGridViewCellStyle67.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c72001LSR010F060.DefaultCellStyle = DataGridViewCellStyle67
        Me.c72001LSR010F060.HeaderText = "借用者部コード"
        Me.c72001LSR010F060.Name = CST_CLM_BORROWER_DIV_CD
        Me.c72001LSR010F060.ReadOnly = True
        Me.c72001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c72001LSR010F060.ToolTipText = "借用者部門コード"
        Me.c72001LSR010F060.Visible = False
        Me.c72001LSR010F060.Width = 125
        '
        'c73001LSR010F060
        '
        Me.c73001LSR010F060.DataPropertyName = "BORROWER_DIV_NM"
        DataGridViewCellStyle68.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c73001LSR010F060.DefaultCellStyle = DataGridViewCellStyle68
        Me.c73001LSR010F060.HeaderText = "借用者部正式"
        Me.c73001LSR010F060.Name = CST_CLM_BORROWER_DIV_NM
        Me.c73001LSR010F060.ReadOnly = True
        Me.c73001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c73001LSR010F060.ToolTipText = "借用者部門名称"
        Me.c73001LSR010F060.Visible = False
        Me.c73001LSR010F060.Width = 170
        '
        'c74001LSR010F060
        '
        Me.c74001LSR010F060.DataPropertyName = "BORROWER_DIV_RNM"
        DataGridViewCellStyle69.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c74001LSR010F060.DefaultCellStyle = DataGridViewCellStyle69
        Me.c74001LSR010F060.HeaderText = "借用者部"
        Me.c74001LSR010F060.Name = CST_CLM_BORROWER_DIV_RNM
        Me.c74001LSR010F060.ReadOnly = True
        Me.c74001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c74001LSR010F060.ToolTipText = "借用者部門略称"
        Me.c74001LSR010F060.Visible = False
        Me.c74001LSR010F060.Width = 80
        '
        'c75001LSR010F060
        '
        Me.c75001LSR010F060.DataPropertyName = "BORROWER_DIV_DSPORDER"
        DataGridViewCellStyle70.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c75001LSR010F060.DefaultCellStyle = DataGridViewCellStyle70
        Me.c75001LSR010F060.HeaderText = "借用者部順"
        Me.c75001LSR010F060.Name = CST_CLM_BORROWER_DIV_DSP
        Me.c75001LSR010F060.ReadOnly = True
        Me.c75001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c75001LSR010F060.ToolTipText = "借用者部門表示順"
        Me.c75001LSR010F060.Visible = False
        Me.c75001LSR010F060.Width = 95
        '
        'c76001LSR010F060
        '
        Me.c76001LSR010F060.DataPropertyName = "BORROWER_CD"
        DataGridViewCellStyle71.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c76001LSR010F060.DefaultCellStyle = DataGridViewCellStyle71
        Me.c76001LSR010F060.HeaderText = "借用者コード"
        Me.c76001LSR010F060.Name = CST_CLM_BORROWER_CD
        Me.c76001LSR010F060.ReadOnly = True
        Me.c76001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c76001LSR010F060.ToolTipText = "借用者コード"
        Me.c76001LSR010F060.Visible = False
        Me.c76001LSR010F060.Width = 110
        '
        'c77001LSR010F060
        '
        Me.c77001LSR010F060.DataPropertyName = "BORROWER_NM"
        DataGridViewCellStyle72.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c77001LSR010F060.DefaultCellStyle = DataGridViewCellStyle72
        Me.c77001LSR010F060.HeaderText = "借用者"
        Me.c77001LSR010F060.Name = CST_CLM_BORROWER_NM
        Me.c77001LSR010F060.ReadOnly = True
        Me.c77001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c77001LSR010F060.ToolTipText = "借用者名"
        Me.c77001LSR010F060.Visible = False
        Me.c77001LSR010F060.Width = 120
        '
        'c78001LSR010F060
        '
        Me.c78001LSR010F060.DataPropertyName = "BORROWER_DSPORDER"
        DataGridViewCellStyle73.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c78001LSR010F060.DefaultCellStyle = DataGridViewCellStyle73
        Me.c78001LSR010F060.HeaderText = "借用者順"
        Me.c78001LSR010F060.Name = CST_CLM_BORROWER_DSP
        Me.c78001LSR010F060.ReadOnly = True
        Me.c78001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c78001LSR010F060.ToolTipText = "借用者表示順"
        Me.c78001LSR010F060.Visible = False
        Me.c78001LSR010F060.Width = 80
        '
        'c79001LSR010F060
        '
        Me.c79001LSR010F060.DataPropertyName = "TAKER_DIV_CD"
        DataGridViewCellStyle74.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c79001LSR010F060.DefaultCellStyle = DataGridViewCellStyle74
        Me.c79001LSR010F060.HeaderText = "帯出者部コード"
        Me.c79001LSR010F060.Name = CST_CLM_TAKER_DIV_CD
        Me.c79001LSR010F060.ReadOnly = True
        Me.c79001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c79001LSR010F060.ToolTipText = "帯出者部門コード"
        Me.c79001LSR010F060.Visible = False
        Me.c79001LSR010F060.Width = 125
        '
        'c80001LSR010F060
        '
        Me.c80001LSR010F060.DataPropertyName = "TAKER_DIV_NM"
        DataGridViewCellStyle75.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c80001LSR010F060.DefaultCellStyle = DataGridViewCellStyle75
        Me.c80001LSR010F060.HeaderText = "帯出者部門正式"
        Me.c80001LSR010F060.Name = CST_CLM_TAKER_DIV_NM
        Me.c80001LSR010F060.ReadOnly = True
        Me.c80001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c80001LSR010F060.ToolTipText = "帯出者部門名称"
        Me.c80001LSR010F060.Visible = False
        Me.c80001LSR010F060.Width = 170
        '
        'c81001LSR010F060
        '
        Me.c81001LSR010F060.DataPropertyName = "TAKER_DIV_RNM"
        DataGridViewCellStyle76.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c81001LSR010F060.DefaultCellStyle = DataGridViewCellStyle76
        Me.c81001LSR010F060.HeaderText = "帯出者部"
        Me.c81001LSR010F060.Name = CST_CLM_TAKER_DIV_RNM
        Me.c81001LSR010F060.ReadOnly = True
        Me.c81001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c81001LSR010F060.ToolTipText = "帯出者部門略称"
        Me.c81001LSR010F060.Visible = False
        Me.c81001LSR010F060.Width = 80
        '
        'c82001LSR010F060
        '
        Me.c82001LSR010F060.DataPropertyName = "TAKER_DIV_DSPORDER"
        DataGridViewCellStyle77.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c82001LSR010F060.DefaultCellStyle = DataGridViewCellStyle77
        Me.c82001LSR010F060.HeaderText = "帯出者部順"
        Me.c82001LSR010F060.Name = CST_CLM_TAKER_DIV_DSP
        Me.c82001LSR010F060.ReadOnly = True
        Me.c82001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c82001LSR010F060.ToolTipText = "帯出者部門表示順"
        Me.c82001LSR010F060.Visible = False
        Me.c82001LSR010F060.Width = 95
        '
        'c83001LSR010F060
        '
        Me.c83001LSR010F060.DataPropertyName = "TAKER_CD"
        DataGridViewCellStyle78.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c83001LSR010F060.DefaultCellStyle = DataGridViewCellStyle78
        Me.c83001LSR010F060.HeaderText = "帯出者コード"
        Me.c83001LSR010F060.Name = CST_CLM_TAKER_CD
        Me.c83001LSR010F060.ReadOnly = True
        Me.c83001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c83001LSR010F060.ToolTipText = "帯出者コード"
        Me.c83001LSR010F060.Visible = False
        Me.c83001LSR010F060.Width = 110
        '
        'c84001LSR010F060
        '
        Me.c84001LSR010F060.DataPropertyName = "TAKER_NM"
        DataGridViewCellStyle79.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c84001LSR010F060.DefaultCellStyle = DataGridViewCellStyle79
        Me.c84001LSR010F060.HeaderText = "帯出者"
        Me.c84001LSR010F060.Name = CST_CLM_TAKER_NM
        Me.c84001LSR010F060.ReadOnly = True
        Me.c84001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c84001LSR010F060.ToolTipText = "帯出者名"
        Me.c84001LSR010F060.Visible = False
        Me.c84001LSR010F060.Width = 120
        '
        'c85001LSR010F060
        '
        Me.c85001LSR010F060.DataPropertyName = "TAKER_DSPORDER"
        DataGridViewCellStyle80.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c85001LSR010F060.DefaultCellStyle = DataGridViewCellStyle80
        Me.c85001LSR010F060.HeaderText = "帯出者順"
        Me.c85001LSR010F060.Name = CST_CLM_TAKER_DSP
        Me.c85001LSR010F060.ReadOnly = True
        Me.c85001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c85001LSR010F060.ToolTipText = "帯出者表示順"
        Me.c85001LSR010F060.Visible = False
        Me.c85001LSR010F060.Width = 80
        '
        'c86001LSR010F060
        '
        Me.c86001LSR010F060.DataPropertyName = "LENDCLERK_CD"
        DataGridViewCellStyle81.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c86001LSR010F060.DefaultCellStyle = DataGridViewCellStyle81
        Me.c86001LSR010F060.HeaderText = "貸取扱者コード"
        Me.c86001LSR010F060.Name = CST_CLM_LENDCLERK_CD
        Me.c86001LSR010F060.ReadOnly = True
        Me.c86001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c86001LSR010F060.ToolTipText = "貸出取扱者コード"
        Me.c86001LSR010F060.Visible = False
        Me.c86001LSR010F060.Width = 125
        '
        'c87001LSR010F060
        '
        Me.c87001LSR010F060.DataPropertyName = "LENDCLERK_NM"
        DataGridViewCellStyle82.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c87001LSR010F060.DefaultCellStyle = DataGridViewCellStyle82
        Me.c87001LSR010F060.HeaderText = "貸出取扱者"
        Me.c87001LSR010F060.Name = CST_CLM_LENDCLERK_NM
        Me.c87001LSR010F060.ReadOnly = True
        Me.c87001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c87001LSR010F060.ToolTipText = "貸出取扱者名"
        Me.c87001LSR010F060.Visible = False
        Me.c87001LSR010F060.Width = 120
        '
        'c88001LSR010F060
        '
        Me.c88001LSR010F060.DataPropertyName = "LENDCLERK_DSPORDER"
        DataGridViewCellStyle83.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c88001LSR010F060.DefaultCellStyle = DataGridViewCellStyle83
        Me.c88001LSR010F060.HeaderText = "貸出取扱者順"
        Me.c88001LSR010F060.Name = CST_CLM_LENDCLERK_DSP
        Me.c88001LSR010F060.ReadOnly = True
        Me.c88001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c88001LSR010F060.ToolTipText = "貸出取扱者表示順"
        Me.c88001LSR010F060.Visible = False
        Me.c88001LSR010F060.Width = 110
        '
        'c89001LSR010F060
        '
        Me.c89001LSR010F060.DataPropertyName = "PERSONOFBACK_CD"
        DataGridViewCellStyle84.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c89001LSR010F060.DefaultCellStyle = DataGridViewCellStyle84
        Me.c89001LSR010F060.HeaderText = "返却者コード"
        Me.c89001LSR010F060.Name = CST_CLM_PERSONOFBACK_CD
        Me.c89001LSR010F060.ReadOnly = True
        Me.c89001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c89001LSR010F060.ToolTipText = "返却者コード"
        Me.c89001LSR010F060.Visible = False
        Me.c89001LSR010F060.Width = 110
        '
        'c90001LSR010F060
        '
        Me.c90001LSR010F060.DataPropertyName = "PERSONOFBACK_NM"
        DataGridViewCellStyle85.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c90001LSR010F060.DefaultCellStyle = DataGridViewCellStyle85
        Me.c90001LSR010F060.HeaderText = "返却者"
        Me.c90001LSR010F060.Name = CST_CLM_PERSONOFBACK_NM
        Me.c90001LSR010F060.ReadOnly = True
        Me.c90001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c90001LSR010F060.ToolTipText = "返却者名"
        Me.c90001LSR010F060.Visible = False
        Me.c90001LSR010F060.Width = 120
        '
        'c91001LSR010F060
        '
        Me.c91001LSR010F060.DataPropertyName = "PERSONOFBACK_DSPORDER"
        DataGridViewCellStyle86.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c91001LSR010F060.DefaultCellStyle = DataGridViewCellStyle86
        Me.c91001LSR010F060.HeaderText = "返却者順"
        Me.c91001LSR010F060.Name = CST_CLM_PERSONOFBACK_DSP
        Me.c91001LSR010F060.ReadOnly = True
        Me.c91001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c91001LSR010F060.ToolTipText = "返却者表示順"
        Me.c91001LSR010F060.Visible = False
        Me.c91001LSR010F060.Width = 80
        '
        'c92001LSR010F060
        '
        Me.c92001LSR010F060.DataPropertyName = "BACKCLERK_CD"
        DataGridViewCellStyle87.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c92001LSR010F060.DefaultCellStyle = DataGridViewCellStyle87
        Me.c92001LSR010F060.HeaderText = "返取扱者コード"
        Me.c92001LSR010F060.Name = CST_CLM_BACKCLERK_CD
        Me.c92001LSR010F060.ReadOnly = True
        Me.c92001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c92001LSR010F060.ToolTipText = "返却取扱者コード"
        Me.c92001LSR010F060.Visible = False
        Me.c92001LSR010F060.Width = 125
        '
        'c93001LSR010F060
        '
        Me.c93001LSR010F060.DataPropertyName = "BACKCLERK_NM"
        DataGridViewCellStyle88.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c93001LSR010F060.DefaultCellStyle = DataGridViewCellStyle88
        Me.c93001LSR010F060.HeaderText = "返却取扱者"
        Me.c93001LSR010F060.Name = CST_CLM_BACKCLERK_NM
        Me.c93001LSR010F060.ReadOnly = True
        Me.c93001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c93001LSR010F060.ToolTipText = "返却取扱者名"
        Me.c93001LSR010F060.Visible = False
        Me.c93001LSR010F060.Width = 120
        '
        'c94001LSR010F060
        '
        Me.c94001LSR010F060.DataPropertyName = "BACKCLERK_DSPORDER"
        DataGridViewCellStyle89.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c94001LSR010F060.DefaultCellStyle = DataGridViewCellStyle89
        Me.c94001LSR010F060.HeaderText = "返却取扱者順"
        Me.c94001LSR010F060.Name = CST_CLM_BACKCLERK_DSP
        Me.c94001LSR010F060.ReadOnly = True
        Me.c94001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c94001LSR010F060.ToolTipText = "返却取扱者表示順"
        Me.c94001LSR010F060.Visible = False
        Me.c94001LSR010F060.Width = 110
        '
        'c95001LSR010F060
        '
        Me.c95001LSR010F060.DataPropertyName = "LENDCMB1"
        DataGridViewCellStyle90.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c95001LSR010F060.DefaultCellStyle = DataGridViewCellStyle90
        Me.c95001LSR010F060.HeaderText = "コン１コード"
        Me.c95001LSR010F060.Name = CST_CLM_LCMB1_CD
        Me.c95001LSR010F060.ReadOnly = True
        Me.c95001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c95001LSR010F060.ToolTipText = "コン１コード"
        Me.c95001LSR010F060.Visible = False
        Me.c95001LSR010F060.Width = 125
        '
        'c96001LSR010F060
        '
        Me.c96001LSR010F060.DataPropertyName = "LENDCMB1_NM"
        DataGridViewCellStyle91.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c96001LSR010F060.DefaultCellStyle = DataGridViewCellStyle91
        Me.c96001LSR010F060.HeaderText = "コン１正式"
        Me.c96001LSR010F060.Name = CST_CLM_LCMB1_NM
        Me.c96001LSR010F060.ReadOnly = True
        Me.c96001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c96001LSR010F060.ToolTipText = "コン１名称"
        Me.c96001LSR010F060.Visible = False
        Me.c96001LSR010F060.Width = 170
        '
        'c97001LSR010F060
        '
        Me.c97001LSR010F060.DataPropertyName = "LENDCMB1_RNM"
        DataGridViewCellStyle92.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c97001LSR010F060.DefaultCellStyle = DataGridViewCellStyle92
        Me.c97001LSR010F060.HeaderText = "コン１"
        Me.c97001LSR010F060.Name = CST_CLM_LCMB1_RNM
        Me.c97001LSR010F060.ReadOnly = True
        Me.c97001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c97001LSR010F060.ToolTipText = "コン１略称"
        Me.c97001LSR010F060.Visible = False
        Me.c97001LSR010F060.Width = 80
        '
        'c98001LSR010F060
        '
        Me.c98001LSR010F060.DataPropertyName = "LENDCMB1_DSPORDER"
        DataGridViewCellStyle93.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c98001LSR010F060.DefaultCellStyle = DataGridViewCellStyle93
        Me.c98001LSR010F060.HeaderText = "コン１順"
        Me.c98001LSR010F060.Name = CST_CLM_LCMB1_DSP
        Me.c98001LSR010F060.ReadOnly = True
        Me.c98001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c98001LSR010F060.ToolTipText = "コン１順"
        Me.c98001LSR010F060.Visible = False
        Me.c98001LSR010F060.Width = 95
        '
        'c99001LSR010F060
        '
        Me.c99001LSR010F060.DataPropertyName = "LENDCMB2"
        DataGridViewCellStyle94.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c99001LSR010F060.DefaultCellStyle = DataGridViewCellStyle94
        Me.c99001LSR010F060.HeaderText = "コン２コード"
        Me.c99001LSR010F060.Name = CST_CLM_LCMB2_CD
        Me.c99001LSR010F060.ReadOnly = True
        Me.c99001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c99001LSR010F060.ToolTipText = "コン２コード"
        Me.c99001LSR010F060.Visible = False
        Me.c99001LSR010F060.Width = 125
        '
        'ca0001LSR010F060
        '
        Me.ca0001LSR010F060.DataPropertyName = "LENDCMB2_NM"
        DataGridViewCellStyle95.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ca0001LSR010F060.DefaultCellStyle = DataGridViewCellStyle95
        Me.ca0001LSR010F060.HeaderText = "コン２正式"
        Me.ca0001LSR010F060.Name = CST_CLM_LCMB2_NM
        Me.ca0001LSR010F060.ReadOnly = True
        Me.ca0001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ca0001LSR010F060.ToolTipText = "コン２名称"
        Me.ca0001LSR010F060.Visible = False
        Me.ca0001LSR010F060.Width = 170
        '
        'ca1001LSR010F060
        '
        Me.ca1001LSR010F060.DataPropertyName = "LENDCMB2_RNM"
        DataGridViewCellStyle96.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ca1001LSR010F060.DefaultCellStyle = DataGridViewCellStyle96
        Me.ca1001LSR010F060.HeaderText = "コン２"
        Me.ca1001LSR010F060.Name = CST_CLM_LCMB2_RNM
        Me.ca1001LSR010F060.ReadOnly = True
        Me.ca1001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ca1001LSR010F060.ToolTipText = "コン２略称"
        Me.ca1001LSR010F060.Visible = False
        Me.ca1001LSR010F060.Width = 80
        '
        'ca2001LSR010F060
        '
        Me.ca2001LSR010F060.DataPropertyName = "LENDCMB2_DSPORDER"
        DataGridViewCellStyle97.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ca2001LSR010F060.DefaultCellStyle = DataGridViewCellStyle97
        Me.ca2001LSR010F060.HeaderText = "コン２順"
        Me.ca2001LSR010F060.Name = CST_CLM_LCMB2_DSP
        Me.ca2001LSR010F060.ReadOnly = True
        Me.ca2001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ca2001LSR010F060.ToolTipText = "コンボ２表示順"
        Me.ca2001LSR010F060.Visible = False
        Me.ca2001LSR010F060.Width = 95
        '
        'ca3001LSR010F060
        '
        Me.ca3001LSR010F060.DataPropertyName = "LENDTEXT1"
        DataGridViewCellStyle98.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ca3001LSR010F060.DefaultCellStyle = DataGridViewCellStyle98
        Me.ca3001LSR010F060.HeaderText = CST_RTITLE_MTXT1
        Me.ca3001LSR010F060.Name = CST_CLM_LTEXT1
        Me.ca3001LSR010F060.ReadOnly = True
        Me.ca3001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ca3001LSR010F060.ToolTipText = CST_RTITLE_MTXT1
        Me.ca3001LSR010F060.Visible = False
        Me.ca3001LSR010F060.Width = 170
        '
        'ca4001LSR010F060
        '
        Me.ca4001LSR010F060.DataPropertyName = "LENDTEXT2"
        DataGridViewCellStyle99.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ca4001LSR010F060.DefaultCellStyle = DataGridViewCellStyle99
        Me.ca4001LSR010F060.HeaderText = CST_RTITLE_MTXT2
        Me.ca4001LSR010F060.Name = CST_CLM_LTEXT2
        Me.ca4001LSR010F060.ReadOnly = True
        Me.ca4001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ca4001LSR010F060.ToolTipText = CST_RTITLE_MTXT2
        Me.ca4001LSR010F060.Visible = False
        Me.ca4001LSR010F060.Width = 170
        '
        'ca5001LSR010F060
        '
        Me.ca5001LSR010F060.DataPropertyName = "LENDCHK1"
        Me.ca5001LSR010F060.FalseValue = "0"
        Me.ca5001LSR010F060.HeaderText = "①"
        Me.ca5001LSR010F060.Name = CST_CLM_LCHK1
        Me.ca5001LSR010F060.ReadOnly = True
        Me.ca5001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ca5001LSR010F060.ToolTipText = "チェック１"
        Me.ca5001LSR010F060.TrueValue = "-1"
        Me.ca5001LSR010F060.Visible = False
        Me.ca5001LSR010F060.Width = 65
        '
        'ca6001LSR010F060
        '
        Me.ca6001LSR010F060.DataPropertyName = "LENDCHK2"
        Me.ca6001LSR010F060.FalseValue = "0"
        Me.ca6001LSR010F060.HeaderText = "②"
        Me.ca6001LSR010F060.Name = CST_CLM_LCHK2
        Me.ca6001LSR010F060.ReadOnly = True
        Me.ca6001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ca6001LSR010F060.ToolTipText = "チェック２"
        Me.ca6001LSR010F060.TrueValue = "-1"
        Me.ca6001LSR010F060.Visible = False
        Me.ca6001LSR010F060.Width = 65
        '
        'ca7001LSR010F060
        '
        Me.ca7001LSR010F060.DataPropertyName = "LEND_REMARKS"
        DataGridViewCellStyle100.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ca7001LSR010F060.DefaultCellStyle = DataGridViewCellStyle100
        Me.ca7001LSR010F060.HeaderText = "貸出コント"
        Me.ca7001LSR010F060.Name = CST_CLM_LENDREMARKS
        Me.ca7001LSR010F060.ReadOnly = True
        Me.ca7001LSR010F060.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ca7001LSR010F060.ToolTipText = "貸出コメント"
        Me.ca7001LSR010F060.Visible = False
        Me.ca7001LSR010F060.Width = 300
        '
        'LSR010F060
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.ClientSize = New System.Drawing.Size(1062, 698)
        Me.Controls.Add(Me.dgv001LSR010F060)
        Me.Name = "LSR010F060"
        Me.Text = "管理物一覧"
        Me.Title = "管 理 物 一 覧"
        Me.Controls.SetChildIndex(Me.pnl001LSR000F020, 0)
        Me.Controls.SetChildIndex(Me.dgv001LSR010F060, 0)
        Me.pnl001LSR000F020.ResumeLayout(False)
        Me.pnl001LSR000F020.PerformLayout()
        CType(Me.pct003LSR000F020, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp008LSR000F020.ResumeLayout(False)
        CType(Me.dgv001LSR010F060, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
