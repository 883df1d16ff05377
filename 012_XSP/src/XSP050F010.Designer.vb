<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XSP050F010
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
        Me.pnl001XSP050F010 = New System.Windows.Forms.Panel()
        Me.lbl002XSP050F010 = New System.Windows.Forms.Label()
        Me.btn003XSP050F010 = New System.Windows.Forms.Button()
        Me.btn004XSP050F010 = New System.Windows.Forms.Button()
        Me.lbl005XSP050F010 = New System.Windows.Forms.Label()
        Me.txt006XSP050F010 = New XCM.BT_TextBox()
        Me.lbl007XSP050F010 = New System.Windows.Forms.Label()
        Me.txt008XSP050F010 = New XCM.BT_TextBox()
        Me.lbl009XSP050F010 = New System.Windows.Forms.Label()
        Me.txt010XSP050F010 = New XCM.BT_TextBox()
        Me.lbl011XSP050F010 = New System.Windows.Forms.Label()
        Me.txt012XSP050F010 = New XCM.BT_TextBox()
        Me.lbl013XSP050F010 = New System.Windows.Forms.Label()
        Me.txt014XSP050F010 = New XCM.BT_TextBox()
        Me.pnl001XSP050F010.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnl001XSP050F010
        '
        Me.pnl001XSP050F010.BackColor = System.Drawing.Color.DarkRed
        Me.pnl001XSP050F010.Controls.Add(Me.lbl002XSP050F010)
        Me.pnl001XSP050F010.Controls.Add(Me.btn003XSP050F010)
        Me.pnl001XSP050F010.Controls.Add(Me.btn004XSP050F010)
        Me.pnl001XSP050F010.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl001XSP050F010.Location = New System.Drawing.Point(0, 0)
        Me.pnl001XSP050F010.Name = "pnl001XSP050F010"
        Me.pnl001XSP050F010.Size = New System.Drawing.Size(600, 35)
        Me.pnl001XSP050F010.TabIndex = 0
        '
        'lbl002XSP050F010
        '
        Me.lbl002XSP050F010.AutoSize = True
        Me.lbl002XSP050F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl002XSP050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl002XSP050F010.ForeColor = System.Drawing.Color.White
        Me.lbl002XSP050F010.Location = New System.Drawing.Point(10, 3)
        Me.lbl002XSP050F010.Name = "lbl002XSP050F010"
        Me.lbl002XSP050F010.Size = New System.Drawing.Size(108, 26)
        Me.lbl002XSP050F010.TabIndex = 0
        Me.lbl002XSP050F010.Text = "頭書登録"
        '
        'btn003XSP050F010
        '
        Me.btn003XSP050F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn003XSP050F010.Location = New System.Drawing.Point(364, 2)
        Me.btn003XSP050F010.Name = "btn003XSP050F010"
        Me.btn003XSP050F010.Size = New System.Drawing.Size(115, 30)
        Me.btn003XSP050F010.TabIndex = 1
        Me.btn003XSP050F010.TabStop = False
        Me.btn003XSP050F010.Text = "登録(F7)"
        Me.btn003XSP050F010.UseVisualStyleBackColor = True
        '
        'btn004XSP050F010
        '
        Me.btn004XSP050F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn004XSP050F010.Location = New System.Drawing.Point(482, 2)
        Me.btn004XSP050F010.Name = "btn004XSP050F010"
        Me.btn004XSP050F010.Size = New System.Drawing.Size(115, 30)
        Me.btn004XSP050F010.TabIndex = 2
        Me.btn004XSP050F010.TabStop = False
        Me.btn004XSP050F010.Text = "終了(F12)"
        Me.btn004XSP050F010.UseVisualStyleBackColor = True
        '
        'lbl005XSP050F010
        '
        Me.lbl005XSP050F010.Location = New System.Drawing.Point(12, 52)
        Me.lbl005XSP050F010.Name = "lbl005XSP050F010"
        Me.lbl005XSP050F010.Size = New System.Drawing.Size(110, 24)
        Me.lbl005XSP050F010.TabIndex = 5
        Me.lbl005XSP050F010.Text = "上部コメント"
        Me.lbl005XSP050F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt006XSP050F010
        '
        Me.txt006XSP050F010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt006XSP050F010.Location = New System.Drawing.Point(124, 52)
        Me.txt006XSP050F010.MaxLength = 200
        Me.txt006XSP050F010.Name = "txt006XSP050F010"
        Me.txt006XSP050F010.Size = New System.Drawing.Size(464, 22)
        Me.txt006XSP050F010.TabIndex = 6
        '
        'lbl007XSP050F010
        '
        Me.lbl007XSP050F010.Location = New System.Drawing.Point(12, 84)
        Me.lbl007XSP050F010.Name = "lbl007XSP050F010"
        Me.lbl007XSP050F010.Size = New System.Drawing.Size(110, 24)
        Me.lbl007XSP050F010.TabIndex = 7
        Me.lbl007XSP050F010.Text = "左コメント"
        Me.lbl007XSP050F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt008XSP050F010
        '
        Me.txt008XSP050F010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt008XSP050F010.Location = New System.Drawing.Point(124, 84)
        Me.txt008XSP050F010.MaxLength = 200
        Me.txt008XSP050F010.Name = "txt008XSP050F010"
        Me.txt008XSP050F010.Size = New System.Drawing.Size(464, 22)
        Me.txt008XSP050F010.TabIndex = 8
        '
        'lbl009XSP050F010
        '
        Me.lbl009XSP050F010.Location = New System.Drawing.Point(12, 116)
        Me.lbl009XSP050F010.Name = "lbl009XSP050F010"
        Me.lbl009XSP050F010.Size = New System.Drawing.Size(110, 24)
        Me.lbl009XSP050F010.TabIndex = 9
        Me.lbl009XSP050F010.Text = "右コメント"
        Me.lbl009XSP050F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt010XSP050F010
        '
        Me.txt010XSP050F010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt010XSP050F010.Location = New System.Drawing.Point(124, 116)
        Me.txt010XSP050F010.MaxLength = 200
        Me.txt010XSP050F010.Name = "txt010XSP050F010"
        Me.txt010XSP050F010.Size = New System.Drawing.Size(464, 22)
        Me.txt010XSP050F010.TabIndex = 10
        '
        'lbl011XSP050F010
        '
        Me.lbl011XSP050F010.Location = New System.Drawing.Point(12, 148)
        Me.lbl011XSP050F010.Name = "lbl011XSP050F010"
        Me.lbl011XSP050F010.Size = New System.Drawing.Size(110, 24)
        Me.lbl011XSP050F010.TabIndex = 11
        Me.lbl011XSP050F010.Text = "コメント１"
        Me.lbl011XSP050F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt012XSP050F010
        '
        Me.txt012XSP050F010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt012XSP050F010.Location = New System.Drawing.Point(124, 148)
        Me.txt012XSP050F010.MaxLength = 200
        Me.txt012XSP050F010.Name = "txt012XSP050F010"
        Me.txt012XSP050F010.Size = New System.Drawing.Size(464, 22)
        Me.txt012XSP050F010.TabIndex = 12
        '
        'lbl013XSP050F010
        '
        Me.lbl013XSP050F010.Location = New System.Drawing.Point(12, 180)
        Me.lbl013XSP050F010.Name = "lbl013XSP050F010"
        Me.lbl013XSP050F010.Size = New System.Drawing.Size(110, 24)
        Me.lbl013XSP050F010.TabIndex = 13
        Me.lbl013XSP050F010.Text = "コメント２"
        Me.lbl013XSP050F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt014XSP050F010
        '
        Me.txt014XSP050F010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt014XSP050F010.Location = New System.Drawing.Point(124, 180)
        Me.txt014XSP050F010.MaxLength = 200
        Me.txt014XSP050F010.Name = "txt014XSP050F010"
        Me.txt014XSP050F010.Size = New System.Drawing.Size(464, 22)
        Me.txt014XSP050F010.TabIndex = 14
        '
        'XSP050F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 240)
        Me.Controls.Add(Me.pnl001XSP050F010)
        Me.Controls.Add(Me.lbl005XSP050F010)
        Me.Controls.Add(Me.txt006XSP050F010)
        Me.Controls.Add(Me.lbl007XSP050F010)
        Me.Controls.Add(Me.txt008XSP050F010)
        Me.Controls.Add(Me.lbl009XSP050F010)
        Me.Controls.Add(Me.txt010XSP050F010)
        Me.Controls.Add(Me.lbl011XSP050F010)
        Me.Controls.Add(Me.txt012XSP050F010)
        Me.Controls.Add(Me.lbl013XSP050F010)
        Me.Controls.Add(Me.txt014XSP050F010)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "XSP050F010"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "頭書登録"
        Me.Controls.SetChildIndex(Me.pnl001XSP050F010, 0)
        Me.pnl001XSP050F010.ResumeLayout(False)
        Me.pnl001XSP050F010.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnl001XSP050F010 As System.Windows.Forms.Panel
    Friend WithEvents lbl002XSP050F010 As System.Windows.Forms.Label
    Friend WithEvents btn003XSP050F010 As System.Windows.Forms.Button
    Friend WithEvents btn004XSP050F010 As System.Windows.Forms.Button
    Friend WithEvents lbl005XSP050F010 As System.Windows.Forms.Label
    Friend WithEvents txt006XSP050F010 As XCM.BT_TextBox
    Friend WithEvents lbl007XSP050F010 As System.Windows.Forms.Label
    Friend WithEvents txt008XSP050F010 As XCM.BT_TextBox
    Friend WithEvents lbl009XSP050F010 As System.Windows.Forms.Label
    Friend WithEvents txt010XSP050F010 As XCM.BT_TextBox
    Friend WithEvents lbl011XSP050F010 As System.Windows.Forms.Label
    Friend WithEvents txt012XSP050F010 As XCM.BT_TextBox
    Friend WithEvents lbl013XSP050F010 As System.Windows.Forms.Label
    Friend WithEvents txt014XSP050F010 As XCM.BT_TextBox
End Class
