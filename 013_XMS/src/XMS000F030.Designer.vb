<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XMS000F030
    Inherits XMS.XMS000F020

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
        Me.btn001XMS000F030 = New System.Windows.Forms.Button()
        Me.btn002XMS000F030 = New System.Windows.Forms.Button()
        Me.pnl001XMS000F010.SuspendLayout()
        CType(Me.pct003XMS000F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn001XMS000F030
        '
        Me.btn001XMS000F030.BackColor = System.Drawing.SystemColors.Control
        Me.btn001XMS000F030.Location = New System.Drawing.Point(595, 100)
        Me.btn001XMS000F030.Name = "btn001XMS000F030"
        Me.btn001XMS000F030.Size = New System.Drawing.Size(90, 26)
        Me.btn001XMS000F030.TabIndex = 80
        Me.btn001XMS000F030.Text = "検索"
        Me.btn001XMS000F030.UseVisualStyleBackColor = True
        '
        'btn002XMS000F030
        '
        Me.btn002XMS000F030.BackColor = System.Drawing.SystemColors.Control
        Me.btn002XMS000F030.Location = New System.Drawing.Point(690, 100)
        Me.btn002XMS000F030.Name = "btn002XMS000F030"
        Me.btn002XMS000F030.Size = New System.Drawing.Size(90, 26)
        Me.btn002XMS000F030.TabIndex = 81
        Me.btn002XMS000F030.Text = "クリア"
        Me.btn002XMS000F030.UseVisualStyleBackColor = True
        '
        'XMS000F030
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.ClientSize = New System.Drawing.Size(790, 600)
        Me.Controls.Add(Me.btn001XMS000F030)
        Me.Controls.Add(Me.btn002XMS000F030)
        Me.Name = "XMS000F030"
        Me.Controls.SetChildIndex(Me.pnl001XMS000F010, 0)
        Me.Controls.SetChildIndex(Me.btn001XMS000F030, 0)
        Me.Controls.SetChildIndex(Me.btn002XMS000F030, 0)
        Me.pnl001XMS000F010.ResumeLayout(False)
        Me.pnl001XMS000F010.PerformLayout()
        CType(Me.pct003XMS000F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    '検索（検索キーで一覧を絞り込む）
    Public WithEvents btn001XMS000F030 As System.Windows.Forms.Button
    'クリア（新規入力状態）
    Public WithEvents btn002XMS000F030 As System.Windows.Forms.Button
End Class
