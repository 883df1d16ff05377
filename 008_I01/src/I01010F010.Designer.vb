<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class I01010F010
    Inherits PRINELIN.PRINELIN000F010

    'フォームは Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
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
    ' メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    ' Windows フォーム デザイナを使用して変更できます。  
    ' コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.dgv004I01010F010 = New System.Windows.Forms.DataGridView
        Me.c01004I01010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c02004I01010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c03004I01010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c04004I01010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c05004I01010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c06004I01010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c07004I01010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c08004I01010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c09004I01010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c10004I01010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c12004I01010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c13004I01010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c14004I01010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c15004I01010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c16004I01010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c18004I01010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c19004I01010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c21004I01010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c22004I01010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c23004I01010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c24004I01010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c25004I01010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c26004I01010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.c27004I01010F010 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lbl008I01010F010 = New System.Windows.Forms.Label
        Me.lbl009I01010F010 = New System.Windows.Forms.Label
        Me.pnl005I01010F010 = New System.Windows.Forms.Panel
        Me.btn001I01010F010 = New System.Windows.Forms.Button
        Me.lbl002I01010F010 = New System.Windows.Forms.Label
        Me.lbl003I01010F010 = New System.Windows.Forms.Label
        Me.lbl006I01010F010 = New System.Windows.Forms.Label
        Me.lbl007I01010F010 = New System.Windows.Forms.Label
        Me.pnl001PRINELIN000F010.SuspendLayout()
        CType(Me.dgv004I01010F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl005I01010F010.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn006PRINELIN000F010
        '
        Me.btn006PRINELIN000F010.Location = New System.Drawing.Point(1041, -6)
        Me.btn006PRINELIN000F010.Margin = New System.Windows.Forms.Padding(8, 3, 8, 3)
        Me.btn006PRINELIN000F010.TabIndex = 999
        Me.btn006PRINELIN000F010.TabStop = False
        Me.btn006PRINELIN000F010.Text = "詳細"
        Me.btn006PRINELIN000F010.Visible = False
        '
        'btn003PRINELIN000F010
        '
        Me.btn003PRINELIN000F010.Location = New System.Drawing.Point(161, -7)
        Me.btn003PRINELIN000F010.Margin = New System.Windows.Forms.Padding(8, 3, 8, 3)
        '
        'btn004PRINELIN000F010
        '
        Me.btn004PRINELIN000F010.Location = New System.Drawing.Point(257, -7)
        Me.btn004PRINELIN000F010.Margin = New System.Windows.Forms.Padding(8, 3, 8, 3)
        '
        'btn005PRINELIN000F010
        '
        Me.btn005PRINELIN000F010.Location = New System.Drawing.Point(352, -7)
        Me.btn005PRINELIN000F010.Margin = New System.Windows.Forms.Padding(8, 3, 8, 3)
        '
        'btn007PRINELIN000F010
        '
        Me.btn007PRINELIN000F010.CausesValidation = False
        Me.btn007PRINELIN000F010.Location = New System.Drawing.Point(1115, 3)
        Me.btn007PRINELIN000F010.TabIndex = 999
        Me.btn007PRINELIN000F010.TabStop = False
        Me.btn007PRINELIN000F010.Text = "閉じる(F12)"
        '
        'lbl002PRINELIN000F010
        '
        Me.lbl002PRINELIN000F010.Size = New System.Drawing.Size(216, 26)
        Me.lbl002PRINELIN000F010.Text = "日 立 履 歴 参 照"
        '
        'pnl001PRINELIN000F010
        '
        Me.pnl001PRINELIN000F010.Size = New System.Drawing.Size(1233, 35)
        '
        'dgv004I01010F010
        '
        Me.dgv004I01010F010.AllowUserToAddRows = False
        Me.dgv004I01010F010.AllowUserToDeleteRows = False
        Me.dgv004I01010F010.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dgv004I01010F010.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv004I01010F010.ColumnHeadersHeight = 21
        Me.dgv004I01010F010.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv004I01010F010.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c01004I01010F010, Me.c02004I01010F010, Me.c03004I01010F010, Me.c04004I01010F010, Me.c05004I01010F010, Me.c06004I01010F010, Me.c07004I01010F010, Me.c08004I01010F010, Me.c09004I01010F010, Me.c10004I01010F010, Me.c12004I01010F010, Me.c13004I01010F010, Me.c14004I01010F010, Me.c15004I01010F010, Me.c16004I01010F010, Me.c18004I01010F010, Me.c19004I01010F010, Me.c21004I01010F010, Me.c22004I01010F010, Me.c23004I01010F010, Me.c24004I01010F010, Me.c25004I01010F010, Me.c26004I01010F010, Me.c27004I01010F010})
        Me.dgv004I01010F010.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgv004I01010F010.EnableHeadersVisualStyles = False
        Me.dgv004I01010F010.Location = New System.Drawing.Point(2, 75)
        Me.dgv004I01010F010.MultiSelect = False
        Me.dgv004I01010F010.Name = "dgv004I01010F010"
        Me.dgv004I01010F010.ReadOnly = True
        Me.dgv004I01010F010.RowHeadersVisible = False
        Me.dgv004I01010F010.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv004I01010F010.RowTemplate.Height = 21
        Me.dgv004I01010F010.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv004I01010F010.Size = New System.Drawing.Size(1232, 392)
        Me.dgv004I01010F010.StandardTab = True
        Me.dgv004I01010F010.TabIndex = 1
        '
        'c01004I01010F010
        '
        Me.c01004I01010F010.DataPropertyName = "PATIENT_NO"
        Me.c01004I01010F010.HeaderText = "患者番号"
        Me.c01004I01010F010.Name = "c01004I01010F010"
        Me.c01004I01010F010.ReadOnly = True
        Me.c01004I01010F010.ToolTipText = "患者番号"
        Me.c01004I01010F010.Width = 95
        '
        'c02004I01010F010
        '
        Me.c02004I01010F010.DataPropertyName = "履歴通番"
        Me.c02004I01010F010.HeaderText = "履歴通番"
        Me.c02004I01010F010.Name = "c02004I01010F010"
        Me.c02004I01010F010.ReadOnly = True
        Me.c02004I01010F010.ToolTipText = "履歴通番"
        Me.c02004I01010F010.Width = 95
        '
        'c03004I01010F010
        '
        Me.c03004I01010F010.DataPropertyName = "H_選択区分"
        Me.c03004I01010F010.HeaderText = "選択区分"
        Me.c03004I01010F010.Name = "c03004I01010F010"
        Me.c03004I01010F010.ReadOnly = True
        Me.c03004I01010F010.ToolTipText = "選択区分"
        Me.c03004I01010F010.Width = 95
        '
        'c04004I01010F010
        '
        Me.c04004I01010F010.DataPropertyName = "診療科コード"
        Me.c04004I01010F010.HeaderText = "診療科ｺｰﾄﾞ"
        Me.c04004I01010F010.Name = "c04004I01010F010"
        Me.c04004I01010F010.ReadOnly = True
        Me.c04004I01010F010.ToolTipText = "診療科ｺｰﾄﾞ"
        Me.c04004I01010F010.Width = 95
        '
        'c05004I01010F010
        '
        Me.c05004I01010F010.DataPropertyName = "H_診療科"
        Me.c05004I01010F010.HeaderText = "診療科"
        Me.c05004I01010F010.Name = "c05004I01010F010"
        Me.c05004I01010F010.ReadOnly = True
        Me.c05004I01010F010.ToolTipText = "診療科"
        Me.c05004I01010F010.Width = 150
        '
        'c06004I01010F010
        '
        Me.c06004I01010F010.DataPropertyName = "区分"
        Me.c06004I01010F010.HeaderText = "区分"
        Me.c06004I01010F010.Name = "c06004I01010F010"
        Me.c06004I01010F010.ReadOnly = True
        Me.c06004I01010F010.ToolTipText = "区分"
        Me.c06004I01010F010.Width = 65
        '
        'c07004I01010F010
        '
        Me.c07004I01010F010.DataPropertyName = "カルテ番号"
        Me.c07004I01010F010.HeaderText = "ｶﾙﾃ番号"
        Me.c07004I01010F010.Name = "c07004I01010F010"
        Me.c07004I01010F010.ReadOnly = True
        Me.c07004I01010F010.ToolTipText = "ｶﾙﾃ番号"
        Me.c07004I01010F010.Width = 95
        '
        'c08004I01010F010
        '
        Me.c08004I01010F010.DataPropertyName = "H_状態"
        Me.c08004I01010F010.HeaderText = "状態"
        Me.c08004I01010F010.Name = "c08004I01010F010"
        Me.c08004I01010F010.ReadOnly = True
        Me.c08004I01010F010.ToolTipText = "状態号"
        Me.c08004I01010F010.Width = 95
        '
        'c09004I01010F010
        '
        Me.c09004I01010F010.DataPropertyName = "貸出先診療科コード"
        Me.c09004I01010F010.HeaderText = "貸出先診療科ｺｰﾄﾞ"
        Me.c09004I01010F010.Name = "c09004I01010F010"
        Me.c09004I01010F010.ReadOnly = True
        Me.c09004I01010F010.ToolTipText = "貸出先診療科ｺｰﾄﾞ"
        Me.c09004I01010F010.Width = 170
        '
        'c10004I01010F010
        '
        Me.c10004I01010F010.DataPropertyName = "H_貸出先診療科"
        Me.c10004I01010F010.HeaderText = "貸出先診療科"
        Me.c10004I01010F010.Name = "c10004I01010F010"
        Me.c10004I01010F010.ReadOnly = True
        Me.c10004I01010F010.ToolTipText = "貸出先診療科"
        Me.c10004I01010F010.Width = 170
        '
        'c12004I01010F010
        '
        Me.c12004I01010F010.DataPropertyName = "H_貸出先医師"
        Me.c12004I01010F010.HeaderText = "貸出先医師"
        Me.c12004I01010F010.Name = "c12004I01010F010"
        Me.c12004I01010F010.ReadOnly = True
        Me.c12004I01010F010.ToolTipText = "貸出先医師"
        Me.c12004I01010F010.Width = 170
        '
        'c13004I01010F010
        '
        Me.c13004I01010F010.DataPropertyName = "H_目的"
        Me.c13004I01010F010.HeaderText = "目的"
        Me.c13004I01010F010.Name = "c13004I01010F010"
        Me.c13004I01010F010.ReadOnly = True
        Me.c13004I01010F010.ToolTipText = "目的"
        Me.c13004I01010F010.Width = 170
        '
        'c14004I01010F010
        '
        Me.c14004I01010F010.DataPropertyName = "貸出先区分"
        Me.c14004I01010F010.HeaderText = "貸出先区分"
        Me.c14004I01010F010.Name = "c14004I01010F010"
        Me.c14004I01010F010.ReadOnly = True
        Me.c14004I01010F010.ToolTipText = "貸出先区分"
        Me.c14004I01010F010.Width = 120
        '
        'c15004I01010F010
        '
        Me.c15004I01010F010.DataPropertyName = "貸出先コード"
        Me.c15004I01010F010.HeaderText = "貸出先ｺｰﾄﾞ"
        Me.c15004I01010F010.Name = "c15004I01010F010"
        Me.c15004I01010F010.ReadOnly = True
        Me.c15004I01010F010.ToolTipText = "貸出先ｺｰﾄﾞ"
        Me.c15004I01010F010.Width = 120
        '
        'c16004I01010F010
        '
        Me.c16004I01010F010.DataPropertyName = "H_貸出先"
        Me.c16004I01010F010.HeaderText = "貸出先"
        Me.c16004I01010F010.Name = "c16004I01010F010"
        Me.c16004I01010F010.ReadOnly = True
        Me.c16004I01010F010.ToolTipText = "貸出先"
        Me.c16004I01010F010.Width = 170
        '
        'c18004I01010F010
        '
        Me.c18004I01010F010.DataPropertyName = "入出庫日"
        Me.c18004I01010F010.HeaderText = "入出庫日"
        Me.c18004I01010F010.Name = "c18004I01010F010"
        Me.c18004I01010F010.ReadOnly = True
        Me.c18004I01010F010.ToolTipText = "入出庫日"
        Me.c18004I01010F010.Width = 90
        '
        'c19004I01010F010
        '
        Me.c19004I01010F010.DataPropertyName = "入庫場所"
        Me.c19004I01010F010.HeaderText = "入庫場所"
        Me.c19004I01010F010.Name = "c19004I01010F010"
        Me.c19004I01010F010.ReadOnly = True
        Me.c19004I01010F010.ToolTipText = "入庫場所"
        Me.c19004I01010F010.Width = 170
        '
        'c21004I01010F010
        '
        Me.c21004I01010F010.DataPropertyName = "H_更新者"
        Me.c21004I01010F010.HeaderText = "更新者"
        Me.c21004I01010F010.Name = "c21004I01010F010"
        Me.c21004I01010F010.ReadOnly = True
        Me.c21004I01010F010.ToolTipText = "更新者"
        Me.c21004I01010F010.Width = 170
        '
        'c22004I01010F010
        '
        Me.c22004I01010F010.DataPropertyName = "作成日"
        Me.c22004I01010F010.HeaderText = "作成日"
        Me.c22004I01010F010.Name = "c22004I01010F010"
        Me.c22004I01010F010.ReadOnly = True
        Me.c22004I01010F010.ToolTipText = "作成日"
        Me.c22004I01010F010.Width = 95
        '
        'c23004I01010F010
        '
        Me.c23004I01010F010.DataPropertyName = "作成時間"
        Me.c23004I01010F010.HeaderText = "作成時間"
        Me.c23004I01010F010.Name = "c23004I01010F010"
        Me.c23004I01010F010.ReadOnly = True
        Me.c23004I01010F010.ToolTipText = "作成時間"
        Me.c23004I01010F010.Width = 95
        '
        'c24004I01010F010
        '
        Me.c24004I01010F010.DataPropertyName = "更新日"
        Me.c24004I01010F010.HeaderText = "更新日"
        Me.c24004I01010F010.Name = "c24004I01010F010"
        Me.c24004I01010F010.ReadOnly = True
        Me.c24004I01010F010.ToolTipText = "更新日"
        Me.c24004I01010F010.Width = 95
        '
        'c25004I01010F010
        '
        Me.c25004I01010F010.DataPropertyName = "更新時間"
        Me.c25004I01010F010.HeaderText = "更新時間"
        Me.c25004I01010F010.Name = "c25004I01010F010"
        Me.c25004I01010F010.ReadOnly = True
        Me.c25004I01010F010.ToolTipText = "更新時間"
        Me.c25004I01010F010.Width = 95
        '
        'c26004I01010F010
        '
        Me.c26004I01010F010.DataPropertyName = "退院日"
        Me.c26004I01010F010.HeaderText = "退院日"
        Me.c26004I01010F010.Name = "c26004I01010F010"
        Me.c26004I01010F010.ReadOnly = True
        Me.c26004I01010F010.ToolTipText = "退院日"
        Me.c26004I01010F010.Width = 95
        '
        'c27004I01010F010
        '
        Me.c27004I01010F010.DataPropertyName = "H_入外区分"
        Me.c27004I01010F010.HeaderText = "入外区分"
        Me.c27004I01010F010.Name = "c27004I01010F010"
        Me.c27004I01010F010.ReadOnly = True
        Me.c27004I01010F010.ToolTipText = "入外区分"
        Me.c27004I01010F010.Width = 95
        '
        'lbl008I01010F010
        '
        Me.lbl008I01010F010.AutoSize = True
        Me.lbl008I01010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl008I01010F010.Location = New System.Drawing.Point(993, 46)
        Me.lbl008I01010F010.Name = "lbl008I01010F010"
        Me.lbl008I01010F010.Size = New System.Drawing.Size(71, 15)
        Me.lbl008I01010F010.TabIndex = 1016
        Me.lbl008I01010F010.Text = "病歴番号"
        '
        'lbl009I01010F010
        '
        Me.lbl009I01010F010.AutoEllipsis = True
        Me.lbl009I01010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl009I01010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl009I01010F010.Location = New System.Drawing.Point(1065, 43)
        Me.lbl009I01010F010.Name = "lbl009I01010F010"
        Me.lbl009I01010F010.Size = New System.Drawing.Size(168, 21)
        Me.lbl009I01010F010.TabIndex = 1015
        Me.lbl009I01010F010.Text = "１２３４５６７８９０"
        Me.lbl009I01010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnl005I01010F010
        '
        Me.pnl005I01010F010.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl005I01010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnl005I01010F010.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl005I01010F010.Controls.Add(Me.btn001I01010F010)
        Me.pnl005I01010F010.Controls.Add(Me.lbl002I01010F010)
        Me.pnl005I01010F010.Controls.Add(Me.lbl003I01010F010)
        Me.pnl005I01010F010.Controls.Add(Me.lbl006I01010F010)
        Me.pnl005I01010F010.Controls.Add(Me.lbl007I01010F010)
        Me.pnl005I01010F010.Location = New System.Drawing.Point(2, 39)
        Me.pnl005I01010F010.Name = "pnl005I01010F010"
        Me.pnl005I01010F010.Size = New System.Drawing.Size(986, 33)
        Me.pnl005I01010F010.TabIndex = 1014
        '
        'btn001I01010F010
        '
        Me.btn001I01010F010.AutoEllipsis = True
        Me.btn001I01010F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn001I01010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn001I01010F010.Location = New System.Drawing.Point(3, 1)
        Me.btn001I01010F010.Name = "btn001I01010F010"
        Me.btn001I01010F010.Size = New System.Drawing.Size(127, 27)
        Me.btn001I01010F010.TabIndex = 1017
        Me.btn001I01010F010.TabStop = False
        Me.btn001I01010F010.Text = "1000000001"
        Me.btn001I01010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn001I01010F010.UseVisualStyleBackColor = True
        '
        'lbl002I01010F010
        '
        Me.lbl002I01010F010.AutoEllipsis = True
        Me.lbl002I01010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl002I01010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl002I01010F010.Location = New System.Drawing.Point(132, 3)
        Me.lbl002I01010F010.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl002I01010F010.Name = "lbl002I01010F010"
        Me.lbl002I01010F010.Size = New System.Drawing.Size(178, 23)
        Me.lbl002I01010F010.TabIndex = 999
        Me.lbl002I01010F010.Text = "１２３４５６７"
        Me.lbl002I01010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl003I01010F010
        '
        Me.lbl003I01010F010.AutoEllipsis = True
        Me.lbl003I01010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl003I01010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl003I01010F010.Location = New System.Drawing.Point(313, 3)
        Me.lbl003I01010F010.Name = "lbl003I01010F010"
        Me.lbl003I01010F010.Size = New System.Drawing.Size(220, 23)
        Me.lbl003I01010F010.TabIndex = 999
        Me.lbl003I01010F010.Text = "診療録１２３４"
        Me.lbl003I01010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl006I01010F010
        '
        Me.lbl006I01010F010.AutoEllipsis = True
        Me.lbl006I01010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl006I01010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl006I01010F010.Location = New System.Drawing.Point(536, 3)
        Me.lbl006I01010F010.Name = "lbl006I01010F010"
        Me.lbl006I01010F010.Size = New System.Drawing.Size(220, 23)
        Me.lbl006I01010F010.TabIndex = 999
        Me.lbl006I01010F010.Text = "区分３４５６１"
        Me.lbl006I01010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl007I01010F010
        '
        Me.lbl007I01010F010.AutoEllipsis = True
        Me.lbl007I01010F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl007I01010F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl007I01010F010.Location = New System.Drawing.Point(759, 3)
        Me.lbl007I01010F010.Name = "lbl007I01010F010"
        Me.lbl007I01010F010.Size = New System.Drawing.Size(220, 23)
        Me.lbl007I01010F010.TabIndex = 999
        Me.lbl007I01010F010.Text = "区分３４５１２"
        Me.lbl007I01010F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'I01010F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1237, 490)
        Me.Controls.Add(Me.lbl008I01010F010)
        Me.Controls.Add(Me.lbl009I01010F010)
        Me.Controls.Add(Me.pnl005I01010F010)
        Me.Controls.Add(Me.dgv004I01010F010)
        Me.HeaderButtonCount = 1
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "I01010F010"
        Me.Text = "日立履歴参照"
        Me.Title = "日 立 履 歴 参 照"
        Me.Controls.SetChildIndex(Me.pnl001PRINELIN000F010, 0)
        Me.Controls.SetChildIndex(Me.dgv004I01010F010, 0)
        Me.Controls.SetChildIndex(Me.pnl005I01010F010, 0)
        Me.Controls.SetChildIndex(Me.lbl009I01010F010, 0)
        Me.Controls.SetChildIndex(Me.lbl008I01010F010, 0)
        Me.pnl001PRINELIN000F010.ResumeLayout(False)
        Me.pnl001PRINELIN000F010.PerformLayout()
        CType(Me.dgv004I01010F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl005I01010F010.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgv004I01010F010 As System.Windows.Forms.DataGridView

    Friend WithEvents lbl008I01010F010 As System.Windows.Forms.Label
    Friend WithEvents lbl009I01010F010 As System.Windows.Forms.Label
    Friend WithEvents pnl005I01010F010 As System.Windows.Forms.Panel
    Friend WithEvents lbl002I01010F010 As System.Windows.Forms.Label
    Friend WithEvents lbl003I01010F010 As System.Windows.Forms.Label
    Friend WithEvents lbl006I01010F010 As System.Windows.Forms.Label
    Friend WithEvents lbl007I01010F010 As System.Windows.Forms.Label
    Friend WithEvents btn001I01010F010 As System.Windows.Forms.Button
    Friend WithEvents c01004I01010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c02004I01010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c03004I01010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c04004I01010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c05004I01010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c06004I01010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c07004I01010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c08004I01010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c09004I01010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c10004I01010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c12004I01010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c13004I01010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c14004I01010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c15004I01010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c16004I01010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c18004I01010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c19004I01010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c21004I01010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c22004I01010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c23004I01010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c24004I01010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c25004I01010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c26004I01010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c27004I01010F010 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
