<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BCP000F010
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
        Me.pnl001BCP000F010 = New System.Windows.Forms.Panel()
        Me.lbl002BCP000F010 = New System.Windows.Forms.Label()
        Me.pct003BCP000F010 = New System.Windows.Forms.PictureBox()
        Me.btn004BCP000F010 = New System.Windows.Forms.Button()
        Me.pnl001BCP000F010.SuspendLayout()
        CType(Me.pct003BCP000F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnl001BCP000F010
        '
        Me.pnl001BCP000F010.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl001BCP000F010.BackColor = System.Drawing.Color.DarkRed
        Me.pnl001BCP000F010.Controls.Add(Me.lbl002BCP000F010)
        Me.pnl001BCP000F010.Controls.Add(Me.pct003BCP000F010)
        Me.pnl001BCP000F010.Controls.Add(Me.btn004BCP000F010)
        Me.pnl001BCP000F010.Location = New System.Drawing.Point(2, 1)
        Me.pnl001BCP000F010.Margin = New System.Windows.Forms.Padding(0)
        Me.pnl001BCP000F010.Name = "pnl001BCP000F010"
        Me.pnl001BCP000F010.Size = New System.Drawing.Size(871, 55)
        Me.pnl001BCP000F010.TabIndex = 0
        '
        'lbl002BCP000F010
        '
        Me.lbl002BCP000F010.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl002BCP000F010.AutoSize = True
        Me.lbl002BCP000F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl002BCP000F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl002BCP000F010.ForeColor = System.Drawing.Color.White
        Me.lbl002BCP000F010.Location = New System.Drawing.Point(11, 8)
        Me.lbl002BCP000F010.Margin = New System.Windows.Forms.Padding(7, 0, 7, 0)
        Me.lbl002BCP000F010.Name = "lbl002BCP000F010"
        Me.lbl002BCP000F010.Size = New System.Drawing.Size(145, 35)
        Me.lbl002BCP000F010.TabIndex = 0
        Me.lbl002BCP000F010.Text = "処理名称"
        Me.lbl002BCP000F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pct003BCP000F010
        '
        Me.pct003BCP000F010.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.pct003BCP000F010.BackColor = System.Drawing.Color.Black
        Me.pct003BCP000F010.Location = New System.Drawing.Point(14, 11)
        Me.pct003BCP000F010.Name = "pct003BCP000F010"
        Me.pct003BCP000F010.Size = New System.Drawing.Size(145, 35)
        Me.pct003BCP000F010.TabIndex = 6
        Me.pct003BCP000F010.TabStop = False
        '
        'btn004BCP000F010
        '
        Me.btn004BCP000F010.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn004BCP000F010.AutoSize = True
        Me.btn004BCP000F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn004BCP000F010.CausesValidation = False
        Me.btn004BCP000F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn004BCP000F010.Location = New System.Drawing.Point(778, 7)
        Me.btn004BCP000F010.Margin = New System.Windows.Forms.Padding(3, 7, 7, 3)
        Me.btn004BCP000F010.Name = "btn004BCP000F010"
        Me.btn004BCP000F010.Size = New System.Drawing.Size(85, 40)
        Me.btn004BCP000F010.TabIndex = 2
        Me.btn004BCP000F010.TabStop = False
        Me.btn004BCP000F010.Text = "閉じる" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F12)"
        Me.btn004BCP000F010.UseVisualStyleBackColor = True
        '
        'BCP000F010
        '
        Me.ClientSize = New System.Drawing.Size(874, 524)
        Me.Controls.Add(Me.pnl001BCP000F010)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "BCP000F010"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.Controls.SetChildIndex(Me.pnl001BCP000F010, 0)
        Me.pnl001BCP000F010.ResumeLayout(False)
        Me.pnl001BCP000F010.PerformLayout()
        CType(Me.pct003BCP000F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Protected WithEvents btn004BCP000F010 As System.Windows.Forms.Button
    Protected WithEvents lbl002BCP000F010 As System.Windows.Forms.Label
    Protected WithEvents pnl001BCP000F010 As System.Windows.Forms.Panel
    Friend WithEvents pct003BCP000F010 As System.Windows.Forms.PictureBox
End Class
