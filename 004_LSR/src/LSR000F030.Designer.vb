<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LSR000F030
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnl001LSR000F030 = New System.Windows.Forms.Panel
        Me.lbl002LSR000F030 = New System.Windows.Forms.Label
        Me.lbl004LSR000F030 = New System.Windows.Forms.Label
        Me.pct003LSR000F030 = New System.Windows.Forms.PictureBox
        Me.btn008LSR000F030 = New System.Windows.Forms.Button
        Me.grp005LSR000F030 = New System.Windows.Forms.GroupBox
        Me.rdo007LSR000F030 = New System.Windows.Forms.RadioButton
        Me.rdo006LSR000F030 = New System.Windows.Forms.RadioButton
        Me.grp009LSR000F030 = New System.Windows.Forms.GroupBox
        Me.btn013LSR000F030 = New System.Windows.Forms.Button
        Me.cmb012LSR000F030 = New XCM.BT_MultiComboBox
        Me.lbl011LSR000F030 = New System.Windows.Forms.Label
        Me.btn015LSR000F030 = New System.Windows.Forms.Button
        Me.btn014LSR000F030 = New System.Windows.Forms.Button
        Me.lbl010LSR000F030 = New System.Windows.Forms.Label
        Me.grp016LSR000F030 = New System.Windows.Forms.GroupBox
        Me.txt021LSR000F030 = New XCM.BT_TextBox
        Me.btn022LSR000F030 = New System.Windows.Forms.Button
        Me.txt019LSR000F030 = New XCM.BT_TextBox
        Me.lbl020LSR000F030 = New System.Windows.Forms.Label
        Me.lbl018LSR000F030 = New System.Windows.Forms.Label
        Me.btn023LSR000F030 = New System.Windows.Forms.Button
        Me.lbl017LSR000F030 = New System.Windows.Forms.Label
        Me.grp024LSR000F030 = New System.Windows.Forms.GroupBox
        Me.lbl025LSR000F030 = New System.Windows.Forms.Label
        Me.btn026LSR000F030 = New System.Windows.Forms.Button
        Me.pnl001LSR000F030.SuspendLayout()
        CType(Me.pct003LSR000F030, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp005LSR000F030.SuspendLayout()
        Me.grp009LSR000F030.SuspendLayout()
        Me.grp016LSR000F030.SuspendLayout()
        Me.grp024LSR000F030.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnl001LSR000F030
        '
        Me.pnl001LSR000F030.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl001LSR000F030.BackColor = System.Drawing.Color.DarkRed
        Me.pnl001LSR000F030.Controls.Add(Me.lbl002LSR000F030)
        Me.pnl001LSR000F030.Controls.Add(Me.lbl004LSR000F030)
        Me.pnl001LSR000F030.Controls.Add(Me.pct003LSR000F030)
        Me.pnl001LSR000F030.Controls.Add(Me.btn008LSR000F030)
        Me.pnl001LSR000F030.Controls.Add(Me.grp005LSR000F030)
        Me.pnl001LSR000F030.Location = New System.Drawing.Point(2, 1)
        Me.pnl001LSR000F030.Margin = New System.Windows.Forms.Padding(0)
        Me.pnl001LSR000F030.Name = "pnl001LSR000F030"
        Me.pnl001LSR000F030.Size = New System.Drawing.Size(787, 35)
        Me.pnl001LSR000F030.TabIndex = 3
        '
        'lbl002LSR000F030
        '
        Me.lbl002LSR000F030.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl002LSR000F030.AutoSize = True
        Me.lbl002LSR000F030.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl002LSR000F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl002LSR000F030.ForeColor = System.Drawing.Color.White
        Me.lbl002LSR000F030.Location = New System.Drawing.Point(10, 3)
        Me.lbl002LSR000F030.Margin = New System.Windows.Forms.Padding(7, 0, 7, 0)
        Me.lbl002LSR000F030.Name = "lbl002LSR000F030"
        Me.lbl002LSR000F030.Size = New System.Drawing.Size(108, 26)
        Me.lbl002LSR000F030.TabIndex = 0
        Me.lbl002LSR000F030.Text = "結果出力"
        Me.lbl002LSR000F030.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl004LSR000F030
        '
        Me.lbl004LSR000F030.AutoSize = True
        Me.lbl004LSR000F030.BackColor = System.Drawing.Color.DarkRed
        Me.lbl004LSR000F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl004LSR000F030.ForeColor = System.Drawing.Color.White
        Me.lbl004LSR000F030.Location = New System.Drawing.Point(449, 12)
        Me.lbl004LSR000F030.Name = "lbl004LSR000F030"
        Me.lbl004LSR000F030.Size = New System.Drawing.Size(37, 13)
        Me.lbl004LSR000F030.TabIndex = 1004
        Me.lbl004LSR000F030.Text = "氏名"
        '
        'pct003LSR000F030
        '
        Me.pct003LSR000F030.BackColor = System.Drawing.Color.Black
        Me.pct003LSR000F030.Location = New System.Drawing.Point(13, 6)
        Me.pct003LSR000F030.Name = "pct003LSR000F030"
        Me.pct003LSR000F030.Size = New System.Drawing.Size(108, 26)
        Me.pct003LSR000F030.TabIndex = 6
        Me.pct003LSR000F030.TabStop = False
        '
        'btn008LSR000F030
        '
        Me.btn008LSR000F030.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btn008LSR000F030.BackColor = System.Drawing.SystemColors.Control
        Me.btn008LSR000F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn008LSR000F030.Location = New System.Drawing.Point(669, 2)
        Me.btn008LSR000F030.Margin = New System.Windows.Forms.Padding(3, 2, 3, 3)
        Me.btn008LSR000F030.Name = "btn008LSR000F030"
        Me.btn008LSR000F030.Size = New System.Drawing.Size(115, 30)
        Me.btn008LSR000F030.TabIndex = 5
        Me.btn008LSR000F030.Text = "閉じる(F12)"
        Me.btn008LSR000F030.UseVisualStyleBackColor = True
        '
        'grp005LSR000F030
        '
        Me.grp005LSR000F030.BackColor = System.Drawing.Color.DarkRed
        Me.grp005LSR000F030.Controls.Add(Me.rdo007LSR000F030)
        Me.grp005LSR000F030.Controls.Add(Me.rdo006LSR000F030)
        Me.grp005LSR000F030.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grp005LSR000F030.Location = New System.Drawing.Point(492, -4)
        Me.grp005LSR000F030.Name = "grp005LSR000F030"
        Me.grp005LSR000F030.Size = New System.Drawing.Size(135, 36)
        Me.grp005LSR000F030.TabIndex = 1
        Me.grp005LSR000F030.TabStop = False
        '
        'rdo007LSR000F030
        '
        Me.rdo007LSR000F030.ForeColor = System.Drawing.SystemColors.Control
        Me.rdo007LSR000F030.Location = New System.Drawing.Point(66, 13)
        Me.rdo007LSR000F030.Name = "rdo007LSR000F030"
        Me.rdo007LSR000F030.Size = New System.Drawing.Size(63, 18)
        Me.rdo007LSR000F030.TabIndex = 1
        Me.rdo007LSR000F030.Text = "無し"
        Me.rdo007LSR000F030.UseVisualStyleBackColor = True
        '
        'rdo006LSR000F030
        '
        Me.rdo006LSR000F030.Checked = True
        Me.rdo006LSR000F030.ForeColor = System.Drawing.SystemColors.Control
        Me.rdo006LSR000F030.Location = New System.Drawing.Point(7, 12)
        Me.rdo006LSR000F030.Name = "rdo006LSR000F030"
        Me.rdo006LSR000F030.Size = New System.Drawing.Size(62, 18)
        Me.rdo006LSR000F030.TabIndex = 0
        Me.rdo006LSR000F030.TabStop = True
        Me.rdo006LSR000F030.Text = "有り"
        Me.rdo006LSR000F030.UseVisualStyleBackColor = True
        '
        'grp009LSR000F030
        '
        Me.grp009LSR000F030.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp009LSR000F030.Controls.Add(Me.btn013LSR000F030)
        Me.grp009LSR000F030.Controls.Add(Me.cmb012LSR000F030)
        Me.grp009LSR000F030.Controls.Add(Me.lbl011LSR000F030)
        Me.grp009LSR000F030.Controls.Add(Me.btn015LSR000F030)
        Me.grp009LSR000F030.Controls.Add(Me.btn014LSR000F030)
        Me.grp009LSR000F030.Controls.Add(Me.lbl010LSR000F030)
        Me.grp009LSR000F030.Location = New System.Drawing.Point(2, 32)
        Me.grp009LSR000F030.Name = "grp009LSR000F030"
        Me.grp009LSR000F030.Size = New System.Drawing.Size(787, 212)
        Me.grp009LSR000F030.TabIndex = 0
        Me.grp009LSR000F030.TabStop = False
        '
        'btn013LSR000F030
        '
        Me.btn013LSR000F030.Location = New System.Drawing.Point(673, 57)
        Me.btn013LSR000F030.Margin = New System.Windows.Forms.Padding(0)
        Me.btn013LSR000F030.Name = "btn013LSR000F030"
        Me.btn013LSR000F030.Size = New System.Drawing.Size(69, 23)
        Me.btn013LSR000F030.TabIndex = 999
        Me.btn013LSR000F030.TabStop = False
        Me.btn013LSR000F030.Text = "登録"
        Me.btn013LSR000F030.UseVisualStyleBackColor = True
        '
        'cmb012LSR000F030
        '
        Me.cmb012LSR000F030.ColWidths = New String() {"0", "60"}
        Me.cmb012LSR000F030.DisplayMember = "TITLE"
        Me.cmb012LSR000F030.DisplayMemberEx = Nothing
        Me.cmb012LSR000F030.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb012LSR000F030.DropDownWidth = 431
        Me.cmb012LSR000F030.FindChk = False
        Me.cmb012LSR000F030.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmb012LSR000F030.Location = New System.Drawing.Point(165, 58)
        Me.cmb012LSR000F030.MaxLength = 50
        Me.cmb012LSR000F030.Name = "cmb012LSR000F030"
        Me.cmb012LSR000F030.Size = New System.Drawing.Size(505, 23)
        Me.cmb012LSR000F030.TabIndex = 1
        Me.cmb012LSR000F030.ValueMember = "TITLESERIAL_NO"
        '
        'lbl011LSR000F030
        '
        Me.lbl011LSR000F030.AutoSize = True
        Me.lbl011LSR000F030.Location = New System.Drawing.Point(40, 60)
        Me.lbl011LSR000F030.Name = "lbl011LSR000F030"
        Me.lbl011LSR000F030.Size = New System.Drawing.Size(71, 15)
        Me.lbl011LSR000F030.TabIndex = 999
        Me.lbl011LSR000F030.Text = "タイトル"
        '
        'btn015LSR000F030
        '
        Me.btn015LSR000F030.Location = New System.Drawing.Point(690, 162)
        Me.btn015LSR000F030.Name = "btn015LSR000F030"
        Me.btn015LSR000F030.Size = New System.Drawing.Size(85, 40)
        Me.btn015LSR000F030.TabIndex = 999
        Me.btn015LSR000F030.TabStop = False
        Me.btn015LSR000F030.Text = "印刷" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&P)"
        Me.btn015LSR000F030.UseVisualStyleBackColor = True
        '
        'btn014LSR000F030
        '
        Me.btn014LSR000F030.Location = New System.Drawing.Point(598, 162)
        Me.btn014LSR000F030.Name = "btn014LSR000F030"
        Me.btn014LSR000F030.Size = New System.Drawing.Size(85, 40)
        Me.btn014LSR000F030.TabIndex = 999
        Me.btn014LSR000F030.TabStop = False
        Me.btn014LSR000F030.Text = "ﾌﾟﾚﾋﾞｭｰ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&L)"
        Me.btn014LSR000F030.UseVisualStyleBackColor = True
        '
        'lbl010LSR000F030
        '
        Me.lbl010LSR000F030.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl010LSR000F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl010LSR000F030.Location = New System.Drawing.Point(10, 16)
        Me.lbl010LSR000F030.Name = "lbl010LSR000F030"
        Me.lbl010LSR000F030.Size = New System.Drawing.Size(143, 24)
        Me.lbl010LSR000F030.TabIndex = 999
        Me.lbl010LSR000F030.Text = "レポート"
        Me.lbl010LSR000F030.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp016LSR000F030
        '
        Me.grp016LSR000F030.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp016LSR000F030.Controls.Add(Me.txt021LSR000F030)
        Me.grp016LSR000F030.Controls.Add(Me.btn022LSR000F030)
        Me.grp016LSR000F030.Controls.Add(Me.txt019LSR000F030)
        Me.grp016LSR000F030.Controls.Add(Me.lbl020LSR000F030)
        Me.grp016LSR000F030.Controls.Add(Me.lbl018LSR000F030)
        Me.grp016LSR000F030.Controls.Add(Me.btn023LSR000F030)
        Me.grp016LSR000F030.Controls.Add(Me.lbl017LSR000F030)
        Me.grp016LSR000F030.Location = New System.Drawing.Point(2, 241)
        Me.grp016LSR000F030.Name = "grp016LSR000F030"
        Me.grp016LSR000F030.Size = New System.Drawing.Size(787, 162)
        Me.grp016LSR000F030.TabIndex = 1
        Me.grp016LSR000F030.TabStop = False
        '
        'txt021LSR000F030
        '
        Me.txt021LSR000F030.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt021LSR000F030.Location = New System.Drawing.Point(165, 83)
        Me.txt021LSR000F030.MaxLength = 200
        Me.txt021LSR000F030.Name = "txt021LSR000F030"
        Me.txt021LSR000F030.Size = New System.Drawing.Size(547, 22)
        Me.txt021LSR000F030.TabIndex = 2
        '
        'btn022LSR000F030
        '
        Me.btn022LSR000F030.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn022LSR000F030.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn022LSR000F030.Location = New System.Drawing.Point(715, 82)
        Me.btn022LSR000F030.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btn022LSR000F030.Name = "btn022LSR000F030"
        Me.btn022LSR000F030.Size = New System.Drawing.Size(24, 24)
        Me.btn022LSR000F030.TabIndex = 999
        Me.btn022LSR000F030.TabStop = False
        Me.btn022LSR000F030.UseVisualStyleBackColor = True
        '
        'txt019LSR000F030
        '
        Me.txt019LSR000F030.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt019LSR000F030.Location = New System.Drawing.Point(165, 57)
        Me.txt019LSR000F030.MaxLength = 30
        Me.txt019LSR000F030.Name = "txt019LSR000F030"
        Me.txt019LSR000F030.Size = New System.Drawing.Size(548, 22)
        Me.txt019LSR000F030.TabIndex = 1
        '
        'lbl020LSR000F030
        '
        Me.lbl020LSR000F030.AutoSize = True
        Me.lbl020LSR000F030.Location = New System.Drawing.Point(40, 86)
        Me.lbl020LSR000F030.Name = "lbl020LSR000F030"
        Me.lbl020LSR000F030.Size = New System.Drawing.Size(119, 15)
        Me.lbl020LSR000F030.TabIndex = 999
        Me.lbl020LSR000F030.Text = "書式ファイル名"
        '
        'lbl018LSR000F030
        '
        Me.lbl018LSR000F030.AutoSize = True
        Me.lbl018LSR000F030.Location = New System.Drawing.Point(40, 60)
        Me.lbl018LSR000F030.Name = "lbl018LSR000F030"
        Me.lbl018LSR000F030.Size = New System.Drawing.Size(119, 15)
        Me.lbl018LSR000F030.TabIndex = 999
        Me.lbl018LSR000F030.Text = "出力ファイル名"
        '
        'btn023LSR000F030
        '
        Me.btn023LSR000F030.CausesValidation = False
        Me.btn023LSR000F030.Location = New System.Drawing.Point(689, 112)
        Me.btn023LSR000F030.Name = "btn023LSR000F030"
        Me.btn023LSR000F030.Size = New System.Drawing.Size(85, 40)
        Me.btn023LSR000F030.TabIndex = 999
        Me.btn023LSR000F030.TabStop = False
        Me.btn023LSR000F030.Text = "実行" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&K)"
        Me.btn023LSR000F030.UseVisualStyleBackColor = True
        '
        'lbl017LSR000F030
        '
        Me.lbl017LSR000F030.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl017LSR000F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl017LSR000F030.Location = New System.Drawing.Point(10, 16)
        Me.lbl017LSR000F030.Name = "lbl017LSR000F030"
        Me.lbl017LSR000F030.Size = New System.Drawing.Size(143, 23)
        Me.lbl017LSR000F030.TabIndex = 999
        Me.lbl017LSR000F030.Text = "ＥＸＣＥＬ"
        Me.lbl017LSR000F030.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grp024LSR000F030
        '
        Me.grp024LSR000F030.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp024LSR000F030.Controls.Add(Me.lbl025LSR000F030)
        Me.grp024LSR000F030.Controls.Add(Me.btn026LSR000F030)
        Me.grp024LSR000F030.Location = New System.Drawing.Point(2, 400)
        Me.grp024LSR000F030.Name = "grp024LSR000F030"
        Me.grp024LSR000F030.Size = New System.Drawing.Size(787, 128)
        Me.grp024LSR000F030.TabIndex = 2
        Me.grp024LSR000F030.TabStop = False
        '
        'lbl025LSR000F030
        '
        Me.lbl025LSR000F030.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl025LSR000F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl025LSR000F030.Location = New System.Drawing.Point(10, 16)
        Me.lbl025LSR000F030.Name = "lbl025LSR000F030"
        Me.lbl025LSR000F030.Size = New System.Drawing.Size(143, 23)
        Me.lbl025LSR000F030.TabIndex = 999
        Me.lbl025LSR000F030.Text = "ＣＳＶ出力"
        Me.lbl025LSR000F030.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn026LSR000F030
        '
        Me.btn026LSR000F030.CausesValidation = False
        Me.btn026LSR000F030.Location = New System.Drawing.Point(689, 78)
        Me.btn026LSR000F030.Name = "btn026LSR000F030"
        Me.btn026LSR000F030.Size = New System.Drawing.Size(85, 40)
        Me.btn026LSR000F030.TabIndex = 999
        Me.btn026LSR000F030.TabStop = False
        Me.btn026LSR000F030.Text = "実行" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&T)"
        Me.btn026LSR000F030.UseVisualStyleBackColor = True
        '
        'LSR000F030
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(791, 557)
        Me.Controls.Add(Me.pnl001LSR000F030)
        Me.Controls.Add(Me.grp009LSR000F030)
        Me.Controls.Add(Me.grp016LSR000F030)
        Me.Controls.Add(Me.grp024LSR000F030)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "LSR000F030"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.Controls.SetChildIndex(Me.grp024LSR000F030, 0)
        Me.Controls.SetChildIndex(Me.grp016LSR000F030, 0)
        Me.Controls.SetChildIndex(Me.grp009LSR000F030, 0)
        Me.Controls.SetChildIndex(Me.pnl001LSR000F030, 0)
        Me.pnl001LSR000F030.ResumeLayout(False)
        Me.pnl001LSR000F030.PerformLayout()
        CType(Me.pct003LSR000F030, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp005LSR000F030.ResumeLayout(False)
        Me.grp009LSR000F030.ResumeLayout(False)
        Me.grp009LSR000F030.PerformLayout()
        Me.grp016LSR000F030.ResumeLayout(False)
        Me.grp016LSR000F030.PerformLayout()
        Me.grp024LSR000F030.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Protected WithEvents btn008LSR000F030 As System.Windows.Forms.Button
    Protected WithEvents lbl002LSR000F030 As System.Windows.Forms.Label
    Protected WithEvents pnl001LSR000F030 As System.Windows.Forms.Panel
    Protected WithEvents pct003LSR000F030 As System.Windows.Forms.PictureBox
    Protected WithEvents grp009LSR000F030 As System.Windows.Forms.GroupBox
    Protected WithEvents btn013LSR000F030 As System.Windows.Forms.Button
    Protected WithEvents cmb012LSR000F030 As XCM.BT_MultiComboBox
    Protected WithEvents lbl011LSR000F030 As System.Windows.Forms.Label
    Protected WithEvents btn015LSR000F030 As System.Windows.Forms.Button
    Protected WithEvents btn014LSR000F030 As System.Windows.Forms.Button
    Protected WithEvents lbl010LSR000F030 As System.Windows.Forms.Label
    Protected WithEvents lbl004LSR000F030 As System.Windows.Forms.Label
    Protected WithEvents grp016LSR000F030 As System.Windows.Forms.GroupBox
    Protected WithEvents lbl020LSR000F030 As System.Windows.Forms.Label
    Protected WithEvents lbl018LSR000F030 As System.Windows.Forms.Label
    Protected WithEvents btn023LSR000F030 As System.Windows.Forms.Button
    Protected WithEvents lbl017LSR000F030 As System.Windows.Forms.Label
    Protected WithEvents grp005LSR000F030 As System.Windows.Forms.GroupBox
    Protected WithEvents rdo007LSR000F030 As System.Windows.Forms.RadioButton
    Protected WithEvents rdo006LSR000F030 As System.Windows.Forms.RadioButton
    Protected WithEvents grp024LSR000F030 As System.Windows.Forms.GroupBox
    Protected WithEvents lbl025LSR000F030 As System.Windows.Forms.Label
    Protected WithEvents btn026LSR000F030 As System.Windows.Forms.Button
    Protected WithEvents txt019LSR000F030 As XCM.BT_TextBox
    Protected WithEvents btn022LSR000F030 As System.Windows.Forms.Button
    Protected WithEvents txt021LSR000F030 As XCM.BT_TextBox
End Class
