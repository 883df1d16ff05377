<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XMS030F010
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
        Me.lbl001XMS030F010 = New System.Windows.Forms.Label
        Me.cmb002XMS030F010 = New XCM.BT_MultiComboBox
        Me.lbl003XMS030F010 = New System.Windows.Forms.Label
        Me.lbl004XMS030F010 = New System.Windows.Forms.Label
        Me.txt005XMS030F010 = New XCM.BT_TextBox
        Me.lbl006XMS030F010 = New System.Windows.Forms.Label
        Me.txt007XMS030F010 = New XCM.BT_TextBox
        Me.lbl008XMS030F010 = New System.Windows.Forms.Label
        Me.dgv009XMS030F010 = New System.Windows.Forms.DataGridView
        Me.clm010XMS030F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clm011XMS030F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clm012XMS030F010 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.pnl001XMS000F010.SuspendLayout()
        CType(Me.pct003XMS000F010, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv009XMS030F010, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lbl002XMS000F010.Text = "使 用 者"
        '
        'pnl001XMS000F010
        '
        Me.pnl001XMS000F010.Size = New System.Drawing.Size(863, 35)
        '
        'lbl001XMS030F010
        '
        Me.lbl001XMS030F010.AutoSize = True
        Me.lbl001XMS030F010.ForeColor = System.Drawing.Color.Blue
        Me.lbl001XMS030F010.Location = New System.Drawing.Point(30, 58)
        Me.lbl001XMS030F010.Name = "lbl001XMS030F010"
        Me.lbl001XMS030F010.Size = New System.Drawing.Size(55, 15)
        Me.lbl001XMS030F010.TabIndex = 0
        Me.lbl001XMS030F010.Text = "使用者"
        '
        'cmb002XMS030F010
        '
        Me.cmb002XMS030F010.ColWidths = New String() {"10", "20"}
        Me.cmb002XMS030F010.DisplayMember = "STAFF_CD"
        Me.cmb002XMS030F010.DisplayMemberEx = "STAFF_NM"
        Me.cmb002XMS030F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb002XMS030F010.DropDownWidth = 250
        Me.cmb002XMS030F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb002XMS030F010.LinkControl = "lbl003XMS030F010"
        Me.cmb002XMS030F010.Location = New System.Drawing.Point(170, 55)
        Me.cmb002XMS030F010.MaxLength = 20
        Me.cmb002XMS030F010.Name = "cmb002XMS030F010"
        Me.cmb002XMS030F010.Size = New System.Drawing.Size(120, 23)
        Me.cmb002XMS030F010.TabIndex = 1
        Me.cmb002XMS030F010.ValueMember = "STAFF_CD"
        '
        'lbl003XMS030F010
        '
        Me.lbl003XMS030F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl003XMS030F010.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl003XMS030F010.Location = New System.Drawing.Point(293, 55)
        Me.lbl003XMS030F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl003XMS030F010.Name = "lbl003XMS030F010"
        Me.lbl003XMS030F010.Size = New System.Drawing.Size(200, 23)
        Me.lbl003XMS030F010.TabIndex = 0
        Me.lbl003XMS030F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl004XMS030F010
        '
        Me.lbl004XMS030F010.AutoSize = True
        Me.lbl004XMS030F010.Location = New System.Drawing.Point(30, 88)
        Me.lbl004XMS030F010.Name = "lbl004XMS030F010"
        Me.lbl004XMS030F010.Size = New System.Drawing.Size(71, 15)
        Me.lbl004XMS030F010.TabIndex = 0
        Me.lbl004XMS030F010.Text = "パスワード"
        '
        'txt005XMS030F010
        '
        Me.txt005XMS030F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt005XMS030F010.Location = New System.Drawing.Point(170, 85)
        Me.txt005XMS030F010.MaxLength = 20
        Me.txt005XMS030F010.Name = "txt005XMS030F010"
        Me.txt005XMS030F010.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt005XMS030F010.Size = New System.Drawing.Size(167, 22)
        Me.txt005XMS030F010.TabIndex = 2
        '
        'lbl006XMS030F010
        '
        Me.lbl006XMS030F010.AutoSize = True
        Me.lbl006XMS030F010.Location = New System.Drawing.Point(30, 116)
        Me.lbl006XMS030F010.Name = "lbl006XMS030F010"
        Me.lbl006XMS030F010.Size = New System.Drawing.Size(135, 15)
        Me.lbl006XMS030F010.TabIndex = 0
        Me.lbl006XMS030F010.Text = "パスワード（確認）"
        '
        'txt007XMS030F010
        '
        Me.txt007XMS030F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt007XMS030F010.Location = New System.Drawing.Point(170, 113)
        Me.txt007XMS030F010.MaxLength = 20
        Me.txt007XMS030F010.Name = "txt007XMS030F010"
        Me.txt007XMS030F010.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt007XMS030F010.Size = New System.Drawing.Size(167, 22)
        Me.txt007XMS030F010.TabIndex = 3
        '
        'lbl008XMS030F010
        '
        Me.lbl008XMS030F010.AutoSize = True
        Me.lbl008XMS030F010.Location = New System.Drawing.Point(520, 58)
        Me.lbl008XMS030F010.Name = "lbl008XMS030F010"
        Me.lbl008XMS030F010.Size = New System.Drawing.Size(119, 15)
        Me.lbl008XMS030F010.TabIndex = 0
        Me.lbl008XMS030F010.Text = "使用できる業務"
        '
        'dgv009XMS030F010
        '
        Me.dgv009XMS030F010.AllowUserToAddRows = False
        Me.dgv009XMS030F010.AllowUserToDeleteRows = False
        Me.dgv009XMS030F010.AllowUserToResizeRows = False
        Me.dgv009XMS030F010.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgv009XMS030F010.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv009XMS030F010.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clm010XMS030F010, Me.clm011XMS030F010, Me.clm012XMS030F010})
        Me.dgv009XMS030F010.Location = New System.Drawing.Point(520, 80)
        Me.dgv009XMS030F010.MultiSelect = False
        Me.dgv009XMS030F010.Name = "dgv009XMS030F010"
        Me.dgv009XMS030F010.RowHeadersVisible = False
        Me.dgv009XMS030F010.RowTemplate.Height = 21
        Me.dgv009XMS030F010.Size = New System.Drawing.Size(330, 490)
        Me.dgv009XMS030F010.StandardTab = True
        Me.dgv009XMS030F010.TabIndex = 4
        '
        'clm010XMS030F010
        '
        Me.clm010XMS030F010.HeaderText = "製品"
        Me.clm010XMS030F010.Name = "clm010XMS030F010"
        Me.clm010XMS030F010.ReadOnly = True
        Me.clm010XMS030F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.clm010XMS030F010.Width = 90
        '
        'clm011XMS030F010
        '
        Me.clm011XMS030F010.HeaderText = "業務"
        Me.clm011XMS030F010.Name = "clm011XMS030F010"
        Me.clm011XMS030F010.ReadOnly = True
        Me.clm011XMS030F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.clm011XMS030F010.Width = 130
        '
        'clm012XMS030F010
        '
        Me.clm012XMS030F010.HeaderText = "使用"
        Me.clm012XMS030F010.Name = "clm012XMS030F010"
        Me.clm012XMS030F010.Width = 40
        '
        'XMS030F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(863, 620)
        clsColumn1.ByteLength = 20
        clsColumn1.Caption = "使用者コード"
        clsColumn1.ColumnName = "USER_CD"
        clsColumn1.Control = Me.cmb002XMS030F010
        clsColumn1.DbType = XCM.clsDB.Enum_dbType.STRING
        clsColumn1.HeaderByteLength = 12
        clsColumn1.PrimaryKey = True
        clsColumn1.Required = True
        clsColumn1.SortItemNo = 1
        clsColumn1.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.ASC
        clsColumn1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        clsColumn1.ToolTipText = "「使用者」を選択して下さい"
        clsColumn2.ByteLength = 20
        clsColumn2.Caption = "職員名"
        clsColumn2.ColumnName = "STAFF_NM"
        clsColumn2.Control = Me.lbl003XMS030F010
        clsColumn2.DbType = XCM.clsDB.Enum_dbType.STRING
        clsColumn2.HeaderByteLength = 6
        clsColumn2.SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.NONE
        clsColumn2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        clsColumn2.ToolTipText = ""
        clsColumn2.UpdateItem = False
        Me.Columns.Add(clsColumn1)
        Me.Columns.Add(clsColumn2)
        Me.Controls.Add(Me.dgv009XMS030F010)
        Me.Controls.Add(Me.lbl008XMS030F010)
        Me.Controls.Add(Me.txt007XMS030F010)
        Me.Controls.Add(Me.lbl006XMS030F010)
        Me.Controls.Add(Me.txt005XMS030F010)
        Me.Controls.Add(Me.lbl004XMS030F010)
        Me.Controls.Add(Me.lbl003XMS030F010)
        Me.Controls.Add(Me.cmb002XMS030F010)
        Me.Controls.Add(Me.lbl001XMS030F010)
        Me.DetailLocation = New System.Drawing.Point(30, 150)
        Me.DetailRowCount = 18
        Me.Name = "XMS030F010"
        Me.SelectText = "SELECT XTM_USER.USER_CD, XTM_STAFF.STAFF_NM, XTM_USER.ENABLED_FLG, XTM_USER.ENABLED_FLG2, XTM_USER.ENABLED_FLG3," & _
            " XTM_USER.ENABLED_FLG4, XTM_USER.ENABLED_FLG5, XTM_USER.ENABLED_FLG6, XTM_USER.ENABLED_FLG7, XTM_USER.ENABLED_FLG8," & _
            " XTM_USER.ENABLED_FLG9, XTM_USER.ENABLED_FLG10, XTM_USER.ENABLED_FLG11, XTM_USER.ENABLED_FLG12, XTM_USER.ENABLED_FLG13," & _
            " XTM_USER.ENABLED_FLG14, XTM_USER.ENABLED_FLG15, XTM_USER.ENABLED_FLG16, XTM_USER.ENABLED_FLG17, XTM_USER.ENABLED_FLG18," & _
            " XTM_USER.ENABLED_FLG19, XTM_USER.ENABLED_FLG20" & _
            " FROM XTM_USER LEFT JOIN XTM_STAFF ON XTM_USER.USER_CD = XTM_STAFF.STAFF_CD"
        Me.TableName = "XTM_USER"
        Me.Text = "使用者"
        Me.Title = "使 用 者"
        Me.Controls.SetChildIndex(Me.pnl001XMS000F010, 0)
        Me.Controls.SetChildIndex(Me.lbl001XMS030F010, 0)
        Me.Controls.SetChildIndex(Me.cmb002XMS030F010, 0)
        Me.Controls.SetChildIndex(Me.lbl003XMS030F010, 0)
        Me.Controls.SetChildIndex(Me.lbl004XMS030F010, 0)
        Me.Controls.SetChildIndex(Me.txt005XMS030F010, 0)
        Me.Controls.SetChildIndex(Me.lbl006XMS030F010, 0)
        Me.Controls.SetChildIndex(Me.txt007XMS030F010, 0)
        Me.Controls.SetChildIndex(Me.lbl008XMS030F010, 0)
        Me.Controls.SetChildIndex(Me.dgv009XMS030F010, 0)
        Me.pnl001XMS000F010.ResumeLayout(False)
        Me.pnl001XMS000F010.PerformLayout()
        CType(Me.pct003XMS000F010, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv009XMS030F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl001XMS030F010 As System.Windows.Forms.Label
    Friend WithEvents cmb002XMS030F010 As XCM.BT_MultiComboBox
    Friend WithEvents lbl003XMS030F010 As System.Windows.Forms.Label
    Friend WithEvents lbl004XMS030F010 As System.Windows.Forms.Label
    Friend WithEvents txt005XMS030F010 As XCM.BT_TextBox
    Friend WithEvents lbl006XMS030F010 As System.Windows.Forms.Label
    Friend WithEvents txt007XMS030F010 As XCM.BT_TextBox
    Friend WithEvents lbl008XMS030F010 As System.Windows.Forms.Label
    Friend WithEvents dgv009XMS030F010 As System.Windows.Forms.DataGridView
    Friend WithEvents clm010XMS030F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clm011XMS030F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clm012XMS030F010 As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
