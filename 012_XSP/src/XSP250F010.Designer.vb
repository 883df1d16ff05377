<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XSP250F010
    Inherits XCM.frmBase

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
        Me.pnl001XSP250F010 = New System.Windows.Forms.Panel()
        Me.lbl002XSP250F010 = New System.Windows.Forms.Label()
        Me.btn003XSP250F010 = New System.Windows.Forms.Button()
        Me.btn004XSP250F010 = New System.Windows.Forms.Button()
        Me.lbl005XSP250F010 = New System.Windows.Forms.Label()
        Me.lbl006XSP250F010 = New System.Windows.Forms.Label()
        Me.dgv007XSP250F010 = New System.Windows.Forms.DataGridView()
        Me.c01007XSP250F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c02007XSP250F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c03007XSP250F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnl001XSP250F010.SuspendLayout()
        CType(Me.dgv007XSP250F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnl001XSP250F010
        '
        Me.pnl001XSP250F010.BackColor = System.Drawing.Color.DarkRed
        Me.pnl001XSP250F010.Controls.Add(Me.lbl002XSP250F010)
        Me.pnl001XSP250F010.Controls.Add(Me.btn003XSP250F010)
        Me.pnl001XSP250F010.Controls.Add(Me.btn004XSP250F010)
        Me.pnl001XSP250F010.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl001XSP250F010.Location = New System.Drawing.Point(0, 0)
        Me.pnl001XSP250F010.Name = "pnl001XSP250F010"
        Me.pnl001XSP250F010.Size = New System.Drawing.Size(520, 35)
        Me.pnl001XSP250F010.TabIndex = 0
        '
        'lbl002XSP250F010
        '
        Me.lbl002XSP250F010.AutoSize = True
        Me.lbl002XSP250F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl002XSP250F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl002XSP250F010.ForeColor = System.Drawing.Color.White
        Me.lbl002XSP250F010.Location = New System.Drawing.Point(10, 3)
        Me.lbl002XSP250F010.Name = "lbl002XSP250F010"
        Me.lbl002XSP250F010.Size = New System.Drawing.Size(132, 26)
        Me.lbl002XSP250F010.TabIndex = 0
        Me.lbl002XSP250F010.Text = "区分検索"
        '
        'btn003XSP250F010
        '
        Me.btn003XSP250F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn003XSP250F010.Location = New System.Drawing.Point(284, 2)
        Me.btn003XSP250F010.Name = "btn003XSP250F010"
        Me.btn003XSP250F010.Size = New System.Drawing.Size(115, 30)
        Me.btn003XSP250F010.TabIndex = 1
        Me.btn003XSP250F010.TabStop = False
        Me.btn003XSP250F010.Text = "確定(F7)"
        Me.btn003XSP250F010.UseVisualStyleBackColor = True
        '
        'btn004XSP250F010
        '
        Me.btn004XSP250F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn004XSP250F010.Location = New System.Drawing.Point(402, 2)
        Me.btn004XSP250F010.Name = "btn004XSP250F010"
        Me.btn004XSP250F010.Size = New System.Drawing.Size(115, 30)
        Me.btn004XSP250F010.TabIndex = 2
        Me.btn004XSP250F010.TabStop = False
        Me.btn004XSP250F010.Text = "終了(F12)"
        Me.btn004XSP250F010.UseVisualStyleBackColor = True
        '
        'lbl005XSP250F010
        '
        Me.lbl005XSP250F010.Location = New System.Drawing.Point(12, 46)
        Me.lbl005XSP250F010.Name = "lbl005XSP250F010"
        Me.lbl005XSP250F010.Size = New System.Drawing.Size(80, 24)
        Me.lbl005XSP250F010.TabIndex = 5
        Me.lbl005XSP250F010.Text = "管理物"
        Me.lbl005XSP250F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl006XSP250F010
        '
        Me.lbl006XSP250F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl006XSP250F010.Location = New System.Drawing.Point(94, 46)
        Me.lbl006XSP250F010.Name = "lbl006XSP250F010"
        Me.lbl006XSP250F010.Size = New System.Drawing.Size(300, 24)
        Me.lbl006XSP250F010.TabIndex = 6
        Me.lbl006XSP250F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgv007XSP250F010
        '
        Me.dgv007XSP250F010.AllowUserToAddRows = False
        Me.dgv007XSP250F010.AllowUserToDeleteRows = False
        Me.dgv007XSP250F010.AllowUserToResizeRows = False
        Me.dgv007XSP250F010.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv007XSP250F010.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c01007XSP250F010, Me.c02007XSP250F010, Me.c03007XSP250F010})
        Me.dgv007XSP250F010.Location = New System.Drawing.Point(12, 80)
        Me.dgv007XSP250F010.MultiSelect = False
        Me.dgv007XSP250F010.Name = "dgv007XSP250F010"
        Me.dgv007XSP250F010.ReadOnly = True
        Me.dgv007XSP250F010.RowHeadersVisible = False
        Me.dgv007XSP250F010.RowTemplate.Height = 21
        Me.dgv007XSP250F010.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv007XSP250F010.Size = New System.Drawing.Size(496, 305)
        Me.dgv007XSP250F010.TabIndex = 7
        '
        'c01007XSP250F010
        '
        Me.c01007XSP250F010.DataPropertyName = "DIV1_CD"
        Me.c01007XSP250F010.HeaderText = "コード"
        Me.c01007XSP250F010.Name = "c01007XSP250F010"
        Me.c01007XSP250F010.ReadOnly = True
        Me.c01007XSP250F010.Width = 80
        '
        'c02007XSP250F010
        '
        Me.c02007XSP250F010.DataPropertyName = "DIV1_NM"
        Me.c02007XSP250F010.HeaderText = "名称"
        Me.c02007XSP250F010.Name = "c02007XSP250F010"
        Me.c02007XSP250F010.ReadOnly = True
        Me.c02007XSP250F010.Width = 250
        '
        'c03007XSP250F010
        '
        Me.c03007XSP250F010.DataPropertyName = "DIV1_RNM"
        Me.c03007XSP250F010.HeaderText = "略称"
        Me.c03007XSP250F010.Name = "c03007XSP250F010"
        Me.c03007XSP250F010.ReadOnly = True
        Me.c03007XSP250F010.Width = 140
        '
        'XSP250F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(520, 420)
        Me.Controls.Add(Me.pnl001XSP250F010)
        Me.Controls.Add(Me.lbl005XSP250F010)
        Me.Controls.Add(Me.lbl006XSP250F010)
        Me.Controls.Add(Me.dgv007XSP250F010)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "XSP250F010"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "区分検索"
        Me.Controls.SetChildIndex(Me.pnl001XSP250F010, 0)
        Me.pnl001XSP250F010.ResumeLayout(False)
        Me.pnl001XSP250F010.PerformLayout()
        CType(Me.dgv007XSP250F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnl001XSP250F010 As System.Windows.Forms.Panel
    Friend WithEvents lbl002XSP250F010 As System.Windows.Forms.Label
    Friend WithEvents btn003XSP250F010 As System.Windows.Forms.Button
    Friend WithEvents btn004XSP250F010 As System.Windows.Forms.Button
    Friend WithEvents lbl005XSP250F010 As System.Windows.Forms.Label
    Friend WithEvents lbl006XSP250F010 As System.Windows.Forms.Label
    Friend WithEvents dgv007XSP250F010 As System.Windows.Forms.DataGridView
    Friend WithEvents c01007XSP250F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c02007XSP250F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c03007XSP250F010 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
