<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XSP170F010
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
        Me.pnl001XSP170F010 = New System.Windows.Forms.Panel()
        Me.lbl002XSP170F010 = New System.Windows.Forms.Label()
        Me.btn003XSP170F010 = New System.Windows.Forms.Button()
        Me.btn004XSP170F010 = New System.Windows.Forms.Button()
        Me.lbl005XSP170F010 = New System.Windows.Forms.Label()
        Me.txt006XSP170F010 = New XCM.BT_TextBox()
        Me.btn007XSP170F010 = New System.Windows.Forms.Button()
        Me.lbl008XSP170F010 = New System.Windows.Forms.Label()
        Me.pnl001XSP170F010.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnl001XSP170F010
        '
        Me.pnl001XSP170F010.BackColor = System.Drawing.Color.DarkRed
        Me.pnl001XSP170F010.Controls.Add(Me.lbl002XSP170F010)
        Me.pnl001XSP170F010.Controls.Add(Me.btn003XSP170F010)
        Me.pnl001XSP170F010.Controls.Add(Me.btn004XSP170F010)
        Me.pnl001XSP170F010.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl001XSP170F010.Location = New System.Drawing.Point(0, 0)
        Me.pnl001XSP170F010.Name = "pnl001XSP170F010"
        Me.pnl001XSP170F010.Size = New System.Drawing.Size(480, 35)
        Me.pnl001XSP170F010.TabIndex = 0
        '
        'lbl002XSP170F010
        '
        Me.lbl002XSP170F010.AutoSize = True
        Me.lbl002XSP170F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl002XSP170F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl002XSP170F010.ForeColor = System.Drawing.Color.White
        Me.lbl002XSP170F010.Location = New System.Drawing.Point(10, 3)
        Me.lbl002XSP170F010.Name = "lbl002XSP170F010"
        Me.lbl002XSP170F010.Size = New System.Drawing.Size(108, 26)
        Me.lbl002XSP170F010.TabIndex = 0
        Me.lbl002XSP170F010.Text = "患者選択"
        '
        'btn003XSP170F010
        '
        Me.btn003XSP170F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn003XSP170F010.Location = New System.Drawing.Point(244, 2)
        Me.btn003XSP170F010.Name = "btn003XSP170F010"
        Me.btn003XSP170F010.Size = New System.Drawing.Size(115, 30)
        Me.btn003XSP170F010.TabIndex = 1
        Me.btn003XSP170F010.TabStop = False
        Me.btn003XSP170F010.Text = "確定(F7)"
        Me.btn003XSP170F010.UseVisualStyleBackColor = True
        '
        'btn004XSP170F010
        '
        Me.btn004XSP170F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn004XSP170F010.Location = New System.Drawing.Point(362, 2)
        Me.btn004XSP170F010.Name = "btn004XSP170F010"
        Me.btn004XSP170F010.Size = New System.Drawing.Size(115, 30)
        Me.btn004XSP170F010.TabIndex = 2
        Me.btn004XSP170F010.TabStop = False
        Me.btn004XSP170F010.Text = "終了(F12)"
        Me.btn004XSP170F010.UseVisualStyleBackColor = True
        '
        'lbl005XSP170F010
        '
        Me.lbl005XSP170F010.Location = New System.Drawing.Point(12, 52)
        Me.lbl005XSP170F010.Name = "lbl005XSP170F010"
        Me.lbl005XSP170F010.Size = New System.Drawing.Size(90, 24)
        Me.lbl005XSP170F010.TabIndex = 1
        Me.lbl005XSP170F010.Text = "患者番号"
        Me.lbl005XSP170F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt006XSP170F010
        '
        Me.txt006XSP170F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt006XSP170F010.Location = New System.Drawing.Point(104, 52)
        Me.txt006XSP170F010.MaxLength = 20
        Me.txt006XSP170F010.Name = "txt006XSP170F010"
        Me.txt006XSP170F010.Size = New System.Drawing.Size(180, 22)
        Me.txt006XSP170F010.TabIndex = 2
        '
        'btn007XSP170F010
        '
        Me.btn007XSP170F010.Location = New System.Drawing.Point(292, 49)
        Me.btn007XSP170F010.Name = "btn007XSP170F010"
        Me.btn007XSP170F010.Size = New System.Drawing.Size(106, 30)
        Me.btn007XSP170F010.TabIndex = 3
        Me.btn007XSP170F010.Text = "検索(F1)"
        Me.btn007XSP170F010.UseVisualStyleBackColor = True
        '
        'lbl008XSP170F010
        '
        Me.lbl008XSP170F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl008XSP170F010.Location = New System.Drawing.Point(104, 84)
        Me.lbl008XSP170F010.Name = "lbl008XSP170F010"
        Me.lbl008XSP170F010.Size = New System.Drawing.Size(294, 24)
        Me.lbl008XSP170F010.TabIndex = 4
        Me.lbl008XSP170F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'XSP170F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 150)
        Me.Controls.Add(Me.pnl001XSP170F010)
        Me.Controls.Add(Me.lbl005XSP170F010)
        Me.Controls.Add(Me.txt006XSP170F010)
        Me.Controls.Add(Me.btn007XSP170F010)
        Me.Controls.Add(Me.lbl008XSP170F010)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "XSP170F010"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "患者選択"
        Me.Controls.SetChildIndex(Me.pnl001XSP170F010, 0)
        Me.pnl001XSP170F010.ResumeLayout(False)
        Me.pnl001XSP170F010.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnl001XSP170F010 As System.Windows.Forms.Panel
    Friend WithEvents lbl002XSP170F010 As System.Windows.Forms.Label
    Friend WithEvents btn003XSP170F010 As System.Windows.Forms.Button
    Friend WithEvents btn004XSP170F010 As System.Windows.Forms.Button
    Friend WithEvents lbl005XSP170F010 As System.Windows.Forms.Label
    Friend WithEvents txt006XSP170F010 As XCM.BT_TextBox
    Friend WithEvents btn007XSP170F010 As System.Windows.Forms.Button
    Friend WithEvents lbl008XSP170F010 As System.Windows.Forms.Label
End Class
