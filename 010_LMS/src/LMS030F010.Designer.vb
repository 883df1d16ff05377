<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LMS030F010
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lbl001LMS030F010 = New System.Windows.Forms.Label()
        Me.lbl004LMS030F010 = New System.Windows.Forms.Label()
        Me.lbl006LMS030F010 = New System.Windows.Forms.Label()
        Me.lbl008LMS030F010 = New System.Windows.Forms.Label()
        Me.lbl010LMS030F010 = New System.Windows.Forms.Label()
        Me.lbl015LMS030F010 = New System.Windows.Forms.Label()
        Me.lbl017LMS030F010 = New System.Windows.Forms.Label()
        Me.lbl019LMS030F010 = New System.Windows.Forms.Label()
        Me.lbl003LMS030F010 = New System.Windows.Forms.Label()
        Me.lbl014LMS030F010 = New System.Windows.Forms.Label()
        Me.dgv021LMS030F010 = New System.Windows.Forms.DataGridView()
        Me.c01021LMS030F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c02021LMS030F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c03021LMS030F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c04021LMS030F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c05021LMS030F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c06021LMS030F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c07021LMS030F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c08021LMS030F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c09021LMS030F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmb002LMS030F010 = New XCM.BT_MultiComboBox()
        Me.pnl022LMS030F010 = New System.Windows.Forms.Panel()
        Me.txt005LMS030F010 = New XCM.BT_TextBox()
        Me.txt007LMS030F010 = New XCM.BT_TextBox()
        Me.txt009LMS030F010 = New XCM.BT_TextBox()
        Me.txt016LMS030F010 = New XCM.BT_TextBox()
        Me.txt018LMS030F010 = New XCM.BT_TextBox()
        Me.txt020LMS030F010 = New XCM.BT_TextBox()
        Me.num011LMS030F010 = New XCM.BT_Number()
        Me.btn013LMS030F010 = New System.Windows.Forms.Button()
        CType(Me.pct003LMS000F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl001LMS000F010.SuspendLayout()
        CType(Me.dgv021LMS030F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl022LMS030F010.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl002LMS000F010
        '
        Me.lbl002LMS000F010.Size = New System.Drawing.Size(144, 26)
        Me.lbl002LMS000F010.Text = "管 理 状 況"
        '
        'btn004LMS000F010
        '
        Me.btn004LMS000F010.Location = New System.Drawing.Point(230, 2)
        '
        'btn006LMS000F010
        '
        Me.btn006LMS000F010.Location = New System.Drawing.Point(466, 2)
        '
        'btn007LMS000F010
        '
        Me.btn007LMS000F010.Location = New System.Drawing.Point(584, 2)
        '
        'btn008LMS000F010
        '
        Me.btn008LMS000F010.CausesValidation = False
        Me.btn008LMS000F010.Location = New System.Drawing.Point(702, 2)
        '
        'btn005LMS000F010
        '
        Me.btn005LMS000F010.Location = New System.Drawing.Point(348, 2)
        '
        'pct003LMS000F010
        '
        Me.pct003LMS000F010.Size = New System.Drawing.Size(144, 26)
        '
        'pnl001LMS000F010
        '
        Me.pnl001LMS000F010.Size = New System.Drawing.Size(820, 35)
        '
        'lbl001LMS030F010
        '
        Me.lbl001LMS030F010.AutoSize = True
        Me.lbl001LMS030F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl001LMS030F010.Location = New System.Drawing.Point(32, 14)
        Me.lbl001LMS030F010.Name = "lbl001LMS030F010"
        Me.lbl001LMS030F010.Size = New System.Drawing.Size(55, 15)
        Me.lbl001LMS030F010.TabIndex = 1
        Me.lbl001LMS030F010.Text = "管理物"
        '
        'lbl004LMS030F010
        '
        Me.lbl004LMS030F010.AutoSize = True
        Me.lbl004LMS030F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl004LMS030F010.Location = New System.Drawing.Point(74, 113)
        Me.lbl004LMS030F010.Name = "lbl004LMS030F010"
        Me.lbl004LMS030F010.Size = New System.Drawing.Size(55, 15)
        Me.lbl004LMS030F010.TabIndex = 4
        Me.lbl004LMS030F010.Text = "コード"
        '
        'lbl006LMS030F010
        '
        Me.lbl006LMS030F010.AutoSize = True
        Me.lbl006LMS030F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl006LMS030F010.Location = New System.Drawing.Point(74, 142)
        Me.lbl006LMS030F010.Name = "lbl006LMS030F010"
        Me.lbl006LMS030F010.Size = New System.Drawing.Size(71, 15)
        Me.lbl006LMS030F010.TabIndex = 6
        Me.lbl006LMS030F010.Text = "管理状況"
        '
        'lbl008LMS030F010
        '
        Me.lbl008LMS030F010.AutoSize = True
        Me.lbl008LMS030F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl008LMS030F010.Location = New System.Drawing.Point(74, 171)
        Me.lbl008LMS030F010.Name = "lbl008LMS030F010"
        Me.lbl008LMS030F010.Size = New System.Drawing.Size(39, 15)
        Me.lbl008LMS030F010.TabIndex = 8
        Me.lbl008LMS030F010.Text = "略称"
        '
        'lbl010LMS030F010
        '
        Me.lbl010LMS030F010.AutoSize = True
        Me.lbl010LMS030F010.Location = New System.Drawing.Point(424, 113)
        Me.lbl010LMS030F010.Name = "lbl010LMS030F010"
        Me.lbl010LMS030F010.Size = New System.Drawing.Size(55, 15)
        Me.lbl010LMS030F010.TabIndex = 10
        Me.lbl010LMS030F010.Text = "表示順"
        '
        'lbl015LMS030F010
        '
        Me.lbl015LMS030F010.AutoSize = True
        Me.lbl015LMS030F010.Location = New System.Drawing.Point(424, 200)
        Me.lbl015LMS030F010.Name = "lbl015LMS030F010"
        Me.lbl015LMS030F010.Size = New System.Drawing.Size(103, 15)
        Me.lbl015LMS030F010.TabIndex = 15
        Me.lbl015LMS030F010.Text = "固定コード１"
        '
        'lbl017LMS030F010
        '
        Me.lbl017LMS030F010.AutoSize = True
        Me.lbl017LMS030F010.Location = New System.Drawing.Point(424, 229)
        Me.lbl017LMS030F010.Name = "lbl017LMS030F010"
        Me.lbl017LMS030F010.Size = New System.Drawing.Size(103, 15)
        Me.lbl017LMS030F010.TabIndex = 17
        Me.lbl017LMS030F010.Text = "固定コード２"
        '
        'lbl019LMS030F010
        '
        Me.lbl019LMS030F010.AutoSize = True
        Me.lbl019LMS030F010.Location = New System.Drawing.Point(424, 258)
        Me.lbl019LMS030F010.Name = "lbl019LMS030F010"
        Me.lbl019LMS030F010.Size = New System.Drawing.Size(103, 15)
        Me.lbl019LMS030F010.TabIndex = 19
        Me.lbl019LMS030F010.Text = "固定コード３"
        '
        'dgv021LMS030F010
        '
        Me.dgv021LMS030F010.AllowUserToAddRows = False
        Me.dgv021LMS030F010.AllowUserToDeleteRows = False
        Me.dgv021LMS030F010.AllowUserToResizeRows = False
        Me.dgv021LMS030F010.ColumnHeadersHeight = 21
        Me.dgv021LMS030F010.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv021LMS030F010.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c01021LMS030F010, Me.c02021LMS030F010, Me.c03021LMS030F010, Me.c04021LMS030F010, Me.c05021LMS030F010, Me.c06021LMS030F010, Me.c07021LMS030F010, Me.c08021LMS030F010, Me.c09021LMS030F010})
        Me.dgv021LMS030F010.EnableHeadersVisualStyles = False
        Me.dgv021LMS030F010.Location = New System.Drawing.Point(17, 291)
        Me.dgv021LMS030F010.MultiSelect = False
        Me.dgv021LMS030F010.Name = "dgv021LMS030F010"
        Me.dgv021LMS030F010.ReadOnly = True
        Me.dgv021LMS030F010.RowHeadersVisible = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv021LMS030F010.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv021LMS030F010.RowTemplate.Height = 21
        Me.dgv021LMS030F010.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv021LMS030F010.Size = New System.Drawing.Size(785, 353)
        Me.dgv021LMS030F010.TabIndex = 21
        Me.dgv021LMS030F010.TabStop = False
        '
        'c01021LMS030F010
        '
        Me.c01021LMS030F010.DataPropertyName = "MNGITEM_CD"
        Me.c01021LMS030F010.HeaderText = "管理物コード"
        Me.c01021LMS030F010.Name = "c01021LMS030F010"
        Me.c01021LMS030F010.ReadOnly = True
        Me.c01021LMS030F010.ToolTipText = "管理物コード"
        Me.c01021LMS030F010.Visible = False
        '
        'c02021LMS030F010
        '
        Me.c02021LMS030F010.DataPropertyName = "MNGITEM_NM"
        Me.c02021LMS030F010.HeaderText = "管理物"
        Me.c02021LMS030F010.Name = "c02021LMS030F010"
        Me.c02021LMS030F010.ReadOnly = True
        Me.c02021LMS030F010.ToolTipText = "管理物"
        Me.c02021LMS030F010.Width = 170
        '
        'c03021LMS030F010
        '
        Me.c03021LMS030F010.DataPropertyName = "MNGSTATUS_CD"
        Me.c03021LMS030F010.HeaderText = "コード"
        Me.c03021LMS030F010.Name = "c03021LMS030F010"
        Me.c03021LMS030F010.ReadOnly = True
        Me.c03021LMS030F010.ToolTipText = "管理状況コード"
        Me.c03021LMS030F010.Width = 70
        '
        'c04021LMS030F010
        '
        Me.c04021LMS030F010.DataPropertyName = "MNGSTATUS_NM"
        Me.c04021LMS030F010.HeaderText = "管理状況"
        Me.c04021LMS030F010.Name = "c04021LMS030F010"
        Me.c04021LMS030F010.ReadOnly = True
        Me.c04021LMS030F010.ToolTipText = "管理状況"
        Me.c04021LMS030F010.Width = 170
        '
        'c05021LMS030F010
        '
        Me.c05021LMS030F010.DataPropertyName = "MNGSTATUS_RNM"
        Me.c05021LMS030F010.HeaderText = "略称"
        Me.c05021LMS030F010.Name = "c05021LMS030F010"
        Me.c05021LMS030F010.ReadOnly = True
        Me.c05021LMS030F010.ToolTipText = "管理状況略称"
        Me.c05021LMS030F010.Width = 90
        '
        'c06021LMS030F010
        '
        Me.c06021LMS030F010.DataPropertyName = "DSPORDER"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c06021LMS030F010.DefaultCellStyle = DataGridViewCellStyle2
        Me.c06021LMS030F010.HeaderText = "表示順"
        Me.c06021LMS030F010.Name = "c06021LMS030F010"
        Me.c06021LMS030F010.ReadOnly = True
        Me.c06021LMS030F010.ToolTipText = "表示順"
        Me.c06021LMS030F010.Width = 70
        '
        'c07021LMS030F010
        '
        Me.c07021LMS030F010.DataPropertyName = "FIXED_CD1"
        Me.c07021LMS030F010.HeaderText = "固定１"
        Me.c07021LMS030F010.Name = "c07021LMS030F010"
        Me.c07021LMS030F010.ReadOnly = True
        Me.c07021LMS030F010.ToolTipText = "固定コード１"
        Me.c07021LMS030F010.Width = 60
        '
        'c08021LMS030F010
        '
        Me.c08021LMS030F010.DataPropertyName = "FIXED_CD2"
        Me.c08021LMS030F010.HeaderText = "固定２"
        Me.c08021LMS030F010.Name = "c08021LMS030F010"
        Me.c08021LMS030F010.ReadOnly = True
        Me.c08021LMS030F010.ToolTipText = "固定コード２"
        Me.c08021LMS030F010.Width = 60
        '
        'c09021LMS030F010
        '
        Me.c09021LMS030F010.DataPropertyName = "FIXED_CD3"
        Me.c09021LMS030F010.HeaderText = "固定３"
        Me.c09021LMS030F010.Name = "c09021LMS030F010"
        Me.c09021LMS030F010.ReadOnly = True
        Me.c09021LMS030F010.ToolTipText = "固定コード３"
        Me.c09021LMS030F010.Width = 60
        '
        'cmb002LMS030F010
        '
        Me.cmb002LMS030F010.ColWidths = New String() {"6", "10"}
        Me.cmb002LMS030F010.DisplayMemberEx = Nothing
        Me.cmb002LMS030F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb002LMS030F010.DropDownWidth = 157
        Me.cmb002LMS030F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb002LMS030F010.LinkControl = "lbl003LMS030F010"
        Me.cmb002LMS030F010.Location = New System.Drawing.Point(157, 11)
        Me.cmb002LMS030F010.MaxLength = 3
        Me.cmb002LMS030F010.Name = "cmb002LMS030F010"
        Me.cmb002LMS030F010.Size = New System.Drawing.Size(46, 23)
        Me.cmb002LMS030F010.TabIndex = 2
        '
        'lbl003LMS030F010
        '
        Me.lbl003LMS030F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl003LMS030F010.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl003LMS030F010.Location = New System.Drawing.Point(206, 11)
        Me.lbl003LMS030F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl003LMS030F010.Name = "lbl003LMS030F010"
        Me.lbl003LMS030F010.Size = New System.Drawing.Size(168, 23)
        Me.lbl003LMS030F010.TabIndex = 3
        Me.lbl003LMS030F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnl022LMS030F010
        '
        Me.pnl022LMS030F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnl022LMS030F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl022LMS030F010.Controls.Add(Me.lbl003LMS030F010)
        Me.pnl022LMS030F010.Controls.Add(Me.cmb002LMS030F010)
        Me.pnl022LMS030F010.Controls.Add(Me.lbl001LMS030F010)
        Me.pnl022LMS030F010.Location = New System.Drawing.Point(41, 49)
        Me.pnl022LMS030F010.Name = "pnl022LMS030F010"
        Me.pnl022LMS030F010.Size = New System.Drawing.Size(700, 46)
        Me.pnl022LMS030F010.TabIndex = 0
        '
        'txt005LMS030F010
        '
        Me.txt005LMS030F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt005LMS030F010.Location = New System.Drawing.Point(199, 109)
        Me.txt005LMS030F010.MaxLength = 2
        Me.txt005LMS030F010.Name = "txt005LMS030F010"
        Me.txt005LMS030F010.Size = New System.Drawing.Size(30, 22)
        Me.txt005LMS030F010.TabIndex = 5
        '
        'txt007LMS030F010
        '
        Me.txt007LMS030F010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt007LMS030F010.Location = New System.Drawing.Point(199, 138)
        Me.txt007LMS030F010.MaxLength = 10
        Me.txt007LMS030F010.Name = "txt007LMS030F010"
        Me.txt007LMS030F010.Size = New System.Drawing.Size(171, 22)
        Me.txt007LMS030F010.TabIndex = 7
        '
        'txt009LMS030F010
        '
        Me.txt009LMS030F010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt009LMS030F010.Location = New System.Drawing.Point(199, 167)
        Me.txt009LMS030F010.MaxLength = 5
        Me.txt009LMS030F010.Name = "txt009LMS030F010"
        Me.txt009LMS030F010.Size = New System.Drawing.Size(87, 22)
        Me.txt009LMS030F010.TabIndex = 9
        '
        'txt016LMS030F010
        '
        Me.txt016LMS030F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt016LMS030F010.Location = New System.Drawing.Point(549, 196)
        Me.txt016LMS030F010.MaxLength = 2
        Me.txt016LMS030F010.Name = "txt016LMS030F010"
        Me.txt016LMS030F010.Size = New System.Drawing.Size(30, 22)
        Me.txt016LMS030F010.TabIndex = 16
        '
        'txt018LMS030F010
        '
        Me.txt018LMS030F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt018LMS030F010.Location = New System.Drawing.Point(549, 225)
        Me.txt018LMS030F010.MaxLength = 2
        Me.txt018LMS030F010.Name = "txt018LMS030F010"
        Me.txt018LMS030F010.Size = New System.Drawing.Size(30, 22)
        Me.txt018LMS030F010.TabIndex = 18
        '
        'txt020LMS030F010
        '
        Me.txt020LMS030F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt020LMS030F010.Location = New System.Drawing.Point(549, 254)
        Me.txt020LMS030F010.MaxLength = 2
        Me.txt020LMS030F010.Name = "txt020LMS030F010"
        Me.txt020LMS030F010.Size = New System.Drawing.Size(30, 22)
        Me.txt020LMS030F010.TabIndex = 20
        '
        'num011LMS030F010
        '
        Me.num011LMS030F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.num011LMS030F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.num011LMS030F010.Location = New System.Drawing.Point(549, 109)
        Me.num011LMS030F010.Maximum = "99"
        Me.num011LMS030F010.MaxLength = 2
        Me.num011LMS030F010.Minimum = "0"
        Me.num011LMS030F010.Name = "num011LMS030F010"
        Me.num011LMS030F010.Size = New System.Drawing.Size(24, 22)
        Me.num011LMS030F010.TabIndex = 11
        Me.num011LMS030F010.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btn013LMS030F010
        '
        Me.btn013LMS030F010.Location = New System.Drawing.Point(424, 138)
        Me.btn013LMS030F010.Name = "btn013LMS030F010"
        Me.btn013LMS030F010.Size = New System.Drawing.Size(80, 23)
        Me.btn013LMS030F010.TabIndex = 13
        Me.btn013LMS030F010.TabStop = False
        Me.btn013LMS030F010.Text = "色コード "
        Me.btn013LMS030F010.UseVisualStyleBackColor = True
        '
        'lbl014LMS030F010
        '
        Me.lbl014LMS030F010.BackColor = System.Drawing.Color.White
        Me.lbl014LMS030F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl014LMS030F010.Location = New System.Drawing.Point(510, 138)
        Me.lbl014LMS030F010.Name = "lbl014LMS030F010"
        Me.lbl014LMS030F010.Size = New System.Drawing.Size(171, 23)
        Me.lbl014LMS030F010.TabIndex = 14
        Me.lbl014LMS030F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LMS030F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.ClientSize = New System.Drawing.Size(820, 682)
        Me.Controls.Add(Me.txt020LMS030F010)
        Me.Controls.Add(Me.lbl019LMS030F010)
        Me.Controls.Add(Me.txt018LMS030F010)
        Me.Controls.Add(Me.lbl017LMS030F010)
        Me.Controls.Add(Me.txt016LMS030F010)
        Me.Controls.Add(Me.lbl015LMS030F010)
        Me.Controls.Add(Me.lbl014LMS030F010)
        Me.Controls.Add(Me.btn013LMS030F010)
        Me.Controls.Add(Me.num011LMS030F010)
        Me.Controls.Add(Me.txt009LMS030F010)
        Me.Controls.Add(Me.txt007LMS030F010)
        Me.Controls.Add(Me.txt005LMS030F010)
        Me.Controls.Add(Me.pnl022LMS030F010)
        Me.Controls.Add(Me.lbl004LMS030F010)
        Me.Controls.Add(Me.dgv021LMS030F010)
        Me.Controls.Add(Me.lbl010LMS030F010)
        Me.Controls.Add(Me.lbl006LMS030F010)
        Me.Controls.Add(Me.lbl008LMS030F010)
        Me.Name = "LMS030F010"
        Me.Text = "管理状況"
        Me.Title = "管 理 状 況"
        Me.Controls.SetChildIndex(Me.pnl001LMS000F010, 0)
        Me.Controls.SetChildIndex(Me.lbl008LMS030F010, 0)
        Me.Controls.SetChildIndex(Me.lbl006LMS030F010, 0)
        Me.Controls.SetChildIndex(Me.lbl010LMS030F010, 0)
        Me.Controls.SetChildIndex(Me.dgv021LMS030F010, 0)
        Me.Controls.SetChildIndex(Me.lbl004LMS030F010, 0)
        Me.Controls.SetChildIndex(Me.pnl022LMS030F010, 0)
        Me.Controls.SetChildIndex(Me.txt005LMS030F010, 0)
        Me.Controls.SetChildIndex(Me.txt007LMS030F010, 0)
        Me.Controls.SetChildIndex(Me.txt009LMS030F010, 0)
        Me.Controls.SetChildIndex(Me.num011LMS030F010, 0)
        Me.Controls.SetChildIndex(Me.btn013LMS030F010, 0)
        Me.Controls.SetChildIndex(Me.lbl014LMS030F010, 0)
        Me.Controls.SetChildIndex(Me.lbl015LMS030F010, 0)
        Me.Controls.SetChildIndex(Me.txt016LMS030F010, 0)
        Me.Controls.SetChildIndex(Me.lbl017LMS030F010, 0)
        Me.Controls.SetChildIndex(Me.txt018LMS030F010, 0)
        Me.Controls.SetChildIndex(Me.lbl019LMS030F010, 0)
        Me.Controls.SetChildIndex(Me.txt020LMS030F010, 0)
        CType(Me.pct003LMS000F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl001LMS000F010.ResumeLayout(False)
        Me.pnl001LMS000F010.PerformLayout()
        CType(Me.dgv021LMS030F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl022LMS030F010.ResumeLayout(False)
        Me.pnl022LMS030F010.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl001LMS030F010 As System.Windows.Forms.Label
    Friend WithEvents lbl004LMS030F010 As System.Windows.Forms.Label
    Friend WithEvents lbl006LMS030F010 As System.Windows.Forms.Label
    Friend WithEvents lbl008LMS030F010 As System.Windows.Forms.Label
    Friend WithEvents lbl010LMS030F010 As System.Windows.Forms.Label
    Friend WithEvents lbl015LMS030F010 As System.Windows.Forms.Label
    Friend WithEvents lbl017LMS030F010 As System.Windows.Forms.Label
    Friend WithEvents lbl019LMS030F010 As System.Windows.Forms.Label
    Friend WithEvents lbl003LMS030F010 As System.Windows.Forms.Label
    Friend WithEvents lbl014LMS030F010 As System.Windows.Forms.Label
    Friend WithEvents dgv021LMS030F010 As System.Windows.Forms.DataGridView
    Friend WithEvents cmb002LMS030F010 As XCM.BT_MultiComboBox
    Friend WithEvents pnl022LMS030F010 As System.Windows.Forms.Panel
    Friend WithEvents txt005LMS030F010 As XCM.BT_TextBox
    Friend WithEvents txt007LMS030F010 As XCM.BT_TextBox
    Friend WithEvents txt009LMS030F010 As XCM.BT_TextBox
    Friend WithEvents txt016LMS030F010 As XCM.BT_TextBox
    Friend WithEvents txt018LMS030F010 As XCM.BT_TextBox
    Friend WithEvents txt020LMS030F010 As XCM.BT_TextBox
    Friend WithEvents num011LMS030F010 As XCM.BT_Number
    Friend WithEvents btn013LMS030F010 As System.Windows.Forms.Button
    Friend WithEvents c01021LMS030F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c02021LMS030F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c03021LMS030F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c04021LMS030F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c05021LMS030F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c06021LMS030F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c07021LMS030F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c08021LMS030F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c09021LMS030F010 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
