<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LMS100F010
    Inherits LMS.LMS000F010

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
        Me.lbl002LMS100F010 = New System.Windows.Forms.Label
        Me.lbl027LMS100F010 = New System.Windows.Forms.Label
        Me.lbl012LMS100F010 = New System.Windows.Forms.Label
        Me.lbl022LMS100F010 = New System.Windows.Forms.Label
        Me.lbl017LMS100F010 = New System.Windows.Forms.Label
        Me.lbl007LMS100F010 = New System.Windows.Forms.Label
        Me.grp001LMS100F010 = New System.Windows.Forms.GroupBox
        Me.txt005LMS100F010 = New XCM.BT_TextBox
        Me.txt003LMS100F010 = New XCM.BT_TextBox
        Me.lbl004LMS100F010 = New System.Windows.Forms.Label
        Me.grp006LMS100F010 = New System.Windows.Forms.GroupBox
        Me.txt010LMS100F010 = New XCM.BT_TextBox
        Me.txt008LMS100F010 = New XCM.BT_TextBox
        Me.lbl009LMS100F010 = New System.Windows.Forms.Label
        Me.grp011LMS100F010 = New System.Windows.Forms.GroupBox
        Me.txt015LMS100F010 = New XCM.BT_TextBox
        Me.txt013LMS100F010 = New XCM.BT_TextBox
        Me.lbl014LMS100F010 = New System.Windows.Forms.Label
        Me.grp016LMS100F010 = New System.Windows.Forms.GroupBox
        Me.txt020LMS100F010 = New XCM.BT_TextBox
        Me.txt018LMS100F010 = New XCM.BT_TextBox
        Me.lbl019LMS100F010 = New System.Windows.Forms.Label
        Me.grp021LMS100F010 = New System.Windows.Forms.GroupBox
        Me.txt025LMS100F010 = New XCM.BT_TextBox
        Me.txt023LMS100F010 = New XCM.BT_TextBox
        Me.lbl024LMS100F010 = New System.Windows.Forms.Label
        Me.grp026LMS100F010 = New System.Windows.Forms.GroupBox
        Me.txt030LMS100F010 = New XCM.BT_TextBox
        Me.txt028LMS100F010 = New XCM.BT_TextBox
        Me.lbl029LMS100F010 = New System.Windows.Forms.Label
        CType(Me.pct003LMS000F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl001LMS000F010.SuspendLayout()
        Me.grp001LMS100F010.SuspendLayout()
        Me.grp006LMS100F010.SuspendLayout()
        Me.grp011LMS100F010.SuspendLayout()
        Me.grp016LMS100F010.SuspendLayout()
        Me.grp021LMS100F010.SuspendLayout()
        Me.grp026LMS100F010.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl002LMS000F010
        '
        Me.lbl002LMS000F010.Size = New System.Drawing.Size(216, 26)
        Me.lbl002LMS000F010.Text = "貸 出 自 由 項 目"
        '
        'btn004LMS000F010
        '
        Me.btn004LMS000F010.Location = New System.Drawing.Point(297, 2)
        '
        'btn006LMS000F010
        '
        Me.btn006LMS000F010.Location = New System.Drawing.Point(533, 2)
        '
        'btn007LMS000F010
        '
        Me.btn007LMS000F010.Location = New System.Drawing.Point(651, 2)
        Me.btn007LMS000F010.Visible = False
        '
        'btn008LMS000F010
        '
        Me.btn008LMS000F010.Location = New System.Drawing.Point(769, 2)
        '
        'btn005LMS000F010
        '
        Me.btn005LMS000F010.Location = New System.Drawing.Point(415, 2)
        '
        'pct003LMS000F010
        '
        Me.pct003LMS000F010.Size = New System.Drawing.Size(216, 26)
        '
        'pnl001LMS000F010
        '
        Me.pnl001LMS000F010.Size = New System.Drawing.Size(887, 35)
        '
        'lbl002LMS100F010
        '
        Me.lbl002LMS100F010.AutoSize = True
        Me.lbl002LMS100F010.Location = New System.Drawing.Point(3, 29)
        Me.lbl002LMS100F010.Name = "lbl002LMS100F010"
        Me.lbl002LMS100F010.Size = New System.Drawing.Size(95, 15)
        Me.lbl002LMS100F010.TabIndex = 1
        Me.lbl002LMS100F010.Text = "項目名/略称"
        '
        'lbl027LMS100F010
        '
        Me.lbl027LMS100F010.AutoSize = True
        Me.lbl027LMS100F010.Location = New System.Drawing.Point(3, 29)
        Me.lbl027LMS100F010.Name = "lbl027LMS100F010"
        Me.lbl027LMS100F010.Size = New System.Drawing.Size(95, 15)
        Me.lbl027LMS100F010.TabIndex = 21
        Me.lbl027LMS100F010.Text = "項目名/略称"
        '
        'lbl012LMS100F010
        '
        Me.lbl012LMS100F010.AutoSize = True
        Me.lbl012LMS100F010.Location = New System.Drawing.Point(3, 29)
        Me.lbl012LMS100F010.Name = "lbl012LMS100F010"
        Me.lbl012LMS100F010.Size = New System.Drawing.Size(95, 15)
        Me.lbl012LMS100F010.TabIndex = 9
        Me.lbl012LMS100F010.Text = "項目名/略称"
        '
        'lbl022LMS100F010
        '
        Me.lbl022LMS100F010.AutoSize = True
        Me.lbl022LMS100F010.Location = New System.Drawing.Point(3, 29)
        Me.lbl022LMS100F010.Name = "lbl022LMS100F010"
        Me.lbl022LMS100F010.Size = New System.Drawing.Size(95, 15)
        Me.lbl022LMS100F010.TabIndex = 17
        Me.lbl022LMS100F010.Text = "項目名/略称"
        '
        'lbl017LMS100F010
        '
        Me.lbl017LMS100F010.AutoSize = True
        Me.lbl017LMS100F010.Location = New System.Drawing.Point(3, 29)
        Me.lbl017LMS100F010.Name = "lbl017LMS100F010"
        Me.lbl017LMS100F010.Size = New System.Drawing.Size(95, 15)
        Me.lbl017LMS100F010.TabIndex = 13
        Me.lbl017LMS100F010.Text = "項目名/略称"
        '
        'lbl007LMS100F010
        '
        Me.lbl007LMS100F010.AutoSize = True
        Me.lbl007LMS100F010.Location = New System.Drawing.Point(3, 29)
        Me.lbl007LMS100F010.Name = "lbl007LMS100F010"
        Me.lbl007LMS100F010.Size = New System.Drawing.Size(95, 15)
        Me.lbl007LMS100F010.TabIndex = 5
        Me.lbl007LMS100F010.Text = "項目名/略称"
        '
        'grp001LMS100F010
        '
        Me.grp001LMS100F010.Controls.Add(Me.txt005LMS100F010)
        Me.grp001LMS100F010.Controls.Add(Me.txt003LMS100F010)
        Me.grp001LMS100F010.Controls.Add(Me.lbl004LMS100F010)
        Me.grp001LMS100F010.Controls.Add(Me.lbl002LMS100F010)
        Me.grp001LMS100F010.Location = New System.Drawing.Point(6, 50)
        Me.grp001LMS100F010.Name = "grp001LMS100F010"
        Me.grp001LMS100F010.Size = New System.Drawing.Size(287, 62)
        Me.grp001LMS100F010.TabIndex = 25
        Me.grp001LMS100F010.TabStop = False
        Me.grp001LMS100F010.Text = "項目１(コンボ１)"
        '
        'txt005LMS100F010
        '
        Me.txt005LMS100F010.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt005LMS100F010.Location = New System.Drawing.Point(221, 25)
        Me.txt005LMS100F010.MaxLength = 3
        Me.txt005LMS100F010.Name = "txt005LMS100F010"
        Me.txt005LMS100F010.Size = New System.Drawing.Size(57, 22)
        Me.txt005LMS100F010.TabIndex = 4
        '
        'txt003LMS100F010
        '
        Me.txt003LMS100F010.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt003LMS100F010.Location = New System.Drawing.Point(111, 25)
        Me.txt003LMS100F010.MaxLength = 5
        Me.txt003LMS100F010.Name = "txt003LMS100F010"
        Me.txt003LMS100F010.Size = New System.Drawing.Size(91, 22)
        Me.txt003LMS100F010.TabIndex = 2
        '
        'lbl004LMS100F010
        '
        Me.lbl004LMS100F010.AutoSize = True
        Me.lbl004LMS100F010.Location = New System.Drawing.Point(203, 29)
        Me.lbl004LMS100F010.Name = "lbl004LMS100F010"
        Me.lbl004LMS100F010.Size = New System.Drawing.Size(15, 15)
        Me.lbl004LMS100F010.TabIndex = 36
        Me.lbl004LMS100F010.Text = "/"
        '
        'grp006LMS100F010
        '
        Me.grp006LMS100F010.Controls.Add(Me.txt010LMS100F010)
        Me.grp006LMS100F010.Controls.Add(Me.txt008LMS100F010)
        Me.grp006LMS100F010.Controls.Add(Me.lbl009LMS100F010)
        Me.grp006LMS100F010.Controls.Add(Me.lbl007LMS100F010)
        Me.grp006LMS100F010.Location = New System.Drawing.Point(6, 125)
        Me.grp006LMS100F010.Name = "grp006LMS100F010"
        Me.grp006LMS100F010.Size = New System.Drawing.Size(287, 62)
        Me.grp006LMS100F010.TabIndex = 26
        Me.grp006LMS100F010.TabStop = False
        Me.grp006LMS100F010.Text = "項目２(コンボ２)"
        '
        'txt010LMS100F010
        '
        Me.txt010LMS100F010.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt010LMS100F010.Location = New System.Drawing.Point(221, 25)
        Me.txt010LMS100F010.MaxLength = 3
        Me.txt010LMS100F010.Name = "txt010LMS100F010"
        Me.txt010LMS100F010.Size = New System.Drawing.Size(57, 22)
        Me.txt010LMS100F010.TabIndex = 8
        '
        'txt008LMS100F010
        '
        Me.txt008LMS100F010.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt008LMS100F010.Location = New System.Drawing.Point(111, 25)
        Me.txt008LMS100F010.MaxLength = 5
        Me.txt008LMS100F010.Name = "txt008LMS100F010"
        Me.txt008LMS100F010.Size = New System.Drawing.Size(91, 22)
        Me.txt008LMS100F010.TabIndex = 6
        '
        'lbl009LMS100F010
        '
        Me.lbl009LMS100F010.AutoSize = True
        Me.lbl009LMS100F010.Location = New System.Drawing.Point(203, 29)
        Me.lbl009LMS100F010.Name = "lbl009LMS100F010"
        Me.lbl009LMS100F010.Size = New System.Drawing.Size(15, 15)
        Me.lbl009LMS100F010.TabIndex = 37
        Me.lbl009LMS100F010.Text = "/"
        '
        'grp011LMS100F010
        '
        Me.grp011LMS100F010.Controls.Add(Me.txt015LMS100F010)
        Me.grp011LMS100F010.Controls.Add(Me.txt013LMS100F010)
        Me.grp011LMS100F010.Controls.Add(Me.lbl014LMS100F010)
        Me.grp011LMS100F010.Controls.Add(Me.lbl012LMS100F010)
        Me.grp011LMS100F010.Location = New System.Drawing.Point(301, 50)
        Me.grp011LMS100F010.Name = "grp011LMS100F010"
        Me.grp011LMS100F010.Size = New System.Drawing.Size(287, 62)
        Me.grp011LMS100F010.TabIndex = 27
        Me.grp011LMS100F010.TabStop = False
        Me.grp011LMS100F010.Text = "項目３(テキスト１)"
        '
        'txt015LMS100F010
        '
        Me.txt015LMS100F010.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt015LMS100F010.Location = New System.Drawing.Point(221, 25)
        Me.txt015LMS100F010.MaxLength = 3
        Me.txt015LMS100F010.Name = "txt015LMS100F010"
        Me.txt015LMS100F010.Size = New System.Drawing.Size(57, 22)
        Me.txt015LMS100F010.TabIndex = 12
        '
        'txt013LMS100F010
        '
        Me.txt013LMS100F010.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt013LMS100F010.Location = New System.Drawing.Point(111, 25)
        Me.txt013LMS100F010.MaxLength = 5
        Me.txt013LMS100F010.Name = "txt013LMS100F010"
        Me.txt013LMS100F010.Size = New System.Drawing.Size(91, 22)
        Me.txt013LMS100F010.TabIndex = 10
        '
        'lbl014LMS100F010
        '
        Me.lbl014LMS100F010.AutoSize = True
        Me.lbl014LMS100F010.Location = New System.Drawing.Point(203, 29)
        Me.lbl014LMS100F010.Name = "lbl014LMS100F010"
        Me.lbl014LMS100F010.Size = New System.Drawing.Size(15, 15)
        Me.lbl014LMS100F010.TabIndex = 37
        Me.lbl014LMS100F010.Text = "/"
        '
        'grp016LMS100F010
        '
        Me.grp016LMS100F010.Controls.Add(Me.txt020LMS100F010)
        Me.grp016LMS100F010.Controls.Add(Me.txt018LMS100F010)
        Me.grp016LMS100F010.Controls.Add(Me.lbl019LMS100F010)
        Me.grp016LMS100F010.Controls.Add(Me.lbl017LMS100F010)
        Me.grp016LMS100F010.Location = New System.Drawing.Point(301, 125)
        Me.grp016LMS100F010.Name = "grp016LMS100F010"
        Me.grp016LMS100F010.Size = New System.Drawing.Size(287, 62)
        Me.grp016LMS100F010.TabIndex = 28
        Me.grp016LMS100F010.TabStop = False
        Me.grp016LMS100F010.Text = "項目４(テキスト２)"
        '
        'txt020LMS100F010
        '
        Me.txt020LMS100F010.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt020LMS100F010.Location = New System.Drawing.Point(221, 25)
        Me.txt020LMS100F010.MaxLength = 3
        Me.txt020LMS100F010.Name = "txt020LMS100F010"
        Me.txt020LMS100F010.Size = New System.Drawing.Size(57, 22)
        Me.txt020LMS100F010.TabIndex = 16
        '
        'txt018LMS100F010
        '
        Me.txt018LMS100F010.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt018LMS100F010.Location = New System.Drawing.Point(111, 25)
        Me.txt018LMS100F010.MaxLength = 5
        Me.txt018LMS100F010.Name = "txt018LMS100F010"
        Me.txt018LMS100F010.Size = New System.Drawing.Size(91, 22)
        Me.txt018LMS100F010.TabIndex = 14
        '
        'lbl019LMS100F010
        '
        Me.lbl019LMS100F010.AutoSize = True
        Me.lbl019LMS100F010.Location = New System.Drawing.Point(203, 29)
        Me.lbl019LMS100F010.Name = "lbl019LMS100F010"
        Me.lbl019LMS100F010.Size = New System.Drawing.Size(15, 15)
        Me.lbl019LMS100F010.TabIndex = 38
        Me.lbl019LMS100F010.Text = "/"
        '
        'grp021LMS100F010
        '
        Me.grp021LMS100F010.Controls.Add(Me.txt025LMS100F010)
        Me.grp021LMS100F010.Controls.Add(Me.txt023LMS100F010)
        Me.grp021LMS100F010.Controls.Add(Me.lbl024LMS100F010)
        Me.grp021LMS100F010.Controls.Add(Me.lbl022LMS100F010)
        Me.grp021LMS100F010.Location = New System.Drawing.Point(597, 50)
        Me.grp021LMS100F010.Name = "grp021LMS100F010"
        Me.grp021LMS100F010.Size = New System.Drawing.Size(287, 62)
        Me.grp021LMS100F010.TabIndex = 29
        Me.grp021LMS100F010.TabStop = False
        Me.grp021LMS100F010.Text = "項目５(チェック１)"
        '
        'txt025LMS100F010
        '
        Me.txt025LMS100F010.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt025LMS100F010.Location = New System.Drawing.Point(221, 25)
        Me.txt025LMS100F010.MaxLength = 3
        Me.txt025LMS100F010.Name = "txt025LMS100F010"
        Me.txt025LMS100F010.Size = New System.Drawing.Size(57, 22)
        Me.txt025LMS100F010.TabIndex = 20
        '
        'txt023LMS100F010
        '
        Me.txt023LMS100F010.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt023LMS100F010.Location = New System.Drawing.Point(111, 25)
        Me.txt023LMS100F010.MaxLength = 5
        Me.txt023LMS100F010.Name = "txt023LMS100F010"
        Me.txt023LMS100F010.Size = New System.Drawing.Size(91, 22)
        Me.txt023LMS100F010.TabIndex = 18
        '
        'lbl024LMS100F010
        '
        Me.lbl024LMS100F010.AutoSize = True
        Me.lbl024LMS100F010.Location = New System.Drawing.Point(203, 29)
        Me.lbl024LMS100F010.Name = "lbl024LMS100F010"
        Me.lbl024LMS100F010.Size = New System.Drawing.Size(15, 15)
        Me.lbl024LMS100F010.TabIndex = 37
        Me.lbl024LMS100F010.Text = "/"
        '
        'grp026LMS100F010
        '
        Me.grp026LMS100F010.Controls.Add(Me.txt030LMS100F010)
        Me.grp026LMS100F010.Controls.Add(Me.txt028LMS100F010)
        Me.grp026LMS100F010.Controls.Add(Me.lbl029LMS100F010)
        Me.grp026LMS100F010.Controls.Add(Me.lbl027LMS100F010)
        Me.grp026LMS100F010.Location = New System.Drawing.Point(597, 125)
        Me.grp026LMS100F010.Name = "grp026LMS100F010"
        Me.grp026LMS100F010.Size = New System.Drawing.Size(287, 62)
        Me.grp026LMS100F010.TabIndex = 30
        Me.grp026LMS100F010.TabStop = False
        Me.grp026LMS100F010.Text = "項目６(チェック２)"
        '
        'txt030LMS100F010
        '
        Me.txt030LMS100F010.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt030LMS100F010.Location = New System.Drawing.Point(221, 25)
        Me.txt030LMS100F010.MaxLength = 3
        Me.txt030LMS100F010.Name = "txt030LMS100F010"
        Me.txt030LMS100F010.Size = New System.Drawing.Size(57, 22)
        Me.txt030LMS100F010.TabIndex = 24
        '
        'txt028LMS100F010
        '
        Me.txt028LMS100F010.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt028LMS100F010.Location = New System.Drawing.Point(111, 25)
        Me.txt028LMS100F010.MaxLength = 5
        Me.txt028LMS100F010.Name = "txt028LMS100F010"
        Me.txt028LMS100F010.Size = New System.Drawing.Size(91, 22)
        Me.txt028LMS100F010.TabIndex = 22
        '
        'lbl029LMS100F010
        '
        Me.lbl029LMS100F010.AutoSize = True
        Me.lbl029LMS100F010.Location = New System.Drawing.Point(203, 29)
        Me.lbl029LMS100F010.Name = "lbl029LMS100F010"
        Me.lbl029LMS100F010.Size = New System.Drawing.Size(15, 15)
        Me.lbl029LMS100F010.TabIndex = 38
        Me.lbl029LMS100F010.Text = "/"
        '
        'LMS100F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.ClientSize = New System.Drawing.Size(887, 233)
        Me.Controls.Add(Me.grp006LMS100F010)
        Me.Controls.Add(Me.grp026LMS100F010)
        Me.Controls.Add(Me.grp001LMS100F010)
        Me.Controls.Add(Me.grp011LMS100F010)
        Me.Controls.Add(Me.grp021LMS100F010)
        Me.Controls.Add(Me.grp016LMS100F010)
        Me.Name = "LMS100F010"
        Me.Text = "貸出自由項目"
        Me.Title = "貸 出 自 由 項 目"
        Me.Controls.SetChildIndex(Me.grp016LMS100F010, 0)
        Me.Controls.SetChildIndex(Me.grp021LMS100F010, 0)
        Me.Controls.SetChildIndex(Me.grp011LMS100F010, 0)
        Me.Controls.SetChildIndex(Me.grp001LMS100F010, 0)
        Me.Controls.SetChildIndex(Me.grp026LMS100F010, 0)
        Me.Controls.SetChildIndex(Me.grp006LMS100F010, 0)
        Me.Controls.SetChildIndex(Me.pnl001LMS000F010, 0)
        CType(Me.pct003LMS000F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl001LMS000F010.ResumeLayout(False)
        Me.pnl001LMS000F010.PerformLayout()
        Me.grp001LMS100F010.ResumeLayout(False)
        Me.grp001LMS100F010.PerformLayout()
        Me.grp006LMS100F010.ResumeLayout(False)
        Me.grp006LMS100F010.PerformLayout()
        Me.grp011LMS100F010.ResumeLayout(False)
        Me.grp011LMS100F010.PerformLayout()
        Me.grp016LMS100F010.ResumeLayout(False)
        Me.grp016LMS100F010.PerformLayout()
        Me.grp021LMS100F010.ResumeLayout(False)
        Me.grp021LMS100F010.PerformLayout()
        Me.grp026LMS100F010.ResumeLayout(False)
        Me.grp026LMS100F010.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl002LMS100F010 As System.Windows.Forms.Label
    Friend WithEvents lbl027LMS100F010 As System.Windows.Forms.Label
    Friend WithEvents lbl012LMS100F010 As System.Windows.Forms.Label
    Friend WithEvents lbl022LMS100F010 As System.Windows.Forms.Label
    Friend WithEvents lbl017LMS100F010 As System.Windows.Forms.Label
    Friend WithEvents lbl007LMS100F010 As System.Windows.Forms.Label
    Friend WithEvents grp001LMS100F010 As System.Windows.Forms.GroupBox
    Friend WithEvents grp006LMS100F010 As System.Windows.Forms.GroupBox
    Friend WithEvents grp011LMS100F010 As System.Windows.Forms.GroupBox
    Friend WithEvents grp016LMS100F010 As System.Windows.Forms.GroupBox
    Friend WithEvents grp021LMS100F010 As System.Windows.Forms.GroupBox
    Friend WithEvents grp026LMS100F010 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl004LMS100F010 As System.Windows.Forms.Label
    Friend WithEvents lbl014LMS100F010 As System.Windows.Forms.Label
    Friend WithEvents lbl024LMS100F010 As System.Windows.Forms.Label
    Friend WithEvents lbl009LMS100F010 As System.Windows.Forms.Label
    Friend WithEvents lbl019LMS100F010 As System.Windows.Forms.Label
    Friend WithEvents lbl029LMS100F010 As System.Windows.Forms.Label
    Friend WithEvents txt003LMS100F010 As XCM.BT_TextBox
    Friend WithEvents txt005LMS100F010 As XCM.BT_TextBox
    Friend WithEvents txt010LMS100F010 As XCM.BT_TextBox
    Friend WithEvents txt008LMS100F010 As XCM.BT_TextBox
    Friend WithEvents txt015LMS100F010 As XCM.BT_TextBox
    Friend WithEvents txt013LMS100F010 As XCM.BT_TextBox
    Friend WithEvents txt020LMS100F010 As XCM.BT_TextBox
    Friend WithEvents txt018LMS100F010 As XCM.BT_TextBox
    Friend WithEvents txt025LMS100F010 As XCM.BT_TextBox
    Friend WithEvents txt023LMS100F010 As XCM.BT_TextBox
    Friend WithEvents txt030LMS100F010 As XCM.BT_TextBox
    Friend WithEvents txt028LMS100F010 As XCM.BT_TextBox
End Class
