Partial Public Class MAX020F010
    Inherits MAX000F020

    '''<summary>
    '''コントロールの初期化を行います
    '''</summary>
    '''<remarks>
    '''Do not change it's contents with code editor.
    '''</remarks>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'btn036MAX020F010
        '
        Me.btn036MAX020F010.Name = "btn036MAX020F010"
        Me.btn036MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn036MAX020F010.TabIndex = 0
        Me.btn036MAX020F010.TabStop = False
        Me.btn036MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl035MAX020F010
        '
        Me.lbl035MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl035MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl035MAX020F010.Location = New System.Drawing.Point(220, 66)
        Me.lbl035MAX020F010.Name = "lbl035MAX020F010"
        Me.lbl035MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl035MAX020F010.TabIndex = 0
        Me.lbl035MAX020F010.Text = "999,999"
        Me.lbl035MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk034MAX020F010
        '
        Me.chk034MAX020F010.AutoSize = True
        Me.chk034MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk034MAX020F010.LinkControls = New String(-1) {}
        Me.chk034MAX020F010.Location = New System.Drawing.Point(120, 67)
        Me.chk034MAX020F010.Name = "chk034MAX020F010"
        Me.chk034MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk034MAX020F010.TabIndex = 0
        Me.chk034MAX020F010.TabStop = False
        Me.chk034MAX020F010.Text = "入院日"
        Me.chk034MAX020F010.UseVisualStyleBackColor = True
        '
        'btn021MAX020F010
        '
        Me.btn021MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn021MAX020F010.Location = New System.Drawing.Point(881, 13)
        Me.btn021MAX020F010.Name = "btn021MAX020F010"
        Me.btn021MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn021MAX020F010.TabIndex = 0
        Me.btn021MAX020F010.TabStop = False
        Me.btn021MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl020MAX020F010
        '
        Me.lbl020MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl020MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl020MAX020F010.Location = New System.Drawing.Point(813, 15)
        Me.lbl020MAX020F010.Name = "lbl020MAX020F010"
        Me.lbl020MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl020MAX020F010.TabIndex = 0
        Me.lbl020MAX020F010.Text = "999,999"
        Me.lbl020MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk019MAX020F010
        '
        Me.chk019MAX020F010.AutoSize = True
        Me.chk019MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk019MAX020F010.LinkControls = New String(-1) {}
        Me.chk019MAX020F010.Location = New System.Drawing.Point(713, 17)
        Me.chk019MAX020F010.Name = "chk019MAX020F010"
        Me.chk019MAX020F010.Size = New System.Drawing.Size(96, 17)
        Me.chk019MAX020F010.TabIndex = 0
        Me.chk019MAX020F010.TabStop = False
        Me.chk019MAX020F010.Text = "退院科歴数"
        Me.chk019MAX020F010.UseVisualStyleBackColor = True
        '
        'btn018MAX020F010
        '
        Me.btn018MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn018MAX020F010.Location = New System.Drawing.Point(684, 13)
        Me.btn018MAX020F010.Name = "btn018MAX020F010"
        Me.btn018MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn018MAX020F010.TabIndex = 0
        Me.btn018MAX020F010.TabStop = False
        Me.btn018MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl017MAX020F010
        '
        Me.lbl017MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl017MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl017MAX020F010.Location = New System.Drawing.Point(616, 15)
        Me.lbl017MAX020F010.Name = "lbl017MAX020F010"
        Me.lbl017MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl017MAX020F010.TabIndex = 0
        Me.lbl017MAX020F010.Text = "999,999"
        Me.lbl017MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk016MAX020F010
        '
        Me.chk016MAX020F010.AutoSize = True
        Me.chk016MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk016MAX020F010.LinkControls = New String(-1) {}
        Me.chk016MAX020F010.Location = New System.Drawing.Point(516, 17)
        Me.chk016MAX020F010.Name = "chk016MAX020F010"
        Me.chk016MAX020F010.Size = New System.Drawing.Size(96, 17)
        Me.chk016MAX020F010.TabIndex = 0
        Me.chk016MAX020F010.TabStop = False
        Me.chk016MAX020F010.Text = "主科科歴数"
        Me.chk016MAX020F010.UseVisualStyleBackColor = True
        '
        'btn015MAX020F010
        '
        Me.btn015MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn015MAX020F010.Location = New System.Drawing.Point(487, 13)
        Me.btn015MAX020F010.Name = "btn015MAX020F010"
        Me.btn015MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn015MAX020F010.TabIndex = 0
        Me.btn015MAX020F010.TabStop = False
        Me.btn015MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl014MAX020F010
        '
        Me.lbl014MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl014MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl014MAX020F010.Location = New System.Drawing.Point(419, 15)
        Me.lbl014MAX020F010.Name = "lbl014MAX020F010"
        Me.lbl014MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl014MAX020F010.TabIndex = 0
        Me.lbl014MAX020F010.Text = "999,999"
        Me.lbl014MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk013MAX020F010
        '
        Me.chk013MAX020F010.AutoSize = True
        Me.chk013MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk013MAX020F010.LinkControls = New String(-1) {}
        Me.chk013MAX020F010.Location = New System.Drawing.Point(319, 17)
        Me.chk013MAX020F010.Name = "chk013MAX020F010"
        Me.chk013MAX020F010.Size = New System.Drawing.Size(96, 17)
        Me.chk013MAX020F010.TabIndex = 0
        Me.chk013MAX020F010.TabStop = False
        Me.chk013MAX020F010.Text = "入院科歴数"
        Me.chk013MAX020F010.UseVisualStyleBackColor = True
        '
        'btn033MAX020F010
        '
        Me.btn033MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn033MAX020F010.Location = New System.Drawing.Point(881, 38)
        Me.btn033MAX020F010.Name = "btn033MAX020F010"
        Me.btn033MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn033MAX020F010.TabIndex = 0
        Me.btn033MAX020F010.TabStop = False
        Me.btn033MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl032MAX020F010
        '
        Me.lbl032MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl032MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl032MAX020F010.Location = New System.Drawing.Point(813, 40)
        Me.lbl032MAX020F010.Name = "lbl032MAX020F010"
        Me.lbl032MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl032MAX020F010.TabIndex = 0
        Me.lbl032MAX020F010.Text = "999,999"
        Me.lbl032MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk031MAX020F010
        '
        Me.chk031MAX020F010.AutoSize = True
        Me.chk031MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk031MAX020F010.LinkControls = New String(-1) {}
        Me.chk031MAX020F010.Location = New System.Drawing.Point(713, 42)
        Me.chk031MAX020F010.Name = "chk031MAX020F010"
        Me.chk031MAX020F010.Size = New System.Drawing.Size(54, 17)
        Me.chk031MAX020F010.TabIndex = 0
        Me.chk031MAX020F010.TabStop = False
        Me.chk031MAX020F010.Text = "医師"
        Me.chk031MAX020F010.UseVisualStyleBackColor = True
        '
        'btn030MAX020F010
        '
        Me.btn030MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn030MAX020F010.Location = New System.Drawing.Point(684, 38)
        Me.btn030MAX020F010.Name = "btn030MAX020F010"
        Me.btn030MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn030MAX020F010.TabIndex = 0
        Me.btn030MAX020F010.TabStop = False
        Me.btn030MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl029MAX020F010
        '
        Me.lbl029MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl029MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl029MAX020F010.Location = New System.Drawing.Point(616, 40)
        Me.lbl029MAX020F010.Name = "lbl029MAX020F010"
        Me.lbl029MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl029MAX020F010.TabIndex = 0
        Me.lbl029MAX020F010.Text = "999,999"
        Me.lbl029MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk028MAX020F010
        '
        Me.chk028MAX020F010.AutoSize = True
        Me.chk028MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk028MAX020F010.LinkControls = New String(-1) {}
        Me.chk028MAX020F010.Location = New System.Drawing.Point(516, 42)
        Me.chk028MAX020F010.Name = "chk028MAX020F010"
        Me.chk028MAX020F010.Size = New System.Drawing.Size(82, 17)
        Me.chk028MAX020F010.TabIndex = 0
        Me.chk028MAX020F010.TabStop = False
        Me.chk028MAX020F010.Text = "在院日数"
        Me.chk028MAX020F010.UseVisualStyleBackColor = True
        '
        'btn027MAX020F010
        '
        Me.btn027MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn027MAX020F010.Location = New System.Drawing.Point(487, 38)
        Me.btn027MAX020F010.Name = "btn027MAX020F010"
        Me.btn027MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn027MAX020F010.TabIndex = 0
        Me.btn027MAX020F010.TabStop = False
        Me.btn027MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl026MAX020F010
        '
        Me.lbl026MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl026MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl026MAX020F010.Location = New System.Drawing.Point(419, 40)
        Me.lbl026MAX020F010.Name = "lbl026MAX020F010"
        Me.lbl026MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl026MAX020F010.TabIndex = 0
        Me.lbl026MAX020F010.Text = "999,999"
        Me.lbl026MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk025MAX020F010
        '
        Me.chk025MAX020F010.AutoSize = True
        Me.chk025MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk025MAX020F010.LinkControls = New String(-1) {}
        Me.chk025MAX020F010.Location = New System.Drawing.Point(319, 42)
        Me.chk025MAX020F010.Name = "chk025MAX020F010"
        Me.chk025MAX020F010.Size = New System.Drawing.Size(54, 17)
        Me.chk025MAX020F010.TabIndex = 0
        Me.chk025MAX020F010.TabStop = False
        Me.chk025MAX020F010.Text = "病棟"
        Me.chk025MAX020F010.UseVisualStyleBackColor = True
        '
        'btn024MAX020F010
        '
        Me.btn024MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn024MAX020F010.Location = New System.Drawing.Point(288, 38)
        Me.btn024MAX020F010.Name = "btn024MAX020F010"
        Me.btn024MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn024MAX020F010.TabIndex = 0
        Me.btn024MAX020F010.TabStop = False
        Me.btn024MAX020F010.UseVisualStyleBackColor = True
        '
        'btn012MAX020F010
        '
        Me.btn012MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn012MAX020F010.Location = New System.Drawing.Point(288, 13)
        Me.btn012MAX020F010.Name = "btn012MAX020F010"
        Me.btn012MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn012MAX020F010.TabIndex = 0
        Me.btn012MAX020F010.TabStop = False
        Me.btn012MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl023MAX020F010
        '
        Me.lbl023MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl023MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl023MAX020F010.Location = New System.Drawing.Point(220, 40)
        Me.lbl023MAX020F010.Name = "lbl023MAX020F010"
        Me.lbl023MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl023MAX020F010.TabIndex = 0
        Me.lbl023MAX020F010.Text = "999,999"
        Me.lbl023MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl011MAX020F010
        '
        Me.lbl011MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl011MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl011MAX020F010.Location = New System.Drawing.Point(220, 15)
        Me.lbl011MAX020F010.Name = "lbl011MAX020F010"
        Me.lbl011MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl011MAX020F010.TabIndex = 0
        Me.lbl011MAX020F010.Text = "999,999"
        Me.lbl011MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk022MAX020F010
        '
        Me.chk022MAX020F010.AutoSize = True
        Me.chk022MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk022MAX020F010.LinkControls = New String(-1) {}
        Me.chk022MAX020F010.Location = New System.Drawing.Point(120, 42)
        Me.chk022MAX020F010.Name = "chk022MAX020F010"
        Me.chk022MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk022MAX020F010.TabIndex = 0
        Me.chk022MAX020F010.TabStop = False
        Me.chk022MAX020F010.Text = "診療科"
        Me.chk022MAX020F010.UseVisualStyleBackColor = True
        '
        'chk010MAX020F010
        '
        Me.chk010MAX020F010.AutoEllipsis = True
        Me.chk010MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk010MAX020F010.LinkControls = New String(-1) {}
        Me.chk010MAX020F010.Location = New System.Drawing.Point(120, 17)
        Me.chk010MAX020F010.Name = "chk010MAX020F010"
        Me.chk010MAX020F010.Size = New System.Drawing.Size(96, 17)
        Me.chk010MAX020F010.TabIndex = 0
        Me.chk010MAX020F010.TabStop = False
        Me.chk010MAX020F010.Text = "病歴番号"
        Me.chk010MAX020F010.UseVisualStyleBackColor = True
        '
        'chk008MAX020F010
        '
        Me.chk008MAX020F010.AutoSize = True
        Me.chk008MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk008MAX020F010.LinkControls = New String(-1) {}
        Me.chk008MAX020F010.Location = New System.Drawing.Point(8, 15)
        Me.chk008MAX020F010.Name = "chk008MAX020F010"
        Me.chk008MAX020F010.Size = New System.Drawing.Size(107, 20)
        Me.chk008MAX020F010.TabIndex = 0
        Me.chk008MAX020F010.TabStop = False
        Me.chk008MAX020F010.Text = "入退院歴数"
        Me.chk008MAX020F010.UseVisualStyleBackColor = True
        '
        'chk071MAX020F010
        '
        Me.chk071MAX020F010.AutoSize = True
        Me.chk071MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk071MAX020F010.LinkControls = New String(-1) {}
        Me.chk071MAX020F010.Location = New System.Drawing.Point(8, 15)
        Me.chk071MAX020F010.Name = "chk071MAX020F010"
        Me.chk071MAX020F010.Size = New System.Drawing.Size(75, 20)
        Me.chk071MAX020F010.TabIndex = 0
        Me.chk071MAX020F010.TabStop = False
        Me.chk071MAX020F010.Text = "科歴数"
        Me.chk071MAX020F010.UseVisualStyleBackColor = True
        '
        'chk073MAX020F010
        '
        Me.chk073MAX020F010.AutoEllipsis = True
        Me.chk073MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk073MAX020F010.LinkControls = New String(-1) {}
        Me.chk073MAX020F010.Location = New System.Drawing.Point(120, 17)
        Me.chk073MAX020F010.Name = "chk073MAX020F010"
        Me.chk073MAX020F010.Size = New System.Drawing.Size(96, 17)
        Me.chk073MAX020F010.TabIndex = 0
        Me.chk073MAX020F010.TabStop = False
        Me.chk073MAX020F010.Text = "病歴番号"
        Me.chk073MAX020F010.UseVisualStyleBackColor = True
        '
        'chk082MAX020F010
        '
        Me.chk082MAX020F010.AutoSize = True
        Me.chk082MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk082MAX020F010.LinkControls = New String(-1) {}
        Me.chk082MAX020F010.Location = New System.Drawing.Point(120, 42)
        Me.chk082MAX020F010.Name = "chk082MAX020F010"
        Me.chk082MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk082MAX020F010.TabIndex = 0
        Me.chk082MAX020F010.TabStop = False
        Me.chk082MAX020F010.Text = "診療科"
        Me.chk082MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl074MAX020F010
        '
        Me.lbl074MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl074MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl074MAX020F010.Location = New System.Drawing.Point(220, 15)
        Me.lbl074MAX020F010.Name = "lbl074MAX020F010"
        Me.lbl074MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl074MAX020F010.TabIndex = 0
        Me.lbl074MAX020F010.Text = "999,999"
        Me.lbl074MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl083MAX020F010
        '
        Me.lbl083MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl083MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl083MAX020F010.Location = New System.Drawing.Point(220, 40)
        Me.lbl083MAX020F010.Name = "lbl083MAX020F010"
        Me.lbl083MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl083MAX020F010.TabIndex = 0
        Me.lbl083MAX020F010.Text = "999,999"
        Me.lbl083MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn075MAX020F010
        '
        Me.btn075MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn075MAX020F010.Location = New System.Drawing.Point(288, 13)
        Me.btn075MAX020F010.Name = "btn075MAX020F010"
        Me.btn075MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn075MAX020F010.TabIndex = 0
        Me.btn075MAX020F010.TabStop = False
        Me.btn075MAX020F010.UseVisualStyleBackColor = True
        '
        'btn084MAX020F010
        '
        Me.btn084MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn084MAX020F010.Location = New System.Drawing.Point(288, 38)
        Me.btn084MAX020F010.Name = "btn084MAX020F010"
        Me.btn084MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn084MAX020F010.TabIndex = 0
        Me.btn084MAX020F010.TabStop = False
        Me.btn084MAX020F010.UseVisualStyleBackColor = True
        '
        'chk085MAX020F010
        '
        Me.chk085MAX020F010.AutoSize = True
        Me.chk085MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk085MAX020F010.LinkControls = New String(-1) {}
        Me.chk085MAX020F010.Location = New System.Drawing.Point(319, 42)
        Me.chk085MAX020F010.Name = "chk085MAX020F010"
        Me.chk085MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk085MAX020F010.TabIndex = 0
        Me.chk085MAX020F010.TabStop = False
        Me.chk085MAX020F010.Text = "主病棟"
        Me.chk085MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl086MAX020F010
        '
        Me.lbl086MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl086MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl086MAX020F010.Location = New System.Drawing.Point(419, 40)
        Me.lbl086MAX020F010.Name = "lbl086MAX020F010"
        Me.lbl086MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl086MAX020F010.TabIndex = 0
        Me.lbl086MAX020F010.Text = "999,999"
        Me.lbl086MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn087MAX020F010
        '
        Me.btn087MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn087MAX020F010.Location = New System.Drawing.Point(487, 38)
        Me.btn087MAX020F010.Name = "btn087MAX020F010"
        Me.btn087MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn087MAX020F010.TabIndex = 0
        Me.btn087MAX020F010.TabStop = False
        Me.btn087MAX020F010.UseVisualStyleBackColor = True
        '
        'chk088MAX020F010
        '
        Me.chk088MAX020F010.AutoSize = True
        Me.chk088MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk088MAX020F010.LinkControls = New String(-1) {}
        Me.chk088MAX020F010.Location = New System.Drawing.Point(516, 42)
        Me.chk088MAX020F010.Name = "chk088MAX020F010"
        Me.chk088MAX020F010.Size = New System.Drawing.Size(82, 17)
        Me.chk088MAX020F010.TabIndex = 0
        Me.chk088MAX020F010.TabStop = False
        Me.chk088MAX020F010.Text = "在院日数"
        Me.chk088MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl089MAX020F010
        '
        Me.lbl089MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl089MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl089MAX020F010.Location = New System.Drawing.Point(616, 40)
        Me.lbl089MAX020F010.Name = "lbl089MAX020F010"
        Me.lbl089MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl089MAX020F010.TabIndex = 0
        Me.lbl089MAX020F010.Text = "999,999"
        Me.lbl089MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn090MAX020F010
        '
        Me.btn090MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn090MAX020F010.Location = New System.Drawing.Point(684, 38)
        Me.btn090MAX020F010.Name = "btn090MAX020F010"
        Me.btn090MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn090MAX020F010.TabIndex = 0
        Me.btn090MAX020F010.TabStop = False
        Me.btn090MAX020F010.UseVisualStyleBackColor = True
        '
        'chk091MAX020F010
        '
        Me.chk091MAX020F010.AutoSize = True
        Me.chk091MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk091MAX020F010.LinkControls = New String(-1) {}
        Me.chk091MAX020F010.Location = New System.Drawing.Point(713, 42)
        Me.chk091MAX020F010.Name = "chk091MAX020F010"
        Me.chk091MAX020F010.Size = New System.Drawing.Size(82, 17)
        Me.chk091MAX020F010.TabIndex = 0
        Me.chk091MAX020F010.TabStop = False
        Me.chk091MAX020F010.Text = "代表医師"
        Me.chk091MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl092MAX020F010
        '
        Me.lbl092MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl092MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl092MAX020F010.Location = New System.Drawing.Point(813, 40)
        Me.lbl092MAX020F010.Name = "lbl092MAX020F010"
        Me.lbl092MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl092MAX020F010.TabIndex = 0
        Me.lbl092MAX020F010.Text = "999,999"
        Me.lbl092MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn093MAX020F010
        '
        Me.btn093MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn093MAX020F010.Location = New System.Drawing.Point(881, 38)
        Me.btn093MAX020F010.Name = "btn093MAX020F010"
        Me.btn093MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn093MAX020F010.TabIndex = 0
        Me.btn093MAX020F010.TabStop = False
        Me.btn093MAX020F010.UseVisualStyleBackColor = True
        '
        'chk076MAX020F010
        '
        Me.chk076MAX020F010.AutoSize = True
        Me.chk076MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk076MAX020F010.LinkControls = New String(-1) {}
        Me.chk076MAX020F010.Location = New System.Drawing.Point(319, 17)
        Me.chk076MAX020F010.Name = "chk076MAX020F010"
        Me.chk076MAX020F010.Size = New System.Drawing.Size(82, 17)
        Me.chk076MAX020F010.TabIndex = 0
        Me.chk076MAX020F010.TabStop = False
        Me.chk076MAX020F010.Text = "郵便番号"
        Me.chk076MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl077MAX020F010
        '
        Me.lbl077MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl077MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl077MAX020F010.Location = New System.Drawing.Point(419, 15)
        Me.lbl077MAX020F010.Name = "lbl077MAX020F010"
        Me.lbl077MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl077MAX020F010.TabIndex = 0
        Me.lbl077MAX020F010.Text = "999,999"
        Me.lbl077MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn078MAX020F010
        '
        Me.btn078MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn078MAX020F010.Location = New System.Drawing.Point(487, 13)
        Me.btn078MAX020F010.Name = "btn078MAX020F010"
        Me.btn078MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn078MAX020F010.TabIndex = 0
        Me.btn078MAX020F010.TabStop = False
        Me.btn078MAX020F010.UseVisualStyleBackColor = True
        '
        'chk079MAX020F010
        '
        Me.chk079MAX020F010.AutoSize = True
        Me.chk079MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk079MAX020F010.LinkControls = New String(-1) {}
        Me.chk079MAX020F010.Location = New System.Drawing.Point(516, 17)
        Me.chk079MAX020F010.Name = "chk079MAX020F010"
        Me.chk079MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk079MAX020F010.TabIndex = 0
        Me.chk079MAX020F010.TabStop = False
        Me.chk079MAX020F010.Text = "診療圏"
        Me.chk079MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl080MAX020F010
        '
        Me.lbl080MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl080MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl080MAX020F010.Location = New System.Drawing.Point(616, 15)
        Me.lbl080MAX020F010.Name = "lbl080MAX020F010"
        Me.lbl080MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl080MAX020F010.TabIndex = 0
        Me.lbl080MAX020F010.Text = "999,999"
        Me.lbl080MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn081MAX020F010
        '
        Me.btn081MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn081MAX020F010.Location = New System.Drawing.Point(684, 13)
        Me.btn081MAX020F010.Name = "btn081MAX020F010"
        Me.btn081MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn081MAX020F010.TabIndex = 0
        Me.btn081MAX020F010.TabStop = False
        Me.btn081MAX020F010.UseVisualStyleBackColor = True
        '
        'chk094MAX020F010
        '
        Me.chk094MAX020F010.AutoSize = True
        Me.chk094MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk094MAX020F010.LinkControls = New String(-1) {}
        Me.chk094MAX020F010.Location = New System.Drawing.Point(120, 67)
        Me.chk094MAX020F010.Name = "chk094MAX020F010"
        Me.chk094MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk094MAX020F010.TabIndex = 0
        Me.chk094MAX020F010.TabStop = False
        Me.chk094MAX020F010.Text = "開始日"
        Me.chk094MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl095MAX020F010
        '
        Me.lbl095MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl095MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl095MAX020F010.Location = New System.Drawing.Point(220, 65)
        Me.lbl095MAX020F010.Name = "lbl095MAX020F010"
        Me.lbl095MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl095MAX020F010.TabIndex = 0
        Me.lbl095MAX020F010.Text = "999,999"
        Me.lbl095MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn096MAX020F010
        '
        Me.btn096MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn096MAX020F010.Location = New System.Drawing.Point(288, 63)
        Me.btn096MAX020F010.Name = "btn096MAX020F010"
        Me.btn096MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn096MAX020F010.TabIndex = 0
        Me.btn096MAX020F010.TabStop = False
        Me.btn096MAX020F010.UseVisualStyleBackColor = True
        '
        'chk097MAX020F010
        '
        Me.chk097MAX020F010.AutoSize = True
        Me.chk097MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk097MAX020F010.LinkControls = New String(-1) {}
        Me.chk097MAX020F010.Location = New System.Drawing.Point(319, 67)
        Me.chk097MAX020F010.Name = "chk097MAX020F010"
        Me.chk097MAX020F010.Size = New System.Drawing.Size(96, 17)
        Me.chk097MAX020F010.TabIndex = 0
        Me.chk097MAX020F010.TabStop = False
        Me.chk097MAX020F010.Text = "開始時年齢"
        Me.chk097MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl098MAX020F010
        '
        Me.lbl098MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl098MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl098MAX020F010.Location = New System.Drawing.Point(419, 65)
        Me.lbl098MAX020F010.Name = "lbl098MAX020F010"
        Me.lbl098MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl098MAX020F010.TabIndex = 0
        Me.lbl098MAX020F010.Text = "999,999"
        Me.lbl098MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn099MAX020F010
        '
        Me.btn099MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn099MAX020F010.Location = New System.Drawing.Point(487, 63)
        Me.btn099MAX020F010.Name = "btn099MAX020F010"
        Me.btn099MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn099MAX020F010.TabIndex = 0
        Me.btn099MAX020F010.TabStop = False
        Me.btn099MAX020F010.UseVisualStyleBackColor = True
        '
        'chk100MAX020F010
        '
        Me.chk100MAX020F010.AutoSize = True
        Me.chk100MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk100MAX020F010.LinkControls = New String(-1) {}
        Me.chk100MAX020F010.Location = New System.Drawing.Point(516, 67)
        Me.chk100MAX020F010.Name = "chk100MAX020F010"
        Me.chk100MAX020F010.Size = New System.Drawing.Size(82, 17)
        Me.chk100MAX020F010.TabIndex = 0
        Me.chk100MAX020F010.TabStop = False
        Me.chk100MAX020F010.Text = "開始経路"
        Me.chk100MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl101MAX020F010
        '
        Me.lbl101MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl101MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl101MAX020F010.Location = New System.Drawing.Point(616, 65)
        Me.lbl101MAX020F010.Name = "lbl101MAX020F010"
        Me.lbl101MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl101MAX020F010.TabIndex = 0
        Me.lbl101MAX020F010.Text = "999,999"
        Me.lbl101MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn102MAX020F010
        '
        Me.btn102MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn102MAX020F010.Location = New System.Drawing.Point(684, 63)
        Me.btn102MAX020F010.Name = "btn102MAX020F010"
        Me.btn102MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn102MAX020F010.TabIndex = 0
        Me.btn102MAX020F010.TabStop = False
        Me.btn102MAX020F010.UseVisualStyleBackColor = True
        '
        'chk110MAX020F010
        '
        Me.chk110MAX020F010.AutoSize = True
        Me.chk110MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk110MAX020F010.LinkControls = New String(-1) {}
        Me.chk110MAX020F010.Location = New System.Drawing.Point(120, 92)
        Me.chk110MAX020F010.Name = "chk110MAX020F010"
        Me.chk110MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk110MAX020F010.TabIndex = 0
        Me.chk110MAX020F010.TabStop = False
        Me.chk110MAX020F010.Text = "終了日"
        Me.chk110MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl111MAX020F010
        '
        Me.lbl111MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl111MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl111MAX020F010.Location = New System.Drawing.Point(220, 90)
        Me.lbl111MAX020F010.Name = "lbl111MAX020F010"
        Me.lbl111MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl111MAX020F010.TabIndex = 0
        Me.lbl111MAX020F010.Text = "999,999"
        Me.lbl111MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn112MAX020F010
        '
        Me.btn112MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn112MAX020F010.Location = New System.Drawing.Point(288, 88)
        Me.btn112MAX020F010.Name = "btn112MAX020F010"
        Me.btn112MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn112MAX020F010.TabIndex = 0
        Me.btn112MAX020F010.TabStop = False
        Me.btn112MAX020F010.UseVisualStyleBackColor = True
        '
        'chk113MAX020F010
        '
        Me.chk113MAX020F010.AutoSize = True
        Me.chk113MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk113MAX020F010.LinkControls = New String(-1) {}
        Me.chk113MAX020F010.Location = New System.Drawing.Point(319, 92)
        Me.chk113MAX020F010.Name = "chk113MAX020F010"
        Me.chk113MAX020F010.Size = New System.Drawing.Size(96, 17)
        Me.chk113MAX020F010.TabIndex = 0
        Me.chk113MAX020F010.TabStop = False
        Me.chk113MAX020F010.Text = "終了時年齢"
        Me.chk113MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl114MAX020F010
        '
        Me.lbl114MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl114MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl114MAX020F010.Location = New System.Drawing.Point(419, 90)
        Me.lbl114MAX020F010.Name = "lbl114MAX020F010"
        Me.lbl114MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl114MAX020F010.TabIndex = 0
        Me.lbl114MAX020F010.Text = "999,999"
        Me.lbl114MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn115MAX020F010
        '
        Me.btn115MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn115MAX020F010.Location = New System.Drawing.Point(487, 88)
        Me.btn115MAX020F010.Name = "btn115MAX020F010"
        Me.btn115MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn115MAX020F010.TabIndex = 0
        Me.btn115MAX020F010.TabStop = False
        Me.btn115MAX020F010.UseVisualStyleBackColor = True
        '
        'chk130MAX020F010
        '
        Me.chk130MAX020F010.AutoSize = True
        Me.chk130MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk130MAX020F010.LinkControls = New String(-1) {}
        Me.chk130MAX020F010.Location = New System.Drawing.Point(120, 142)
        Me.chk130MAX020F010.Name = "chk130MAX020F010"
        Me.chk130MAX020F010.Size = New System.Drawing.Size(68, 17)
        Me.chk130MAX020F010.TabIndex = 0
        Me.chk130MAX020F010.TabStop = False
        Me.chk130MAX020F010.Text = "主病名"
        Me.chk130MAX020F010.UseVisualStyleBackColor = True
        '
        'lbl131MAX020F010
        '
        Me.lbl131MAX020F010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl131MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl131MAX020F010.Location = New System.Drawing.Point(220, 140)
        Me.lbl131MAX020F010.Name = "lbl131MAX020F010"
        Me.lbl131MAX020F010.Size = New System.Drawing.Size(65, 20)
        Me.lbl131MAX020F010.TabIndex = 0
        Me.lbl131MAX020F010.Text = "999,999"
        Me.lbl131MAX020F010.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn132MAX020F010
        '
        Me.btn132MAX020F010.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btn132MAX020F010.Location = New System.Drawing.Point(288, 138)
        Me.btn132MAX020F010.Name = "btn132MAX020F010"
        Me.btn132MAX020F010.Size = New System.Drawing.Size(24, 24)
        Me.btn132MAX020F010.TabIndex = 0
        Me.btn132MAX020F010.TabStop = False
        Me.btn132MAX020F010.UseVisualStyleBackColor = True
        '
        'chk124MAX020F010
        '
        Me.chk124MAX020F010.AutoSize = True
        Me.chk124MAX020F010.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk124MAX020F010.LinkControls = New String(-1) {}
        Me.chk124MAX020F010.Location = New System.Drawing.Point(516, 117)
        Me.chk124MAX020F010.Name = "chk124MAX020F010"
        Me.chk124MAX020F010.Size = New System.Drawing.Size(82, 17)
        Me.chk124MAX020F010.TabIndex = 0
        Me.chk124MAX020F010.TabStop = False
        Me.chk124MAX020F010.Text = "終了転帰"
        Me.chk124MAX020F010.UseVisualStyleBackColor = True
        '
        'grp070MAX020F010
        '
        Me.grp070MAX020F010.Controls.Add(Me.lbl072MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.btn126MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.lbl129MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.lbl128MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.lbl127MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.lbl125MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.btn118MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.lbl123MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.lbl122MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.lbl121MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.lbl120MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.lbl119MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.lbl109MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.lbl108MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.lbl107MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.lbl106MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.lbl105MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.lbl104MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.btn102MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.lbl103MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.lbl117MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.chk116MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.chk124MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.btn132MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.lbl131MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.chk130MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.btn115MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.lbl114MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.chk113MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.btn112MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.lbl111MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.chk110MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.lbl101MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.chk100MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.btn099MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.lbl098MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.chk097MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.btn096MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.lbl095MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.chk094MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.btn081MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.lbl080MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.chk079MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.btn078MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.lbl077MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.chk076MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.btn093MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.lbl092MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.chk091MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.btn090MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.lbl089MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.chk088MAX020F010)
        Me.grp070MAX020F010.Controls.Add(Me.btn087MAX020F010)

    End Sub

End Class
