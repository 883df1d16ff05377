<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MAX010F010
    Inherits MAX000F010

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

    'भयभयभय  編集時の留意点  भयभयभय
    'Windows フォーム デザイナを使用して編集できます。  
    'コード エディタを使って編集しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btn001MAX010F010 = New System.Windows.Forms.Button()
        Me.btn002MAX010F010 = New System.Windows.Forms.Button()
        Me.btn003MAX010F010 = New System.Windows.Forms.Button()
        Me.btn004MAX010F010 = New System.Windows.Forms.Button()
        Me.btn005MAX010F010 = New System.Windows.Forms.Button()
        Me.btn006MAX010F010 = New System.Windows.Forms.Button()
        Me.btn007MAX010F010 = New System.Windows.Forms.Button()
        Me.btn008MAX010F010 = New System.Windows.Forms.Button()
        Me.btn009MAX010F010 = New System.Windows.Forms.Button()
        Me.pnl001MAX000F010.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn005MAX000F010
        '
        Me.btn005MAX000F010.Location = New System.Drawing.Point(402, 8)
        Me.btn005MAX000F010.Visible = False
        '
        'btn004MAX000F010
        '
        Me.btn004MAX000F010.Location = New System.Drawing.Point(495, 8)
        Me.btn004MAX000F010.Text = "終了" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F12)"
        '
        'lbl002MAX000F010
        '
        Me.lbl002MAX000F010.Size = New System.Drawing.Size(97, 35)
        Me.lbl002MAX000F010.Text = "補 助"
        '
        'pnl001MAX000F010
        '
        Me.pnl001MAX000F010.Size = New System.Drawing.Size(590, 55)
        '
        'btn001MAX010F010
        '
        Me.btn001MAX010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn001MAX010F010.Location = New System.Drawing.Point(44, 100)
        Me.btn001MAX010F010.Name = "btn001MAX010F010"
        Me.btn001MAX010F010.Size = New System.Drawing.Size(250, 50)
        Me.btn001MAX010F010.TabIndex = 0
        Me.btn001MAX010F010.Text = "未入力チェック"
        Me.btn001MAX010F010.UseVisualStyleBackColor = True
        '
        'btn002MAX010F010
        '
        Me.btn002MAX010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn002MAX010F010.Location = New System.Drawing.Point(300, 100)
        Me.btn002MAX010F010.Name = "btn002MAX010F010"
        Me.btn002MAX010F010.Size = New System.Drawing.Size(250, 50)
        Me.btn002MAX010F010.TabIndex = 1
        Me.btn002MAX010F010.Text = "論理チェック"
        Me.btn002MAX010F010.UseVisualStyleBackColor = True
        '
        'btn003MAX010F010
        '
        Me.btn003MAX010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn003MAX010F010.Location = New System.Drawing.Point(44, 156)
        Me.btn003MAX010F010.Name = "btn003MAX010F010"
        Me.btn003MAX010F010.Size = New System.Drawing.Size(250, 50)
        Me.btn003MAX010F010.TabIndex = 2
        Me.btn003MAX010F010.Text = "貸出履歴削除"
        Me.btn003MAX010F010.UseVisualStyleBackColor = True
        '
        'btn004MAX010F010
        '
        Me.btn004MAX010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn004MAX010F010.Location = New System.Drawing.Point(44, 324)
        Me.btn004MAX010F010.Name = "btn004MAX010F010"
        Me.btn004MAX010F010.Size = New System.Drawing.Size(250, 50)
        Me.btn004MAX010F010.TabIndex = 8
        Me.btn004MAX010F010.Text = "矛盾データ削除"
        Me.btn004MAX010F010.UseVisualStyleBackColor = True
        '
        'btn005MAX010F010
        '
        Me.btn005MAX010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn005MAX010F010.Location = New System.Drawing.Point(300, 156)
        Me.btn005MAX010F010.Name = "btn005MAX010F010"
        Me.btn005MAX010F010.Size = New System.Drawing.Size(250, 50)
        Me.btn005MAX010F010.TabIndex = 3
        Me.btn005MAX010F010.Text = "医療費明細削除"
        Me.btn005MAX010F010.UseVisualStyleBackColor = True
        '
        'btn006MAX010F010
        '
        Me.btn006MAX010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn006MAX010F010.Location = New System.Drawing.Point(44, 212)
        Me.btn006MAX010F010.Name = "btn006MAX010F010"
        Me.btn006MAX010F010.Size = New System.Drawing.Size(250, 50)
        Me.btn006MAX010F010.TabIndex = 4
        Me.btn006MAX010F010.Text = "診療圏変更"
        Me.btn006MAX010F010.UseVisualStyleBackColor = True
        '
        'btn007MAX010F010
        '
        Me.btn007MAX010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn007MAX010F010.Location = New System.Drawing.Point(44, 268)
        Me.btn007MAX010F010.Name = "btn007MAX010F010"
        Me.btn007MAX010F010.Size = New System.Drawing.Size(250, 50)
        Me.btn007MAX010F010.TabIndex = 6
        Me.btn007MAX010F010.Text = "患者番号変更"
        Me.btn007MAX010F010.UseVisualStyleBackColor = True
        '
        'btn008MAX010F010
        '
        Me.btn008MAX010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn008MAX010F010.Location = New System.Drawing.Point(300, 268)
        Me.btn008MAX010F010.Name = "btn008MAX010F010"
        Me.btn008MAX010F010.Size = New System.Drawing.Size(250, 50)
        Me.btn008MAX010F010.TabIndex = 7
        Me.btn008MAX010F010.Text = "患者番号統合"
        Me.btn008MAX010F010.UseVisualStyleBackColor = True
        '
        'btn009MAX010F010
        '
        Me.btn009MAX010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn009MAX010F010.Location = New System.Drawing.Point(300, 212)
        Me.btn009MAX010F010.Name = "btn009MAX010F010"
        Me.btn009MAX010F010.Size = New System.Drawing.Size(250, 50)
        Me.btn009MAX010F010.TabIndex = 5
        Me.btn009MAX010F010.Text = "職員変更"
        Me.btn009MAX010F010.UseVisualStyleBackColor = True
        '
        'MAX010F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.ClientSize = New System.Drawing.Size(594, 425)
        Me.Controls.Add(Me.btn009MAX010F010)
        Me.Controls.Add(Me.btn008MAX010F010)
        Me.Controls.Add(Me.btn007MAX010F010)
        Me.Controls.Add(Me.btn006MAX010F010)
        Me.Controls.Add(Me.btn005MAX010F010)
        Me.Controls.Add(Me.btn004MAX010F010)
        Me.Controls.Add(Me.btn003MAX010F010)
        Me.Controls.Add(Me.btn002MAX010F010)
        Me.Controls.Add(Me.btn001MAX010F010)
        Me.Name = "MAX010F010"
        Me.Text = "補助"
        Me.Title = "補 助"
        Me.Controls.SetChildIndex(Me.btn001MAX010F010, 0)
        Me.Controls.SetChildIndex(Me.pnl001MAX000F010, 0)
        Me.Controls.SetChildIndex(Me.btn002MAX010F010, 0)
        Me.Controls.SetChildIndex(Me.btn003MAX010F010, 0)
        Me.Controls.SetChildIndex(Me.btn004MAX010F010, 0)
        Me.Controls.SetChildIndex(Me.btn005MAX010F010, 0)
        Me.Controls.SetChildIndex(Me.btn006MAX010F010, 0)
        Me.Controls.SetChildIndex(Me.btn007MAX010F010, 0)
        Me.Controls.SetChildIndex(Me.btn008MAX010F010, 0)
        Me.Controls.SetChildIndex(Me.btn009MAX010F010, 0)
        Me.pnl001MAX000F010.ResumeLayout(False)
        Me.pnl001MAX000F010.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn001MAX010F010 As System.Windows.Forms.Button
    Friend WithEvents btn002MAX010F010 As System.Windows.Forms.Button
    Friend WithEvents btn003MAX010F010 As System.Windows.Forms.Button
    Friend WithEvents btn004MAX010F010 As System.Windows.Forms.Button
    Friend WithEvents btn005MAX010F010 As System.Windows.Forms.Button
    Friend WithEvents btn006MAX010F010 As System.Windows.Forms.Button
    Friend WithEvents btn007MAX010F010 As System.Windows.Forms.Button
    Friend WithEvents btn008MAX010F010 As System.Windows.Forms.Button
    Friend WithEvents btn009MAX010F010 As System.Windows.Forms.Button
End Class
