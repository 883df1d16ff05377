<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LSR000F020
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
        Me.pnl001LSR000F020 = New System.Windows.Forms.Panel()
        Me.btn014LSR000F020 = New System.Windows.Forms.Button()
        Me.btn016LSR000F020 = New System.Windows.Forms.Button()
        Me.grp008LSR000F020 = New System.Windows.Forms.GroupBox()
        Me.rdo019LSR000F020 = New System.Windows.Forms.RadioButton()
        Me.rdo020LSR000F020 = New System.Windows.Forms.RadioButton()
        Me.btn015LSR000F020 = New System.Windows.Forms.Button()
        Me.btn004LSR000F020 = New System.Windows.Forms.Button()
        Me.lbl017LSR000F020 = New System.Windows.Forms.Label()
        Me.btn007LSR000F020 = New System.Windows.Forms.Button()
        Me.btn005LSR000F020 = New System.Windows.Forms.Button()
        Me.btn006LSR000F020 = New System.Windows.Forms.Button()
        Me.lbl018LSR000F020 = New System.Windows.Forms.Label()
        Me.lbl002LSR000F020 = New System.Windows.Forms.Label()
        Me.pct003LSR000F020 = New System.Windows.Forms.PictureBox()
        Me.pnl001LSR000F020.SuspendLayout()
        Me.grp008LSR000F020.SuspendLayout()
        CType(Me.pct003LSR000F020, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnl001LSR000F020
        '
        Me.pnl001LSR000F020.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl001LSR000F020.BackColor = System.Drawing.Color.DarkRed
        Me.pnl001LSR000F020.Controls.Add(Me.btn014LSR000F020)
        Me.pnl001LSR000F020.Controls.Add(Me.btn016LSR000F020)
        Me.pnl001LSR000F020.Controls.Add(Me.grp008LSR000F020)
        Me.pnl001LSR000F020.Controls.Add(Me.btn015LSR000F020)
        Me.pnl001LSR000F020.Controls.Add(Me.btn004LSR000F020)
        Me.pnl001LSR000F020.Controls.Add(Me.lbl017LSR000F020)
        Me.pnl001LSR000F020.Controls.Add(Me.btn007LSR000F020)
        Me.pnl001LSR000F020.Controls.Add(Me.btn005LSR000F020)
        Me.pnl001LSR000F020.Controls.Add(Me.btn006LSR000F020)
        Me.pnl001LSR000F020.Controls.Add(Me.lbl018LSR000F020)
        Me.pnl001LSR000F020.Controls.Add(Me.lbl002LSR000F020)
        Me.pnl001LSR000F020.Controls.Add(Me.pct003LSR000F020)
        Me.pnl001LSR000F020.Location = New System.Drawing.Point(2, 1)
        Me.pnl001LSR000F020.Margin = New System.Windows.Forms.Padding(0)
        Me.pnl001LSR000F020.Name = "pnl001LSR000F020"
        Me.pnl001LSR000F020.Size = New System.Drawing.Size(1015, 57)
        Me.pnl001LSR000F020.TabIndex = 0
        '
        'btn014LSR000F020
        '
        Me.btn014LSR000F020.BackColor = System.Drawing.SystemColors.Control
        Me.btn014LSR000F020.Location = New System.Drawing.Point(655, 3)
        Me.btn014LSR000F020.Margin = New System.Windows.Forms.Padding(3, 2, 3, 3)
        Me.btn014LSR000F020.Name = "btn014LSR000F020"
        Me.btn014LSR000F020.Size = New System.Drawing.Size(115, 30)
        Me.btn014LSR000F020.TabIndex = 1009
        Me.btn014LSR000F020.TabStop = False
        Me.btn014LSR000F020.Text = "出力(&P)"
        Me.btn014LSR000F020.UseVisualStyleBackColor = True
        '
        'btn016LSR000F020
        '
        Me.btn016LSR000F020.BackColor = System.Drawing.SystemColors.Control
        Me.btn016LSR000F020.Location = New System.Drawing.Point(897, 3)
        Me.btn016LSR000F020.Margin = New System.Windows.Forms.Padding(3, 2, 3, 3)
        Me.btn016LSR000F020.Name = "btn016LSR000F020"
        Me.btn016LSR000F020.Size = New System.Drawing.Size(115, 30)
        Me.btn016LSR000F020.TabIndex = 1008
        Me.btn016LSR000F020.TabStop = False
        Me.btn016LSR000F020.Text = "検索へ(SF12)"
        Me.btn016LSR000F020.UseVisualStyleBackColor = True
        '
        'grp008LSR000F020
        '
        Me.grp008LSR000F020.Controls.Add(Me.rdo019LSR000F020)
        Me.grp008LSR000F020.Controls.Add(Me.rdo020LSR000F020)
        Me.grp008LSR000F020.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grp008LSR000F020.Location = New System.Drawing.Point(450, -3)
        Me.grp008LSR000F020.Margin = New System.Windows.Forms.Padding(5)
        Me.grp008LSR000F020.Name = "grp008LSR000F020"
        Me.grp008LSR000F020.Size = New System.Drawing.Size(178, 36)
        Me.grp008LSR000F020.TabIndex = 1006
        Me.grp008LSR000F020.TabStop = False
        '
        'rdo019LSR000F020
        '
        Me.rdo019LSR000F020.Checked = True
        Me.rdo019LSR000F020.ForeColor = System.Drawing.Color.White
        Me.rdo019LSR000F020.Location = New System.Drawing.Point(7, 12)
        Me.rdo019LSR000F020.Name = "rdo019LSR000F020"
        Me.rdo019LSR000F020.Size = New System.Drawing.Size(78, 18)
        Me.rdo019LSR000F020.TabIndex = 1001
        Me.rdo019LSR000F020.TabStop = True
        Me.rdo019LSR000F020.Text = "登録へ"
        Me.rdo019LSR000F020.UseVisualStyleBackColor = True
        '
        'rdo020LSR000F020
        '
        Me.rdo020LSR000F020.ForeColor = System.Drawing.Color.White
        Me.rdo020LSR000F020.Location = New System.Drawing.Point(89, 12)
        Me.rdo020LSR000F020.Name = "rdo020LSR000F020"
        Me.rdo020LSR000F020.Size = New System.Drawing.Size(78, 18)
        Me.rdo020LSR000F020.TabIndex = 1002
        Me.rdo020LSR000F020.Text = "参照へ"
        Me.rdo020LSR000F020.UseVisualStyleBackColor = True
        '
        'btn015LSR000F020
        '
        Me.btn015LSR000F020.BackColor = System.Drawing.SystemColors.Control
        Me.btn015LSR000F020.Location = New System.Drawing.Point(776, 3)
        Me.btn015LSR000F020.Margin = New System.Windows.Forms.Padding(3, 2, 3, 3)
        Me.btn015LSR000F020.Name = "btn015LSR000F020"
        Me.btn015LSR000F020.Size = New System.Drawing.Size(115, 30)
        Me.btn015LSR000F020.TabIndex = 1007
        Me.btn015LSR000F020.TabStop = False
        Me.btn015LSR000F020.Text = "閉じる(F12)"
        Me.btn015LSR000F020.UseVisualStyleBackColor = True
        '
        'btn004LSR000F020
        '
        Me.btn004LSR000F020.BackColor = System.Drawing.SystemColors.Control
        Me.btn004LSR000F020.Location = New System.Drawing.Point(13, 32)
        Me.btn004LSR000F020.Name = "btn004LSR000F020"
        Me.btn004LSR000F020.Size = New System.Drawing.Size(91, 23)
        Me.btn004LSR000F020.TabIndex = 1004
        Me.btn004LSR000F020.TabStop = False
        Me.btn004LSR000F020.Text = "全選択(&R)"
        Me.btn004LSR000F020.UseVisualStyleBackColor = True
        '
        'lbl017LSR000F020
        '
        Me.lbl017LSR000F020.AutoEllipsis = True
        Me.lbl017LSR000F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl017LSR000F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl017LSR000F020.Location = New System.Drawing.Point(880, 33)
        Me.lbl017LSR000F020.Name = "lbl017LSR000F020"
        Me.lbl017LSR000F020.Size = New System.Drawing.Size(102, 21)
        Me.lbl017LSR000F020.TabIndex = 1005
        Me.lbl017LSR000F020.Text = "100,000"
        Me.lbl017LSR000F020.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn007LSR000F020
        '
        Me.btn007LSR000F020.BackColor = System.Drawing.SystemColors.Control
        Me.btn007LSR000F020.Location = New System.Drawing.Point(280, 32)
        Me.btn007LSR000F020.Margin = New System.Windows.Forms.Padding(3, 7, 3, 3)
        Me.btn007LSR000F020.Name = "btn007LSR000F020"
        Me.btn007LSR000F020.Size = New System.Drawing.Size(118, 23)
        Me.btn007LSR000F020.TabIndex = 1003
        Me.btn007LSR000F020.TabStop = False
        Me.btn007LSR000F020.Text = "表示項目選択"
        Me.btn007LSR000F020.UseVisualStyleBackColor = True
        '
        'btn005LSR000F020
        '
        Me.btn005LSR000F020.BackColor = System.Drawing.SystemColors.Control
        Me.btn005LSR000F020.Location = New System.Drawing.Point(104, 32)
        Me.btn005LSR000F020.Name = "btn005LSR000F020"
        Me.btn005LSR000F020.Size = New System.Drawing.Size(91, 23)
        Me.btn005LSR000F020.TabIndex = 1000
        Me.btn005LSR000F020.TabStop = False
        Me.btn005LSR000F020.Text = "全解除(&T)"
        Me.btn005LSR000F020.UseVisualStyleBackColor = True
        '
        'btn006LSR000F020
        '
        Me.btn006LSR000F020.BackColor = System.Drawing.SystemColors.Control
        Me.btn006LSR000F020.Location = New System.Drawing.Point(195, 32)
        Me.btn006LSR000F020.Margin = New System.Windows.Forms.Padding(3, 7, 3, 3)
        Me.btn006LSR000F020.Name = "btn006LSR000F020"
        Me.btn006LSR000F020.Size = New System.Drawing.Size(85, 23)
        Me.btn006LSR000F020.TabIndex = 1001
        Me.btn006LSR000F020.TabStop = False
        Me.btn006LSR000F020.Text = "並べ替え"
        Me.btn006LSR000F020.UseVisualStyleBackColor = True
        '
        'lbl018LSR000F020
        '
        Me.lbl018LSR000F020.AutoSize = True
        Me.lbl018LSR000F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl018LSR000F020.ForeColor = System.Drawing.Color.White
        Me.lbl018LSR000F020.Location = New System.Drawing.Point(989, 36)
        Me.lbl018LSR000F020.Name = "lbl018LSR000F020"
        Me.lbl018LSR000F020.Size = New System.Drawing.Size(23, 15)
        Me.lbl018LSR000F020.TabIndex = 1002
        Me.lbl018LSR000F020.Text = "件"
        '
        'lbl002LSR000F020
        '
        Me.lbl002LSR000F020.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lbl002LSR000F020.AutoSize = True
        Me.lbl002LSR000F020.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl002LSR000F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!)
        Me.lbl002LSR000F020.ForeColor = System.Drawing.Color.White
        Me.lbl002LSR000F020.Location = New System.Drawing.Point(10, 3)
        Me.lbl002LSR000F020.Name = "lbl002LSR000F020"
        Me.lbl002LSR000F020.Size = New System.Drawing.Size(180, 26)
        Me.lbl002LSR000F020.TabIndex = 0
        Me.lbl002LSR000F020.Text = "あああああああ"
        Me.lbl002LSR000F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pct003LSR000F020
        '
        Me.pct003LSR000F020.BackColor = System.Drawing.Color.Black
        Me.pct003LSR000F020.Location = New System.Drawing.Point(13, 6)
        Me.pct003LSR000F020.Name = "pct003LSR000F020"
        Me.pct003LSR000F020.Size = New System.Drawing.Size(180, 26)
        Me.pct003LSR000F020.TabIndex = 6
        Me.pct003LSR000F020.TabStop = False
        '
        'LSR000F020
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1019, 698)
        Me.Controls.Add(Me.pnl001LSR000F020)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "LSR000F020"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.Controls.SetChildIndex(Me.pnl001LSR000F020, 0)
        Me.pnl001LSR000F020.ResumeLayout(False)
        Me.pnl001LSR000F020.PerformLayout()
        Me.grp008LSR000F020.ResumeLayout(False)
        CType(Me.pct003LSR000F020, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Protected WithEvents lbl002LSR000F020 As System.Windows.Forms.Label
    Protected WithEvents pnl001LSR000F020 As System.Windows.Forms.Panel
    Protected WithEvents pct003LSR000F020 As System.Windows.Forms.PictureBox
    Protected WithEvents btn014LSR000F020 As System.Windows.Forms.Button
    Protected WithEvents btn016LSR000F020 As System.Windows.Forms.Button
    Protected WithEvents btn015LSR000F020 As System.Windows.Forms.Button
    Protected WithEvents btn004LSR000F020 As System.Windows.Forms.Button
    Protected WithEvents lbl017LSR000F020 As System.Windows.Forms.Label
    Protected WithEvents grp008LSR000F020 As System.Windows.Forms.GroupBox
    Protected WithEvents btn007LSR000F020 As System.Windows.Forms.Button
    Protected WithEvents btn005LSR000F020 As System.Windows.Forms.Button
    Protected WithEvents btn006LSR000F020 As System.Windows.Forms.Button
    Protected WithEvents lbl018LSR000F020 As System.Windows.Forms.Label
    Protected WithEvents rdo020LSR000F020 As System.Windows.Forms.RadioButton
    Protected WithEvents rdo019LSR000F020 As System.Windows.Forms.RadioButton
End Class
