<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XSP030F010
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
        Me.pnl001XSP030F010 = New System.Windows.Forms.Panel()
        Me.lbl002XSP030F010 = New System.Windows.Forms.Label()
        Me.btn003XSP030F010 = New System.Windows.Forms.Button()
        Me.btn004XSP030F010 = New System.Windows.Forms.Button()
        Me.lbl005XSP030F010 = New System.Windows.Forms.Label()
        Me.cmb006XSP030F010 = New System.Windows.Forms.ComboBox()
        Me.lbl007XSP030F010 = New System.Windows.Forms.Label()
        Me.txt008XSP030F010 = New XCM.BT_TextBox()
        Me.btn009XSP030F010 = New System.Windows.Forms.Button()
        Me.dgv010XSP030F010 = New System.Windows.Forms.DataGridView()
        Me.c01010XSP030F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c02010XSP030F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c03010XSP030F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnl001XSP030F010.SuspendLayout()
        CType(Me.dgv010XSP030F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnl001XSP030F010
        '
        Me.pnl001XSP030F010.BackColor = System.Drawing.Color.DarkRed
        Me.pnl001XSP030F010.Controls.Add(Me.lbl002XSP030F010)
        Me.pnl001XSP030F010.Controls.Add(Me.btn003XSP030F010)
        Me.pnl001XSP030F010.Controls.Add(Me.btn004XSP030F010)
        Me.pnl001XSP030F010.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl001XSP030F010.Location = New System.Drawing.Point(0, 0)
        Me.pnl001XSP030F010.Name = "pnl001XSP030F010"
        Me.pnl001XSP030F010.Size = New System.Drawing.Size(700, 35)
        Me.pnl001XSP030F010.TabIndex = 0
        '
        'lbl002XSP030F010
        '
        Me.lbl002XSP030F010.AutoSize = True
        Me.lbl002XSP030F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl002XSP030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl002XSP030F010.ForeColor = System.Drawing.Color.White
        Me.lbl002XSP030F010.Location = New System.Drawing.Point(10, 3)
        Me.lbl002XSP030F010.Name = "lbl002XSP030F010"
        Me.lbl002XSP030F010.Size = New System.Drawing.Size(108, 26)
        Me.lbl002XSP030F010.TabIndex = 0
        Me.lbl002XSP030F010.Text = "職員検索"
        '
        'btn003XSP030F010
        '
        Me.btn003XSP030F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn003XSP030F010.Location = New System.Drawing.Point(464, 2)
        Me.btn003XSP030F010.Name = "btn003XSP030F010"
        Me.btn003XSP030F010.Size = New System.Drawing.Size(115, 30)
        Me.btn003XSP030F010.TabIndex = 1
        Me.btn003XSP030F010.TabStop = False
        Me.btn003XSP030F010.Text = "確定(F7)"
        Me.btn003XSP030F010.UseVisualStyleBackColor = True
        '
        'btn004XSP030F010
        '
        Me.btn004XSP030F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn004XSP030F010.Location = New System.Drawing.Point(582, 2)
        Me.btn004XSP030F010.Name = "btn004XSP030F010"
        Me.btn004XSP030F010.Size = New System.Drawing.Size(115, 30)
        Me.btn004XSP030F010.TabIndex = 2
        Me.btn004XSP030F010.TabStop = False
        Me.btn004XSP030F010.Text = "終了(F12)"
        Me.btn004XSP030F010.UseVisualStyleBackColor = True
        '
        'lbl005XSP030F010
        '
        Me.lbl005XSP030F010.Location = New System.Drawing.Point(12, 48)
        Me.lbl005XSP030F010.Name = "lbl005XSP030F010"
        Me.lbl005XSP030F010.Size = New System.Drawing.Size(80, 24)
        Me.lbl005XSP030F010.TabIndex = 1
        Me.lbl005XSP030F010.Text = "職員区分"
        Me.lbl005XSP030F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb006XSP030F010
        '
        Me.cmb006XSP030F010.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb006XSP030F010.Location = New System.Drawing.Point(94, 48)
        Me.cmb006XSP030F010.Name = "cmb006XSP030F010"
        Me.cmb006XSP030F010.Size = New System.Drawing.Size(150, 23)
        Me.cmb006XSP030F010.TabIndex = 2
        '
        'lbl007XSP030F010
        '
        Me.lbl007XSP030F010.Location = New System.Drawing.Point(256, 48)
        Me.lbl007XSP030F010.Name = "lbl007XSP030F010"
        Me.lbl007XSP030F010.Size = New System.Drawing.Size(70, 24)
        Me.lbl007XSP030F010.TabIndex = 3
        Me.lbl007XSP030F010.Text = "氏名"
        Me.lbl007XSP030F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt008XSP030F010
        '
        Me.txt008XSP030F010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt008XSP030F010.Location = New System.Drawing.Point(328, 48)
        Me.txt008XSP030F010.MaxLength = 40
        Me.txt008XSP030F010.Name = "txt008XSP030F010"
        Me.txt008XSP030F010.Size = New System.Drawing.Size(230, 22)
        Me.txt008XSP030F010.TabIndex = 4
        '
        'btn009XSP030F010
        '
        Me.btn009XSP030F010.Location = New System.Drawing.Point(582, 48)
        Me.btn009XSP030F010.Name = "btn009XSP030F010"
        Me.btn009XSP030F010.Size = New System.Drawing.Size(106, 30)
        Me.btn009XSP030F010.TabIndex = 5
        Me.btn009XSP030F010.Text = "検索(F11)"
        Me.btn009XSP030F010.UseVisualStyleBackColor = True
        '
        'dgv010XSP030F010
        '
        Me.dgv010XSP030F010.AllowUserToAddRows = False
        Me.dgv010XSP030F010.AllowUserToDeleteRows = False
        Me.dgv010XSP030F010.AllowUserToResizeRows = False
        Me.dgv010XSP030F010.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv010XSP030F010.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c01010XSP030F010, Me.c02010XSP030F010, Me.c03010XSP030F010})
        Me.dgv010XSP030F010.Location = New System.Drawing.Point(12, 84)
        Me.dgv010XSP030F010.MultiSelect = False
        Me.dgv010XSP030F010.Name = "dgv010XSP030F010"
        Me.dgv010XSP030F010.ReadOnly = True
        Me.dgv010XSP030F010.RowHeadersVisible = False
        Me.dgv010XSP030F010.RowTemplate.Height = 21
        Me.dgv010XSP030F010.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv010XSP030F010.Size = New System.Drawing.Size(676, 326)
        Me.dgv010XSP030F010.TabIndex = 6
        '
        'c01010XSP030F010
        '
        Me.c01010XSP030F010.DataPropertyName = "STAFF_CD"
        Me.c01010XSP030F010.HeaderText = "職員コード"
        Me.c01010XSP030F010.Name = "c01010XSP030F010"
        Me.c01010XSP030F010.ReadOnly = True
        Me.c01010XSP030F010.Width = 120
        '
        'c02010XSP030F010
        '
        Me.c02010XSP030F010.DataPropertyName = "STAFF_NM"
        Me.c02010XSP030F010.HeaderText = "氏名"
        Me.c02010XSP030F010.Name = "c02010XSP030F010"
        Me.c02010XSP030F010.ReadOnly = True
        Me.c02010XSP030F010.Width = 250
        '
        'c03010XSP030F010
        '
        Me.c03010XSP030F010.DataPropertyName = "STAFFDIV_NM"
        Me.c03010XSP030F010.HeaderText = "職員区分"
        Me.c03010XSP030F010.Name = "c03010XSP030F010"
        Me.c03010XSP030F010.ReadOnly = True
        Me.c03010XSP030F010.Width = 170
        '
        'XSP030F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 445)
        Me.Controls.Add(Me.pnl001XSP030F010)
        Me.Controls.Add(Me.lbl005XSP030F010)
        Me.Controls.Add(Me.cmb006XSP030F010)
        Me.Controls.Add(Me.lbl007XSP030F010)
        Me.Controls.Add(Me.txt008XSP030F010)
        Me.Controls.Add(Me.btn009XSP030F010)
        Me.Controls.Add(Me.dgv010XSP030F010)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "XSP030F010"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "職員検索"
        Me.Controls.SetChildIndex(Me.pnl001XSP030F010, 0)
        Me.pnl001XSP030F010.ResumeLayout(False)
        Me.pnl001XSP030F010.PerformLayout()
        CType(Me.dgv010XSP030F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnl001XSP030F010 As System.Windows.Forms.Panel
    Friend WithEvents lbl002XSP030F010 As System.Windows.Forms.Label
    Friend WithEvents btn003XSP030F010 As System.Windows.Forms.Button
    Friend WithEvents btn004XSP030F010 As System.Windows.Forms.Button
    Friend WithEvents lbl005XSP030F010 As System.Windows.Forms.Label
    Friend WithEvents cmb006XSP030F010 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl007XSP030F010 As System.Windows.Forms.Label
    Friend WithEvents txt008XSP030F010 As XCM.BT_TextBox
    Friend WithEvents btn009XSP030F010 As System.Windows.Forms.Button
    Friend WithEvents dgv010XSP030F010 As System.Windows.Forms.DataGridView
    Friend WithEvents c01010XSP030F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c02010XSP030F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c03010XSP030F010 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
