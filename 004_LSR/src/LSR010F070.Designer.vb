<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LSR010F070
    Inherits LSR.LSR000F030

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LSR010F070))
        Me.rdo001LSR010F070 = New System.Windows.Forms.RadioButton()
        Me.rdo002LSR010F070 = New System.Windows.Forms.RadioButton()
        Me.pnl001LSR000F030.SuspendLayout()
        CType(Me.pct003LSR000F030, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp009LSR000F030.SuspendLayout()
        Me.grp016LSR000F030.SuspendLayout()
        Me.grp005LSR000F030.SuspendLayout()
        Me.grp024LSR000F030.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn008LSR000F030
        '
        Me.btn008LSR000F030.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn008LSR000F030.CausesValidation = False
        Me.btn008LSR000F030.TabIndex = 999
        Me.btn008LSR000F030.TabStop = False
        '
        'lbl002LSR000F030
        '
        Me.lbl002LSR000F030.Location = New System.Drawing.Point(11, 6)
        Me.lbl002LSR000F030.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lbl002LSR000F030.Size = New System.Drawing.Size(288, 26)
        Me.lbl002LSR000F030.TabIndex = 999
        Me.lbl002LSR000F030.Text = "検 索 処 理 結 果 出 力"
        '
        'pnl001LSR000F030
        '
        Me.pnl001LSR000F030.TabIndex = 4
        '
        'pct003LSR000F030
        '
        Me.pct003LSR000F030.Location = New System.Drawing.Point(14, 9)
        Me.pct003LSR000F030.Size = New System.Drawing.Size(288, 26)
        '
        'grp009LSR000F030
        '
        Me.grp009LSR000F030.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grp009LSR000F030.Controls.Add(Me.rdo001LSR010F070)
        Me.grp009LSR000F030.TabIndex = 1
        Me.grp009LSR000F030.Controls.SetChildIndex(Me.rdo001LSR010F070, 0)
        Me.grp009LSR000F030.Controls.SetChildIndex(Me.btn013LSR000F030, 0)
        Me.grp009LSR000F030.Controls.SetChildIndex(Me.lbl010LSR000F030, 0)
        Me.grp009LSR000F030.Controls.SetChildIndex(Me.btn014LSR000F030, 0)
        Me.grp009LSR000F030.Controls.SetChildIndex(Me.btn015LSR000F030, 0)
        Me.grp009LSR000F030.Controls.SetChildIndex(Me.lbl011LSR000F030, 0)
        Me.grp009LSR000F030.Controls.SetChildIndex(Me.cmb012LSR000F030, 0)
        '
        'cmb012LSR000F030
        '
        Me.cmb012LSR000F030.ColWidths = New String() {"0", "60"}
        Me.cmb012LSR000F030.DisplayMemberEx = ""
        Me.cmb012LSR000F030.DropDownWidth = 493
        '
        'lbl004LSR000F030
        '
        Me.lbl004LSR000F030.TabIndex = 999
        '
        'grp016LSR000F030
        '
        Me.grp016LSR000F030.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grp016LSR000F030.TabIndex = 2
        '
        'grp005LSR000F030
        '
        Me.grp005LSR000F030.TabIndex = 0
        '
        'rdo007LSR000F030
        '
        Me.rdo007LSR000F030.TabIndex = 2
        '
        'rdo006LSR000F030
        '
        Me.rdo006LSR000F030.TabIndex = 1
        '
        'grp024LSR000F030
        '
        Me.grp024LSR000F030.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grp024LSR000F030.Controls.Add(Me.rdo002LSR010F070)
        Me.grp024LSR000F030.TabIndex = 3
        Me.grp024LSR000F030.Controls.SetChildIndex(Me.btn026LSR000F030, 0)
        Me.grp024LSR000F030.Controls.SetChildIndex(Me.lbl025LSR000F030, 0)
        Me.grp024LSR000F030.Controls.SetChildIndex(Me.rdo002LSR010F070, 0)
        '
        'btn022LSR000F030
        '
        Me.btn022LSR000F030.Image = CType(resources.GetObject("btn022LSR000F030.Image"), System.Drawing.Image)
        '
        'rdo001LSR010F070
        '
        Me.rdo001LSR010F070.AutoSize = True
        Me.rdo001LSR010F070.Checked = True
        Me.rdo001LSR010F070.Location = New System.Drawing.Point(43, 87)
        Me.rdo001LSR010F070.Name = "rdo001LSR010F070"
        Me.rdo001LSR010F070.Size = New System.Drawing.Size(137, 19)
        Me.rdo001LSR010F070.TabIndex = 2
        Me.rdo001LSR010F070.TabStop = True
        Me.rdo001LSR010F070.Text = "管理物情報一覧"
        Me.rdo001LSR010F070.UseVisualStyleBackColor = True
        '
        'rdo002LSR010F070
        '
        Me.rdo002LSR010F070.AutoSize = True
        Me.rdo002LSR010F070.Checked = True
        Me.rdo002LSR010F070.Location = New System.Drawing.Point(43, 52)
        Me.rdo002LSR010F070.Name = "rdo002LSR010F070"
        Me.rdo002LSR010F070.Size = New System.Drawing.Size(105, 19)
        Me.rdo002LSR010F070.TabIndex = 1
        Me.rdo002LSR010F070.TabStop = True
        Me.rdo002LSR010F070.Text = "管理物一覧"
        Me.rdo002LSR010F070.UseVisualStyleBackColor = True
        '
        'LSR010F070
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.ClientSize = New System.Drawing.Size(791, 558)
        Me.Name = "LSR010F070"
        Me.Text = "検索処理結果出力"
        Me.Title = "検 索 処 理 結 果 出 力"
        Me.pnl001LSR000F030.ResumeLayout(False)
        Me.pnl001LSR000F030.PerformLayout()
        CType(Me.pct003LSR000F030, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp009LSR000F030.ResumeLayout(False)
        Me.grp009LSR000F030.PerformLayout()
        Me.grp016LSR000F030.ResumeLayout(False)
        Me.grp016LSR000F030.PerformLayout()
        Me.grp005LSR000F030.ResumeLayout(False)
        Me.grp024LSR000F030.ResumeLayout(False)
        Me.grp024LSR000F030.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rdo001LSR010F070 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo002LSR010F070 As System.Windows.Forms.RadioButton
End Class
