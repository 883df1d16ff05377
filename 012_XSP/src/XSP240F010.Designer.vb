<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XSP240F010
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
        Me.pnl001XSP240F010 = New System.Windows.Forms.Panel()
        Me.lbl002XSP240F010 = New System.Windows.Forms.Label()
        Me.btn003XSP240F010 = New System.Windows.Forms.Button()
        Me.btn004XSP240F010 = New System.Windows.Forms.Button()

        Me.dgv005XSP240F010 = New System.Windows.Forms.DataGridView()
        Me.c01005XSP240F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c02005XSP240F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c03005XSP240F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnl001XSP240F010.SuspendLayout()
        CType(Me.dgv005XSP240F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnl001XSP240F010
        '
        Me.pnl001XSP240F010.BackColor = System.Drawing.Color.DarkRed
        Me.pnl001XSP240F010.Controls.Add(Me.lbl002XSP240F010)
        Me.pnl001XSP240F010.Controls.Add(Me.btn003XSP240F010)
        Me.pnl001XSP240F010.Controls.Add(Me.btn004XSP240F010)
        Me.pnl001XSP240F010.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl001XSP240F010.Location = New System.Drawing.Point(0, 0)
        Me.pnl001XSP240F010.Name = "pnl001XSP240F010"
        Me.pnl001XSP240F010.Size = New System.Drawing.Size(520, 35)
        Me.pnl001XSP240F010.TabIndex = 0
        '
        'lbl002XSP240F010
        '
        Me.lbl002XSP240F010.AutoSize = True
        Me.lbl002XSP240F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl002XSP240F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl002XSP240F010.ForeColor = System.Drawing.Color.White
        Me.lbl002XSP240F010.Location = New System.Drawing.Point(10, 3)
        Me.lbl002XSP240F010.Name = "lbl002XSP240F010"
        Me.lbl002XSP240F010.Size = New System.Drawing.Size(132, 26)
        Me.lbl002XSP240F010.TabIndex = 0
        Me.lbl002XSP240F010.Text = "管理物検索"
        '
        'btn003XSP240F010
        '
        Me.btn003XSP240F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn003XSP240F010.Location = New System.Drawing.Point(284, 2)
        Me.btn003XSP240F010.Name = "btn003XSP240F010"
        Me.btn003XSP240F010.Size = New System.Drawing.Size(115, 30)
        Me.btn003XSP240F010.TabIndex = 1
        Me.btn003XSP240F010.TabStop = False
        Me.btn003XSP240F010.Text = "確定(F7)"
        Me.btn003XSP240F010.UseVisualStyleBackColor = True
        '
        'btn004XSP240F010
        '
        Me.btn004XSP240F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn004XSP240F010.Location = New System.Drawing.Point(402, 2)
        Me.btn004XSP240F010.Name = "btn004XSP240F010"
        Me.btn004XSP240F010.Size = New System.Drawing.Size(115, 30)
        Me.btn004XSP240F010.TabIndex = 2
        Me.btn004XSP240F010.TabStop = False
        Me.btn004XSP240F010.Text = "終了(F12)"
        Me.btn004XSP240F010.UseVisualStyleBackColor = True

        '
        'dgv005XSP240F010
        '
        Me.dgv005XSP240F010.AllowUserToAddRows = False
        Me.dgv005XSP240F010.AllowUserToDeleteRows = False
        Me.dgv005XSP240F010.AllowUserToResizeRows = False
        Me.dgv005XSP240F010.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv005XSP240F010.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c01005XSP240F010, Me.c02005XSP240F010, Me.c03005XSP240F010})
        Me.dgv005XSP240F010.Location = New System.Drawing.Point(12, 46)
        Me.dgv005XSP240F010.MultiSelect = False
        Me.dgv005XSP240F010.Name = "dgv005XSP240F010"
        Me.dgv005XSP240F010.ReadOnly = True
        Me.dgv005XSP240F010.RowHeadersVisible = False
        Me.dgv005XSP240F010.RowTemplate.Height = 21
        Me.dgv005XSP240F010.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv005XSP240F010.Size = New System.Drawing.Size(496, 319)
        Me.dgv005XSP240F010.TabIndex = 5
        '
        'c01005XSP240F010
        '
        Me.c01005XSP240F010.DataPropertyName = "MNGITEM_CD"
        Me.c01005XSP240F010.HeaderText = "コード"
        Me.c01005XSP240F010.Name = "c01005XSP240F010"
        Me.c01005XSP240F010.ReadOnly = True
        Me.c01005XSP240F010.Width = 80
        '
        'c02005XSP240F010
        '
        Me.c02005XSP240F010.DataPropertyName = "MNGITEM_NM"
        Me.c02005XSP240F010.HeaderText = "管理物名称"
        Me.c02005XSP240F010.Name = "c02005XSP240F010"
        Me.c02005XSP240F010.ReadOnly = True
        Me.c02005XSP240F010.Width = 250
        '
        'c03005XSP240F010
        '
        Me.c03005XSP240F010.DataPropertyName = "MNGITEM_RNM"
        Me.c03005XSP240F010.HeaderText = "略称"
        Me.c03005XSP240F010.Name = "c03005XSP240F010"
        Me.c03005XSP240F010.ReadOnly = True
        Me.c03005XSP240F010.Width = 140
        '
        'XSP240F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(520, 400)
        Me.Controls.Add(Me.pnl001XSP240F010)

        Me.Controls.Add(Me.dgv005XSP240F010)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "XSP240F010"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "管理物検索"
        Me.Controls.SetChildIndex(Me.pnl001XSP240F010, 0)
        Me.pnl001XSP240F010.ResumeLayout(False)
        Me.pnl001XSP240F010.PerformLayout()
        CType(Me.dgv005XSP240F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnl001XSP240F010 As System.Windows.Forms.Panel
    Friend WithEvents lbl002XSP240F010 As System.Windows.Forms.Label
    Friend WithEvents btn003XSP240F010 As System.Windows.Forms.Button
    Friend WithEvents btn004XSP240F010 As System.Windows.Forms.Button

    Friend WithEvents dgv005XSP240F010 As System.Windows.Forms.DataGridView
    Friend WithEvents c01005XSP240F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c02005XSP240F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c03005XSP240F010 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
