<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LMS080F030
    Inherits LMS.LMS000F020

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
        Dim clsColumn1 As XMS.clsColumn = New XMS.clsColumn()
        Dim clsColumn2 As XMS.clsColumn = New XMS.clsColumn()
        Dim clsColumn3 As XMS.clsColumn = New XMS.clsColumn()
        Dim clsColumn4 As XMS.clsColumn = New XMS.clsColumn()
        Dim clsColumn5 As XMS.clsColumn = New XMS.clsColumn()
        Dim clsColumn6 As XMS.clsColumn = New XMS.clsColumn()
        Dim clsColumn7 As XMS.clsColumn = New XMS.clsColumn()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LMS080F030))
        Me.cmb003LMS080F030 = New XCM.BT_MultiComboBox()
        Me.lbl004LMS080F030 = New System.Windows.Forms.Label()
        Me.txt006LMS080F030 = New XCM.BT_TextBox()
        Me.txt008LMS080F030 = New XCM.BT_TextBox()
        Me.txt010LMS080F030 = New XCM.BT_TextBox()
        Me.num012LMS080F030 = New XCM.BT_Number()
        Me.lbl005LMS080F030 = New System.Windows.Forms.Label()
        Me.lbl007LMS080F030 = New System.Windows.Forms.Label()
        Me.lbl011LMS080F030 = New System.Windows.Forms.Label()
        Me.lbl009LMS080F030 = New System.Windows.Forms.Label()
        Me.pnl001LMS080F030 = New System.Windows.Forms.Panel()
        Me.btn002LMS080F030 = New System.Windows.Forms.Button()
        Me.pnl001XMS000F010.SuspendLayout()
        CType(Me.pct003XMS000F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl001LMS080F030.SuspendLayout()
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
        Me.lbl002XMS000F010.Text = "区 分 ２ グ ル ー プ"
        '
        'pnl001XMS000F010
        '
        Me.pnl001XMS000F010.Size = New System.Drawing.Size(863, 35)
        '
        'pct003XMS000F010
        '
        Me.pct003XMS000F010.Size = New System.Drawing.Size(252, 26)
        '
        'cmb003LMS080F030
        '
        Me.cmb003LMS080F030.ColWidths = New String() {"6", "20"}
        Me.cmb003LMS080F030.DisplayMember = "MNGITEM_CD"
        Me.cmb003LMS080F030.DisplayMemberEx = "MNGITEM_NM"
        Me.cmb003LMS080F030.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb003LMS080F030.DropDownWidth = 157
        Me.cmb003LMS080F030.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb003LMS080F030.LinkControl = "lbl004LMS080F030"
        Me.cmb003LMS080F030.Location = New System.Drawing.Point(160, 10)
        Me.cmb003LMS080F030.MaxLength = 3
        Me.cmb003LMS080F030.Name = "cmb003LMS080F030"
        Me.cmb003LMS080F030.Size = New System.Drawing.Size(45, 23)
        Me.cmb003LMS080F030.TabIndex = 1
        Me.cmb003LMS080F030.ValueMember = "MNGITEM_CD"
        '
        'lbl004LMS080F030
        '
        Me.lbl004LMS080F030.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl004LMS080F030.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl004LMS080F030.Location = New System.Drawing.Point(208, 10)
        Me.lbl004LMS080F030.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl004LMS080F030.Name = "lbl004LMS080F030"
        Me.lbl004LMS080F030.Size = New System.Drawing.Size(168, 23)
        Me.lbl004LMS080F030.TabIndex = 0
        Me.lbl004LMS080F030.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt006LMS080F030
        '
        Me.txt006LMS080F030.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt006LMS080F030.Location = New System.Drawing.Point(330, 95)
        Me.txt006LMS080F030.MaxLength = 3
        Me.txt006LMS080F030.Name = "txt006LMS080F030"
        Me.txt006LMS080F030.Size = New System.Drawing.Size(39, 22)
        Me.txt006LMS080F030.TabIndex = 2
        '
        'txt008LMS080F030
        '
        Me.txt008LMS080F030.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt008LMS080F030.Location = New System.Drawing.Point(330, 123)
        Me.txt008LMS080F030.MaxLength = 10
        Me.txt008LMS080F030.Name = "txt008LMS080F030"
        Me.txt008LMS080F030.Size = New System.Drawing.Size(167, 22)
        Me.txt008LMS080F030.TabIndex = 3
        '
        'txt010LMS080F030
        '
        Me.txt010LMS080F030.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt010LMS080F030.Location = New System.Drawing.Point(330, 151)
        Me.txt010LMS080F030.MaxLength = 5
        Me.txt010LMS080F030.Name = "txt010LMS080F030"
        Me.txt010LMS080F030.Size = New System.Drawing.Size(91, 22)
        Me.txt010LMS080F030.TabIndex = 4
        '
        'num012LMS080F030
        '
        Me.num012LMS080F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.num012LMS080F030.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.num012LMS080F030.Location = New System.Drawing.Point(621, 94)
        Me.num012LMS080F030.Maximum = "9999"
        Me.num012LMS080F030.MaxLength = 4
        Me.num012LMS080F030.Minimum = "0"
        Me.num012LMS080F030.Name = "num012LMS080F030"
        Me.num012LMS080F030.Size = New System.Drawing.Size(39, 22)
        Me.num012LMS080F030.TabIndex = 5
        Me.num012LMS080F030.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl005LMS080F030
        '
        Me.lbl005LMS080F030.AutoSize = True
        Me.lbl005LMS080F030.ForeColor = System.Drawing.Color.Blue
        Me.lbl005LMS080F030.Location = New System.Drawing.Point(205, 98)
        Me.lbl005LMS080F030.Name = "lbl005LMS080F030"
        Me.lbl005LMS080F030.Size = New System.Drawing.Size(55, 15)
        Me.lbl005LMS080F030.TabIndex = 0
        Me.lbl005LMS080F030.Text = "コード"
        '
        'lbl007LMS080F030
        '
        Me.lbl007LMS080F030.AutoSize = True
        Me.lbl007LMS080F030.ForeColor = System.Drawing.Color.Blue
        Me.lbl007LMS080F030.Location = New System.Drawing.Point(205, 126)
        Me.lbl007LMS080F030.Name = "lbl007LMS080F030"
        Me.lbl007LMS080F030.Size = New System.Drawing.Size(119, 15)
        Me.lbl007LMS080F030.TabIndex = 0
        Me.lbl007LMS080F030.Text = "区分１グループ"
        '
        'lbl011LMS080F030
        '
        Me.lbl011LMS080F030.AutoSize = True
        Me.lbl011LMS080F030.Location = New System.Drawing.Point(527, 98)
        Me.lbl011LMS080F030.Name = "lbl011LMS080F030"
        Me.lbl011LMS080F030.Size = New System.Drawing.Size(55, 15)
        Me.lbl011LMS080F030.TabIndex = 0
        Me.lbl011LMS080F030.Text = "表示順"
        '
        'lbl009LMS080F030
        '
        Me.lbl009LMS080F030.AutoSize = True
        Me.lbl009LMS080F030.ForeColor = System.Drawing.Color.Blue
        Me.lbl009LMS080F030.Location = New System.Drawing.Point(205, 151)
        Me.lbl009LMS080F030.Name = "lbl009LMS080F030"
        Me.lbl009LMS080F030.Size = New System.Drawing.Size(39, 15)
        Me.lbl009LMS080F030.TabIndex = 0
        Me.lbl009LMS080F030.Text = "略称"
        '
        'pnl001LMS080F030
        '
        Me.pnl001LMS080F030.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnl001LMS080F030.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl001LMS080F030.Controls.Add(Me.btn002LMS080F030)
        Me.pnl001LMS080F030.Controls.Add(Me.lbl004LMS080F030)
        Me.pnl001LMS080F030.Controls.Add(Me.cmb003LMS080F030)
        Me.pnl001LMS080F030.Location = New System.Drawing.Point(170, 41)
        Me.pnl001LMS080F030.Name = "pnl001LMS080F030"
        Me.pnl001LMS080F030.Size = New System.Drawing.Size(572, 46)
        Me.pnl001LMS080F030.TabIndex = 1
        '
        'btn002LMS080F030
        '
        Me.btn002LMS080F030.BackColor = System.Drawing.SystemColors.Control
        Me.btn002LMS080F030.ForeColor = System.Drawing.Color.Blue
        Me.btn002LMS080F030.Location = New System.Drawing.Point(25, 9)
        Me.btn002LMS080F030.Name = "btn002LMS080F030"
        Me.btn002LMS080F030.Size = New System.Drawing.Size(84, 23)
        Me.btn002LMS080F030.TabIndex = 0
        Me.btn002LMS080F030.TabStop = False
        Me.btn002LMS080F030.Text = "管理物"
        Me.btn002LMS080F030.UseVisualStyleBackColor = True
        '
        'LMS080F030
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(863, 680)
        clsColumn1.ByteLength = 3
        clsColumn1.Caption = "管理物コード"
        clsColumn1.ColumnName = "MNGITEM_CD"
        clsColumn1.Control = Me.cmb003LMS080F030
        clsColumn1.DbType = XCM.clsDB.Enum_dbType.STRING
        clsColumn1.HeaderByteLength = 6
        clsColumn1.PrimaryKey = True
        clsColumn1.Required = True
        clsColumn1.SearchItem = True
        clsColumn1.SortItemNo = 1
        clsColumn1.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.Asc
        clsColumn1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        clsColumn1.ToolTipText = "「管理物コード」を選択して下さい"
        clsColumn1.Visible = False
        clsColumn2.ByteLength = 20
        clsColumn2.Caption = "管理物"
        clsColumn2.ColumnName = "MNGITEM_NM"
        clsColumn2.Control = Me.lbl004LMS080F030
        clsColumn2.DbType = XCM.clsDB.Enum_dbType.STRING
        clsColumn2.HeaderByteLength = 6
        clsColumn2.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.None
        clsColumn2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        clsColumn2.ToolTipText = ""
        clsColumn2.UpdateItem = False
        clsColumn3.ByteLength = 4
        clsColumn3.Caption = "管理物表示順"
        clsColumn3.ColumnName = "MNGITEM_DSPORDER"
        clsColumn3.DbType = XCM.clsDB.Enum_dbType.NUMBER
        clsColumn3.HeaderByteLength = 12
        clsColumn3.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.Asc
        clsColumn3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        clsColumn3.ToolTipText = ""
        clsColumn3.UpdateItem = False
        clsColumn3.Visible = False
        clsColumn4.ByteLength = 3
        clsColumn4.Caption = "グループコード"
        clsColumn4.ColumnName = "DIV2_GRP_CD"
        clsColumn4.Control = Me.txt006LMS080F030
        clsColumn4.DbType = XCM.clsDB.Enum_dbType.STRING
        clsColumn4.HeaderByteLength = 14
        clsColumn4.PrimaryKey = True
        clsColumn4.Required = True
        clsColumn4.SortItemNo = 2
        clsColumn4.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.None
        clsColumn4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        clsColumn4.ToolTipText = "「コード」を入力して下さい"
        clsColumn5.ByteLength = 20
        clsColumn5.Caption = "区分２グループ"
        clsColumn5.ColumnName = "DIV2_GRP_NM"
        clsColumn5.Control = Me.txt008LMS080F030
        clsColumn5.DbType = XCM.clsDB.Enum_dbType.STRING
        clsColumn5.HeaderByteLength = 14
        clsColumn5.Required = True
        clsColumn5.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.Asc
        clsColumn5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        clsColumn5.ToolTipText = "「区分２グループ」を入力して下さい"
        clsColumn6.ByteLength = 10
        clsColumn6.Caption = "略称"
        clsColumn6.ColumnName = "DIV2_GRP_RNM"
        clsColumn6.Control = Me.txt010LMS080F030
        clsColumn6.DbType = XCM.clsDB.Enum_dbType.STRING
        clsColumn6.HeaderByteLength = 6
        clsColumn6.Required = True
        clsColumn6.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.None
        clsColumn6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        clsColumn6.ToolTipText = "「略称」を入力して下さい"
        clsColumn7.ByteLength = 4
        clsColumn7.Caption = "表示順"
        clsColumn7.ColumnName = "DSPORDER"
        clsColumn7.Control = Me.num012LMS080F030
        clsColumn7.DbType = XCM.clsDB.Enum_dbType.NUMBER
        clsColumn7.HeaderByteLength = 6
        clsColumn7.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.Asc
        clsColumn7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        clsColumn7.ToolTipText = "「表示順」を数値４桁で入力して下さい"
        Me.Columns.Add(clsColumn1)
        Me.Columns.Add(clsColumn2)
        Me.Columns.Add(clsColumn3)
        Me.Columns.Add(clsColumn4)
        Me.Columns.Add(clsColumn5)
        Me.Columns.Add(clsColumn6)
        Me.Columns.Add(clsColumn7)
        Me.Controls.Add(Me.pnl001LMS080F030)
        Me.Controls.Add(Me.txt010LMS080F030)
        Me.Controls.Add(Me.txt008LMS080F030)
        Me.Controls.Add(Me.txt006LMS080F030)
        Me.Controls.Add(Me.lbl009LMS080F030)
        Me.Controls.Add(Me.num012LMS080F030)
        Me.Controls.Add(Me.lbl011LMS080F030)
        Me.Controls.Add(Me.lbl007LMS080F030)
        Me.Controls.Add(Me.lbl005LMS080F030)
        Me.DetailLocation = New System.Drawing.Point(140, 180)
        Me.DetailRowCount = 20
        Me.Name = "LMS080F030"
        Me.ReportID = XSP.clsReportMastFunc.Enum_ReportId.LMS180R
        Me.SearchKeyClear = False
        Me.SelectText = resources.GetString("$this.SelectText")
        Me.TableName = "LTM_DIV2_GRP"
        Me.Text = "区分２グループ"
        Me.Title = "区 分 ２ グ ル ー プ"
        Me.Controls.SetChildIndex(Me.pnl001XMS000F010, 0)
        Me.Controls.SetChildIndex(Me.btn001XMS000F030, 0)
        Me.Controls.SetChildIndex(Me.btn002XMS000F030, 0)
        Me.Controls.SetChildIndex(Me.lbl005LMS080F030, 0)
        Me.Controls.SetChildIndex(Me.lbl007LMS080F030, 0)
        Me.Controls.SetChildIndex(Me.lbl011LMS080F030, 0)
        Me.Controls.SetChildIndex(Me.num012LMS080F030, 0)
        Me.Controls.SetChildIndex(Me.lbl009LMS080F030, 0)
        Me.Controls.SetChildIndex(Me.txt006LMS080F030, 0)
        Me.Controls.SetChildIndex(Me.txt008LMS080F030, 0)
        Me.Controls.SetChildIndex(Me.txt010LMS080F030, 0)
        Me.Controls.SetChildIndex(Me.pnl001LMS080F030, 0)
        Me.pnl001XMS000F010.ResumeLayout(False)
        Me.pnl001XMS000F010.PerformLayout()
        CType(Me.pct003XMS000F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl001LMS080F030.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl005LMS080F030 As System.Windows.Forms.Label
    Friend WithEvents lbl007LMS080F030 As System.Windows.Forms.Label
    Friend WithEvents num012LMS080F030 As XCM.BT_Number
    Friend WithEvents lbl011LMS080F030 As System.Windows.Forms.Label
    Friend WithEvents lbl009LMS080F030 As System.Windows.Forms.Label
    Friend WithEvents txt006LMS080F030 As XCM.BT_TextBox
    Friend WithEvents txt008LMS080F030 As XCM.BT_TextBox
    Friend WithEvents txt010LMS080F030 As XCM.BT_TextBox
    Friend WithEvents pnl001LMS080F030 As System.Windows.Forms.Panel
    Friend WithEvents lbl004LMS080F030 As System.Windows.Forms.Label
    Friend WithEvents cmb003LMS080F030 As XCM.BT_MultiComboBox
    Friend WithEvents btn002LMS080F030 As System.Windows.Forms.Button
End Class
