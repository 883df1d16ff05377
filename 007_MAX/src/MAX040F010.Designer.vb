<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MAX040F010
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

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbl001MAX040F010 = New System.Windows.Forms.Label()
        Me.grp002MAX040F010 = New System.Windows.Forms.GroupBox()
        Me.rdo003MAX040F010 = New XCM.BT_RadioButton()
        Me.nud004MAX040F010 = New XCM.BT_NumericUpDown()
        Me.lbl005MAX040F010 = New System.Windows.Forms.Label()
        Me.rdo006MAX040F010 = New XCM.BT_RadioButton()
        Me.dte007MAX040F010 = New XCM.BT_Date()
        Me.lbl008MAX040F010 = New System.Windows.Forms.Label()
        Me.lbl009MAX040F010 = New System.Windows.Forms.Label()
        Me.nud010MAX040F010 = New XCM.BT_NumericUpDown()
        Me.lbl011MAX040F010 = New System.Windows.Forms.Label()
        Me.pnl001MAX000F010.SuspendLayout()
        Me.grp002MAX040F010.SuspendLayout()
        CType(Me.nud004MAX040F010, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud010MAX040F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn005MAX000F010
        '
        Me.btn005MAX000F010.Location = New System.Drawing.Point(418, 8)
        '
        'btn004MAX000F010
        '
        Me.btn004MAX000F010.Location = New System.Drawing.Point(517, 8)
        '
        'lbl002MAX000F010
        '
        Me.lbl002MAX000F010.Size = New System.Drawing.Size(289, 35)
        Me.lbl002MAX000F010.Text = "貸 出 履 歴 削 除"
        '
        'pnl001MAX000F010
        '
        Me.pnl001MAX000F010.Size = New System.Drawing.Size(611, 55)
        '
        'lbl001MAX040F010
        '
        Me.lbl001MAX040F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl001MAX040F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl001MAX040F010.Location = New System.Drawing.Point(13, 70)
        Me.lbl001MAX040F010.Name = "lbl001MAX040F010"
        Me.lbl001MAX040F010.Size = New System.Drawing.Size(198, 24)
        Me.lbl001MAX040F010.TabIndex = 0
        Me.lbl001MAX040F010.Text = "貸出履歴削除条件"
        Me.lbl001MAX040F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp002MAX040F010
        '
        Me.grp002MAX040F010.Controls.Add(Me.rdo003MAX040F010)
        Me.grp002MAX040F010.Controls.Add(Me.nud004MAX040F010)
        Me.grp002MAX040F010.Controls.Add(Me.lbl005MAX040F010)
        Me.grp002MAX040F010.Controls.Add(Me.rdo006MAX040F010)
        Me.grp002MAX040F010.Controls.Add(Me.dte007MAX040F010)
        Me.grp002MAX040F010.Controls.Add(Me.lbl008MAX040F010)
        Me.grp002MAX040F010.Controls.Add(Me.lbl009MAX040F010)
        Me.grp002MAX040F010.Controls.Add(Me.nud010MAX040F010)
        Me.grp002MAX040F010.Controls.Add(Me.lbl011MAX040F010)
        Me.grp002MAX040F010.Location = New System.Drawing.Point(12, 90)
        Me.grp002MAX040F010.Name = "grp002MAX040F010"
        Me.grp002MAX040F010.Size = New System.Drawing.Size(594, 89)
        Me.grp002MAX040F010.TabIndex = 1
        Me.grp002MAX040F010.TabStop = False
        '
        'rdo003MAX040F010
        '
        Me.rdo003MAX040F010.BackColorLinkControls = New String(-1) {}
        Me.rdo003MAX040F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo003MAX040F010.LinkControls = New String() {"nud004MAX040F010"}
        Me.rdo003MAX040F010.Location = New System.Drawing.Point(7, 12)
        Me.rdo003MAX040F010.Name = "rdo003MAX040F010"
        Me.rdo003MAX040F010.Size = New System.Drawing.Size(137, 19)
        Me.rdo003MAX040F010.TabIndex = 1
        Me.rdo003MAX040F010.TabStop = True
        Me.rdo003MAX040F010.Text = "返却済"
        Me.rdo003MAX040F010.UseVisualStyleBackColor = True
        '
        'nud004MAX040F010
        '
        Me.nud004MAX040F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.nud004MAX040F010.Location = New System.Drawing.Point(146, 11)
        Me.nud004MAX040F010.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nud004MAX040F010.Name = "nud004MAX040F010"
        Me.nud004MAX040F010.Required = True
        Me.nud004MAX040F010.Size = New System.Drawing.Size(43, 22)
        Me.nud004MAX040F010.TabIndex = 2
        Me.nud004MAX040F010.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud004MAX040F010.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lbl005MAX040F010
        '
        Me.lbl005MAX040F010.Location = New System.Drawing.Point(193, 14)
        Me.lbl005MAX040F010.Name = "lbl005MAX040F010"
        Me.lbl005MAX040F010.Size = New System.Drawing.Size(300, 15)
        Me.lbl005MAX040F010.TabIndex = 0
        Me.lbl005MAX040F010.Text = "回分を残して全て削除する。"
        '
        'rdo006MAX040F010
        '
        Me.rdo006MAX040F010.BackColorLinkControls = New String(-1) {}
        Me.rdo006MAX040F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo006MAX040F010.LinkControls = New String() {"dte007MAX040F010", "nud010MAX040F010"}
        Me.rdo006MAX040F010.Location = New System.Drawing.Point(7, 38)
        Me.rdo006MAX040F010.Name = "rdo006MAX040F010"
        Me.rdo006MAX040F010.Size = New System.Drawing.Size(89, 19)
        Me.rdo006MAX040F010.TabIndex = 3
        Me.rdo006MAX040F010.TabStop = True
        Me.rdo006MAX040F010.Text = "返却日が"
        Me.rdo006MAX040F010.UseVisualStyleBackColor = True
        '
        'dte007MAX040F010
        '
        Me.dte007MAX040F010.DateValue = New Date(CType(0, Long))
        Me.dte007MAX040F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte007MAX040F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte007MAX040F010.Location = New System.Drawing.Point(96, 36)
        Me.dte007MAX040F010.Name = "dte007MAX040F010"
        Me.dte007MAX040F010.Size = New System.Drawing.Size(111, 24)
        Me.dte007MAX040F010.TabIndex = 4
        '
        'lbl008MAX040F010
        '
        Me.lbl008MAX040F010.Location = New System.Drawing.Point(209, 40)
        Me.lbl008MAX040F010.Name = "lbl008MAX040F010"
        Me.lbl008MAX040F010.Size = New System.Drawing.Size(215, 15)
        Me.lbl008MAX040F010.TabIndex = 0
        Me.lbl008MAX040F010.Text = "より前のデータを削除する。"
        '
        'lbl009MAX040F010
        '
        Me.lbl009MAX040F010.Location = New System.Drawing.Point(26, 66)
        Me.lbl009MAX040F010.Name = "lbl009MAX040F010"
        Me.lbl009MAX040F010.Size = New System.Drawing.Size(119, 15)
        Me.lbl009MAX040F010.TabIndex = 0
        Me.lbl009MAX040F010.Text = "ただし、返却済"
        '
        'nud010MAX040F010
        '
        Me.nud010MAX040F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.nud010MAX040F010.Location = New System.Drawing.Point(146, 63)
        Me.nud010MAX040F010.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nud010MAX040F010.Name = "nud010MAX040F010"
        Me.nud010MAX040F010.Size = New System.Drawing.Size(43, 22)
        Me.nud010MAX040F010.TabIndex = 5
        Me.nud010MAX040F010.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud010MAX040F010.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lbl011MAX040F010
        '
        Me.lbl011MAX040F010.Location = New System.Drawing.Point(193, 66)
        Me.lbl011MAX040F010.Name = "lbl011MAX040F010"
        Me.lbl011MAX040F010.Size = New System.Drawing.Size(167, 15)
        Me.lbl011MAX040F010.TabIndex = 0
        Me.lbl011MAX040F010.Text = "回分のデータは残す。"
        '
        'MAX040F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.ClientSize = New System.Drawing.Size(615, 200)
        Me.Controls.Add(Me.lbl001MAX040F010)
        Me.Controls.Add(Me.grp002MAX040F010)
        Me.Name = "MAX040F010"
        Me.Text = "貸出履歴削除"
        Me.Title = "貸 出 履 歴 削 除"
        Me.Controls.SetChildIndex(Me.grp002MAX040F010, 0)
        Me.Controls.SetChildIndex(Me.lbl001MAX040F010, 0)
        Me.Controls.SetChildIndex(Me.pnl001MAX000F010, 0)
        Me.pnl001MAX000F010.ResumeLayout(False)
        Me.pnl001MAX000F010.PerformLayout()
        Me.grp002MAX040F010.ResumeLayout(False)
        CType(Me.nud004MAX040F010, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud010MAX040F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl001MAX040F010 As System.Windows.Forms.Label
    Friend WithEvents grp002MAX040F010 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo003MAX040F010 As XCM.BT_RadioButton
    Friend WithEvents nud004MAX040F010 As XCM.BT_NumericUpDown
    Friend WithEvents lbl005MAX040F010 As System.Windows.Forms.Label
    Friend WithEvents rdo006MAX040F010 As XCM.BT_RadioButton
    Friend WithEvents dte007MAX040F010 As XCM.BT_Date
    Friend WithEvents lbl008MAX040F010 As System.Windows.Forms.Label
    Friend WithEvents lbl009MAX040F010 As System.Windows.Forms.Label
    Friend WithEvents nud010MAX040F010 As XCM.BT_NumericUpDown
    Friend WithEvents lbl011MAX040F010 As System.Windows.Forms.Label

End Class
