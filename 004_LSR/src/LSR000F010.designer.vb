<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LSR000F010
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
        Me.pnl001LSR000F010 = New System.Windows.Forms.Panel
        Me.lbl002LSR000F010 = New System.Windows.Forms.Label
        Me.pct008LSR000F010 = New System.Windows.Forms.PictureBox
        Me.btn003LSR000F010 = New System.Windows.Forms.Button
        Me.btn004LSR000F010 = New System.Windows.Forms.Button
        Me.btn005LSR000F010 = New System.Windows.Forms.Button
        Me.btn007LSR000F010 = New System.Windows.Forms.Button
        Me.btn006LSR000F010 = New System.Windows.Forms.Button
        Me.pnl001LSR000F010.SuspendLayout()
        CType(Me.pct008LSR000F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnl001LSR000F010
        '
        Me.pnl001LSR000F010.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl001LSR000F010.BackColor = System.Drawing.Color.DarkRed
        Me.pnl001LSR000F010.Controls.Add(Me.lbl002LSR000F010)
        Me.pnl001LSR000F010.Controls.Add(Me.pct008LSR000F010)
        Me.pnl001LSR000F010.Controls.Add(Me.btn003LSR000F010)
        Me.pnl001LSR000F010.Controls.Add(Me.btn004LSR000F010)
        Me.pnl001LSR000F010.Controls.Add(Me.btn005LSR000F010)
        Me.pnl001LSR000F010.Controls.Add(Me.btn007LSR000F010)
        Me.pnl001LSR000F010.Controls.Add(Me.btn006LSR000F010)
        Me.pnl001LSR000F010.Location = New System.Drawing.Point(2, 1)
        Me.pnl001LSR000F010.Margin = New System.Windows.Forms.Padding(0)
        Me.pnl001LSR000F010.Name = "pnl001LSR000F010"
        Me.pnl001LSR000F010.Size = New System.Drawing.Size(871, 35)
        Me.pnl001LSR000F010.TabIndex = 0
        '
        'lbl002LSR000F010
        '
        Me.lbl002LSR000F010.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl002LSR000F010.AutoSize = True
        Me.lbl002LSR000F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl002LSR000F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl002LSR000F010.ForeColor = System.Drawing.Color.White
        Me.lbl002LSR000F010.Location = New System.Drawing.Point(10, 3)
        Me.lbl002LSR000F010.Margin = New System.Windows.Forms.Padding(10, 3, 7, 0)
        Me.lbl002LSR000F010.Name = "lbl002LSR000F010"
        Me.lbl002LSR000F010.Size = New System.Drawing.Size(108, 26)
        Me.lbl002LSR000F010.TabIndex = 0
        Me.lbl002LSR000F010.Text = "処理名称"
        Me.lbl002LSR000F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pct008LSR000F010
        '
        Me.pct008LSR000F010.BackColor = System.Drawing.Color.Black
        Me.pct008LSR000F010.Location = New System.Drawing.Point(13, 6)
        Me.pct008LSR000F010.Name = "pct008LSR000F010"
        Me.pct008LSR000F010.Size = New System.Drawing.Size(108, 26)
        Me.pct008LSR000F010.TabIndex = 6
        Me.pct008LSR000F010.TabStop = False
        '
        'btn003LSR000F010
        '
        Me.btn003LSR000F010.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btn003LSR000F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn003LSR000F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn003LSR000F010.Location = New System.Drawing.Point(281, 2)
        Me.btn003LSR000F010.Margin = New System.Windows.Forms.Padding(3, 2, 0, 3)
        Me.btn003LSR000F010.Name = "btn003LSR000F010"
        Me.btn003LSR000F010.Size = New System.Drawing.Size(115, 30)
        Me.btn003LSR000F010.TabIndex = 1
        Me.btn003LSR000F010.Text = "ボタン1(&1)"
        Me.btn003LSR000F010.UseVisualStyleBackColor = True
        Me.btn003LSR000F010.Visible = False
        '
        'btn004LSR000F010
        '
        Me.btn004LSR000F010.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btn004LSR000F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn004LSR000F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn004LSR000F010.Location = New System.Drawing.Point(399, 2)
        Me.btn004LSR000F010.Margin = New System.Windows.Forms.Padding(3, 2, 0, 3)
        Me.btn004LSR000F010.Name = "btn004LSR000F010"
        Me.btn004LSR000F010.Size = New System.Drawing.Size(115, 30)
        Me.btn004LSR000F010.TabIndex = 2
        Me.btn004LSR000F010.Text = "ボタン2(&2)"
        Me.btn004LSR000F010.UseVisualStyleBackColor = True
        Me.btn004LSR000F010.Visible = False
        '
        'btn005LSR000F010
        '
        Me.btn005LSR000F010.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btn005LSR000F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn005LSR000F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn005LSR000F010.Location = New System.Drawing.Point(517, 2)
        Me.btn005LSR000F010.Margin = New System.Windows.Forms.Padding(3, 2, 0, 3)
        Me.btn005LSR000F010.Name = "btn005LSR000F010"
        Me.btn005LSR000F010.Size = New System.Drawing.Size(115, 30)
        Me.btn005LSR000F010.TabIndex = 3
        Me.btn005LSR000F010.Text = "ボタン3(&3)"
        Me.btn005LSR000F010.UseVisualStyleBackColor = True
        Me.btn005LSR000F010.Visible = False
        '
        'btn007LSR000F010
        '
        Me.btn007LSR000F010.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btn007LSR000F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn007LSR000F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn007LSR000F010.Location = New System.Drawing.Point(753, 2)
        Me.btn007LSR000F010.Margin = New System.Windows.Forms.Padding(3, 2, 3, 3)
        Me.btn007LSR000F010.Name = "btn007LSR000F010"
        Me.btn007LSR000F010.Size = New System.Drawing.Size(115, 30)
        Me.btn007LSR000F010.TabIndex = 5
        Me.btn007LSR000F010.Text = "ボタン5(&5)"
        Me.btn007LSR000F010.UseVisualStyleBackColor = True
        '
        'btn006LSR000F010
        '
        Me.btn006LSR000F010.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btn006LSR000F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn006LSR000F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn006LSR000F010.Location = New System.Drawing.Point(635, 2)
        Me.btn006LSR000F010.Margin = New System.Windows.Forms.Padding(3, 2, 0, 3)
        Me.btn006LSR000F010.Name = "btn006LSR000F010"
        Me.btn006LSR000F010.Size = New System.Drawing.Size(115, 30)
        Me.btn006LSR000F010.TabIndex = 4
        Me.btn006LSR000F010.Text = "ボタン4(&4)"
        Me.btn006LSR000F010.UseVisualStyleBackColor = True
        '
        'LSR000F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(874, 524)
        Me.Controls.Add(Me.pnl001LSR000F010)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "LSR000F010"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.Controls.SetChildIndex(Me.pnl001LSR000F010, 0)
        Me.pnl001LSR000F010.ResumeLayout(False)
        Me.pnl001LSR000F010.PerformLayout()
        CType(Me.pct008LSR000F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Protected WithEvents btn006LSR000F010 As System.Windows.Forms.Button
    Protected WithEvents btn003LSR000F010 As System.Windows.Forms.Button
    Protected WithEvents btn004LSR000F010 As System.Windows.Forms.Button
    Protected WithEvents btn005LSR000F010 As System.Windows.Forms.Button
    Protected WithEvents btn007LSR000F010 As System.Windows.Forms.Button
    Protected WithEvents lbl002LSR000F010 As System.Windows.Forms.Label
    Protected WithEvents pnl001LSR000F010 As System.Windows.Forms.Panel
    Protected WithEvents pct008LSR000F010 As System.Windows.Forms.PictureBox
End Class
