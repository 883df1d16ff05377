<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LMS080F020
    Inherits LMS000F020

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
        Dim Column12 As XMS.clsColumn = New XMS.clsColumn
        Dim Column11 As XMS.clsColumn = New XMS.clsColumn
        Dim Column10 As XMS.clsColumn = New XMS.clsColumn
        Dim Column9 As XMS.clsColumn = New XMS.clsColumn
        Dim Column4 As XMS.clsColumn = New XMS.clsColumn
        Dim Column3 As XMS.clsColumn = New XMS.clsColumn
        Dim Column2 As XMS.clsColumn = New XMS.clsColumn
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LMS080F020))
        Me.cmb003LMS080F020 = New XCM.BT_MultiComboBox
        Me.lbl004LMS080F020 = New System.Windows.Forms.Label
        Me.txt006LMS080F020 = New XCM.BT_TextBox
        Me.txt008LMS080F020 = New XCM.BT_TextBox
        Me.txt010LMS080F020 = New XCM.BT_TextBox
        Me.num012LMS080F020 = New XCM.BT_Number
        Me.lbl005LMS080F020 = New System.Windows.Forms.Label
        Me.lbl007LMS080F020 = New System.Windows.Forms.Label
        Me.lbl011LMS080F020 = New System.Windows.Forms.Label
        Me.lbl009LMS080F020 = New System.Windows.Forms.Label
        Me.pnl001LMS080F020 = New System.Windows.Forms.Panel
        Me.btn002LMS080F020 = New System.Windows.Forms.Button
        Me.pnl001XMS000F010.SuspendLayout()
        CType(Me.pct003XMS000F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl001LMS080F020.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn001XMS000F030
        '
        Me.btn001XMS000F030.Location = New System.Drawing.Point(595, 127)
        Me.btn001XMS000F030.TabIndex = 9
        Me.btn001XMS000F030.Visible = False
        '
        'btn002XMS000F030
        '
        Me.btn002XMS000F030.Location = New System.Drawing.Point(690, 127)
        Me.btn002XMS000F030.TabIndex = 0
        Me.btn002XMS000F030.Visible = False
        '
        'btn004XMS000F010
        '
        Me.btn004XMS000F010.Location = New System.Drawing.Point(273, 2)
        '
        'btn008XMS000F010
        '
        Me.btn008XMS000F010.Location = New System.Drawing.Point(745, 2)
        '
        'btn007XMS000F010
        '
        Me.btn007XMS000F010.Location = New System.Drawing.Point(627, 2)
        '
        'btn006XMS000F010
        '
        Me.btn006XMS000F010.Location = New System.Drawing.Point(509, 2)
        '
        'btn005XMS000F010
        '
        Me.btn005XMS000F010.Location = New System.Drawing.Point(391, 2)
        '
        'lbl002XMS000F010
        '
        Me.lbl002XMS000F010.Size = New System.Drawing.Size(252, 26)
        Me.lbl002XMS000F010.Text = "区 分 １ グ ル ー プ"
        '
        'pnl001XMS000F010
        '
        Me.pnl001XMS000F010.Size = New System.Drawing.Size(863, 35)
        '
        'pct003XMS000F010
        '
        Me.pct003XMS000F010.Size = New System.Drawing.Size(252, 26)
        '
        'cmb003LMS080F020
        '
        Me.cmb003LMS080F020.ColWidths = New String() {"6", "20"}
        Me.cmb003LMS080F020.DisplayMember = "MNGITEM_CD"
        Me.cmb003LMS080F020.DisplayMemberEx = "MNGITEM_NM"
        Me.cmb003LMS080F020.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb003LMS080F020.DropDownWidth = 157
        Me.cmb003LMS080F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb003LMS080F020.LinkControl = "lbl004LMS080F020"
        Me.cmb003LMS080F020.Location = New System.Drawing.Point(160, 10)
        Me.cmb003LMS080F020.MaxLength = 3
        Me.cmb003LMS080F020.Name = "cmb003LMS080F020"
        Me.cmb003LMS080F020.Size = New System.Drawing.Size(45, 23)
        Me.cmb003LMS080F020.TabIndex = 1
        Me.cmb003LMS080F020.ValueMember = "MNGITEM_CD"
        '
        'lbl004LMS080F020
        '
        Me.lbl004LMS080F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl004LMS080F020.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl004LMS080F020.Location = New System.Drawing.Point(208, 10)
        Me.lbl004LMS080F020.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl004LMS080F020.Name = "lbl004LMS080F020"
        Me.lbl004LMS080F020.Size = New System.Drawing.Size(168, 23)
        Me.lbl004LMS080F020.TabIndex = 0
        Me.lbl004LMS080F020.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt006LMS080F020
        '
        Me.txt006LMS080F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt006LMS080F020.Location = New System.Drawing.Point(330, 95)
        Me.txt006LMS080F020.MaxLength = 3
        Me.txt006LMS080F020.Name = "txt006LMS080F020"
        Me.txt006LMS080F020.Size = New System.Drawing.Size(39, 22)
        Me.txt006LMS080F020.TabIndex = 2
        '
        'txt008LMS080F020
        '
        Me.txt008LMS080F020.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt008LMS080F020.Location = New System.Drawing.Point(330, 123)
        Me.txt008LMS080F020.MaxLength = 10
        Me.txt008LMS080F020.Name = "txt008LMS080F020"
        Me.txt008LMS080F020.Size = New System.Drawing.Size(167, 22)
        Me.txt008LMS080F020.TabIndex = 3
        '
        'txt010LMS080F020
        '
        Me.txt010LMS080F020.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt010LMS080F020.Location = New System.Drawing.Point(330, 151)
        Me.txt010LMS080F020.MaxLength = 5
        Me.txt010LMS080F020.Name = "txt010LMS080F020"
        Me.txt010LMS080F020.Size = New System.Drawing.Size(91, 22)
        Me.txt010LMS080F020.TabIndex = 4
        '
        'num012LMS080F020
        '
        Me.num012LMS080F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.num012LMS080F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.num012LMS080F020.Location = New System.Drawing.Point(621, 94)
        Me.num012LMS080F020.Maximum = "9999"
        Me.num012LMS080F020.MaxLength = 4
        Me.num012LMS080F020.Minimum = "0"
        Me.num012LMS080F020.Name = "num012LMS080F020"
        Me.num012LMS080F020.Size = New System.Drawing.Size(39, 22)
        Me.num012LMS080F020.TabIndex = 5
        Me.num012LMS080F020.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl005LMS080F020
        '
        Me.lbl005LMS080F020.AutoSize = True
        Me.lbl005LMS080F020.ForeColor = System.Drawing.Color.Blue
        Me.lbl005LMS080F020.Location = New System.Drawing.Point(205, 98)
        Me.lbl005LMS080F020.Name = "lbl005LMS080F020"
        Me.lbl005LMS080F020.Size = New System.Drawing.Size(55, 15)
        Me.lbl005LMS080F020.TabIndex = 0
        Me.lbl005LMS080F020.Text = "コード"
        '
        'lbl007LMS080F020
        '
        Me.lbl007LMS080F020.AutoSize = True
        Me.lbl007LMS080F020.ForeColor = System.Drawing.Color.Blue
        Me.lbl007LMS080F020.Location = New System.Drawing.Point(205, 126)
        Me.lbl007LMS080F020.Name = "lbl007LMS080F020"
        Me.lbl007LMS080F020.Size = New System.Drawing.Size(119, 15)
        Me.lbl007LMS080F020.TabIndex = 0
        Me.lbl007LMS080F020.Text = "区分１グループ"
        '
        'lbl011LMS080F020
        '
        Me.lbl011LMS080F020.AutoSize = True
        Me.lbl011LMS080F020.Location = New System.Drawing.Point(527, 98)
        Me.lbl011LMS080F020.Name = "lbl011LMS080F020"
        Me.lbl011LMS080F020.Size = New System.Drawing.Size(55, 15)
        Me.lbl011LMS080F020.TabIndex = 0
        Me.lbl011LMS080F020.Text = "表示順"
        '
        'lbl009LMS080F020
        '
        Me.lbl009LMS080F020.AutoSize = True
        Me.lbl009LMS080F020.ForeColor = System.Drawing.Color.Blue
        Me.lbl009LMS080F020.Location = New System.Drawing.Point(205, 151)
        Me.lbl009LMS080F020.Name = "lbl009LMS080F020"
        Me.lbl009LMS080F020.Size = New System.Drawing.Size(39, 15)
        Me.lbl009LMS080F020.TabIndex = 0
        Me.lbl009LMS080F020.Text = "略称"
        '
        'pnl001LMS080F020
        '
        Me.pnl001LMS080F020.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnl001LMS080F020.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl001LMS080F020.Controls.Add(Me.btn002LMS080F020)
        Me.pnl001LMS080F020.Controls.Add(Me.lbl004LMS080F020)
        Me.pnl001LMS080F020.Controls.Add(Me.cmb003LMS080F020)
        Me.pnl001LMS080F020.Location = New System.Drawing.Point(170, 41)
        Me.pnl001LMS080F020.Name = "pnl001LMS080F020"
        Me.pnl001LMS080F020.Size = New System.Drawing.Size(572, 46)
        Me.pnl001LMS080F020.TabIndex = 1
        '
        'btn002LMS080F020
        '
        Me.btn002LMS080F020.BackColor = System.Drawing.SystemColors.Control
        Me.btn002LMS080F020.ForeColor = System.Drawing.Color.Blue
        Me.btn002LMS080F020.Location = New System.Drawing.Point(25, 9)
        Me.btn002LMS080F020.Name = "btn002LMS080F020"
        Me.btn002LMS080F020.Size = New System.Drawing.Size(84, 23)
        Me.btn002LMS080F020.TabIndex = 0
        Me.btn002LMS080F020.TabStop = False
        Me.btn002LMS080F020.Text = "管理物"
        Me.btn002LMS080F020.UseVisualStyleBackColor = True
        '
        'LMS080F020
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(863, 680)
        Column12.ByteLength = 3
        Column12.Caption = "管理物コード"
        Column12.ColumnName = "MNGITEM_CD"
        Column12.Control = Me.cmb003LMS080F020
        Column12.DbType = XCM.clsDB.Enum_dbType.STRING
        Column12.HeaderByteLength = 6
        Column12.PrimaryKey = True
        Column12.Required = True
        Column12.SearchItem = True
        Column12.SortItemNo = 1
        Column12.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.DESC
        Column12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Column12.ToolTipText = "「管理物コード」を選択して下さい"
        Column12.Visible = False
        Column11.ByteLength = 20
        Column11.Caption = "管理物"
        Column11.ColumnName = "MNGITEM_NM"
        Column11.Control = Me.lbl004LMS080F020
        Column11.DbType = XCM.clsDB.Enum_dbType.STRING
        Column11.HeaderByteLength = 6
        Column11.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.NONE
        Column11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Column11.ToolTipText = ""
        Column11.UpdateItem = False
        Column10.ByteLength = 4
        Column10.Caption = "管理物表示順"
        Column10.ColumnName = "MNGITEM_DSPORDER"
        Column10.DbType = XCM.clsDB.Enum_dbType.NUMBER
        Column10.HeaderByteLength = 12
        Column10.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.NONE
        Column10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Column10.ToolTipText = ""
        Column10.UpdateItem = False
        Column10.Visible = False
        Column9.ByteLength = 3
        Column9.Caption = "グループコード"
        Column9.ColumnName = "DIV1_GRP_CD"
        Column9.Control = Me.txt006LMS080F020
        Column9.DbType = XCM.clsDB.Enum_dbType.STRING
        Column9.HeaderByteLength = 14
        Column9.PrimaryKey = True
        Column9.Required = True
        Column9.SortItemNo = 2
        Column9.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.NONE
        Column9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Column9.ToolTipText = "「コード」を入力して下さい"
        Column4.ByteLength = 20
        Column4.Caption = "区分１グループ"
        Column4.ColumnName = "DIV1_GRP_NM"
        Column4.Control = Me.txt008LMS080F020
        Column4.DbType = XCM.clsDB.Enum_dbType.STRING
        Column4.HeaderByteLength = 14
        Column4.Required = True
        Column4.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.DESC
        Column4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Column4.ToolTipText = "「区分１グループ」を入力して下さい"
        Column3.ByteLength = 10
        Column3.Caption = "略称"
        Column3.ColumnName = "DIV1_GRP_RNM"
        Column3.Control = Me.txt010LMS080F020
        Column3.DbType = XCM.clsDB.Enum_dbType.STRING
        Column3.HeaderByteLength = 6
        Column3.Required = True
        Column3.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.NONE
        Column3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Column3.ToolTipText = "「略称」を入力して下さい"
        Column2.ByteLength = 4
        Column2.Caption = "表示順"
        Column2.ColumnName = "DSPORDER"
        Column2.Control = Me.num012LMS080F020
        Column2.DbType = XCM.clsDB.Enum_dbType.NUMBER
        Column2.HeaderByteLength = 6
        Column2.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.DESC
        Column2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Column2.ToolTipText = "「表示順」を数値４桁で入力して下さい"
        Me.Columns.Add(Column12)
        Me.Columns.Add(Column11)
        Me.Columns.Add(Column10)
        Me.Columns.Add(Column9)
        Me.Columns.Add(Column4)
        Me.Columns.Add(Column3)
        Me.Columns.Add(Column2)
        Me.Controls.Add(Me.pnl001LMS080F020)
        Me.Controls.Add(Me.txt010LMS080F020)
        Me.Controls.Add(Me.txt008LMS080F020)
        Me.Controls.Add(Me.txt006LMS080F020)
        Me.Controls.Add(Me.lbl009LMS080F020)
        Me.Controls.Add(Me.num012LMS080F020)
        Me.Controls.Add(Me.lbl011LMS080F020)
        Me.Controls.Add(Me.lbl007LMS080F020)
        Me.Controls.Add(Me.lbl005LMS080F020)
        Me.DetailLocation = New System.Drawing.Point(140, 180)
        Me.DetailRowCount = 20
        Me.Name = "LMS080F020"
        Me.ReportID = XSP.clsReportMastFunc.Enum_ReportId.F020
        Me.SearchKeyClear = False
        Me.SelectText = resources.GetString("$this.SelectText")
        Me.TableName = "LTM_DIV1_GRP"
        Me.Text = "区分１グループ"
        Me.Title = "区 分 １ グ ル ー プ"
        Me.Controls.SetChildIndex(Me.pnl001XMS000F010, 0)
        Me.Controls.SetChildIndex(Me.btn001XMS000F030, 0)
        Me.Controls.SetChildIndex(Me.btn002XMS000F030, 0)
        Me.Controls.SetChildIndex(Me.lbl005LMS080F020, 0)
        Me.Controls.SetChildIndex(Me.lbl007LMS080F020, 0)
        Me.Controls.SetChildIndex(Me.lbl011LMS080F020, 0)
        Me.Controls.SetChildIndex(Me.num012LMS080F020, 0)
        Me.Controls.SetChildIndex(Me.lbl009LMS080F020, 0)
        Me.Controls.SetChildIndex(Me.txt006LMS080F020, 0)
        Me.Controls.SetChildIndex(Me.txt008LMS080F020, 0)
        Me.Controls.SetChildIndex(Me.txt010LMS080F020, 0)
        Me.Controls.SetChildIndex(Me.pnl001LMS080F020, 0)
        Me.pnl001XMS000F010.ResumeLayout(False)
        Me.pnl001XMS000F010.PerformLayout()
        CType(Me.pct003XMS000F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl001LMS080F020.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl005LMS080F020 As System.Windows.Forms.Label
    Friend WithEvents lbl007LMS080F020 As System.Windows.Forms.Label
    Friend WithEvents num012LMS080F020 As XCM.BT_Number
    Friend WithEvents lbl011LMS080F020 As System.Windows.Forms.Label
    Friend WithEvents lbl009LMS080F020 As System.Windows.Forms.Label
    Friend WithEvents txt006LMS080F020 As XCM.BT_TextBox
    Friend WithEvents txt008LMS080F020 As XCM.BT_TextBox
    Friend WithEvents txt010LMS080F020 As XCM.BT_TextBox
    Friend WithEvents pnl001LMS080F020 As System.Windows.Forms.Panel
    Friend WithEvents lbl004LMS080F020 As System.Windows.Forms.Label
    Friend WithEvents cmb003LMS080F020 As XCM.BT_MultiComboBox
    Friend WithEvents btn002LMS080F020 As System.Windows.Forms.Button

End Class
