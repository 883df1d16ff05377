<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LST000F010
    Inherits XCM.frmBase

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnl001LST000F010 = New System.Windows.Forms.Panel
        Me.btn008LST000F010 = New System.Windows.Forms.Button
        Me.btn007LST000F010 = New System.Windows.Forms.Button
        Me.btn006LST000F010 = New System.Windows.Forms.Button
        Me.lbl002LST000F010 = New System.Windows.Forms.Label
        Me.pct003LST000F010 = New System.Windows.Forms.PictureBox
        Me.btn004LST000F010 = New System.Windows.Forms.Button
        Me.btn005LST000F010 = New System.Windows.Forms.Button
        Me.pnl001LST000F010.SuspendLayout()
        CType(Me.pct003LST000F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnl001LST000F010
        '
        Me.pnl001LST000F010.BackColor = System.Drawing.Color.DarkRed
        Me.pnl001LST000F010.Controls.Add(Me.btn008LST000F010)
        Me.pnl001LST000F010.Controls.Add(Me.btn007LST000F010)
        Me.pnl001LST000F010.Controls.Add(Me.btn006LST000F010)
        Me.pnl001LST000F010.Controls.Add(Me.lbl002LST000F010)
        Me.pnl001LST000F010.Controls.Add(Me.pct003LST000F010)
        Me.pnl001LST000F010.Controls.Add(Me.btn004LST000F010)
        Me.pnl001LST000F010.Controls.Add(Me.btn005LST000F010)
        Me.pnl001LST000F010.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl001LST000F010.Location = New System.Drawing.Point(0, 0)
        Me.pnl001LST000F010.Name = "pnl001LST000F010"
        Me.pnl001LST000F010.Size = New System.Drawing.Size(1021, 35)
        Me.pnl001LST000F010.TabIndex = 0
        '
        'btn008LST000F010
        '
        Me.btn008LST000F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn008LST000F010.Location = New System.Drawing.Point(903, 2)
        Me.btn008LST000F010.Margin = New System.Windows.Forms.Padding(3, 2, 3, 3)
        Me.btn008LST000F010.Name = "btn008LST000F010"
        Me.btn008LST000F010.Size = New System.Drawing.Size(115, 30)
        Me.btn008LST000F010.TabIndex = 5
        Me.btn008LST000F010.TabStop = False
        Me.btn008LST000F010.Text = "終了(F12)"
        Me.btn008LST000F010.UseVisualStyleBackColor = True
        '
        'btn007LST000F010
        '
        Me.btn007LST000F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn007LST000F010.Location = New System.Drawing.Point(787, 2)
        Me.btn007LST000F010.Margin = New System.Windows.Forms.Padding(3, 2, 0, 3)
        Me.btn007LST000F010.Name = "btn007LST000F010"
        Me.btn007LST000F010.Size = New System.Drawing.Size(115, 30)
        Me.btn007LST000F010.TabIndex = 4
        Me.btn007LST000F010.TabStop = False
        Me.btn007LST000F010.Text = "CSV出力(&T)"
        Me.btn007LST000F010.UseVisualStyleBackColor = True
        '
        'btn006LST000F010
        '
        Me.btn006LST000F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn006LST000F010.Location = New System.Drawing.Point(670, 2)
        Me.btn006LST000F010.Margin = New System.Windows.Forms.Padding(3, 2, 0, 3)
        Me.btn006LST000F010.Name = "btn006LST000F010"
        Me.btn006LST000F010.Size = New System.Drawing.Size(115, 30)
        Me.btn006LST000F010.TabIndex = 3
        Me.btn006LST000F010.TabStop = False
        Me.btn006LST000F010.Text = "EXCEL(&E)"
        Me.btn006LST000F010.UseVisualStyleBackColor = True
        '
        'lbl002LST000F010
        '
        Me.lbl002LST000F010.AutoSize = True
        Me.lbl002LST000F010.BackColor = System.Drawing.Color.DarkRed
        Me.lbl002LST000F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl002LST000F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl002LST000F010.ForeColor = System.Drawing.Color.White
        Me.lbl002LST000F010.Location = New System.Drawing.Point(10, 3)
        Me.lbl002LST000F010.Name = "lbl002LST000F010"
        Me.lbl002LST000F010.Size = New System.Drawing.Size(108, 26)
        Me.lbl002LST000F010.TabIndex = 0
        Me.lbl002LST000F010.Text = "タイトル"
        '
        'pct003LST000F010
        '
        Me.pct003LST000F010.BackColor = System.Drawing.Color.Black
        Me.pct003LST000F010.Location = New System.Drawing.Point(13, 6)
        Me.pct003LST000F010.Margin = New System.Windows.Forms.Padding(3, 2, 3, 3)
        Me.pct003LST000F010.Name = "pct003LST000F010"
        Me.pct003LST000F010.Size = New System.Drawing.Size(108, 26)
        Me.pct003LST000F010.TabIndex = 2
        Me.pct003LST000F010.TabStop = False
        '
        'btn004LST000F010
        '
        Me.btn004LST000F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn004LST000F010.Location = New System.Drawing.Point(435, 2)
        Me.btn004LST000F010.Margin = New System.Windows.Forms.Padding(3, 2, 0, 3)
        Me.btn004LST000F010.Name = "btn004LST000F010"
        Me.btn004LST000F010.Size = New System.Drawing.Size(115, 30)
        Me.btn004LST000F010.TabIndex = 1
        Me.btn004LST000F010.TabStop = False
        Me.btn004LST000F010.Text = "ﾌﾟﾚﾋﾞｭｰ(&D)"
        Me.btn004LST000F010.UseVisualStyleBackColor = True
        '
        'btn005LST000F010
        '
        Me.btn005LST000F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn005LST000F010.Location = New System.Drawing.Point(553, 2)
        Me.btn005LST000F010.Margin = New System.Windows.Forms.Padding(3, 2, 0, 3)
        Me.btn005LST000F010.Name = "btn005LST000F010"
        Me.btn005LST000F010.Size = New System.Drawing.Size(115, 30)
        Me.btn005LST000F010.TabIndex = 2
        Me.btn005LST000F010.TabStop = False
        Me.btn005LST000F010.Text = "印刷(&P)"
        Me.btn005LST000F010.UseVisualStyleBackColor = True
        '
        'LST000F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.ClientSize = New System.Drawing.Size(1021, 571)
        Me.Controls.Add(Me.pnl001LST000F010)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "LST000F010"
        Me.Controls.SetChildIndex(Me.pnl001LST000F010, 0)
        Me.pnl001LST000F010.ResumeLayout(False)
        Me.pnl001LST000F010.PerformLayout()
        CType(Me.pct003LST000F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pct003LST000F010 As System.Windows.Forms.PictureBox
    Public WithEvents btn005LST000F010 As System.Windows.Forms.Button
    Public WithEvents btn004LST000F010 As System.Windows.Forms.Button
    Public WithEvents lbl002LST000F010 As System.Windows.Forms.Label
    Public WithEvents pnl001LST000F010 As System.Windows.Forms.Panel
    Public WithEvents btn008LST000F010 As System.Windows.Forms.Button
    Public WithEvents btn007LST000F010 As System.Windows.Forms.Button
    Public WithEvents btn006LST000F010 As System.Windows.Forms.Button
End Class
