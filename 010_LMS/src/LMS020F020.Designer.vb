<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LMS020F020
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

    Friend WithEvents lbl001LMS020F020 As System.Windows.Forms.Label
    Friend WithEvents lbl003LMS020F020 As System.Windows.Forms.Label
    Friend WithEvents num008LMS020F020 As XCM.BT_Number
    Friend WithEvents lbl0074LMS020F020 As System.Windows.Forms.Label
    Friend WithEvents lbl005LMS020F020 As System.Windows.Forms.Label
    Friend WithEvents txt002LMS020F020 As XCM.BT_TextBox
    Friend WithEvents txt004LMS020F020 As XCM.BT_TextBox
    Friend WithEvents txt006LMS020F020 As XCM.BT_TextBox

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim clsColumn1 As XMS.clsColumn = New XMS.clsColumn
        Dim clsColumn2 As XMS.clsColumn = New XMS.clsColumn
        Dim clsColumn3 As XMS.clsColumn = New XMS.clsColumn
        Dim clsColumn4 As XMS.clsColumn = New XMS.clsColumn
        Me.txt002LMS020F020 = New XCM.BT_TextBox
        Me.txt004LMS020F020 = New XCM.BT_TextBox
        Me.txt006LMS020F020 = New XCM.BT_TextBox
        Me.num008LMS020F020 = New XCM.BT_Number
        Me.lbl001LMS020F020 = New System.Windows.Forms.Label
        Me.lbl003LMS020F020 = New System.Windows.Forms.Label
        Me.lbl0074LMS020F020 = New System.Windows.Forms.Label
        Me.lbl005LMS020F020 = New System.Windows.Forms.Label
        Me.pnl001XMS000F010.SuspendLayout()
        CType(Me.pct003XMS000F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.lbl002XMS000F010.Text = "管 理 物 グ ル ー プ"
        '
        'pnl001XMS000F010
        '
        Me.pnl001XMS000F010.Size = New System.Drawing.Size(863, 35)
        '
        'pct003XMS000F010
        '
        Me.pct003XMS000F010.Size = New System.Drawing.Size(252, 26)
        '
        'txt002LMS020F020
        '
        Me.txt002LMS020F020.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt002LMS020F020.Location = New System.Drawing.Point(330, 55)
        Me.txt002LMS020F020.MaxLength = 3
        Me.txt002LMS020F020.Name = "txt002LMS020F020"
        Me.txt002LMS020F020.Size = New System.Drawing.Size(39, 22)
        Me.txt002LMS020F020.TabIndex = 1
        '
        'txt004LMS020F020
        '
        Me.txt004LMS020F020.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt004LMS020F020.Location = New System.Drawing.Point(330, 83)
        Me.txt004LMS020F020.MaxLength = 10
        Me.txt004LMS020F020.Name = "txt004LMS020F020"
        Me.txt004LMS020F020.Size = New System.Drawing.Size(167, 22)
        Me.txt004LMS020F020.TabIndex = 2
        '
        'txt006LMS020F020
        '
        Me.txt006LMS020F020.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txt006LMS020F020.Location = New System.Drawing.Point(330, 111)
        Me.txt006LMS020F020.MaxLength = 5
        Me.txt006LMS020F020.Name = "txt006LMS020F020"
        Me.txt006LMS020F020.Size = New System.Drawing.Size(91, 22)
        Me.txt006LMS020F020.TabIndex = 3
        '
        'num008LMS020F020
        '
        Me.num008LMS020F020.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.num008LMS020F020.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.num008LMS020F020.Location = New System.Drawing.Point(609, 51)
        Me.num008LMS020F020.Maximum = "9999"
        Me.num008LMS020F020.MaxLength = 4
        Me.num008LMS020F020.Minimum = "0"
        Me.num008LMS020F020.Name = "num008LMS020F020"
        Me.num008LMS020F020.Size = New System.Drawing.Size(39, 22)
        Me.num008LMS020F020.TabIndex = 4
        Me.num008LMS020F020.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl001LMS020F020
        '
        Me.lbl001LMS020F020.AutoSize = True
        Me.lbl001LMS020F020.ForeColor = System.Drawing.Color.Blue
        Me.lbl001LMS020F020.Location = New System.Drawing.Point(205, 58)
        Me.lbl001LMS020F020.Name = "lbl001LMS020F020"
        Me.lbl001LMS020F020.Size = New System.Drawing.Size(55, 15)
        Me.lbl001LMS020F020.TabIndex = 0
        Me.lbl001LMS020F020.Text = "コード"
        '
        'lbl003LMS020F020
        '
        Me.lbl003LMS020F020.AutoSize = True
        Me.lbl003LMS020F020.ForeColor = System.Drawing.Color.Blue
        Me.lbl003LMS020F020.Location = New System.Drawing.Point(205, 86)
        Me.lbl003LMS020F020.Name = "lbl003LMS020F020"
        Me.lbl003LMS020F020.Size = New System.Drawing.Size(119, 15)
        Me.lbl003LMS020F020.TabIndex = 0
        Me.lbl003LMS020F020.Text = "管理物グループ"
        '
        'lbl0074LMS020F020
        '
        Me.lbl0074LMS020F020.AutoSize = True
        Me.lbl0074LMS020F020.Location = New System.Drawing.Point(515, 55)
        Me.lbl0074LMS020F020.Name = "lbl0074LMS020F020"
        Me.lbl0074LMS020F020.Size = New System.Drawing.Size(55, 15)
        Me.lbl0074LMS020F020.TabIndex = 0
        Me.lbl0074LMS020F020.Text = "表示順"
        '
        'lbl005LMS020F020
        '
        Me.lbl005LMS020F020.AutoSize = True
        Me.lbl005LMS020F020.ForeColor = System.Drawing.Color.Blue
        Me.lbl005LMS020F020.Location = New System.Drawing.Point(205, 111)
        Me.lbl005LMS020F020.Name = "lbl005LMS020F020"
        Me.lbl005LMS020F020.Size = New System.Drawing.Size(39, 15)
        Me.lbl005LMS020F020.TabIndex = 0
        Me.lbl005LMS020F020.Text = "略称"
        '
        'LMS020F020
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(863, 680)
        clsColumn1.ByteLength = 3
        clsColumn1.Caption = "コード"
        clsColumn1.ColumnName = "MNGITEM_GRP_CD"
        clsColumn1.Control = Me.txt002LMS020F020
        clsColumn1.DbType = XCM.clsDB.Enum_dbType.STRING
        clsColumn1.HeaderByteLength = 6
        clsColumn1.PrimaryKey = True
        clsColumn1.Required = True
        clsColumn1.SortItemNo = 1
        clsColumn1.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.ASC
        clsColumn1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        clsColumn1.ToolTipText = "「コード」を入力して下さい"
        clsColumn2.ByteLength = 20
        clsColumn2.Caption = "管理物グループ"
        clsColumn2.ColumnName = "MNGITEM_GRP_NM"
        clsColumn2.Control = Me.txt004LMS020F020
        clsColumn2.DbType = XCM.clsDB.Enum_dbType.STRING
        clsColumn2.HeaderByteLength = 14
        clsColumn2.Required = True
        clsColumn2.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.NONE
        clsColumn2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        clsColumn2.ToolTipText = "「管理物グループ」を入力して下さい"
        clsColumn3.ByteLength = 10
        clsColumn3.Caption = "略称"
        clsColumn3.ColumnName = "MNGITEM_GRP_RNM"
        clsColumn3.Control = Me.txt006LMS020F020
        clsColumn3.DbType = XCM.clsDB.Enum_dbType.STRING
        clsColumn3.HeaderByteLength = 4
        clsColumn3.Required = True
        clsColumn3.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.NONE
        clsColumn3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        clsColumn3.ToolTipText = "「略称」を入力して下さい"
        clsColumn4.ByteLength = 4
        clsColumn4.Caption = "表示順"
        clsColumn4.ColumnName = "DSPORDER"
        clsColumn4.Control = Me.num008LMS020F020
        clsColumn4.DbType = XCM.clsDB.Enum_dbType.NUMBER
        clsColumn4.HeaderByteLength = 6
        clsColumn4.SortItemNo = 2
        clsColumn4.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.ASC
        clsColumn4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        clsColumn4.ToolTipText = "「表示順」を数値４桁で入力して下さい"
        Me.Columns.Add(clsColumn1)
        Me.Columns.Add(clsColumn2)
        Me.Columns.Add(clsColumn3)
        Me.Columns.Add(clsColumn4)
        Me.Controls.Add(Me.txt006LMS020F020)
        Me.Controls.Add(Me.txt004LMS020F020)
        Me.Controls.Add(Me.txt002LMS020F020)
        Me.Controls.Add(Me.lbl005LMS020F020)
        Me.Controls.Add(Me.num008LMS020F020)
        Me.Controls.Add(Me.lbl0074LMS020F020)
        Me.Controls.Add(Me.lbl003LMS020F020)
        Me.Controls.Add(Me.lbl001LMS020F020)
        Me.DetailLocation = New System.Drawing.Point(230, 140)
        Me.DetailRowCount = 22
        Me.Name = "LMS020F020"
        Me.ReportID = XSP.clsReportMastFunc.Enum_ReportId.LMS_MNGITEM_GRP
        Me.SelectText = "SELECT MNGITEM_GRP_CD, MNGITEM_GRP_NM, MNGITEM_GRP_RNM, DSPORDER FROM LTM_MNGITE" & _
            "M_GRP"
        Me.TableName = "LTM_MNGITEM_GRP"
        Me.Text = "管理物グループ"
        Me.Title = "管 理 物 グ ル ー プ"
        Me.Controls.SetChildIndex(Me.pnl001XMS000F010, 0)
        Me.Controls.SetChildIndex(Me.lbl001LMS020F020, 0)
        Me.Controls.SetChildIndex(Me.lbl003LMS020F020, 0)
        Me.Controls.SetChildIndex(Me.lbl0074LMS020F020, 0)
        Me.Controls.SetChildIndex(Me.num008LMS020F020, 0)
        Me.Controls.SetChildIndex(Me.lbl005LMS020F020, 0)
        Me.Controls.SetChildIndex(Me.txt002LMS020F020, 0)
        Me.Controls.SetChildIndex(Me.txt004LMS020F020, 0)
        Me.Controls.SetChildIndex(Me.txt006LMS020F020, 0)
        Me.pnl001XMS000F010.ResumeLayout(False)
        Me.pnl001XMS000F010.PerformLayout()
        CType(Me.pct003XMS000F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
