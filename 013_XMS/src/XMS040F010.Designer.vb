<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XMS040F010
    Inherits XMS.XMS000F010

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
        Me.lbl001XMS040F010 = New System.Windows.Forms.Label
        Me.txt002XMS040F010 = New XCM.BT_TextBox
        Me.pnl001XMS000F010.SuspendLayout()
        CType(Me.pct003XMS000F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn004XMS000F010
        '
        Me.btn004XMS000F010.Visible = False
        '
        'btn005XMS000F010
        '
        Me.btn005XMS000F010.Visible = False
        '
        'btn006XMS000F010
        '
        Me.btn006XMS000F010.Location = New System.Drawing.Point(554, 2)
        '
        'btn007XMS000F010
        '
        Me.btn007XMS000F010.Visible = False
        '
        'lbl002XMS000F010
        '
        Me.lbl002XMS000F010.Text = "病 院 名"
        '
        'lbl001XMS040F010
        '
        Me.lbl001XMS040F010.AutoSize = True
        Me.lbl001XMS040F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl001XMS040F010.Location = New System.Drawing.Point(40, 73)
        Me.lbl001XMS040F010.Name = "lbl001XMS040F010"
        Me.lbl001XMS040F010.Size = New System.Drawing.Size(55, 15)
        Me.lbl001XMS040F010.TabIndex = 0
        Me.lbl001XMS040F010.Text = "病院名"
        '
        'txt002XMS040F010
        '
        Me.txt002XMS040F010.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt002XMS040F010.Location = New System.Drawing.Point(120, 70)
        Me.txt002XMS040F010.MaxLength = 100
        Me.txt002XMS040F010.Name = "txt002XMS040F010"
        Me.txt002XMS040F010.Size = New System.Drawing.Size(620, 22)
        Me.txt002XMS040F010.TabIndex = 1
        '
        'XMS040F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(790, 160)
        Me.Controls.Add(Me.txt002XMS040F010)
        Me.Controls.Add(Me.lbl001XMS040F010)
        Me.Name = "XMS040F010"
        Me.Text = "病院名"
        Me.Title = "病 院 名"
        Me.Controls.SetChildIndex(Me.pnl001XMS000F010, 0)
        Me.Controls.SetChildIndex(Me.lbl001XMS040F010, 0)
        Me.Controls.SetChildIndex(Me.txt002XMS040F010, 0)
        Me.pnl001XMS000F010.ResumeLayout(False)
        Me.pnl001XMS000F010.PerformLayout()
        CType(Me.pct003XMS000F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl001XMS040F010 As System.Windows.Forms.Label
    Friend WithEvents txt002XMS040F010 As XCM.BT_TextBox
End Class
