<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XMS000F020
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
        Me.components = New System.ComponentModel.Container()
        Me.dgv001XMS000F020 = New System.Windows.Forms.DataGridView()
        Me.tip002XMS000F020 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnl001XMS000F010.SuspendLayout()
        CType(Me.pct003XMS000F010, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv001XMS000F020, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgv001XMS000F020
        '
        Me.dgv001XMS000F020.AllowUserToAddRows = False
        Me.dgv001XMS000F020.AllowUserToDeleteRows = False
        Me.dgv001XMS000F020.AllowUserToResizeRows = False
        Me.dgv001XMS000F020.AutoGenerateColumns = False
        Me.dgv001XMS000F020.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgv001XMS000F020.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv001XMS000F020.Location = New System.Drawing.Point(12, 140)
        Me.dgv001XMS000F020.MultiSelect = False
        Me.dgv001XMS000F020.Name = "dgv001XMS000F020"
        Me.dgv001XMS000F020.ReadOnly = True
        Me.dgv001XMS000F020.RowHeadersVisible = False
        Me.dgv001XMS000F020.RowTemplate.Height = 21
        Me.dgv001XMS000F020.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv001XMS000F020.Size = New System.Drawing.Size(400, 250)
        Me.dgv001XMS000F020.StandardTab = True
        Me.dgv001XMS000F020.TabIndex = 90
        '
        'XMS000F020
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.ClientSize = New System.Drawing.Size(790, 600)
        Me.Controls.Add(Me.dgv001XMS000F020)
        Me.Name = "XMS000F020"
        Me.Controls.SetChildIndex(Me.pnl001XMS000F010, 0)
        Me.Controls.SetChildIndex(Me.dgv001XMS000F020, 0)
        Me.pnl001XMS000F010.ResumeLayout(False)
        Me.pnl001XMS000F010.PerformLayout()
        CType(Me.pct003XMS000F010, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv001XMS000F020, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    '一覧（明細）
    Protected Friend WithEvents dgv001XMS000F020 As System.Windows.Forms.DataGridView
    '入力項目のツールチップ
    Protected Friend WithEvents tip002XMS000F020 As System.Windows.Forms.ToolTip
End Class
