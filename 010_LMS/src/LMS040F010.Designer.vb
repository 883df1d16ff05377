<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LMS040F010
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
        Me.lbl001LMS040F010 = New System.Windows.Forms.Label()
        Me.lbl013LMS040F010 = New System.Windows.Forms.Label()
        Me.lbl008LMS040F010 = New System.Windows.Forms.Label()
        Me.lbl010LMS040F010 = New System.Windows.Forms.Label()
        Me.lbl006LMS040F010 = New System.Windows.Forms.Label()
        Me.lbl004LMS040F010 = New System.Windows.Forms.Label()
        Me.dgv016LMS040F010 = New System.Windows.Forms.DataGridView()
        Me.c01016LMS040F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c02016LMS040F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c03016LMS040F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c04016LMS040F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c05016LMS040F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c06016LMS040F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c07016LMS040F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c08016LMS040F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmb002LMS040F010 = New XCM.BT_MultiComboBox()
        Me.lbl003LMS040F010 = New System.Windows.Forms.Label()
        Me.cmb014LMS040F010 = New XCM.BT_MultiComboBox()
        Me.pnl017LMS040F010 = New System.Windows.Forms.Panel()
        Me.grp012LMS040F010 = New System.Windows.Forms.GroupBox()
        Me.txt005LMS040F010 = New XCM.BT_TextBox()
        Me.txt007LMS040F010 = New XCM.BT_TextBox()
        Me.txt009LMS040F010 = New XCM.BT_TextBox()
        Me.num011LMS040F010 = New XCM.BT_Number()
        Me.grp018LMS040F010 = New System.Windows.Forms.GroupBox()
        Me.lbl021LMS040F010 = New System.Windows.Forms.Label()
        Me.cmb020LMS040F010 = New XCM.BT_MultiComboBox()
        Me.lbl019LMS040F010 = New System.Windows.Forms.Label()
        CType(Me.pct003LMS000F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl001LMS000F010.SuspendLayout()
        CType(Me.dgv016LMS040F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl017LMS040F010.SuspendLayout()
        Me.grp012LMS040F010.SuspendLayout()
        Me.grp018LMS040F010.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl002LMS000F010
        '
        Me.lbl002LMS000F010.Size = New System.Drawing.Size(144, 26)
        Me.lbl002LMS000F010.Text = "保 管 場 所"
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
        'lbl001LMS040F010
        '
        Me.lbl001LMS040F010.AutoSize = True
        Me.lbl001LMS040F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl001LMS040F010.Location = New System.Drawing.Point(32, 14)
        Me.lbl001LMS040F010.Name = "lbl001LMS040F010"
        Me.lbl001LMS040F010.Size = New System.Drawing.Size(55, 15)
        Me.lbl001LMS040F010.TabIndex = 1
        Me.lbl001LMS040F010.Text = "管理物"
        '
        'lbl013LMS040F010
        '
        Me.lbl013LMS040F010.AutoSize = True
        Me.lbl013LMS040F010.Location = New System.Drawing.Point(7, 18)
        Me.lbl013LMS040F010.Name = "lbl013LMS040F010"
        Me.lbl013LMS040F010.Size = New System.Drawing.Size(103, 15)
        Me.lbl013LMS040F010.TabIndex = 12
        Me.lbl013LMS040F010.Text = "固定コード１"
        '
        'lbl008LMS040F010
        '
        Me.lbl008LMS040F010.AutoSize = True
        Me.lbl008LMS040F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl008LMS040F010.Location = New System.Drawing.Point(74, 170)
        Me.lbl008LMS040F010.Name = "lbl008LMS040F010"
        Me.lbl008LMS040F010.Size = New System.Drawing.Size(39, 15)
        Me.lbl008LMS040F010.TabIndex = 8
        Me.lbl008LMS040F010.Text = "略称"
        '
        'lbl010LMS040F010
        '
        Me.lbl010LMS040F010.AutoSize = True
        Me.lbl010LMS040F010.Location = New System.Drawing.Point(424, 113)
        Me.lbl010LMS040F010.Name = "lbl010LMS040F010"
        Me.lbl010LMS040F010.Size = New System.Drawing.Size(55, 15)
        Me.lbl010LMS040F010.TabIndex = 10
        Me.lbl010LMS040F010.Text = "表示順"
        '
        'lbl006LMS040F010
        '
        Me.lbl006LMS040F010.AutoSize = True
        Me.lbl006LMS040F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl006LMS040F010.Location = New System.Drawing.Point(74, 142)
        Me.lbl006LMS040F010.Name = "lbl006LMS040F010"
        Me.lbl006LMS040F010.Size = New System.Drawing.Size(71, 15)
        Me.lbl006LMS040F010.TabIndex = 6
        Me.lbl006LMS040F010.Text = "保管場所"
        '
        'lbl004LMS040F010
        '
        Me.lbl004LMS040F010.AutoSize = True
        Me.lbl004LMS040F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl004LMS040F010.Location = New System.Drawing.Point(74, 113)
        Me.lbl004LMS040F010.Name = "lbl004LMS040F010"
        Me.lbl004LMS040F010.Size = New System.Drawing.Size(55, 15)
        Me.lbl004LMS040F010.TabIndex = 4
        Me.lbl004LMS040F010.Text = "コード"
        '
        'dgv016LMS040F010
        '
        Me.dgv016LMS040F010.AllowUserToAddRows = False
        Me.dgv016LMS040F010.AllowUserToDeleteRows = False
        Me.dgv016LMS040F010.AllowUserToResizeRows = False
        Me.dgv016LMS040F010.ColumnHeadersHeight = 21
        Me.dgv016LMS040F010.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv016LMS040F010.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c01016LMS040F010, Me.c02016LMS040F010, Me.c03016LMS040F010, Me.c04016LMS040F010, Me.c05016LMS040F010, Me.c06016LMS040F010, Me.c07016LMS040F010, Me.c08016LMS040F010})
        Me.dgv016LMS040F010.EnableHeadersVisualStyles = False
        Me.dgv016LMS040F010.Location = New System.Drawing.Point(17, 291)
        Me.dgv016LMS040F010.MultiSelect = False
        Me.dgv016LMS040F010.Name = "dgv016LMS040F010"
        Me.dgv016LMS040F010.ReadOnly = True
        Me.dgv016LMS040F010.RowHeadersVisible = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv016LMS040F010.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv016LMS040F010.RowTemplate.Height = 21
        Me.dgv016LMS040F010.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv016LMS040F010.Size = New System.Drawing.Size(785, 353)
        Me.dgv016LMS040F010.TabIndex = 15
        Me.dgv016LMS040F010.TabStop = False
        '
        'c01016LMS040F010
        '
        Me.c01016LMS040F010.DataPropertyName = "MNGITEM_CD"
        Me.c01016LMS040F010.HeaderText = "管理物コード"
        Me.c01016LMS040F010.Name = "c01016LMS040F010"
        Me.c01016LMS040F010.ReadOnly = True
        Me.c01016LMS040F010.ToolTipText = "管理物コード"
        Me.c01016LMS040F010.Visible = False
        '
        'c02016LMS040F010
        '
        Me.c02016LMS040F010.DataPropertyName = "MNGITEM_NM"
        Me.c02016LMS040F010.HeaderText = "管理物"
        Me.c02016LMS040F010.Name = "c02016LMS040F010"
        Me.c02016LMS040F010.ReadOnly = True
        Me.c02016LMS040F010.ToolTipText = "管理物"
        Me.c02016LMS040F010.Width = 170
        '
        'c03016LMS040F010
        '
        Me.c03016LMS040F010.DataPropertyName = "KEEPLCT_CD"
        Me.c03016LMS040F010.HeaderText = "コード"
        Me.c03016LMS040F010.Name = "c03016LMS040F010"
        Me.c03016LMS040F010.ReadOnly = True
        Me.c03016LMS040F010.ToolTipText = "保管場所コード"
        Me.c03016LMS040F010.Width = 85
        '
        'c04016LMS040F010
        '
        Me.c04016LMS040F010.DataPropertyName = "KEEPLCT_NM"
        Me.c04016LMS040F010.HeaderText = "保管場所"
        Me.c04016LMS040F010.Name = "c04016LMS040F010"
        Me.c04016LMS040F010.ReadOnly = True
        Me.c04016LMS040F010.ToolTipText = "保管場所"
        Me.c04016LMS040F010.Width = 170
        '
        'c05016LMS040F010
        '
        Me.c05016LMS040F010.DataPropertyName = "KEEPLCT_RNM"
        Me.c05016LMS040F010.HeaderText = "略称"
        Me.c05016LMS040F010.Name = "c05016LMS040F010"
        Me.c05016LMS040F010.ReadOnly = True
        Me.c05016LMS040F010.ToolTipText = "保管場所略称"
        Me.c05016LMS040F010.Width = 90
        '
        'c06016LMS040F010
        '
        Me.c06016LMS040F010.DataPropertyName = "DSPORDER"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.c06016LMS040F010.DefaultCellStyle = DataGridViewCellStyle2
        Me.c06016LMS040F010.HeaderText = "表示順"
        Me.c06016LMS040F010.Name = "c06016LMS040F010"
        Me.c06016LMS040F010.ReadOnly = True
        Me.c06016LMS040F010.ToolTipText = "表示順"
        '
        'c07016LMS040F010
        '
        Me.c07016LMS040F010.DataPropertyName = "FIXED_CD1"
        Me.c07016LMS040F010.HeaderText = "固定１"
        Me.c07016LMS040F010.Name = "c07016LMS040F010"
        Me.c07016LMS040F010.ReadOnly = True
        Me.c07016LMS040F010.ToolTipText = "固定コード１"
        Me.c07016LMS040F010.Width = 75
        '
        'c08016LMS040F010
        '
        Me.c08016LMS040F010.DataPropertyName = "FIXED_CD2"
        Me.c08016LMS040F010.HeaderText = "固定２"
        Me.c08016LMS040F010.Name = "c08016LMS040F010"
        Me.c08016LMS040F010.ReadOnly = True
        Me.c08016LMS040F010.ToolTipText = "固定コード２"
        Me.c08016LMS040F010.Width = 75
        '
        'cmb002LMS040F010
        '
        Me.cmb002LMS040F010.ColWidths = New String() {"6", "10"}
        Me.cmb002LMS040F010.DisplayMemberEx = Nothing
        Me.cmb002LMS040F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb002LMS040F010.DropDownWidth = 157
        Me.cmb002LMS040F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb002LMS040F010.LinkControl = "lbl003LMS040F010"
        Me.cmb002LMS040F010.Location = New System.Drawing.Point(157, 11)
        Me.cmb002LMS040F010.MaxLength = 3
        Me.cmb002LMS040F010.Name = "cmb002LMS040F010"
        Me.cmb002LMS040F010.Size = New System.Drawing.Size(46, 23)
        Me.cmb002LMS040F010.TabIndex = 2
        '
        'lbl003LMS040F010
        '
        Me.lbl003LMS040F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl003LMS040F010.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl003LMS040F010.Location = New System.Drawing.Point(206, 11)
        Me.lbl003LMS040F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl003LMS040F010.Name = "lbl003LMS040F010"
        Me.lbl003LMS040F010.Size = New System.Drawing.Size(168, 23)
        Me.lbl003LMS040F010.TabIndex = 3
        Me.lbl003LMS040F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb014LMS040F010
        '
        Me.cmb014LMS040F010.ColWidths = New String() {"2", "10"}
        Me.cmb014LMS040F010.DisplayMemberEx = Nothing
        Me.cmb014LMS040F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb014LMS040F010.DropDownWidth = 117
        Me.cmb014LMS040F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.cmb014LMS040F010.LinkControl = ""
        Me.cmb014LMS040F010.Location = New System.Drawing.Point(132, 15)
        Me.cmb014LMS040F010.MaxLength = 1
        Me.cmb014LMS040F010.Name = "cmb014LMS040F010"
        Me.cmb014LMS040F010.Size = New System.Drawing.Size(39, 23)
        Me.cmb014LMS040F010.TabIndex = 13
        '
        'pnl017LMS040F010
        '
        Me.pnl017LMS040F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnl017LMS040F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl017LMS040F010.Controls.Add(Me.lbl003LMS040F010)
        Me.pnl017LMS040F010.Controls.Add(Me.cmb002LMS040F010)
        Me.pnl017LMS040F010.Controls.Add(Me.lbl001LMS040F010)
        Me.pnl017LMS040F010.Location = New System.Drawing.Point(41, 49)
        Me.pnl017LMS040F010.Name = "pnl017LMS040F010"
        Me.pnl017LMS040F010.Size = New System.Drawing.Size(700, 46)
        Me.pnl017LMS040F010.TabIndex = 0
        '
        'grp012LMS040F010
        '
        Me.grp012LMS040F010.Controls.Add(Me.cmb014LMS040F010)
        Me.grp012LMS040F010.Controls.Add(Me.lbl013LMS040F010)
        Me.grp012LMS040F010.Location = New System.Drawing.Point(417, 132)
        Me.grp012LMS040F010.Name = "grp012LMS040F010"
        Me.grp012LMS040F010.Size = New System.Drawing.Size(274, 45)
        Me.grp012LMS040F010.TabIndex = 17
        Me.grp012LMS040F010.TabStop = False
        '
        'txt005LMS040F010
        '
        Me.txt005LMS040F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt005LMS040F010.Location = New System.Drawing.Point(199, 109)
        Me.txt005LMS040F010.MaxLength = 2
        Me.txt005LMS040F010.Name = "txt005LMS040F010"
        Me.txt005LMS040F010.Size = New System.Drawing.Size(30, 22)
        Me.txt005LMS040F010.TabIndex = 5
        '
        'txt007LMS040F010
        '
        Me.txt007LMS040F010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt007LMS040F010.Location = New System.Drawing.Point(199, 138)
        Me.txt007LMS040F010.MaxLength = 10
        Me.txt007LMS040F010.Name = "txt007LMS040F010"
        Me.txt007LMS040F010.Size = New System.Drawing.Size(171, 22)
        Me.txt007LMS040F010.TabIndex = 7
        '
        'txt009LMS040F010
        '
        Me.txt009LMS040F010.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txt009LMS040F010.Location = New System.Drawing.Point(199, 167)
        Me.txt009LMS040F010.MaxLength = 5
        Me.txt009LMS040F010.Name = "txt009LMS040F010"
        Me.txt009LMS040F010.Size = New System.Drawing.Size(87, 22)
        Me.txt009LMS040F010.TabIndex = 9
        '
        'num011LMS040F010
        '
        Me.num011LMS040F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.num011LMS040F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.num011LMS040F010.Location = New System.Drawing.Point(549, 109)
        Me.num011LMS040F010.Maximum = "99"
        Me.num011LMS040F010.MaxLength = 2
        Me.num011LMS040F010.Minimum = "0"
        Me.num011LMS040F010.Name = "num011LMS040F010"
        Me.num011LMS040F010.Size = New System.Drawing.Size(24, 22)
        Me.num011LMS040F010.TabIndex = 11
        Me.num011LMS040F010.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'grp018LMS040F010
        '
        Me.grp018LMS040F010.Controls.Add(Me.lbl021LMS040F010)
        Me.grp018LMS040F010.Controls.Add(Me.cmb020LMS040F010)
        Me.grp018LMS040F010.Controls.Add(Me.lbl019LMS040F010)
        Me.grp018LMS040F010.Location = New System.Drawing.Point(417, 183)
        Me.grp018LMS040F010.Name = "grp018LMS040F010"
        Me.grp018LMS040F010.Size = New System.Drawing.Size(274, 83)
        Me.grp018LMS040F010.TabIndex = 18
        Me.grp018LMS040F010.TabStop = False
        '
        'lbl021LMS040F010
        '
        Me.lbl021LMS040F010.AutoSize = True
        Me.lbl021LMS040F010.Location = New System.Drawing.Point(6, 46)
        Me.lbl021LMS040F010.Name = "lbl021LMS040F010"
        Me.lbl021LMS040F010.Size = New System.Drawing.Size(231, 30)
        Me.lbl021LMS040F010.TabIndex = 15
        Me.lbl021LMS040F010.Text = "受領時と連携時が同じ場合は１" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（２は設定しないでください）"
        '
        'cmb020LMS040F010
        '
        Me.cmb020LMS040F010.ColWidths = New String() {"2", "10"}
        Me.cmb020LMS040F010.DisplayMemberEx = Nothing
        Me.cmb020LMS040F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb020LMS040F010.DropDownWidth = 117
        Me.cmb020LMS040F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.cmb020LMS040F010.LinkControl = ""
        Me.cmb020LMS040F010.Location = New System.Drawing.Point(132, 15)
        Me.cmb020LMS040F010.MaxLength = 1
        Me.cmb020LMS040F010.Name = "cmb020LMS040F010"
        Me.cmb020LMS040F010.Size = New System.Drawing.Size(39, 23)
        Me.cmb020LMS040F010.TabIndex = 13
        '
        'lbl019LMS040F010
        '
        Me.lbl019LMS040F010.AutoSize = True
        Me.lbl019LMS040F010.Location = New System.Drawing.Point(7, 18)
        Me.lbl019LMS040F010.Name = "lbl019LMS040F010"
        Me.lbl019LMS040F010.Size = New System.Drawing.Size(103, 15)
        Me.lbl019LMS040F010.TabIndex = 12
        Me.lbl019LMS040F010.Text = "固定コード２"
        '
        'LMS040F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.ClientSize = New System.Drawing.Size(820, 682)
        Me.Controls.Add(Me.grp018LMS040F010)
        Me.Controls.Add(Me.num011LMS040F010)
        Me.Controls.Add(Me.txt009LMS040F010)
        Me.Controls.Add(Me.txt007LMS040F010)
        Me.Controls.Add(Me.txt005LMS040F010)
        Me.Controls.Add(Me.pnl017LMS040F010)
        Me.Controls.Add(Me.lbl004LMS040F010)
        Me.Controls.Add(Me.dgv016LMS040F010)
        Me.Controls.Add(Me.lbl010LMS040F010)
        Me.Controls.Add(Me.lbl006LMS040F010)
        Me.Controls.Add(Me.lbl008LMS040F010)
        Me.Controls.Add(Me.grp012LMS040F010)
        Me.Name = "LMS040F010"
        Me.Text = "保管場所"
        Me.Title = "保 管 場 所"
        Me.Controls.SetChildIndex(Me.grp012LMS040F010, 0)
        Me.Controls.SetChildIndex(Me.lbl008LMS040F010, 0)
        Me.Controls.SetChildIndex(Me.lbl006LMS040F010, 0)
        Me.Controls.SetChildIndex(Me.lbl010LMS040F010, 0)
        Me.Controls.SetChildIndex(Me.dgv016LMS040F010, 0)
        Me.Controls.SetChildIndex(Me.lbl004LMS040F010, 0)
        Me.Controls.SetChildIndex(Me.pnl017LMS040F010, 0)
        Me.Controls.SetChildIndex(Me.pnl001LMS000F010, 0)
        Me.Controls.SetChildIndex(Me.txt005LMS040F010, 0)
        Me.Controls.SetChildIndex(Me.txt007LMS040F010, 0)
        Me.Controls.SetChildIndex(Me.txt009LMS040F010, 0)
        Me.Controls.SetChildIndex(Me.num011LMS040F010, 0)
        Me.Controls.SetChildIndex(Me.grp018LMS040F010, 0)
        CType(Me.pct003LMS000F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl001LMS000F010.ResumeLayout(False)
        Me.pnl001LMS000F010.PerformLayout()
        CType(Me.dgv016LMS040F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl017LMS040F010.ResumeLayout(False)
        Me.pnl017LMS040F010.PerformLayout()
        Me.grp012LMS040F010.ResumeLayout(False)
        Me.grp012LMS040F010.PerformLayout()
        Me.grp018LMS040F010.ResumeLayout(False)
        Me.grp018LMS040F010.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl001LMS040F010 As System.Windows.Forms.Label
    Friend WithEvents lbl013LMS040F010 As System.Windows.Forms.Label
    Friend WithEvents lbl008LMS040F010 As System.Windows.Forms.Label
    Friend WithEvents lbl010LMS040F010 As System.Windows.Forms.Label
    Friend WithEvents lbl006LMS040F010 As System.Windows.Forms.Label
    Friend WithEvents lbl004LMS040F010 As System.Windows.Forms.Label
    Friend WithEvents dgv016LMS040F010 As System.Windows.Forms.DataGridView
    Friend WithEvents cmb002LMS040F010 As XCM.BT_MultiComboBox
    Friend WithEvents lbl003LMS040F010 As System.Windows.Forms.Label
    Friend WithEvents cmb014LMS040F010 As XCM.BT_MultiComboBox
    Friend WithEvents pnl017LMS040F010 As System.Windows.Forms.Panel
    Friend WithEvents grp012LMS040F010 As System.Windows.Forms.GroupBox
    Friend WithEvents txt005LMS040F010 As XCM.BT_TextBox
    Friend WithEvents txt007LMS040F010 As XCM.BT_TextBox
    Friend WithEvents txt009LMS040F010 As XCM.BT_TextBox
    Friend WithEvents num011LMS040F010 As XCM.BT_Number
    Friend WithEvents grp018LMS040F010 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl021LMS040F010 As System.Windows.Forms.Label
    Friend WithEvents cmb020LMS040F010 As XCM.BT_MultiComboBox
    Friend WithEvents lbl019LMS040F010 As System.Windows.Forms.Label
    Friend WithEvents c01016LMS040F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c02016LMS040F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c03016LMS040F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c04016LMS040F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c05016LMS040F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c06016LMS040F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c07016LMS040F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c08016LMS040F010 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
