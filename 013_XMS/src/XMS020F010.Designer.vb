<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XMS020F010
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
        Me.lbl001XMS020F010 = New System.Windows.Forms.Label
        Me.txt002XMS020F010 = New XCM.BT_TextBox
        Me.lbl003XMS020F010 = New System.Windows.Forms.Label
        Me.txt004XMS020F010 = New XCM.BT_TextBox
        Me.lbl005XMS020F010 = New System.Windows.Forms.Label
        Me.cmb006XMS020F010 = New XCM.BT_MultiComboBox
        Me.lbl007XMS020F010 = New System.Windows.Forms.Label
        Me.lbl008XMS020F010 = New System.Windows.Forms.Label
        Me.num009XMS020F010 = New XCM.BT_Number
        Me.pnl001XMS000F010.SuspendLayout()
        CType(Me.pct003XMS000F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn004XMS000F010
        '
        Me.btn004XMS000F010.Visible = False
        '
        'btn005XMS000F010
        '
        Me.btn005XMS000F010.Visible = False
        '
        'btn006XMS000F010
        '
        Me.btn006XMS000F010.Location = New System.Drawing.Point(509, 2)
        '
        'btn007XMS000F010
        '
        Me.btn007XMS000F010.Location = New System.Drawing.Point(627, 2)
        '
        'btn008XMS000F010
        '
        Me.btn008XMS000F010.Location = New System.Drawing.Point(745, 2)
        '
        'lbl002XMS000F010
        '
        Me.lbl002XMS000F010.Text = "職　　員"
        '
        'pnl001XMS000F010
        '
        Me.pnl001XMS000F010.Size = New System.Drawing.Size(863, 35)
        '
        'lbl001XMS020F010
        '
        Me.lbl001XMS020F010.AutoSize = True
        Me.lbl001XMS020F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl001XMS020F010.Location = New System.Drawing.Point(150, 58)
        Me.lbl001XMS020F010.Name = "lbl001XMS020F010"
        Me.lbl001XMS020F010.Size = New System.Drawing.Size(87, 15)
        Me.lbl001XMS020F010.TabIndex = 0
        Me.lbl001XMS020F010.Text = "職員コード"
        '
        'txt002XMS020F010
        '
        Me.txt002XMS020F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt002XMS020F010.Location = New System.Drawing.Point(260, 55)
        Me.txt002XMS020F010.MaxLength = 20
        Me.txt002XMS020F010.Name = "txt002XMS020F010"
        Me.txt002XMS020F010.Size = New System.Drawing.Size(167, 22)
        Me.txt002XMS020F010.TabIndex = 1
        '
        'lbl003XMS020F010
        '
        Me.lbl003XMS020F010.AutoSize = True
        Me.lbl003XMS020F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl003XMS020F010.Location = New System.Drawing.Point(150, 86)
        Me.lbl003XMS020F010.Name = "lbl003XMS020F010"
        Me.lbl003XMS020F010.Size = New System.Drawing.Size(55, 15)
        Me.lbl003XMS020F010.TabIndex = 0
        Me.lbl003XMS020F010.Text = "職員名"
        '
        'txt004XMS020F010
        '
        Me.txt004XMS020F010.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt004XMS020F010.Location = New System.Drawing.Point(260, 83)
        Me.txt004XMS020F010.MaxLength = 40
        Me.txt004XMS020F010.Name = "txt004XMS020F010"
        Me.txt004XMS020F010.Size = New System.Drawing.Size(327, 22)
        Me.txt004XMS020F010.TabIndex = 2
        '
        'lbl005XMS020F010
        '
        Me.lbl005XMS020F010.AutoSize = True
        Me.lbl005XMS020F010.Location = New System.Drawing.Point(150, 114)
        Me.lbl005XMS020F010.Name = "lbl005XMS020F010"
        Me.lbl005XMS020F010.Size = New System.Drawing.Size(71, 15)
        Me.lbl005XMS020F010.TabIndex = 0
        Me.lbl005XMS020F010.Text = "職員区分"
        '
        'cmb006XMS020F010
        '
        Me.cmb006XMS020F010.ColWidths = New String() {"3", "20"}
        Me.cmb006XMS020F010.DisplayMember = "STAFFDIV_CD"
        Me.cmb006XMS020F010.DisplayMemberEx = "STAFFDIV_NM"
        Me.cmb006XMS020F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb006XMS020F010.DropDownWidth = 157
        Me.cmb006XMS020F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb006XMS020F010.LinkControl = "lbl007XMS020F010"
        Me.cmb006XMS020F010.Location = New System.Drawing.Point(260, 111)
        Me.cmb006XMS020F010.MaxLength = 3
        Me.cmb006XMS020F010.Name = "cmb006XMS020F010"
        Me.cmb006XMS020F010.Size = New System.Drawing.Size(55, 23)
        Me.cmb006XMS020F010.TabIndex = 3
        Me.cmb006XMS020F010.ValueMember = "STAFFDIV_CD"
        '
        'lbl007XMS020F010
        '
        Me.lbl007XMS020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl007XMS020F010.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl007XMS020F010.Location = New System.Drawing.Point(318, 111)
        Me.lbl007XMS020F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl007XMS020F010.Name = "lbl007XMS020F010"
        Me.lbl007XMS020F010.Size = New System.Drawing.Size(168, 23)
        Me.lbl007XMS020F010.TabIndex = 0
        Me.lbl007XMS020F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl008XMS020F010
        '
        Me.lbl008XMS020F010.AutoSize = True
        Me.lbl008XMS020F010.Location = New System.Drawing.Point(620, 58)
        Me.lbl008XMS020F010.Name = "lbl008XMS020F010"
        Me.lbl008XMS020F010.Size = New System.Drawing.Size(55, 15)
        Me.lbl008XMS020F010.TabIndex = 0
        Me.lbl008XMS020F010.Text = "表示順"
        '
        'num009XMS020F010
        '
        Me.num009XMS020F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.num009XMS020F010.Location = New System.Drawing.Point(690, 55)
        Me.num009XMS020F010.Maximum = "9999"
        Me.num009XMS020F010.MaxLength = 4
        Me.num009XMS020F010.Minimum = "0"
        Me.num009XMS020F010.Name = "num009XMS020F010"
        Me.num009XMS020F010.Size = New System.Drawing.Size(45, 22)
        Me.num009XMS020F010.TabIndex = 4
        Me.num009XMS020F010.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'XMS020F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(863, 620)
        clsColumn1.ByteLength = 20
        clsColumn1.Caption = "職員コード"
        clsColumn1.ColumnName = "STAFF_CD"
        clsColumn1.Control = Me.txt002XMS020F010
        clsColumn1.DbType = XCM.clsDB.Enum_dbType.STRING
        clsColumn1.HeaderByteLength = 10
        clsColumn1.PrimaryKey = True
        clsColumn1.Required = True
        clsColumn1.SortItemNo = 2
        clsColumn1.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.ASC
        clsColumn1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        clsColumn1.ToolTipText = "「職員コード」を入力して下さい"
        clsColumn2.ByteLength = 20
        clsColumn2.Caption = "職員名"
        clsColumn2.ColumnName = "STAFF_NM"
        clsColumn2.Control = Me.txt004XMS020F010
        clsColumn2.DbType = XCM.clsDB.Enum_dbType.STRING
        clsColumn2.HeaderByteLength = 6
        clsColumn2.Required = True
        clsColumn2.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.NONE
        clsColumn2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        clsColumn2.ToolTipText = "「職員名」を入力して下さい"
        clsColumn3.ByteLength = 3
        clsColumn3.Caption = "職員区分コード"
        clsColumn3.ColumnName = "STAFFDIV_CD"
        clsColumn3.Control = Me.cmb006XMS020F010
        clsColumn3.DbType = XCM.clsDB.Enum_dbType.STRING
        clsColumn3.HeaderByteLength = 14
        clsColumn3.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.NONE
        clsColumn3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        clsColumn3.ToolTipText = "「職員区分」を選択して下さい"
        clsColumn3.Visible = False
        clsColumn4.ByteLength = 20
        clsColumn4.Caption = "職員区分"
        clsColumn4.ColumnName = "STAFFDIV_NM"
        clsColumn4.Control = Me.lbl007XMS020F010
        clsColumn4.DbType = XCM.clsDB.Enum_dbType.STRING
        clsColumn4.HeaderByteLength = 8
        clsColumn4.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.NONE
        clsColumn4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        clsColumn4.ToolTipText = ""
        clsColumn4.UpdateItem = False
        clsColumn5.ByteLength = 4
        clsColumn5.Caption = "表示順"
        clsColumn5.ColumnName = "DSPORDER"
        clsColumn5.Control = Me.num009XMS020F010
        clsColumn5.DbType = XCM.clsDB.Enum_dbType.NUMBER
        clsColumn5.HeaderByteLength = 6
        clsColumn5.SortItemNo = 1
        clsColumn5.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.ASC
        clsColumn5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        clsColumn5.ToolTipText = "「表示順」を数値４桁で入力して下さい"
        Me.Columns.Add(clsColumn1)
        Me.Columns.Add(clsColumn2)
        Me.Columns.Add(clsColumn3)
        Me.Columns.Add(clsColumn4)
        Me.Columns.Add(clsColumn5)
        Me.Controls.Add(Me.num009XMS020F010)
        Me.Controls.Add(Me.lbl008XMS020F010)
        Me.Controls.Add(Me.lbl007XMS020F010)
        Me.Controls.Add(Me.cmb006XMS020F010)
        Me.Controls.Add(Me.lbl005XMS020F010)
        Me.Controls.Add(Me.txt004XMS020F010)
        Me.Controls.Add(Me.lbl003XMS020F010)
        Me.Controls.Add(Me.txt002XMS020F010)
        Me.Controls.Add(Me.lbl001XMS020F010)
        Me.DetailLocation = New System.Drawing.Point(150, 150)
        Me.DetailRowCount = 18
        Me.Name = "XMS020F010"
        Me.SelectText = "SELECT XTM_STAFF.STAFF_CD, XTM_STAFF.STAFF_NM, XTM_STAFF.STAFFDIV_CD, XTM_STAFFDIV.STAFFDIV_NM, XTM_STAFF.DSPORDER" & _
            " FROM XTM_STAFF LEFT JOIN XTM_STAFFDIV ON XTM_STAFF.STAFFDIV_CD = XTM_STAFFDIV.STAFFDIV_CD"
        Me.TableName = "XTM_STAFF"
        Me.Text = "職員"
        Me.Title = "職　　員"
        Me.Controls.SetChildIndex(Me.pnl001XMS000F010, 0)
        Me.Controls.SetChildIndex(Me.lbl001XMS020F010, 0)
        Me.Controls.SetChildIndex(Me.txt002XMS020F010, 0)
        Me.Controls.SetChildIndex(Me.lbl003XMS020F010, 0)
        Me.Controls.SetChildIndex(Me.txt004XMS020F010, 0)
        Me.Controls.SetChildIndex(Me.lbl005XMS020F010, 0)
        Me.Controls.SetChildIndex(Me.cmb006XMS020F010, 0)
        Me.Controls.SetChildIndex(Me.lbl007XMS020F010, 0)
        Me.Controls.SetChildIndex(Me.lbl008XMS020F010, 0)
        Me.Controls.SetChildIndex(Me.num009XMS020F010, 0)
        Me.pnl001XMS000F010.ResumeLayout(False)
        Me.pnl001XMS000F010.PerformLayout()
        CType(Me.pct003XMS000F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl001XMS020F010 As System.Windows.Forms.Label
    Friend WithEvents txt002XMS020F010 As XCM.BT_TextBox
    Friend WithEvents lbl003XMS020F010 As System.Windows.Forms.Label
    Friend WithEvents txt004XMS020F010 As XCM.BT_TextBox
    Friend WithEvents lbl005XMS020F010 As System.Windows.Forms.Label
    Friend WithEvents cmb006XMS020F010 As XCM.BT_MultiComboBox
    Friend WithEvents lbl007XMS020F010 As System.Windows.Forms.Label
    Friend WithEvents lbl008XMS020F010 As System.Windows.Forms.Label
    Friend WithEvents num009XMS020F010 As XCM.BT_Number
End Class
