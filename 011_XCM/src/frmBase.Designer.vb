<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBase
    Inherits System.Windows.Forms.Form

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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.sst001frmBase = New System.Windows.Forms.StatusStrip()
        Me.tsl002frmBase = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tpb003frmBase = New System.Windows.Forms.ToolStripProgressBar()
        Me.sst001frmBase.SuspendLayout()
        Me.SuspendLayout()
        '
        'sst001frmBase
        '
        Me.sst001frmBase.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsl002frmBase, Me.tpb003frmBase})
        Me.sst001frmBase.Location = New System.Drawing.Point(0, 240)
        Me.sst001frmBase.Name = "sst001frmBase"
        Me.sst001frmBase.Size = New System.Drawing.Size(284, 22)
        Me.sst001frmBase.SizingGrip = False
        Me.sst001frmBase.TabIndex = 9999
        '
        'tsl002frmBase
        '
        Me.tsl002frmBase.Name = "tsl002frmBase"
        Me.tsl002frmBase.Size = New System.Drawing.Size(269, 17)
        Me.tsl002frmBase.Spring = True
        Me.tsl002frmBase.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tpb003frmBase
        '
        Me.tpb003frmBase.Name = "tpb003frmBase"
        Me.tpb003frmBase.Size = New System.Drawing.Size(100, 16)
        Me.tpb003frmBase.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.tpb003frmBase.Visible = False
        '
        'frmBase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 262)
        Me.Controls.Add(Me.sst001frmBase)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "frmBase"
        Me.sst001frmBase.ResumeLayout(False)
        Me.sst001frmBase.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    'ステータスバー
    Protected Friend WithEvents sst001frmBase As System.Windows.Forms.StatusStrip
    'ステータスバーのメッセージ
    Protected Friend WithEvents tsl002frmBase As System.Windows.Forms.ToolStripStatusLabel
    'ステータスバーの処理中表示
    Protected Friend WithEvents tpb003frmBase As System.Windows.Forms.ToolStripProgressBar

End Class
