<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XSP070F010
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
        Me.pnl001XSP070F010 = New System.Windows.Forms.Panel()
        Me.lbl002XSP070F010 = New System.Windows.Forms.Label()
        Me.btn003XSP070F010 = New System.Windows.Forms.Button()
        Me.btn004XSP070F010 = New System.Windows.Forms.Button()
        Me.btn013XSP070F010 = New System.Windows.Forms.Button()
        Me.lbl005XSP070F010 = New System.Windows.Forms.Label()
        Me.txt006XSP070F010 = New XCM.BT_TextBox()
        Me.lbl007XSP070F010 = New System.Windows.Forms.Label()
        Me.txt008XSP070F010 = New XCM.BT_TextBox()
        Me.lbl009XSP070F010 = New System.Windows.Forms.Label()
        Me.txt010XSP070F010 = New XCM.BT_TextBox()
        Me.btn011XSP070F010 = New System.Windows.Forms.Button()
        Me.dgv012XSP070F010 = New System.Windows.Forms.DataGridView()
        Me.c01012XSP070F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c02012XSP070F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c03012XSP070F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c04012XSP070F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c05012XSP070F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnl001XSP070F010.SuspendLayout()
        CType(Me.dgv012XSP070F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnl001XSP070F010
        '
        Me.pnl001XSP070F010.BackColor = System.Drawing.Color.DarkRed
        Me.pnl001XSP070F010.Controls.Add(Me.lbl002XSP070F010)
        Me.pnl001XSP070F010.Controls.Add(Me.btn003XSP070F010)
        Me.pnl001XSP070F010.Controls.Add(Me.btn004XSP070F010)
        Me.pnl001XSP070F010.Controls.Add(Me.btn013XSP070F010)
        Me.pnl001XSP070F010.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl001XSP070F010.Location = New System.Drawing.Point(0, 0)
        Me.pnl001XSP070F010.Name = "pnl001XSP070F010"
        Me.pnl001XSP070F010.Size = New System.Drawing.Size(700, 35)
        Me.pnl001XSP070F010.TabIndex = 0
        '
        'lbl002XSP070F010
        '
        Me.lbl002XSP070F010.AutoSize = True
        Me.lbl002XSP070F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl002XSP070F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl002XSP070F010.ForeColor = System.Drawing.Color.White
        Me.lbl002XSP070F010.Location = New System.Drawing.Point(10, 3)
        Me.lbl002XSP070F010.Name = "lbl002XSP070F010"
        Me.lbl002XSP070F010.Size = New System.Drawing.Size(108, 26)
        Me.lbl002XSP070F010.TabIndex = 0
        Me.lbl002XSP070F010.Text = "患者一覧"
        '
        'btn003XSP070F010
        '
        Me.btn003XSP070F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn003XSP070F010.Location = New System.Drawing.Point(464, 2)
        Me.btn003XSP070F010.Name = "btn003XSP070F010"
        Me.btn003XSP070F010.Size = New System.Drawing.Size(115, 30)
        Me.btn003XSP070F010.TabIndex = 1
        Me.btn003XSP070F010.TabStop = False
        Me.btn003XSP070F010.Text = "確定(F7)"
        Me.btn003XSP070F010.UseVisualStyleBackColor = True
        '
        'btn004XSP070F010
        '
        Me.btn004XSP070F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn004XSP070F010.Location = New System.Drawing.Point(582, 2)
        Me.btn004XSP070F010.Name = "btn004XSP070F010"
        Me.btn004XSP070F010.Size = New System.Drawing.Size(115, 30)
        Me.btn004XSP070F010.TabIndex = 2
        Me.btn004XSP070F010.TabStop = False
        Me.btn004XSP070F010.Text = "終了(F12)"
        Me.btn004XSP070F010.UseVisualStyleBackColor = True
        '
        'btn013XSP070F010
        '
        Me.btn013XSP070F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn013XSP070F010.Location = New System.Drawing.Point(346, 2)
        Me.btn013XSP070F010.Name = "btn013XSP070F010"
        Me.btn013XSP070F010.Size = New System.Drawing.Size(115, 30)
        Me.btn013XSP070F010.TabIndex = 3
        Me.btn013XSP070F010.TabStop = False
        Me.btn013XSP070F010.Text = "詳細(F8)"
        Me.btn013XSP070F010.UseVisualStyleBackColor = True
        '
        'lbl005XSP070F010
        '
        Me.lbl005XSP070F010.Location = New System.Drawing.Point(12, 48)
        Me.lbl005XSP070F010.Name = "lbl005XSP070F010"
        Me.lbl005XSP070F010.Size = New System.Drawing.Size(80, 24)
        Me.lbl005XSP070F010.TabIndex = 1
        Me.lbl005XSP070F010.Text = "患者番号"
        Me.lbl005XSP070F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt006XSP070F010
        '
        Me.txt006XSP070F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt006XSP070F010.Location = New System.Drawing.Point(94, 48)
        Me.txt006XSP070F010.MaxLength = 20
        Me.txt006XSP070F010.Name = "txt006XSP070F010"
        Me.txt006XSP070F010.Size = New System.Drawing.Size(150, 22)
        Me.txt006XSP070F010.TabIndex = 2
        '
        'lbl007XSP070F010
        '
        Me.lbl007XSP070F010.Location = New System.Drawing.Point(256, 48)
        Me.lbl007XSP070F010.Name = "lbl007XSP070F010"
        Me.lbl007XSP070F010.Size = New System.Drawing.Size(70, 24)
        Me.lbl007XSP070F010.TabIndex = 3
        Me.lbl007XSP070F010.Text = "フリガナ"
        Me.lbl007XSP070F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt008XSP070F010
        '
        Me.txt008XSP070F010.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txt008XSP070F010.Location = New System.Drawing.Point(328, 48)
        Me.txt008XSP070F010.MaxLength = 40
        Me.txt008XSP070F010.Name = "txt008XSP070F010"
        Me.txt008XSP070F010.Size = New System.Drawing.Size(230, 22)
        Me.txt008XSP070F010.TabIndex = 4
        '
        'lbl009XSP070F010
        '
        Me.lbl009XSP070F010.Location = New System.Drawing.Point(256, 78)
        Me.lbl009XSP070F010.Name = "lbl009XSP070F010"
        Me.lbl009XSP070F010.Size = New System.Drawing.Size(70, 24)
        Me.lbl009XSP070F010.TabIndex = 5
        Me.lbl009XSP070F010.Text = "氏名"
        Me.lbl009XSP070F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt010XSP070F010
        '
        Me.txt010XSP070F010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt010XSP070F010.Location = New System.Drawing.Point(328, 78)
        Me.txt010XSP070F010.MaxLength = 40
        Me.txt010XSP070F010.Name = "txt010XSP070F010"
        Me.txt010XSP070F010.Size = New System.Drawing.Size(230, 22)
        Me.txt010XSP070F010.TabIndex = 6
        '
        'btn011XSP070F010
        '
        Me.btn011XSP070F010.Location = New System.Drawing.Point(582, 48)
        Me.btn011XSP070F010.Name = "btn011XSP070F010"
        Me.btn011XSP070F010.Size = New System.Drawing.Size(106, 30)
        Me.btn011XSP070F010.TabIndex = 7
        Me.btn011XSP070F010.Text = "検索(F11)"
        Me.btn011XSP070F010.UseVisualStyleBackColor = True
        '
        'dgv012XSP070F010
        '
        Me.dgv012XSP070F010.AllowUserToAddRows = False
        Me.dgv012XSP070F010.AllowUserToDeleteRows = False
        Me.dgv012XSP070F010.AllowUserToResizeRows = False
        Me.dgv012XSP070F010.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv012XSP070F010.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c01012XSP070F010, Me.c02012XSP070F010, Me.c03012XSP070F010, Me.c04012XSP070F010, Me.c05012XSP070F010})
        Me.dgv012XSP070F010.Location = New System.Drawing.Point(12, 110)
        Me.dgv012XSP070F010.MultiSelect = False
        Me.dgv012XSP070F010.Name = "dgv012XSP070F010"
        Me.dgv012XSP070F010.ReadOnly = True
        Me.dgv012XSP070F010.RowHeadersVisible = False
        Me.dgv012XSP070F010.RowTemplate.Height = 21
        Me.dgv012XSP070F010.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv012XSP070F010.Size = New System.Drawing.Size(676, 300)
        Me.dgv012XSP070F010.TabIndex = 8
        '
        'c01012XSP070F010
        '
        Me.c01012XSP070F010.DataPropertyName = "PATIENT_NO"
        Me.c01012XSP070F010.HeaderText = "患者番号"
        Me.c01012XSP070F010.Name = "c01012XSP070F010"
        Me.c01012XSP070F010.ReadOnly = True
        Me.c01012XSP070F010.Width = 120
        '
        'c02012XSP070F010
        '
        Me.c02012XSP070F010.DataPropertyName = "PATIENT_NM"
        Me.c02012XSP070F010.HeaderText = "氏名"
        Me.c02012XSP070F010.Name = "c02012XSP070F010"
        Me.c02012XSP070F010.ReadOnly = True
        Me.c02012XSP070F010.Width = 160
        '
        'c03012XSP070F010
        '
        Me.c03012XSP070F010.DataPropertyName = "PATIENT_KNM"
        Me.c03012XSP070F010.HeaderText = "フリガナ"
        Me.c03012XSP070F010.Name = "c03012XSP070F010"
        Me.c03012XSP070F010.ReadOnly = True
        Me.c03012XSP070F010.Width = 170
        '
        'c04012XSP070F010
        '
        Me.c04012XSP070F010.DataPropertyName = "GENDER_NM"
        Me.c04012XSP070F010.HeaderText = "性別"
        Me.c04012XSP070F010.Name = "c04012XSP070F010"
        Me.c04012XSP070F010.ReadOnly = True
        Me.c04012XSP070F010.Width = 60
        '
        'c05012XSP070F010
        '
        Me.c05012XSP070F010.DataPropertyName = "BIRTH_DT"
        Me.c05012XSP070F010.DefaultCellStyle.Format = "yyyy/MM/dd"
        Me.c05012XSP070F010.HeaderText = "生年月日"
        Me.c05012XSP070F010.Name = "c05012XSP070F010"
        Me.c05012XSP070F010.ReadOnly = True
        Me.c05012XSP070F010.Width = 120
        '
        'XSP070F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 445)
        Me.Controls.Add(Me.pnl001XSP070F010)
        Me.Controls.Add(Me.lbl005XSP070F010)
        Me.Controls.Add(Me.txt006XSP070F010)
        Me.Controls.Add(Me.lbl007XSP070F010)
        Me.Controls.Add(Me.txt008XSP070F010)
        Me.Controls.Add(Me.lbl009XSP070F010)
        Me.Controls.Add(Me.txt010XSP070F010)
        Me.Controls.Add(Me.btn011XSP070F010)
        Me.Controls.Add(Me.dgv012XSP070F010)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "XSP070F010"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "患者一覧"
        Me.Controls.SetChildIndex(Me.pnl001XSP070F010, 0)
        Me.pnl001XSP070F010.ResumeLayout(False)
        Me.pnl001XSP070F010.PerformLayout()
        CType(Me.dgv012XSP070F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnl001XSP070F010 As System.Windows.Forms.Panel
    Friend WithEvents lbl002XSP070F010 As System.Windows.Forms.Label
    Friend WithEvents btn003XSP070F010 As System.Windows.Forms.Button
    Friend WithEvents btn004XSP070F010 As System.Windows.Forms.Button
    Friend WithEvents btn013XSP070F010 As System.Windows.Forms.Button
    Friend WithEvents lbl005XSP070F010 As System.Windows.Forms.Label
    Friend WithEvents txt006XSP070F010 As XCM.BT_TextBox
    Friend WithEvents lbl007XSP070F010 As System.Windows.Forms.Label
    Friend WithEvents txt008XSP070F010 As XCM.BT_TextBox
    Friend WithEvents lbl009XSP070F010 As System.Windows.Forms.Label
    Friend WithEvents txt010XSP070F010 As XCM.BT_TextBox
    Friend WithEvents btn011XSP070F010 As System.Windows.Forms.Button
    Friend WithEvents dgv012XSP070F010 As System.Windows.Forms.DataGridView
    Friend WithEvents c01012XSP070F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c02012XSP070F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c03012XSP070F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c04012XSP070F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c05012XSP070F010 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
