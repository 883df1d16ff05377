<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XSY040F010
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
        Me.pnl001XSY040F010 = New System.Windows.Forms.Panel()
        Me.lbl002XSY040F010 = New System.Windows.Forms.Label()
        Me.pic003XSY040F010 = New System.Windows.Forms.PictureBox()
        Me.btn004XSY040F010 = New System.Windows.Forms.Button()
        Me.btn005XSY040F010 = New System.Windows.Forms.Button()
        Me.lbl006XSY040F010 = New System.Windows.Forms.Label()
        Me.lbl007XSY040F010 = New System.Windows.Forms.Label()
        Me.lbl008XSY040F010 = New System.Windows.Forms.Label()
        Me.txt009XSY040F010 = New XCM.BT_TextBox()
        Me.lbl010XSY040F010 = New System.Windows.Forms.Label()
        Me.txt011XSY040F010 = New XCM.BT_TextBox()
        Me.lbl012XSY040F010 = New System.Windows.Forms.Label()
        Me.txt013XSY040F010 = New XCM.BT_TextBox()
        Me.pnl001XSY040F010.SuspendLayout()
        CType(Me.pic003XSY040F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnl001XSY040F010
        '
        Me.pnl001XSY040F010.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl001XSY040F010.BackColor = System.Drawing.Color.DarkRed
        Me.pnl001XSY040F010.Controls.Add(Me.lbl002XSY040F010)
        Me.pnl001XSY040F010.Controls.Add(Me.pic003XSY040F010)
        Me.pnl001XSY040F010.Controls.Add(Me.btn004XSY040F010)
        Me.pnl001XSY040F010.Controls.Add(Me.btn005XSY040F010)
        Me.pnl001XSY040F010.Location = New System.Drawing.Point(2, 1)
        Me.pnl001XSY040F010.Margin = New System.Windows.Forms.Padding(0)
        Me.pnl001XSY040F010.Name = "pnl001XSY040F010"
        Me.pnl001XSY040F010.Size = New System.Drawing.Size(516, 55)
        Me.pnl001XSY040F010.TabIndex = 0
        '
        'lbl002XSY040F010
        '
        Me.lbl002XSY040F010.AutoSize = True
        Me.lbl002XSY040F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl002XSY040F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl002XSY040F010.ForeColor = System.Drawing.Color.White
        Me.lbl002XSY040F010.Location = New System.Drawing.Point(11, 8)
        Me.lbl002XSY040F010.Name = "lbl002XSY040F010"
        Me.lbl002XSY040F010.TabIndex = 1
        Me.lbl002XSY040F010.Text = "パスワード変更"
        Me.lbl002XSY040F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pic003XSY040F010
        '
        Me.pic003XSY040F010.BackColor = System.Drawing.Color.Black
        Me.pic003XSY040F010.Location = New System.Drawing.Point(14, 11)
        Me.pic003XSY040F010.Name = "pic003XSY040F010"
        Me.pic003XSY040F010.Size = New System.Drawing.Size(144, 33)
        Me.pic003XSY040F010.TabIndex = 2
        Me.pic003XSY040F010.TabStop = False
        '
        'btn004XSY040F010
        '
        Me.btn004XSY040F010.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btn004XSY040F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn004XSY040F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn004XSY040F010.Location = New System.Drawing.Point(333, 7)
        Me.btn004XSY040F010.Name = "btn004XSY040F010"
        Me.btn004XSY040F010.Size = New System.Drawing.Size(85, 40)
        Me.btn004XSY040F010.TabIndex = 3
        Me.btn004XSY040F010.TabStop = False
        Me.btn004XSY040F010.Text = "変更" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F7)"
        Me.btn004XSY040F010.UseVisualStyleBackColor = True
        '
        'btn005XSY040F010
        '
        Me.btn005XSY040F010.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btn005XSY040F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn005XSY040F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn005XSY040F010.Location = New System.Drawing.Point(424, 7)
        Me.btn005XSY040F010.Name = "btn005XSY040F010"
        Me.btn005XSY040F010.Size = New System.Drawing.Size(85, 40)
        Me.btn005XSY040F010.TabIndex = 4
        Me.btn005XSY040F010.TabStop = False
        Me.btn005XSY040F010.Text = "終了" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F12)"
        Me.btn005XSY040F010.UseVisualStyleBackColor = True
        '
        'lbl006XSY040F010
        '
        Me.lbl006XSY040F010.Location = New System.Drawing.Point(20, 75)
        Me.lbl006XSY040F010.Name = "lbl006XSY040F010"
        Me.lbl006XSY040F010.Size = New System.Drawing.Size(200, 22)
        Me.lbl006XSY040F010.TabIndex = 5
        Me.lbl006XSY040F010.Text = "使用者"
        Me.lbl006XSY040F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl007XSY040F010
        '
        Me.lbl007XSY040F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl007XSY040F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl007XSY040F010.Location = New System.Drawing.Point(225, 75)
        Me.lbl007XSY040F010.Name = "lbl007XSY040F010"
        Me.lbl007XSY040F010.Size = New System.Drawing.Size(280, 22)
        Me.lbl007XSY040F010.TabIndex = 6
        Me.lbl007XSY040F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl008XSY040F010
        '
        Me.lbl008XSY040F010.Location = New System.Drawing.Point(20, 110)
        Me.lbl008XSY040F010.Name = "lbl008XSY040F010"
        Me.lbl008XSY040F010.Size = New System.Drawing.Size(200, 22)
        Me.lbl008XSY040F010.TabIndex = 7
        Me.lbl008XSY040F010.Text = "現在のパスワード"
        Me.lbl008XSY040F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt009XSY040F010
        '
        Me.txt009XSY040F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt009XSY040F010.Location = New System.Drawing.Point(225, 110)
        Me.txt009XSY040F010.MaxLength = 200
        Me.txt009XSY040F010.Name = "txt009XSY040F010"
        Me.txt009XSY040F010.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt009XSY040F010.Size = New System.Drawing.Size(200, 22)
        Me.txt009XSY040F010.TabIndex = 8
        '
        'lbl010XSY040F010
        '
        Me.lbl010XSY040F010.Location = New System.Drawing.Point(20, 145)
        Me.lbl010XSY040F010.Name = "lbl010XSY040F010"
        Me.lbl010XSY040F010.Size = New System.Drawing.Size(200, 22)
        Me.lbl010XSY040F010.TabIndex = 9
        Me.lbl010XSY040F010.Text = "新しいパスワード"
        Me.lbl010XSY040F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt011XSY040F010
        '
        Me.txt011XSY040F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt011XSY040F010.Location = New System.Drawing.Point(225, 145)
        Me.txt011XSY040F010.MaxLength = 200
        Me.txt011XSY040F010.Name = "txt011XSY040F010"
        Me.txt011XSY040F010.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt011XSY040F010.Size = New System.Drawing.Size(200, 22)
        Me.txt011XSY040F010.TabIndex = 10
        '
        'lbl012XSY040F010
        '
        Me.lbl012XSY040F010.Location = New System.Drawing.Point(20, 180)
        Me.lbl012XSY040F010.Name = "lbl012XSY040F010"
        Me.lbl012XSY040F010.Size = New System.Drawing.Size(200, 22)
        Me.lbl012XSY040F010.TabIndex = 11
        Me.lbl012XSY040F010.Text = "新しいパスワード（確認）"
        Me.lbl012XSY040F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt013XSY040F010
        '
        Me.txt013XSY040F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt013XSY040F010.Location = New System.Drawing.Point(225, 180)
        Me.txt013XSY040F010.MaxLength = 200
        Me.txt013XSY040F010.Name = "txt013XSY040F010"
        Me.txt013XSY040F010.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt013XSY040F010.Size = New System.Drawing.Size(200, 22)
        Me.txt013XSY040F010.TabIndex = 12
        '
        'XSY040F010
        '
        Me.ClientSize = New System.Drawing.Size(520, 250)
        Me.Controls.Add(Me.pnl001XSY040F010)
        Me.Controls.Add(Me.lbl006XSY040F010)
        Me.Controls.Add(Me.lbl007XSY040F010)
        Me.Controls.Add(Me.lbl008XSY040F010)
        Me.Controls.Add(Me.txt009XSY040F010)
        Me.Controls.Add(Me.lbl010XSY040F010)
        Me.Controls.Add(Me.txt011XSY040F010)
        Me.Controls.Add(Me.lbl012XSY040F010)
        Me.Controls.Add(Me.txt013XSY040F010)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "XSY040F010"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "パスワード変更"
        Me.pnl001XSY040F010.ResumeLayout(False)
        Me.pnl001XSY040F010.PerformLayout()
        CType(Me.pic003XSY040F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnl001XSY040F010 As System.Windows.Forms.Panel
    Friend WithEvents lbl002XSY040F010 As System.Windows.Forms.Label
    Friend WithEvents pic003XSY040F010 As System.Windows.Forms.PictureBox
    Friend WithEvents btn004XSY040F010 As System.Windows.Forms.Button
    Friend WithEvents btn005XSY040F010 As System.Windows.Forms.Button
    Friend WithEvents lbl006XSY040F010 As System.Windows.Forms.Label
    Friend WithEvents lbl007XSY040F010 As System.Windows.Forms.Label
    Friend WithEvents lbl008XSY040F010 As System.Windows.Forms.Label
    Friend WithEvents txt009XSY040F010 As XCM.BT_TextBox
    Friend WithEvents lbl010XSY040F010 As System.Windows.Forms.Label
    Friend WithEvents txt011XSY040F010 As XCM.BT_TextBox
    Friend WithEvents lbl012XSY040F010 As System.Windows.Forms.Label
    Friend WithEvents txt013XSY040F010 As XCM.BT_TextBox
End Class
