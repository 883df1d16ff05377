<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XSY030F010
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
        Me.pnl001XSY030F010 = New System.Windows.Forms.Panel()
        Me.lbl002XSY030F010 = New System.Windows.Forms.Label()
        Me.pic003XSY030F010 = New System.Windows.Forms.PictureBox()
        Me.btn004XSY030F010 = New System.Windows.Forms.Button()
        Me.btn005XSY030F010 = New System.Windows.Forms.Button()
        Me.lbl006XSY030F010 = New System.Windows.Forms.Label()
        Me.lbl007XSY030F010 = New System.Windows.Forms.Label()
        Me.dgv008XSY030F010 = New System.Windows.Forms.DataGridView()
        Me.c08001XSY030F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c08002XSY030F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c08003XSY030F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c08004XSY030F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbl009XSY030F010 = New System.Windows.Forms.Label()
        Me.txt010XSY030F010 = New XCM.BT_TextBox()
        Me.pnl001XSY030F010.SuspendLayout()
        CType(Me.pic003XSY030F010, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv008XSY030F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnl001XSY030F010
        '
        Me.pnl001XSY030F010.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl001XSY030F010.BackColor = System.Drawing.Color.DarkRed
        Me.pnl001XSY030F010.Controls.Add(Me.lbl002XSY030F010)
        Me.pnl001XSY030F010.Controls.Add(Me.pic003XSY030F010)
        Me.pnl001XSY030F010.Controls.Add(Me.btn004XSY030F010)
        Me.pnl001XSY030F010.Controls.Add(Me.btn005XSY030F010)
        Me.pnl001XSY030F010.Location = New System.Drawing.Point(2, 1)
        Me.pnl001XSY030F010.Margin = New System.Windows.Forms.Padding(0)
        Me.pnl001XSY030F010.Name = "pnl001XSY030F010"
        Me.pnl001XSY030F010.Size = New System.Drawing.Size(616, 55)
        Me.pnl001XSY030F010.TabIndex = 0
        '
        'lbl002XSY030F010
        '
        Me.lbl002XSY030F010.AutoSize = True
        Me.lbl002XSY030F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl002XSY030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl002XSY030F010.ForeColor = System.Drawing.Color.White
        Me.lbl002XSY030F010.Location = New System.Drawing.Point(11, 8)
        Me.lbl002XSY030F010.Name = "lbl002XSY030F010"
        Me.lbl002XSY030F010.TabIndex = 1
        Me.lbl002XSY030F010.Text = "ライセンス登録"
        Me.lbl002XSY030F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pic003XSY030F010
        '
        Me.pic003XSY030F010.BackColor = System.Drawing.Color.Black
        Me.pic003XSY030F010.Location = New System.Drawing.Point(14, 11)
        Me.pic003XSY030F010.Name = "pic003XSY030F010"
        Me.pic003XSY030F010.Size = New System.Drawing.Size(144, 33)
        Me.pic003XSY030F010.TabIndex = 2
        Me.pic003XSY030F010.TabStop = False
        '
        'btn004XSY030F010
        '
        Me.btn004XSY030F010.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btn004XSY030F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn004XSY030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn004XSY030F010.Location = New System.Drawing.Point(433, 7)
        Me.btn004XSY030F010.Name = "btn004XSY030F010"
        Me.btn004XSY030F010.Size = New System.Drawing.Size(85, 40)
        Me.btn004XSY030F010.TabIndex = 3
        Me.btn004XSY030F010.TabStop = False
        Me.btn004XSY030F010.Text = "登録" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F7)"
        Me.btn004XSY030F010.UseVisualStyleBackColor = True
        '
        'btn005XSY030F010
        '
        Me.btn005XSY030F010.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btn005XSY030F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn005XSY030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn005XSY030F010.Location = New System.Drawing.Point(524, 7)
        Me.btn005XSY030F010.Name = "btn005XSY030F010"
        Me.btn005XSY030F010.Size = New System.Drawing.Size(85, 40)
        Me.btn005XSY030F010.TabIndex = 4
        Me.btn005XSY030F010.TabStop = False
        Me.btn005XSY030F010.Text = "終了" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F12)"
        Me.btn005XSY030F010.UseVisualStyleBackColor = True
        '
        'lbl006XSY030F010
        '
        Me.lbl006XSY030F010.Location = New System.Drawing.Point(20, 72)
        Me.lbl006XSY030F010.Name = "lbl006XSY030F010"
        Me.lbl006XSY030F010.Size = New System.Drawing.Size(140, 22)
        Me.lbl006XSY030F010.TabIndex = 5
        Me.lbl006XSY030F010.Text = "この端末"
        Me.lbl006XSY030F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl007XSY030F010
        '
        Me.lbl007XSY030F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl007XSY030F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl007XSY030F010.Location = New System.Drawing.Point(165, 72)
        Me.lbl007XSY030F010.Name = "lbl007XSY030F010"
        Me.lbl007XSY030F010.Size = New System.Drawing.Size(300, 22)
        Me.lbl007XSY030F010.TabIndex = 6
        Me.lbl007XSY030F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgv008XSY030F010
        '
        Me.dgv008XSY030F010.AllowUserToAddRows = False
        Me.dgv008XSY030F010.AllowUserToDeleteRows = False
        Me.dgv008XSY030F010.AllowUserToResizeRows = False
        Me.dgv008XSY030F010.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgv008XSY030F010.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv008XSY030F010.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c08001XSY030F010, Me.c08002XSY030F010, Me.c08003XSY030F010, Me.c08004XSY030F010})
        Me.dgv008XSY030F010.Location = New System.Drawing.Point(20, 105)
        Me.dgv008XSY030F010.MultiSelect = False
        Me.dgv008XSY030F010.Name = "dgv008XSY030F010"
        Me.dgv008XSY030F010.ReadOnly = True
        Me.dgv008XSY030F010.RowHeadersVisible = False
        Me.dgv008XSY030F010.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv008XSY030F010.Size = New System.Drawing.Size(580, 220)
        Me.dgv008XSY030F010.TabIndex = 7
        '
        'c08001XSY030F010
        '
        Me.c08001XSY030F010.HeaderText = "製品NO"
        Me.c08001XSY030F010.Name = "c08001XSY030F010"
        Me.c08001XSY030F010.ReadOnly = True
        Me.c08001XSY030F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c08001XSY030F010.Width = 80
        '
        'c08002XSY030F010
        '
        Me.c08002XSY030F010.HeaderText = "製品名"
        Me.c08002XSY030F010.Name = "c08002XSY030F010"
        Me.c08002XSY030F010.ReadOnly = True
        Me.c08002XSY030F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c08002XSY030F010.Width = 250
        '
        'c08003XSY030F010
        '
        Me.c08003XSY030F010.HeaderText = "ライセンス数"
        Me.c08003XSY030F010.Name = "c08003XSY030F010"
        Me.c08003XSY030F010.ReadOnly = True
        Me.c08003XSY030F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c08003XSY030F010.Width = 120
        '
        'c08004XSY030F010
        '
        Me.c08004XSY030F010.HeaderText = "この端末"
        Me.c08004XSY030F010.Name = "c08004XSY030F010"
        Me.c08004XSY030F010.ReadOnly = True
        Me.c08004XSY030F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c08004XSY030F010.Width = 120
        '
        'lbl009XSY030F010
        '
        Me.lbl009XSY030F010.Location = New System.Drawing.Point(20, 340)
        Me.lbl009XSY030F010.Name = "lbl009XSY030F010"
        Me.lbl009XSY030F010.Size = New System.Drawing.Size(140, 22)
        Me.lbl009XSY030F010.TabIndex = 8
        Me.lbl009XSY030F010.Text = "ライセンスキー"
        Me.lbl009XSY030F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt010XSY030F010
        '
        Me.txt010XSY030F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt010XSY030F010.Location = New System.Drawing.Point(165, 340)
        Me.txt010XSY030F010.MaxLength = 200
        Me.txt010XSY030F010.Name = "txt010XSY030F010"
        Me.txt010XSY030F010.Size = New System.Drawing.Size(435, 22)
        Me.txt010XSY030F010.TabIndex = 9
        '
        'XSY030F010
        '
        Me.ClientSize = New System.Drawing.Size(620, 400)
        Me.Controls.Add(Me.pnl001XSY030F010)
        Me.Controls.Add(Me.lbl006XSY030F010)
        Me.Controls.Add(Me.lbl007XSY030F010)
        Me.Controls.Add(Me.dgv008XSY030F010)
        Me.Controls.Add(Me.lbl009XSY030F010)
        Me.Controls.Add(Me.txt010XSY030F010)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "XSY030F010"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ライセンス登録"
        Me.pnl001XSY030F010.ResumeLayout(False)
        Me.pnl001XSY030F010.PerformLayout()
        CType(Me.pic003XSY030F010, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv008XSY030F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnl001XSY030F010 As System.Windows.Forms.Panel
    Friend WithEvents lbl002XSY030F010 As System.Windows.Forms.Label
    Friend WithEvents pic003XSY030F010 As System.Windows.Forms.PictureBox
    Friend WithEvents btn004XSY030F010 As System.Windows.Forms.Button
    Friend WithEvents btn005XSY030F010 As System.Windows.Forms.Button
    Friend WithEvents lbl006XSY030F010 As System.Windows.Forms.Label
    Friend WithEvents lbl007XSY030F010 As System.Windows.Forms.Label
    Friend WithEvents dgv008XSY030F010 As System.Windows.Forms.DataGridView
    Friend WithEvents c08001XSY030F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c08002XSY030F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c08003XSY030F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c08004XSY030F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbl009XSY030F010 As System.Windows.Forms.Label
    Friend WithEvents txt010XSY030F010 As XCM.BT_TextBox
End Class
