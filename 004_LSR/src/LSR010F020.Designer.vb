<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LSR010F020
    Inherits LSR000F010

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
        Me.lst001LSR010F020 = New System.Windows.Forms.ListBox()
        Me.pnl001LSR000F010.SuspendLayout()
        CType(Me.pct008LSR000F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn006LSR000F010
        '
        Me.btn006LSR000F010.Location = New System.Drawing.Point(633, 7)
        Me.btn006LSR000F010.TabStop = False
        Me.btn006LSR000F010.Text = "検索条件" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "復元"
        '
        'btn003LSR000F010
        '
        Me.btn003LSR000F010.Location = New System.Drawing.Point(95, 5)
        Me.btn003LSR000F010.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        '
        'btn004LSR000F010
        '
        Me.btn004LSR000F010.Location = New System.Drawing.Point(190, 5)
        Me.btn004LSR000F010.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        '
        'btn005LSR000F010
        '
        Me.btn005LSR000F010.Location = New System.Drawing.Point(285, 5)
        Me.btn005LSR000F010.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        '
        'btn007LSR000F010
        '
        Me.btn007LSR000F010.Location = New System.Drawing.Point(724, 7)
        Me.btn007LSR000F010.TabStop = False
        Me.btn007LSR000F010.Text = "閉じる" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F12)"
        '
        'lbl002LSR000F010
        '
        Me.lbl002LSR000F010.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lbl002LSR000F010.Size = New System.Drawing.Size(193, 35)
        Me.lbl002LSR000F010.Text = "検 索 条 件"
        '
        'pnl001LSR000F010
        '
        Me.pnl001LSR000F010.Size = New System.Drawing.Size(816, 55)
        '
        'pct008LSR000F010
        '
        Me.pct008LSR000F010.Location = New System.Drawing.Point(14, 11)
        Me.pct008LSR000F010.Size = New System.Drawing.Size(193, 35)
        '
        'lst001LSR010F020
        '
        Me.lst001LSR010F020.FormattingEnabled = True
        Me.lst001LSR010F020.HorizontalScrollbar = True
        Me.lst001LSR010F020.ItemHeight = 15
        Me.lst001LSR010F020.Location = New System.Drawing.Point(2, 59)
        Me.lst001LSR010F020.Name = "lst001LSR010F020"
        Me.lst001LSR010F020.Size = New System.Drawing.Size(815, 469)
        Me.lst001LSR010F020.TabIndex = 1
        '
        'LSR010F020
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(821, 559)
        Me.Controls.Add(Me.lst001LSR010F020)
        Me.Name = "LSR010F020"
        Me.Text = "検索条件"
        Me.Title = "検 索 条 件"
        Me.Controls.SetChildIndex(Me.lst001LSR010F020, 0)
        Me.Controls.SetChildIndex(Me.pnl001LSR000F010, 0)
        Me.pnl001LSR000F010.ResumeLayout(False)
        Me.pnl001LSR000F010.PerformLayout()
        CType(Me.pct008LSR000F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lst001LSR010F020 As System.Windows.Forms.ListBox
End Class
