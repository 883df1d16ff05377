<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PRINELIN010F080
    Inherits PRINELIN.PRINELIN000F010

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
        Me.grp009PRINELIN010F080 = New System.Windows.Forms.GroupBox
        Me.chk042PRINELIN010F080 = New XCM.BT_CheckBox
        Me.chk036PRINELIN010F080 = New XCM.BT_CheckBox
        Me.lbl021PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl013PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl029PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl010PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl011PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl012PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl014PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl028PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl020PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl022PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl030PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl038PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl032PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl024PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl016PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl040PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl034PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl026PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl018PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl043PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl037PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl031PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl044PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl039PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl033PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl023PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl015PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl025PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl019PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl041PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl035PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl027PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl017PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl048PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl050PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl051PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl053PRINELIN010F080 = New System.Windows.Forms.Label
        Me.dte047PRINELIN010F080 = New XCM.BT_Date
        Me.lbl046PRINELIN010F080 = New System.Windows.Forms.Label
        Me.grp045PRINELIN010F080 = New System.Windows.Forms.GroupBox
        Me.lbl049PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl052PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl007PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl008PRINELIN010F080 = New System.Windows.Forms.Label
        Me.pnl001PRINELIN010F080 = New System.Windows.Forms.Panel
        Me.btn002PRINELIN010F080 = New System.Windows.Forms.Button
        Me.lbl003PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl004PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl005PRINELIN010F080 = New System.Windows.Forms.Label
        Me.lbl006PRINELIN010F080 = New System.Windows.Forms.Label
        Me.pnl001PRINELIN000F010.SuspendLayout()
        Me.grp009PRINELIN010F080.SuspendLayout()
        Me.grp045PRINELIN010F080.SuspendLayout()
        Me.pnl001PRINELIN010F080.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn006PRINELIN000F010
        '
        Me.btn006PRINELIN000F010.Location = New System.Drawing.Point(951, 7)
        Me.btn006PRINELIN000F010.Margin = New System.Windows.Forms.Padding(3)
        Me.btn006PRINELIN000F010.TabIndex = 999
        Me.btn006PRINELIN000F010.TabStop = False
        Me.btn006PRINELIN000F010.Text = "更新" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F7)"
        '
        'btn003PRINELIN000F010
        '
        Me.btn003PRINELIN000F010.Location = New System.Drawing.Point(62, 3)
        Me.btn003PRINELIN000F010.Margin = New System.Windows.Forms.Padding(8, 3, 8, 3)
        '
        'btn004PRINELIN000F010
        '
        Me.btn004PRINELIN000F010.CausesValidation = False
        Me.btn004PRINELIN000F010.Location = New System.Drawing.Point(769, 7)
        Me.btn004PRINELIN000F010.Margin = New System.Windows.Forms.Padding(3)
        Me.btn004PRINELIN000F010.TabIndex = 999
        Me.btn004PRINELIN000F010.TabStop = False
        Me.btn004PRINELIN000F010.Text = "返却取消"
        '
        'btn005PRINELIN000F010
        '
        Me.btn005PRINELIN000F010.CausesValidation = False
        Me.btn005PRINELIN000F010.Location = New System.Drawing.Point(860, 7)
        Me.btn005PRINELIN000F010.Margin = New System.Windows.Forms.Padding(3)
        Me.btn005PRINELIN000F010.TabIndex = 999
        Me.btn005PRINELIN000F010.TabStop = False
        Me.btn005PRINELIN000F010.Text = "削除" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F5)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'btn007PRINELIN000F010
        '
        Me.btn007PRINELIN000F010.CausesValidation = False
        Me.btn007PRINELIN000F010.Location = New System.Drawing.Point(1042, 7)
        Me.btn007PRINELIN000F010.TabIndex = 999
        Me.btn007PRINELIN000F010.TabStop = False
        Me.btn007PRINELIN000F010.Text = "閉じる" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F12)"
        '
        'lbl002PRINELIN000F010
        '
        Me.lbl002PRINELIN000F010.Margin = New System.Windows.Forms.Padding(9, 0, 9, 0)
        Me.lbl002PRINELIN000F010.Size = New System.Drawing.Size(193, 35)
        Me.lbl002PRINELIN000F010.Text = "貸 出 情 報"
        '
        'pnl001PRINELIN000F010
        '
        Me.pnl001PRINELIN000F010.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnl001PRINELIN000F010.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl001PRINELIN000F010.Location = New System.Drawing.Point(2, 2)
        Me.pnl001PRINELIN000F010.Size = New System.Drawing.Size(1134, 55)
        '
        'grp009PRINELIN010F080
        '
        Me.grp009PRINELIN010F080.Controls.Add(Me.chk042PRINELIN010F080)
        Me.grp009PRINELIN010F080.Controls.Add(Me.chk036PRINELIN010F080)
        Me.grp009PRINELIN010F080.Controls.Add(Me.lbl021PRINELIN010F080)
        Me.grp009PRINELIN010F080.Controls.Add(Me.lbl013PRINELIN010F080)
        Me.grp009PRINELIN010F080.Controls.Add(Me.lbl029PRINELIN010F080)
        Me.grp009PRINELIN010F080.Controls.Add(Me.lbl010PRINELIN010F080)
        Me.grp009PRINELIN010F080.Controls.Add(Me.lbl011PRINELIN010F080)
        Me.grp009PRINELIN010F080.Controls.Add(Me.lbl012PRINELIN010F080)
        Me.grp009PRINELIN010F080.Controls.Add(Me.lbl014PRINELIN010F080)
        Me.grp009PRINELIN010F080.Controls.Add(Me.lbl028PRINELIN010F080)
        Me.grp009PRINELIN010F080.Controls.Add(Me.lbl020PRINELIN010F080)
        Me.grp009PRINELIN010F080.Controls.Add(Me.lbl022PRINELIN010F080)
        Me.grp009PRINELIN010F080.Controls.Add(Me.lbl030PRINELIN010F080)
        Me.grp009PRINELIN010F080.Controls.Add(Me.lbl038PRINELIN010F080)
        Me.grp009PRINELIN010F080.Controls.Add(Me.lbl032PRINELIN010F080)
        Me.grp009PRINELIN010F080.Controls.Add(Me.lbl024PRINELIN010F080)
        Me.grp009PRINELIN010F080.Controls.Add(Me.lbl016PRINELIN010F080)
        Me.grp009PRINELIN010F080.Controls.Add(Me.lbl040PRINELIN010F080)
        Me.grp009PRINELIN010F080.Controls.Add(Me.lbl034PRINELIN010F080)
        Me.grp009PRINELIN010F080.Controls.Add(Me.lbl026PRINELIN010F080)
        Me.grp009PRINELIN010F080.Controls.Add(Me.lbl018PRINELIN010F080)
        Me.grp009PRINELIN010F080.Controls.Add(Me.lbl043PRINELIN010F080)
        Me.grp009PRINELIN010F080.Controls.Add(Me.lbl037PRINELIN010F080)
        Me.grp009PRINELIN010F080.Controls.Add(Me.lbl031PRINELIN010F080)
        Me.grp009PRINELIN010F080.Controls.Add(Me.lbl044PRINELIN010F080)
        Me.grp009PRINELIN010F080.Controls.Add(Me.lbl039PRINELIN010F080)
        Me.grp009PRINELIN010F080.Controls.Add(Me.lbl033PRINELIN010F080)
        Me.grp009PRINELIN010F080.Controls.Add(Me.lbl023PRINELIN010F080)
        Me.grp009PRINELIN010F080.Controls.Add(Me.lbl015PRINELIN010F080)
        Me.grp009PRINELIN010F080.Controls.Add(Me.lbl025PRINELIN010F080)
        Me.grp009PRINELIN010F080.Controls.Add(Me.lbl019PRINELIN010F080)
        Me.grp009PRINELIN010F080.Controls.Add(Me.lbl041PRINELIN010F080)
        Me.grp009PRINELIN010F080.Controls.Add(Me.lbl035PRINELIN010F080)
        Me.grp009PRINELIN010F080.Controls.Add(Me.lbl027PRINELIN010F080)
        Me.grp009PRINELIN010F080.Controls.Add(Me.lbl017PRINELIN010F080)
        Me.grp009PRINELIN010F080.Location = New System.Drawing.Point(3, 97)
        Me.grp009PRINELIN010F080.Name = "grp009PRINELIN010F080"
        Me.grp009PRINELIN010F080.Size = New System.Drawing.Size(1133, 171)
        Me.grp009PRINELIN010F080.TabIndex = 999
        Me.grp009PRINELIN010F080.TabStop = False
        '
        'chk042PRINELIN010F080
        '
        Me.chk042PRINELIN010F080.AutoCheck = False
        Me.chk042PRINELIN010F080.CanInput = False
        Me.chk042PRINELIN010F080.LinkControls = New String() {"", ""}
        Me.chk042PRINELIN010F080.Location = New System.Drawing.Point(724, 118)
        Me.chk042PRINELIN010F080.Name = "chk042PRINELIN010F080"
        Me.chk042PRINELIN010F080.Size = New System.Drawing.Size(113, 18)
        Me.chk042PRINELIN010F080.TabIndex = 999
        Me.chk042PRINELIN010F080.TabStop = False
        Me.chk042PRINELIN010F080.Text = "チェック２"
        Me.chk042PRINELIN010F080.UseVisualStyleBackColor = True
        '
        'chk036PRINELIN010F080
        '
        Me.chk036PRINELIN010F080.AutoCheck = False
        Me.chk036PRINELIN010F080.CanInput = False
        Me.chk036PRINELIN010F080.LinkControls = New String() {"", ""}
        Me.chk036PRINELIN010F080.Location = New System.Drawing.Point(724, 92)
        Me.chk036PRINELIN010F080.Name = "chk036PRINELIN010F080"
        Me.chk036PRINELIN010F080.Size = New System.Drawing.Size(113, 18)
        Me.chk036PRINELIN010F080.TabIndex = 999
        Me.chk036PRINELIN010F080.TabStop = False
        Me.chk036PRINELIN010F080.Text = "チェック１"
        Me.chk036PRINELIN010F080.UseVisualStyleBackColor = True
        '
        'lbl021PRINELIN010F080
        '
        Me.lbl021PRINELIN010F080.AutoEllipsis = True
        Me.lbl021PRINELIN010F080.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl021PRINELIN010F080.Location = New System.Drawing.Point(826, 38)
        Me.lbl021PRINELIN010F080.Name = "lbl021PRINELIN010F080"
        Me.lbl021PRINELIN010F080.Size = New System.Drawing.Size(72, 23)
        Me.lbl021PRINELIN010F080.TabIndex = 1006
        Me.lbl021PRINELIN010F080.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl013PRINELIN010F080
        '
        Me.lbl013PRINELIN010F080.AutoEllipsis = True
        Me.lbl013PRINELIN010F080.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl013PRINELIN010F080.Location = New System.Drawing.Point(826, 12)
        Me.lbl013PRINELIN010F080.Name = "lbl013PRINELIN010F080"
        Me.lbl013PRINELIN010F080.Size = New System.Drawing.Size(72, 23)
        Me.lbl013PRINELIN010F080.TabIndex = 1005
        Me.lbl013PRINELIN010F080.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl029PRINELIN010F080
        '
        Me.lbl029PRINELIN010F080.AutoEllipsis = True
        Me.lbl029PRINELIN010F080.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl029PRINELIN010F080.Location = New System.Drawing.Point(826, 64)
        Me.lbl029PRINELIN010F080.Name = "lbl029PRINELIN010F080"
        Me.lbl029PRINELIN010F080.Size = New System.Drawing.Size(72, 23)
        Me.lbl029PRINELIN010F080.TabIndex = 1004
        Me.lbl029PRINELIN010F080.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl010PRINELIN010F080
        '
        Me.lbl010PRINELIN010F080.AutoSize = True
        Me.lbl010PRINELIN010F080.Location = New System.Drawing.Point(55, 16)
        Me.lbl010PRINELIN010F080.Name = "lbl010PRINELIN010F080"
        Me.lbl010PRINELIN010F080.Size = New System.Drawing.Size(71, 15)
        Me.lbl010PRINELIN010F080.TabIndex = 1003
        Me.lbl010PRINELIN010F080.Text = "伝票番号"
        '
        'lbl011PRINELIN010F080
        '
        Me.lbl011PRINELIN010F080.AutoEllipsis = True
        Me.lbl011PRINELIN010F080.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl011PRINELIN010F080.Location = New System.Drawing.Point(148, 12)
        Me.lbl011PRINELIN010F080.Name = "lbl011PRINELIN010F080"
        Me.lbl011PRINELIN010F080.Size = New System.Drawing.Size(90, 23)
        Me.lbl011PRINELIN010F080.TabIndex = 1002
        Me.lbl011PRINELIN010F080.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl012PRINELIN010F080
        '
        Me.lbl012PRINELIN010F080.AutoSize = True
        Me.lbl012PRINELIN010F080.Location = New System.Drawing.Point(722, 16)
        Me.lbl012PRINELIN010F080.Name = "lbl012PRINELIN010F080"
        Me.lbl012PRINELIN010F080.Size = New System.Drawing.Size(87, 15)
        Me.lbl012PRINELIN010F080.TabIndex = 999
        Me.lbl012PRINELIN010F080.Text = "貸出取扱者"
        '
        'lbl014PRINELIN010F080
        '
        Me.lbl014PRINELIN010F080.AutoEllipsis = True
        Me.lbl014PRINELIN010F080.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl014PRINELIN010F080.Location = New System.Drawing.Point(901, 12)
        Me.lbl014PRINELIN010F080.Name = "lbl014PRINELIN010F080"
        Me.lbl014PRINELIN010F080.Size = New System.Drawing.Size(167, 23)
        Me.lbl014PRINELIN010F080.TabIndex = 999
        Me.lbl014PRINELIN010F080.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl028PRINELIN010F080
        '
        Me.lbl028PRINELIN010F080.AutoSize = True
        Me.lbl028PRINELIN010F080.Location = New System.Drawing.Point(722, 68)
        Me.lbl028PRINELIN010F080.Name = "lbl028PRINELIN010F080"
        Me.lbl028PRINELIN010F080.Size = New System.Drawing.Size(55, 15)
        Me.lbl028PRINELIN010F080.TabIndex = 999
        Me.lbl028PRINELIN010F080.Text = "帯出者"
        '
        'lbl020PRINELIN010F080
        '
        Me.lbl020PRINELIN010F080.AutoSize = True
        Me.lbl020PRINELIN010F080.Location = New System.Drawing.Point(722, 42)
        Me.lbl020PRINELIN010F080.Name = "lbl020PRINELIN010F080"
        Me.lbl020PRINELIN010F080.Size = New System.Drawing.Size(55, 15)
        Me.lbl020PRINELIN010F080.TabIndex = 999
        Me.lbl020PRINELIN010F080.Text = "借用者"
        '
        'lbl022PRINELIN010F080
        '
        Me.lbl022PRINELIN010F080.AutoEllipsis = True
        Me.lbl022PRINELIN010F080.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl022PRINELIN010F080.Location = New System.Drawing.Point(901, 38)
        Me.lbl022PRINELIN010F080.Name = "lbl022PRINELIN010F080"
        Me.lbl022PRINELIN010F080.Size = New System.Drawing.Size(167, 23)
        Me.lbl022PRINELIN010F080.TabIndex = 999
        Me.lbl022PRINELIN010F080.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl030PRINELIN010F080
        '
        Me.lbl030PRINELIN010F080.AutoEllipsis = True
        Me.lbl030PRINELIN010F080.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl030PRINELIN010F080.Location = New System.Drawing.Point(901, 64)
        Me.lbl030PRINELIN010F080.Name = "lbl030PRINELIN010F080"
        Me.lbl030PRINELIN010F080.Size = New System.Drawing.Size(167, 23)
        Me.lbl030PRINELIN010F080.TabIndex = 999
        Me.lbl030PRINELIN010F080.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl038PRINELIN010F080
        '
        Me.lbl038PRINELIN010F080.AutoEllipsis = True
        Me.lbl038PRINELIN010F080.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl038PRINELIN010F080.Location = New System.Drawing.Point(148, 116)
        Me.lbl038PRINELIN010F080.Name = "lbl038PRINELIN010F080"
        Me.lbl038PRINELIN010F080.Size = New System.Drawing.Size(31, 23)
        Me.lbl038PRINELIN010F080.TabIndex = 999
        Me.lbl038PRINELIN010F080.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl032PRINELIN010F080
        '
        Me.lbl032PRINELIN010F080.AutoEllipsis = True
        Me.lbl032PRINELIN010F080.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl032PRINELIN010F080.Location = New System.Drawing.Point(148, 90)
        Me.lbl032PRINELIN010F080.Name = "lbl032PRINELIN010F080"
        Me.lbl032PRINELIN010F080.Size = New System.Drawing.Size(31, 23)
        Me.lbl032PRINELIN010F080.TabIndex = 999
        Me.lbl032PRINELIN010F080.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl024PRINELIN010F080
        '
        Me.lbl024PRINELIN010F080.AutoEllipsis = True
        Me.lbl024PRINELIN010F080.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl024PRINELIN010F080.Location = New System.Drawing.Point(148, 64)
        Me.lbl024PRINELIN010F080.Name = "lbl024PRINELIN010F080"
        Me.lbl024PRINELIN010F080.Size = New System.Drawing.Size(31, 23)
        Me.lbl024PRINELIN010F080.TabIndex = 999
        Me.lbl024PRINELIN010F080.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl016PRINELIN010F080
        '
        Me.lbl016PRINELIN010F080.AutoEllipsis = True
        Me.lbl016PRINELIN010F080.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl016PRINELIN010F080.Location = New System.Drawing.Point(148, 38)
        Me.lbl016PRINELIN010F080.Name = "lbl016PRINELIN010F080"
        Me.lbl016PRINELIN010F080.Size = New System.Drawing.Size(31, 23)
        Me.lbl016PRINELIN010F080.TabIndex = 999
        Me.lbl016PRINELIN010F080.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl040PRINELIN010F080
        '
        Me.lbl040PRINELIN010F080.AutoSize = True
        Me.lbl040PRINELIN010F080.Location = New System.Drawing.Point(404, 120)
        Me.lbl040PRINELIN010F080.Name = "lbl040PRINELIN010F080"
        Me.lbl040PRINELIN010F080.Size = New System.Drawing.Size(87, 15)
        Me.lbl040PRINELIN010F080.TabIndex = 999
        Me.lbl040PRINELIN010F080.Text = "テキスト２"
        '
        'lbl034PRINELIN010F080
        '
        Me.lbl034PRINELIN010F080.AutoSize = True
        Me.lbl034PRINELIN010F080.Location = New System.Drawing.Point(404, 94)
        Me.lbl034PRINELIN010F080.Name = "lbl034PRINELIN010F080"
        Me.lbl034PRINELIN010F080.Size = New System.Drawing.Size(87, 15)
        Me.lbl034PRINELIN010F080.TabIndex = 999
        Me.lbl034PRINELIN010F080.Text = "１２３４５"
        '
        'lbl026PRINELIN010F080
        '
        Me.lbl026PRINELIN010F080.AutoSize = True
        Me.lbl026PRINELIN010F080.Location = New System.Drawing.Point(404, 68)
        Me.lbl026PRINELIN010F080.Name = "lbl026PRINELIN010F080"
        Me.lbl026PRINELIN010F080.Size = New System.Drawing.Size(87, 15)
        Me.lbl026PRINELIN010F080.TabIndex = 999
        Me.lbl026PRINELIN010F080.Text = "返却予定日"
        '
        'lbl018PRINELIN010F080
        '
        Me.lbl018PRINELIN010F080.AutoSize = True
        Me.lbl018PRINELIN010F080.Location = New System.Drawing.Point(404, 42)
        Me.lbl018PRINELIN010F080.Name = "lbl018PRINELIN010F080"
        Me.lbl018PRINELIN010F080.Size = New System.Drawing.Size(55, 15)
        Me.lbl018PRINELIN010F080.TabIndex = 999
        Me.lbl018PRINELIN010F080.Text = "貸出日"
        '
        'lbl043PRINELIN010F080
        '
        Me.lbl043PRINELIN010F080.AutoSize = True
        Me.lbl043PRINELIN010F080.Location = New System.Drawing.Point(55, 146)
        Me.lbl043PRINELIN010F080.Name = "lbl043PRINELIN010F080"
        Me.lbl043PRINELIN010F080.Size = New System.Drawing.Size(71, 15)
        Me.lbl043PRINELIN010F080.TabIndex = 999
        Me.lbl043PRINELIN010F080.Text = "コメント"
        '
        'lbl037PRINELIN010F080
        '
        Me.lbl037PRINELIN010F080.AutoSize = True
        Me.lbl037PRINELIN010F080.Location = New System.Drawing.Point(55, 120)
        Me.lbl037PRINELIN010F080.Name = "lbl037PRINELIN010F080"
        Me.lbl037PRINELIN010F080.Size = New System.Drawing.Size(71, 15)
        Me.lbl037PRINELIN010F080.TabIndex = 999
        Me.lbl037PRINELIN010F080.Text = "コンボ２"
        '
        'lbl031PRINELIN010F080
        '
        Me.lbl031PRINELIN010F080.AutoSize = True
        Me.lbl031PRINELIN010F080.Location = New System.Drawing.Point(55, 94)
        Me.lbl031PRINELIN010F080.Name = "lbl031PRINELIN010F080"
        Me.lbl031PRINELIN010F080.Size = New System.Drawing.Size(87, 15)
        Me.lbl031PRINELIN010F080.TabIndex = 999
        Me.lbl031PRINELIN010F080.Text = "１２３４５"
        '
        'lbl044PRINELIN010F080
        '
        Me.lbl044PRINELIN010F080.AutoEllipsis = True
        Me.lbl044PRINELIN010F080.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl044PRINELIN010F080.Location = New System.Drawing.Point(148, 142)
        Me.lbl044PRINELIN010F080.Name = "lbl044PRINELIN010F080"
        Me.lbl044PRINELIN010F080.Size = New System.Drawing.Size(930, 23)
        Me.lbl044PRINELIN010F080.TabIndex = 999
        Me.lbl044PRINELIN010F080.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl039PRINELIN010F080
        '
        Me.lbl039PRINELIN010F080.AutoEllipsis = True
        Me.lbl039PRINELIN010F080.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl039PRINELIN010F080.Location = New System.Drawing.Point(182, 116)
        Me.lbl039PRINELIN010F080.Name = "lbl039PRINELIN010F080"
        Me.lbl039PRINELIN010F080.Size = New System.Drawing.Size(167, 23)
        Me.lbl039PRINELIN010F080.TabIndex = 999
        Me.lbl039PRINELIN010F080.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl033PRINELIN010F080
        '
        Me.lbl033PRINELIN010F080.AutoEllipsis = True
        Me.lbl033PRINELIN010F080.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl033PRINELIN010F080.Location = New System.Drawing.Point(182, 90)
        Me.lbl033PRINELIN010F080.Name = "lbl033PRINELIN010F080"
        Me.lbl033PRINELIN010F080.Size = New System.Drawing.Size(167, 23)
        Me.lbl033PRINELIN010F080.TabIndex = 999
        Me.lbl033PRINELIN010F080.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl023PRINELIN010F080
        '
        Me.lbl023PRINELIN010F080.AutoSize = True
        Me.lbl023PRINELIN010F080.Location = New System.Drawing.Point(55, 68)
        Me.lbl023PRINELIN010F080.Name = "lbl023PRINELIN010F080"
        Me.lbl023PRINELIN010F080.Size = New System.Drawing.Size(71, 15)
        Me.lbl023PRINELIN010F080.TabIndex = 999
        Me.lbl023PRINELIN010F080.Text = "貸出場所"
        '
        'lbl015PRINELIN010F080
        '
        Me.lbl015PRINELIN010F080.AutoSize = True
        Me.lbl015PRINELIN010F080.Location = New System.Drawing.Point(55, 42)
        Me.lbl015PRINELIN010F080.Name = "lbl015PRINELIN010F080"
        Me.lbl015PRINELIN010F080.Size = New System.Drawing.Size(71, 15)
        Me.lbl015PRINELIN010F080.TabIndex = 999
        Me.lbl015PRINELIN010F080.Text = "貸出目的"
        '
        'lbl025PRINELIN010F080
        '
        Me.lbl025PRINELIN010F080.AutoEllipsis = True
        Me.lbl025PRINELIN010F080.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl025PRINELIN010F080.Location = New System.Drawing.Point(182, 64)
        Me.lbl025PRINELIN010F080.Name = "lbl025PRINELIN010F080"
        Me.lbl025PRINELIN010F080.Size = New System.Drawing.Size(167, 23)
        Me.lbl025PRINELIN010F080.TabIndex = 999
        Me.lbl025PRINELIN010F080.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl019PRINELIN010F080
        '
        Me.lbl019PRINELIN010F080.AutoEllipsis = True
        Me.lbl019PRINELIN010F080.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl019PRINELIN010F080.Location = New System.Drawing.Point(497, 38)
        Me.lbl019PRINELIN010F080.Name = "lbl019PRINELIN010F080"
        Me.lbl019PRINELIN010F080.Size = New System.Drawing.Size(90, 23)
        Me.lbl019PRINELIN010F080.TabIndex = 999
        Me.lbl019PRINELIN010F080.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl041PRINELIN010F080
        '
        Me.lbl041PRINELIN010F080.AutoEllipsis = True
        Me.lbl041PRINELIN010F080.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl041PRINELIN010F080.Location = New System.Drawing.Point(497, 116)
        Me.lbl041PRINELIN010F080.Name = "lbl041PRINELIN010F080"
        Me.lbl041PRINELIN010F080.Size = New System.Drawing.Size(167, 23)
        Me.lbl041PRINELIN010F080.TabIndex = 999
        Me.lbl041PRINELIN010F080.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl035PRINELIN010F080
        '
        Me.lbl035PRINELIN010F080.AutoEllipsis = True
        Me.lbl035PRINELIN010F080.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl035PRINELIN010F080.Location = New System.Drawing.Point(497, 90)
        Me.lbl035PRINELIN010F080.Name = "lbl035PRINELIN010F080"
        Me.lbl035PRINELIN010F080.Size = New System.Drawing.Size(167, 23)
        Me.lbl035PRINELIN010F080.TabIndex = 999
        Me.lbl035PRINELIN010F080.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl027PRINELIN010F080
        '
        Me.lbl027PRINELIN010F080.AutoEllipsis = True
        Me.lbl027PRINELIN010F080.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl027PRINELIN010F080.Location = New System.Drawing.Point(497, 64)
        Me.lbl027PRINELIN010F080.Name = "lbl027PRINELIN010F080"
        Me.lbl027PRINELIN010F080.Size = New System.Drawing.Size(90, 23)
        Me.lbl027PRINELIN010F080.TabIndex = 999
        Me.lbl027PRINELIN010F080.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl017PRINELIN010F080
        '
        Me.lbl017PRINELIN010F080.AutoEllipsis = True
        Me.lbl017PRINELIN010F080.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl017PRINELIN010F080.Location = New System.Drawing.Point(182, 38)
        Me.lbl017PRINELIN010F080.Name = "lbl017PRINELIN010F080"
        Me.lbl017PRINELIN010F080.Size = New System.Drawing.Size(167, 23)
        Me.lbl017PRINELIN010F080.TabIndex = 999
        Me.lbl017PRINELIN010F080.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl048PRINELIN010F080
        '
        Me.lbl048PRINELIN010F080.AutoSize = True
        Me.lbl048PRINELIN010F080.Location = New System.Drawing.Point(336, 16)
        Me.lbl048PRINELIN010F080.Margin = New System.Windows.Forms.Padding(1, 0, 3, 0)
        Me.lbl048PRINELIN010F080.Name = "lbl048PRINELIN010F080"
        Me.lbl048PRINELIN010F080.Size = New System.Drawing.Size(55, 15)
        Me.lbl048PRINELIN010F080.TabIndex = 1001
        Me.lbl048PRINELIN010F080.Text = "返却者"
        '
        'lbl050PRINELIN010F080
        '
        Me.lbl050PRINELIN010F080.AutoEllipsis = True
        Me.lbl050PRINELIN010F080.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl050PRINELIN010F080.Location = New System.Drawing.Point(472, 12)
        Me.lbl050PRINELIN010F080.Name = "lbl050PRINELIN010F080"
        Me.lbl050PRINELIN010F080.Size = New System.Drawing.Size(167, 23)
        Me.lbl050PRINELIN010F080.TabIndex = 1000
        Me.lbl050PRINELIN010F080.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl051PRINELIN010F080
        '
        Me.lbl051PRINELIN010F080.AutoSize = True
        Me.lbl051PRINELIN010F080.Location = New System.Drawing.Point(720, 16)
        Me.lbl051PRINELIN010F080.Margin = New System.Windows.Forms.Padding(1, 0, 3, 0)
        Me.lbl051PRINELIN010F080.Name = "lbl051PRINELIN010F080"
        Me.lbl051PRINELIN010F080.Size = New System.Drawing.Size(87, 15)
        Me.lbl051PRINELIN010F080.TabIndex = 999
        Me.lbl051PRINELIN010F080.Text = "返却取扱者"
        '
        'lbl053PRINELIN010F080
        '
        Me.lbl053PRINELIN010F080.AutoEllipsis = True
        Me.lbl053PRINELIN010F080.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl053PRINELIN010F080.Location = New System.Drawing.Point(888, 12)
        Me.lbl053PRINELIN010F080.Name = "lbl053PRINELIN010F080"
        Me.lbl053PRINELIN010F080.Size = New System.Drawing.Size(167, 23)
        Me.lbl053PRINELIN010F080.TabIndex = 999
        Me.lbl053PRINELIN010F080.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dte047PRINELIN010F080
        '
        Me.dte047PRINELIN010F080.DateStyle = XCM.BT_Date.Enum_DateStyle.ShortDateYMD
        Me.dte047PRINELIN010F080.DateValue = New Date(CType(0, Long))
        Me.dte047PRINELIN010F080.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dte047PRINELIN010F080.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.dte047PRINELIN010F080.Location = New System.Drawing.Point(142, 11)
        Me.dte047PRINELIN010F080.Name = "dte047PRINELIN010F080"
        Me.dte047PRINELIN010F080.Size = New System.Drawing.Size(113, 24)
        Me.dte047PRINELIN010F080.TabIndex = 1
        '
        'lbl046PRINELIN010F080
        '
        Me.lbl046PRINELIN010F080.AutoSize = True
        Me.lbl046PRINELIN010F080.ForeColor = System.Drawing.Color.Blue
        Me.lbl046PRINELIN010F080.Location = New System.Drawing.Point(81, 16)
        Me.lbl046PRINELIN010F080.Name = "lbl046PRINELIN010F080"
        Me.lbl046PRINELIN010F080.Size = New System.Drawing.Size(55, 15)
        Me.lbl046PRINELIN010F080.TabIndex = 999
        Me.lbl046PRINELIN010F080.Text = "返却日"
        '
        'grp045PRINELIN010F080
        '
        Me.grp045PRINELIN010F080.Controls.Add(Me.lbl049PRINELIN010F080)
        Me.grp045PRINELIN010F080.Controls.Add(Me.lbl052PRINELIN010F080)
        Me.grp045PRINELIN010F080.Controls.Add(Me.lbl046PRINELIN010F080)
        Me.grp045PRINELIN010F080.Controls.Add(Me.dte047PRINELIN010F080)
        Me.grp045PRINELIN010F080.Controls.Add(Me.lbl051PRINELIN010F080)
        Me.grp045PRINELIN010F080.Controls.Add(Me.lbl048PRINELIN010F080)
        Me.grp045PRINELIN010F080.Controls.Add(Me.lbl050PRINELIN010F080)
        Me.grp045PRINELIN010F080.Controls.Add(Me.lbl053PRINELIN010F080)
        Me.grp045PRINELIN010F080.Location = New System.Drawing.Point(3, 262)
        Me.grp045PRINELIN010F080.Name = "grp045PRINELIN010F080"
        Me.grp045PRINELIN010F080.Size = New System.Drawing.Size(1133, 40)
        Me.grp045PRINELIN010F080.TabIndex = 1000
        Me.grp045PRINELIN010F080.TabStop = False
        '
        'lbl049PRINELIN010F080
        '
        Me.lbl049PRINELIN010F080.AutoEllipsis = True
        Me.lbl049PRINELIN010F080.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl049PRINELIN010F080.Location = New System.Drawing.Point(397, 12)
        Me.lbl049PRINELIN010F080.Name = "lbl049PRINELIN010F080"
        Me.lbl049PRINELIN010F080.Size = New System.Drawing.Size(72, 23)
        Me.lbl049PRINELIN010F080.TabIndex = 1007
        Me.lbl049PRINELIN010F080.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl052PRINELIN010F080
        '
        Me.lbl052PRINELIN010F080.AutoEllipsis = True
        Me.lbl052PRINELIN010F080.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl052PRINELIN010F080.Location = New System.Drawing.Point(813, 12)
        Me.lbl052PRINELIN010F080.Name = "lbl052PRINELIN010F080"
        Me.lbl052PRINELIN010F080.Size = New System.Drawing.Size(72, 23)
        Me.lbl052PRINELIN010F080.TabIndex = 1007
        Me.lbl052PRINELIN010F080.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl007PRINELIN010F080
        '
        Me.lbl007PRINELIN010F080.AutoSize = True
        Me.lbl007PRINELIN010F080.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl007PRINELIN010F080.Location = New System.Drawing.Point(879, 71)
        Me.lbl007PRINELIN010F080.Name = "lbl007PRINELIN010F080"
        Me.lbl007PRINELIN010F080.Size = New System.Drawing.Size(71, 15)
        Me.lbl007PRINELIN010F080.TabIndex = 999
        Me.lbl007PRINELIN010F080.Text = "病歴番号"
        '
        'lbl008PRINELIN010F080
        '
        Me.lbl008PRINELIN010F080.AutoEllipsis = True
        Me.lbl008PRINELIN010F080.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl008PRINELIN010F080.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl008PRINELIN010F080.Location = New System.Drawing.Point(954, 67)
        Me.lbl008PRINELIN010F080.Name = "lbl008PRINELIN010F080"
        Me.lbl008PRINELIN010F080.Size = New System.Drawing.Size(168, 25)
        Me.lbl008PRINELIN010F080.TabIndex = 999
        Me.lbl008PRINELIN010F080.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnl001PRINELIN010F080
        '
        Me.pnl001PRINELIN010F080.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl001PRINELIN010F080.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnl001PRINELIN010F080.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl001PRINELIN010F080.Controls.Add(Me.btn002PRINELIN010F080)
        Me.pnl001PRINELIN010F080.Controls.Add(Me.lbl003PRINELIN010F080)
        Me.pnl001PRINELIN010F080.Controls.Add(Me.lbl004PRINELIN010F080)
        Me.pnl001PRINELIN010F080.Controls.Add(Me.lbl005PRINELIN010F080)
        Me.pnl001PRINELIN010F080.Controls.Add(Me.lbl006PRINELIN010F080)
        Me.pnl001PRINELIN010F080.Location = New System.Drawing.Point(2, 59)
        Me.pnl001PRINELIN010F080.Name = "pnl001PRINELIN010F080"
        Me.pnl001PRINELIN010F080.Size = New System.Drawing.Size(872, 43)
        Me.pnl001PRINELIN010F080.TabIndex = 999
        Me.pnl001PRINELIN010F080.TabStop = True
        '
        'btn002PRINELIN010F080
        '
        Me.btn002PRINELIN010F080.AutoEllipsis = True
        Me.btn002PRINELIN010F080.BackColor = System.Drawing.SystemColors.Control
        Me.btn002PRINELIN010F080.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn002PRINELIN010F080.Location = New System.Drawing.Point(3, 3)
        Me.btn002PRINELIN010F080.Name = "btn002PRINELIN010F080"
        Me.btn002PRINELIN010F080.Size = New System.Drawing.Size(138, 34)
        Me.btn002PRINELIN010F080.TabIndex = 999
        Me.btn002PRINELIN010F080.TabStop = False
        Me.btn002PRINELIN010F080.Text = "1000000001"
        Me.btn002PRINELIN010F080.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn002PRINELIN010F080.UseVisualStyleBackColor = True
        '
        'lbl003PRINELIN010F080
        '
        Me.lbl003PRINELIN010F080.AutoEllipsis = True
        Me.lbl003PRINELIN010F080.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl003PRINELIN010F080.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl003PRINELIN010F080.Location = New System.Drawing.Point(144, 5)
        Me.lbl003PRINELIN010F080.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl003PRINELIN010F080.Name = "lbl003PRINELIN010F080"
        Me.lbl003PRINELIN010F080.Size = New System.Drawing.Size(178, 30)
        Me.lbl003PRINELIN010F080.TabIndex = 999
        Me.lbl003PRINELIN010F080.Text = "１２３４５６７"
        Me.lbl003PRINELIN010F080.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl004PRINELIN010F080
        '
        Me.lbl004PRINELIN010F080.AutoEllipsis = True
        Me.lbl004PRINELIN010F080.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl004PRINELIN010F080.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl004PRINELIN010F080.Location = New System.Drawing.Point(325, 5)
        Me.lbl004PRINELIN010F080.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl004PRINELIN010F080.Name = "lbl004PRINELIN010F080"
        Me.lbl004PRINELIN010F080.Size = New System.Drawing.Size(178, 30)
        Me.lbl004PRINELIN010F080.TabIndex = 999
        Me.lbl004PRINELIN010F080.Text = "診療録１２３４"
        Me.lbl004PRINELIN010F080.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl005PRINELIN010F080
        '
        Me.lbl005PRINELIN010F080.AutoEllipsis = True
        Me.lbl005PRINELIN010F080.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl005PRINELIN010F080.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl005PRINELIN010F080.Location = New System.Drawing.Point(506, 5)
        Me.lbl005PRINELIN010F080.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl005PRINELIN010F080.Name = "lbl005PRINELIN010F080"
        Me.lbl005PRINELIN010F080.Size = New System.Drawing.Size(178, 30)
        Me.lbl005PRINELIN010F080.TabIndex = 999
        Me.lbl005PRINELIN010F080.Text = "区分３４５６１"
        Me.lbl005PRINELIN010F080.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl006PRINELIN010F080
        '
        Me.lbl006PRINELIN010F080.AutoEllipsis = True
        Me.lbl006PRINELIN010F080.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl006PRINELIN010F080.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl006PRINELIN010F080.Location = New System.Drawing.Point(687, 5)
        Me.lbl006PRINELIN010F080.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lbl006PRINELIN010F080.Name = "lbl006PRINELIN010F080"
        Me.lbl006PRINELIN010F080.Size = New System.Drawing.Size(178, 30)
        Me.lbl006PRINELIN010F080.TabIndex = 999
        Me.lbl006PRINELIN010F080.Text = "区分３４５１２"
        Me.lbl006PRINELIN010F080.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PRINELIN010F080
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1138, 329)
        Me.Controls.Add(Me.lbl007PRINELIN010F080)
        Me.Controls.Add(Me.lbl008PRINELIN010F080)
        Me.Controls.Add(Me.pnl001PRINELIN010F080)
        Me.Controls.Add(Me.grp009PRINELIN010F080)
        Me.Controls.Add(Me.grp045PRINELIN010F080)
        Me.HeaderButtonCount = 4
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "PRINELIN010F080"
        Me.Text = "貸出情報"
        Me.Title = "貸 出 情 報"
        Me.Controls.SetChildIndex(Me.grp045PRINELIN010F080, 0)
        Me.Controls.SetChildIndex(Me.grp009PRINELIN010F080, 0)
        Me.Controls.SetChildIndex(Me.pnl001PRINELIN000F010, 0)
        Me.Controls.SetChildIndex(Me.pnl001PRINELIN010F080, 0)
        Me.Controls.SetChildIndex(Me.lbl008PRINELIN010F080, 0)
        Me.Controls.SetChildIndex(Me.lbl007PRINELIN010F080, 0)
        Me.pnl001PRINELIN000F010.ResumeLayout(False)
        Me.pnl001PRINELIN000F010.PerformLayout()
        Me.grp009PRINELIN010F080.ResumeLayout(False)
        Me.grp009PRINELIN010F080.PerformLayout()
        Me.grp045PRINELIN010F080.ResumeLayout(False)
        Me.grp045PRINELIN010F080.PerformLayout()
        Me.pnl001PRINELIN010F080.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grp009PRINELIN010F080 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl040PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl034PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl026PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl018PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl043PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl037PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl031PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl039PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl033PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl023PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl015PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl025PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl017PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl038PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl032PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl024PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl016PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl019PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl027PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents dte047PRINELIN010F080 As XCM.BT_Date
    Friend WithEvents lbl046PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl028PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl020PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl022PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl030PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl044PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl041PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl035PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl051PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl012PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl014PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl053PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl048PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl050PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl010PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl011PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents grp045PRINELIN010F080 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl021PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl013PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl029PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl049PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl052PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl007PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl008PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents pnl001PRINELIN010F080 As System.Windows.Forms.Panel
    Friend WithEvents btn002PRINELIN010F080 As System.Windows.Forms.Button
    Friend WithEvents lbl003PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl004PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl005PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents lbl006PRINELIN010F080 As System.Windows.Forms.Label
    Friend WithEvents chk042PRINELIN010F080 As XCM.BT_CheckBox
    Friend WithEvents chk036PRINELIN010F080 As XCM.BT_CheckBox
End Class
