<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LMS120F010
    Inherits XMS.XMS000F030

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
        Dim clsColumn1 As XMS.clsColumn = New XMS.clsColumn
        Dim clsColumn2 As XMS.clsColumn = New XMS.clsColumn
        Dim clsColumn3 As XMS.clsColumn = New XMS.clsColumn
        Dim clsColumn4 As XMS.clsColumn = New XMS.clsColumn
        Dim clsColumn5 As XMS.clsColumn = New XMS.clsColumn
        Dim clsColumn6 As XMS.clsColumn = New XMS.clsColumn
        Dim clsColumn7 As XMS.clsColumn = New XMS.clsColumn
        Dim clsColumn8 As XMS.clsColumn = New XMS.clsColumn
        Dim clsColumn9 As XMS.clsColumn = New XMS.clsColumn
        Dim clsColumn10 As XMS.clsColumn = New XMS.clsColumn
        Dim clsColumn11 As XMS.clsColumn = New XMS.clsColumn
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LMS120F010))
        Me.cmb003LMS120F010 = New XCM.BT_MultiComboBox
        Me.lbl004LMS120F010 = New System.Windows.Forms.Label
        Me.cmb006LMS120F010 = New XCM.BT_MultiComboBox
        Me.lbl007LMS120F010 = New System.Windows.Forms.Label
        Me.cmb009LMS120F010 = New XCM.BT_MultiComboBox
        Me.lbl010LMS120F010 = New System.Windows.Forms.Label
        Me.lbl008LMS120F010 = New System.Windows.Forms.Label
        Me.pnl001LMS120F010 = New System.Windows.Forms.Panel
        Me.lbl002LMS120F010 = New System.Windows.Forms.Label
        Me.lbl005LMS120F010 = New System.Windows.Forms.Label
        Me.pnl001XMS000F010.SuspendLayout()
        CType(Me.pct003XMS000F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl001LMS120F010.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn001XMS000F030
        '
        Me.btn001XMS000F030.Location = New System.Drawing.Point(595, 127)
        Me.btn001XMS000F030.TabIndex = 7
        Me.btn001XMS000F030.Visible = False
        '
        'btn002XMS000F030
        '
        Me.btn002XMS000F030.Location = New System.Drawing.Point(690, 127)
        Me.btn002XMS000F030.TabIndex = 8
        Me.btn002XMS000F030.Visible = False
        '
        'btn004XMS000F010
        '
        Me.btn004XMS000F010.Location = New System.Drawing.Point(209, 2)
        '
        'btn008XMS000F010
        '
        Me.btn008XMS000F010.Location = New System.Drawing.Point(681, 2)
        '
        'btn007XMS000F010
        '
        Me.btn007XMS000F010.Location = New System.Drawing.Point(563, 2)
        '
        'btn006XMS000F010
        '
        Me.btn006XMS000F010.Location = New System.Drawing.Point(445, 2)
        '
        'btn005XMS000F010
        '
        Me.btn005XMS000F010.Location = New System.Drawing.Point(327, 2)
        '
        'lbl002XMS000F010
        '
        Me.lbl002XMS000F010.Size = New System.Drawing.Size(180, 26)
        Me.lbl002XMS000F010.Text = "目的別保管場所"
        '
        'pnl001XMS000F010
        '
        Me.pnl001XMS000F010.Size = New System.Drawing.Size(799, 35)
        '
        'pct003XMS000F010
        '
        Me.pct003XMS000F010.Size = New System.Drawing.Size(180, 26)
        '
        'cmb003LMS120F010
        '
        Me.cmb003LMS120F010.ColWidths = New String() {"6", "20"}
        Me.cmb003LMS120F010.DisplayMember = "MNGITEM_CD"
        Me.cmb003LMS120F010.DisplayMemberEx = "MNGITEM_NM"
        Me.cmb003LMS120F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb003LMS120F010.DropDownWidth = 157
        Me.cmb003LMS120F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb003LMS120F010.LinkControl = "lbl004LMS120F010"
        Me.cmb003LMS120F010.Location = New System.Drawing.Point(102, 10)
        Me.cmb003LMS120F010.MaxLength = 3
        Me.cmb003LMS120F010.Name = "cmb003LMS120F010"
        Me.cmb003LMS120F010.Size = New System.Drawing.Size(45, 23)
        Me.cmb003LMS120F010.TabIndex = 1
        Me.cmb003LMS120F010.ValueMember = "MNGITEM_CD"
        '
        'lbl004LMS120F010
        '
        Me.lbl004LMS120F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl004LMS120F010.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl004LMS120F010.Location = New System.Drawing.Point(150, 10)
        Me.lbl004LMS120F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl004LMS120F010.Name = "lbl004LMS120F010"
        Me.lbl004LMS120F010.Size = New System.Drawing.Size(168, 23)
        Me.lbl004LMS120F010.TabIndex = 2
        Me.lbl004LMS120F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb006LMS120F010
        '
        Me.cmb006LMS120F010.ColWidths = New String() {"4", "20"}
        Me.cmb006LMS120F010.DisplayMember = "LENDAIM_CD"
        Me.cmb006LMS120F010.DisplayMemberEx = "LENDAIM_NM"
        Me.cmb006LMS120F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb006LMS120F010.DropDownWidth = 157
        Me.cmb006LMS120F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb006LMS120F010.LinkControl = "lbl007LMS120F010"
        Me.cmb006LMS120F010.Location = New System.Drawing.Point(123, 109)
        Me.cmb006LMS120F010.MaxLength = 2
        Me.cmb006LMS120F010.Name = "cmb006LMS120F010"
        Me.cmb006LMS120F010.Size = New System.Drawing.Size(45, 23)
        Me.cmb006LMS120F010.TabIndex = 2
        Me.cmb006LMS120F010.ValueMember = "LENDAIM_CD"
        '
        'lbl007LMS120F010
        '
        Me.lbl007LMS120F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl007LMS120F010.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl007LMS120F010.Location = New System.Drawing.Point(171, 109)
        Me.lbl007LMS120F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl007LMS120F010.Name = "lbl007LMS120F010"
        Me.lbl007LMS120F010.Size = New System.Drawing.Size(168, 23)
        Me.lbl007LMS120F010.TabIndex = 3
        Me.lbl007LMS120F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb009LMS120F010
        '
        Me.cmb009LMS120F010.ColWidths = New String() {"4", "20"}
        Me.cmb009LMS120F010.DisplayMember = "KEEPLCT_CD"
        Me.cmb009LMS120F010.DisplayMemberEx = "KEEPLCT_NM"
        Me.cmb009LMS120F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb009LMS120F010.DropDownWidth = 157
        Me.cmb009LMS120F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb009LMS120F010.LinkControl = "lbl010LMS120F010"
        Me.cmb009LMS120F010.Location = New System.Drawing.Point(123, 144)
        Me.cmb009LMS120F010.MaxLength = 3
        Me.cmb009LMS120F010.Name = "cmb009LMS120F010"
        Me.cmb009LMS120F010.Size = New System.Drawing.Size(45, 23)
        Me.cmb009LMS120F010.TabIndex = 5
        Me.cmb009LMS120F010.ValueMember = "KEEPLCT_CD"
        '
        'lbl010LMS120F010
        '
        Me.lbl010LMS120F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl010LMS120F010.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl010LMS120F010.Location = New System.Drawing.Point(171, 144)
        Me.lbl010LMS120F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl010LMS120F010.Name = "lbl010LMS120F010"
        Me.lbl010LMS120F010.Size = New System.Drawing.Size(168, 23)
        Me.lbl010LMS120F010.TabIndex = 6
        Me.lbl010LMS120F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl008LMS120F010
        '
        Me.lbl008LMS120F010.AutoSize = True
        Me.lbl008LMS120F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl008LMS120F010.Location = New System.Drawing.Point(46, 148)
        Me.lbl008LMS120F010.Name = "lbl008LMS120F010"
        Me.lbl008LMS120F010.Size = New System.Drawing.Size(71, 15)
        Me.lbl008LMS120F010.TabIndex = 4
        Me.lbl008LMS120F010.Text = "保管場所"
        '
        'pnl001LMS120F010
        '
        Me.pnl001LMS120F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnl001LMS120F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl001LMS120F010.Controls.Add(Me.lbl004LMS120F010)
        Me.pnl001LMS120F010.Controls.Add(Me.cmb003LMS120F010)
        Me.pnl001LMS120F010.Controls.Add(Me.lbl002LMS120F010)
        Me.pnl001LMS120F010.Location = New System.Drawing.Point(20, 51)
        Me.pnl001LMS120F010.Name = "pnl001LMS120F010"
        Me.pnl001LMS120F010.Size = New System.Drawing.Size(759, 46)
        Me.pnl001LMS120F010.TabIndex = 0
        '
        'lbl002LMS120F010
        '
        Me.lbl002LMS120F010.AutoSize = True
        Me.lbl002LMS120F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl002LMS120F010.Location = New System.Drawing.Point(25, 14)
        Me.lbl002LMS120F010.Name = "lbl002LMS120F010"
        Me.lbl002LMS120F010.Size = New System.Drawing.Size(55, 15)
        Me.lbl002LMS120F010.TabIndex = 0
        Me.lbl002LMS120F010.Text = "管理物"
        '
        'lbl005LMS120F010
        '
        Me.lbl005LMS120F010.AutoSize = True
        Me.lbl005LMS120F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl005LMS120F010.Location = New System.Drawing.Point(46, 113)
        Me.lbl005LMS120F010.Name = "lbl005LMS120F010"
        Me.lbl005LMS120F010.Size = New System.Drawing.Size(71, 15)
        Me.lbl005LMS120F010.TabIndex = 1
        Me.lbl005LMS120F010.Text = "貸出目的"
        '
        'LMS120F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(799, 492)
        clsColumn1.ByteLength = 3
        clsColumn1.Caption = "管理物コード"
        clsColumn1.ColumnName = "MNGITEM_CD"
        clsColumn1.Control = Me.cmb003LMS120F010
        clsColumn1.DbType = XCM.clsDB.Enum_dbType.STRING
        clsColumn1.HeaderByteLength = 12
        clsColumn1.PrimaryKey = True
        clsColumn1.Required = True
        clsColumn1.SearchItem = True
        clsColumn1.SortItemNo = 2
        clsColumn1.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.ASC
        clsColumn1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        clsColumn1.ToolTipText = "「管理物コード」を選択して下さい"
        clsColumn1.Visible = False
        clsColumn2.ByteLength = 20
        clsColumn2.Caption = "管理物"
        clsColumn2.ColumnName = "MNGITEM_NM"
        clsColumn2.Control = Me.lbl004LMS120F010
        clsColumn2.DbType = XCM.clsDB.Enum_dbType.STRING
        clsColumn2.HeaderByteLength = 6
        clsColumn2.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.NONE
        clsColumn2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        clsColumn2.ToolTipText = ""
        clsColumn2.UpdateItem = False
        clsColumn3.ByteLength = 4
        clsColumn3.Caption = "管理物表示順"
        clsColumn3.ColumnName = "MNGITEM_DSPORDER"
        clsColumn3.DbType = XCM.clsDB.Enum_dbType.NUMBER
        clsColumn3.HeaderByteLength = 12
        clsColumn3.SortItemNo = 1
        clsColumn3.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.ASC
        clsColumn3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        clsColumn3.ToolTipText = ""
        clsColumn3.UpdateItem = False
        clsColumn3.Visible = False
        clsColumn4.ByteLength = 2
        clsColumn4.Caption = "貸出目的コード"
        clsColumn4.ColumnName = "LENDAIM_CD"
        clsColumn4.Control = Me.cmb006LMS120F010
        clsColumn4.DbType = XCM.clsDB.Enum_dbType.STRING
        clsColumn4.HeaderByteLength = 14
        clsColumn4.PrimaryKey = True
        clsColumn4.Required = True
        clsColumn4.SortItemNo = 4
        clsColumn4.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.ASC
        clsColumn4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        clsColumn4.ToolTipText = "「貸出目的」を選択して下さい"
        clsColumn4.Visible = False
        clsColumn5.ByteLength = 20
        clsColumn5.Caption = "貸出目的"
        clsColumn5.ColumnName = "LENDAIM_NM"
        clsColumn5.Control = Me.lbl007LMS120F010
        clsColumn5.DbType = XCM.clsDB.Enum_dbType.STRING
        clsColumn5.HeaderByteLength = 8
        clsColumn5.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.NONE
        clsColumn5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        clsColumn5.ToolTipText = ""
        clsColumn5.UpdateItem = False
        clsColumn5.Visible = False
        clsColumn6.ByteLength = 10
        clsColumn6.Caption = "貸出目的"
        clsColumn6.ColumnName = "LENDAIM_RNM"
        clsColumn6.DbType = XCM.clsDB.Enum_dbType.STRING
        clsColumn6.HeaderByteLength = 8
        clsColumn6.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.NONE
        clsColumn6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        clsColumn6.ToolTipText = ""
        clsColumn6.UpdateItem = False
        clsColumn7.ByteLength = 4
        clsColumn7.Caption = "貸出目的表示順"
        clsColumn7.ColumnName = "LENDAIM_DSPORDER"
        clsColumn7.DbType = XCM.clsDB.Enum_dbType.NUMBER
        clsColumn7.HeaderByteLength = 14
        clsColumn7.SortItemNo = 3
        clsColumn7.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.ASC
        clsColumn7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        clsColumn7.ToolTipText = ""
        clsColumn7.UpdateItem = False
        clsColumn7.Visible = False
        clsColumn8.ByteLength = 3
        clsColumn8.Caption = "保管場所コード"
        clsColumn8.ColumnName = "KEEPLCT_CD"
        clsColumn8.Control = Me.cmb009LMS120F010
        clsColumn8.DbType = XCM.clsDB.Enum_dbType.STRING
        clsColumn8.HeaderByteLength = 14
        clsColumn8.Required = True
        clsColumn8.SortItemNo = 6
        clsColumn8.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.ASC
        clsColumn8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        clsColumn8.ToolTipText = "「保管場所」を選択して下さい"
        clsColumn8.Visible = False
        clsColumn9.ByteLength = 20
        clsColumn9.Caption = "保管場所"
        clsColumn9.ColumnName = "KEEPLCT_NM"
        clsColumn9.Control = Me.lbl010LMS120F010
        clsColumn9.DbType = XCM.clsDB.Enum_dbType.STRING
        clsColumn9.HeaderByteLength = 8
        clsColumn9.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.NONE
        clsColumn9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        clsColumn9.ToolTipText = ""
        clsColumn9.UpdateItem = False
        clsColumn9.Visible = False
        clsColumn10.ByteLength = 10
        clsColumn10.Caption = "保管場所"
        clsColumn10.ColumnName = "KEEPLCT_RNM"
        clsColumn10.DbType = XCM.clsDB.Enum_dbType.STRING
        clsColumn10.HeaderByteLength = 8
        clsColumn10.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.NONE
        clsColumn10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        clsColumn10.ToolTipText = ""
        clsColumn10.UpdateItem = False
        clsColumn11.ByteLength = 4
        clsColumn11.Caption = "保管場所表示順"
        clsColumn11.ColumnName = "KEEPLCT_DSPORDER"
        clsColumn11.DbType = XCM.clsDB.Enum_dbType.STRING
        clsColumn11.HeaderByteLength = 14
        clsColumn11.SortItemNo = 5
        clsColumn11.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.ASC
        clsColumn11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        clsColumn11.ToolTipText = ""
        clsColumn11.UpdateItem = False
        clsColumn11.Visible = False
        Me.Columns.Add(clsColumn1)
        Me.Columns.Add(clsColumn2)
        Me.Columns.Add(clsColumn3)
        Me.Columns.Add(clsColumn4)
        Me.Columns.Add(clsColumn5)
        Me.Columns.Add(clsColumn6)
        Me.Columns.Add(clsColumn7)
        Me.Columns.Add(clsColumn8)
        Me.Columns.Add(clsColumn9)
        Me.Columns.Add(clsColumn10)
        Me.Columns.Add(clsColumn11)
        Me.Controls.Add(Me.lbl007LMS120F010)
        Me.Controls.Add(Me.cmb006LMS120F010)
        Me.Controls.Add(Me.pnl001LMS120F010)
        Me.Controls.Add(Me.lbl005LMS120F010)
        Me.Controls.Add(Me.lbl010LMS120F010)
        Me.Controls.Add(Me.cmb009LMS120F010)
        Me.Controls.Add(Me.lbl008LMS120F010)
        Me.DetailLocation = New System.Drawing.Point(190, 180)
        Me.DetailRowCount = 10
        Me.Name = "LMS120F010"
        Me.ReportID = XSP.clsReportMastFunc.Enum_ReportId.LMS120R01
        Me.SearchKeyClear = False
        Me.SelectText = resources.GetString("$this.SelectText")
        Me.TableName = "LTM_LENDAIM_KEEPLCT"
        Me.Text = "目的別保管場所"
        Me.Title = "目的別保管場所"
        Me.Controls.SetChildIndex(Me.pnl001XMS000F010, 0)
        Me.Controls.SetChildIndex(Me.btn001XMS000F030, 0)
        Me.Controls.SetChildIndex(Me.btn002XMS000F030, 0)
        Me.Controls.SetChildIndex(Me.lbl008LMS120F010, 0)
        Me.Controls.SetChildIndex(Me.cmb009LMS120F010, 0)
        Me.Controls.SetChildIndex(Me.lbl010LMS120F010, 0)
        Me.Controls.SetChildIndex(Me.lbl005LMS120F010, 0)
        Me.Controls.SetChildIndex(Me.pnl001LMS120F010, 0)
        Me.Controls.SetChildIndex(Me.cmb006LMS120F010, 0)
        Me.Controls.SetChildIndex(Me.lbl007LMS120F010, 0)
        Me.pnl001XMS000F010.ResumeLayout(False)
        Me.pnl001XMS000F010.PerformLayout()
        CType(Me.pct003XMS000F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl001LMS120F010.ResumeLayout(False)
        Me.pnl001LMS120F010.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl010LMS120F010 As System.Windows.Forms.Label
    Friend WithEvents cmb009LMS120F010 As XCM.BT_MultiComboBox
    Friend WithEvents lbl008LMS120F010 As System.Windows.Forms.Label
    Friend WithEvents pnl001LMS120F010 As System.Windows.Forms.Panel
    Friend WithEvents lbl004LMS120F010 As System.Windows.Forms.Label
    Friend WithEvents cmb003LMS120F010 As XCM.BT_MultiComboBox
    Friend WithEvents lbl002LMS120F010 As System.Windows.Forms.Label
    Friend WithEvents lbl007LMS120F010 As System.Windows.Forms.Label
    Friend WithEvents cmb006LMS120F010 As XCM.BT_MultiComboBox
    Friend WithEvents lbl005LMS120F010 As System.Windows.Forms.Label

End Class
