<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MAX100F010
    Inherits MAX.MAX000F010

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grp001MAX100F010 = New System.Windows.Forms.GroupBox()
        Me.dte010MAX100F010 = New XCM.BT_Date()
        Me.lbl009MAX100F010 = New System.Windows.Forms.Label()
        Me.dte008MAX100F010 = New XCM.BT_Date()
        Me.chk007MAX100F010 = New XCM.BT_CheckBox()
        Me.dte006MAX100F010 = New XCM.BT_Date()
        Me.lbl005MAX100F010 = New System.Windows.Forms.Label()
        Me.dte004MAX100F010 = New XCM.BT_Date()
        Me.chk003MAX100F010 = New XCM.BT_CheckBox()
        Me.lbl002MAX100F010 = New System.Windows.Forms.Label()
        Me.btn015MAX100F010 = New System.Windows.Forms.Button()
        Me.btn011MAX100F010 = New System.Windows.Forms.Button()
        Me.cmb012MAX100F010 = New XCM.BT_MultiComboBox()
        Me.cmb016MAX100F010 = New XCM.BT_MultiComboBox()
        Me.lbl017MAX100F010 = New System.Windows.Forms.Label()
        Me.lbl013MAX100F010 = New System.Windows.Forms.Label()
        Me.lbl014MAX100F010 = New System.Windows.Forms.Label()
        Me.pnl001MAX000F010.SuspendLayout()
        Me.grp001MAX100F010.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn005MAX000F010
        '
        Me.btn005MAX000F010.Location = New System.Drawing.Point(251, 8)
        '
        'btn004MAX000F010
        '
        Me.btn004MAX000F010.Location = New System.Drawing.Point(342, 8)
        '
        'lbl002MAX000F010
        '
        Me.lbl002MAX000F010.Text = "職 員 変 更"
        '
        'pnl001MAX000F010
        '
        Me.pnl001MAX000F010.Size = New System.Drawing.Size(436, 55)
        '
        'grp001MAX100F010
        '
        Me.grp001MAX100F010.Controls.Add(Me.dte010MAX100F010)
        Me.grp001MAX100F010.Controls.Add(Me.lbl009MAX100F010)
        Me.grp001MAX100F010.Controls.Add(Me.dte008MAX100F010)
        Me.grp001MAX100F010.Controls.Add(Me.chk007MAX100F010)
        Me.grp001MAX100F010.Controls.Add(Me.dte006MAX100F010)
        Me.grp001MAX100F010.Controls.Add(Me.lbl005MAX100F010)
        Me.grp001MAX100F010.Controls.Add(Me.dte004MAX100F010)
        Me.grp001MAX100F010.Controls.Add(Me.chk003MAX100F010)
        Me.grp001MAX100F010.Controls.Add(Me.lbl002MAX100F010)
        Me.grp001MAX100F010.Location = New System.Drawing.Point(12, 59)
        Me.grp001MAX100F010.Name = "grp001MAX100F010"
        Me.grp001MAX100F010.Size = New System.Drawing.Size(412, 120)
        Me.grp001MAX100F010.TabIndex = 0
        Me.grp001MAX100F010.TabStop = False
        '
        'dte010MAX100F010
        '
        Me.dte010MAX100F010.DateValue = New Date(CType(0, Long))
        Me.dte010MAX100F010.Enabled = False
        Me.dte010MAX100F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte010MAX100F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte010MAX100F010.Location = New System.Drawing.Point(271, 83)
        Me.dte010MAX100F010.Name = "dte010MAX100F010"
        Me.dte010MAX100F010.Size = New System.Drawing.Size(111, 24)
        Me.dte010MAX100F010.TabIndex = 4
        '
        'lbl009MAX100F010
        '
        Me.lbl009MAX100F010.AutoSize = True
        Me.lbl009MAX100F010.Location = New System.Drawing.Point(249, 88)
        Me.lbl009MAX100F010.Name = "lbl009MAX100F010"
        Me.lbl009MAX100F010.Size = New System.Drawing.Size(23, 15)
        Me.lbl009MAX100F010.TabIndex = 0
        Me.lbl009MAX100F010.Text = "～"
        '
        'dte008MAX100F010
        '
        Me.dte008MAX100F010.DateValue = New Date(CType(0, Long))
        Me.dte008MAX100F010.Enabled = False
        Me.dte008MAX100F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte008MAX100F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte008MAX100F010.Location = New System.Drawing.Point(137, 83)
        Me.dte008MAX100F010.Name = "dte008MAX100F010"
        Me.dte008MAX100F010.Size = New System.Drawing.Size(111, 24)
        Me.dte008MAX100F010.TabIndex = 3
        Me.dte008MAX100F010.ToDateLinkControl = "dte010MAX100F010"
        '
        'chk007MAX100F010
        '
        Me.chk007MAX100F010.LinkControls = New String() {"dte008MAX100F010", "dte010MAX100F010"}
        Me.chk007MAX100F010.Location = New System.Drawing.Point(55, 86)
        Me.chk007MAX100F010.Name = "chk007MAX100F010"
        Me.chk007MAX100F010.Size = New System.Drawing.Size(78, 19)
        Me.chk007MAX100F010.TabIndex = 19
        Me.chk007MAX100F010.TabStop = False
        Me.chk007MAX100F010.Text = "退院日"
        Me.chk007MAX100F010.UseVisualStyleBackColor = True
        '
        'dte006MAX100F010
        '
        Me.dte006MAX100F010.DateValue = New Date(CType(0, Long))
        Me.dte006MAX100F010.Enabled = False
        Me.dte006MAX100F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte006MAX100F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte006MAX100F010.Location = New System.Drawing.Point(271, 53)
        Me.dte006MAX100F010.Name = "dte006MAX100F010"
        Me.dte006MAX100F010.Size = New System.Drawing.Size(111, 24)
        Me.dte006MAX100F010.TabIndex = 2
        '
        'lbl005MAX100F010
        '
        Me.lbl005MAX100F010.AutoSize = True
        Me.lbl005MAX100F010.Location = New System.Drawing.Point(249, 58)
        Me.lbl005MAX100F010.Name = "lbl005MAX100F010"
        Me.lbl005MAX100F010.Size = New System.Drawing.Size(23, 15)
        Me.lbl005MAX100F010.TabIndex = 0
        Me.lbl005MAX100F010.Text = "～"
        '
        'dte004MAX100F010
        '
        Me.dte004MAX100F010.DateValue = New Date(CType(0, Long))
        Me.dte004MAX100F010.Enabled = False
        Me.dte004MAX100F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte004MAX100F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte004MAX100F010.Location = New System.Drawing.Point(137, 53)
        Me.dte004MAX100F010.Name = "dte004MAX100F010"
        Me.dte004MAX100F010.Size = New System.Drawing.Size(111, 24)
        Me.dte004MAX100F010.TabIndex = 1
        Me.dte004MAX100F010.ToDateLinkControl = "dte006MAX100F010"
        '
        'chk003MAX100F010
        '
        Me.chk003MAX100F010.LinkControls = New String() {"dte004MAX100F010", "dte006MAX100F010"}
        Me.chk003MAX100F010.Location = New System.Drawing.Point(55, 56)
        Me.chk003MAX100F010.Name = "chk003MAX100F010"
        Me.chk003MAX100F010.Size = New System.Drawing.Size(78, 19)
        Me.chk003MAX100F010.TabIndex = 15
        Me.chk003MAX100F010.TabStop = False
        Me.chk003MAX100F010.Text = "入院日"
        Me.chk003MAX100F010.UseVisualStyleBackColor = True
        '
        'lbl002MAX100F010
        '
        Me.lbl002MAX100F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl002MAX100F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl002MAX100F010.ForeColor = System.Drawing.Color.Teal
        Me.lbl002MAX100F010.Location = New System.Drawing.Point(6, 14)
        Me.lbl002MAX100F010.Name = "lbl002MAX100F010"
        Me.lbl002MAX100F010.Size = New System.Drawing.Size(149, 25)
        Me.lbl002MAX100F010.TabIndex = 0
        Me.lbl002MAX100F010.Text = "変更対象期間"
        Me.lbl002MAX100F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn015MAX100F010
        '
        Me.btn015MAX100F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn015MAX100F010.ForeColor = System.Drawing.Color.Blue
        Me.btn015MAX100F010.Location = New System.Drawing.Point(19, 296)
        Me.btn015MAX100F010.Margin = New System.Windows.Forms.Padding(3, 7, 3, 3)
        Me.btn015MAX100F010.Name = "btn015MAX100F010"
        Me.btn015MAX100F010.Size = New System.Drawing.Size(140, 23)
        Me.btn015MAX100F010.TabIndex = 0
        Me.btn015MAX100F010.TabStop = False
        Me.btn015MAX100F010.Text = "変更後職員"
        Me.btn015MAX100F010.UseVisualStyleBackColor = True
        '
        'btn011MAX100F010
        '
        Me.btn011MAX100F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn011MAX100F010.ForeColor = System.Drawing.Color.Blue
        Me.btn011MAX100F010.Location = New System.Drawing.Point(19, 201)
        Me.btn011MAX100F010.Margin = New System.Windows.Forms.Padding(3, 7, 3, 3)
        Me.btn011MAX100F010.Name = "btn011MAX100F010"
        Me.btn011MAX100F010.Size = New System.Drawing.Size(140, 23)
        Me.btn011MAX100F010.TabIndex = 0
        Me.btn011MAX100F010.TabStop = False
        Me.btn011MAX100F010.Text = "現　職　員"
        Me.btn011MAX100F010.UseVisualStyleBackColor = True
        '
        'cmb012MAX100F010
        '
        Me.cmb012MAX100F010.ColWidths = New String() {"8", "40"}
        Me.cmb012MAX100F010.DisplayMember = "STAFF_CD"
        Me.cmb012MAX100F010.DisplayMemberEx = "STAFF_NM"
        Me.cmb012MAX100F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb012MAX100F010.DropDownWidth = 409
        Me.cmb012MAX100F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb012MAX100F010.FormattingEnabled = True
        Me.cmb012MAX100F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.cmb012MAX100F010.LinkControl = "lbl013MAX100F010"
        Me.cmb012MAX100F010.Location = New System.Drawing.Point(164, 201)
        Me.cmb012MAX100F010.MaxLength = 8
        Me.cmb012MAX100F010.Name = "cmb012MAX100F010"
        Me.cmb012MAX100F010.Size = New System.Drawing.Size(100, 23)
        Me.cmb012MAX100F010.StaffCombo = True
        Me.cmb012MAX100F010.TabIndex = 5
        Me.cmb012MAX100F010.ValueMember = "STAFF_CD"
        '
        'cmb016MAX100F010
        '
        Me.cmb016MAX100F010.ColWidths = New String() {"8", "40"}
        Me.cmb016MAX100F010.DisplayMember = "STAFF_CD"
        Me.cmb016MAX100F010.DisplayMemberEx = "STAFF_NM"
        Me.cmb016MAX100F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb016MAX100F010.DropDownWidth = 409
        Me.cmb016MAX100F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb016MAX100F010.FormattingEnabled = True
        Me.cmb016MAX100F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.cmb016MAX100F010.LinkControl = "lbl017MAX100F010"
        Me.cmb016MAX100F010.Location = New System.Drawing.Point(164, 296)
        Me.cmb016MAX100F010.MaxLength = 8
        Me.cmb016MAX100F010.Name = "cmb016MAX100F010"
        Me.cmb016MAX100F010.Size = New System.Drawing.Size(100, 23)
        Me.cmb016MAX100F010.StaffCombo = True
        Me.cmb016MAX100F010.TabIndex = 6
        Me.cmb016MAX100F010.ValueMember = "STAFF_CD"
        '
        'lbl017MAX100F010
        '
        Me.lbl017MAX100F010.AutoEllipsis = True
        Me.lbl017MAX100F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl017MAX100F010.Location = New System.Drawing.Point(266, 297)
        Me.lbl017MAX100F010.Name = "lbl017MAX100F010"
        Me.lbl017MAX100F010.Size = New System.Drawing.Size(150, 20)
        Me.lbl017MAX100F010.TabIndex = 0
        Me.lbl017MAX100F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl013MAX100F010
        '
        Me.lbl013MAX100F010.AutoEllipsis = True
        Me.lbl013MAX100F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl013MAX100F010.Location = New System.Drawing.Point(266, 202)
        Me.lbl013MAX100F010.Name = "lbl013MAX100F010"
        Me.lbl013MAX100F010.Size = New System.Drawing.Size(150, 20)
        Me.lbl013MAX100F010.TabIndex = 0
        Me.lbl013MAX100F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl014MAX100F010
        '
        Me.lbl014MAX100F010.AutoSize = True
        Me.lbl014MAX100F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl014MAX100F010.Location = New System.Drawing.Point(184, 228)
        Me.lbl014MAX100F010.Name = "lbl014MAX100F010"
        Me.lbl014MAX100F010.Size = New System.Drawing.Size(92, 64)
        Me.lbl014MAX100F010.TabIndex = 0
        Me.lbl014MAX100F010.Text = "↓"
        '
        'MAX100F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.ClientSize = New System.Drawing.Size(439, 365)
        Me.Controls.Add(Me.lbl017MAX100F010)
        Me.Controls.Add(Me.lbl013MAX100F010)
        Me.Controls.Add(Me.lbl014MAX100F010)
        Me.Controls.Add(Me.cmb016MAX100F010)
        Me.Controls.Add(Me.cmb012MAX100F010)
        Me.Controls.Add(Me.btn015MAX100F010)
        Me.Controls.Add(Me.btn011MAX100F010)
        Me.Controls.Add(Me.grp001MAX100F010)
        Me.Name = "MAX100F010"
        Me.Text = "職員変更"
        Me.Title = "職 員 変 更"
        Me.Controls.SetChildIndex(Me.grp001MAX100F010, 0)
        Me.Controls.SetChildIndex(Me.pnl001MAX000F010, 0)
        Me.Controls.SetChildIndex(Me.btn011MAX100F010, 0)
        Me.Controls.SetChildIndex(Me.btn015MAX100F010, 0)
        Me.Controls.SetChildIndex(Me.cmb012MAX100F010, 0)
        Me.Controls.SetChildIndex(Me.cmb016MAX100F010, 0)
        Me.Controls.SetChildIndex(Me.lbl014MAX100F010, 0)
        Me.Controls.SetChildIndex(Me.lbl013MAX100F010, 0)
        Me.Controls.SetChildIndex(Me.lbl017MAX100F010, 0)
        Me.pnl001MAX000F010.ResumeLayout(False)
        Me.pnl001MAX000F010.PerformLayout()
        Me.grp001MAX100F010.ResumeLayout(False)
        Me.grp001MAX100F010.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grp001MAX100F010 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl002MAX100F010 As System.Windows.Forms.Label
    Friend WithEvents dte010MAX100F010 As XCM.BT_Date
    Friend WithEvents lbl009MAX100F010 As System.Windows.Forms.Label
    Friend WithEvents dte008MAX100F010 As XCM.BT_Date
    Friend WithEvents chk007MAX100F010 As XCM.BT_CheckBox
    Friend WithEvents dte006MAX100F010 As XCM.BT_Date
    Friend WithEvents lbl005MAX100F010 As System.Windows.Forms.Label
    Friend WithEvents dte004MAX100F010 As XCM.BT_Date
    Friend WithEvents chk003MAX100F010 As XCM.BT_CheckBox
    Friend WithEvents btn015MAX100F010 As System.Windows.Forms.Button
    Friend WithEvents btn011MAX100F010 As System.Windows.Forms.Button
    Friend WithEvents cmb012MAX100F010 As XCM.BT_MultiComboBox
    Friend WithEvents cmb016MAX100F010 As XCM.BT_MultiComboBox
    Friend WithEvents lbl017MAX100F010 As System.Windows.Forms.Label
    Friend WithEvents lbl013MAX100F010 As System.Windows.Forms.Label
    Friend WithEvents lbl014MAX100F010 As System.Windows.Forms.Label
End Class
