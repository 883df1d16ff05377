<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XMS000F010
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
        Me.pnl001XMS000F010 = New System.Windows.Forms.Panel()
        Me.btn004XMS000F010 = New System.Windows.Forms.Button()
        Me.btn005XMS000F010 = New System.Windows.Forms.Button()
        Me.btn006XMS000F010 = New System.Windows.Forms.Button()
        Me.btn007XMS000F010 = New System.Windows.Forms.Button()
        Me.btn008XMS000F010 = New System.Windows.Forms.Button()
        Me.lbl002XMS000F010 = New System.Windows.Forms.Label()
        Me.pct003XMS000F010 = New System.Windows.Forms.PictureBox()
        Me.pnl001XMS000F010.SuspendLayout()
        CType(Me.pct003XMS000F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnl001XMS000F010
        '
        Me.pnl001XMS000F010.BackColor = System.Drawing.Color.DarkRed
        Me.pnl001XMS000F010.Controls.Add(Me.btn004XMS000F010)
        Me.pnl001XMS000F010.Controls.Add(Me.btn005XMS000F010)
        Me.pnl001XMS000F010.Controls.Add(Me.btn006XMS000F010)
        Me.pnl001XMS000F010.Controls.Add(Me.btn007XMS000F010)
        Me.pnl001XMS000F010.Controls.Add(Me.btn008XMS000F010)
        Me.pnl001XMS000F010.Controls.Add(Me.lbl002XMS000F010)
        Me.pnl001XMS000F010.Controls.Add(Me.pct003XMS000F010)
        Me.pnl001XMS000F010.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl001XMS000F010.Location = New System.Drawing.Point(0, 0)
        Me.pnl001XMS000F010.Name = "pnl001XMS000F010"
        Me.pnl001XMS000F010.Size = New System.Drawing.Size(790, 35)
        Me.pnl001XMS000F010.TabIndex = 100
        '
        'btn004XMS000F010
        '
        Me.btn004XMS000F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn004XMS000F010.Location = New System.Drawing.Point(200, 2)
        Me.btn004XMS000F010.Margin = New System.Windows.Forms.Padding(3, 2, 0, 3)
        Me.btn004XMS000F010.Name = "btn004XMS000F010"
        Me.btn004XMS000F010.Size = New System.Drawing.Size(115, 30)
        Me.btn004XMS000F010.TabIndex = 1
        Me.btn004XMS000F010.TabStop = False
        Me.btn004XMS000F010.Text = "ﾌﾟﾚﾋﾞｭｰ(&L)"
        Me.btn004XMS000F010.UseVisualStyleBackColor = True
        '
        'btn005XMS000F010
        '
        Me.btn005XMS000F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn005XMS000F010.Location = New System.Drawing.Point(318, 2)
        Me.btn005XMS000F010.Margin = New System.Windows.Forms.Padding(3, 2, 0, 3)
        Me.btn005XMS000F010.Name = "btn005XMS000F010"
        Me.btn005XMS000F010.Size = New System.Drawing.Size(115, 30)
        Me.btn005XMS000F010.TabIndex = 2
        Me.btn005XMS000F010.TabStop = False
        Me.btn005XMS000F010.Text = "印刷(&P)"
        Me.btn005XMS000F010.UseVisualStyleBackColor = True
        '
        'btn006XMS000F010
        '
        Me.btn006XMS000F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn006XMS000F010.Location = New System.Drawing.Point(436, 2)
        Me.btn006XMS000F010.Margin = New System.Windows.Forms.Padding(3, 2, 0, 3)
        Me.btn006XMS000F010.Name = "btn006XMS000F010"
        Me.btn006XMS000F010.Size = New System.Drawing.Size(115, 30)
        Me.btn006XMS000F010.TabIndex = 3
        Me.btn006XMS000F010.TabStop = False
        Me.btn006XMS000F010.Text = "保存(F7)"
        Me.btn006XMS000F010.UseVisualStyleBackColor = True
        '
        'btn007XMS000F010
        '
        Me.btn007XMS000F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn007XMS000F010.Location = New System.Drawing.Point(554, 2)
        Me.btn007XMS000F010.Margin = New System.Windows.Forms.Padding(3, 2, 0, 3)
        Me.btn007XMS000F010.Name = "btn007XMS000F010"
        Me.btn007XMS000F010.Size = New System.Drawing.Size(115, 30)
        Me.btn007XMS000F010.TabIndex = 4
        Me.btn007XMS000F010.TabStop = False
        Me.btn007XMS000F010.Text = "削除(F5)"
        Me.btn007XMS000F010.UseVisualStyleBackColor = True
        '
        'btn008XMS000F010
        '
        Me.btn008XMS000F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn008XMS000F010.Location = New System.Drawing.Point(672, 2)
        Me.btn008XMS000F010.Margin = New System.Windows.Forms.Padding(3, 2, 3, 3)
        Me.btn008XMS000F010.Name = "btn008XMS000F010"
        Me.btn008XMS000F010.Size = New System.Drawing.Size(115, 30)
        Me.btn008XMS000F010.TabIndex = 5
        Me.btn008XMS000F010.TabStop = False
        Me.btn008XMS000F010.Text = "閉じる(F12)"
        Me.btn008XMS000F010.UseVisualStyleBackColor = True
        '
        'lbl002XMS000F010
        '
        Me.lbl002XMS000F010.AutoSize = True
        Me.lbl002XMS000F010.BackColor = System.Drawing.Color.DarkRed
        Me.lbl002XMS000F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl002XMS000F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl002XMS000F010.ForeColor = System.Drawing.Color.White
        Me.lbl002XMS000F010.Location = New System.Drawing.Point(10, 3)
        Me.lbl002XMS000F010.Name = "lbl002XMS000F010"
        Me.lbl002XMS000F010.Size = New System.Drawing.Size(108, 26)
        Me.lbl002XMS000F010.TabIndex = 0
        Me.lbl002XMS000F010.Text = "処理名称"
        '
        'pct003XMS000F010
        '
        Me.pct003XMS000F010.BackColor = System.Drawing.SystemColors.ControlText
        Me.pct003XMS000F010.Location = New System.Drawing.Point(13, 6)
        Me.pct003XMS000F010.Name = "pct003XMS000F010"
        Me.pct003XMS000F010.Size = New System.Drawing.Size(108, 26)
        Me.pct003XMS000F010.TabIndex = 0
        Me.pct003XMS000F010.TabStop = False
        '
        'XMS000F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.ClientSize = New System.Drawing.Size(790, 414)
        Me.Controls.Add(Me.pnl001XMS000F010)
        Me.Name = "XMS000F010"
        Me.Text = "処理名称"
        Me.Controls.SetChildIndex(Me.pnl001XMS000F010, 0)
        Me.pnl001XMS000F010.ResumeLayout(False)
        Me.pnl001XMS000F010.PerformLayout()
        CType(Me.pct003XMS000F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    'ヘッダー部
    Public WithEvents pnl001XMS000F010 As System.Windows.Forms.Panel
    'タイトル
    Public WithEvents lbl002XMS000F010 As System.Windows.Forms.Label
    'タイトルの影
    Public WithEvents pct003XMS000F010 As System.Windows.Forms.PictureBox
    'ﾌﾟﾚﾋﾞｭｰ
    Public WithEvents btn004XMS000F010 As System.Windows.Forms.Button
    '印刷
    Public WithEvents btn005XMS000F010 As System.Windows.Forms.Button
    '保存(F7)
    Public WithEvents btn006XMS000F010 As System.Windows.Forms.Button
    '削除(F5)
    Public WithEvents btn007XMS000F010 As System.Windows.Forms.Button
    '閉じる(F12)
    Public WithEvents btn008XMS000F010 As System.Windows.Forms.Button
End Class
