<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LSR000C010
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
        Me.tab001LSR000C010 = New System.Windows.Forms.TabControl()
        Me.SuspendLayout()
        '
        'tab001LSR000C010
        '
        Me.tab001LSR000C010.Location = New System.Drawing.Point(14, 15)
        Me.tab001LSR000C010.Name = "tab001LSR000C010"
        Me.tab001LSR000C010.SelectedIndex = 0
        Me.tab001LSR000C010.Size = New System.Drawing.Size(168, 158)
        Me.tab001LSR000C010.TabIndex = 0
        Me.tab001LSR000C010.TabStop = False
        '
        'LSR000C010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tab001LSR000C010)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "LSR000C010"
        Me.Size = New System.Drawing.Size(200, 188)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents tab001LSR000C010 As TabControl
End Class
