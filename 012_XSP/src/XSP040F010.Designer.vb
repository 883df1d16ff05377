<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XSP040F010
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
        Me.pnl001XSP040F010 = New System.Windows.Forms.Panel()
        Me.lbl002XSP040F010 = New System.Windows.Forms.Label()
        Me.btn003XSP040F010 = New System.Windows.Forms.Button()
        Me.btn004XSP040F010 = New System.Windows.Forms.Button()
        Me.btn005XSP040F010 = New System.Windows.Forms.Button()
        Me.clb006XSP040F010 = New System.Windows.Forms.CheckedListBox()
        Me.btn007XSP040F010 = New System.Windows.Forms.Button()
        Me.btn008XSP040F010 = New System.Windows.Forms.Button()
        Me.pnl001XSP040F010.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnl001XSP040F010
        '
        Me.pnl001XSP040F010.BackColor = System.Drawing.Color.DarkRed
        Me.pnl001XSP040F010.Controls.Add(Me.lbl002XSP040F010)
        Me.pnl001XSP040F010.Controls.Add(Me.btn003XSP040F010)
        Me.pnl001XSP040F010.Controls.Add(Me.btn004XSP040F010)
        Me.pnl001XSP040F010.Controls.Add(Me.btn005XSP040F010)
        Me.pnl001XSP040F010.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl001XSP040F010.Location = New System.Drawing.Point(0, 0)
        Me.pnl001XSP040F010.Name = "pnl001XSP040F010"
        Me.pnl001XSP040F010.Size = New System.Drawing.Size(500, 35)
        Me.pnl001XSP040F010.TabIndex = 0
        '
        'lbl002XSP040F010
        '
        Me.lbl002XSP040F010.AutoSize = True
        Me.lbl002XSP040F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl002XSP040F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl002XSP040F010.ForeColor = System.Drawing.Color.White
        Me.lbl002XSP040F010.Location = New System.Drawing.Point(10, 3)
        Me.lbl002XSP040F010.Name = "lbl002XSP040F010"
        Me.lbl002XSP040F010.Size = New System.Drawing.Size(108, 26)
        Me.lbl002XSP040F010.TabIndex = 0
        Me.lbl002XSP040F010.Text = "表示項目"
        '
        'btn003XSP040F010
        '
        Me.btn003XSP040F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn003XSP040F010.Location = New System.Drawing.Point(146, 2)
        Me.btn003XSP040F010.Name = "btn003XSP040F010"
        Me.btn003XSP040F010.Size = New System.Drawing.Size(115, 30)
        Me.btn003XSP040F010.TabIndex = 1
        Me.btn003XSP040F010.TabStop = False
        Me.btn003XSP040F010.Text = "既定値(F3)"
        Me.btn003XSP040F010.UseVisualStyleBackColor = True
        '
        'btn004XSP040F010
        '
        Me.btn004XSP040F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn004XSP040F010.Location = New System.Drawing.Point(264, 2)
        Me.btn004XSP040F010.Name = "btn004XSP040F010"
        Me.btn004XSP040F010.Size = New System.Drawing.Size(115, 30)
        Me.btn004XSP040F010.TabIndex = 2
        Me.btn004XSP040F010.TabStop = False
        Me.btn004XSP040F010.Text = "確定(F7)"
        Me.btn004XSP040F010.UseVisualStyleBackColor = True
        '
        'btn005XSP040F010
        '
        Me.btn005XSP040F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn005XSP040F010.Location = New System.Drawing.Point(382, 2)
        Me.btn005XSP040F010.Name = "btn005XSP040F010"
        Me.btn005XSP040F010.Size = New System.Drawing.Size(115, 30)
        Me.btn005XSP040F010.TabIndex = 3
        Me.btn005XSP040F010.TabStop = False
        Me.btn005XSP040F010.Text = "終了(F12)"
        Me.btn005XSP040F010.UseVisualStyleBackColor = True
        '
        'clb006XSP040F010
        '
        Me.clb006XSP040F010.CheckOnClick = True
        Me.clb006XSP040F010.IntegralHeight = False
        Me.clb006XSP040F010.Location = New System.Drawing.Point(12, 46)
        Me.clb006XSP040F010.Name = "clb006XSP040F010"
        Me.clb006XSP040F010.Size = New System.Drawing.Size(360, 330)
        Me.clb006XSP040F010.TabIndex = 1
        '
        'btn007XSP040F010
        '
        Me.btn007XSP040F010.Location = New System.Drawing.Point(384, 46)
        Me.btn007XSP040F010.Name = "btn007XSP040F010"
        Me.btn007XSP040F010.Size = New System.Drawing.Size(104, 30)
        Me.btn007XSP040F010.TabIndex = 2
        Me.btn007XSP040F010.Text = "上へ"
        Me.btn007XSP040F010.UseVisualStyleBackColor = True
        '
        'btn008XSP040F010
        '
        Me.btn008XSP040F010.Location = New System.Drawing.Point(384, 82)
        Me.btn008XSP040F010.Name = "btn008XSP040F010"
        Me.btn008XSP040F010.Size = New System.Drawing.Size(104, 30)
        Me.btn008XSP040F010.TabIndex = 3
        Me.btn008XSP040F010.Text = "下へ"
        Me.btn008XSP040F010.UseVisualStyleBackColor = True
        '
        'XSP040F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(500, 410)
        Me.Controls.Add(Me.pnl001XSP040F010)
        Me.Controls.Add(Me.clb006XSP040F010)
        Me.Controls.Add(Me.btn007XSP040F010)
        Me.Controls.Add(Me.btn008XSP040F010)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "XSP040F010"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "表示項目"
        Me.Controls.SetChildIndex(Me.pnl001XSP040F010, 0)
        Me.pnl001XSP040F010.ResumeLayout(False)
        Me.pnl001XSP040F010.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnl001XSP040F010 As System.Windows.Forms.Panel
    Friend WithEvents lbl002XSP040F010 As System.Windows.Forms.Label
    Friend WithEvents btn003XSP040F010 As System.Windows.Forms.Button
    Friend WithEvents btn004XSP040F010 As System.Windows.Forms.Button
    Friend WithEvents btn005XSP040F010 As System.Windows.Forms.Button
    Friend WithEvents clb006XSP040F010 As System.Windows.Forms.CheckedListBox
    Friend WithEvents btn007XSP040F010 As System.Windows.Forms.Button
    Friend WithEvents btn008XSP040F010 As System.Windows.Forms.Button
End Class
