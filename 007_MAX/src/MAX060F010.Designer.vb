<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MAX060F010
    Inherits MAX000F010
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
        Dim DataGridViewCellStyle89 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle81 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle87 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle83 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle85 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle86 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle88 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle84 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lbl002MAX060F010 = New System.Windows.Forms.Label()
        Me.btn019MAX060F010 = New System.Windows.Forms.Button()
        Me.num018MAX060F010 = New XCM.BT_Number()
        Me.lbl017MAX060F010 = New System.Windows.Forms.Label()
        Me.num016MAX060F010 = New XCM.BT_Number()
        Me.dte010MAX060F010 = New XCM.BT_Date()
        Me.lbl009MAX060F010 = New System.Windows.Forms.Label()
        Me.dte008MAX060F010 = New XCM.BT_Date()
        Me.dte006MAX060F010 = New XCM.BT_Date()
        Me.lbl005MAX060F010 = New System.Windows.Forms.Label()
        Me.dte004MAX060F010 = New XCM.BT_Date()
        Me.chk015MAX060F010 = New XCM.BT_CheckBox()
        Me.chk011MAX060F010 = New XCM.BT_CheckBox()
        Me.chk007MAX060F010 = New XCM.BT_CheckBox()
        Me.chk003MAX060F010 = New XCM.BT_CheckBox()
        Me.btn022MAX060F010 = New System.Windows.Forms.Button()
        Me.btn021MAX060F010 = New System.Windows.Forms.Button()
        Me.lbl025MAX060F010 = New System.Windows.Forms.Label()
        Me.lbl026MAX060F010 = New System.Windows.Forms.Label()
        Me.lbl027MAX060F010 = New System.Windows.Forms.Label()
        Me.lbl028MAX060F010 = New System.Windows.Forms.Label()
        Me.lbl029MAX060F010 = New System.Windows.Forms.Label()
        Me.dgv030MAX060F010 = New System.Windows.Forms.DataGridView()
        Me.pnl001MAX060F010 = New System.Windows.Forms.Panel()
        Me.msk014MAX060F010 = New XCM.BT_Mask()
        Me.lbl013MAX060F010 = New System.Windows.Forms.Label()
        Me.msk012MAX060F010 = New XCM.BT_Mask()
        Me.btn023MAX060F010 = New System.Windows.Forms.Button()
        Me.pnl020MAX060F010 = New System.Windows.Forms.Panel()
        Me.btn024MAX060F010 = New System.Windows.Forms.Button()
        Me.c01031MAX060F010 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.c02032MAX060F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c03033MAX060F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c04034MAX060F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c05035MAX060F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c06036MAX060F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c07037MAX060F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c08038MAX060F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c09039MAX060F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c10040MAX060F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c11041MAX060F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c12042MAX060F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c13043MAX060F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c14044MAX060F010 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnl001MAX000F010.SuspendLayout()
        CType(Me.dgv030MAX060F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl001MAX060F010.SuspendLayout()
        Me.pnl020MAX060F010.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn005MAX000F010
        '
        Me.btn005MAX000F010.Location = New System.Drawing.Point(798, 8)
        Me.btn005MAX000F010.Visible = False
        '
        'btn004MAX000F010
        '
        Me.btn004MAX000F010.Location = New System.Drawing.Point(897, 8)
        '
        'lbl002MAX000F010
        '
        Me.lbl002MAX000F010.Size = New System.Drawing.Size(433, 35)
        Me.lbl002MAX000F010.Text = "医 療 費 明 細 情 報 削 除"
        '
        'pnl001MAX000F010
        '
        Me.pnl001MAX000F010.Size = New System.Drawing.Size(991, 55)
        '
        'lbl002MAX060F010
        '
        Me.lbl002MAX060F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl002MAX060F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl002MAX060F010.ForeColor = System.Drawing.Color.Teal
        Me.lbl002MAX060F010.Location = New System.Drawing.Point(10, 10)
        Me.lbl002MAX060F010.Name = "lbl002MAX060F010"
        Me.lbl002MAX060F010.Size = New System.Drawing.Size(100, 25)
        Me.lbl002MAX060F010.TabIndex = 0
        Me.lbl002MAX060F010.Text = "検索条件"
        Me.lbl002MAX060F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn019MAX060F010
        '
        Me.btn019MAX060F010.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn019MAX060F010.Location = New System.Drawing.Point(873, 114)
        Me.btn019MAX060F010.Margin = New System.Windows.Forms.Padding(3, 7, 3, 3)
        Me.btn019MAX060F010.Name = "btn019MAX060F010"
        Me.btn019MAX060F010.Size = New System.Drawing.Size(85, 40)
        Me.btn019MAX060F010.TabIndex = 0
        Me.btn019MAX060F010.TabStop = False
        Me.btn019MAX060F010.Text = "検索" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F11)"
        Me.btn019MAX060F010.UseVisualStyleBackColor = True
        '
        'num018MAX060F010
        '
        Me.num018MAX060F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.num018MAX060F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.num018MAX060F010.Location = New System.Drawing.Point(284, 124)
        Me.num018MAX060F010.Maximum = "999999999"
        Me.num018MAX060F010.MaxLength = 9
        Me.num018MAX060F010.Minimum = "0"
        Me.num018MAX060F010.Name = "num018MAX060F010"
        Me.num018MAX060F010.Size = New System.Drawing.Size(111, 22)
        Me.num018MAX060F010.TabIndex = 12
        Me.num018MAX060F010.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl017MAX060F010
        '
        Me.lbl017MAX060F010.AutoSize = True
        Me.lbl017MAX060F010.Location = New System.Drawing.Point(255, 127)
        Me.lbl017MAX060F010.Name = "lbl017MAX060F010"
        Me.lbl017MAX060F010.Size = New System.Drawing.Size(23, 15)
        Me.lbl017MAX060F010.TabIndex = 0
        Me.lbl017MAX060F010.Text = "～"
        '
        'num016MAX060F010
        '
        Me.num016MAX060F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.num016MAX060F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.num016MAX060F010.Location = New System.Drawing.Point(138, 123)
        Me.num016MAX060F010.Maximum = "999999999"
        Me.num016MAX060F010.MaxLength = 9
        Me.num016MAX060F010.Minimum = "0"
        Me.num016MAX060F010.Name = "num016MAX060F010"
        Me.num016MAX060F010.Size = New System.Drawing.Size(111, 22)
        Me.num016MAX060F010.TabIndex = 11
        Me.num016MAX060F010.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dte010MAX060F010
        '
        Me.dte010MAX060F010.DateValue = New Date(0L)
        Me.dte010MAX060F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte010MAX060F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte010MAX060F010.Location = New System.Drawing.Point(284, 72)
        Me.dte010MAX060F010.Name = "dte010MAX060F010"
        Me.dte010MAX060F010.Size = New System.Drawing.Size(111, 24)
        Me.dte010MAX060F010.TabIndex = 6
        '
        'lbl009MAX060F010
        '
        Me.lbl009MAX060F010.AutoSize = True
        Me.lbl009MAX060F010.Location = New System.Drawing.Point(255, 77)
        Me.lbl009MAX060F010.Name = "lbl009MAX060F010"
        Me.lbl009MAX060F010.Size = New System.Drawing.Size(23, 15)
        Me.lbl009MAX060F010.TabIndex = 0
        Me.lbl009MAX060F010.Text = "～"
        '
        'dte008MAX060F010
        '
        Me.dte008MAX060F010.DateValue = New Date(0L)
        Me.dte008MAX060F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte008MAX060F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte008MAX060F010.Location = New System.Drawing.Point(138, 72)
        Me.dte008MAX060F010.Name = "dte008MAX060F010"
        Me.dte008MAX060F010.Size = New System.Drawing.Size(111, 24)
        Me.dte008MAX060F010.TabIndex = 5
        Me.dte008MAX060F010.ToDateLinkControl = "dte010MAX060F010"
        '
        'dte006MAX060F010
        '
        Me.dte006MAX060F010.DateValue = New Date(0L)
        Me.dte006MAX060F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte006MAX060F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte006MAX060F010.Location = New System.Drawing.Point(284, 47)
        Me.dte006MAX060F010.Name = "dte006MAX060F010"
        Me.dte006MAX060F010.Size = New System.Drawing.Size(111, 24)
        Me.dte006MAX060F010.TabIndex = 3
        '
        'lbl005MAX060F010
        '
        Me.lbl005MAX060F010.AutoSize = True
        Me.lbl005MAX060F010.Location = New System.Drawing.Point(255, 52)
        Me.lbl005MAX060F010.Name = "lbl005MAX060F010"
        Me.lbl005MAX060F010.Size = New System.Drawing.Size(23, 15)
        Me.lbl005MAX060F010.TabIndex = 0
        Me.lbl005MAX060F010.Text = "～"
        '
        'dte004MAX060F010
        '
        Me.dte004MAX060F010.DateValue = New Date(0L)
        Me.dte004MAX060F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte004MAX060F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte004MAX060F010.Location = New System.Drawing.Point(138, 47)
        Me.dte004MAX060F010.Name = "dte004MAX060F010"
        Me.dte004MAX060F010.Size = New System.Drawing.Size(111, 24)
        Me.dte004MAX060F010.TabIndex = 2
        Me.dte004MAX060F010.ToDateLinkControl = "dte006MAX060F010"
        '
        'chk015MAX060F010
        '
        Me.chk015MAX060F010.AutoSize = True
        Me.chk015MAX060F010.LinkControls = New String() {"num016MAX060F010", "num018MAX060F010"}
        Me.chk015MAX060F010.Location = New System.Drawing.Point(10, 125)
        Me.chk015MAX060F010.Name = "chk015MAX060F010"
        Me.chk015MAX060F010.Size = New System.Drawing.Size(90, 19)
        Me.chk015MAX060F010.TabIndex = 10
        Me.chk015MAX060F010.Text = "管理番号"
        Me.chk015MAX060F010.UseVisualStyleBackColor = True
        '
        'chk011MAX060F010
        '
        Me.chk011MAX060F010.AutoSize = True
        Me.chk011MAX060F010.LinkControls = New String() {"msk012MAX060F010", "msk014MAX060F010"}
        Me.chk011MAX060F010.Location = New System.Drawing.Point(10, 100)
        Me.chk011MAX060F010.Name = "chk011MAX060F010"
        Me.chk011MAX060F010.Size = New System.Drawing.Size(90, 19)
        Me.chk011MAX060F010.TabIndex = 7
        Me.chk011MAX060F010.Text = "患者番号"
        Me.chk011MAX060F010.UseVisualStyleBackColor = True
        '
        'chk007MAX060F010
        '
        Me.chk007MAX060F010.AutoSize = True
        Me.chk007MAX060F010.LinkControls = New String() {"dte008MAX060F010", "dte010MAX060F010"}
        Me.chk007MAX060F010.Location = New System.Drawing.Point(10, 75)
        Me.chk007MAX060F010.Name = "chk007MAX060F010"
        Me.chk007MAX060F010.Size = New System.Drawing.Size(90, 19)
        Me.chk007MAX060F010.TabIndex = 4
        Me.chk007MAX060F010.Text = "対象日付"
        Me.chk007MAX060F010.UseVisualStyleBackColor = True
        '
        'chk003MAX060F010
        '
        Me.chk003MAX060F010.AutoSize = True
        Me.chk003MAX060F010.LinkControls = New String() {"dte004MAX060F010", "dte006MAX060F010"}
        Me.chk003MAX060F010.Location = New System.Drawing.Point(10, 50)
        Me.chk003MAX060F010.Name = "chk003MAX060F010"
        Me.chk003MAX060F010.Size = New System.Drawing.Size(122, 19)
        Me.chk003MAX060F010.TabIndex = 1
        Me.chk003MAX060F010.Text = "データ取込日"
        Me.chk003MAX060F010.UseVisualStyleBackColor = True
        '
        'btn022MAX060F010
        '
        Me.btn022MAX060F010.Location = New System.Drawing.Point(103, 24)
        Me.btn022MAX060F010.Name = "btn022MAX060F010"
        Me.btn022MAX060F010.Size = New System.Drawing.Size(85, 23)
        Me.btn022MAX060F010.TabIndex = 0
        Me.btn022MAX060F010.TabStop = False
        Me.btn022MAX060F010.Text = "全解除"
        Me.btn022MAX060F010.UseVisualStyleBackColor = True
        '
        'btn021MAX060F010
        '
        Me.btn021MAX060F010.Location = New System.Drawing.Point(10, 24)
        Me.btn021MAX060F010.Name = "btn021MAX060F010"
        Me.btn021MAX060F010.Size = New System.Drawing.Size(85, 23)
        Me.btn021MAX060F010.TabIndex = 0
        Me.btn021MAX060F010.TabStop = False
        Me.btn021MAX060F010.Text = "全選択"
        Me.btn021MAX060F010.UseVisualStyleBackColor = True
        '
        'lbl025MAX060F010
        '
        Me.lbl025MAX060F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl025MAX060F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl025MAX060F010.ForeColor = System.Drawing.Color.Teal
        Me.lbl025MAX060F010.Location = New System.Drawing.Point(8, 304)
        Me.lbl025MAX060F010.Name = "lbl025MAX060F010"
        Me.lbl025MAX060F010.Size = New System.Drawing.Size(150, 25)
        Me.lbl025MAX060F010.TabIndex = 0
        Me.lbl025MAX060F010.Text = "削除対象一覧"
        Me.lbl025MAX060F010.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl026MAX060F010
        '
        Me.lbl026MAX060F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl026MAX060F010.Location = New System.Drawing.Point(779, 307)
        Me.lbl026MAX060F010.Name = "lbl026MAX060F010"
        Me.lbl026MAX060F010.Size = New System.Drawing.Size(80, 20)
        Me.lbl026MAX060F010.TabIndex = 0
        Me.lbl026MAX060F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl027MAX060F010
        '
        Me.lbl027MAX060F010.AutoSize = True
        Me.lbl027MAX060F010.Location = New System.Drawing.Point(862, 310)
        Me.lbl027MAX060F010.Name = "lbl027MAX060F010"
        Me.lbl027MAX060F010.Size = New System.Drawing.Size(15, 15)
        Me.lbl027MAX060F010.TabIndex = 0
        Me.lbl027MAX060F010.Text = "/"
        '
        'lbl028MAX060F010
        '
        Me.lbl028MAX060F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl028MAX060F010.Location = New System.Drawing.Point(880, 307)
        Me.lbl028MAX060F010.Name = "lbl028MAX060F010"
        Me.lbl028MAX060F010.Size = New System.Drawing.Size(80, 20)
        Me.lbl028MAX060F010.TabIndex = 0
        Me.lbl028MAX060F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl029MAX060F010
        '
        Me.lbl029MAX060F010.AutoSize = True
        Me.lbl029MAX060F010.Location = New System.Drawing.Point(961, 310)
        Me.lbl029MAX060F010.Name = "lbl029MAX060F010"
        Me.lbl029MAX060F010.Size = New System.Drawing.Size(23, 15)
        Me.lbl029MAX060F010.TabIndex = 0
        Me.lbl029MAX060F010.Text = "件"
        '
        'dgv030MAX060F010
        '
        Me.dgv030MAX060F010.AllowUserToAddRows = False
        Me.dgv030MAX060F010.AllowUserToDeleteRows = False
        Me.dgv030MAX060F010.AllowUserToResizeRows = False
        DataGridViewCellStyle89.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle89.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle89.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle89.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle89.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle89.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle89.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv030MAX060F010.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle89
        Me.dgv030MAX060F010.ColumnHeadersHeight = 21
        Me.dgv030MAX060F010.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv030MAX060F010.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c01031MAX060F010, Me.c02032MAX060F010, Me.c03033MAX060F010, Me.c04034MAX060F010, Me.c05035MAX060F010, Me.c06036MAX060F010, Me.c07037MAX060F010, Me.c08038MAX060F010, Me.c09039MAX060F010, Me.c10040MAX060F010, Me.c11041MAX060F010, Me.c12042MAX060F010, Me.c13043MAX060F010, Me.c14044MAX060F010})
        Me.dgv030MAX060F010.EnableHeadersVisualStyles = False
        Me.dgv030MAX060F010.Location = New System.Drawing.Point(8, 332)
        Me.dgv030MAX060F010.MultiSelect = False
        Me.dgv030MAX060F010.Name = "dgv030MAX060F010"
        DataGridViewCellStyle81.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle81.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle81.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle81.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle81.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle81.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle81.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv030MAX060F010.RowHeadersDefaultCellStyle = DataGridViewCellStyle81
        Me.dgv030MAX060F010.RowHeadersVisible = False
        DataGridViewCellStyle87.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle87.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle87.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv030MAX060F010.RowsDefaultCellStyle = DataGridViewCellStyle87
        Me.dgv030MAX060F010.RowTemplate.Height = 21
        Me.dgv030MAX060F010.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv030MAX060F010.Size = New System.Drawing.Size(980, 216)
        Me.dgv030MAX060F010.TabIndex = 18
        '
        'pnl001MAX060F010
        '
        Me.pnl001MAX060F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl001MAX060F010.Controls.Add(Me.msk014MAX060F010)
        Me.pnl001MAX060F010.Controls.Add(Me.lbl013MAX060F010)
        Me.pnl001MAX060F010.Controls.Add(Me.msk012MAX060F010)
        Me.pnl001MAX060F010.Controls.Add(Me.num018MAX060F010)
        Me.pnl001MAX060F010.Controls.Add(Me.lbl002MAX060F010)
        Me.pnl001MAX060F010.Controls.Add(Me.lbl017MAX060F010)
        Me.pnl001MAX060F010.Controls.Add(Me.btn019MAX060F010)
        Me.pnl001MAX060F010.Controls.Add(Me.chk003MAX060F010)
        Me.pnl001MAX060F010.Controls.Add(Me.num016MAX060F010)
        Me.pnl001MAX060F010.Controls.Add(Me.chk007MAX060F010)
        Me.pnl001MAX060F010.Controls.Add(Me.dte010MAX060F010)
        Me.pnl001MAX060F010.Controls.Add(Me.chk011MAX060F010)
        Me.pnl001MAX060F010.Controls.Add(Me.lbl009MAX060F010)
        Me.pnl001MAX060F010.Controls.Add(Me.chk015MAX060F010)
        Me.pnl001MAX060F010.Controls.Add(Me.dte008MAX060F010)
        Me.pnl001MAX060F010.Controls.Add(Me.dte004MAX060F010)
        Me.pnl001MAX060F010.Controls.Add(Me.dte006MAX060F010)
        Me.pnl001MAX060F010.Controls.Add(Me.lbl005MAX060F010)
        Me.pnl001MAX060F010.Location = New System.Drawing.Point(8, 72)
        Me.pnl001MAX060F010.Name = "pnl001MAX060F010"
        Me.pnl001MAX060F010.Size = New System.Drawing.Size(979, 164)
        Me.pnl001MAX060F010.TabIndex = 0
        '
        'msk014MAX060F010
        '
        Me.msk014MAX060F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msk014MAX060F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.msk014MAX060F010.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.msk014MAX060F010.Location = New System.Drawing.Point(259, 98)
        Me.msk014MAX060F010.Mask = "9999999999"
        Me.msk014MAX060F010.Name = "msk014MAX060F010"
        Me.msk014MAX060F010.ResetOnSpace = False
        Me.msk014MAX060F010.Size = New System.Drawing.Size(86, 22)
        Me.msk014MAX060F010.TabIndex = 9
        '
        'lbl013MAX060F010
        '
        Me.lbl013MAX060F010.AutoSize = True
        Me.lbl013MAX060F010.Location = New System.Drawing.Point(230, 102)
        Me.lbl013MAX060F010.Name = "lbl013MAX060F010"
        Me.lbl013MAX060F010.Size = New System.Drawing.Size(23, 15)
        Me.lbl013MAX060F010.TabIndex = 0
        Me.lbl013MAX060F010.Text = "～"
        '
        'msk012MAX060F010
        '
        Me.msk012MAX060F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.msk012MAX060F010.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.msk012MAX060F010.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.msk012MAX060F010.Location = New System.Drawing.Point(138, 98)
        Me.msk012MAX060F010.Mask = "9999999999"
        Me.msk012MAX060F010.Name = "msk012MAX060F010"
        Me.msk012MAX060F010.ResetOnSpace = False
        Me.msk012MAX060F010.Size = New System.Drawing.Size(86, 22)
        Me.msk012MAX060F010.TabIndex = 8
        '
        'btn023MAX060F010
        '
        Me.btn023MAX060F010.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn023MAX060F010.Location = New System.Drawing.Point(776, 7)
        Me.btn023MAX060F010.Margin = New System.Windows.Forms.Padding(3, 7, 3, 3)
        Me.btn023MAX060F010.Name = "btn023MAX060F010"
        Me.btn023MAX060F010.Size = New System.Drawing.Size(86, 40)
        Me.btn023MAX060F010.TabIndex = 19
        Me.btn023MAX060F010.TabStop = False
        Me.btn023MAX060F010.Text = "クリア" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(&C)"
        Me.btn023MAX060F010.UseVisualStyleBackColor = True
        '
        'pnl020MAX060F010
        '
        Me.pnl020MAX060F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl020MAX060F010.Controls.Add(Me.btn023MAX060F010)
        Me.pnl020MAX060F010.Controls.Add(Me.btn021MAX060F010)
        Me.pnl020MAX060F010.Controls.Add(Me.btn024MAX060F010)
        Me.pnl020MAX060F010.Controls.Add(Me.btn022MAX060F010)
        Me.pnl020MAX060F010.Location = New System.Drawing.Point(8, 238)
        Me.pnl020MAX060F010.Name = "pnl020MAX060F010"
        Me.pnl020MAX060F010.Size = New System.Drawing.Size(979, 55)
        Me.pnl020MAX060F010.TabIndex = 0
        '
        'btn024MAX060F010
        '
        Me.btn024MAX060F010.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn024MAX060F010.Location = New System.Drawing.Point(873, 7)
        Me.btn024MAX060F010.Margin = New System.Windows.Forms.Padding(3, 7, 3, 3)
        Me.btn024MAX060F010.Name = "btn024MAX060F010"
        Me.btn024MAX060F010.Size = New System.Drawing.Size(85, 40)
        Me.btn024MAX060F010.TabIndex = 0
        Me.btn024MAX060F010.TabStop = False
        Me.btn024MAX060F010.Text = "削除" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F5)"
        Me.btn024MAX060F010.UseVisualStyleBackColor = True
        '
        'c01031MAX060F010
        '
        Me.c01031MAX060F010.DataPropertyName = "SELECTED"
        Me.c01031MAX060F010.FalseValue = "0"
        Me.c01031MAX060F010.HeaderText = ""
        Me.c01031MAX060F010.IndeterminateValue = ""
        Me.c01031MAX060F010.Name = "c01031MAX060F010"
        Me.c01031MAX060F010.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c01031MAX060F010.TrueValue = "1"
        Me.c01031MAX060F010.Width = 30
        '
        'c02032MAX060F010
        '
        Me.c02032MAX060F010.DataPropertyName = "PATIENT_NO"
        Me.c02032MAX060F010.HeaderText = "患者番号"
        Me.c02032MAX060F010.Name = "c02032MAX060F010"
        Me.c02032MAX060F010.ReadOnly = True
        Me.c02032MAX060F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'c03033MAX060F010
        '
        Me.c03033MAX060F010.DataPropertyName = "PATIENT_NM"
        Me.c03033MAX060F010.HeaderText = "氏名"
        Me.c03033MAX060F010.Name = "c03033MAX060F010"
        Me.c03033MAX060F010.ReadOnly = True
        Me.c03033MAX060F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c03033MAX060F010.Width = 150
        '
        'c04034MAX060F010
        '
        Me.c04034MAX060F010.DataPropertyName = "MED_COST_DATE"
        Me.c04034MAX060F010.HeaderText = "日付"
        Me.c04034MAX060F010.Name = "c04034MAX060F010"
        Me.c04034MAX060F010.ReadOnly = True
        Me.c04034MAX060F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'c05035MAX060F010
        '
        Me.c05035MAX060F010.DataPropertyName = "SERIAL_NO"
        Me.c05035MAX060F010.HeaderText = "連番"
        Me.c05035MAX060F010.Name = "c05035MAX060F010"
        Me.c05035MAX060F010.ReadOnly = True
        Me.c05035MAX060F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c05035MAX060F010.Visible = False
        '
        'c06036MAX060F010
        '
        Me.c06036MAX060F010.DataPropertyName = "DEPT_CD"
        Me.c06036MAX060F010.HeaderText = "診療科コード"
        Me.c06036MAX060F010.Name = "c06036MAX060F010"
        Me.c06036MAX060F010.ReadOnly = True
        Me.c06036MAX060F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c06036MAX060F010.Visible = False
        '
        'c07037MAX060F010
        '
        Me.c07037MAX060F010.DataPropertyName = "DEPT_NM"
        Me.c07037MAX060F010.HeaderText = "診療科"
        Me.c07037MAX060F010.Name = "c07037MAX060F010"
        Me.c07037MAX060F010.ReadOnly = True
        Me.c07037MAX060F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c07037MAX060F010.Width = 80
        '
        'c08038MAX060F010
        '
        Me.c08038MAX060F010.DataPropertyName = "MED_COST01"
        DataGridViewCellStyle83.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle83.Format = "N0"
        DataGridViewCellStyle83.NullValue = Nothing
        Me.c08038MAX060F010.DefaultCellStyle = DataGridViewCellStyle83
        Me.c08038MAX060F010.HeaderText = "医療費１"
        Me.c08038MAX060F010.Name = "c08038MAX060F010"
        Me.c08038MAX060F010.ReadOnly = True
        Me.c08038MAX060F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'c09039MAX060F010
        '
        Me.c09039MAX060F010.DataPropertyName = "MED_COST02"
        DataGridViewCellStyle85.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle85.Format = "N0"
        Me.c09039MAX060F010.DefaultCellStyle = DataGridViewCellStyle85
        Me.c09039MAX060F010.HeaderText = "医療費２"
        Me.c09039MAX060F010.Name = "c09039MAX060F010"
        Me.c09039MAX060F010.ReadOnly = True
        Me.c09039MAX060F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'c10040MAX060F010
        '
        Me.c10040MAX060F010.DataPropertyName = "MED_COST03"
        DataGridViewCellStyle86.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle86.Format = "N0"
        Me.c10040MAX060F010.DefaultCellStyle = DataGridViewCellStyle86
        Me.c10040MAX060F010.HeaderText = "医療費３"
        Me.c10040MAX060F010.Name = "c10040MAX060F010"
        Me.c10040MAX060F010.ReadOnly = True
        Me.c10040MAX060F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'c11041MAX060F010
        '
        Me.c11041MAX060F010.DataPropertyName = "MED_COST04"
        DataGridViewCellStyle88.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle88.Format = "N0"
        Me.c11041MAX060F010.DefaultCellStyle = DataGridViewCellStyle88
        Me.c11041MAX060F010.HeaderText = "医療費４"
        Me.c11041MAX060F010.Name = "c11041MAX060F010"
        Me.c11041MAX060F010.ReadOnly = True
        Me.c11041MAX060F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c11041MAX060F010.Visible = False
        '
        'c12042MAX060F010
        '
        Me.c12042MAX060F010.DataPropertyName = "MED_COST05"
        DataGridViewCellStyle84.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle84.Format = "N0"
        Me.c12042MAX060F010.DefaultCellStyle = DataGridViewCellStyle84
        Me.c12042MAX060F010.HeaderText = "医療費５"
        Me.c12042MAX060F010.Name = "c12042MAX060F010"
        Me.c12042MAX060F010.ReadOnly = True
        Me.c12042MAX060F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.c12042MAX060F010.Visible = False
        '
        'c13043MAX060F010
        '
        Me.c13043MAX060F010.DataPropertyName = "MNG_NO"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.c13043MAX060F010.DefaultCellStyle = DataGridViewCellStyle30
        Me.c13043MAX060F010.HeaderText = "管理番号"
        Me.c13043MAX060F010.Name = "c13043MAX060F010"
        Me.c13043MAX060F010.ReadOnly = True
        Me.c13043MAX060F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'c14044MAX060F010
        '
        Me.c14044MAX060F010.DataPropertyName = "DATA_CAPTURE_DT"
        Me.c14044MAX060F010.HeaderText = "取込日"
        Me.c14044MAX060F010.Name = "c14044MAX060F010"
        Me.c14044MAX060F010.ReadOnly = True
        Me.c14044MAX060F010.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'MAX060F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.ClientSize = New System.Drawing.Size(994, 575)
        Me.Controls.Add(Me.pnl001MAX060F010)
        Me.Controls.Add(Me.pnl020MAX060F010)
        Me.Controls.Add(Me.dgv030MAX060F010)
        Me.Controls.Add(Me.lbl025MAX060F010)
        Me.Controls.Add(Me.lbl029MAX060F010)
        Me.Controls.Add(Me.lbl028MAX060F010)
        Me.Controls.Add(Me.lbl027MAX060F010)
        Me.Controls.Add(Me.lbl026MAX060F010)
        Me.KeyPreview = True
        Me.Name = "MAX060F010"
        Me.Text = "医療費明細情報削除"
        Me.Title = "医 療 費 明 細 情 報 削 除"
        Me.Controls.SetChildIndex(Me.lbl026MAX060F010, 0)
        Me.Controls.SetChildIndex(Me.lbl027MAX060F010, 0)
        Me.Controls.SetChildIndex(Me.lbl028MAX060F010, 0)
        Me.Controls.SetChildIndex(Me.lbl029MAX060F010, 0)
        Me.Controls.SetChildIndex(Me.lbl025MAX060F010, 0)
        Me.Controls.SetChildIndex(Me.dgv030MAX060F010, 0)
        Me.Controls.SetChildIndex(Me.pnl020MAX060F010, 0)
        Me.Controls.SetChildIndex(Me.pnl001MAX060F010, 0)
        Me.Controls.SetChildIndex(Me.pnl001MAX000F010, 0)
        Me.pnl001MAX000F010.ResumeLayout(False)
        Me.pnl001MAX000F010.PerformLayout()
        CType(Me.dgv030MAX060F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl001MAX060F010.ResumeLayout(False)
        Me.pnl001MAX060F010.PerformLayout()
        Me.pnl020MAX060F010.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl002MAX060F010 As System.Windows.Forms.Label
    Friend WithEvents btn019MAX060F010 As System.Windows.Forms.Button
    Friend WithEvents num018MAX060F010 As XCM.BT_Number
    Friend WithEvents lbl017MAX060F010 As System.Windows.Forms.Label
    Friend WithEvents num016MAX060F010 As XCM.BT_Number
    Friend WithEvents dte010MAX060F010 As XCM.BT_Date
    Friend WithEvents lbl009MAX060F010 As System.Windows.Forms.Label
    Friend WithEvents dte008MAX060F010 As XCM.BT_Date
    Friend WithEvents dte006MAX060F010 As XCM.BT_Date
    Friend WithEvents lbl005MAX060F010 As System.Windows.Forms.Label
    Friend WithEvents dte004MAX060F010 As XCM.BT_Date
    Friend WithEvents chk015MAX060F010 As XCM.BT_CheckBox
    Friend WithEvents chk011MAX060F010 As XCM.BT_CheckBox
    Friend WithEvents chk007MAX060F010 As XCM.BT_CheckBox
    Friend WithEvents chk003MAX060F010 As XCM.BT_CheckBox
    Friend WithEvents btn022MAX060F010 As System.Windows.Forms.Button
    Friend WithEvents btn021MAX060F010 As System.Windows.Forms.Button
    Friend WithEvents lbl025MAX060F010 As System.Windows.Forms.Label
    Friend WithEvents lbl026MAX060F010 As System.Windows.Forms.Label
    Friend WithEvents lbl027MAX060F010 As System.Windows.Forms.Label
    Friend WithEvents lbl028MAX060F010 As System.Windows.Forms.Label
    Friend WithEvents lbl029MAX060F010 As System.Windows.Forms.Label
    Friend WithEvents pnl001MAX060F010 As System.Windows.Forms.Panel
    Friend WithEvents pnl020MAX060F010 As System.Windows.Forms.Panel
    Friend WithEvents btn024MAX060F010 As System.Windows.Forms.Button
    Friend WithEvents msk014MAX060F010 As XCM.BT_Mask
    Friend WithEvents lbl013MAX060F010 As System.Windows.Forms.Label
    Friend WithEvents msk012MAX060F010 As XCM.BT_Mask
    Friend WithEvents btn023MAX060F010 As System.Windows.Forms.Button
    Friend WithEvents dgv030MAX060F010 As System.Windows.Forms.DataGridView
    Friend WithEvents c01031MAX060F010 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents c02032MAX060F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c03033MAX060F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c04034MAX060F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c05035MAX060F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c06036MAX060F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c07037MAX060F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c08038MAX060F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c09039MAX060F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c10040MAX060F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c11041MAX060F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c12042MAX060F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c13043MAX060F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c14044MAX060F010 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
