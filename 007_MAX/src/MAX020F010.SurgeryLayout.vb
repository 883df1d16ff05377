Partial Public Class MAX020F010
    Inherits MAX000F020

    '''<summary>
    '''InitializeComponent のデザイナ サポートに必要なメソッドです。
    '''コード エディタでこのメソッドの内容を変更しないでください。
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        '
        'btn154MAX020F010
        '
        Me.btn154MAX020F010.Location = New System.Drawing.Point(377, 36)
        Me.btn154MAX020F010.Name = "btn154MAX020F010"
        Me.btn154MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn154MAX020F010.TabIndex = 0
        Me.btn154MAX020F010.TabStop = False
        Me.btn154MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl153MAX020F010
        '
        Me.lbl153MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl153MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl153MAX020F010.Location = New System.Drawing.Point(309, 38)
        Me.lbl153MAX020F010.Name = "lbl153MAX020F010"
        Me.lbl153MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl153MAX020F010.TabIndex = 0
        Me.lbl153MAX020F010.Text = "999,999"
        Me.lbl153MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk152MAX020F010
        '
        Me.chk152MAX020F010.AutoSize = True
        Me.chk152MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk152MAX020F010.LinkControls = New String(-1) {}
        Me.chk152MAX020F010.Location = New System.Drawing.Point(209, 40)
        Me.chk152MAX020F010.Name = "chk152MAX020F010"
        Me.chk152MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk152MAX020F010.TabIndex = 0
        Me.chk152MAX020F010.TabStop = False
        Me.chk152MAX020F010.Text = "大分類"
        Me.chk152MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl149MAX020F010
        '
        Me.lbl149MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl149MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl149MAX020F010.Location = New System.Drawing.Point(506, 13)
        Me.lbl149MAX020F010.Name = "lbl149MAX020F010"
        Me.lbl149MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl149MAX020F010.TabIndex = 0
        Me.lbl149MAX020F010.Text = "999,999"
        Me.lbl149MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl147MAX020F010
        '
        Me.lbl147MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl147MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl147MAX020F010.Location = New System.Drawing.Point(309, 13)
        Me.lbl147MAX020F010.Name = "lbl147MAX020F010"
        Me.lbl147MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl147MAX020F010.TabIndex = 0
        Me.lbl147MAX020F010.Text = "999,999"
        Me.lbl147MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn137MAX020F010
        '
        Me.btn137MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn137MAX020F010.Location = New System.Drawing.Point(178, 11)
        Me.btn137MAX020F010.Name = "btn137MAX020F010"
        Me.btn137MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn137MAX020F010.TabIndex = 0
        Me.btn137MAX020F010.TabStop = False
        Me.btn137MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl136MAX020F010
        '
        Me.lbl136MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl136MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl136MAX020F010.Location = New System.Drawing.Point(110, 13)
        Me.lbl136MAX020F010.Name = "lbl136MAX020F010"
        Me.lbl136MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl136MAX020F010.TabIndex = 0
        Me.lbl136MAX020F010.Text = "999,999"
        Me.lbl136MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk135MAX020F010
        '
        Me.chk135MAX020F010.AutoSize = True
        Me.chk135MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk135MAX020F010.ForeColor = System.Drawing.Color.Blue
        Me.chk135MAX020F010.LinkControls = New String(-1) {}
        Me.chk135MAX020F010.Location = New System.Drawing.Point(10, 15)
        Me.chk135MAX020F010.Name = "chk135MAX020F010"
        Me.chk135MAX020F010.Size = New System.Drawing.Size(54, 17)
        Me.chk135MAX020F010.TabIndex = 0
        Me.chk135MAX020F010.TabStop = False
        Me.chk135MAX020F010.Text = "病名"
        Me.chk135MAX020F010.UseVisualStyleBackColor = True
        '
        'grp138MAX020F010
        '
        Me.grp138MAX020F010.Controls.Add(Me.cmb141MAX020F010)
        Me.grp138MAX020F010.Controls.Add(Me.lbl142MAX020F010)
        Me.grp138MAX020F010.Controls.Add(Me.rdo140MAX020F010)
        Me.grp138MAX020F010.Controls.Add(Me.rdo139MAX020F010)
        Me.grp138MAX020F010.Location = New System.Drawing.Point(20, 31)
        Me.grp138MAX020F010.Name = "grp138MAX020F010"
        Me.grp138MAX020F010.Size = New System.Drawing.Size(170, 53)
        Me.grp138MAX020F010.TabIndex = 0
        Me.grp138MAX020F010.TabStop = False
        '
        'cmb141MAX020F010
        '
        Me.cmb141MAX020F010.ColWidths = New String() {"2", "16"}
        Me.cmb141MAX020F010.DisplayMember = "DISEASE_DIV_CD"
        Me.cmb141MAX020F010.DisplayMemberEx = "DISEASE_DIV_NM"
        Me.cmb141MAX020F010.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmb141MAX020F010.DropDownWidth = 177
        Me.cmb141MAX020F010.Enabled = False
        Me.cmb141MAX020F010.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmb141MAX020F010.LinkControl = "lbl142MAX020F010"
        Me.cmb141MAX020F010.Location = New System.Drawing.Point(22, 25)
        Me.cmb141MAX020F010.MaxLength = 2
        Me.cmb141MAX020F010.Name = "cmb141MAX020F010"
        Me.cmb141MAX020F010.Size = New System.Drawing.Size(55, 23)
        Me.cmb141MAX020F010.TabIndex = 3
        Me.cmb141MAX020F010.ValueMember = "DISEASE_DIV_CD"
        '
        'lbl142MAX020F010
        '
        Me.lbl142MAX020F010.AutoEllipsis = True
        Me.lbl142MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl142MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl142MAX020F010.Location = New System.Drawing.Point(80, 28)
        Me.lbl142MAX020F010.Name = "lbl142MAX020F010"
        Me.lbl142MAX020F010.Size = New System.Drawing.Size(81, 18)
        Me.lbl142MAX020F010.TabIndex = 0
        Me.lbl142MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdo140MAX020F010
        '
        Me.rdo140MAX020F010.AutoSize = True
        Me.rdo140MAX020F010.BackColorLinkControls = New String(-1) {}
        Me.rdo140MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo140MAX020F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo140MAX020F010.LinkControls = New String() {"cmb141MAX020F010"}
        Me.rdo140MAX020F010.Location = New System.Drawing.Point(6, 31)
        Me.rdo140MAX020F010.Name = "rdo140MAX020F010"
        Me.rdo140MAX020F010.Size = New System.Drawing.Size(14, 13)
        Me.rdo140MAX020F010.TabIndex = 2
        Me.rdo140MAX020F010.UseVisualStyleBackColor = True
        '
        'rdo139MAX020F010
        '
        Me.rdo139MAX020F010.AutoSize = True
        Me.rdo139MAX020F010.BackColorLinkControls = New String(-1) {}
        Me.rdo139MAX020F010.Checked = True
        Me.rdo139MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdo139MAX020F010.LinkContorolBackColor = System.Drawing.SystemColors.Control
        Me.rdo139MAX020F010.LinkControls = New String(-1) {}
        Me.rdo139MAX020F010.Location = New System.Drawing.Point(6, 9)
        Me.rdo139MAX020F010.Name = "rdo139MAX020F010"
        Me.rdo139MAX020F010.Size = New System.Drawing.Size(67, 17)
        Me.rdo139MAX020F010.TabIndex = 1
        Me.rdo139MAX020F010.TabStop = True
        Me.rdo139MAX020F010.Text = "全病名"
        Me.rdo139MAX020F010.UseVisualStyleBackColor = True
        '
        'tpg196MAX020F010
        '
        Me.tpg196MAX020F010.Controls.Add(Me.btn206MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.lbl205MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.chk204MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.btn263MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.lbl262MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.chk261MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.btn260MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.lbl259MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.chk258MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.btn257MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.lbl256MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.chk255MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.btn254MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.lbl253MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.chk252MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.btn251MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.lbl250MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.chk249MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.btn248MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.lbl247MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.chk246MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.btn245MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.lbl244MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.chk243MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.btn242MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.lbl241MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.chk240MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.btn239MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.lbl238MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.chk237MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.btn236MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.lbl235MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.chk234MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.btn233MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.lbl232MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.chk231MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.btn230MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.lbl229MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.chk228MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.btn227MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.lbl226MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.chk225MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.btn224MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.lbl223MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.chk222MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.btn221MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.lbl220MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.chk219MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.btn264MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.btn218MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.lbl217MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.chk216MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.btn215MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.lbl214MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.chk213MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.btn212MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.lbl211MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.chk210MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.btn209MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.lbl208MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.chk207MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.lbl198MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.chk197MAX020F010)
        Me.tpg196MAX020F010.Controls.Add(Me.grp199MAX020F010)
        Me.tpg196MAX020F010.Location = New System.Drawing.Point(4, 24)
        Me.tpg196MAX020F010.Name = "tpg196MAX020F010"
        Me.tpg196MAX020F010.Padding = New System.Windows.Forms.Padding(3)
        Me.tpg196MAX020F010.Size = New System.Drawing.Size(1102, 147)
        Me.tpg196MAX020F010.TabIndex = 1
        Me.tpg196MAX020F010.Text = "手術"
        '
        'btn206MAX020F010
        '
        Me.btn206MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn206MAX020F010.Location = New System.Drawing.Point(178, 86)
        Me.btn206MAX020F010.Name = "btn206MAX020F010"
        Me.btn206MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn206MAX020F010.TabIndex = 0
        Me.btn206MAX020F010.TabStop = False
        Me.btn206MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl205MAX020F010
        '
        Me.lbl205MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl205MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl205MAX020F010.Location = New System.Drawing.Point(110, 88)
        Me.lbl205MAX020F010.Name = "lbl205MAX020F010"
        Me.lbl205MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl205MAX020F010.TabIndex = 0
        Me.lbl205MAX020F010.Text = "999,999"
        Me.lbl205MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk204MAX020F010
        '
        Me.chk204MAX020F010.AutoSize = True
        Me.chk204MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk204MAX020F010.LinkControls = New String(-1) {}
        Me.chk204MAX020F010.Location = New System.Drawing.Point(10, 90)
        Me.chk204MAX020F010.Name = "chk204MAX020F010"
        Me.chk204MAX020F010.Size = New System.Drawing.Size(82, 17)
        Me.chk204MAX020F010.TabIndex = 0
        Me.chk204MAX020F010.TabStop = False
        Me.chk204MAX020F010.Text = "手術区分"
        Me.chk204MAX020F010.UseVisualStyleBackColor = True
        '
        'btn263MAX020F010
        '
        Me.btn263MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn263MAX020F010.Location = New System.Drawing.Point(771, 111)
        Me.btn263MAX020F010.Name = "btn263MAX020F010"
        Me.btn263MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn263MAX020F010.TabIndex = 0
        Me.btn263MAX020F010.TabStop = False
        Me.btn263MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl262MAX020F010
        '
        Me.lbl262MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl262MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl262MAX020F010.Location = New System.Drawing.Point(703, 113)
        Me.lbl262MAX020F010.Name = "lbl262MAX020F010"
        Me.lbl262MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl262MAX020F010.TabIndex = 0
        Me.lbl262MAX020F010.Text = "999,999"
        Me.lbl262MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk261MAX020F010
        '
        Me.chk261MAX020F010.AutoSize = True
        Me.chk261MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk261MAX020F010.LinkControls = New String(-1) {}
        Me.chk261MAX020F010.Location = New System.Drawing.Point(603, 115)
        Me.chk261MAX020F010.Name = "chk261MAX020F010"
        Me.chk261MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk261MAX020F010.TabIndex = 0
        Me.chk261MAX020F010.TabStop = False
        Me.chk261MAX020F010.Text = "備考２"
        Me.chk261MAX020F010.UseVisualStyleBackColor = True
        '
        'btn260MAX020F010
        '
        Me.btn260MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn260MAX020F010.Location = New System.Drawing.Point(574, 111)
        Me.btn260MAX020F010.Name = "btn260MAX020F010"
        Me.btn260MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn260MAX020F010.TabIndex = 0
        Me.btn260MAX020F010.TabStop = False
        Me.btn260MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl259MAX020F010
        '
        Me.lbl259MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl259MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl259MAX020F010.Location = New System.Drawing.Point(506, 113)
        Me.lbl259MAX020F010.Name = "lbl259MAX020F010"
        Me.lbl259MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl259MAX020F010.TabIndex = 100
        Me.lbl259MAX020F010.Text = "999,999"
        Me.lbl259MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk258MAX020F010
        '
        Me.chk258MAX020F010.AutoSize = True
        Me.chk258MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk258MAX020F010.LinkControls = New String(-1) {}
        Me.chk258MAX020F010.Location = New System.Drawing.Point(406, 115)
        Me.chk258MAX020F010.Name = "chk258MAX020F010"
        Me.chk258MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk258MAX020F010.TabIndex = 0
        Me.chk258MAX020F010.TabStop = False
        Me.chk258MAX020F010.Text = "備考１"
        Me.chk258MAX020F010.UseVisualStyleBackColor = True
        '
        'btn257MAX020F010
        '
        Me.btn257MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn257MAX020F010.Location = New System.Drawing.Point(377, 111)
        Me.btn257MAX020F010.Name = "btn257MAX020F010"
        Me.btn257MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn257MAX020F010.TabIndex = 0
        Me.btn257MAX020F010.TabStop = False
        Me.btn257MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl256MAX020F010
        '
        Me.lbl256MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl256MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl256MAX020F010.Location = New System.Drawing.Point(309, 113)
        Me.lbl256MAX020F010.Name = "lbl256MAX020F010"
        Me.lbl256MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl256MAX020F010.TabIndex = 0
        Me.lbl256MAX020F010.Text = "999,999"
        Me.lbl256MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk255MAX020F010
        '
        Me.chk255MAX020F010.AutoSize = True
        Me.chk255MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk255MAX020F010.LinkControls = New String(-1) {}
        Me.chk255MAX020F010.Location = New System.Drawing.Point(209, 115)
        Me.chk255MAX020F010.Name = "chk255MAX020F010"
        Me.chk255MAX020F010.Size = New System.Drawing.Size(96, 17)
        Me.chk255MAX020F010.TabIndex = 0
        Me.chk255MAX020F010.TabStop = False
        Me.chk255MAX020F010.Text = "点数表ｺｰﾄﾞ"
        Me.chk255MAX020F010.UseVisualStyleBackColor = True
        '
        'btn254MAX020F010
        '
        Me.btn254MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn254MAX020F010.Location = New System.Drawing.Point(968, 86)
        Me.btn254MAX020F010.Name = "btn254MAX020F010"
        Me.btn254MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn254MAX020F010.TabIndex = 0
        Me.btn254MAX020F010.TabStop = False
        Me.btn254MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl253MAX020F010
        '
        Me.lbl253MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl253MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl253MAX020F010.Location = New System.Drawing.Point(900, 88)
        Me.lbl253MAX020F010.Name = "lbl253MAX020F010"
        Me.lbl253MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl253MAX020F010.TabIndex = 0
        Me.lbl253MAX020F010.Text = "999,999"
        Me.lbl253MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk252MAX020F010
        '
        Me.chk252MAX020F010.AutoSize = True
        Me.chk252MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk252MAX020F010.LinkControls = New String(-1) {}
        Me.chk252MAX020F010.Location = New System.Drawing.Point(800, 90)
        Me.chk252MAX020F010.Name = "chk252MAX020F010"
        Me.chk252MAX020F010.Size = New System.Drawing.Size(82, 17)
        Me.chk252MAX020F010.TabIndex = 0
        Me.chk252MAX020F010.TabStop = False
        Me.chk252MAX020F010.Text = "術後日数"
        Me.chk252MAX020F010.UseVisualStyleBackColor = True
        '
        'btn251MAX020F010
        '
        Me.btn251MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn251MAX020F010.Location = New System.Drawing.Point(771, 86)
        Me.btn251MAX020F010.Name = "btn251MAX020F010"
        Me.btn251MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn251MAX020F010.TabIndex = 0
        Me.btn251MAX020F010.TabStop = False
        Me.btn251MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl250MAX020F010
        '
        Me.lbl250MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl250MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl250MAX020F010.Location = New System.Drawing.Point(703, 88)
        Me.lbl250MAX020F010.Name = "lbl250MAX020F010"
        Me.lbl250MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl250MAX020F010.TabIndex = 0
        Me.lbl250MAX020F010.Text = "999,999"
        Me.lbl250MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk249MAX020F010
        '
        Me.chk249MAX020F010.AutoSize = True
        Me.chk249MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk249MAX020F010.LinkControls = New String(-1) {}
        Me.chk249MAX020F010.Location = New System.Drawing.Point(603, 90)
        Me.chk249MAX020F010.Name = "chk249MAX020F010"
        Me.chk249MAX020F010.Size = New System.Drawing.Size(96, 17)
        Me.chk249MAX020F010.TabIndex = 0
        Me.chk249MAX020F010.TabStop = False
        Me.chk249MAX020F010.Text = "補助区分２"
        Me.chk249MAX020F010.UseVisualStyleBackColor = True
        '
        'btn248MAX020F010
        '
        Me.btn248MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn248MAX020F010.Location = New System.Drawing.Point(574, 86)
        Me.btn248MAX020F010.Name = "btn248MAX020F010"
        Me.btn248MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn248MAX020F010.TabIndex = 0
        Me.btn248MAX020F010.TabStop = False
        Me.btn248MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl247MAX020F010
        '
        Me.lbl247MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl247MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl247MAX020F010.Location = New System.Drawing.Point(506, 88)
        Me.lbl247MAX020F010.Name = "lbl247MAX020F010"
        Me.lbl247MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl247MAX020F010.TabIndex = 0
        Me.lbl247MAX020F010.Text = "999,999"
        Me.lbl247MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk246MAX020F010
        '
        Me.chk246MAX020F010.AutoSize = True
        Me.chk246MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk246MAX020F010.LinkControls = New String(-1) {}
        Me.chk246MAX020F010.Location = New System.Drawing.Point(406, 90)
        Me.chk246MAX020F010.Name = "chk246MAX020F010"
        Me.chk246MAX020F010.Size = New System.Drawing.Size(96, 17)
        Me.chk246MAX020F010.TabIndex = 0
        Me.chk246MAX020F010.TabStop = False
        Me.chk246MAX020F010.Text = "補助区分１"
        Me.chk246MAX020F010.UseVisualStyleBackColor = True
        '
        'btn245MAX020F010
        '
        Me.btn245MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn245MAX020F010.Location = New System.Drawing.Point(377, 86)
        Me.btn245MAX020F010.Name = "btn245MAX020F010"
        Me.btn245MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn245MAX020F010.TabIndex = 0
        Me.btn245MAX020F010.TabStop = False
        Me.btn245MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl244MAX020F010
        '
        Me.lbl244MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl244MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl244MAX020F010.Location = New System.Drawing.Point(309, 88)
        Me.lbl244MAX020F010.Name = "lbl244MAX020F010"
        Me.lbl244MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl244MAX020F010.TabIndex = 0
        Me.lbl244MAX020F010.Text = "999,999"
        Me.lbl244MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk243MAX020F010
        '
        Me.chk243MAX020F010.AutoSize = True
        Me.chk243MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk243MAX020F010.LinkControls = New String(-1) {}
        Me.chk243MAX020F010.Location = New System.Drawing.Point(209, 90)
        Me.chk243MAX020F010.Name = "chk243MAX020F010"
        Me.chk243MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk243MAX020F010.TabIndex = 0
        Me.chk243MAX020F010.TabStop = False
        Me.chk243MAX020F010.Text = "麻酔１"
        Me.chk243MAX020F010.UseVisualStyleBackColor = True
        '
        'btn242MAX020F010
        '
        Me.btn242MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn242MAX020F010.Location = New System.Drawing.Point(968, 61)
        Me.btn242MAX020F010.Name = "btn242MAX020F010"
        Me.btn242MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn242MAX020F010.TabIndex = 0
        Me.btn242MAX020F010.TabStop = False
        Me.btn242MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl241MAX020F010
        '
        Me.lbl241MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl241MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl241MAX020F010.Location = New System.Drawing.Point(900, 63)
        Me.lbl241MAX020F010.Name = "lbl241MAX020F010"
        Me.lbl241MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl241MAX020F010.TabIndex = 0
        Me.lbl241MAX020F010.Text = "999,999"
        Me.lbl241MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk240MAX020F010
        '
        Me.chk240MAX020F010.AutoSize = True
        Me.chk240MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk240MAX020F010.LinkControls = New String(-1) {}
        Me.chk240MAX020F010.Location = New System.Drawing.Point(800, 65)
        Me.chk240MAX020F010.Name = "chk240MAX020F010"
        Me.chk240MAX020F010.Size = New System.Drawing.Size(82, 17)
        Me.chk240MAX020F010.TabIndex = 0
        Me.chk240MAX020F010.TabStop = False
        Me.chk240MAX020F010.Text = "術前日数"
        Me.chk240MAX020F010.UseVisualStyleBackColor = True
        '
        'btn239MAX020F010
        '
        Me.btn239MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn239MAX020F010.Location = New System.Drawing.Point(771, 61)
        Me.btn239MAX020F010.Name = "btn239MAX020F010"
        Me.btn239MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn239MAX020F010.TabIndex = 0
        Me.btn239MAX020F010.TabStop = False
        Me.btn239MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl238MAX020F010
        '
        Me.lbl238MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl238MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl238MAX020F010.Location = New System.Drawing.Point(703, 63)
        Me.lbl238MAX020F010.Name = "lbl238MAX020F010"
        Me.lbl238MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl238MAX020F010.TabIndex = 0
        Me.lbl238MAX020F010.Text = "999,999"
        Me.lbl238MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk237MAX020F010
        '
        Me.chk237MAX020F010.AutoSize = True
        Me.chk237MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk237MAX020F010.LinkControls = New String(-1) {}
        Me.chk237MAX020F010.Location = New System.Drawing.Point(603, 65)
        Me.chk237MAX020F010.Name = "chk237MAX020F010"
        Me.chk237MAX020F010.Size = New System.Drawing.Size(54, 17)
        Me.chk237MAX020F010.TabIndex = 0
        Me.chk237MAX020F010.TabStop = False
        Me.chk237MAX020F010.Text = "医師"
        Me.chk237MAX020F010.UseVisualStyleBackColor = True
        '
        'btn236MAX020F010
        '
        Me.btn236MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn236MAX020F010.Location = New System.Drawing.Point(574, 61)
        Me.btn236MAX020F010.Name = "btn236MAX020F010"
        Me.btn236MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn236MAX020F010.TabIndex = 0
        Me.btn236MAX020F010.TabStop = False
        Me.btn236MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl235MAX020F010
        '
        Me.lbl235MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl235MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl235MAX020F010.Location = New System.Drawing.Point(506, 63)
        Me.lbl235MAX020F010.Name = "lbl235MAX020F010"
        Me.lbl235MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl235MAX020F010.TabIndex = 0
        Me.lbl235MAX020F010.Text = "999,999"
        Me.lbl235MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk234MAX020F010
        '
        Me.chk234MAX020F010.AutoSize = True
        Me.chk234MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk234MAX020F010.LinkControls = New String(-1) {}
        Me.chk234MAX020F010.Location = New System.Drawing.Point(406, 65)
        Me.chk234MAX020F010.Name = "chk234MAX020F010"
        Me.chk234MAX020F010.Size = New System.Drawing.Size(82, 17)
        Me.chk234MAX020F010.TabIndex = 0
        Me.chk234MAX020F010.TabStop = False
        Me.chk234MAX020F010.Text = "所要時間"
        Me.chk234MAX020F010.UseVisualStyleBackColor = True
        '
        'btn233MAX020F010
        '
        Me.btn233MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn233MAX020F010.Location = New System.Drawing.Point(377, 61)
        Me.btn233MAX020F010.Name = "btn233MAX020F010"
        Me.btn233MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn233MAX020F010.TabIndex = 0
        Me.btn233MAX020F010.TabStop = False
        Me.btn233MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl232MAX020F010
        '
        Me.lbl232MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl232MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl232MAX020F010.Location = New System.Drawing.Point(309, 63)
        Me.lbl232MAX020F010.Name = "lbl232MAX020F010"
        Me.lbl232MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl232MAX020F010.TabIndex = 0
        Me.lbl232MAX020F010.Text = "999,999"
        Me.lbl232MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk231MAX020F010
        '
        Me.chk231MAX020F010.AutoSize = True
        Me.chk231MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk231MAX020F010.LinkControls = New String(-1) {}
        Me.chk231MAX020F010.Location = New System.Drawing.Point(209, 65)
        Me.chk231MAX020F010.Name = "chk231MAX020F010"
        Me.chk231MAX020F010.Size = New System.Drawing.Size(82, 17)
        Me.chk231MAX020F010.TabIndex = 0
        Me.chk231MAX020F010.TabStop = False
        Me.chk231MAX020F010.Text = "対応病名"
        Me.chk231MAX020F010.UseVisualStyleBackColor = True
        '
        'btn230MAX020F010
        '
        Me.btn230MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn230MAX020F010.Location = New System.Drawing.Point(968, 36)
        Me.btn230MAX020F010.Name = "btn230MAX020F010"
        Me.btn230MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn230MAX020F010.TabIndex = 0
        Me.btn230MAX020F010.TabStop = False
        Me.btn230MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl229MAX020F010
        '
        Me.lbl229MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl229MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl229MAX020F010.Location = New System.Drawing.Point(900, 38)
        Me.lbl229MAX020F010.Name = "lbl229MAX020F010"
        Me.lbl229MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl229MAX020F010.TabIndex = 0
        Me.lbl229MAX020F010.Text = "999,999"
        Me.lbl229MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk228MAX020F010
        '
        Me.chk228MAX020F010.AutoSize = True
        Me.chk228MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk228MAX020F010.LinkControls = New String(-1) {}
        Me.chk228MAX020F010.Location = New System.Drawing.Point(800, 40)
        Me.chk228MAX020F010.Name = "chk228MAX020F010"
        Me.chk228MAX020F010.Size = New System.Drawing.Size(82, 17)
        Me.chk228MAX020F010.TabIndex = 0
        Me.chk228MAX020F010.TabStop = False
        Me.chk228MAX020F010.Text = "終了時刻"
        Me.chk228MAX020F010.UseVisualStyleBackColor = True
        '
        'btn227MAX020F010
        '
        Me.btn227MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn227MAX020F010.Location = New System.Drawing.Point(771, 36)
        Me.btn227MAX020F010.Name = "btn227MAX020F010"
        Me.btn227MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn227MAX020F010.TabIndex = 0
        Me.btn227MAX020F010.TabStop = False
        Me.btn227MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl226MAX020F010
        '
        Me.lbl226MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl226MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl226MAX020F010.Location = New System.Drawing.Point(703, 38)
        Me.lbl226MAX020F010.Name = "lbl226MAX020F010"
        Me.lbl226MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl226MAX020F010.TabIndex = 0
        Me.lbl226MAX020F010.Text = "999,999"
        Me.lbl226MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk225MAX020F010
        '
        Me.chk225MAX020F010.AutoSize = True
        Me.chk225MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk225MAX020F010.LinkControls = New String(-1) {}
        Me.chk225MAX020F010.Location = New System.Drawing.Point(603, 40)
        Me.chk225MAX020F010.Name = "chk225MAX020F010"
        Me.chk225MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk225MAX020F010.TabIndex = 0
        Me.chk225MAX020F010.TabStop = False
        Me.chk225MAX020F010.Text = "終了日"
        Me.chk225MAX020F010.UseVisualStyleBackColor = True
        '
        'btn224MAX020F010
        '
        Me.btn224MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn224MAX020F010.Location = New System.Drawing.Point(574, 36)
        Me.btn224MAX020F010.Name = "btn224MAX020F010"
        Me.btn224MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn224MAX020F010.TabIndex = 0
        Me.btn224MAX020F010.TabStop = False
        Me.btn224MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl223MAX020F010
        '
        Me.lbl223MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl223MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl223MAX020F010.Location = New System.Drawing.Point(506, 38)
        Me.lbl223MAX020F010.Name = "lbl223MAX020F010"
        Me.lbl223MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl223MAX020F010.TabIndex = 0
        Me.lbl223MAX020F010.Text = "999,999"
        Me.lbl223MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk222MAX020F010
        '
        Me.chk222MAX020F010.AutoSize = True
        Me.chk222MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk222MAX020F010.LinkControls = New String(-1) {}
        Me.chk222MAX020F010.Location = New System.Drawing.Point(406, 40)
        Me.chk222MAX020F010.Name = "chk222MAX020F010"
        Me.chk222MAX020F010.Size = New System.Drawing.Size(82, 17)
        Me.chk222MAX020F010.TabIndex = 0
        Me.chk222MAX020F010.TabStop = False
        Me.chk222MAX020F010.Text = "開始時刻"
        Me.chk222MAX020F010.UseVisualStyleBackColor = True
        '
        'btn221MAX020F010
        '
        Me.btn221MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn221MAX020F010.Location = New System.Drawing.Point(377, 36)
        Me.btn221MAX020F010.Name = "btn221MAX020F010"
        Me.btn221MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn221MAX020F010.TabIndex = 0
        Me.btn221MAX020F010.TabStop = False
        Me.btn221MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl220MAX020F010
        '
        Me.lbl220MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl220MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl220MAX020F010.Location = New System.Drawing.Point(309, 38)
        Me.lbl220MAX020F010.Name = "lbl220MAX020F010"
        Me.lbl220MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl220MAX020F010.TabIndex = 0
        Me.lbl220MAX020F010.Text = "999,999"
        Me.lbl220MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk219MAX020F010
        '
        Me.chk219MAX020F010.AutoSize = True
        Me.chk219MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk219MAX020F010.LinkControls = New String(-1) {}
        Me.chk219MAX020F010.Location = New System.Drawing.Point(209, 40)
        Me.chk219MAX020F010.Name = "chk219MAX020F010"
        Me.chk219MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk219MAX020F010.TabIndex = 0
        Me.chk219MAX020F010.TabStop = False
        Me.chk219MAX020F010.Text = "開始日"
        Me.chk219MAX020F010.UseVisualStyleBackColor = True
        '
        'btn264MAX020F010
        '
        Me.btn264MAX020F010.Enabled = False
        Me.btn264MAX020F010.Location = New System.Drawing.Point(1008, 11)
        Me.btn264MAX020F010.Name = "btn264MAX020F010"
        Me.btn264MAX020F010.Size = New System.Drawing.Size(85, 40)
        Me.btn264MAX020F010.TabIndex = 0
        Me.btn264MAX020F010.TabStop = False
        Me.btn264MAX020F010.Text = "実行" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(F8)"
        Me.btn264MAX020F010.UseVisualStyleBackColor = True
        '
        'btn218MAX020F010
        '
        Me.btn218MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn218MAX020F010.Location = New System.Drawing.Point(968, 11)
        Me.btn218MAX020F010.Name = "btn218MAX020F010"
        Me.btn218MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn218MAX020F010.TabIndex = 0
        Me.btn218MAX020F010.TabStop = False
        Me.btn218MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl217MAX020F010
        '
        Me.lbl217MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl217MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl217MAX020F010.Location = New System.Drawing.Point(900, 13)
        Me.lbl217MAX020F010.Name = "lbl217MAX020F010"
        Me.lbl217MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl217MAX020F010.TabIndex = 0
        Me.lbl217MAX020F010.Text = "999,999"
        Me.lbl217MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk216MAX020F010
        '
        Me.chk216MAX020F010.AutoSize = True
        Me.chk216MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk216MAX020F010.LinkControls = New String(-1) {}
        Me.chk216MAX020F010.Location = New System.Drawing.Point(800, 15)
        Me.chk216MAX020F010.Name = "chk216MAX020F010"
        Me.chk216MAX020F010.Size = New System.Drawing.Size(82, 17)
        Me.chk216MAX020F010.TabIndex = 0
        Me.chk216MAX020F010.TabStop = False
        Me.chk216MAX020F010.Text = "３桁分類"
        Me.chk216MAX020F010.UseVisualStyleBackColor = True
        '
        'btn215MAX020F010
        '
        Me.btn215MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn215MAX020F010.Location = New System.Drawing.Point(771, 11)
        Me.btn215MAX020F010.Name = "btn215MAX020F010"
        Me.btn215MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn215MAX020F010.TabIndex = 0
        Me.btn215MAX020F010.TabStop = False
        Me.btn215MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl214MAX020F010
        '
        Me.lbl214MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl214MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl214MAX020F010.Location = New System.Drawing.Point(703, 13)
        Me.lbl214MAX020F010.Name = "lbl214MAX020F010"
    End Sub

End Class
