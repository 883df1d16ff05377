<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>  _
Partial Class LMS010F010
    Inherits LMS.LMS000F010

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>  _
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
    <System.Diagnostics.DebuggerStepThrough()>  _
    Private Sub InitializeComponent()
        Me.lbl001LMS010F010 = New System.Windows.Forms.Label()
        Me.pnl002LMS010F010 = New System.Windows.Forms.Panel()
        Me.btn022LMS010F010 = New System.Windows.Forms.Button()
        Me.btn021LMS010F010 = New System.Windows.Forms.Button()
        Me.btn003LMS010F010 = New System.Windows.Forms.Button()
        Me.btn004LMS010F010 = New System.Windows.Forms.Button()
        Me.btn005LMS010F010 = New System.Windows.Forms.Button()
        Me.btn009LMS010F010 = New System.Windows.Forms.Button()
        Me.lbl012LMS010F010 = New System.Windows.Forms.Label()
        Me.pnl015LMS010F010 = New System.Windows.Forms.Panel()
        Me.btn023LMS010F010 = New System.Windows.Forms.Button()
        Me.btn011LMS010F010 = New System.Windows.Forms.Button()
        Me.btn008LMS010F010 = New System.Windows.Forms.Button()
        Me.btn007LMS010F010 = New System.Windows.Forms.Button()
        Me.btn006LMS010F010 = New System.Windows.Forms.Button()
        Me.lbl014LMS010F010 = New System.Windows.Forms.Label()
        Me.pnl013LMS010F010 = New System.Windows.Forms.Panel()
        Me.btn016LMS010F010 = New System.Windows.Forms.Button()
        Me.btn017LMS010F010 = New System.Windows.Forms.Button()
        Me.lbl019LMS010F010 = New System.Windows.Forms.Label()
        Me.pnl020LMS010F010 = New System.Windows.Forms.Panel()
        Me.btn019LMS010F010 = New System.Windows.Forms.Button()
        CType(Me.pct003LMS000F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl001LMS000F010.SuspendLayout()
        Me.pnl002LMS010F010.SuspendLayout()
        Me.pnl015LMS010F010.SuspendLayout()
        Me.pnl013LMS010F010.SuspendLayout()
        Me.pnl020LMS010F010.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl002LMS000F010
        '
        Me.lbl002LMS000F010.Size = New System.Drawing.Size(180, 26)
        Me.lbl002LMS000F010.Text = "マ ス タ 保 守"
        '
        'btn004LMS000F010
        '
        Me.btn004LMS000F010.Location = New System.Drawing.Point(206, 2)
        Me.btn004LMS000F010.Visible = False
        '
        'btn006LMS000F010
        '
        Me.btn006LMS000F010.Location = New System.Drawing.Point(442, 2)
        Me.btn006LMS000F010.Visible = False
        '
        'btn007LMS000F010
        '
        Me.btn007LMS000F010.Location = New System.Drawing.Point(560, 2)
        Me.btn007LMS000F010.Visible = False
        '
        'btn008LMS000F010
        '
        Me.btn008LMS000F010.Location = New System.Drawing.Point(678, 2)
        Me.btn008LMS000F010.Text = "終了(F12)"
        '
        'btn005LMS000F010
        '
        Me.btn005LMS000F010.Location = New System.Drawing.Point(324, 2)
        Me.btn005LMS000F010.Visible = False
        '
        'pct003LMS000F010
        '
        Me.pct003LMS000F010.Size = New System.Drawing.Size(180, 26)
        '
        'pnl001LMS000F010
        '
        Me.pnl001LMS000F010.Size = New System.Drawing.Size(796, 35)
        '
        'lbl001LMS010F010
        '
        Me.lbl001LMS010F010.BackColor = System.Drawing.Color.Gainsboro
        Me.lbl001LMS010F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl001LMS010F010.Location = New System.Drawing.Point(21, 107)
        Me.lbl001LMS010F010.Name = "lbl001LMS010F010"
        Me.lbl001LMS010F010.Size = New System.Drawing.Size(137, 20)
        Me.lbl001LMS010F010.TabIndex = 6
        Me.lbl001LMS010F010.Text = "管理物"
        Me.lbl001LMS010F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnl002LMS010F010
        '
        Me.pnl002LMS010F010.BackColor = System.Drawing.Color.Azure
        Me.pnl002LMS010F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl002LMS010F010.Controls.Add(Me.btn022LMS010F010)
        Me.pnl002LMS010F010.Controls.Add(Me.btn021LMS010F010)
        Me.pnl002LMS010F010.Controls.Add(Me.btn003LMS010F010)
        Me.pnl002LMS010F010.Controls.Add(Me.btn004LMS010F010)
        Me.pnl002LMS010F010.Controls.Add(Me.btn005LMS010F010)
        Me.pnl002LMS010F010.Controls.Add(Me.btn009LMS010F010)
        Me.pnl002LMS010F010.Location = New System.Drawing.Point(14, 120)
        Me.pnl002LMS010F010.Name = "pnl002LMS010F010"
        Me.pnl002LMS010F010.Size = New System.Drawing.Size(769, 75)
        Me.pnl002LMS010F010.TabIndex = 2
        '
        'btn022LMS010F010
        '
        Me.btn022LMS010F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn022LMS010F010.Location = New System.Drawing.Point(582, 10)
        Me.btn022LMS010F010.Name = "btn022LMS010F010"
        Me.btn022LMS010F010.Size = New System.Drawing.Size(138, 25)
        Me.btn022LMS010F010.TabIndex = 4
        Me.btn022LMS010F010.Text = "目的別保管場所"
        Me.btn022LMS010F010.UseVisualStyleBackColor = True
        '
        'btn021LMS010F010
        '
        Me.btn021LMS010F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn021LMS010F010.Location = New System.Drawing.Point(6, 41)
        Me.btn021LMS010F010.Name = "btn021LMS010F010"
        Me.btn021LMS010F010.Size = New System.Drawing.Size(138, 25)
        Me.btn021LMS010F010.TabIndex = 5
        Me.btn021LMS010F010.Text = "明細一括作成"
        Me.btn021LMS010F010.UseVisualStyleBackColor = True
        '
        'btn003LMS010F010
        '
        Me.btn003LMS010F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn003LMS010F010.Location = New System.Drawing.Point(6, 10)
        Me.btn003LMS010F010.Name = "btn003LMS010F010"
        Me.btn003LMS010F010.Size = New System.Drawing.Size(138, 25)
        Me.btn003LMS010F010.TabIndex = 0
        Me.btn003LMS010F010.Text = "管理物"
        Me.btn003LMS010F010.UseVisualStyleBackColor = True
        '
        'btn004LMS010F010
        '
        Me.btn004LMS010F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn004LMS010F010.Location = New System.Drawing.Point(294, 10)
        Me.btn004LMS010F010.Name = "btn004LMS010F010"
        Me.btn004LMS010F010.Size = New System.Drawing.Size(138, 25)
        Me.btn004LMS010F010.TabIndex = 2
        Me.btn004LMS010F010.Text = "管理状況"
        Me.btn004LMS010F010.UseVisualStyleBackColor = True
        '
        'btn005LMS010F010
        '
        Me.btn005LMS010F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn005LMS010F010.Location = New System.Drawing.Point(438, 10)
        Me.btn005LMS010F010.Name = "btn005LMS010F010"
        Me.btn005LMS010F010.Size = New System.Drawing.Size(138, 25)
        Me.btn005LMS010F010.TabIndex = 3
        Me.btn005LMS010F010.Text = "保管場所"
        Me.btn005LMS010F010.UseVisualStyleBackColor = True
        '
        'btn009LMS010F010
        '
        Me.btn009LMS010F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn009LMS010F010.Location = New System.Drawing.Point(150, 10)
        Me.btn009LMS010F010.Name = "btn009LMS010F010"
        Me.btn009LMS010F010.Size = New System.Drawing.Size(138, 25)
        Me.btn009LMS010F010.TabIndex = 1
        Me.btn009LMS010F010.Text = "区分コンボ"
        Me.btn009LMS010F010.UseVisualStyleBackColor = True
        '
        'lbl012LMS010F010
        '
        Me.lbl012LMS010F010.BackColor = System.Drawing.Color.Gainsboro
        Me.lbl012LMS010F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl012LMS010F010.Location = New System.Drawing.Point(21, 202)
        Me.lbl012LMS010F010.Name = "lbl012LMS010F010"
        Me.lbl012LMS010F010.Size = New System.Drawing.Size(137, 20)
        Me.lbl012LMS010F010.TabIndex = 13
        Me.lbl012LMS010F010.Text = "貸出"
        Me.lbl012LMS010F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnl015LMS010F010
        '
        Me.pnl015LMS010F010.BackColor = System.Drawing.Color.Azure
        Me.pnl015LMS010F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl015LMS010F010.Controls.Add(Me.btn023LMS010F010)
        Me.pnl015LMS010F010.Controls.Add(Me.btn011LMS010F010)
        Me.pnl015LMS010F010.Controls.Add(Me.btn008LMS010F010)
        Me.pnl015LMS010F010.Controls.Add(Me.btn007LMS010F010)
        Me.pnl015LMS010F010.Controls.Add(Me.btn006LMS010F010)
        Me.pnl015LMS010F010.Location = New System.Drawing.Point(14, 215)
        Me.pnl015LMS010F010.Name = "pnl015LMS010F010"
        Me.pnl015LMS010F010.Size = New System.Drawing.Size(769, 43)
        Me.pnl015LMS010F010.TabIndex = 3
        '
        'btn023LMS010F010
        '
        Me.btn023LMS010F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn023LMS010F010.Location = New System.Drawing.Point(294, 11)
        Me.btn023LMS010F010.Name = "btn023LMS010F010"
        Me.btn023LMS010F010.Size = New System.Drawing.Size(138, 25)
        Me.btn023LMS010F010.TabIndex = 2
        Me.btn023LMS010F010.Text = "目的別所在場所"
        Me.btn023LMS010F010.UseVisualStyleBackColor = True
        '
        'btn011LMS010F010
        '
        Me.btn011LMS010F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn011LMS010F010.Location = New System.Drawing.Point(438, 11)
        Me.btn011LMS010F010.Name = "btn011LMS010F010"
        Me.btn011LMS010F010.Size = New System.Drawing.Size(137, 25)
        Me.btn011LMS010F010.TabIndex = 3
        Me.btn011LMS010F010.Text = "貸出自由項目"
        Me.btn011LMS010F010.UseVisualStyleBackColor = True
        '
        'btn008LMS010F010
        '
        Me.btn008LMS010F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn008LMS010F010.Location = New System.Drawing.Point(582, 11)
        Me.btn008LMS010F010.Name = "btn008LMS010F010"
        Me.btn008LMS010F010.Size = New System.Drawing.Size(138, 25)
        Me.btn008LMS010F010.TabIndex = 4
        Me.btn008LMS010F010.Text = "貸出コンボ"
        Me.btn008LMS010F010.UseVisualStyleBackColor = True
        '
        'btn007LMS010F010
        '
        Me.btn007LMS010F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn007LMS010F010.Location = New System.Drawing.Point(150, 11)
        Me.btn007LMS010F010.Name = "btn007LMS010F010"
        Me.btn007LMS010F010.Size = New System.Drawing.Size(138, 25)
        Me.btn007LMS010F010.TabIndex = 1
        Me.btn007LMS010F010.Text = "所在場所"
        Me.btn007LMS010F010.UseVisualStyleBackColor = True
        '
        'btn006LMS010F010
        '
        Me.btn006LMS010F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn006LMS010F010.Location = New System.Drawing.Point(6, 11)
        Me.btn006LMS010F010.Name = "btn006LMS010F010"
        Me.btn006LMS010F010.Size = New System.Drawing.Size(138, 25)
        Me.btn006LMS010F010.TabIndex = 0
        Me.btn006LMS010F010.Text = "貸出目的"
        Me.btn006LMS010F010.UseVisualStyleBackColor = True
        '
        'lbl014LMS010F010
        '
        Me.lbl014LMS010F010.BackColor = System.Drawing.Color.Gainsboro
        Me.lbl014LMS010F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl014LMS010F010.Location = New System.Drawing.Point(21, 44)
        Me.lbl014LMS010F010.Name = "lbl014LMS010F010"
        Me.lbl014LMS010F010.Size = New System.Drawing.Size(137, 20)
        Me.lbl014LMS010F010.TabIndex = 15
        Me.lbl014LMS010F010.Text = "頻用"
        Me.lbl014LMS010F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnl013LMS010F010
        '
        Me.pnl013LMS010F010.BackColor = System.Drawing.Color.Azure
        Me.pnl013LMS010F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl013LMS010F010.Controls.Add(Me.btn016LMS010F010)
        Me.pnl013LMS010F010.Controls.Add(Me.btn017LMS010F010)
        Me.pnl013LMS010F010.Location = New System.Drawing.Point(14, 57)
        Me.pnl013LMS010F010.Name = "pnl013LMS010F010"
        Me.pnl013LMS010F010.Size = New System.Drawing.Size(769, 43)
        Me.pnl013LMS010F010.TabIndex = 1
        '
        'btn016LMS010F010
        '
        Me.btn016LMS010F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn016LMS010F010.ForeColor = System.Drawing.Color.Green
        Me.btn016LMS010F010.Location = New System.Drawing.Point(6, 10)
        Me.btn016LMS010F010.Name = "btn016LMS010F010"
        Me.btn016LMS010F010.Size = New System.Drawing.Size(138, 25)
        Me.btn016LMS010F010.TabIndex = 1
        Me.btn016LMS010F010.Text = "職員"
        Me.btn016LMS010F010.UseVisualStyleBackColor = True
        '
        'btn017LMS010F010
        '
        Me.btn017LMS010F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn017LMS010F010.ForeColor = System.Drawing.Color.Green
        Me.btn017LMS010F010.Location = New System.Drawing.Point(150, 10)
        Me.btn017LMS010F010.Name = "btn017LMS010F010"
        Me.btn017LMS010F010.Size = New System.Drawing.Size(138, 25)
        Me.btn017LMS010F010.TabIndex = 2
        Me.btn017LMS010F010.Text = "使用者"
        Me.btn017LMS010F010.UseVisualStyleBackColor = True
        '
        'lbl019LMS010F010
        '
        Me.lbl019LMS010F010.BackColor = System.Drawing.Color.Gainsboro
        Me.lbl019LMS010F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl019LMS010F010.Location = New System.Drawing.Point(21, 267)
        Me.lbl019LMS010F010.Name = "lbl019LMS010F010"
        Me.lbl019LMS010F010.Size = New System.Drawing.Size(137, 20)
        Me.lbl019LMS010F010.TabIndex = 17
        Me.lbl019LMS010F010.Text = "病院名"
        Me.lbl019LMS010F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnl020LMS010F010
        '
        Me.pnl020LMS010F010.BackColor = System.Drawing.Color.Azure
        Me.pnl020LMS010F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl020LMS010F010.Controls.Add(Me.btn019LMS010F010)
        Me.pnl020LMS010F010.Location = New System.Drawing.Point(14, 280)
        Me.pnl020LMS010F010.Name = "pnl020LMS010F010"
        Me.pnl020LMS010F010.Size = New System.Drawing.Size(769, 43)
        Me.pnl020LMS010F010.TabIndex = 4
        '
        'btn019LMS010F010
        '
        Me.btn019LMS010F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn019LMS010F010.ForeColor = System.Drawing.Color.Green
        Me.btn019LMS010F010.Location = New System.Drawing.Point(6, 11)
        Me.btn019LMS010F010.Name = "btn019LMS010F010"
        Me.btn019LMS010F010.Size = New System.Drawing.Size(138, 25)
        Me.btn019LMS010F010.TabIndex = 1
        Me.btn019LMS010F010.Text = "病院名"
        Me.btn019LMS010F010.UseVisualStyleBackColor = True
        '
        'LMS010F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(796, 362)
        Me.Controls.Add(Me.lbl019LMS010F010)
        Me.Controls.Add(Me.pnl020LMS010F010)
        Me.Controls.Add(Me.lbl014LMS010F010)
        Me.Controls.Add(Me.pnl013LMS010F010)
        Me.Controls.Add(Me.lbl012LMS010F010)
        Me.Controls.Add(Me.pnl015LMS010F010)
        Me.Controls.Add(Me.lbl001LMS010F010)
        Me.Controls.Add(Me.pnl002LMS010F010)
        Me.Name = "LMS010F010"
        Me.Text = "マスタ保守"
        Me.Title = "マ ス タ 保 守"
        Me.Controls.SetChildIndex(Me.pnl002LMS010F010, 0)
        Me.Controls.SetChildIndex(Me.lbl001LMS010F010, 0)
        Me.Controls.SetChildIndex(Me.pnl015LMS010F010, 0)
        Me.Controls.SetChildIndex(Me.lbl012LMS010F010, 0)
        Me.Controls.SetChildIndex(Me.pnl013LMS010F010, 0)
        Me.Controls.SetChildIndex(Me.lbl014LMS010F010, 0)
        Me.Controls.SetChildIndex(Me.pnl020LMS010F010, 0)
        Me.Controls.SetChildIndex(Me.lbl019LMS010F010, 0)
        Me.Controls.SetChildIndex(Me.pnl001LMS000F010, 0)
        CType(Me.pct003LMS000F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl001LMS000F010.ResumeLayout(False)
        Me.pnl001LMS000F010.PerformLayout()
        Me.pnl002LMS010F010.ResumeLayout(False)
        Me.pnl015LMS010F010.ResumeLayout(False)
        Me.pnl013LMS010F010.ResumeLayout(False)
        Me.pnl020LMS010F010.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl001LMS010F010 As System.Windows.Forms.Label
    Friend WithEvents pnl002LMS010F010 As System.Windows.Forms.Panel
    Friend WithEvents btn003LMS010F010 As System.Windows.Forms.Button
    Friend WithEvents btn004LMS010F010 As System.Windows.Forms.Button
    Friend WithEvents btn005LMS010F010 As System.Windows.Forms.Button
    Friend WithEvents btn009LMS010F010 As System.Windows.Forms.Button
    Friend WithEvents lbl012LMS010F010 As System.Windows.Forms.Label
    Friend WithEvents pnl015LMS010F010 As System.Windows.Forms.Panel
    Friend WithEvents btn011LMS010F010 As System.Windows.Forms.Button
    Friend WithEvents btn008LMS010F010 As System.Windows.Forms.Button
    Friend WithEvents btn007LMS010F010 As System.Windows.Forms.Button
    Friend WithEvents btn006LMS010F010 As System.Windows.Forms.Button
    Friend WithEvents lbl014LMS010F010 As System.Windows.Forms.Label
    Friend WithEvents pnl013LMS010F010 As System.Windows.Forms.Panel
    Friend WithEvents btn016LMS010F010 As System.Windows.Forms.Button
    Friend WithEvents btn017LMS010F010 As System.Windows.Forms.Button
    Friend WithEvents lbl019LMS010F010 As System.Windows.Forms.Label
    Friend WithEvents pnl020LMS010F010 As System.Windows.Forms.Panel
    Friend WithEvents btn019LMS010F010 As System.Windows.Forms.Button
    Friend WithEvents btn021LMS010F010 As System.Windows.Forms.Button
    Friend WithEvents btn022LMS010F010 As System.Windows.Forms.Button
    Friend WithEvents btn023LMS010F010 As System.Windows.Forms.Button

End Class
