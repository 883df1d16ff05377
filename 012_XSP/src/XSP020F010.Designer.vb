<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XSP020F010
    Inherits XCM.frmBase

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
        Me.pnl001XSP020F010 = New System.Windows.Forms.Panel()
        Me.lbl002XSP020F010 = New System.Windows.Forms.Label()
        Me.btn003XSP020F010 = New System.Windows.Forms.Button()
        Me.btn004XSP020F010 = New System.Windows.Forms.Button()
        Me.lbl005XSP020F010 = New System.Windows.Forms.Label()
        Me.lbl006XSP020F010 = New System.Windows.Forms.Label()
        Me.cmb007XSP020F010 = New System.Windows.Forms.ComboBox()
        Me.chk008XSP020F010 = New System.Windows.Forms.CheckBox()
        Me.lbl009XSP020F010 = New System.Windows.Forms.Label()
        Me.cmb010XSP020F010 = New System.Windows.Forms.ComboBox()
        Me.chk011XSP020F010 = New System.Windows.Forms.CheckBox()
        Me.lbl012XSP020F010 = New System.Windows.Forms.Label()
        Me.cmb013XSP020F010 = New System.Windows.Forms.ComboBox()
        Me.chk014XSP020F010 = New System.Windows.Forms.CheckBox()
        Me.lbl015XSP020F010 = New System.Windows.Forms.Label()
        Me.cmb016XSP020F010 = New System.Windows.Forms.ComboBox()
        Me.chk017XSP020F010 = New System.Windows.Forms.CheckBox()
        Me.lbl018XSP020F010 = New System.Windows.Forms.Label()
        Me.cmb019XSP020F010 = New System.Windows.Forms.ComboBox()
        Me.chk020XSP020F010 = New System.Windows.Forms.CheckBox()
        Me.pnl001XSP020F010.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnl001XSP020F010
        '
        Me.pnl001XSP020F010.BackColor = System.Drawing.Color.DarkRed
        Me.pnl001XSP020F010.Controls.Add(Me.lbl002XSP020F010)
        Me.pnl001XSP020F010.Controls.Add(Me.btn003XSP020F010)
        Me.pnl001XSP020F010.Controls.Add(Me.btn004XSP020F010)
        Me.pnl001XSP020F010.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl001XSP020F010.Location = New System.Drawing.Point(0, 0)
        Me.pnl001XSP020F010.Name = "pnl001XSP020F010"
        Me.pnl001XSP020F010.Size = New System.Drawing.Size(460, 35)
        Me.pnl001XSP020F010.TabIndex = 0
        '
        'lbl002XSP020F010
        '
        Me.lbl002XSP020F010.AutoSize = True
        Me.lbl002XSP020F010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl002XSP020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl002XSP020F010.ForeColor = System.Drawing.Color.White
        Me.lbl002XSP020F010.Location = New System.Drawing.Point(10, 3)
        Me.lbl002XSP020F010.Name = "lbl002XSP020F010"
        Me.lbl002XSP020F010.Size = New System.Drawing.Size(84, 26)
        Me.lbl002XSP020F010.TabIndex = 0
        Me.lbl002XSP020F010.Text = "並び順"
        '
        'btn003XSP020F010
        '
        Me.btn003XSP020F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn003XSP020F010.Location = New System.Drawing.Point(224, 2)
        Me.btn003XSP020F010.Name = "btn003XSP020F010"
        Me.btn003XSP020F010.Size = New System.Drawing.Size(115, 30)
        Me.btn003XSP020F010.TabIndex = 1
        Me.btn003XSP020F010.TabStop = False
        Me.btn003XSP020F010.Text = "確定(F7)"
        Me.btn003XSP020F010.UseVisualStyleBackColor = True
        '
        'btn004XSP020F010
        '
        Me.btn004XSP020F010.BackColor = System.Drawing.SystemColors.Control
        Me.btn004XSP020F010.Location = New System.Drawing.Point(342, 2)
        Me.btn004XSP020F010.Name = "btn004XSP020F010"
        Me.btn004XSP020F010.Size = New System.Drawing.Size(115, 30)
        Me.btn004XSP020F010.TabIndex = 2
        Me.btn004XSP020F010.TabStop = False
        Me.btn004XSP020F010.Text = "終了(F12)"
        Me.btn004XSP020F010.UseVisualStyleBackColor = True
        '
        'lbl005XSP020F010
        '
        Me.lbl005XSP020F010.Location = New System.Drawing.Point(12, 46)
        Me.lbl005XSP020F010.Name = "lbl005XSP020F010"
        Me.lbl005XSP020F010.Size = New System.Drawing.Size(436, 24)
        Me.lbl005XSP020F010.TabIndex = 5
        Me.lbl005XSP020F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl006XSP020F010
        '
        Me.lbl006XSP020F010.Location = New System.Drawing.Point(12, 80)
        Me.lbl006XSP020F010.Name = "lbl006XSP020F010"
        Me.lbl006XSP020F010.Size = New System.Drawing.Size(90, 24)
        Me.lbl006XSP020F010.TabIndex = 6
        Me.lbl006XSP020F010.Text = "第１キー"
        Me.lbl006XSP020F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb007XSP020F010
        '
        Me.cmb007XSP020F010.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb007XSP020F010.Location = New System.Drawing.Point(104, 80)
        Me.cmb007XSP020F010.Name = "cmb007XSP020F010"
        Me.cmb007XSP020F010.Size = New System.Drawing.Size(240, 23)
        Me.cmb007XSP020F010.TabIndex = 7
        '
        'chk008XSP020F010
        '
        Me.chk008XSP020F010.Location = New System.Drawing.Point(356, 80)
        Me.chk008XSP020F010.Name = "chk008XSP020F010"
        Me.chk008XSP020F010.Size = New System.Drawing.Size(80, 24)
        Me.chk008XSP020F010.TabIndex = 8
        Me.chk008XSP020F010.Text = "降順"
        Me.chk008XSP020F010.UseVisualStyleBackColor = True
        '
        'lbl009XSP020F010
        '
        Me.lbl009XSP020F010.Location = New System.Drawing.Point(12, 114)
        Me.lbl009XSP020F010.Name = "lbl009XSP020F010"
        Me.lbl009XSP020F010.Size = New System.Drawing.Size(90, 24)
        Me.lbl009XSP020F010.TabIndex = 9
        Me.lbl009XSP020F010.Text = "第２キー"
        Me.lbl009XSP020F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb010XSP020F010
        '
        Me.cmb010XSP020F010.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb010XSP020F010.Location = New System.Drawing.Point(104, 114)
        Me.cmb010XSP020F010.Name = "cmb010XSP020F010"
        Me.cmb010XSP020F010.Size = New System.Drawing.Size(240, 23)
        Me.cmb010XSP020F010.TabIndex = 10
        '
        'chk011XSP020F010
        '
        Me.chk011XSP020F010.Location = New System.Drawing.Point(356, 114)
        Me.chk011XSP020F010.Name = "chk011XSP020F010"
        Me.chk011XSP020F010.Size = New System.Drawing.Size(80, 24)
        Me.chk011XSP020F010.TabIndex = 11
        Me.chk011XSP020F010.Text = "降順"
        Me.chk011XSP020F010.UseVisualStyleBackColor = True
        '
        'lbl012XSP020F010
        '
        Me.lbl012XSP020F010.Location = New System.Drawing.Point(12, 148)
        Me.lbl012XSP020F010.Name = "lbl012XSP020F010"
        Me.lbl012XSP020F010.Size = New System.Drawing.Size(90, 24)
        Me.lbl012XSP020F010.TabIndex = 12
        Me.lbl012XSP020F010.Text = "第３キー"
        Me.lbl012XSP020F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb013XSP020F010
        '
        Me.cmb013XSP020F010.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb013XSP020F010.Location = New System.Drawing.Point(104, 148)
        Me.cmb013XSP020F010.Name = "cmb013XSP020F010"
        Me.cmb013XSP020F010.Size = New System.Drawing.Size(240, 23)
        Me.cmb013XSP020F010.TabIndex = 13
        '
        'chk014XSP020F010
        '
        Me.chk014XSP020F010.Location = New System.Drawing.Point(356, 148)
        Me.chk014XSP020F010.Name = "chk014XSP020F010"
        Me.chk014XSP020F010.Size = New System.Drawing.Size(80, 24)
        Me.chk014XSP020F010.TabIndex = 14
        Me.chk014XSP020F010.Text = "降順"
        Me.chk014XSP020F010.UseVisualStyleBackColor = True
        '
        'lbl015XSP020F010
        '
        Me.lbl015XSP020F010.Location = New System.Drawing.Point(12, 182)
        Me.lbl015XSP020F010.Name = "lbl015XSP020F010"
        Me.lbl015XSP020F010.Size = New System.Drawing.Size(90, 24)
        Me.lbl015XSP020F010.TabIndex = 15
        Me.lbl015XSP020F010.Text = "第４キー"
        Me.lbl015XSP020F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb016XSP020F010
        '
        Me.cmb016XSP020F010.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb016XSP020F010.Location = New System.Drawing.Point(104, 182)
        Me.cmb016XSP020F010.Name = "cmb016XSP020F010"
        Me.cmb016XSP020F010.Size = New System.Drawing.Size(240, 23)
        Me.cmb016XSP020F010.TabIndex = 16
        '
        'chk017XSP020F010
        '
        Me.chk017XSP020F010.Location = New System.Drawing.Point(356, 182)
        Me.chk017XSP020F010.Name = "chk017XSP020F010"
        Me.chk017XSP020F010.Size = New System.Drawing.Size(80, 24)
        Me.chk017XSP020F010.TabIndex = 17
        Me.chk017XSP020F010.Text = "降順"
        Me.chk017XSP020F010.UseVisualStyleBackColor = True
        '
        'lbl018XSP020F010
        '
        Me.lbl018XSP020F010.Location = New System.Drawing.Point(12, 216)
        Me.lbl018XSP020F010.Name = "lbl018XSP020F010"
        Me.lbl018XSP020F010.Size = New System.Drawing.Size(90, 24)
        Me.lbl018XSP020F010.TabIndex = 18
        Me.lbl018XSP020F010.Text = "第５キー"
        Me.lbl018XSP020F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb019XSP020F010
        '
        Me.cmb019XSP020F010.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb019XSP020F010.Location = New System.Drawing.Point(104, 216)
        Me.cmb019XSP020F010.Name = "cmb019XSP020F010"
        Me.cmb019XSP020F010.Size = New System.Drawing.Size(240, 23)
        Me.cmb019XSP020F010.TabIndex = 19
        '
        'chk020XSP020F010
        '
        Me.chk020XSP020F010.Location = New System.Drawing.Point(356, 216)
        Me.chk020XSP020F010.Name = "chk020XSP020F010"
        Me.chk020XSP020F010.Size = New System.Drawing.Size(80, 24)
        Me.chk020XSP020F010.TabIndex = 20
        Me.chk020XSP020F010.Text = "降順"
        Me.chk020XSP020F010.UseVisualStyleBackColor = True
        '
        'XSP020F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 280)
        Me.Controls.Add(Me.pnl001XSP020F010)
        Me.Controls.Add(Me.lbl005XSP020F010)
        Me.Controls.Add(Me.lbl006XSP020F010)
        Me.Controls.Add(Me.cmb007XSP020F010)
        Me.Controls.Add(Me.chk008XSP020F010)
        Me.Controls.Add(Me.lbl009XSP020F010)
        Me.Controls.Add(Me.cmb010XSP020F010)
        Me.Controls.Add(Me.chk011XSP020F010)
        Me.Controls.Add(Me.lbl012XSP020F010)
        Me.Controls.Add(Me.cmb013XSP020F010)
        Me.Controls.Add(Me.chk014XSP020F010)
        Me.Controls.Add(Me.lbl015XSP020F010)
        Me.Controls.Add(Me.cmb016XSP020F010)
        Me.Controls.Add(Me.chk017XSP020F010)
        Me.Controls.Add(Me.lbl018XSP020F010)
        Me.Controls.Add(Me.cmb019XSP020F010)
        Me.Controls.Add(Me.chk020XSP020F010)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "XSP020F010"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "並び順"
        Me.Controls.SetChildIndex(Me.pnl001XSP020F010, 0)
        Me.pnl001XSP020F010.ResumeLayout(False)
        Me.pnl001XSP020F010.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnl001XSP020F010 As System.Windows.Forms.Panel
    Friend WithEvents lbl002XSP020F010 As System.Windows.Forms.Label
    Friend WithEvents btn003XSP020F010 As System.Windows.Forms.Button
    Friend WithEvents btn004XSP020F010 As System.Windows.Forms.Button
    Friend WithEvents lbl005XSP020F010 As System.Windows.Forms.Label
    Friend WithEvents lbl006XSP020F010 As System.Windows.Forms.Label
    Friend WithEvents cmb007XSP020F010 As System.Windows.Forms.ComboBox
    Friend WithEvents chk008XSP020F010 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl009XSP020F010 As System.Windows.Forms.Label
    Friend WithEvents cmb010XSP020F010 As System.Windows.Forms.ComboBox
    Friend WithEvents chk011XSP020F010 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl012XSP020F010 As System.Windows.Forms.Label
    Friend WithEvents cmb013XSP020F010 As System.Windows.Forms.ComboBox
    Friend WithEvents chk014XSP020F010 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl015XSP020F010 As System.Windows.Forms.Label
    Friend WithEvents cmb016XSP020F010 As System.Windows.Forms.ComboBox
    Friend WithEvents chk017XSP020F010 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl018XSP020F010 As System.Windows.Forms.Label
    Friend WithEvents cmb019XSP020F010 As System.Windows.Forms.ComboBox
    Friend WithEvents chk020XSP020F010 As System.Windows.Forms.CheckBox
End Class
