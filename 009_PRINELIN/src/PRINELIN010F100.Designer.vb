<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PRINELIN010F100
    Inherits PRINELIN.PRINELIN000F010

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.dgv001PRINELIN010F100 = New System.Windows.Forms.DataGridView
        Me.c01001PRINELIN010F100 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c02001PRINELIN010F100 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c03001PRINELIN010F100 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c04001PRINELIN010F100 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c05001PRINELIN010F100 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c06001PRINELIN010F100 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c07001PRINELIN010F100 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pnl001PRINELIN000F010.SuspendLayout()
        CType(Me.dgv001PRINELIN010F100, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn006PRINELIN000F010
        '
        Me.btn006PRINELIN000F010.Location = New System.Drawing.Point(625, 5)
        Me.btn006PRINELIN000F010.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        '
        'btn003PRINELIN000F010
        '
        Me.btn003PRINELIN000F010.Location = New System.Drawing.Point(96, 5)
        Me.btn003PRINELIN000F010.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        '
        'btn004PRINELIN000F010
        '
        Me.btn004PRINELIN000F010.Location = New System.Drawing.Point(191, 5)
        Me.btn004PRINELIN000F010.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        '
        'btn005PRINELIN000F010
        '
        Me.btn005PRINELIN000F010.Location = New System.Drawing.Point(285, 5)
        Me.btn005PRINELIN000F010.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        '
        'btn007PRINELIN000F010
        '
        Me.btn007PRINELIN000F010.CausesValidation = False
        Me.btn007PRINELIN000F010.Location = New System.Drawing.Point(725, 7)
        Me.btn007PRINELIN000F010.TabIndex = 999
        Me.btn007PRINELIN000F010.TabStop = False
        Me.btn007PRINELIN000F010.Text = "閉じる" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F12)"
        '
        'lbl002PRINELIN000F010
        '
        Me.lbl002PRINELIN000F010.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lbl002PRINELIN000F010.Size = New System.Drawing.Size(385, 35)
        Me.lbl002PRINELIN000F010.Text = "エ ラ ー メ ッ セ ー ジ"
        '
        'pnl001PRINELIN000F010
        '
        Me.pnl001PRINELIN000F010.Size = New System.Drawing.Size(817, 55)
        '
        'dgv001PRINELIN010F100
        '
        Me.dgv001PRINELIN010F100.AllowUserToAddRows = False
        Me.dgv001PRINELIN010F100.AllowUserToDeleteRows = False
        Me.dgv001PRINELIN010F100.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv001PRINELIN010F100.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv001PRINELIN010F100.ColumnHeadersHeight = 22
        Me.dgv001PRINELIN010F100.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv001PRINELIN010F100.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c01001PRINELIN010F100, Me.c02001PRINELIN010F100, Me.c03001PRINELIN010F100, Me.c04001PRINELIN010F100, Me.c05001PRINELIN010F100, Me.c06001PRINELIN010F100, Me.c07001PRINELIN010F100})
        Me.dgv001PRINELIN010F100.EnableHeadersVisualStyles = False
        Me.dgv001PRINELIN010F100.Location = New System.Drawing.Point(2, 58)
        Me.dgv001PRINELIN010F100.MultiSelect = False
        Me.dgv001PRINELIN010F100.Name = "dgv001PRINELIN010F100"
        Me.dgv001PRINELIN010F100.ReadOnly = True
        Me.dgv001PRINELIN010F100.RowHeadersVisible = False
        Me.dgv001PRINELIN010F100.RowTemplate.Height = 21
        Me.dgv001PRINELIN010F100.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv001PRINELIN010F100.Size = New System.Drawing.Size(816, 310)
        Me.dgv001PRINELIN010F100.TabIndex = 0
        '
        'c01001PRINELIN010F100
        '
        Me.c01001PRINELIN010F100.DataPropertyName = "ERR_NO"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.Format = "N0"
        DataGridViewCellStyle2.NullValue = "0"
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.c01001PRINELIN010F100.DefaultCellStyle = DataGridViewCellStyle2
        Me.c01001PRINELIN010F100.HeaderText = "No"
        Me.c01001PRINELIN010F100.Name = "c01001PRINELIN010F100"
        Me.c01001PRINELIN010F100.ReadOnly = True
        Me.c01001PRINELIN010F100.ToolTipText = "No"
        Me.c01001PRINELIN010F100.Width = 65
        '
        'c02001PRINELIN010F100
        '
        Me.c02001PRINELIN010F100.DataPropertyName = "ERR_MNGITEM"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        Me.c02001PRINELIN010F100.DefaultCellStyle = DataGridViewCellStyle3
        Me.c02001PRINELIN010F100.HeaderText = "物"
        Me.c02001PRINELIN010F100.Name = "c02001PRINELIN010F100"
        Me.c02001PRINELIN010F100.ReadOnly = True
        Me.c02001PRINELIN010F100.ToolTipText = "管理物"
        Me.c02001PRINELIN010F100.Width = 65
        '
        'c03001PRINELIN010F100
        '
        Me.c03001PRINELIN010F100.DataPropertyName = "ERR_PATIENT"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.c03001PRINELIN010F100.DefaultCellStyle = DataGridViewCellStyle4
        Me.c03001PRINELIN010F100.HeaderText = "患者番号"
        Me.c03001PRINELIN010F100.Name = "c03001PRINELIN010F100"
        Me.c03001PRINELIN010F100.ReadOnly = True
        Me.c03001PRINELIN010F100.ToolTipText = "患者番号"
        Me.c03001PRINELIN010F100.Width = 90
        '
        'c04001PRINELIN010F100
        '
        Me.c04001PRINELIN010F100.DataPropertyName = "ERR_DIV1"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Black
        Me.c04001PRINELIN010F100.DefaultCellStyle = DataGridViewCellStyle5
        Me.c04001PRINELIN010F100.HeaderText = "区分１"
        Me.c04001PRINELIN010F100.Name = "c04001PRINELIN010F100"
        Me.c04001PRINELIN010F100.ReadOnly = True
        Me.c04001PRINELIN010F100.Width = 90
        '
        'c05001PRINELIN010F100
        '
        Me.c05001PRINELIN010F100.DataPropertyName = "ERR_DIV2"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Black
        Me.c05001PRINELIN010F100.DefaultCellStyle = DataGridViewCellStyle6
        Me.c05001PRINELIN010F100.HeaderText = "区分２"
        Me.c05001PRINELIN010F100.Name = "c05001PRINELIN010F100"
        Me.c05001PRINELIN010F100.ReadOnly = True
        Me.c05001PRINELIN010F100.Width = 90
        '
        'c06001PRINELIN010F100
        '
        Me.c06001PRINELIN010F100.DataPropertyName = "ERR_MSG"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.Black
        Me.c06001PRINELIN010F100.DefaultCellStyle = DataGridViewCellStyle7
        Me.c06001PRINELIN010F100.HeaderText = "メッセージ"
        Me.c06001PRINELIN010F100.Name = "c06001PRINELIN010F100"
        Me.c06001PRINELIN010F100.ReadOnly = True
        Me.c06001PRINELIN010F100.ToolTipText = "メッセージ"
        Me.c06001PRINELIN010F100.Width = 300
        '
        'c07001PRINELIN010F100
        '
        Me.c07001PRINELIN010F100.DataPropertyName = "ERR_CD"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Black
        Me.c07001PRINELIN010F100.DefaultCellStyle = DataGridViewCellStyle8
        Me.c07001PRINELIN010F100.HeaderText = "コード"
        Me.c07001PRINELIN010F100.Name = "c07001PRINELIN010F100"
        Me.c07001PRINELIN010F100.ReadOnly = True
        Me.c07001PRINELIN010F100.ToolTipText = "コード"
        Me.c07001PRINELIN010F100.Width = 90
        '
        'PRINELIN010F100
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.ClientSize = New System.Drawing.Size(821, 395)
        Me.Controls.Add(Me.dgv001PRINELIN010F100)
        Me.HeaderButtonCount = CType(1, Byte)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "PRINELIN010F100"
        Me.Text = "エラーメッセージ"
        Me.Title = "エ ラ ー メ ッ セ ー ジ"
        Me.Controls.SetChildIndex(Me.pnl001PRINELIN000F010, 0)
        Me.Controls.SetChildIndex(Me.dgv001PRINELIN010F100, 0)
        Me.pnl001PRINELIN000F010.ResumeLayout(False)
        Me.pnl001PRINELIN000F010.PerformLayout()
        CType(Me.dgv001PRINELIN010F100, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgv001PRINELIN010F100 As System.Windows.Forms.DataGridView
    Friend WithEvents c01001PRINELIN010F100 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c02001PRINELIN010F100 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c03001PRINELIN010F100 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c04001PRINELIN010F100 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c05001PRINELIN010F100 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c06001PRINELIN010F100 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c07001PRINELIN010F100 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
