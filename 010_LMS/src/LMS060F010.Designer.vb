<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LMS060F010
    Inherits LMS.LMS000F010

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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.lbl001LMS060F010 = New System.Windows.Forms.Label
        Me.lbl003LMS060F010 = New System.Windows.Forms.Label
        Me.lbl005LMS060F010 = New System.Windows.Forms.Label
        Me.lbl007LMS060F010 = New System.Windows.Forms.Label
        Me.dgv009LMS060F010 = New System.Windows.Forms.DataGridView
        Me.c01009LMS060F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c02009LMS060F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c03009LMS060F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c04009LMS060F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.txt002LMS060F010 = New XCM.BT_TextBox
        Me.txt004LMS060F010 = New XCM.BT_TextBox
        Me.txt006LMS060F010 = New XCM.BT_TextBox
        Me.num008LMS060F010 = New XCM.BT_Number
        CType(Me.pct003LMS000F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl001LMS000F010.SuspendLayout()
        CType(Me.dgv009LMS060F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl002LMS000F010
        '
        Me.lbl002LMS000F010.Size = New System.Drawing.Size(144, 26)
        Me.lbl002LMS000F010.Text = "所 在 場 所"
        '
        'btn004LMS000F010
        '
        Me.btn004LMS000F010.Location = New System.Drawing.Point(168, 2)
        '
        'btn006LMS000F010
        '
        Me.btn006LMS000F010.Location = New System.Drawing.Point(404, 2)
        '
        'btn007LMS000F010
        '
        Me.btn007LMS000F010.Location = New System.Drawing.Point(522, 2)
        '
        'btn008LMS000F010
        '
        Me.btn008LMS000F010.CausesValidation = False
        Me.btn008LMS000F010.Location = New System.Drawing.Point(640, 2)
        '
        'btn005LMS000F010
        '
        Me.btn005LMS000F010.Location = New System.Drawing.Point(286, 2)
        '
        'pct003LMS000F010
        '
        Me.pct003LMS000F010.Size = New System.Drawing.Size(144, 26)
        '
        'pnl001LMS000F010
        '
        Me.pnl001LMS000F010.Size = New System.Drawing.Size(758, 35)
        '
        'lbl001LMS060F010
        '
        Me.lbl001LMS060F010.AutoSize = True
        Me.lbl001LMS060F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl001LMS060F010.Location = New System.Drawing.Point(50, 65)
        Me.lbl001LMS060F010.Name = "lbl001LMS060F010"
        Me.lbl001LMS060F010.Size = New System.Drawing.Size(55, 15)
        Me.lbl001LMS060F010.TabIndex = 1
        Me.lbl001LMS060F010.Text = "コード"
        '
        'lbl003LMS060F010
        '
        Me.lbl003LMS060F010.AutoSize = True
        Me.lbl003LMS060F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl003LMS060F010.Location = New System.Drawing.Point(50, 94)
        Me.lbl003LMS060F010.Name = "lbl003LMS060F010"
        Me.lbl003LMS060F010.Size = New System.Drawing.Size(71, 15)
        Me.lbl003LMS060F010.TabIndex = 3
        Me.lbl003LMS060F010.Text = "所在場所"
        '
        'lbl005LMS060F010
        '
        Me.lbl005LMS060F010.AutoSize = True
        Me.lbl005LMS060F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl005LMS060F010.Location = New System.Drawing.Point(50, 123)
        Me.lbl005LMS060F010.Name = "lbl005LMS060F010"
        Me.lbl005LMS060F010.Size = New System.Drawing.Size(39, 15)
        Me.lbl005LMS060F010.TabIndex = 5
        Me.lbl005LMS060F010.Text = "略称"
        '
        'lbl007LMS060F010
        '
        Me.lbl007LMS060F010.AutoSize = True
        Me.lbl007LMS060F010.Location = New System.Drawing.Point(400, 65)
        Me.lbl007LMS060F010.Name = "lbl007LMS060F010"
        Me.lbl007LMS060F010.Size = New System.Drawing.Size(55, 15)
        Me.lbl007LMS060F010.TabIndex = 7
        Me.lbl007LMS060F010.Text = "表示順"
        '
        'dgv009LMS060F010
        '
        Me.dgv009LMS060F010.AllowUserToAddRows = False
        Me.dgv009LMS060F010.AllowUserToDeleteRows = False
        Me.dgv009LMS060F010.AllowUserToResizeRows = False
        Me.dgv009LMS060F010.ColumnHeadersHeight = 21
        Me.dgv009LMS060F010.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv009LMS060F010.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c01009LMS060F010, Me.c02009LMS060F010, Me.c03009LMS060F010, Me.c04009LMS060F010})
        Me.dgv009LMS060F010.EnableHeadersVisualStyles = False
        Me.dgv009LMS060F010.Location = New System.Drawing.Point(159, 162)
        Me.dgv009LMS060F010.MultiSelect = False
        Me.dgv009LMS060F010.Name = "dgv009LMS060F010"
        Me.dgv009LMS060F010.ReadOnly = True
        Me.dgv009LMS060F010.RowHeadersVisible = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv009LMS060F010.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv009LMS060F010.RowTemplate.Height = 21
        Me.dgv009LMS060F010.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv009LMS060F010.Size = New System.Drawing.Size(440, 397)
        Me.dgv009LMS060F010.TabIndex = 9
        Me.dgv009LMS060F010.TabStop = False
        '
        'c01009LMS060F010
        '
        Me.c01009LMS060F010.DataPropertyName = "LCT_CD"
        Me.c01009LMS060F010.HeaderText = "コード"
        Me.c01009LMS060F010.Name = "c01009LMS060F010"
        Me.c01009LMS060F010.ReadOnly = True
        Me.c01009LMS060F010.ToolTipText = "所在場所コード"
        Me.c01009LMS060F010.Width = 80
        '
        'c02009LMS060F010
        '
        Me.c02009LMS060F010.DataPropertyName = "LCT_NM"
        Me.c02009LMS060F010.HeaderText = "所在場所"
        Me.c02009LMS060F010.Name = "c02009LMS060F010"
        Me.c02009LMS060F010.ReadOnly = True
        Me.c02009LMS060F010.ToolTipText = "所在場所"
        Me.c02009LMS060F010.Width = 170
        '
        'c03009LMS060F010
        '
        Me.c03009LMS060F010.DataPropertyName = "LCT_RNM"
        Me.c03009LMS060F010.HeaderText = "略称"
        Me.c03009LMS060F010.Name = "c03009LMS060F010"
        Me.c03009LMS060F010.ReadOnly = True
        Me.c03009LMS060F010.ToolTipText = "所在場所略称"
        Me.c03009LMS060F010.Width = 90
        '
        'c04009LMS060F010
        '
        Me.c04009LMS060F010.DataPropertyName = "DSPORDER"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c04009LMS060F010.DefaultCellStyle = DataGridViewCellStyle2
        Me.c04009LMS060F010.HeaderText = "表示順"
        Me.c04009LMS060F010.Name = "c04009LMS060F010"
        Me.c04009LMS060F010.ReadOnly = True
        Me.c04009LMS060F010.ToolTipText = "表示順"
        Me.c04009LMS060F010.Width = 80
        '
        'txt002LMS060F010
        '
        Me.txt002LMS060F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt002LMS060F010.Location = New System.Drawing.Point(175, 62)
        Me.txt002LMS060F010.MaxLength = 3
        Me.txt002LMS060F010.Name = "txt002LMS060F010"
        Me.txt002LMS060F010.Size = New System.Drawing.Size(40, 22)
        Me.txt002LMS060F010.TabIndex = 2
        '
        'txt004LMS060F010
        '
        Me.txt004LMS060F010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt004LMS060F010.Location = New System.Drawing.Point(175, 91)
        Me.txt004LMS060F010.MaxLength = 10
        Me.txt004LMS060F010.Name = "txt004LMS060F010"
        Me.txt004LMS060F010.Size = New System.Drawing.Size(171, 22)
        Me.txt004LMS060F010.TabIndex = 4
        '
        'txt006LMS060F010
        '
        Me.txt006LMS060F010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt006LMS060F010.Location = New System.Drawing.Point(175, 120)
        Me.txt006LMS060F010.MaxLength = 5
        Me.txt006LMS060F010.Name = "txt006LMS060F010"
        Me.txt006LMS060F010.Size = New System.Drawing.Size(86, 22)
        Me.txt006LMS060F010.TabIndex = 6
        '
        'num008LMS060F010
        '
        Me.num008LMS060F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.num008LMS060F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.num008LMS060F010.Location = New System.Drawing.Point(539, 62)
        Me.num008LMS060F010.Maximum = "999"
        Me.num008LMS060F010.MaxLength = 3
        Me.num008LMS060F010.Minimum = "0"
        Me.num008LMS060F010.Name = "num008LMS060F010"
        Me.num008LMS060F010.Size = New System.Drawing.Size(32, 22)
        Me.num008LMS060F010.TabIndex = 8
        Me.num008LMS060F010.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LMS060F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.ClientSize = New System.Drawing.Size(758, 602)
        Me.Controls.Add(Me.num008LMS060F010)
        Me.Controls.Add(Me.txt006LMS060F010)
        Me.Controls.Add(Me.txt004LMS060F010)
        Me.Controls.Add(Me.txt002LMS060F010)
        Me.Controls.Add(Me.lbl001LMS060F010)
        Me.Controls.Add(Me.dgv009LMS060F010)
        Me.Controls.Add(Me.lbl007LMS060F010)
        Me.Controls.Add(Me.lbl005LMS060F010)
        Me.Controls.Add(Me.lbl003LMS060F010)
        Me.Name = "LMS060F010"
        Me.Text = "所在場所"
        Me.Title = "所 在 場 所"
        Me.Controls.SetChildIndex(Me.pnl001LMS000F010, 0)
        Me.Controls.SetChildIndex(Me.lbl003LMS060F010, 0)
        Me.Controls.SetChildIndex(Me.lbl005LMS060F010, 0)
        Me.Controls.SetChildIndex(Me.lbl007LMS060F010, 0)
        Me.Controls.SetChildIndex(Me.dgv009LMS060F010, 0)
        Me.Controls.SetChildIndex(Me.lbl001LMS060F010, 0)
        Me.Controls.SetChildIndex(Me.txt002LMS060F010, 0)
        Me.Controls.SetChildIndex(Me.txt004LMS060F010, 0)
        Me.Controls.SetChildIndex(Me.txt006LMS060F010, 0)
        Me.Controls.SetChildIndex(Me.num008LMS060F010, 0)
        CType(Me.pct003LMS000F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl001LMS000F010.ResumeLayout(False)
        Me.pnl001LMS000F010.PerformLayout()
        CType(Me.dgv009LMS060F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl001LMS060F010 As System.Windows.Forms.Label
    Friend WithEvents lbl003LMS060F010 As System.Windows.Forms.Label
    Friend WithEvents lbl005LMS060F010 As System.Windows.Forms.Label
    Friend WithEvents lbl007LMS060F010 As System.Windows.Forms.Label
    Friend WithEvents dgv009LMS060F010 As System.Windows.Forms.DataGridView
    Friend WithEvents txt002LMS060F010 As XCM.BT_TextBox
    Friend WithEvents txt004LMS060F010 As XCM.BT_TextBox
    Friend WithEvents txt006LMS060F010 As XCM.BT_TextBox
    Friend WithEvents num008LMS060F010 As XCM.BT_Number
    Friend WithEvents c01009LMS060F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c02009LMS060F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c03009LMS060F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c04009LMS060F010 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
