Partial Class MAX020F010
    Inherits MAX000F020

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        '
        'chk371MAX020F010
        '
        Me.chk371MAX020F010.UseVisualStyleBackColor = True
        '
        'btn370MAX020F010
        '
        Me.btn370MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn370MAX020F010.Location = New System.Drawing.Point(598, 11)
        Me.btn370MAX020F010.Name = "btn370MAX020F010"
        Me.btn370MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn370MAX020F010.TabIndex = 0
        Me.btn370MAX020F010.TabStop = False
        Me.btn370MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl369MAX020F010
        '
        Me.lbl369MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl369MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl369MAX020F010.Location = New System.Drawing.Point(530, 13)
        Me.lbl369MAX020F010.Name = "lbl369MAX020F010"
        Me.lbl369MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl369MAX020F010.TabIndex = 0
        Me.lbl369MAX020F010.Text = "999,999"
        Me.lbl369MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk368MAX020F010
        '
        Me.chk368MAX020F010.AutoSize = True
        Me.chk368MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk368MAX020F010.LinkControls = New String(-1) {}
        Me.chk368MAX020F010.Location = New System.Drawing.Point(430, 15)
        Me.chk368MAX020F010.Name = "chk368MAX020F010"
        Me.chk368MAX020F010.Size = New System.Drawing.Size(96, 17)
        Me.chk368MAX020F010.TabIndex = 0
        Me.chk368MAX020F010.TabStop = False
        Me.chk368MAX020F010.Text = "医療機関名"
        Me.chk368MAX020F010.UseVisualStyleBackColor = True
        '
        'btn367MAX020F010
        '
        Me.btn367MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn367MAX020F010.Location = New System.Drawing.Point(401, 11)
        Me.btn367MAX020F010.Name = "btn367MAX020F010"
        Me.btn367MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn367MAX020F010.TabIndex = 0
        Me.btn367MAX020F010.TabStop = False
        Me.btn367MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl366MAX020F010
        '
        Me.lbl366MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl366MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl366MAX020F010.Location = New System.Drawing.Point(333, 13)
        Me.lbl366MAX020F010.Name = "lbl366MAX020F010"
        Me.lbl366MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl366MAX020F010.TabIndex = 0
        Me.lbl366MAX020F010.Text = "999,999"
        Me.lbl366MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk365MAX020F010
        '
        Me.chk365MAX020F010.AutoSize = True
        Me.chk365MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk365MAX020F010.LinkControls = New String(-1) {}
        Me.chk365MAX020F010.Location = New System.Drawing.Point(209, 15)
        Me.chk365MAX020F010.Name = "chk365MAX020F010"
        Me.chk365MAX020F010.Size = New System.Drawing.Size(124, 17)
        Me.chk365MAX020F010.TabIndex = 0
        Me.chk365MAX020F010.TabStop = False
        Me.chk365MAX020F010.Text = "医療機関コード"
        Me.chk365MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl364MAX020F010
        '
        Me.lbl364MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl364MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl364MAX020F010.Location = New System.Drawing.Point(137, 13)
        Me.lbl364MAX020F010.Name = "lbl364MAX020F010"
        Me.lbl364MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl364MAX020F010.TabIndex = 0
        Me.lbl364MAX020F010.Text = "999,999"
        Me.lbl364MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk363MAX020F010
        '
        Me.chk363MAX020F010.AutoSize = True
        Me.chk363MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk363MAX020F010.ForeColor = System.Drawing.Color.Blue
        Me.chk363MAX020F010.LinkControls = New String(-1) {}
        Me.chk363MAX020F010.Location = New System.Drawing.Point(10, 15)
        Me.chk363MAX020F010.Name = "chk363MAX020F010"
        Me.chk363MAX020F010.Size = New System.Drawing.Size(124, 17)
        Me.chk363MAX020F010.TabIndex = 0
        Me.chk363MAX020F010.TabStop = False
        Me.chk363MAX020F010.Text = "開始経路が紹介"
        Me.chk363MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl003MAX020F010
        '
        Me.lbl003MAX020F010.AutoEllipsis = True
        Me.lbl003MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl003MAX020F010.Location = New System.Drawing.Point(240, 11)
        Me.lbl003MAX020F010.Name = "lbl003MAX020F010"
        Me.lbl003MAX020F010.Size = New System.Drawing.Size(120, 20)
        Me.lbl003MAX020F010.TabIndex = 0
        '
        'chk001MAX020F010
        '
        Me.chk001MAX020F010.AutoSize = True
        Me.chk001MAX020F010.LinkControls = New String() {"cmb002MAX020F010"}
        Me.chk001MAX020F010.Location = New System.Drawing.Point(100, 12)
        Me.chk001MAX020F010.Name = "chk001MAX020F010"
        Me.chk001MAX020F010.Size = New System.Drawing.Size(74, 19)
        Me.chk001MAX020F010.TabIndex = 1
        Me.chk001MAX020F010.Text = "診療科"
        Me.chk001MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl006MAX020F010
        '
        Me.lbl006MAX020F010.AutoEllipsis = True
        Me.lbl006MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl006MAX020F010.Location = New System.Drawing.Point(514, 11)
        Me.lbl006MAX020F010.Name = "lbl006MAX020F010"
        Me.lbl006MAX020F010.Size = New System.Drawing.Size(120, 20)
        Me.lbl006MAX020F010.TabIndex = 0
        '
        'chk004MAX020F010
        '
        Me.chk004MAX020F010.AutoSize = True
        Me.chk004MAX020F010.LinkControls = New String() {"cmb005MAX020F010"}
        Me.chk004MAX020F010.Location = New System.Drawing.Point(375, 12)
        Me.chk004MAX020F010.Name = "chk004MAX020F010"
        Me.chk004MAX020F010.Size = New System.Drawing.Size(58, 19)
        Me.chk004MAX020F010.TabIndex = 3
        Me.chk004MAX020F010.Text = "病棟"
        Me.chk004MAX020F010.UseVisualStyleBackColor = True
        '
        'cmb002MAX020F010
        '
        Me.cmb002MAX020F010.ColWidths = New String() {"2", "16"}
        Me.cmb002MAX020F010.DisplayMember = "DEPT_CD"
        Me.cmb002MAX020F010.DisplayMemberEx = "DEPT_NM"
        Me.cmb002MAX020F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb002MAX020F010.DropDownWidth = 177
        Me.cmb002MAX020F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb002MAX020F010.LinkControl = "lbl003MAX020F010"
        Me.cmb002MAX020F010.Location = New System.Drawing.Point(171, 9)
        Me.cmb002MAX020F010.MaxLength = 2
        Me.cmb002MAX020F010.Name = "cmb002MAX020F010"
        Me.cmb002MAX020F010.Size = New System.Drawing.Size(66, 23)
        Me.cmb002MAX020F010.TabIndex = 2
        Me.cmb002MAX020F010.ValueMember = "DEPT_CD"
        '
        'cmb005MAX020F010
        '
        Me.cmb005MAX020F010.ColWidths = New String() {"3", "16"}
        Me.cmb005MAX020F010.DisplayMember = "WARD_CD"
        Me.cmb005MAX020F010.DisplayMemberEx = "WARD_NM"
        Me.cmb005MAX020F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb005MAX020F010.DropDownWidth = 185
        Me.cmb005MAX020F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb005MAX020F010.LinkControl = "lbl006MAX020F010"
        Me.cmb005MAX020F010.Location = New System.Drawing.Point(445, 9)
        Me.cmb005MAX020F010.MaxLength = 3
        Me.cmb005MAX020F010.Name = "cmb005MAX020F010"
        Me.cmb005MAX020F010.Size = New System.Drawing.Size(66, 23)
        Me.cmb005MAX020F010.TabIndex = 4
        Me.cmb005MAX020F010.ValueMember = "WARD_CD"
        '
        'MAX020F010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.ClientSize = New System.Drawing.Size(1119, 691)
        Me.Controls.Add(Me.grp007MAX020F010)
        Me.Controls.Add(Me.grp070MAX020F010)
        Me.Controls.Add(Me.tab133MAX020F010)
        Me.Name = "MAX020F010"
        Me.Text = "未入力チェック"
        Me.Title = "未 入 力 チ ェ ッ ク"
        Me.Controls.SetChildIndex(Me.tab133MAX020F010, 0)
        Me.Controls.SetChildIndex(Me.grp070MAX020F010, 0)
        Me.Controls.SetChildIndex(Me.grp007MAX020F010, 0)
        Me.Controls.SetChildIndex(Me.grp004MAX000F020, 0)
        Me.Controls.SetChildIndex(Me.pnl001MAX000F020, 0)
        Me.pnl001MAX000F020.ResumeLayout(False)
        Me.pnl001MAX000F020.PerformLayout()
        Me.grp004MAX000F020.ResumeLayout(False)
        Me.grp004MAX000F020.PerformLayout()
        Me.grp006MAX000F020.ResumeLayout(False)
        Me.grp006MAX000F020.PerformLayout()
        Me.grp024MAX000F020.ResumeLayout(False)
        Me.grp024MAX000F020.PerformLayout()
        Me.grp007MAX020F010.ResumeLayout(False)
        Me.grp007MAX020F010.PerformLayout()
        Me.grp070MAX020F010.ResumeLayout(False)
        Me.grp070MAX020F010.PerformLayout()
        Me.tab133MAX020F010.ResumeLayout(False)
        Me.tpg134MAX020F010.ResumeLayout(False)
        Me.tpg134MAX020F010.PerformLayout()
        Me.grp138MAX020F010.ResumeLayout(False)
        Me.grp138MAX020F010.PerformLayout()
        Me.tpg196MAX020F010.ResumeLayout(False)
        Me.tpg196MAX020F010.PerformLayout()
        Me.grp199MAX020F010.ResumeLayout(False)
        Me.grp199MAX020F010.PerformLayout()
        Me.tpg265MAX020F010.ResumeLayout(False)
        Me.tpg265MAX020F010.PerformLayout()
        Me.grp268MAX020F010.ResumeLayout(False)
        Me.grp268MAX020F010.PerformLayout()
        Me.tpg295MAX020F010.ResumeLayout(False)
        Me.tpg295MAX020F010.PerformLayout()
        Me.grp298MAX020F010.ResumeLayout(False)
        Me.grp298MAX020F010.PerformLayout()
        Me.tpg325MAX020F010.ResumeLayout(False)
        Me.tpg325MAX020F010.PerformLayout()
        Me.tpg362MAX020F010.ResumeLayout(False)
        Me.tpg362MAX020F010.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
