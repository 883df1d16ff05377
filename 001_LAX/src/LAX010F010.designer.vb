<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LAX010F010
    Inherits LAX.LAX000F010

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btn001LAX010F010 = New System.Windows.Forms.Button
        Me.pnl001LAX000F010.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn004LAX000F010
        '
        Me.btn004LAX000F010.Location = New System.Drawing.Point(220, 7)
        Me.btn004LAX000F010.Text = "終了" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F12)"
        '
        'lbl002LAX000F010
        '
        Me.lbl002LAX000F010.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lbl002LAX000F010.Size = New System.Drawing.Size(97, 35)
        Me.lbl002LAX000F010.Text = "補 助"
        '
        'pnl001LAX000F010
        '
        Me.pnl001LAX000F010.Size = New System.Drawing.Size(312, 55)
        '
        'btn001LAX010F010
        '
        Me.btn001LAX010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!)
        Me.btn001LAX010F010.Location = New System.Drawing.Point(30, 76)
        Me.btn001LAX010F010.Name = "btn001LAX010F010"
        Me.btn001LAX010F010.Size = New System.Drawing.Size(250, 50)
        Me.btn001LAX010F010.TabIndex = 3
        Me.btn001LAX010F010.Text = "貸出履歴削除"
        Me.btn001LAX010F010.UseVisualStyleBackColor = True
        '
        'LAX010F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.ClientSize = New System.Drawing.Size(315, 312)
        Me.Controls.Add(Me.btn001LAX010F010)
        Me.Name = "LAX010F010"
        Me.Text = "補助"
        Me.Title = "補 助"
        Me.Controls.SetChildIndex(Me.btn001LAX010F010, 0)
        Me.Controls.SetChildIndex(Me.pnl001LAX000F010, 0)
        Me.pnl001LAX000F010.ResumeLayout(False)
        Me.pnl001LAX000F010.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn001LAX010F010 As System.Windows.Forms.Button

End Class
