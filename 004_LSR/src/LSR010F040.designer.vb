<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LSR010F040
    Inherits LSR000F020

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents dgv001LSR010F040 As System.Windows.Forms.DataGridView

    'Windows フォーム デザイナに必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナに必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgv001LSR010F040 = New System.Windows.Forms.DataGridView()
        Me.c01001LSR010F040 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.c02001LSR010F040 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.c04001LSR010F040 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c03001LSR010F040 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c12001LSR010F040 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c05001LSR010F040 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c14001LSR010F040 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c13001LSR010F040 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c06001LSR010F040 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c07001LSR010F040 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c08001LSR010F040 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c15001LSR010F040 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c09001LSR010F040 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c10001LSR010F040 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c11001LSR010F040 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnl001LSR000F020.SuspendLayout()
        CType(Me.pct003LSR000F020, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp008LSR000F020.SuspendLayout()
        CType(Me.dgv001LSR010F040, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl002LSR000F020
        '
        Me.lbl002LSR000F020.Size = New System.Drawing.Size(216, 26)
        Me.lbl002LSR000F020.Text = "患 者 情 報 一 覧"
        '
        'pnl001LSR000F020
        '
        Me.pnl001LSR000F020.Size = New System.Drawing.Size(850, 57)
        '
        'pct003LSR000F020
        '
        Me.pct003LSR000F020.Size = New System.Drawing.Size(216, 26)
        '
        'btn014LSR000F020
        '
        Me.btn014LSR000F020.Location = New System.Drawing.Point(487, 2)
        '
        'btn016LSR000F020
        '
        Me.btn016LSR000F020.Location = New System.Drawing.Point(729, 2)
        '
        'btn015LSR000F020
        '
        Me.btn015LSR000F020.Location = New System.Drawing.Point(608, 2)
        '
        'lbl017LSR000F020
        '
        Me.lbl017LSR000F020.Location = New System.Drawing.Point(712, 33)
        '
        'grp008LSR000F020
        '
        Me.grp008LSR000F020.Location = New System.Drawing.Point(305, -5)
        '
        'lbl018LSR000F020
        '
        Me.lbl018LSR000F020.Location = New System.Drawing.Point(821, 36)
        '
        'dgv001LSR010F040
        '
        Me.dgv001LSR010F040.AllowUserToAddRows = False
        Me.dgv001LSR010F040.AllowUserToDeleteRows = False
        Me.dgv001LSR010F040.AllowUserToResizeRows = False
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv001LSR010F040.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgv001LSR010F040.ColumnHeadersHeight = 21
        Me.dgv001LSR010F040.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv001LSR010F040.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c01001LSR010F040, Me.c02001LSR010F040, Me.c04001LSR010F040, Me.c03001LSR010F040, Me.c12001LSR010F040, Me.c05001LSR010F040, Me.c14001LSR010F040, Me.c13001LSR010F040, Me.c06001LSR010F040, Me.c07001LSR010F040, Me.c08001LSR010F040, Me.c15001LSR010F040, Me.c09001LSR010F040, Me.c10001LSR010F040, Me.c11001LSR010F040})
        Me.dgv001LSR010F040.EnableHeadersVisualStyles = False
        Me.dgv001LSR010F040.Location = New System.Drawing.Point(3, 59)
        Me.dgv001LSR010F040.MultiSelect = False
        Me.dgv001LSR010F040.Name = "dgv001LSR010F040"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv001LSR010F040.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.dgv001LSR010F040.RowHeadersVisible = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv001LSR010F040.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgv001LSR010F040.RowTemplate.Height = 21
        Me.dgv001LSR010F040.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv001LSR010F040.Size = New System.Drawing.Size(849, 614)
        Me.dgv001LSR010F040.StandardTab = True
        Me.dgv001LSR010F040.TabIndex = 0
        '
        'c01001LSR010F040
        '
        Me.c01001LSR010F040.DataPropertyName = "SELECTED"
        Me.c01001LSR010F040.FalseValue = "0"
        Me.c01001LSR010F040.Frozen = True
        Me.c01001LSR010F040.HeaderText = ""
        Me.c01001LSR010F040.Name = "c01001LSR010F040"
        Me.c01001LSR010F040.TrueValue = "-1"
        Me.c01001LSR010F040.Width = 25
        '
        'c02001LSR010F040
        '
        Me.c02001LSR010F040.DataPropertyName = "PATIENT_NO"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c02001LSR010F040.DefaultCellStyle = DataGridViewCellStyle4
        Me.c02001LSR010F040.Frozen = True
        Me.c02001LSR010F040.HeaderText = "患者番号"
        Me.c02001LSR010F040.Name = "c02001LSR010F040"
        Me.c02001LSR010F040.ReadOnly = True
        Me.c02001LSR010F040.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.c02001LSR010F040.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c02001LSR010F040.ToolTipText = "患者番号"
        Me.c02001LSR010F040.Width = 95
        '
        'c04001LSR010F040
        '
        Me.c04001LSR010F040.DataPropertyName = "PATIENT_NM"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c04001LSR010F040.DefaultCellStyle = DataGridViewCellStyle5
        Me.c04001LSR010F040.HeaderText = "氏名"
        Me.c04001LSR010F040.MaxInputLength = 20
        Me.c04001LSR010F040.Name = "c04001LSR010F040"
        Me.c04001LSR010F040.ReadOnly = True
        Me.c04001LSR010F040.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.c04001LSR010F040.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c04001LSR010F040.ToolTipText = "氏名"
        Me.c04001LSR010F040.Width = 200
        '
        'c03001LSR010F040
        '
        Me.c03001LSR010F040.DataPropertyName = "PATIENT_KNM"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c03001LSR010F040.DefaultCellStyle = DataGridViewCellStyle6
        Me.c03001LSR010F040.HeaderText = "カナ"
        Me.c03001LSR010F040.MaxInputLength = 20
        Me.c03001LSR010F040.Name = "c03001LSR010F040"
        Me.c03001LSR010F040.ReadOnly = True
        Me.c03001LSR010F040.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.c03001LSR010F040.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c03001LSR010F040.ToolTipText = "氏名カナ"
        Me.c03001LSR010F040.Width = 200
        '
        'c12001LSR010F040
        '
        Me.c12001LSR010F040.DataPropertyName = "PREVIOUS1_NM"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c12001LSR010F040.DefaultCellStyle = DataGridViewCellStyle7
        Me.c12001LSR010F040.HeaderText = "旧氏名１"
        Me.c12001LSR010F040.MaxInputLength = 20
        Me.c12001LSR010F040.Name = "c12001LSR010F040"
        Me.c12001LSR010F040.ReadOnly = True
        Me.c12001LSR010F040.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c12001LSR010F040.ToolTipText = "旧氏名１"
        Me.c12001LSR010F040.Visible = False
        Me.c12001LSR010F040.Width = 200
        '
        'c05001LSR010F040
        '
        Me.c05001LSR010F040.DataPropertyName = "PREVIOUS1_KNM"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c05001LSR010F040.DefaultCellStyle = DataGridViewCellStyle8
        Me.c05001LSR010F040.HeaderText = "旧カナ１"
        Me.c05001LSR010F040.MaxInputLength = 20
        Me.c05001LSR010F040.Name = "c05001LSR010F040"
        Me.c05001LSR010F040.ReadOnly = True
        Me.c05001LSR010F040.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c05001LSR010F040.ToolTipText = "旧カナ１"
        Me.c05001LSR010F040.Visible = False
        Me.c05001LSR010F040.Width = 200
        '
        'c14001LSR010F040
        '
        Me.c14001LSR010F040.DataPropertyName = "PREVIOUS2_NM"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c14001LSR010F040.DefaultCellStyle = DataGridViewCellStyle9
        Me.c14001LSR010F040.HeaderText = "旧氏名２"
        Me.c14001LSR010F040.MaxInputLength = 20
        Me.c14001LSR010F040.Name = "c14001LSR010F040"
        Me.c14001LSR010F040.ReadOnly = True
        Me.c14001LSR010F040.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c14001LSR010F040.ToolTipText = "旧氏名２"
        Me.c14001LSR010F040.Visible = False
        Me.c14001LSR010F040.Width = 200
        '
        'c13001LSR010F040
        '
        Me.c13001LSR010F040.DataPropertyName = "PREVIOUS2_KNM"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c13001LSR010F040.DefaultCellStyle = DataGridViewCellStyle2
        Me.c13001LSR010F040.HeaderText = "旧カナ２"
        Me.c13001LSR010F040.MaxInputLength = 20
        Me.c13001LSR010F040.Name = "c13001LSR010F040"
        Me.c13001LSR010F040.ReadOnly = True
        Me.c13001LSR010F040.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c13001LSR010F040.ToolTipText = "旧カナ２"
        Me.c13001LSR010F040.Visible = False
        Me.c13001LSR010F040.Width = 200
        '
        'c06001LSR010F040
        '
        Me.c06001LSR010F040.DataPropertyName = "GENDER_CD"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c06001LSR010F040.DefaultCellStyle = DataGridViewCellStyle12
        Me.c06001LSR010F040.HeaderText = "性コード"
        Me.c06001LSR010F040.MaxInputLength = 1
        Me.c06001LSR010F040.Name = "c06001LSR010F040"
        Me.c06001LSR010F040.ReadOnly = True
        Me.c06001LSR010F040.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c06001LSR010F040.ToolTipText = "性別コード"
        Me.c06001LSR010F040.Visible = False
        Me.c06001LSR010F040.Width = 80
        '
        'c07001LSR010F040
        '
        Me.c07001LSR010F040.DataPropertyName = "GENDER_NM"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c07001LSR010F040.DefaultCellStyle = DataGridViewCellStyle1
        Me.c07001LSR010F040.HeaderText = "性"
        Me.c07001LSR010F040.MaxInputLength = 1
        Me.c07001LSR010F040.Name = "c07001LSR010F040"
        Me.c07001LSR010F040.ReadOnly = True
        Me.c07001LSR010F040.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c07001LSR010F040.ToolTipText = "性別"
        Me.c07001LSR010F040.Width = 30
        '
        'c08001LSR010F040
        '
        Me.c08001LSR010F040.DataPropertyName = "BIRTH_DT"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c08001LSR010F040.DefaultCellStyle = DataGridViewCellStyle13
        Me.c08001LSR010F040.HeaderText = "生年月日"
        Me.c08001LSR010F040.MaxInputLength = 10
        Me.c08001LSR010F040.Name = "c08001LSR010F040"
        Me.c08001LSR010F040.ReadOnly = True
        Me.c08001LSR010F040.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c08001LSR010F040.ToolTipText = "生年月日"
        Me.c08001LSR010F040.Width = 95
        '
        'c15001LSR010F040
        '
        Me.c15001LSR010F040.DataPropertyName = "FIRSTHSPVST_DT"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c15001LSR010F040.DefaultCellStyle = DataGridViewCellStyle14
        Me.c15001LSR010F040.HeaderText = "初回来院日"
        Me.c15001LSR010F040.MaxInputLength = 10
        Me.c15001LSR010F040.Name = "c15001LSR010F040"
        Me.c15001LSR010F040.ReadOnly = True
        Me.c15001LSR010F040.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c15001LSR010F040.ToolTipText = "初回来院日"
        Me.c15001LSR010F040.Visible = False
        Me.c15001LSR010F040.Width = 95
        '
        'c09001LSR010F040
        '
        Me.c09001LSR010F040.DataPropertyName = "LASTHSPVST_DT"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c09001LSR010F040.DefaultCellStyle = DataGridViewCellStyle15
        Me.c09001LSR010F040.HeaderText = "最終来院日"
        Me.c09001LSR010F040.MaxInputLength = 10
        Me.c09001LSR010F040.Name = "c09001LSR010F040"
        Me.c09001LSR010F040.ReadOnly = True
        Me.c09001LSR010F040.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c09001LSR010F040.ToolTipText = "最終来院日"
        Me.c09001LSR010F040.Width = 95
        '
        'c10001LSR010F040
        '
        Me.c10001LSR010F040.DataPropertyName = "LASTLEFTHSP_DT"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c10001LSR010F040.DefaultCellStyle = DataGridViewCellStyle16
        Me.c10001LSR010F040.HeaderText = "最終退院日"
        Me.c10001LSR010F040.MaxInputLength = 10
        Me.c10001LSR010F040.Name = "c10001LSR010F040"
        Me.c10001LSR010F040.ReadOnly = True
        Me.c10001LSR010F040.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c10001LSR010F040.ToolTipText = "最終退院日"
        Me.c10001LSR010F040.Visible = False
        Me.c10001LSR010F040.Width = 95
        '
        'c11001LSR010F040
        '
        Me.c11001LSR010F040.DataPropertyName = "REMARKS"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c11001LSR010F040.DefaultCellStyle = DataGridViewCellStyle17
        Me.c11001LSR010F040.HeaderText = "患者コメント"
        Me.c11001LSR010F040.MaxInputLength = 100
        Me.c11001LSR010F040.Name = "c11001LSR010F040"
        Me.c11001LSR010F040.ReadOnly = True
        Me.c11001LSR010F040.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c11001LSR010F040.ToolTipText = "患者コメント"
        Me.c11001LSR010F040.Visible = False
        Me.c11001LSR010F040.Width = 300
        '
        'LSR010F040
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.ClientSize = New System.Drawing.Size(854, 698)
        Me.Controls.Add(Me.dgv001LSR010F040)
        Me.Name = "LSR010F040"
        Me.Text = "患者情報一覧"
        Me.Title = "患 者 情 報 一 覧"
        Me.Controls.SetChildIndex(Me.dgv001LSR010F040, 0)
        Me.Controls.SetChildIndex(Me.pnl001LSR000F020, 0)
        Me.pnl001LSR000F020.ResumeLayout(False)
        Me.pnl001LSR000F020.PerformLayout()
        CType(Me.pct003LSR000F020, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp008LSR000F020.ResumeLayout(False)
        CType(Me.dgv001LSR010F040, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents c01001LSR010F040 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents c02001LSR010F040 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents c04001LSR010F040 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c03001LSR010F040 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c12001LSR010F040 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c05001LSR010F040 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c14001LSR010F040 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c13001LSR010F040 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c06001LSR010F040 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c07001LSR010F040 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c08001LSR010F040 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c15001LSR010F040 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c09001LSR010F040 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c10001LSR010F040 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c11001LSR010F040 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
