Imports System.Resources
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LMS020F030
#Region " Windows フォーム デザイナで必要です。 "
    Inherits LMS000F010
    'フォームは、コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbl008LMS020F030 = New System.Windows.Forms.Label()
        Me.grp001LMS020F030 = New System.Windows.Forms.GroupBox()
        Me.num007LMS020F030 = New XCM.BT_Number()
        Me.num005LMS020F030 = New XCM.BT_Number()
        Me.lbl004LMS020F030 = New System.Windows.Forms.Label()
        Me.rdo003LMS020F030 = New XCM.BT_RadioButton()
        Me.rdo002LMS020F030 = New XCM.BT_RadioButton()
        Me.lbl006LMS020F030 = New System.Windows.Forms.Label()
        Me.grp009LMS020F030 = New System.Windows.Forms.GroupBox()
        Me.rdo011LMS020F030 = New XCM.BT_RadioButton()
        Me.rdo010LMS020F030 = New XCM.BT_RadioButton()
        Me.grp012LMS020F030 = New System.Windows.Forms.GroupBox()
        Me.rdo015LMS020F030 = New XCM.BT_RadioButton()
        Me.rdo014LMS020F030 = New XCM.BT_RadioButton()
        Me.rdo013LMS020F030 = New XCM.BT_RadioButton()
        CType(Me.pct003LMS000F010, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl001LMS000F010.SuspendLayout()
        Me.grp001LMS020F030.SuspendLayout()
        Me.grp009LMS020F030.SuspendLayout()
        Me.grp012LMS020F030.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl002LMS000F010
        '
        Me.lbl002LMS000F010.Size = New System.Drawing.Size(252, 26)
        Me.lbl002LMS000F010.TabIndex = 0
        Me.lbl002LMS000F010.Text = "物 番 号 詳 細 設 定"
        '
        'btn004LMS000F010
        '
        Me.btn004LMS000F010.Enabled = False
        Me.btn004LMS000F010.Location = New System.Drawing.Point(1000, 2)
        Me.btn004LMS000F010.Visible = False
        '
        'btn006LMS000F010
        '
        Me.btn006LMS000F010.Enabled = False
        Me.btn006LMS000F010.Location = New System.Drawing.Point(1000, 2)
        Me.btn006LMS000F010.Visible = False
        '
        'btn007LMS000F010
        '
        Me.btn007LMS000F010.Enabled = False
        Me.btn007LMS000F010.Location = New System.Drawing.Point(1000, 2)
        Me.btn007LMS000F010.Visible = False
        '
        'btn008LMS000F010
        '
        Me.btn008LMS000F010.Location = New System.Drawing.Point(361, 2)
        Me.btn008LMS000F010.TabIndex = 1
        '
        'btn005LMS000F010
        '
        Me.btn005LMS000F010.Enabled = False
        Me.btn005LMS000F010.Location = New System.Drawing.Point(1000, 2)
        Me.btn005LMS000F010.Visible = False
        '
        'pct003LMS000F010
        '
        Me.pct003LMS000F010.Size = New System.Drawing.Size(252, 26)
        '
        'pnl001LMS000F010
        '
        Me.pnl001LMS000F010.Size = New System.Drawing.Size(479, 35)
        Me.pnl001LMS000F010.TabIndex = 0
        '
        'lbl008LMS020F030
        '
        Me.lbl008LMS020F030.AutoSize = True
        Me.lbl008LMS020F030.Location = New System.Drawing.Point(377, 41)
        Me.lbl008LMS020F030.Name = "lbl008LMS020F030"
        Me.lbl008LMS020F030.Size = New System.Drawing.Size(87, 15)
        Me.lbl008LMS020F030.TabIndex = 0
        Me.lbl008LMS020F030.Text = "桁を入れる"
        '
        'grp001LMS020F030
        '
        Me.grp001LMS020F030.Controls.Add(Me.num007LMS020F030)
        Me.grp001LMS020F030.Controls.Add(Me.num005LMS020F030)
        Me.grp001LMS020F030.Controls.Add(Me.lbl004LMS020F030)
        Me.grp001LMS020F030.Controls.Add(Me.rdo003LMS020F030)
        Me.grp001LMS020F030.Controls.Add(Me.rdo002LMS020F030)
        Me.grp001LMS020F030.Controls.Add(Me.lbl006LMS020F030)
        Me.grp001LMS020F030.Controls.Add(Me.lbl008LMS020F030)
        Me.grp001LMS020F030.Location = New System.Drawing.Point(3, 37)
        Me.grp001LMS020F030.Name = "grp001LMS020F030"
        Me.grp001LMS020F030.Size = New System.Drawing.Size(474, 69)
        Me.grp001LMS020F030.TabIndex = 1
        Me.grp001LMS020F030.TabStop = False
        Me.grp001LMS020F030.Text = "患者番号からの設定"
        '
        'num007LMS020F030
        '
        Me.num007LMS020F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.num007LMS020F030.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.num007LMS020F030.Location = New System.Drawing.Point(349, 39)
        Me.num007LMS020F030.Maximum = "10"
        Me.num007LMS020F030.MaxLength = 2
        Me.num007LMS020F030.Minimum = "1"
        Me.num007LMS020F030.Name = "num007LMS020F030"
        Me.num007LMS020F030.Size = New System.Drawing.Size(22, 22)
        Me.num007LMS020F030.TabIndex = 4
        Me.num007LMS020F030.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'num005LMS020F030
        '
        Me.num005LMS020F030.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.num005LMS020F030.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.num005LMS020F030.Location = New System.Drawing.Point(252, 39)
        Me.num005LMS020F030.Maximum = "10"
        Me.num005LMS020F030.MaxLength = 2
        Me.num005LMS020F030.Minimum = "1"
        Me.num005LMS020F030.Name = "num005LMS020F030"
        Me.num005LMS020F030.Size = New System.Drawing.Size(22, 22)
        Me.num005LMS020F030.TabIndex = 3
        Me.num005LMS020F030.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl004LMS020F030
        '
        Me.lbl004LMS020F030.AutoSize = True
        Me.lbl004LMS020F030.Location = New System.Drawing.Point(99, 42)
        Me.lbl004LMS020F030.Name = "lbl004LMS020F030"
        Me.lbl004LMS020F030.Size = New System.Drawing.Size(151, 15)
        Me.lbl004LMS020F030.TabIndex = 0
        Me.lbl004LMS020F030.Text = "患者番号の左端から"
        '
        'rdo003LMS020F030
        '
        Me.rdo003LMS020F030.BackColorLinkControls = New String(-1) {}
        Me.rdo003LMS020F030.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo003LMS020F030.LinkControls = New String() {"num005LMS020F030", "num007LMS020F030"}
        Me.rdo003LMS020F030.Location = New System.Drawing.Point(22, 41)
        Me.rdo003LMS020F030.Name = "rdo003LMS020F030"
        Me.rdo003LMS020F030.Size = New System.Drawing.Size(71, 19)
        Me.rdo003LMS020F030.TabIndex = 2
        Me.rdo003LMS020F030.TabStop = True
        Me.rdo003LMS020F030.Text = "する"
        Me.rdo003LMS020F030.UseVisualStyleBackColor = True
        '
        'rdo002LMS020F030
        '
        Me.rdo002LMS020F030.BackColorLinkControls = New String(-1) {}
        Me.rdo002LMS020F030.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo002LMS020F030.LinkControls = New String(-1) {}
        Me.rdo002LMS020F030.Location = New System.Drawing.Point(22, 18)
        Me.rdo002LMS020F030.Name = "rdo002LMS020F030"
        Me.rdo002LMS020F030.Size = New System.Drawing.Size(127, 19)
        Me.rdo002LMS020F030.TabIndex = 1
        Me.rdo002LMS020F030.TabStop = True
        Me.rdo002LMS020F030.Text = "しない"
        Me.rdo002LMS020F030.UseVisualStyleBackColor = True
        '
        'lbl006LMS020F030
        '
        Me.lbl006LMS020F030.AutoSize = True
        Me.lbl006LMS020F030.Location = New System.Drawing.Point(280, 42)
        Me.lbl006LMS020F030.Name = "lbl006LMS020F030"
        Me.lbl006LMS020F030.Size = New System.Drawing.Size(71, 15)
        Me.lbl006LMS020F030.TabIndex = 0
        Me.lbl006LMS020F030.Text = "桁目から"
        '
        'grp009LMS020F030
        '
        Me.grp009LMS020F030.Controls.Add(Me.rdo011LMS020F030)
        Me.grp009LMS020F030.Controls.Add(Me.rdo010LMS020F030)
        Me.grp009LMS020F030.Controls.Add(Me.grp012LMS020F030)
        Me.grp009LMS020F030.Location = New System.Drawing.Point(4, 109)
        Me.grp009LMS020F030.Name = "grp009LMS020F030"
        Me.grp009LMS020F030.Size = New System.Drawing.Size(473, 182)
        Me.grp009LMS020F030.TabIndex = 2
        Me.grp009LMS020F030.TabStop = False
        Me.grp009LMS020F030.Text = "重複チェック"
        '
        'rdo011LMS020F030
        '
        Me.rdo011LMS020F030.BackColorLinkControls = New String(-1) {}
        Me.rdo011LMS020F030.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo011LMS020F030.LinkControls = New String() {"rdo013LMS020F030", "rdo014LMS020F030", "rdo015LMS020F030"}
        Me.rdo011LMS020F030.Location = New System.Drawing.Point(20, 46)
        Me.rdo011LMS020F030.Name = "rdo011LMS020F030"
        Me.rdo011LMS020F030.Size = New System.Drawing.Size(127, 19)
        Me.rdo011LMS020F030.TabIndex = 2
        Me.rdo011LMS020F030.TabStop = True
        Me.rdo011LMS020F030.Text = "する"
        Me.rdo011LMS020F030.UseVisualStyleBackColor = True
        '
        'rdo010LMS020F030
        '
        Me.rdo010LMS020F030.BackColorLinkControls = New String(-1) {}
        Me.rdo010LMS020F030.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo010LMS020F030.LinkControls = New String(-1) {}
        Me.rdo010LMS020F030.Location = New System.Drawing.Point(20, 21)
        Me.rdo010LMS020F030.Name = "rdo010LMS020F030"
        Me.rdo010LMS020F030.Size = New System.Drawing.Size(127, 19)
        Me.rdo010LMS020F030.TabIndex = 1
        Me.rdo010LMS020F030.TabStop = True
        Me.rdo010LMS020F030.Text = "しない"
        Me.rdo010LMS020F030.UseVisualStyleBackColor = True
        '
        'grp012LMS020F030
        '
        Me.grp012LMS020F030.Controls.Add(Me.rdo015LMS020F030)
        Me.grp012LMS020F030.Controls.Add(Me.rdo014LMS020F030)
        Me.grp012LMS020F030.Controls.Add(Me.rdo013LMS020F030)
        Me.grp012LMS020F030.Location = New System.Drawing.Point(7, 71)
        Me.grp012LMS020F030.Name = "grp012LMS020F030"
        Me.grp012LMS020F030.Size = New System.Drawing.Size(460, 105)
        Me.grp012LMS020F030.TabIndex = 3
        Me.grp012LMS020F030.TabStop = False
        Me.grp012LMS020F030.Text = "重複を許す範囲"
        '
        'rdo015LMS020F030
        '
        Me.rdo015LMS020F030.BackColorLinkControls = New String(-1) {}
        Me.rdo015LMS020F030.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo015LMS020F030.LinkControls = New String(-1) {}
        Me.rdo015LMS020F030.Location = New System.Drawing.Point(28, 71)
        Me.rdo015LMS020F030.Name = "rdo015LMS020F030"
        Me.rdo015LMS020F030.Size = New System.Drawing.Size(408, 19)
        Me.rdo015LMS020F030.TabIndex = 2
        Me.rdo015LMS020F030.TabStop = True
        Me.rdo015LMS020F030.Text = "同一患者内　かつ　同一区分１内　かつ　区分２内"
        Me.rdo015LMS020F030.UseVisualStyleBackColor = True
        '
        'rdo014LMS020F030
        '
        Me.rdo014LMS020F030.BackColorLinkControls = New String(-1) {}
        Me.rdo014LMS020F030.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo014LMS020F030.LinkControls = New String(-1) {}
        Me.rdo014LMS020F030.Location = New System.Drawing.Point(28, 46)
        Me.rdo014LMS020F030.Name = "rdo014LMS020F030"
        Me.rdo014LMS020F030.Size = New System.Drawing.Size(283, 19)
        Me.rdo014LMS020F030.TabIndex = 2
        Me.rdo014LMS020F030.TabStop = True
        Me.rdo014LMS020F030.Text = "同一患者内　かつ　同一区分１内"
        Me.rdo014LMS020F030.UseVisualStyleBackColor = True
        '
        'rdo013LMS020F030
        '
        Me.rdo013LMS020F030.BackColorLinkControls = New String(-1) {}
        Me.rdo013LMS020F030.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo013LMS020F030.LinkControls = New String(-1) {}
        Me.rdo013LMS020F030.Location = New System.Drawing.Point(28, 21)
        Me.rdo013LMS020F030.Name = "rdo013LMS020F030"
        Me.rdo013LMS020F030.Size = New System.Drawing.Size(127, 19)
        Me.rdo013LMS020F030.TabIndex = 1
        Me.rdo013LMS020F030.TabStop = True
        Me.rdo013LMS020F030.Text = "同一患者内"
        Me.rdo013LMS020F030.UseVisualStyleBackColor = True
        '
        'LMS020F030
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.ClientSize = New System.Drawing.Size(479, 316)
        Me.Controls.Add(Me.grp009LMS020F030)
        Me.Controls.Add(Me.grp001LMS020F030)
        Me.Name = "LMS020F030"
        Me.Text = "物番号詳細設定"
        Me.Title = "物 番 号 詳 細 設 定"
        Me.Controls.SetChildIndex(Me.grp001LMS020F030, 0)
        Me.Controls.SetChildIndex(Me.grp009LMS020F030, 0)
        Me.Controls.SetChildIndex(Me.pnl001LMS000F010, 0)
        CType(Me.pct003LMS000F010, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl001LMS000F010.ResumeLayout(False)
        Me.pnl001LMS000F010.PerformLayout()
        Me.grp001LMS020F030.ResumeLayout(False)
        Me.grp001LMS020F030.PerformLayout()
        Me.grp009LMS020F030.ResumeLayout(False)
        Me.grp012LMS020F030.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl008LMS020F030 As System.Windows.Forms.Label
    Friend WithEvents grp001LMS020F030 As System.Windows.Forms.GroupBox
    Friend WithEvents grp009LMS020F030 As System.Windows.Forms.GroupBox
    Friend WithEvents grp012LMS020F030 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl006LMS020F030 As System.Windows.Forms.Label
    Friend WithEvents lbl004LMS020F030 As System.Windows.Forms.Label
    Friend WithEvents rdo003LMS020F030 As XCM.BT_RadioButton
    Friend WithEvents rdo002LMS020F030 As XCM.BT_RadioButton
    Friend WithEvents rdo011LMS020F030 As XCM.BT_RadioButton
    Friend WithEvents rdo010LMS020F030 As XCM.BT_RadioButton
    Friend WithEvents rdo015LMS020F030 As XCM.BT_RadioButton
    Friend WithEvents rdo014LMS020F030 As XCM.BT_RadioButton
    Friend WithEvents rdo013LMS020F030 As XCM.BT_RadioButton
    Friend WithEvents num007LMS020F030 As XCM.BT_Number
    Friend WithEvents num005LMS020F030 As XCM.BT_Number
#End Region

End Class
