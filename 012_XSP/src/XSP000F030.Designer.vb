<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XSP000F030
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
        Me.pnl001XSP000F030 = New System.Windows.Forms.Panel()
        Me.lbl002XSP000F030 = New System.Windows.Forms.Label()
        Me.btn003XSP000F030 = New System.Windows.Forms.Button()
        Me.btn004XSP000F030 = New System.Windows.Forms.Button()
        Me.btn005XSP000F030 = New System.Windows.Forms.Button()
        Me.lbl006XSP000F030 = New System.Windows.Forms.Label()
        Me.lbl007XSP000F030 = New System.Windows.Forms.Label()
        Me.lbl008XSP000F030 = New System.Windows.Forms.Label()
        Me.txt009XSP000F030 = New XCM.BT_TextBox()
        Me.lbl010XSP000F030 = New System.Windows.Forms.Label()
        Me.txt011XSP000F030 = New XCM.BT_TextBox()
        Me.lbl012XSP000F030 = New System.Windows.Forms.Label()
        Me.cmb013XSP000F030 = New System.Windows.Forms.ComboBox()
        Me.lbl014XSP000F030 = New System.Windows.Forms.Label()
        Me.dte015XSP000F030 = New XCM.BT_Date()
        Me.lbl016XSP000F030 = New System.Windows.Forms.Label()
        Me.txt017XSP000F030 = New XCM.BT_TextBox()
        Me.pnl001XSP000F030.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnl001XSP000F030
        '
        Me.pnl001XSP000F030.BackColor = System.Drawing.Color.DarkRed
        Me.pnl001XSP000F030.Controls.Add(Me.lbl002XSP000F030)
        Me.pnl001XSP000F030.Controls.Add(Me.btn003XSP000F030)
        Me.pnl001XSP000F030.Controls.Add(Me.btn004XSP000F030)
        Me.pnl001XSP000F030.Controls.Add(Me.btn005XSP000F030)
        Me.pnl001XSP000F030.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl001XSP000F030.Location = New System.Drawing.Point(0, 0)
        Me.pnl001XSP000F030.Name = "pnl001XSP000F030"
        Me.pnl001XSP000F030.Size = New System.Drawing.Size(620, 35)
        Me.pnl001XSP000F030.TabIndex = 0
        '
        'lbl002XSP000F030
        '
        Me.lbl002XSP000F030.AutoSize = True
        Me.lbl002XSP000F030.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl002XSP000F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl002XSP000F030.ForeColor = System.Drawing.Color.White
        Me.lbl002XSP000F030.Location = New System.Drawing.Point(10, 3)
        Me.lbl002XSP000F030.Name = "lbl002XSP000F030"
        Me.lbl002XSP000F030.Size = New System.Drawing.Size(108, 26)
        Me.lbl002XSP000F030.TabIndex = 0
        Me.lbl002XSP000F030.Text = "患者情報"
        '
        'btn003XSP000F030
        '
        Me.btn003XSP000F030.BackColor = System.Drawing.SystemColors.Control
        Me.btn003XSP000F030.Location = New System.Drawing.Point(266, 2)
        Me.btn003XSP000F030.Name = "btn003XSP000F030"
        Me.btn003XSP000F030.Size = New System.Drawing.Size(115, 30)
        Me.btn003XSP000F030.TabIndex = 1
        Me.btn003XSP000F030.TabStop = False
        Me.btn003XSP000F030.Text = "削除(F5)"
        Me.btn003XSP000F030.UseVisualStyleBackColor = True
        '
        'btn004XSP000F030
        '
        Me.btn004XSP000F030.BackColor = System.Drawing.SystemColors.Control
        Me.btn004XSP000F030.Location = New System.Drawing.Point(384, 2)
        Me.btn004XSP000F030.Name = "btn004XSP000F030"
        Me.btn004XSP000F030.Size = New System.Drawing.Size(115, 30)
        Me.btn004XSP000F030.TabIndex = 2
        Me.btn004XSP000F030.TabStop = False
        Me.btn004XSP000F030.Text = "更新(F7)"
        Me.btn004XSP000F030.UseVisualStyleBackColor = True
        '
        'btn005XSP000F030
        '
        Me.btn005XSP000F030.BackColor = System.Drawing.SystemColors.Control
        Me.btn005XSP000F030.Location = New System.Drawing.Point(502, 2)
        Me.btn005XSP000F030.Name = "btn005XSP000F030"
        Me.btn005XSP000F030.Size = New System.Drawing.Size(115, 30)
        Me.btn005XSP000F030.TabIndex = 3
        Me.btn005XSP000F030.TabStop = False
        Me.btn005XSP000F030.Text = "終了(F12)"
        Me.btn005XSP000F030.UseVisualStyleBackColor = True
        '
        'lbl006XSP000F030
        '
        Me.lbl006XSP000F030.Location = New System.Drawing.Point(12, 52)
        Me.lbl006XSP000F030.Name = "lbl006XSP000F030"
        Me.lbl006XSP000F030.Size = New System.Drawing.Size(100, 24)
        Me.lbl006XSP000F030.TabIndex = 1
        Me.lbl006XSP000F030.Text = "患者番号"
        Me.lbl006XSP000F030.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl007XSP000F030
        '
        Me.lbl007XSP000F030.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl007XSP000F030.Location = New System.Drawing.Point(118, 52)
        Me.lbl007XSP000F030.Name = "lbl007XSP000F030"
        Me.lbl007XSP000F030.Size = New System.Drawing.Size(180, 24)
        Me.lbl007XSP000F030.TabIndex = 2
        Me.lbl007XSP000F030.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl008XSP000F030
        '
        Me.lbl008XSP000F030.Location = New System.Drawing.Point(12, 84)
        Me.lbl008XSP000F030.Name = "lbl008XSP000F030"
        Me.lbl008XSP000F030.Size = New System.Drawing.Size(100, 24)
        Me.lbl008XSP000F030.TabIndex = 3
        Me.lbl008XSP000F030.Text = "氏名"
        Me.lbl008XSP000F030.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt009XSP000F030
        '
        Me.txt009XSP000F030.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt009XSP000F030.Location = New System.Drawing.Point(118, 84)
        Me.txt009XSP000F030.MaxLength = 40
        Me.txt009XSP000F030.Name = "txt009XSP000F030"
        Me.txt009XSP000F030.Size = New System.Drawing.Size(330, 22)
        Me.txt009XSP000F030.TabIndex = 4
        '
        'lbl010XSP000F030
        '
        Me.lbl010XSP000F030.Location = New System.Drawing.Point(12, 116)
        Me.lbl010XSP000F030.Name = "lbl010XSP000F030"
        Me.lbl010XSP000F030.Size = New System.Drawing.Size(100, 24)
        Me.lbl010XSP000F030.TabIndex = 5
        Me.lbl010XSP000F030.Text = "フリガナ"
        Me.lbl010XSP000F030.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt011XSP000F030
        '
        Me.txt011XSP000F030.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txt011XSP000F030.Location = New System.Drawing.Point(118, 116)
        Me.txt011XSP000F030.MaxLength = 40
        Me.txt011XSP000F030.Name = "txt011XSP000F030"
        Me.txt011XSP000F030.Size = New System.Drawing.Size(330, 22)
        Me.txt011XSP000F030.TabIndex = 6
        '
        'lbl012XSP000F030
        '
        Me.lbl012XSP000F030.Location = New System.Drawing.Point(12, 148)
        Me.lbl012XSP000F030.Name = "lbl012XSP000F030"
        Me.lbl012XSP000F030.Size = New System.Drawing.Size(100, 24)
        Me.lbl012XSP000F030.TabIndex = 7
        Me.lbl012XSP000F030.Text = "性別"
        Me.lbl012XSP000F030.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb013XSP000F030
        '
        Me.cmb013XSP000F030.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb013XSP000F030.Location = New System.Drawing.Point(118, 148)
        Me.cmb013XSP000F030.Name = "cmb013XSP000F030"
        Me.cmb013XSP000F030.Size = New System.Drawing.Size(120, 23)
        Me.cmb013XSP000F030.TabIndex = 8
        '
        'lbl014XSP000F030
        '
        Me.lbl014XSP000F030.Location = New System.Drawing.Point(12, 180)
        Me.lbl014XSP000F030.Name = "lbl014XSP000F030"
        Me.lbl014XSP000F030.Size = New System.Drawing.Size(100, 24)
        Me.lbl014XSP000F030.TabIndex = 9
        Me.lbl014XSP000F030.Text = "生年月日"
        Me.lbl014XSP000F030.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dte015XSP000F030
        '
        Me.dte015XSP000F030.Location = New System.Drawing.Point(118, 180)
        Me.dte015XSP000F030.Name = "dte015XSP000F030"
        Me.dte015XSP000F030.Size = New System.Drawing.Size(120, 24)
        Me.dte015XSP000F030.TabIndex = 10
        '
        'lbl016XSP000F030
        '
        Me.lbl016XSP000F030.Location = New System.Drawing.Point(12, 212)
        Me.lbl016XSP000F030.Name = "lbl016XSP000F030"
        Me.lbl016XSP000F030.Size = New System.Drawing.Size(100, 24)
        Me.lbl016XSP000F030.TabIndex = 11
        Me.lbl016XSP000F030.Text = "備考"
        Me.lbl016XSP000F030.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt017XSP000F030
        '
        Me.txt017XSP000F030.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt017XSP000F030.Location = New System.Drawing.Point(118, 212)
        Me.txt017XSP000F030.MaxLength = 200
        Me.txt017XSP000F030.Multiline = True
        Me.txt017XSP000F030.Name = "txt017XSP000F030"
        Me.txt017XSP000F030.Size = New System.Drawing.Size(490, 60)
        Me.txt017XSP000F030.TabIndex = 12
        '
        'XSP000F030
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 310)
        Me.Controls.Add(Me.pnl001XSP000F030)
        Me.Controls.Add(Me.lbl006XSP000F030)
        Me.Controls.Add(Me.lbl007XSP000F030)
        Me.Controls.Add(Me.lbl008XSP000F030)
        Me.Controls.Add(Me.txt009XSP000F030)
        Me.Controls.Add(Me.lbl010XSP000F030)
        Me.Controls.Add(Me.txt011XSP000F030)
        Me.Controls.Add(Me.lbl012XSP000F030)
        Me.Controls.Add(Me.cmb013XSP000F030)
        Me.Controls.Add(Me.lbl014XSP000F030)
        Me.Controls.Add(Me.dte015XSP000F030)
        Me.Controls.Add(Me.lbl016XSP000F030)
        Me.Controls.Add(Me.txt017XSP000F030)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "XSP000F030"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "患者情報"
        Me.Controls.SetChildIndex(Me.pnl001XSP000F030, 0)
        Me.pnl001XSP000F030.ResumeLayout(False)
        Me.pnl001XSP000F030.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnl001XSP000F030 As System.Windows.Forms.Panel
    Friend WithEvents lbl002XSP000F030 As System.Windows.Forms.Label
    Friend WithEvents btn003XSP000F030 As System.Windows.Forms.Button
    Friend WithEvents btn004XSP000F030 As System.Windows.Forms.Button
    Friend WithEvents btn005XSP000F030 As System.Windows.Forms.Button
    Friend WithEvents lbl006XSP000F030 As System.Windows.Forms.Label
    Friend WithEvents lbl007XSP000F030 As System.Windows.Forms.Label
    Friend WithEvents lbl008XSP000F030 As System.Windows.Forms.Label
    Friend WithEvents txt009XSP000F030 As XCM.BT_TextBox
    Friend WithEvents lbl010XSP000F030 As System.Windows.Forms.Label
    Friend WithEvents txt011XSP000F030 As XCM.BT_TextBox
    Friend WithEvents lbl012XSP000F030 As System.Windows.Forms.Label
    Friend WithEvents cmb013XSP000F030 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl014XSP000F030 As System.Windows.Forms.Label
    Friend WithEvents dte015XSP000F030 As XCM.BT_Date
    Friend WithEvents lbl016XSP000F030 As System.Windows.Forms.Label
    Friend WithEvents txt017XSP000F030 As XCM.BT_TextBox
End Class
