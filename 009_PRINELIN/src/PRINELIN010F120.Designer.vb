<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PRINELIN010F120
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.dgv004PRINELIN010F120 = New System.Windows.Forms.DataGridView
        Me.c01004PRINELIN010F120 = New System.Windows.Forms.DataGridViewButtonColumn
        Me.c02004PRINELIN010F120 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c03004PRINELIN010F120 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c04004PRINELIN010F120 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c05004PRINELIN010F120 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c06004PRINELIN010F120 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.rdo002PRINELIN010F120 = New System.Windows.Forms.RadioButton
        Me.rdo001PRINELIN010F120 = New System.Windows.Forms.RadioButton
        Me.rdo003PRINELIN010F120 = New System.Windows.Forms.RadioButton
        Me.pnl001PRINELIN000F010.SuspendLayout()
        CType(Me.dgv004PRINELIN010F120, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn006PRINELIN000F010
        '
        Me.btn006PRINELIN000F010.Location = New System.Drawing.Point(526, 3)
        Me.btn006PRINELIN000F010.TabIndex = 999
        Me.btn006PRINELIN000F010.TabStop = False
        Me.btn006PRINELIN000F010.Text = "確定(F7)"
        Me.btn006PRINELIN000F010.Visible = False
        '
        'btn003PRINELIN000F010
        '
        Me.btn003PRINELIN000F010.Location = New System.Drawing.Point(-303, -7)
        Me.btn003PRINELIN000F010.Margin = New System.Windows.Forms.Padding(8, 3, 8, 3)
        '
        'btn004PRINELIN000F010
        '
        Me.btn004PRINELIN000F010.Location = New System.Drawing.Point(-207, -7)
        Me.btn004PRINELIN000F010.Margin = New System.Windows.Forms.Padding(8, 3, 8, 3)
        '
        'btn005PRINELIN000F010
        '
        Me.btn005PRINELIN000F010.Location = New System.Drawing.Point(405, 3)
        Me.btn005PRINELIN000F010.TabStop = False
        Me.btn005PRINELIN000F010.Text = "削除(F5)"
        '
        'btn007PRINELIN000F010
        '
        Me.btn007PRINELIN000F010.CausesValidation = False
        Me.btn007PRINELIN000F010.Location = New System.Drawing.Point(647, 3)
        Me.btn007PRINELIN000F010.TabIndex = 0
        Me.btn007PRINELIN000F010.TabStop = False
        Me.btn007PRINELIN000F010.Text = "閉じる(F12)"
        '
        'lbl002PRINELIN000F010
        '
        Me.lbl002PRINELIN000F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!)
        Me.lbl002PRINELIN000F010.Size = New System.Drawing.Size(216, 26)
        Me.lbl002PRINELIN000F010.Text = "貸 出 準 備 一 覧"
        '
        'pnl001PRINELIN000F010
        '
        Me.pnl001PRINELIN000F010.Size = New System.Drawing.Size(769, 35)
        '
        'dgv004PRINELIN010F120
        '
        Me.dgv004PRINELIN010F120.AllowUserToAddRows = False
        Me.dgv004PRINELIN010F120.AllowUserToDeleteRows = False
        Me.dgv004PRINELIN010F120.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dgv004PRINELIN010F120.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv004PRINELIN010F120.ColumnHeadersHeight = 21
        Me.dgv004PRINELIN010F120.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv004PRINELIN010F120.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c01004PRINELIN010F120, Me.c02004PRINELIN010F120, Me.c03004PRINELIN010F120, Me.c04004PRINELIN010F120, Me.c05004PRINELIN010F120, Me.c06004PRINELIN010F120})
        Me.dgv004PRINELIN010F120.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgv004PRINELIN010F120.EnableHeadersVisualStyles = False
        Me.dgv004PRINELIN010F120.Location = New System.Drawing.Point(2, 66)
        Me.dgv004PRINELIN010F120.MultiSelect = False
        Me.dgv004PRINELIN010F120.Name = "dgv004PRINELIN010F120"
        Me.dgv004PRINELIN010F120.ReadOnly = True
        Me.dgv004PRINELIN010F120.RowHeadersVisible = False
        DataGridViewCellStyle2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dgv004PRINELIN010F120.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgv004PRINELIN010F120.RowTemplate.Height = 21
        Me.dgv004PRINELIN010F120.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv004PRINELIN010F120.Size = New System.Drawing.Size(766, 598)
        Me.dgv004PRINELIN010F120.StandardTab = True
        Me.dgv004PRINELIN010F120.TabIndex = 1
        '
        'c01004PRINELIN010F120
        '
        Me.c01004PRINELIN010F120.DataPropertyName = "SLIP_CD"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.c01004PRINELIN010F120.DefaultCellStyle = DataGridViewCellStyle3
        Me.c01004PRINELIN010F120.HeaderText = "伝票番号"
        Me.c01004PRINELIN010F120.Name = "c01004PRINELIN010F120"
        Me.c01004PRINELIN010F120.ReadOnly = True
        Me.c01004PRINELIN010F120.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.c01004PRINELIN010F120.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c01004PRINELIN010F120.ToolTipText = "伝票番号"
        Me.c01004PRINELIN010F120.Width = 95
        '
        'c02004PRINELIN010F120
        '
        Me.c02004PRINELIN010F120.DataPropertyName = "SORT2"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.Format = "d"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.c02004PRINELIN010F120.DefaultCellStyle = DataGridViewCellStyle5
        Me.c02004PRINELIN010F120.HeaderText = "予約日"
        Me.c02004PRINELIN010F120.Name = "c02004PRINELIN010F120"
        Me.c02004PRINELIN010F120.ReadOnly = True
        Me.c02004PRINELIN010F120.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c02004PRINELIN010F120.ToolTipText = "予約日"
        Me.c02004PRINELIN010F120.Width = 95
        '
        'c03004PRINELIN010F120
        '
        Me.c03004PRINELIN010F120.DataPropertyName = "LCT_NM"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c03004PRINELIN010F120.DefaultCellStyle = DataGridViewCellStyle6
        Me.c03004PRINELIN010F120.HeaderText = "貸出場所"
        Me.c03004PRINELIN010F120.Name = "c03004PRINELIN010F120"
        Me.c03004PRINELIN010F120.ReadOnly = True
        Me.c03004PRINELIN010F120.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c03004PRINELIN010F120.ToolTipText = "貸出場所"
        Me.c03004PRINELIN010F120.Width = 170
        '
        'c04004PRINELIN010F120
        '
        Me.c04004PRINELIN010F120.DataPropertyName = "MEISAICNT"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N0"
        DataGridViewCellStyle7.NullValue = "0"
        Me.c04004PRINELIN010F120.DefaultCellStyle = DataGridViewCellStyle7
        Me.c04004PRINELIN010F120.HeaderText = "明細数"
        Me.c04004PRINELIN010F120.Name = "c04004PRINELIN010F120"
        Me.c04004PRINELIN010F120.ReadOnly = True
        Me.c04004PRINELIN010F120.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c04004PRINELIN010F120.ToolTipText = "明細数"
        Me.c04004PRINELIN010F120.Width = 95
        '
        'c05004PRINELIN010F120
        '
        Me.c05004PRINELIN010F120.DataPropertyName = "RESULT_DT"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.Format = "d"
        Me.c05004PRINELIN010F120.DefaultCellStyle = DataGridViewCellStyle4
        Me.c05004PRINELIN010F120.HeaderText = "処理日"
        Me.c05004PRINELIN010F120.Name = "c05004PRINELIN010F120"
        Me.c05004PRINELIN010F120.ReadOnly = True
        Me.c05004PRINELIN010F120.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c05004PRINELIN010F120.ToolTipText = "処理日"
        Me.c05004PRINELIN010F120.Width = 120
        '
        'c06004PRINELIN010F120
        '
        Me.c06004PRINELIN010F120.DataPropertyName = "RESULTUSER_NAME"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c06004PRINELIN010F120.DefaultCellStyle = DataGridViewCellStyle8
        Me.c06004PRINELIN010F120.HeaderText = "準備処理者"
        Me.c06004PRINELIN010F120.Name = "c06004PRINELIN010F120"
        Me.c06004PRINELIN010F120.ReadOnly = True
        Me.c06004PRINELIN010F120.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c06004PRINELIN010F120.ToolTipText = "準備処理者"
        Me.c06004PRINELIN010F120.Width = 170
        '
        'rdo002PRINELIN010F120
        '
        Me.rdo002PRINELIN010F120.Location = New System.Drawing.Point(94, 41)
        Me.rdo002PRINELIN010F120.Name = "rdo002PRINELIN010F120"
        Me.rdo002PRINELIN010F120.Size = New System.Drawing.Size(57, 19)
        Me.rdo002PRINELIN010F120.TabIndex = 2
        Me.rdo002PRINELIN010F120.Text = "予約"
        Me.rdo002PRINELIN010F120.UseVisualStyleBackColor = True
        '
        'rdo001PRINELIN010F120
        '
        Me.rdo001PRINELIN010F120.Checked = True
        Me.rdo001PRINELIN010F120.Location = New System.Drawing.Point(6, 41)
        Me.rdo001PRINELIN010F120.Name = "rdo001PRINELIN010F120"
        Me.rdo001PRINELIN010F120.Size = New System.Drawing.Size(57, 19)
        Me.rdo001PRINELIN010F120.TabIndex = 1
        Me.rdo001PRINELIN010F120.TabStop = True
        Me.rdo001PRINELIN010F120.Text = "準備"
        Me.rdo001PRINELIN010F120.UseVisualStyleBackColor = True
        '
        'rdo003PRINELIN010F120
        '
        Me.rdo003PRINELIN010F120.Location = New System.Drawing.Point(178, 41)
        Me.rdo003PRINELIN010F120.Name = "rdo003PRINELIN010F120"
        Me.rdo003PRINELIN010F120.Size = New System.Drawing.Size(103, 19)
        Me.rdo003PRINELIN010F120.TabIndex = 3
        Me.rdo003PRINELIN010F120.Text = "全て"
        Me.rdo003PRINELIN010F120.UseVisualStyleBackColor = True
        '
        'PRINELIN010F120
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(772, 695)
        Me.Controls.Add(Me.dgv004PRINELIN010F120)
        Me.Controls.Add(Me.rdo003PRINELIN010F120)
        Me.Controls.Add(Me.rdo002PRINELIN010F120)
        Me.Controls.Add(Me.rdo001PRINELIN010F120)
        Me.HeaderButtonCount = 3
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "PRINELIN010F120"
        Me.Text = "貸出準備一覧"
        Me.Title = "貸 出 準 備 一 覧"
        Me.Controls.SetChildIndex(Me.rdo001PRINELIN010F120, 0)
        Me.Controls.SetChildIndex(Me.pnl001PRINELIN000F010, 0)
        Me.Controls.SetChildIndex(Me.rdo002PRINELIN010F120, 0)
        Me.Controls.SetChildIndex(Me.rdo003PRINELIN010F120, 0)
        Me.Controls.SetChildIndex(Me.dgv004PRINELIN010F120, 0)
        Me.pnl001PRINELIN000F010.ResumeLayout(False)
        Me.pnl001PRINELIN000F010.PerformLayout()
        CType(Me.dgv004PRINELIN010F120, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgv004PRINELIN010F120 As System.Windows.Forms.DataGridView
    Friend WithEvents rdo002PRINELIN010F120 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo001PRINELIN010F120 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo003PRINELIN010F120 As System.Windows.Forms.RadioButton
    Friend WithEvents c01004PRINELIN010F120 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents c02004PRINELIN010F120 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c03004PRINELIN010F120 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c04004PRINELIN010F120 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c05004PRINELIN010F120 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c06004PRINELIN010F120 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
