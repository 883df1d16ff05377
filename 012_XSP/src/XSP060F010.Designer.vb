<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XSP060F010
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
        Me.pnl001XSP060F010 = New System.Windows.Forms.Panel()
        Me.lbl002XSP060F010 = New System.Windows.Forms.Label()
        Me.btn003XSP060F010 = New System.Windows.Forms.Button()
        Me.btn004XSP060F010 = New System.Windows.Forms.Button()
        Me.btn005XSP060F010 = New System.Windows.Forms.Button()
        Me.lbl006XSP060F010 = New System.Windows.Forms.Label()
        Me.txt007XSP060F010 = New XCM.BT_TextBox()
        Me.pnl001XSP060F010.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnl001XSP060F010
        '
        Me.pnl001XSP060F010.BackColor = System.Drawing.Color.DarkRed
        Me.pnl001XSP060F010.Controls.Add(Me.lbl002XSP060F010)
        Me.pnl001XSP060F010.Controls.Add(Me.btn003XSP060F010)
        Me.pnl001XSP060F010.Controls.Add(Me.btn004XSP060F010)
        Me.pnl001XSP060F010.Controls.Add(Me.btn005XSP060F010)
        Me.pnl001XSP060F010.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl001XSP060F010.Location = New System.Drawing.Point(0, 0)
        Me.pnl001XSP060F010.Name = "pnl001XSP060F010"
        Me.pnl001XSP060F010.Size = New System.Drawing.Size(560, 35)
        Me.pnl001XSP060F010.TabIndex = 0
        '
        'lbl002XSP060F010
        '
        Me.lbl002XSP060F010.AutoSize = True
        Me.lbl002XSP060F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl002XSP060F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl002XSP060F010.ForeColor = System.Drawing.Color.White
        Me.lbl002XSP060F010.Location = New System.Drawing.Point(10, 3)
        Me.lbl002XSP060F010.Name = "lbl002XSP060F010"
        Me.lbl002XSP060F010.Size = New System.Drawing.Size(108, 26)
        Me.lbl002XSP060F010.TabIndex = 0
        Me.lbl002XSP060F010.Text = "タイトル"
        '
        'btn003XSP060F010
        '
        Me.btn003XSP060F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn003XSP060F010.Location = New System.Drawing.Point(206, 2)
        Me.btn003XSP060F010.Name = "btn003XSP060F010"
        Me.btn003XSP060F010.Size = New System.Drawing.Size(115, 30)
        Me.btn003XSP060F010.TabIndex = 1
        Me.btn003XSP060F010.TabStop = False
        Me.btn003XSP060F010.Text = "削除(F5)"
        Me.btn003XSP060F010.UseVisualStyleBackColor = True
        '
        'btn004XSP060F010
        '
        Me.btn004XSP060F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn004XSP060F010.Location = New System.Drawing.Point(324, 2)
        Me.btn004XSP060F010.Name = "btn004XSP060F010"
        Me.btn004XSP060F010.Size = New System.Drawing.Size(115, 30)
        Me.btn004XSP060F010.TabIndex = 2
        Me.btn004XSP060F010.TabStop = False
        Me.btn004XSP060F010.Text = "登録(F7)"
        Me.btn004XSP060F010.UseVisualStyleBackColor = True
        '
        'btn005XSP060F010
        '
        Me.btn005XSP060F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn005XSP060F010.Location = New System.Drawing.Point(442, 2)
        Me.btn005XSP060F010.Name = "btn005XSP060F010"
        Me.btn005XSP060F010.Size = New System.Drawing.Size(115, 30)
        Me.btn005XSP060F010.TabIndex = 3
        Me.btn005XSP060F010.TabStop = False
        Me.btn005XSP060F010.Text = "終了(F12)"
        Me.btn005XSP060F010.UseVisualStyleBackColor = True
        '
        'lbl006XSP060F010
        '
        Me.lbl006XSP060F010.Location = New System.Drawing.Point(12, 52)
        Me.lbl006XSP060F010.Name = "lbl006XSP060F010"
        Me.lbl006XSP060F010.Size = New System.Drawing.Size(80, 24)
        Me.lbl006XSP060F010.TabIndex = 1
        Me.lbl006XSP060F010.Text = "タイトル"
        Me.lbl006XSP060F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt007XSP060F010
        '
        Me.txt007XSP060F010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt007XSP060F010.Location = New System.Drawing.Point(94, 52)
        Me.txt007XSP060F010.MaxLength = 100
        Me.txt007XSP060F010.Name = "txt007XSP060F010"
        Me.txt007XSP060F010.Size = New System.Drawing.Size(454, 22)
        Me.txt007XSP060F010.TabIndex = 2
        '
        'XSP060F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 115)
        Me.Controls.Add(Me.pnl001XSP060F010)
        Me.Controls.Add(Me.lbl006XSP060F010)
        Me.Controls.Add(Me.txt007XSP060F010)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "XSP060F010"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "タイトル"
        Me.Controls.SetChildIndex(Me.pnl001XSP060F010, 0)
        Me.pnl001XSP060F010.ResumeLayout(False)
        Me.pnl001XSP060F010.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnl001XSP060F010 As System.Windows.Forms.Panel
    Friend WithEvents lbl002XSP060F010 As System.Windows.Forms.Label
    Friend WithEvents btn003XSP060F010 As System.Windows.Forms.Button
    Friend WithEvents btn004XSP060F010 As System.Windows.Forms.Button
    Friend WithEvents btn005XSP060F010 As System.Windows.Forms.Button
    Friend WithEvents lbl006XSP060F010 As System.Windows.Forms.Label
    Friend WithEvents txt007XSP060F010 As XCM.BT_TextBox
End Class
