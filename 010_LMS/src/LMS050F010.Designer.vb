<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LMS050F010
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.lbl001LMS050F010 = New System.Windows.Forms.Label
        Me.lbl003LMS050F010 = New System.Windows.Forms.Label
        Me.lbl005LMS050F010 = New System.Windows.Forms.Label
        Me.lbl007LMS050F010 = New System.Windows.Forms.Label
        Me.lbl009LMS050F010 = New System.Windows.Forms.Label
        Me.dgv011LMS050F010 = New System.Windows.Forms.DataGridView
        Me.c01011LMS050F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c02011LMS050F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c03011LMS050F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c04011LMS050F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c05011LMS050F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.txt002LMS050F010 = New XCM.BT_TextBox
        Me.txt004LMS050F010 = New XCM.BT_TextBox
        Me.txt006LMS050F010 = New XCM.BT_TextBox
        Me.num008LMS050F010 = New XCM.BT_Number
        Me.num010LMS050F010 = New XCM.BT_Number
        CType(Me.pct003LMS000F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl001LMS000F010.SuspendLayout()
        CType(Me.dgv011LMS050F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl002LMS000F010
        '
        Me.lbl002LMS000F010.Size = New System.Drawing.Size(144, 26)
        Me.lbl002LMS000F010.Text = "貸 出 目 的"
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
        'lbl001LMS050F010
        '
        Me.lbl001LMS050F010.AutoSize = True
        Me.lbl001LMS050F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl001LMS050F010.Location = New System.Drawing.Point(50, 65)
        Me.lbl001LMS050F010.Name = "lbl001LMS050F010"
        Me.lbl001LMS050F010.Size = New System.Drawing.Size(55, 15)
        Me.lbl001LMS050F010.TabIndex = 1
        Me.lbl001LMS050F010.Text = "コード"
        '
        'lbl003LMS050F010
        '
        Me.lbl003LMS050F010.AutoSize = True
        Me.lbl003LMS050F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl003LMS050F010.Location = New System.Drawing.Point(50, 94)
        Me.lbl003LMS050F010.Name = "lbl003LMS050F010"
        Me.lbl003LMS050F010.Size = New System.Drawing.Size(71, 15)
        Me.lbl003LMS050F010.TabIndex = 3
        Me.lbl003LMS050F010.Text = "貸出目的"
        '
        'lbl005LMS050F010
        '
        Me.lbl005LMS050F010.AutoSize = True
        Me.lbl005LMS050F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl005LMS050F010.Location = New System.Drawing.Point(50, 123)
        Me.lbl005LMS050F010.Name = "lbl005LMS050F010"
        Me.lbl005LMS050F010.Size = New System.Drawing.Size(39, 15)
        Me.lbl005LMS050F010.TabIndex = 5
        Me.lbl005LMS050F010.Text = "略称"
        '
        'lbl007LMS050F010
        '
        Me.lbl007LMS050F010.AutoSize = True
        Me.lbl007LMS050F010.Location = New System.Drawing.Point(400, 65)
        Me.lbl007LMS050F010.Name = "lbl007LMS050F010"
        Me.lbl007LMS050F010.Size = New System.Drawing.Size(71, 15)
        Me.lbl007LMS050F010.TabIndex = 7
        Me.lbl007LMS050F010.Text = "貸出日数"
        '
        'lbl009LMS050F010
        '
        Me.lbl009LMS050F010.AutoSize = True
        Me.lbl009LMS050F010.Location = New System.Drawing.Point(400, 94)
        Me.lbl009LMS050F010.Name = "lbl009LMS050F010"
        Me.lbl009LMS050F010.Size = New System.Drawing.Size(55, 15)
        Me.lbl009LMS050F010.TabIndex = 9
        Me.lbl009LMS050F010.Text = "表示順"
        '
        'dgv011LMS050F010
        '
        Me.dgv011LMS050F010.AllowUserToAddRows = False
        Me.dgv011LMS050F010.AllowUserToDeleteRows = False
        Me.dgv011LMS050F010.AllowUserToResizeRows = False
        Me.dgv011LMS050F010.ColumnHeadersHeight = 21
        Me.dgv011LMS050F010.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv011LMS050F010.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c01011LMS050F010, Me.c02011LMS050F010, Me.c03011LMS050F010, Me.c04011LMS050F010, Me.c05011LMS050F010})
        Me.dgv011LMS050F010.EnableHeadersVisualStyles = False
        Me.dgv011LMS050F010.Location = New System.Drawing.Point(119, 162)
        Me.dgv011LMS050F010.MultiSelect = False
        Me.dgv011LMS050F010.Name = "dgv011LMS050F010"
        Me.dgv011LMS050F010.ReadOnly = True
        Me.dgv011LMS050F010.RowHeadersVisible = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv011LMS050F010.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv011LMS050F010.RowTemplate.Height = 21
        Me.dgv011LMS050F010.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv011LMS050F010.Size = New System.Drawing.Size(520, 397)
        Me.dgv011LMS050F010.TabIndex = 11
        Me.dgv011LMS050F010.TabStop = False
        '
        'c01011LMS050F010
        '
        Me.c01011LMS050F010.DataPropertyName = "LENDAIM_CD"
        Me.c01011LMS050F010.HeaderText = "コード"
        Me.c01011LMS050F010.Name = "c01011LMS050F010"
        Me.c01011LMS050F010.ReadOnly = True
        Me.c01011LMS050F010.ToolTipText = "貸出目的コード"
        Me.c01011LMS050F010.Width = 80
        '
        'c02011LMS050F010
        '
        Me.c02011LMS050F010.DataPropertyName = "LENDAIM_NM"
        Me.c02011LMS050F010.HeaderText = "貸出目的"
        Me.c02011LMS050F010.Name = "c02011LMS050F010"
        Me.c02011LMS050F010.ReadOnly = True
        Me.c02011LMS050F010.ToolTipText = "貸出目的"
        Me.c02011LMS050F010.Width = 170
        '
        'c03011LMS050F010
        '
        Me.c03011LMS050F010.DataPropertyName = "LENDAIM_RNM"
        Me.c03011LMS050F010.HeaderText = "略称"
        Me.c03011LMS050F010.Name = "c03011LMS050F010"
        Me.c03011LMS050F010.ReadOnly = True
        Me.c03011LMS050F010.ToolTipText = "貸出目的略称"
        Me.c03011LMS050F010.Width = 90
        '
        'c04011LMS050F010
        '
        Me.c04011LMS050F010.DataPropertyName = "LENDDAYS"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c04011LMS050F010.DefaultCellStyle = DataGridViewCellStyle2
        Me.c04011LMS050F010.HeaderText = "貸出日数"
        Me.c04011LMS050F010.Name = "c04011LMS050F010"
        Me.c04011LMS050F010.ReadOnly = True
        Me.c04011LMS050F010.ToolTipText = "貸出日数"
        Me.c04011LMS050F010.Width = 80
        '
        'c05011LMS050F010
        '
        Me.c05011LMS050F010.DataPropertyName = "DSPORDER"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c05011LMS050F010.DefaultCellStyle = DataGridViewCellStyle3
        Me.c05011LMS050F010.HeaderText = "表示順"
        Me.c05011LMS050F010.Name = "c05011LMS050F010"
        Me.c05011LMS050F010.ReadOnly = True
        Me.c05011LMS050F010.ToolTipText = "表示順"
        Me.c05011LMS050F010.Width = 80
        '
        'txt002LMS050F010
        '
        Me.txt002LMS050F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt002LMS050F010.Location = New System.Drawing.Point(175, 62)
        Me.txt002LMS050F010.MaxLength = 2
        Me.txt002LMS050F010.Name = "txt002LMS050F010"
        Me.txt002LMS050F010.Size = New System.Drawing.Size(30, 22)
        Me.txt002LMS050F010.TabIndex = 2
        '
        'txt004LMS050F010
        '
        Me.txt004LMS050F010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt004LMS050F010.Location = New System.Drawing.Point(175, 91)
        Me.txt004LMS050F010.MaxLength = 10
        Me.txt004LMS050F010.Name = "txt004LMS050F010"
        Me.txt004LMS050F010.Size = New System.Drawing.Size(171, 22)
        Me.txt004LMS050F010.TabIndex = 4
        '
        'txt006LMS050F010
        '
        Me.txt006LMS050F010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt006LMS050F010.Location = New System.Drawing.Point(175, 120)
        Me.txt006LMS050F010.MaxLength = 5
        Me.txt006LMS050F010.Name = "txt006LMS050F010"
        Me.txt006LMS050F010.Size = New System.Drawing.Size(86, 22)
        Me.txt006LMS050F010.TabIndex = 6
        '
        'num008LMS050F010
        '
        Me.num008LMS050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.num008LMS050F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.num008LMS050F010.Location = New System.Drawing.Point(539, 62)
        Me.num008LMS050F010.Maximum = "999"
        Me.num008LMS050F010.MaxLength = 3
        Me.num008LMS050F010.Minimum = "0"
        Me.num008LMS050F010.Name = "num008LMS050F010"
        Me.num008LMS050F010.Size = New System.Drawing.Size(32, 22)
        Me.num008LMS050F010.TabIndex = 8
        Me.num008LMS050F010.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'num010LMS050F010
        '
        Me.num010LMS050F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.num010LMS050F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.num010LMS050F010.Location = New System.Drawing.Point(539, 91)
        Me.num010LMS050F010.Maximum = "999"
        Me.num010LMS050F010.MaxLength = 3
        Me.num010LMS050F010.Minimum = "0"
        Me.num010LMS050F010.Name = "num010LMS050F010"
        Me.num010LMS050F010.Size = New System.Drawing.Size(32, 22)
        Me.num010LMS050F010.TabIndex = 10
        Me.num010LMS050F010.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LMS050F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.ClientSize = New System.Drawing.Size(758, 602)
        Me.Controls.Add(Me.num010LMS050F010)
        Me.Controls.Add(Me.num008LMS050F010)
        Me.Controls.Add(Me.txt006LMS050F010)
        Me.Controls.Add(Me.txt004LMS050F010)
        Me.Controls.Add(Me.txt002LMS050F010)
        Me.Controls.Add(Me.lbl001LMS050F010)
        Me.Controls.Add(Me.dgv011LMS050F010)
        Me.Controls.Add(Me.lbl009LMS050F010)
        Me.Controls.Add(Me.lbl007LMS050F010)
        Me.Controls.Add(Me.lbl005LMS050F010)
        Me.Controls.Add(Me.lbl003LMS050F010)
        Me.Name = "LMS050F010"
        Me.Text = "貸出目的"
        Me.Title = "貸 出 目 的"
        Me.Controls.SetChildIndex(Me.pnl001LMS000F010, 0)
        Me.Controls.SetChildIndex(Me.lbl003LMS050F010, 0)
        Me.Controls.SetChildIndex(Me.lbl005LMS050F010, 0)
        Me.Controls.SetChildIndex(Me.lbl007LMS050F010, 0)
        Me.Controls.SetChildIndex(Me.lbl009LMS050F010, 0)
        Me.Controls.SetChildIndex(Me.dgv011LMS050F010, 0)
        Me.Controls.SetChildIndex(Me.lbl001LMS050F010, 0)
        Me.Controls.SetChildIndex(Me.txt002LMS050F010, 0)
        Me.Controls.SetChildIndex(Me.txt004LMS050F010, 0)
        Me.Controls.SetChildIndex(Me.txt006LMS050F010, 0)
        Me.Controls.SetChildIndex(Me.num008LMS050F010, 0)
        Me.Controls.SetChildIndex(Me.num010LMS050F010, 0)
        CType(Me.pct003LMS000F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl001LMS000F010.ResumeLayout(False)
        Me.pnl001LMS000F010.PerformLayout()
        CType(Me.dgv011LMS050F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl001LMS050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl003LMS050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl005LMS050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl007LMS050F010 As System.Windows.Forms.Label
    Friend WithEvents lbl009LMS050F010 As System.Windows.Forms.Label
    Friend WithEvents dgv011LMS050F010 As System.Windows.Forms.DataGridView
    Friend WithEvents txt002LMS050F010 As XCM.BT_TextBox
    Friend WithEvents txt004LMS050F010 As XCM.BT_TextBox
    Friend WithEvents txt006LMS050F010 As XCM.BT_TextBox
    Friend WithEvents num008LMS050F010 As XCM.BT_Number
    Friend WithEvents num010LMS050F010 As XCM.BT_Number
    Friend WithEvents c01011LMS050F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c02011LMS050F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c03011LMS050F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c04011LMS050F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c05011LMS050F010 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
