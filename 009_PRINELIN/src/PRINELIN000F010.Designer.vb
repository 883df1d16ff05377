<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PRINELIN000F010
    Inherits XCM.frmBase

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

    Private components As System.ComponentModel.IContainer

    '注意: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnl001PRINELIN000F010 = New System.Windows.Forms.Panel
        Me.lbl002PRINELIN000F010 = New System.Windows.Forms.Label
        Me.pct008PRINELIN000F010 = New System.Windows.Forms.PictureBox
        Me.btn003PRINELIN000F010 = New System.Windows.Forms.Button
        Me.btn004PRINELIN000F010 = New System.Windows.Forms.Button
        Me.btn005PRINELIN000F010 = New System.Windows.Forms.Button
        Me.btn007PRINELIN000F010 = New System.Windows.Forms.Button
        Me.btn006PRINELIN000F010 = New System.Windows.Forms.Button
        Me.pnl001PRINELIN000F010.SuspendLayout()
        CType(Me.pct008PRINELIN000F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnl001PRINELIN000F010
        '
        Me.pnl001PRINELIN000F010.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl001PRINELIN000F010.BackColor = System.Drawing.Color.DarkRed
        Me.pnl001PRINELIN000F010.Controls.Add(Me.lbl002PRINELIN000F010)
        Me.pnl001PRINELIN000F010.Controls.Add(Me.pct008PRINELIN000F010)
        Me.pnl001PRINELIN000F010.Controls.Add(Me.btn003PRINELIN000F010)
        Me.pnl001PRINELIN000F010.Controls.Add(Me.btn004PRINELIN000F010)
        Me.pnl001PRINELIN000F010.Controls.Add(Me.btn005PRINELIN000F010)
        Me.pnl001PRINELIN000F010.Controls.Add(Me.btn007PRINELIN000F010)
        Me.pnl001PRINELIN000F010.Controls.Add(Me.btn006PRINELIN000F010)
        Me.pnl001PRINELIN000F010.Location = New System.Drawing.Point(2, 1)
        Me.pnl001PRINELIN000F010.Margin = New System.Windows.Forms.Padding(0)
        Me.pnl001PRINELIN000F010.Name = "pnl001PRINELIN000F010"
        Me.pnl001PRINELIN000F010.Size = New System.Drawing.Size(622, 55)
        Me.pnl001PRINELIN000F010.TabIndex = 0
        '
        'lbl002PRINELIN000F010
        '
        Me.lbl002PRINELIN000F010.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl002PRINELIN000F010.AutoSize = True
        Me.lbl002PRINELIN000F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl002PRINELIN000F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl002PRINELIN000F010.ForeColor = System.Drawing.Color.White
        Me.lbl002PRINELIN000F010.Location = New System.Drawing.Point(11, 8)
        Me.lbl002PRINELIN000F010.Margin = New System.Windows.Forms.Padding(7, 0, 7, 0)
        Me.lbl002PRINELIN000F010.Name = "lbl002PRINELIN000F010"
        Me.lbl002PRINELIN000F010.Size = New System.Drawing.Size(145, 35)
        Me.lbl002PRINELIN000F010.TabIndex = 0
        Me.lbl002PRINELIN000F010.Text = "処理名称"
        Me.lbl002PRINELIN000F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pct008PRINELIN000F010
        '
        Me.pct008PRINELIN000F010.BackColor = System.Drawing.Color.Black
        Me.pct008PRINELIN000F010.Location = New System.Drawing.Point(15, 14)
        Me.pct008PRINELIN000F010.Name = "pct008PRINELIN000F010"
        Me.pct008PRINELIN000F010.Size = New System.Drawing.Size(144, 33)
        Me.pct008PRINELIN000F010.TabIndex = 6
        Me.pct008PRINELIN000F010.TabStop = False
        '
        'btn003PRINELIN000F010
        '
        Me.btn003PRINELIN000F010.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btn003PRINELIN000F010.AutoSize = True
        Me.btn003PRINELIN000F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn003PRINELIN000F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn003PRINELIN000F010.Location = New System.Drawing.Point(165, 8)
        Me.btn003PRINELIN000F010.Margin = New System.Windows.Forms.Padding(3, 7, 3, 3)
        Me.btn003PRINELIN000F010.Name = "btn003PRINELIN000F010"
        Me.btn003PRINELIN000F010.Size = New System.Drawing.Size(85, 40)
        Me.btn003PRINELIN000F010.TabIndex = 1
        Me.btn003PRINELIN000F010.Text = "ボタン1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&1)"
        Me.btn003PRINELIN000F010.UseVisualStyleBackColor = True
        Me.btn003PRINELIN000F010.Visible = False
        '
        'btn004PRINELIN000F010
        '
        Me.btn004PRINELIN000F010.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btn004PRINELIN000F010.AutoSize = True
        Me.btn004PRINELIN000F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn004PRINELIN000F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn004PRINELIN000F010.Location = New System.Drawing.Point(256, 8)
        Me.btn004PRINELIN000F010.Margin = New System.Windows.Forms.Padding(3, 7, 3, 3)
        Me.btn004PRINELIN000F010.Name = "btn004PRINELIN000F010"
        Me.btn004PRINELIN000F010.Size = New System.Drawing.Size(85, 40)
        Me.btn004PRINELIN000F010.TabIndex = 2
        Me.btn004PRINELIN000F010.Text = "ボタン2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&2)"
        Me.btn004PRINELIN000F010.UseVisualStyleBackColor = True
        Me.btn004PRINELIN000F010.Visible = False
        '
        'btn005PRINELIN000F010
        '
        Me.btn005PRINELIN000F010.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btn005PRINELIN000F010.AutoSize = True
        Me.btn005PRINELIN000F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn005PRINELIN000F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn005PRINELIN000F010.Location = New System.Drawing.Point(347, 8)
        Me.btn005PRINELIN000F010.Margin = New System.Windows.Forms.Padding(3, 7, 3, 3)
        Me.btn005PRINELIN000F010.Name = "btn005PRINELIN000F010"
        Me.btn005PRINELIN000F010.Size = New System.Drawing.Size(85, 40)
        Me.btn005PRINELIN000F010.TabIndex = 3
        Me.btn005PRINELIN000F010.Text = "ボタン3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&3)"
        Me.btn005PRINELIN000F010.UseVisualStyleBackColor = True
        Me.btn005PRINELIN000F010.Visible = False
        '
        'btn007PRINELIN000F010
        '
        Me.btn007PRINELIN000F010.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btn007PRINELIN000F010.AutoSize = True
        Me.btn007PRINELIN000F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn007PRINELIN000F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn007PRINELIN000F010.Location = New System.Drawing.Point(529, 8)
        Me.btn007PRINELIN000F010.Margin = New System.Windows.Forms.Padding(3, 7, 7, 3)
        Me.btn007PRINELIN000F010.Name = "btn007PRINELIN000F010"
        Me.btn007PRINELIN000F010.Size = New System.Drawing.Size(85, 40)
        Me.btn007PRINELIN000F010.TabIndex = 5
        Me.btn007PRINELIN000F010.Text = "ボタン5" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&5)"
        Me.btn007PRINELIN000F010.UseVisualStyleBackColor = True
        '
        'btn006PRINELIN000F010
        '
        Me.btn006PRINELIN000F010.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btn006PRINELIN000F010.AutoSize = True
        Me.btn006PRINELIN000F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn006PRINELIN000F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn006PRINELIN000F010.Location = New System.Drawing.Point(438, 8)
        Me.btn006PRINELIN000F010.Margin = New System.Windows.Forms.Padding(3, 7, 3, 3)
        Me.btn006PRINELIN000F010.Name = "btn006PRINELIN000F010"
        Me.btn006PRINELIN000F010.Size = New System.Drawing.Size(85, 40)
        Me.btn006PRINELIN000F010.TabIndex = 4
        Me.btn006PRINELIN000F010.Text = "ボタン4" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&4)"
        Me.btn006PRINELIN000F010.UseVisualStyleBackColor = True
        '
        'PRINELIN000F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(625, 370)
        Me.Controls.Add(Me.pnl001PRINELIN000F010)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(11, 8)
        Me.Name = "PRINELIN000F010"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.Controls.SetChildIndex(Me.pnl001PRINELIN000F010, 0)
        Me.pnl001PRINELIN000F010.ResumeLayout(False)
        Me.pnl001PRINELIN000F010.PerformLayout()
        CType(Me.pct008PRINELIN000F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Protected WithEvents btn006PRINELIN000F010 As System.Windows.Forms.Button
    Protected WithEvents btn003PRINELIN000F010 As System.Windows.Forms.Button
    Protected WithEvents btn004PRINELIN000F010 As System.Windows.Forms.Button
    Protected WithEvents btn005PRINELIN000F010 As System.Windows.Forms.Button
    Protected WithEvents btn007PRINELIN000F010 As System.Windows.Forms.Button
    Protected WithEvents lbl002PRINELIN000F010 As System.Windows.Forms.Label
    Protected WithEvents pnl001PRINELIN000F010 As System.Windows.Forms.Panel
    Friend WithEvents pct008PRINELIN000F010 As System.Windows.Forms.PictureBox

End Class
