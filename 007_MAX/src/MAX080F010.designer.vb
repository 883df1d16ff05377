<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MAX080F010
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
        Me.btn001MAX080F010 = New System.Windows.Forms.Button()
        Me.lbl005MAX080F010 = New System.Windows.Forms.Label()
        Me.lbl004MAX080F010 = New System.Windows.Forms.Label()
        Me.lbl003MAX080F010 = New System.Windows.Forms.Label()
        Me.lbl007MAX080F010 = New System.Windows.Forms.Label()
        Me.msk002MAX080F010 = New XCM.BT_Mask()
        Me.msk006MAX080F010 = New XCM.BT_Mask()
        Me.pnl001MAX000F010.SuspendLayout()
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
        Me.lbl002MAX000F010.Text = "患 者 番 号 変 更"
        '
        'pnl001MAX000F010
        '
        Me.pnl001MAX000F010.Size = New System.Drawing.Size(611, 55)
        '
        'btn001MAX080F010
        '
        Me.btn001MAX080F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn001MAX080F010.ForeColor = System.Drawing.Color.Blue
        Me.btn001MAX080F010.Location = New System.Drawing.Point(96, 95)
        Me.btn001MAX080F010.Margin = New System.Windows.Forms.Padding(3, 7, 3, 3)
        Me.btn001MAX080F010.Name = "btn001MAX080F010"
        Me.btn001MAX080F010.Size = New System.Drawing.Size(140, 23)
        Me.btn001MAX080F010.TabIndex = 0
        Me.btn001MAX080F010.TabStop = False
        Me.btn001MAX080F010.Text = "患者番号"
        Me.btn001MAX080F010.UseVisualStyleBackColor = True
        '
        'lbl005MAX080F010
        '
        Me.lbl005MAX080F010.AutoSize = True
        Me.lbl005MAX080F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl005MAX080F010.Location = New System.Drawing.Point(123, 215)
        Me.lbl005MAX080F010.Name = "lbl005MAX080F010"
        Me.lbl005MAX080F010.Size = New System.Drawing.Size(87, 15)
        Me.lbl005MAX080F010.TabIndex = 0
        Me.lbl005MAX080F010.Text = "新患者番号"
        '
        'lbl004MAX080F010
        '
        Me.lbl004MAX080F010.AutoSize = True
        Me.lbl004MAX080F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl004MAX080F010.Location = New System.Drawing.Point(241, 132)
        Me.lbl004MAX080F010.Name = "lbl004MAX080F010"
        Me.lbl004MAX080F010.Size = New System.Drawing.Size(92, 64)
        Me.lbl004MAX080F010.TabIndex = 0
        Me.lbl004MAX080F010.Text = "↓"
        '
        'lbl003MAX080F010
        '
        Me.lbl003MAX080F010.AutoEllipsis = True
        Me.lbl003MAX080F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl003MAX080F010.Location = New System.Drawing.Point(331, 96)
        Me.lbl003MAX080F010.Name = "lbl003MAX080F010"
        Me.lbl003MAX080F010.Size = New System.Drawing.Size(150, 20)
        Me.lbl003MAX080F010.TabIndex = 0
        Me.lbl003MAX080F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl007MAX080F010
        '
        Me.lbl007MAX080F010.AutoEllipsis = True
        Me.lbl007MAX080F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl007MAX080F010.Location = New System.Drawing.Point(331, 212)
        Me.lbl007MAX080F010.Name = "lbl007MAX080F010"
        Me.lbl007MAX080F010.Size = New System.Drawing.Size(150, 20)
        Me.lbl007MAX080F010.TabIndex = 0
        Me.lbl007MAX080F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'msk002MAX080F010
        '
        Me.msk002MAX080F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msk002MAX080F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.msk002MAX080F010.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.msk002MAX080F010.Location = New System.Drawing.Point(242, 96)
        Me.msk002MAX080F010.Mask = "9999999999"
        Me.msk002MAX080F010.Name = "msk002MAX080F010"
        Me.msk002MAX080F010.ResetOnSpace = False
        Me.msk002MAX080F010.Size = New System.Drawing.Size(86, 22)
        Me.msk002MAX080F010.TabIndex = 1
        '
        'msk006MAX080F010
        '
        Me.msk006MAX080F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msk006MAX080F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.msk006MAX080F010.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.msk006MAX080F010.Location = New System.Drawing.Point(242, 211)
        Me.msk006MAX080F010.Mask = "9999999999"
        Me.msk006MAX080F010.Name = "msk006MAX080F010"
        Me.msk006MAX080F010.ResetOnSpace = False
        Me.msk006MAX080F010.Size = New System.Drawing.Size(86, 22)
        Me.msk006MAX080F010.TabIndex = 2
        '
        'MAX080F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.ClientSize = New System.Drawing.Size(614, 295)
        Me.Controls.Add(Me.msk006MAX080F010)
        Me.Controls.Add(Me.msk002MAX080F010)
        Me.Controls.Add(Me.lbl007MAX080F010)
        Me.Controls.Add(Me.lbl003MAX080F010)
        Me.Controls.Add(Me.lbl004MAX080F010)
        Me.Controls.Add(Me.lbl005MAX080F010)
        Me.Controls.Add(Me.btn001MAX080F010)
        Me.Name = "MAX080F010"
        Me.Text = "患者番号変更"
        Me.Title = "患 者 番 号 変 更"
        Me.Controls.SetChildIndex(Me.btn001MAX080F010, 0)
        Me.Controls.SetChildIndex(Me.lbl005MAX080F010, 0)
        Me.Controls.SetChildIndex(Me.pnl001MAX000F010, 0)
        Me.Controls.SetChildIndex(Me.lbl004MAX080F010, 0)
        Me.Controls.SetChildIndex(Me.lbl003MAX080F010, 0)
        Me.Controls.SetChildIndex(Me.lbl007MAX080F010, 0)
        Me.Controls.SetChildIndex(Me.msk002MAX080F010, 0)
        Me.Controls.SetChildIndex(Me.msk006MAX080F010, 0)
        Me.pnl001MAX000F010.ResumeLayout(False)
        Me.pnl001MAX000F010.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn001MAX080F010 As System.Windows.Forms.Button
    Friend WithEvents lbl005MAX080F010 As System.Windows.Forms.Label
    Friend WithEvents lbl004MAX080F010 As System.Windows.Forms.Label
    Friend WithEvents lbl003MAX080F010 As System.Windows.Forms.Label
    Friend WithEvents lbl007MAX080F010 As System.Windows.Forms.Label
    Friend WithEvents msk002MAX080F010 As XCM.BT_Mask
    Friend WithEvents msk006MAX080F010 As XCM.BT_Mask
End Class
