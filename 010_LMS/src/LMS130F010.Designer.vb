Imports XSP.clsReportMastFunc.Enum_ReportId
Imports XMS.clsColumn
Imports XMS.clsColumn.ENUM_SORT_ORDER
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LMS130F010
    Inherits XMS.XMS000F020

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
        Dim XMS_clsColumn1 As XMS.clsColumn = New XMS.clsColumn
        Dim XMS_clsColumn2 As XMS.clsColumn = New XMS.clsColumn
        Dim XMS_clsColumn3 As XMS.clsColumn = New XMS.clsColumn
        Dim XMS_clsColumn4 As XMS.clsColumn = New XMS.clsColumn
        Dim XMS_clsColumn5 As XMS.clsColumn = New XMS.clsColumn
        Dim XMS_clsColumn6 As XMS.clsColumn = New XMS.clsColumn
        Dim XMS_clsColumn7 As XMS.clsColumn = New XMS.clsColumn
        Dim XMS_clsColumn8 As XMS.clsColumn = New XMS.clsColumn
        Dim XMS_clsColumn9 As XMS.clsColumn = New XMS.clsColumn
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LMS130F010))
        Me.cmb002LMS130F010 = New XCM.BT_MultiComboBox
        Me.lbl003LMS130F010 = New System.Windows.Forms.Label
        Me.cmb005LMS130F010 = New XCM.BT_MultiComboBox
        Me.lbl006LMS130F010 = New System.Windows.Forms.Label
        Me.num008LMS130F010 = New XCM.BT_Number
        Me.lbl001LMS130F010 = New System.Windows.Forms.Label
        Me.lbl004LMS130F010 = New System.Windows.Forms.Label
        Me.lbl0074LMS130F010 = New System.Windows.Forms.Label
        Me.pnl001XMS000F010.SuspendLayout()
        CType(Me.pct003XMS000F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn004XMS000F010
        '
        Me.btn004XMS000F010.Location = New System.Drawing.Point(205, 2)
        '
        'btn008XMS000F010
        '
        Me.btn008XMS000F010.Location = New System.Drawing.Point(677, 2)
        '
        'btn007XMS000F010
        '
        Me.btn007XMS000F010.Location = New System.Drawing.Point(559, 2)
        '
        'btn006XMS000F010
        '
        Me.btn006XMS000F010.Location = New System.Drawing.Point(441, 2)
        '
        'btn005XMS000F010
        '
        Me.btn005XMS000F010.Location = New System.Drawing.Point(323, 2)
        '
        'lbl002XMS000F010
        '
        Me.lbl002XMS000F010.Size = New System.Drawing.Size(180, 26)
        Me.lbl002XMS000F010.Text = "目的別所在場所"
        '
        'pnl001XMS000F010
        '
        Me.pnl001XMS000F010.Size = New System.Drawing.Size(795, 35)
        '
        'pct003XMS000F010
        '
        Me.pct003XMS000F010.Size = New System.Drawing.Size(180, 26)
        '
        'cmb002LMS130F010
        '
        Me.cmb002LMS130F010.ColWidths = New String() {"4", "20"}
        Me.cmb002LMS130F010.DisplayMember = "LENDAIM_CD"
        Me.cmb002LMS130F010.DisplayMemberEx = "LENDAIM_NM"
        Me.cmb002LMS130F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb002LMS130F010.DropDownWidth = 157
        Me.cmb002LMS130F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb002LMS130F010.LinkControl = "lbl003LMS130F010"
        Me.cmb002LMS130F010.Location = New System.Drawing.Point(107, 51)
        Me.cmb002LMS130F010.MaxLength = 2
        Me.cmb002LMS130F010.Name = "cmb002LMS130F010"
        Me.cmb002LMS130F010.Size = New System.Drawing.Size(45, 23)
        Me.cmb002LMS130F010.TabIndex = 3
        Me.cmb002LMS130F010.ValueMember = "LENDAIM_CD"
        '
        'lbl003LMS130F010
        '
        Me.lbl003LMS130F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl003LMS130F010.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl003LMS130F010.Location = New System.Drawing.Point(155, 51)
        Me.lbl003LMS130F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl003LMS130F010.Name = "lbl003LMS130F010"
        Me.lbl003LMS130F010.Size = New System.Drawing.Size(168, 23)
        Me.lbl003LMS130F010.TabIndex = 4
        Me.lbl003LMS130F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb005LMS130F010
        '
        Me.cmb005LMS130F010.ColWidths = New String() {"4", "20"}
        Me.cmb005LMS130F010.DisplayMember = "LCT_CD"
        Me.cmb005LMS130F010.DisplayMemberEx = "LCT_NM"
        Me.cmb005LMS130F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb005LMS130F010.DropDownWidth = 157
        Me.cmb005LMS130F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb005LMS130F010.LinkControl = "lbl006LMS130F010"
        Me.cmb005LMS130F010.Location = New System.Drawing.Point(107, 87)
        Me.cmb005LMS130F010.MaxLength = 2
        Me.cmb005LMS130F010.Name = "cmb005LMS130F010"
        Me.cmb005LMS130F010.Size = New System.Drawing.Size(45, 23)
        Me.cmb005LMS130F010.TabIndex = 6
        Me.cmb005LMS130F010.ValueMember = "LCT_CD"
        '
        'lbl006LMS130F010
        '
        Me.lbl006LMS130F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl006LMS130F010.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl006LMS130F010.Location = New System.Drawing.Point(155, 87)
        Me.lbl006LMS130F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl006LMS130F010.Name = "lbl006LMS130F010"
        Me.lbl006LMS130F010.Size = New System.Drawing.Size(168, 23)
        Me.lbl006LMS130F010.TabIndex = 7
        Me.lbl006LMS130F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'num008LMS130F010
        '
        Me.num008LMS130F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.num008LMS130F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.num008LMS130F010.Location = New System.Drawing.Point(507, 51)
        Me.num008LMS130F010.Maximum = "9999"
        Me.num008LMS130F010.MaxLength = 4
        Me.num008LMS130F010.Minimum = "0"
        Me.num008LMS130F010.Name = "num008LMS130F010"
        Me.num008LMS130F010.Size = New System.Drawing.Size(39, 22)
        Me.num008LMS130F010.TabIndex = 9
        Me.num008LMS130F010.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl001LMS130F010
        '
        Me.lbl001LMS130F010.AutoSize = True
        Me.lbl001LMS130F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl001LMS130F010.Location = New System.Drawing.Point(30, 55)
        Me.lbl001LMS130F010.Name = "lbl001LMS130F010"
        Me.lbl001LMS130F010.Size = New System.Drawing.Size(71, 15)
        Me.lbl001LMS130F010.TabIndex = 2
        Me.lbl001LMS130F010.Text = "貸出目的"
        '
        'lbl004LMS130F010
        '
        Me.lbl004LMS130F010.AutoSize = True
        Me.lbl004LMS130F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl004LMS130F010.Location = New System.Drawing.Point(30, 91)
        Me.lbl004LMS130F010.Name = "lbl004LMS130F010"
        Me.lbl004LMS130F010.Size = New System.Drawing.Size(71, 15)
        Me.lbl004LMS130F010.TabIndex = 5
        Me.lbl004LMS130F010.Text = "所在場所"
        '
        'lbl0074LMS130F010
        '
        Me.lbl0074LMS130F010.AutoSize = True
        Me.lbl0074LMS130F010.Location = New System.Drawing.Point(382, 55)
        Me.lbl0074LMS130F010.Name = "lbl0074LMS130F010"
        Me.lbl0074LMS130F010.Size = New System.Drawing.Size(55, 15)
        Me.lbl0074LMS130F010.TabIndex = 8
        Me.lbl0074LMS130F010.Text = "表示順"
        '
        'LMS130F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(795, 680)
        XMS_clsColumn1.ByteLength = 2
        XMS_clsColumn1.Caption = "貸出目的コード"
        XMS_clsColumn1.ColumnName = "LENDAIM_CD"
        XMS_clsColumn1.Control = Me.cmb002LMS130F010
        XMS_clsColumn1.DbType = XCM.clsDB.Enum_dbType.STRING
        XMS_clsColumn1.HeaderByteLength = 14
        XMS_clsColumn1.PrimaryKey = True
        XMS_clsColumn1.Required = True
        XMS_clsColumn1.SortItemNo = 2
        XMS_clsColumn1.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.ASC
        XMS_clsColumn1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        XMS_clsColumn1.ToolTipText = "「貸出目的」を選択して下さい"
        XMS_clsColumn1.Visible = False
        XMS_clsColumn2.ByteLength = 20
        XMS_clsColumn2.Caption = "貸出目的"
        XMS_clsColumn2.ColumnName = "LENDAIM_NM"
        XMS_clsColumn2.Control = Me.lbl003LMS130F010
        XMS_clsColumn2.DbType = XCM.clsDB.Enum_dbType.STRING
        XMS_clsColumn2.HeaderByteLength = 8
        XMS_clsColumn2.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.NONE
        XMS_clsColumn2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        XMS_clsColumn2.ToolTipText = ""
        XMS_clsColumn2.UpdateItem = False
        XMS_clsColumn2.Visible = False
        XMS_clsColumn3.ByteLength = 10
        XMS_clsColumn3.Caption = "貸出目的"
        XMS_clsColumn3.ColumnName = "LENDAIM_RNM"
        XMS_clsColumn3.DbType = XCM.clsDB.Enum_dbType.STRING
        XMS_clsColumn3.HeaderByteLength = 8
        XMS_clsColumn3.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.NONE
        XMS_clsColumn3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        XMS_clsColumn3.ToolTipText = ""
        XMS_clsColumn3.UpdateItem = False
        XMS_clsColumn4.ByteLength = 4
        XMS_clsColumn4.Caption = "貸出目的表示順"
        XMS_clsColumn4.ColumnName = "LENDAIM_DSPORDER"
        XMS_clsColumn4.DbType = XCM.clsDB.Enum_dbType.NUMBER
        XMS_clsColumn4.HeaderByteLength = 14
        XMS_clsColumn4.SortItemNo = 1
        XMS_clsColumn4.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.ASC
        XMS_clsColumn4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        XMS_clsColumn4.ToolTipText = ""
        XMS_clsColumn4.UpdateItem = False
        XMS_clsColumn4.Visible = False
        XMS_clsColumn5.ByteLength = 2
        XMS_clsColumn5.Caption = "所在場所コード"
        XMS_clsColumn5.ColumnName = "LCT_CD"
        XMS_clsColumn5.Control = Me.cmb005LMS130F010
        XMS_clsColumn5.DbType = XCM.clsDB.Enum_dbType.STRING
        XMS_clsColumn5.HeaderByteLength = 14
        XMS_clsColumn5.PrimaryKey = True
        XMS_clsColumn5.Required = True
        XMS_clsColumn5.SortItemNo = 4
        XMS_clsColumn5.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.ASC
        XMS_clsColumn5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        XMS_clsColumn5.ToolTipText = "「所在場所」を選択して下さい"
        XMS_clsColumn5.Visible = False
        XMS_clsColumn6.ByteLength = 20
        XMS_clsColumn6.Caption = "所在場所"
        XMS_clsColumn6.ColumnName = "LCT_NM"
        XMS_clsColumn6.Control = Me.lbl006LMS130F010
        XMS_clsColumn6.DbType = XCM.clsDB.Enum_dbType.STRING
        XMS_clsColumn6.HeaderByteLength = 8
        XMS_clsColumn6.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.NONE
        XMS_clsColumn6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        XMS_clsColumn6.ToolTipText = ""
        XMS_clsColumn6.UpdateItem = False
        XMS_clsColumn6.Visible = False
        XMS_clsColumn7.ByteLength = 10
        XMS_clsColumn7.Caption = "所在場所"
        XMS_clsColumn7.ColumnName = "LCT_RNM"
        XMS_clsColumn7.DbType = XCM.clsDB.Enum_dbType.STRING
        XMS_clsColumn7.HeaderByteLength = 8
        XMS_clsColumn7.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.NONE
        XMS_clsColumn7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        XMS_clsColumn7.ToolTipText = ""
        XMS_clsColumn7.UpdateItem = False
        XMS_clsColumn8.ByteLength = 4
        XMS_clsColumn8.Caption = "所在場所表示順"
        XMS_clsColumn8.ColumnName = "LCT_DSPORDER"
        XMS_clsColumn8.DbType = XCM.clsDB.Enum_dbType.STRING
        XMS_clsColumn8.HeaderByteLength = 14
        XMS_clsColumn8.SortItemNo = 3
        XMS_clsColumn8.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.ASC
        XMS_clsColumn8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        XMS_clsColumn8.ToolTipText = ""
        XMS_clsColumn8.UpdateItem = False
        XMS_clsColumn8.Visible = False
        XMS_clsColumn9.ByteLength = 4
        XMS_clsColumn9.Caption = "表示順"
        XMS_clsColumn9.ColumnName = "DSPORDER"
        XMS_clsColumn9.Control = Me.num008LMS130F010
        XMS_clsColumn9.DbType = XCM.clsDB.Enum_dbType.NUMBER
        XMS_clsColumn9.HeaderByteLength = 6
        XMS_clsColumn9.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.NONE
        XMS_clsColumn9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        XMS_clsColumn9.ToolTipText = "「表示順」を数値４桁で入力して下さい"
        Me.Columns.Add(XMS_clsColumn1)
        Me.Columns.Add(XMS_clsColumn2)
        Me.Columns.Add(XMS_clsColumn3)
        Me.Columns.Add(XMS_clsColumn4)
        Me.Columns.Add(XMS_clsColumn5)
        Me.Columns.Add(XMS_clsColumn6)
        Me.Columns.Add(XMS_clsColumn7)
        Me.Columns.Add(XMS_clsColumn8)
        Me.Columns.Add(XMS_clsColumn9)
        Me.Controls.Add(Me.num008LMS130F010)
        Me.Controls.Add(Me.lbl0074LMS130F010)
        Me.Controls.Add(Me.lbl006LMS130F010)
        Me.Controls.Add(Me.cmb005LMS130F010)
        Me.Controls.Add(Me.lbl004LMS130F010)
        Me.Controls.Add(Me.lbl003LMS130F010)
        Me.Controls.Add(Me.cmb002LMS130F010)
        Me.Controls.Add(Me.lbl001LMS130F010)
        Me.DetailLocation = New System.Drawing.Point(255, 130)
        Me.DetailRowCount = 22
        Me.Name = "LMS130F010"
        Me.ReportID = XSP.clsReportMastFunc.Enum_ReportId.F014_FILE
        Me.SelectText = resources.GetString("$this.SelectText")
        Me.TableName = "LTM_LENDAIM_LCT"
        Me.Text = "目的別所在場所"
        Me.Title = "目的別所在場所"
        Me.Controls.SetChildIndex(Me.pnl001XMS000F010, 0)
        Me.Controls.SetChildIndex(Me.lbl001LMS130F010, 0)
        Me.Controls.SetChildIndex(Me.cmb002LMS130F010, 0)
        Me.Controls.SetChildIndex(Me.lbl003LMS130F010, 0)
        Me.Controls.SetChildIndex(Me.lbl004LMS130F010, 0)
        Me.Controls.SetChildIndex(Me.cmb005LMS130F010, 0)
        Me.Controls.SetChildIndex(Me.lbl006LMS130F010, 0)
        Me.Controls.SetChildIndex(Me.lbl0074LMS130F010, 0)
        Me.Controls.SetChildIndex(Me.num008LMS130F010, 0)
        Me.pnl001XMS000F010.ResumeLayout(False)
        Me.pnl001XMS000F010.PerformLayout()
        CType(Me.pct003XMS000F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl003LMS130F010 As System.Windows.Forms.Label
    Friend WithEvents cmb002LMS130F010 As XCM.BT_MultiComboBox
    Friend WithEvents lbl001LMS130F010 As System.Windows.Forms.Label
    Friend WithEvents lbl006LMS130F010 As System.Windows.Forms.Label
    Friend WithEvents cmb005LMS130F010 As XCM.BT_MultiComboBox
    Friend WithEvents lbl004LMS130F010 As System.Windows.Forms.Label
    Friend WithEvents num008LMS130F010 As XCM.BT_Number
    Friend WithEvents lbl0074LMS130F010 As System.Windows.Forms.Label
End Class
