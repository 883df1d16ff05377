<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LAX020F010
    Inherits LAX.LAX000F010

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
        Me.lbl002LAX020F010 = New System.Windows.Forms.Label()
        Me.grp003LAX020F010 = New System.Windows.Forms.GroupBox()
        Me.nud011LAX020F010 = New XCM.BT_NumericUpDown()
        Me.nud005LAX020F010 = New XCM.BT_NumericUpDown()
        Me.lbl012LAX020F010 = New System.Windows.Forms.Label()
        Me.lbl010LAX020F010 = New System.Windows.Forms.Label()
        Me.lbl009LAX020F010 = New System.Windows.Forms.Label()
        Me.dte008LAX020F010 = New XCM.BT_Date()
        Me.lbl006LAX020F010 = New System.Windows.Forms.Label()
        Me.rdo004LAX020F010 = New XCM.BT_RadioButton()
        Me.rdo007LAX010F010 = New XCM.BT_RadioButton()
        Me.btn001LAX020F010 = New System.Windows.Forms.Button()
        Me.pnl001LAX000F010.SuspendLayout()
        Me.grp003LAX020F010.SuspendLayout()
        CType(Me.nud011LAX020F010, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud005LAX020F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn004LAX000F010
        '
        Me.btn004LAX000F010.Location = New System.Drawing.Point(403, 7)
        Me.btn004LAX000F010.TabIndex = 3
        Me.btn004LAX000F010.Text = "閉じる" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F12)"
        '
        'lbl002LAX000F010
        '
        Me.lbl002LAX000F010.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.lbl002LAX000F010.Size = New System.Drawing.Size(289, 35)
        Me.lbl002LAX000F010.Text = "貸 出 履 歴 削 除"
        '
        'pnl001LAX000F010
        '
        Me.pnl001LAX000F010.Controls.Add(Me.btn001LAX020F010)
        Me.pnl001LAX000F010.Size = New System.Drawing.Size(495, 55)
        Me.pnl001LAX000F010.Controls.SetChildIndex(Me.btn001LAX020F010, 0)
        Me.pnl001LAX000F010.Controls.SetChildIndex(Me.btn004LAX000F010, 0)
        Me.pnl001LAX000F010.Controls.SetChildIndex(Me.lbl002LAX000F010, 0)
        '
        'lbl002LAX020F010
        '
        Me.lbl002LAX020F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl002LAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl002LAX020F010.Location = New System.Drawing.Point(13, 70)
        Me.lbl002LAX020F010.Name = "lbl002LAX020F010"
        Me.lbl002LAX020F010.Size = New System.Drawing.Size(198, 24)
        Me.lbl002LAX020F010.TabIndex = 1
        Me.lbl002LAX020F010.Text = "貸出履歴削除条件"
        Me.lbl002LAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp003LAX020F010
        '
        Me.grp003LAX020F010.Controls.Add(Me.nud011LAX020F010)
        Me.grp003LAX020F010.Controls.Add(Me.nud005LAX020F010)
        Me.grp003LAX020F010.Controls.Add(Me.lbl012LAX020F010)
        Me.grp003LAX020F010.Controls.Add(Me.lbl010LAX020F010)
        Me.grp003LAX020F010.Controls.Add(Me.lbl009LAX020F010)
        Me.grp003LAX020F010.Controls.Add(Me.dte008LAX020F010)
        Me.grp003LAX020F010.Controls.Add(Me.lbl006LAX020F010)
        Me.grp003LAX020F010.Controls.Add(Me.rdo004LAX020F010)
        Me.grp003LAX020F010.Controls.Add(Me.rdo007LAX010F010)
        Me.grp003LAX020F010.Location = New System.Drawing.Point(12, 90)
        Me.grp003LAX020F010.Name = "grp003LAX020F010"
        Me.grp003LAX020F010.Size = New System.Drawing.Size(478, 89)
        Me.grp003LAX020F010.TabIndex = 2
        Me.grp003LAX020F010.TabStop = False
        '
        'nud011LAX020F010
        '
        Me.nud011LAX020F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.nud011LAX020F010.Location = New System.Drawing.Point(146, 63)
        Me.nud011LAX020F010.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nud011LAX020F010.Name = "nud011LAX020F010"
        Me.nud011LAX020F010.Size = New System.Drawing.Size(43, 22)
        Me.nud011LAX020F010.TabIndex = 8
        Me.nud011LAX020F010.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud011LAX020F010.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'nud005LAX020F010
        '
        Me.nud005LAX020F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.nud005LAX020F010.Location = New System.Drawing.Point(146, 11)
        Me.nud005LAX020F010.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nud005LAX020F010.Name = "nud005LAX020F010"
        Me.nud005LAX020F010.Required = True
        Me.nud005LAX020F010.Size = New System.Drawing.Size(43, 22)
        Me.nud005LAX020F010.TabIndex = 2
        Me.nud005LAX020F010.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud005LAX020F010.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lbl012LAX020F010
        '
        Me.lbl012LAX020F010.Location = New System.Drawing.Point(193, 66)
        Me.lbl012LAX020F010.Name = "lbl012LAX020F010"
        Me.lbl012LAX020F010.Size = New System.Drawing.Size(167, 15)
        Me.lbl012LAX020F010.TabIndex = 9
        Me.lbl012LAX020F010.Text = "回分のデータは残す。"
        '
        'lbl010LAX020F010
        '
        Me.lbl010LAX020F010.Location = New System.Drawing.Point(26, 66)
        Me.lbl010LAX020F010.Name = "lbl010LAX020F010"
        Me.lbl010LAX020F010.Size = New System.Drawing.Size(119, 15)
        Me.lbl010LAX020F010.TabIndex = 7
        Me.lbl010LAX020F010.Text = "ただし、返却済"
        '
        'lbl009LAX020F010
        '
        Me.lbl009LAX020F010.Location = New System.Drawing.Point(209, 40)
        Me.lbl009LAX020F010.Name = "lbl009LAX020F010"
        Me.lbl009LAX020F010.Size = New System.Drawing.Size(215, 15)
        Me.lbl009LAX020F010.TabIndex = 6
        Me.lbl009LAX020F010.Text = "より前のデータを削除する。"
        '
        'dte008LAX020F010
        '
        Me.dte008LAX020F010.DateValue = New Date(CType(0, Long))
        Me.dte008LAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte008LAX020F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte008LAX020F010.Location = New System.Drawing.Point(96, 36)
        Me.dte008LAX020F010.Name = "dte008LAX020F010"
        Me.dte008LAX020F010.Size = New System.Drawing.Size(111, 24)
        Me.dte008LAX020F010.TabIndex = 5
        '
        'lbl006LAX020F010
        '
        Me.lbl006LAX020F010.Location = New System.Drawing.Point(193, 14)
        Me.lbl006LAX020F010.Name = "lbl006LAX020F010"
        Me.lbl006LAX020F010.Size = New System.Drawing.Size(215, 15)
        Me.lbl006LAX020F010.TabIndex = 3
        Me.lbl006LAX020F010.Text = "回分を残して全て削除する。"
        '
        'rdo004LAX020F010
        '
        Me.rdo004LAX020F010.BackColorLinkControls = New String(-1) {}
        Me.rdo004LAX020F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo004LAX020F010.LinkControls = New String() {"nud005LAX020F010"}
        Me.rdo004LAX020F010.Location = New System.Drawing.Point(7, 12)
        Me.rdo004LAX020F010.Name = "rdo004LAX020F010"
        Me.rdo004LAX020F010.Size = New System.Drawing.Size(137, 19)
        Me.rdo004LAX020F010.TabIndex = 1
        Me.rdo004LAX020F010.TabStop = True
        Me.rdo004LAX020F010.Text = "貸出中＋返却済"
        Me.rdo004LAX020F010.UseVisualStyleBackColor = True
        '
        'rdo007LAX010F010
        '
        Me.rdo007LAX010F010.BackColorLinkControls = New String(-1) {}
        Me.rdo007LAX010F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo007LAX010F010.LinkControls = New String() {"dte008LAX020F010", "nud011LAX020F010"}
        Me.rdo007LAX010F010.Location = New System.Drawing.Point(7, 38)
        Me.rdo007LAX010F010.Name = "rdo007LAX010F010"
        Me.rdo007LAX010F010.Size = New System.Drawing.Size(89, 19)
        Me.rdo007LAX010F010.TabIndex = 4
        Me.rdo007LAX010F010.TabStop = True
        Me.rdo007LAX010F010.Text = "返却日が"
        Me.rdo007LAX010F010.UseVisualStyleBackColor = True
        '
        'btn001LAX020F010
        '
        Me.btn001LAX020F010.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btn001LAX020F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn001LAX020F010.Location = New System.Drawing.Point(312, 7)
        Me.btn001LAX020F010.Name = "btn001LAX020F010"
        Me.btn001LAX020F010.Size = New System.Drawing.Size(85, 40)
        Me.btn001LAX020F010.TabIndex = 2
        Me.btn001LAX020F010.TabStop = False
        Me.btn001LAX020F010.Text = "実行" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F7)"
        Me.btn001LAX020F010.UseVisualStyleBackColor = True
        '
        'LAX020F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.ClientSize = New System.Drawing.Size(499, 218)
        Me.Controls.Add(Me.lbl002LAX020F010)
        Me.Controls.Add(Me.grp003LAX020F010)
        Me.Name = "LAX020F010"
        Me.Text = "貸出履歴削除"
        Me.Title = "貸 出 履 歴 削 除"
        Me.Controls.SetChildIndex(Me.grp003LAX020F010, 0)
        Me.Controls.SetChildIndex(Me.lbl002LAX020F010, 0)
        Me.Controls.SetChildIndex(Me.pnl001LAX000F010, 0)
        Me.pnl001LAX000F010.ResumeLayout(False)
        Me.pnl001LAX000F010.PerformLayout()
        Me.grp003LAX020F010.ResumeLayout(False)
        CType(Me.nud011LAX020F010, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud005LAX020F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl002LAX020F010 As System.Windows.Forms.Label
    Friend WithEvents grp003LAX020F010 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl006LAX020F010 As System.Windows.Forms.Label
    Friend WithEvents lbl012LAX020F010 As System.Windows.Forms.Label
    Friend WithEvents lbl010LAX020F010 As System.Windows.Forms.Label
    Friend WithEvents lbl009LAX020F010 As System.Windows.Forms.Label
    Friend WithEvents dte008LAX020F010 As XCM.BT_Date
    Friend WithEvents btn001LAX020F010 As System.Windows.Forms.Button
    Friend WithEvents rdo004LAX020F010 As XCM.BT_RadioButton
    Friend WithEvents rdo007LAX010F010 As XCM.BT_RadioButton
    Friend WithEvents nud011LAX020F010 As XCM.BT_NumericUpDown
    Friend WithEvents nud005LAX020F010 As XCM.BT_NumericUpDown


End Class
