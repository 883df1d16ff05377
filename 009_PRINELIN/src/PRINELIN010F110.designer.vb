<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PRINELIN010F110
    Inherits PRINELIN000F010

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btn009PRINELIN010F110 = New System.Windows.Forms.Button()
        Me.btn008PRINELIN010F110 = New System.Windows.Forms.Button()
        Me.dgv010PRINELIN010F110 = New System.Windows.Forms.DataGridView()
        Me.c01010PRINELIN010F110 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.c02010PRINELIN010F110 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c03010PRINELIN010F110 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbl001PRINELIN010F110 = New System.Windows.Forms.Label()
        Me.lbl003PRINELIN010F110 = New System.Windows.Forms.Label()
        Me.lbl002PRINELIN010F110 = New System.Windows.Forms.Label()
        Me.lbl004PRINELIN010F110 = New System.Windows.Forms.Label()
        Me.lbl007PRINELIN010F110 = New System.Windows.Forms.Label()
        Me.rdo005PRINELIN010F110 = New System.Windows.Forms.RadioButton()
        Me.rdo011PRINELIN010F110 = New XCM.BT_RadioButton()
        Me.grp012PRINELIN010F110 = New System.Windows.Forms.GroupBox()
        Me.cmb006PRINELIN010F110 = New XCM.BT_MultiComboBox()
        Me.pnl001PRINELIN000F010.SuspendLayout()
        CType(Me.dgv010PRINELIN010F110, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp012PRINELIN010F110.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn006PRINELIN000F010
        '
        Me.btn006PRINELIN000F010.Location = New System.Drawing.Point(312, 7)
        Me.btn006PRINELIN000F010.TabIndex = 999
        Me.btn006PRINELIN000F010.TabStop = False
        Me.btn006PRINELIN000F010.Text = "確定" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F7)"
        '
        'btn003PRINELIN000F010
        '
        Me.btn003PRINELIN000F010.Location = New System.Drawing.Point(382, 5)
        Me.btn003PRINELIN000F010.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        '
        'btn004PRINELIN000F010
        '
        Me.btn004PRINELIN000F010.Location = New System.Drawing.Point(312, 4)
        Me.btn004PRINELIN000F010.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me.btn004PRINELIN000F010.TabIndex = 999
        '
        'btn005PRINELIN000F010
        '
        Me.btn005PRINELIN000F010.CausesValidation = False
        Me.btn005PRINELIN000F010.Location = New System.Drawing.Point(403, 4)
        Me.btn005PRINELIN000F010.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me.btn005PRINELIN000F010.TabIndex = 999
        '
        'btn007PRINELIN000F010
        '
        Me.btn007PRINELIN000F010.Location = New System.Drawing.Point(403, 7)
        Me.btn007PRINELIN000F010.TabIndex = 999
        Me.btn007PRINELIN000F010.TabStop = False
        Me.btn007PRINELIN000F010.Text = "閉じる" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F12)"
        '
        'lbl002PRINELIN000F010
        '
        Me.lbl002PRINELIN000F010.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lbl002PRINELIN000F010.Size = New System.Drawing.Size(289, 35)
        Me.lbl002PRINELIN000F010.Text = "保 持 項 目 選 択"
        '
        'pnl001PRINELIN000F010
        '
        Me.pnl001PRINELIN000F010.Location = New System.Drawing.Point(0, 0)
        Me.pnl001PRINELIN000F010.Size = New System.Drawing.Size(497, 55)
        '
        'btn009PRINELIN010F110
        '
        Me.btn009PRINELIN010F110.CausesValidation = False
        Me.btn009PRINELIN010F110.Location = New System.Drawing.Point(9, 201)
        Me.btn009PRINELIN010F110.Name = "btn009PRINELIN010F110"
        Me.btn009PRINELIN010F110.Size = New System.Drawing.Size(85, 23)
        Me.btn009PRINELIN010F110.TabIndex = 999
        Me.btn009PRINELIN010F110.TabStop = False
        Me.btn009PRINELIN010F110.Text = "全解除"
        Me.btn009PRINELIN010F110.UseVisualStyleBackColor = True
        '
        'btn008PRINELIN010F110
        '
        Me.btn008PRINELIN010F110.CausesValidation = False
        Me.btn008PRINELIN010F110.Location = New System.Drawing.Point(9, 178)
        Me.btn008PRINELIN010F110.Name = "btn008PRINELIN010F110"
        Me.btn008PRINELIN010F110.Size = New System.Drawing.Size(85, 23)
        Me.btn008PRINELIN010F110.TabIndex = 999
        Me.btn008PRINELIN010F110.TabStop = False
        Me.btn008PRINELIN010F110.Text = "全選択"
        Me.btn008PRINELIN010F110.UseVisualStyleBackColor = True
        '
        'dgv010PRINELIN010F110
        '
        Me.dgv010PRINELIN010F110.AllowUserToAddRows = False
        Me.dgv010PRINELIN010F110.AllowUserToDeleteRows = False
        Me.dgv010PRINELIN010F110.AllowUserToResizeRows = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv010PRINELIN010F110.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgv010PRINELIN010F110.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv010PRINELIN010F110.ColumnHeadersVisible = False
        Me.dgv010PRINELIN010F110.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c01010PRINELIN010F110, Me.c02010PRINELIN010F110, Me.c03010PRINELIN010F110})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv010PRINELIN010F110.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgv010PRINELIN010F110.Location = New System.Drawing.Point(99, 178)
        Me.dgv010PRINELIN010F110.MultiSelect = False
        Me.dgv010PRINELIN010F110.Name = "dgv010PRINELIN010F110"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv010PRINELIN010F110.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgv010PRINELIN010F110.RowHeadersVisible = False
        Me.dgv010PRINELIN010F110.RowTemplate.Height = 21
        Me.dgv010PRINELIN010F110.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv010PRINELIN010F110.Size = New System.Drawing.Size(279, 333)
        Me.dgv010PRINELIN010F110.StandardTab = True
        Me.dgv010PRINELIN010F110.TabIndex = 8
        '
        'c01010PRINELIN010F110
        '
        Me.c01010PRINELIN010F110.DataPropertyName = "SELECTED"
        Me.c01010PRINELIN010F110.FalseValue = "0"
        Me.c01010PRINELIN010F110.HeaderText = ""
        Me.c01010PRINELIN010F110.Name = "c01010PRINELIN010F110"
        Me.c01010PRINELIN010F110.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c01010PRINELIN010F110.TrueValue = "-1"
        Me.c01010PRINELIN010F110.Width = 25
        '
        'c02010PRINELIN010F110
        '
        Me.c02010PRINELIN010F110.DataPropertyName = "OBJECT_NM"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c02010PRINELIN010F110.DefaultCellStyle = DataGridViewCellStyle2
        Me.c02010PRINELIN010F110.HeaderText = "項目キー"
        Me.c02010PRINELIN010F110.Name = "c02010PRINELIN010F110"
        Me.c02010PRINELIN010F110.ReadOnly = True
        Me.c02010PRINELIN010F110.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c02010PRINELIN010F110.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c02010PRINELIN010F110.ToolTipText = "項目キー"
        Me.c02010PRINELIN010F110.Visible = False
        Me.c02010PRINELIN010F110.Width = 200
        '
        'c03010PRINELIN010F110
        '
        Me.c03010PRINELIN010F110.DataPropertyName = "OBJECT_NM_TITLE"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.c03010PRINELIN010F110.DefaultCellStyle = DataGridViewCellStyle3
        Me.c03010PRINELIN010F110.HeaderText = "項目"
        Me.c03010PRINELIN010F110.Name = "c03010PRINELIN010F110"
        Me.c03010PRINELIN010F110.ReadOnly = True
        Me.c03010PRINELIN010F110.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c03010PRINELIN010F110.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c03010PRINELIN010F110.ToolTipText = "項目"
        Me.c03010PRINELIN010F110.Width = 250
        '
        'lbl001PRINELIN010F110
        '
        Me.lbl001PRINELIN010F110.AutoSize = True
        Me.lbl001PRINELIN010F110.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl001PRINELIN010F110.ForeColor = System.Drawing.Color.Red
        Me.lbl001PRINELIN010F110.Location = New System.Drawing.Point(101, 142)
        Me.lbl001PRINELIN010F110.Name = "lbl001PRINELIN010F110"
        Me.lbl001PRINELIN010F110.Size = New System.Drawing.Size(263, 32)
        Me.lbl001PRINELIN010F110.TabIndex = 1
        Me.lbl001PRINELIN010F110.Text = "明細登録後、クリアしない項目を" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "選択してください。"
        '
        'lbl003PRINELIN010F110
        '
        Me.lbl003PRINELIN010F110.AutoEllipsis = True
        Me.lbl003PRINELIN010F110.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl003PRINELIN010F110.Location = New System.Drawing.Point(104, 59)
        Me.lbl003PRINELIN010F110.Name = "lbl003PRINELIN010F110"
        Me.lbl003PRINELIN010F110.Size = New System.Drawing.Size(124, 23)
        Me.lbl003PRINELIN010F110.TabIndex = 3
        Me.lbl003PRINELIN010F110.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl002PRINELIN010F110
        '
        Me.lbl002PRINELIN010F110.AutoSize = True
        Me.lbl002PRINELIN010F110.Location = New System.Drawing.Point(14, 63)
        Me.lbl002PRINELIN010F110.Name = "lbl002PRINELIN010F110"
        Me.lbl002PRINELIN010F110.Size = New System.Drawing.Size(55, 15)
        Me.lbl002PRINELIN010F110.TabIndex = 2
        Me.lbl002PRINELIN010F110.Text = "管理物"
        '
        'lbl004PRINELIN010F110
        '
        Me.lbl004PRINELIN010F110.AutoSize = True
        Me.lbl004PRINELIN010F110.Location = New System.Drawing.Point(7, 14)
        Me.lbl004PRINELIN010F110.Name = "lbl004PRINELIN010F110"
        Me.lbl004PRINELIN010F110.Size = New System.Drawing.Size(119, 15)
        Me.lbl004PRINELIN010F110.TabIndex = 4
        Me.lbl004PRINELIN010F110.Text = "患者番号の次は"
        '
        'lbl007PRINELIN010F110
        '
        Me.lbl007PRINELIN010F110.Location = New System.Drawing.Point(291, 38)
        Me.lbl007PRINELIN010F110.Name = "lbl007PRINELIN010F110"
        Me.lbl007PRINELIN010F110.Size = New System.Drawing.Size(56, 15)
        Me.lbl007PRINELIN010F110.TabIndex = 7
        Me.lbl007PRINELIN010F110.Text = "へ移動"
        '
        'rdo005PRINELIN010F110
        '
        Me.rdo005PRINELIN010F110.Checked = True
        Me.rdo005PRINELIN010F110.Location = New System.Drawing.Point(135, 12)
        Me.rdo005PRINELIN010F110.Name = "rdo005PRINELIN010F110"
        Me.rdo005PRINELIN010F110.Size = New System.Drawing.Size(109, 19)
        Me.rdo005PRINELIN010F110.TabIndex = 1000
        Me.rdo005PRINELIN010F110.TabStop = True
        Me.rdo005PRINELIN010F110.Text = "登録へ移動"
        Me.rdo005PRINELIN010F110.UseVisualStyleBackColor = True
        '
        'rdo011PRINELIN010F110
        '
        Me.rdo011PRINELIN010F110.AutoSize = True
        Me.rdo011PRINELIN010F110.BackColorLinkControls = CType(New String(-1) {}, String())
        Me.rdo011PRINELIN010F110.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo011PRINELIN010F110.LinkControls = CType(New String(-1) {}, String())
        Me.rdo011PRINELIN010F110.Location = New System.Drawing.Point(135, 38)
        Me.rdo011PRINELIN010F110.Name = "rdo011PRINELIN010F110"
        Me.rdo011PRINELIN010F110.Size = New System.Drawing.Size(14, 13)
        Me.rdo011PRINELIN010F110.TabIndex = 1001
        Me.rdo011PRINELIN010F110.UseVisualStyleBackColor = True
        '
        'grp012PRINELIN010F110
        '
        Me.grp012PRINELIN010F110.Controls.Add(Me.lbl004PRINELIN010F110)
        Me.grp012PRINELIN010F110.Controls.Add(Me.cmb006PRINELIN010F110)
        Me.grp012PRINELIN010F110.Controls.Add(Me.rdo011PRINELIN010F110)
        Me.grp012PRINELIN010F110.Controls.Add(Me.lbl007PRINELIN010F110)
        Me.grp012PRINELIN010F110.Controls.Add(Me.rdo005PRINELIN010F110)
        Me.grp012PRINELIN010F110.Location = New System.Drawing.Point(9, 78)
        Me.grp012PRINELIN010F110.Name = "grp012PRINELIN010F110"
        Me.grp012PRINELIN010F110.Size = New System.Drawing.Size(359, 62)
        Me.grp012PRINELIN010F110.TabIndex = 1002
        Me.grp012PRINELIN010F110.TabStop = False
        '
        'cmb006PRINELIN010F110
        '
        Me.cmb006PRINELIN010F110.ColWidths = New String() {"0", "0", "14"}
        Me.cmb006PRINELIN010F110.DisplayMember = "OBJECT_NM_TITLE"
        Me.cmb006PRINELIN010F110.DisplayMemberEx = "OBJECT_NM_TITLE"
        Me.cmb006PRINELIN010F110.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb006PRINELIN010F110.DropDownWidth = 122
        Me.cmb006PRINELIN010F110.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb006PRINELIN010F110.FormattingEnabled = True
        Me.cmb006PRINELIN010F110.Location = New System.Drawing.Point(151, 34)
        Me.cmb006PRINELIN010F110.Name = "cmb006PRINELIN010F110"
        Me.cmb006PRINELIN010F110.Size = New System.Drawing.Size(139, 23)
        Me.cmb006PRINELIN010F110.TabIndex = 6
        Me.cmb006PRINELIN010F110.ValueMember = "OBJECT_NM"
        '
        'PRINELIN010F110
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.ClientSize = New System.Drawing.Size(497, 540)
        Me.Controls.Add(Me.lbl002PRINELIN010F110)
        Me.Controls.Add(Me.lbl003PRINELIN010F110)
        Me.Controls.Add(Me.dgv010PRINELIN010F110)
        Me.Controls.Add(Me.lbl001PRINELIN010F110)
        Me.Controls.Add(Me.btn009PRINELIN010F110)
        Me.Controls.Add(Me.btn008PRINELIN010F110)
        Me.Controls.Add(Me.grp012PRINELIN010F110)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "PRINELIN010F110"
        Me.Text = "保持項目選択"
        Me.Title = "保 持 項 目 選 択"
        Me.Controls.SetChildIndex(Me.grp012PRINELIN010F110, 0)
        Me.Controls.SetChildIndex(Me.btn008PRINELIN010F110, 0)
        Me.Controls.SetChildIndex(Me.btn009PRINELIN010F110, 0)
        Me.Controls.SetChildIndex(Me.lbl001PRINELIN010F110, 0)
        Me.Controls.SetChildIndex(Me.dgv010PRINELIN010F110, 0)
        Me.Controls.SetChildIndex(Me.lbl003PRINELIN010F110, 0)
        Me.Controls.SetChildIndex(Me.lbl002PRINELIN010F110, 0)
        Me.Controls.SetChildIndex(Me.pnl001PRINELIN000F010, 0)
        Me.pnl001PRINELIN000F010.ResumeLayout(False)
        Me.pnl001PRINELIN000F010.PerformLayout()
        CType(Me.dgv010PRINELIN010F110, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp012PRINELIN010F110.ResumeLayout(False)
        Me.grp012PRINELIN010F110.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn009PRINELIN010F110 As System.Windows.Forms.Button
    Friend WithEvents btn008PRINELIN010F110 As System.Windows.Forms.Button
    Friend WithEvents dgv010PRINELIN010F110 As System.Windows.Forms.DataGridView
    Friend WithEvents lbl001PRINELIN010F110 As System.Windows.Forms.Label
    Friend WithEvents lbl003PRINELIN010F110 As System.Windows.Forms.Label
    Friend WithEvents lbl002PRINELIN010F110 As System.Windows.Forms.Label
    Friend WithEvents lbl004PRINELIN010F110 As System.Windows.Forms.Label
    Friend WithEvents lbl007PRINELIN010F110 As System.Windows.Forms.Label
    Friend WithEvents rdo005PRINELIN010F110 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo011PRINELIN010F110 As XCM.BT_RadioButton
    Friend WithEvents cmb006PRINELIN010F110 As XCM.BT_MultiComboBox
    Friend WithEvents grp012PRINELIN010F110 As System.Windows.Forms.GroupBox
    Friend WithEvents c01010PRINELIN010F110 As DataGridViewCheckBoxColumn
    Friend WithEvents c02010PRINELIN010F110 As DataGridViewTextBoxColumn
    Friend WithEvents c03010PRINELIN010F110 As DataGridViewTextBoxColumn
End Class
