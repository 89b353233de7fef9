Partial Class maincad
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart13()
        '
        'Label90
        '
        Me.Label90.Size = New System.Drawing.Size(57, 19)
        Me.Label90.TabIndex = 39
        Me.Label90.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Numeric２階考無置換床
        '
        Me.Numeric２階考無置換床.DecimalPlaces = 2
        Me.Numeric２階考無置換床.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric２階考無置換床.Location = New System.Drawing.Point(351, 271)
        Me.Numeric２階考無置換床.Name = "Numeric２階考無置換床"
        Me.Numeric２階考無置換床.ReadOnly = True
        Me.Numeric２階考無置換床.Size = New System.Drawing.Size(70, 19)
        Me.Numeric２階考無置換床.TabIndex = 38
        Me.Numeric２階考無置換床.Tag = "12"
        Me.Numeric２階考無置換床.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric２階考無床
        '
        Me.Numeric２階考無床.DecimalPlaces = 2
        Me.Numeric２階考無床.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric２階考無床.Location = New System.Drawing.Point(351, 241)
        Me.Numeric２階考無床.Name = "Numeric２階考無床"
        Me.Numeric２階考無床.ReadOnly = True
        Me.Numeric２階考無床.Size = New System.Drawing.Size(70, 19)
        Me.Numeric２階考無床.TabIndex = 37
        Me.Numeric２階考無床.Tag = "11"
        Me.Numeric２階考無床.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric２階吹抜
        '
        Me.Numeric２階吹抜.DecimalPlaces = 2
        Me.Numeric２階吹抜.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric２階吹抜.Location = New System.Drawing.Point(351, 211)
        Me.Numeric２階吹抜.Name = "Numeric２階吹抜"
        Me.Numeric２階吹抜.ReadOnly = True
        Me.Numeric２階吹抜.Size = New System.Drawing.Size(70, 19)
        Me.Numeric２階吹抜.TabIndex = 36
        Me.Numeric２階吹抜.Tag = "10"
        Me.Numeric２階吹抜.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric２階ＯＨ
        '
        Me.Numeric２階ＯＨ.DecimalPlaces = 2
        Me.Numeric２階ＯＨ.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric２階ＯＨ.Location = New System.Drawing.Point(351, 151)
        Me.Numeric２階ＯＨ.Name = "Numeric２階ＯＨ"
        Me.Numeric２階ＯＨ.ReadOnly = True
        Me.Numeric２階ＯＨ.Size = New System.Drawing.Size(70, 19)
        Me.Numeric２階ＯＨ.TabIndex = 35
        Me.Numeric２階ＯＨ.Tag = "9"
        Me.Numeric２階ＯＨ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric２階ＢＡＬ
        '
        Me.Numeric２階ＢＡＬ.DecimalPlaces = 2
        Me.Numeric２階ＢＡＬ.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric２階ＢＡＬ.Location = New System.Drawing.Point(351, 121)
        Me.Numeric２階ＢＡＬ.Name = "Numeric２階ＢＡＬ"
        Me.Numeric２階ＢＡＬ.ReadOnly = True
        Me.Numeric２階ＢＡＬ.Size = New System.Drawing.Size(70, 19)
        Me.Numeric２階ＢＡＬ.TabIndex = 34
        Me.Numeric２階ＢＡＬ.Tag = "8"
        Me.Numeric２階ＢＡＬ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric２階小屋裏
        '
        Me.Numeric２階小屋裏.DecimalPlaces = 2
        Me.Numeric２階小屋裏.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric２階小屋裏.Location = New System.Drawing.Point(351, 91)
        Me.Numeric２階小屋裏.Name = "Numeric２階小屋裏"
        Me.Numeric２階小屋裏.ReadOnly = True
        Me.Numeric２階小屋裏.Size = New System.Drawing.Size(70, 19)
        Me.Numeric２階小屋裏.TabIndex = 33
        Me.Numeric２階小屋裏.Tag = "7"
        Me.Numeric２階小屋裏.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric２階床面積
        '
        Me.Numeric２階床面積.BackColor = System.Drawing.SystemColors.Control
        Me.Numeric２階床面積.DecimalPlaces = 2
        Me.Numeric２階床面積.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric２階床面積.Location = New System.Drawing.Point(351, 61)
        Me.Numeric２階床面積.Name = "Numeric２階床面積"
        Me.Numeric２階床面積.ReadOnly = True
        Me.Numeric２階床面積.Size = New System.Drawing.Size(70, 19)
        Me.Numeric２階床面積.TabIndex = 32
        Me.Numeric２階床面積.Tag = "6"
        Me.Numeric２階床面積.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelＤＦ１階申請床
        '
        Me.LabelＤＦ１階申請床.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ１階申請床.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ１階申請床.Location = New System.Drawing.Point(234, 301)
        Me.LabelＤＦ１階申請床.Name = "LabelＤＦ１階申請床"
        Me.LabelＤＦ１階申請床.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ１階申請床.TabIndex = 31
        Me.LabelＤＦ１階申請床.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＤＦ１階考無置換床
        '
        Me.LabelＤＦ１階考無置換床.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ１階考無置換床.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ１階考無置換床.Location = New System.Drawing.Point(234, 271)
        Me.LabelＤＦ１階考無置換床.Name = "LabelＤＦ１階考無置換床"
        Me.LabelＤＦ１階考無置換床.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ１階考無置換床.TabIndex = 30
        Me.LabelＤＦ１階考無置換床.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label87
        '
        Me.Label87.BackColor = System.Drawing.SystemColors.Control
        Me.Label87.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label87.Location = New System.Drawing.Point(234, 241)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(84, 19)
        Me.Label87.TabIndex = 29
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label86
        '
        Me.Label86.BackColor = System.Drawing.SystemColors.Control
        Me.Label86.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label86.Location = New System.Drawing.Point(234, 211)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(84, 19)
        Me.Label86.TabIndex = 28
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＤＦ１階ポーチ
        '
        Me.LabelＤＦ１階ポーチ.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ１階ポーチ.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ１階ポーチ.Location = New System.Drawing.Point(234, 181)
        Me.LabelＤＦ１階ポーチ.Name = "LabelＤＦ１階ポーチ"
        Me.LabelＤＦ１階ポーチ.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ１階ポーチ.TabIndex = 27
        Me.LabelＤＦ１階ポーチ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.BackColor = System.Drawing.SystemColors.Control
        Me.Label84.Location = New System.Drawing.Point(45, 271)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(101, 12)
        Me.Label84.TabIndex = 26
        Me.Label84.Text = "考慮無置換床面積"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.BackColor = System.Drawing.SystemColors.Control
        Me.Label83.Location = New System.Drawing.Point(156, 40)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(65, 12)
        Me.Label83.TabIndex = 25
        Me.Label83.Text = "１　階　㎡"
        '
        'Label１階申請床
        '
        Me.Label１階申請床.BackColor = System.Drawing.SystemColors.Control
        Me.Label１階申請床.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label１階申請床.Location = New System.Drawing.Point(156, 301)
        Me.Label１階申請床.Name = "Label１階申請床"
        Me.Label１階申請床.Size = New System.Drawing.Size(57, 19)
        Me.Label１階申請床.TabIndex = 24
        Me.Label１階申請床.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label81
        '
        Me.Label81.BackColor = System.Drawing.SystemColors.Control
        Me.Label81.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label81.Location = New System.Drawing.Point(156, 241)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(57, 19)
        Me.Label81.TabIndex = 23
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label80
        '
        Me.Label80.BackColor = System.Drawing.SystemColors.Control
        Me.Label80.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label80.Location = New System.Drawing.Point(156, 211)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(57, 19)
        Me.Label80.TabIndex = 22
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＤＦ１階ＢＡＬ
        '
        Me.LabelＤＦ１階ＢＡＬ.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ１階ＢＡＬ.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ１階ＢＡＬ.Location = New System.Drawing.Point(234, 121)
        Me.LabelＤＦ１階ＢＡＬ.Name = "LabelＤＦ１階ＢＡＬ"
        Me.LabelＤＦ１階ＢＡＬ.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ１階ＢＡＬ.TabIndex = 21
        Me.LabelＤＦ１階ＢＡＬ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＤＦ１階ＯＨ
        '
        Me.LabelＤＦ１階ＯＨ.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ１階ＯＨ.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ１階ＯＨ.Location = New System.Drawing.Point(234, 151)
        Me.LabelＤＦ１階ＯＨ.Name = "LabelＤＦ１階ＯＨ"
        Me.LabelＤＦ１階ＯＨ.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ１階ＯＨ.TabIndex = 20
        Me.LabelＤＦ１階ＯＨ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＤＦ１階小屋裏
        '
        Me.LabelＤＦ１階小屋裏.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ１階小屋裏.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ１階小屋裏.Location = New System.Drawing.Point(234, 91)
        Me.LabelＤＦ１階小屋裏.Name = "LabelＤＦ１階小屋裏"
        Me.LabelＤＦ１階小屋裏.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ１階小屋裏.TabIndex = 19
        Me.LabelＤＦ１階小屋裏.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label76
        '
        Me.Label76.BackColor = System.Drawing.Color.White
        Me.Label76.Location = New System.Drawing.Point(45, 374)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(90, 16)
        Me.Label76.TabIndex = 18
        Me.Label76.Text = "算定方法"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label75
        '
        Me.Label75.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label75.Location = New System.Drawing.Point(45, 301)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(90, 16)
        Me.Label75.TabIndex = 17
        Me.Label75.Text = "申請床面積"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.BackColor = System.Drawing.SystemColors.Control
        Me.Label74.Location = New System.Drawing.Point(45, 284)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(101, 12)
        Me.Label74.TabIndex = 16
        Me.Label74.Text = "(吹抜等の開口部)"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.BackColor = System.Drawing.SystemColors.Control
        Me.Label73.Location = New System.Drawing.Point(58, 242)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(77, 12)
        Me.Label73.TabIndex = 15
        Me.Label73.Text = "考慮無床面積"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.BackColor = System.Drawing.SystemColors.Control
        Me.Label72.Location = New System.Drawing.Point(76, 212)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(29, 12)
        Me.Label72.TabIndex = 14
        Me.Label72.Text = "吹抜"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.BackColor = System.Drawing.SystemColors.Control
        Me.Label71.Location = New System.Drawing.Point(73, 182)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(41, 12)
        Me.Label71.TabIndex = 13
        Me.Label71.Text = "ポーチ"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.BackColor = System.Drawing.SystemColors.Control
        Me.Label70.Location = New System.Drawing.Point(52, 152)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(83, 12)
        Me.Label70.TabIndex = 12
        Me.Label70.Text = "OH(ｵｰﾊﾞｰﾊﾝｸﾞ)"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.BackColor = System.Drawing.SystemColors.Control
        Me.Label69.Location = New System.Drawing.Point(58, 122)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(71, 12)
        Me.Label69.TabIndex = 11
        Me.Label69.Text = "Bal(ﾊﾞﾙｺﾆｰ)"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.BackColor = System.Drawing.SystemColors.Control
        Me.Label68.Location = New System.Drawing.Point(20, 92)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(125, 12)
        Me.Label68.TabIndex = 10
        Me.Label68.Text = "小屋裏物置・太陽光Ｐ"
        '
        'Label67
        '
        Me.Label67.BackColor = System.Drawing.Color.Cyan
        Me.Label67.Location = New System.Drawing.Point(45, 61)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(90, 16)
        Me.Label67.TabIndex = 9
        Me.Label67.Text = "壁量用床面積"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelＤＦ１階床面積
        '
        Me.LabelＤＦ１階床面積.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ１階床面積.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ１階床面積.Location = New System.Drawing.Point(234, 61)
        Me.LabelＤＦ１階床面積.Name = "LabelＤＦ１階床面積"
        Me.LabelＤＦ１階床面積.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ１階床面積.TabIndex = 8
        Me.LabelＤＦ１階床面積.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Numeric１階考無置換床
        '
        Me.Numeric１階考無置換床.DecimalPlaces = 2
        Me.Numeric１階考無置換床.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric１階考無置換床.Location = New System.Drawing.Point(156, 271)
        Me.Numeric１階考無置換床.Name = "Numeric１階考無置換床"
        Me.Numeric１階考無置換床.ReadOnly = True
        Me.Numeric１階考無置換床.Size = New System.Drawing.Size(70, 19)
        Me.Numeric１階考無置換床.TabIndex = 7
        Me.Numeric１階考無置換床.Tag = "5"
        Me.Numeric１階考無置換床.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric１階ポーチ
        '
        Me.Numeric１階ポーチ.DecimalPlaces = 2
        Me.Numeric１階ポーチ.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric１階ポーチ.Location = New System.Drawing.Point(156, 181)
        Me.Numeric１階ポーチ.Name = "Numeric１階ポーチ"
        Me.Numeric１階ポーチ.ReadOnly = True
        Me.Numeric１階ポーチ.Size = New System.Drawing.Size(70, 19)
        Me.Numeric１階ポーチ.TabIndex = 6
        Me.Numeric１階ポーチ.Tag = "4"
        Me.Numeric１階ポーチ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric１階ＯＨ
        '
        Me.Numeric１階ＯＨ.DecimalPlaces = 2
        Me.Numeric１階ＯＨ.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric１階ＯＨ.Location = New System.Drawing.Point(156, 151)
        Me.Numeric１階ＯＨ.Name = "Numeric１階ＯＨ"
        Me.Numeric１階ＯＨ.ReadOnly = True
        Me.Numeric１階ＯＨ.Size = New System.Drawing.Size(70, 19)
        Me.Numeric１階ＯＨ.TabIndex = 5
        Me.Numeric１階ＯＨ.Tag = "3"
        Me.Numeric１階ＯＨ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric１階ＢＡＬ
        '
        Me.Numeric１階ＢＡＬ.DecimalPlaces = 2
        Me.Numeric１階ＢＡＬ.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric１階ＢＡＬ.Location = New System.Drawing.Point(156, 121)
        Me.Numeric１階ＢＡＬ.Name = "Numeric１階ＢＡＬ"
        Me.Numeric１階ＢＡＬ.ReadOnly = True
        Me.Numeric１階ＢＡＬ.Size = New System.Drawing.Size(70, 19)
        Me.Numeric１階ＢＡＬ.TabIndex = 4
        Me.Numeric１階ＢＡＬ.Tag = "2"
        Me.Numeric１階ＢＡＬ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric１階小屋裏
        '
        Me.Numeric１階小屋裏.DecimalPlaces = 2
        Me.Numeric１階小屋裏.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric１階小屋裏.Location = New System.Drawing.Point(156, 91)
        Me.Numeric１階小屋裏.Name = "Numeric１階小屋裏"
        Me.Numeric１階小屋裏.ReadOnly = True
        Me.Numeric１階小屋裏.Size = New System.Drawing.Size(70, 19)
        Me.Numeric１階小屋裏.TabIndex = 3
        Me.Numeric１階小屋裏.Tag = "1"
        Me.Numeric１階小屋裏.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric１階床面積
        '
        Me.Numeric１階床面積.BackColor = System.Drawing.SystemColors.Control
        Me.Numeric１階床面積.DecimalPlaces = 2
        Me.Numeric１階床面積.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric１階床面積.Location = New System.Drawing.Point(156, 61)
        Me.Numeric１階床面積.Name = "Numeric１階床面積"
        Me.Numeric１階床面積.ReadOnly = True
        Me.Numeric１階床面積.Size = New System.Drawing.Size(70, 19)
        Me.Numeric１階床面積.TabIndex = 2
        Me.Numeric１階床面積.Tag = "0"
        Me.Numeric１階床面積.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPage4
        '
        Me.TabPage4.AutoScroll = True
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage4.Controls.Add(Me.Panel特殊壁)
        Me.TabPage4.Location = New System.Drawing.Point(4, 21)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(842, 689)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "特殊壁"
        '
        'Panel特殊壁
        '
        Me.Panel特殊壁.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel特殊壁.Controls.Add(Me.Button特殊複写Ｔ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊複写Ｓ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊複写Ｒ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊複写Ｑ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊複写Ｐ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊複写Ｏ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊複写Ｎ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊複写Ｍ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊複写Ｌ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊複写Ｋ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊複写Ｊ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊複写Ｉ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊複写Ｈ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊複写Ｇ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊複写Ｆ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊複写Ｅ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊複写Ｄ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊複写Ｃ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊複写Ｂ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊仕倍Ｔ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊仕倍Ｓ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊仕倍Ｒ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊仕倍Ｑ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊仕倍Ｐ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊仕倍Ｏ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊仕倍Ｎ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊仕倍Ｍ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊仕倍Ｌ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊仕倍Ｋ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊仕倍Ｊ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊仕倍Ｉ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊仕倍Ｈ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊仕倍Ｇ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊仕倍Ｆ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊仕倍Ｅ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊仕倍Ｄ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊仕倍Ｃ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊仕倍Ｂ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊複写Ａ)
        Me.Panel特殊壁.Controls.Add(Me.Button特殊仕倍Ａ)
        Me.Panel特殊壁.Controls.Add(Me.Picture特殊壁)
        Me.Panel特殊壁.Location = New System.Drawing.Point(20, 0)
        Me.Panel特殊壁.Name = "Panel特殊壁"
        Me.Panel特殊壁.Size = New System.Drawing.Size(780, 2390)
        Me.Panel特殊壁.TabIndex = 2
        '
        'Button特殊複写Ｔ
        '
        Me.Button特殊複写Ｔ.Location = New System.Drawing.Point(422, 250)
        Me.Button特殊複写Ｔ.Name = "Button特殊複写Ｔ"
        Me.Button特殊複写Ｔ.Size = New System.Drawing.Size(67, 21)
        Me.Button特殊複写Ｔ.TabIndex = 39
        Me.Button特殊複写Ｔ.Tag = "20"
        Me.Button特殊複写Ｔ.Text = "複　写"
        Me.Button特殊複写Ｔ.UseVisualStyleBackColor = True
        '
        'Button特殊複写Ｓ
        '
        Me.Button特殊複写Ｓ.Location = New System.Drawing.Point(422, 225)
        Me.Button特殊複写Ｓ.Name = "Button特殊複写Ｓ"
        Me.Button特殊複写Ｓ.Size = New System.Drawing.Size(67, 21)
        Me.Button特殊複写Ｓ.TabIndex = 38
        Me.Button特殊複写Ｓ.Tag = "19"
        Me.Button特殊複写Ｓ.Text = "複　写"
        Me.Button特殊複写Ｓ.UseVisualStyleBackColor = True
        '
        'Button特殊複写Ｒ
        '
        Me.Button特殊複写Ｒ.Location = New System.Drawing.Point(423, 198)
        Me.Button特殊複写Ｒ.Name = "Button特殊複写Ｒ"
        Me.Button特殊複写Ｒ.Size = New System.Drawing.Size(67, 21)
        Me.Button特殊複写Ｒ.TabIndex = 37
        Me.Button特殊複写Ｒ.Tag = "18"
        Me.Button特殊複写Ｒ.Text = "複　写"
        Me.Button特殊複写Ｒ.UseVisualStyleBackColor = True
        '
        'Button特殊複写Ｑ
        '
        Me.Button特殊複写Ｑ.Location = New System.Drawing.Point(423, 170)
        Me.Button特殊複写Ｑ.Name = "Button特殊複写Ｑ"
        Me.Button特殊複写Ｑ.Size = New System.Drawing.Size(67, 21)
        Me.Button特殊複写Ｑ.TabIndex = 36
        Me.Button特殊複写Ｑ.Tag = "17"
        Me.Button特殊複写Ｑ.Text = "複　写"
        Me.Button特殊複写Ｑ.UseVisualStyleBackColor = True
        '
        'Button特殊複写Ｐ
        '
        Me.Button特殊複写Ｐ.Location = New System.Drawing.Point(423, 144)
        Me.Button特殊複写Ｐ.Name = "Button特殊複写Ｐ"
        Me.Button特殊複写Ｐ.Size = New System.Drawing.Size(67, 21)
        Me.Button特殊複写Ｐ.TabIndex = 35
        Me.Button特殊複写Ｐ.Tag = "16"
        Me.Button特殊複写Ｐ.Text = "複　写"
        Me.Button特殊複写Ｐ.UseVisualStyleBackColor = True
        '
        'Button特殊複写Ｏ
        '
        Me.Button特殊複写Ｏ.Location = New System.Drawing.Point(423, 118)
        Me.Button特殊複写Ｏ.Name = "Button特殊複写Ｏ"
        Me.Button特殊複写Ｏ.Size = New System.Drawing.Size(67, 21)
        Me.Button特殊複写Ｏ.TabIndex = 34
        Me.Button特殊複写Ｏ.Tag = "15"
        Me.Button特殊複写Ｏ.Text = "複　写"
        Me.Button特殊複写Ｏ.UseVisualStyleBackColor = True
        '
        'Button特殊複写Ｎ
        '
        Me.Button特殊複写Ｎ.Location = New System.Drawing.Point(423, 91)
        Me.Button特殊複写Ｎ.Name = "Button特殊複写Ｎ"
        Me.Button特殊複写Ｎ.Size = New System.Drawing.Size(67, 21)
        Me.Button特殊複写Ｎ.TabIndex = 33
        Me.Button特殊複写Ｎ.Tag = "14"
        Me.Button特殊複写Ｎ.Text = "複　写"
        Me.Button特殊複写Ｎ.UseVisualStyleBackColor = True
        '
        'Button特殊複写Ｍ
        '
        Me.Button特殊複写Ｍ.Location = New System.Drawing.Point(423, 64)
        Me.Button特殊複写Ｍ.Name = "Button特殊複写Ｍ"
        Me.Button特殊複写Ｍ.Size = New System.Drawing.Size(67, 21)
        Me.Button特殊複写Ｍ.TabIndex = 32
        Me.Button特殊複写Ｍ.Tag = "13"
        Me.Button特殊複写Ｍ.Text = "複　写"
        Me.Button特殊複写Ｍ.UseVisualStyleBackColor = True
        '
        'Button特殊複写Ｌ
        '
        Me.Button特殊複写Ｌ.Location = New System.Drawing.Point(423, 37)
        Me.Button特殊複写Ｌ.Name = "Button特殊複写Ｌ"
        Me.Button特殊複写Ｌ.Size = New System.Drawing.Size(67, 21)
        Me.Button特殊複写Ｌ.TabIndex = 31
        Me.Button特殊複写Ｌ.Tag = "12"
        Me.Button特殊複写Ｌ.Text = "複　写"
        Me.Button特殊複写Ｌ.UseVisualStyleBackColor = True
        '
        'Button特殊複写Ｋ
        '
        Me.Button特殊複写Ｋ.Location = New System.Drawing.Point(423, 10)
        Me.Button特殊複写Ｋ.Name = "Button特殊複写Ｋ"
        Me.Button特殊複写Ｋ.Size = New System.Drawing.Size(67, 21)
        Me.Button特殊複写Ｋ.TabIndex = 30
        Me.Button特殊複写Ｋ.Tag = "11"
        Me.Button特殊複写Ｋ.Text = "複　写"
        Me.Button特殊複写Ｋ.UseVisualStyleBackColor = True
        '
        'Button特殊複写Ｊ
        '
        Me.Button特殊複写Ｊ.Location = New System.Drawing.Point(349, 250)
        Me.Button特殊複写Ｊ.Name = "Button特殊複写Ｊ"
        Me.Button特殊複写Ｊ.Size = New System.Drawing.Size(67, 21)
        Me.Button特殊複写Ｊ.TabIndex = 29
        Me.Button特殊複写Ｊ.Tag = "10"
        Me.Button特殊複写Ｊ.Text = "複　写"
        Me.Button特殊複写Ｊ.UseVisualStyleBackColor = True
        '
        'Button特殊複写Ｉ
        '
        Me.Button特殊複写Ｉ.Location = New System.Drawing.Point(349, 225)
        Me.Button特殊複写Ｉ.Name = "Button特殊複写Ｉ"
        Me.Button特殊複写Ｉ.Size = New System.Drawing.Size(67, 21)
        Me.Button特殊複写Ｉ.TabIndex = 28
        Me.Button特殊複写Ｉ.Tag = "9"
        Me.Button特殊複写Ｉ.Text = "複　写"
        Me.Button特殊複写Ｉ.UseVisualStyleBackColor = True
        '
        'Button特殊複写Ｈ
        '
        Me.Button特殊複写Ｈ.Location = New System.Drawing.Point(349, 198)
        Me.Button特殊複写Ｈ.Name = "Button特殊複写Ｈ"
        Me.Button特殊複写Ｈ.Size = New System.Drawing.Size(67, 21)
        Me.Button特殊複写Ｈ.TabIndex = 27
        Me.Button特殊複写Ｈ.Tag = "8"
        Me.Button特殊複写Ｈ.Text = "複　写"
        Me.Button特殊複写Ｈ.UseVisualStyleBackColor = True
        '
        'Button特殊複写Ｇ
        '
        Me.Button特殊複写Ｇ.Location = New System.Drawing.Point(349, 170)
        Me.Button特殊複写Ｇ.Name = "Button特殊複写Ｇ"
        Me.Button特殊複写Ｇ.Size = New System.Drawing.Size(67, 21)
        Me.Button特殊複写Ｇ.TabIndex = 26
        Me.Button特殊複写Ｇ.Tag = "7"
        Me.Button特殊複写Ｇ.Text = "複　写"
        Me.Button特殊複写Ｇ.UseVisualStyleBackColor = True
        '
        'Button特殊複写Ｆ
        '
        Me.Button特殊複写Ｆ.Location = New System.Drawing.Point(349, 144)
        Me.Button特殊複写Ｆ.Name = "Button特殊複写Ｆ"
        Me.Button特殊複写Ｆ.Size = New System.Drawing.Size(67, 21)
        Me.Button特殊複写Ｆ.TabIndex = 25
        Me.Button特殊複写Ｆ.Tag = "6"
        Me.Button特殊複写Ｆ.Text = "複　写"
        Me.Button特殊複写Ｆ.UseVisualStyleBackColor = True
        '
        'Button特殊複写Ｅ
        '
        Me.Button特殊複写Ｅ.Location = New System.Drawing.Point(349, 118)
        Me.Button特殊複写Ｅ.Name = "Button特殊複写Ｅ"
        Me.Button特殊複写Ｅ.Size = New System.Drawing.Size(67, 21)
        Me.Button特殊複写Ｅ.TabIndex = 24
        Me.Button特殊複写Ｅ.Tag = "5"
        Me.Button特殊複写Ｅ.Text = "複　写"
        Me.Button特殊複写Ｅ.UseVisualStyleBackColor = True
        '
        'Button特殊複写Ｄ
        '
        Me.Button特殊複写Ｄ.Location = New System.Drawing.Point(349, 91)
        Me.Button特殊複写Ｄ.Name = "Button特殊複写Ｄ"
        Me.Button特殊複写Ｄ.Size = New System.Drawing.Size(67, 21)
        Me.Button特殊複写Ｄ.TabIndex = 23
        Me.Button特殊複写Ｄ.Tag = "4"
        Me.Button特殊複写Ｄ.Text = "複　写"
        Me.Button特殊複写Ｄ.UseVisualStyleBackColor = True
        '
        'Button特殊複写Ｃ
        '
        Me.Button特殊複写Ｃ.Location = New System.Drawing.Point(349, 64)
        Me.Button特殊複写Ｃ.Name = "Button特殊複写Ｃ"
        Me.Button特殊複写Ｃ.Size = New System.Drawing.Size(67, 21)
        Me.Button特殊複写Ｃ.TabIndex = 22
        Me.Button特殊複写Ｃ.Tag = "3"
        Me.Button特殊複写Ｃ.Text = "複　写"
        Me.Button特殊複写Ｃ.UseVisualStyleBackColor = True
        '
        'Button特殊複写Ｂ
        '
        Me.Button特殊複写Ｂ.Location = New System.Drawing.Point(349, 37)
        Me.Button特殊複写Ｂ.Name = "Button特殊複写Ｂ"
        Me.Button特殊複写Ｂ.Size = New System.Drawing.Size(67, 21)
        Me.Button特殊複写Ｂ.TabIndex = 21
        Me.Button特殊複写Ｂ.Tag = "2"
        Me.Button特殊複写Ｂ.Text = "複　写"
        Me.Button特殊複写Ｂ.UseVisualStyleBackColor = True
        '
        'Button特殊仕倍Ｔ
        '
        Me.Button特殊仕倍Ｔ.Location = New System.Drawing.Point(196, 251)
        Me.Button特殊仕倍Ｔ.Name = "Button特殊仕倍Ｔ"
        Me.Button特殊仕倍Ｔ.Size = New System.Drawing.Size(119, 21)
        Me.Button特殊仕倍Ｔ.TabIndex = 20
        Me.Button特殊仕倍Ｔ.Tag = "20"
        Me.Button特殊仕倍Ｔ.Text = "仕様・倍率設定"
        Me.Button特殊仕倍Ｔ.UseVisualStyleBackColor = True
        '
        'Button特殊仕倍Ｓ
        '
        Me.Button特殊仕倍Ｓ.Location = New System.Drawing.Point(196, 225)
        Me.Button特殊仕倍Ｓ.Name = "Button特殊仕倍Ｓ"
        Me.Button特殊仕倍Ｓ.Size = New System.Drawing.Size(119, 21)
        Me.Button特殊仕倍Ｓ.TabIndex = 19
        Me.Button特殊仕倍Ｓ.Tag = "19"
        Me.Button特殊仕倍Ｓ.Text = "仕様・倍率設定"
        Me.Button特殊仕倍Ｓ.UseVisualStyleBackColor = True
        '
        'Button特殊仕倍Ｒ
        '
        Me.Button特殊仕倍Ｒ.Location = New System.Drawing.Point(196, 197)
        Me.Button特殊仕倍Ｒ.Name = "Button特殊仕倍Ｒ"
        Me.Button特殊仕倍Ｒ.Size = New System.Drawing.Size(119, 21)
        Me.Button特殊仕倍Ｒ.TabIndex = 18
        Me.Button特殊仕倍Ｒ.Tag = "18"
        Me.Button特殊仕倍Ｒ.Text = "仕様・倍率設定"
        Me.Button特殊仕倍Ｒ.UseVisualStyleBackColor = True
        '
        'Button特殊仕倍Ｑ
        '
        Me.Button特殊仕倍Ｑ.Location = New System.Drawing.Point(196, 170)
        Me.Button特殊仕倍Ｑ.Name = "Button特殊仕倍Ｑ"
        Me.Button特殊仕倍Ｑ.Size = New System.Drawing.Size(119, 21)
        Me.Button特殊仕倍Ｑ.TabIndex = 17
        Me.Button特殊仕倍Ｑ.Tag = "17"
        Me.Button特殊仕倍Ｑ.Text = "仕様・倍率設定"
        Me.Button特殊仕倍Ｑ.UseVisualStyleBackColor = True
        '
        'Button特殊仕倍Ｐ
        '
        Me.Button特殊仕倍Ｐ.Location = New System.Drawing.Point(196, 144)
        Me.Button特殊仕倍Ｐ.Name = "Button特殊仕倍Ｐ"
        Me.Button特殊仕倍Ｐ.Size = New System.Drawing.Size(119, 21)
        Me.Button特殊仕倍Ｐ.TabIndex = 16
        Me.Button特殊仕倍Ｐ.Tag = "16"
        Me.Button特殊仕倍Ｐ.Text = "仕様・倍率設定"
        Me.Button特殊仕倍Ｐ.UseVisualStyleBackColor = True
        '
        'Button特殊仕倍Ｏ
        '
        Me.Button特殊仕倍Ｏ.Location = New System.Drawing.Point(196, 118)
        Me.Button特殊仕倍Ｏ.Name = "Button特殊仕倍Ｏ"
        Me.Button特殊仕倍Ｏ.Size = New System.Drawing.Size(119, 21)
        Me.Button特殊仕倍Ｏ.TabIndex = 15
        Me.Button特殊仕倍Ｏ.Tag = "15"
        Me.Button特殊仕倍Ｏ.Text = "仕様・倍率設定"
        Me.Button特殊仕倍Ｏ.UseVisualStyleBackColor = True
        '
        'Button特殊仕倍Ｎ
        '
        Me.Button特殊仕倍Ｎ.Location = New System.Drawing.Point(196, 91)
        Me.Button特殊仕倍Ｎ.Name = "Button特殊仕倍Ｎ"
        Me.Button特殊仕倍Ｎ.Size = New System.Drawing.Size(119, 21)
        Me.Button特殊仕倍Ｎ.TabIndex = 14
        Me.Button特殊仕倍Ｎ.Tag = "14"
        Me.Button特殊仕倍Ｎ.Text = "仕様・倍率設定"
        Me.Button特殊仕倍Ｎ.UseVisualStyleBackColor = True
        '
        'Button特殊仕倍Ｍ
        '
        Me.Button特殊仕倍Ｍ.Location = New System.Drawing.Point(196, 64)
        Me.Button特殊仕倍Ｍ.Name = "Button特殊仕倍Ｍ"
        Me.Button特殊仕倍Ｍ.Size = New System.Drawing.Size(119, 21)
        Me.Button特殊仕倍Ｍ.TabIndex = 13
        Me.Button特殊仕倍Ｍ.Tag = "13"
        Me.Button特殊仕倍Ｍ.Text = "仕様・倍率設定"
        Me.Button特殊仕倍Ｍ.UseVisualStyleBackColor = True
        '
        'Button特殊仕倍Ｌ
        '
        Me.Button特殊仕倍Ｌ.Location = New System.Drawing.Point(196, 37)
        Me.Button特殊仕倍Ｌ.Name = "Button特殊仕倍Ｌ"
        Me.Button特殊仕倍Ｌ.Size = New System.Drawing.Size(119, 21)
        Me.Button特殊仕倍Ｌ.TabIndex = 12
        Me.Button特殊仕倍Ｌ.Tag = "12"
        Me.Button特殊仕倍Ｌ.Text = "仕様・倍率設定"
        Me.Button特殊仕倍Ｌ.UseVisualStyleBackColor = True
        '
        'Button特殊仕倍Ｋ
        '
        Me.Button特殊仕倍Ｋ.Location = New System.Drawing.Point(196, 10)
        Me.Button特殊仕倍Ｋ.Name = "Button特殊仕倍Ｋ"
        Me.Button特殊仕倍Ｋ.Size = New System.Drawing.Size(119, 21)
        Me.Button特殊仕倍Ｋ.TabIndex = 11
        Me.Button特殊仕倍Ｋ.Tag = "11"
        Me.Button特殊仕倍Ｋ.Text = "仕様・倍率設定"
        Me.Button特殊仕倍Ｋ.UseVisualStyleBackColor = True
        '
        'Button特殊仕倍Ｊ
        '
        Me.Button特殊仕倍Ｊ.Location = New System.Drawing.Point(71, 252)
        Me.Button特殊仕倍Ｊ.Name = "Button特殊仕倍Ｊ"
        Me.Button特殊仕倍Ｊ.Size = New System.Drawing.Size(119, 21)
        Me.Button特殊仕倍Ｊ.TabIndex = 10
        Me.Button特殊仕倍Ｊ.Tag = "10"
        Me.Button特殊仕倍Ｊ.Text = "仕様・倍率設定"
        Me.Button特殊仕倍Ｊ.UseVisualStyleBackColor = True
        '
        'Button特殊仕倍Ｉ
        '
        Me.Button特殊仕倍Ｉ.Location = New System.Drawing.Point(71, 225)
        Me.Button特殊仕倍Ｉ.Name = "Button特殊仕倍Ｉ"
        Me.Button特殊仕倍Ｉ.Size = New System.Drawing.Size(119, 21)
        Me.Button特殊仕倍Ｉ.TabIndex = 9
        Me.Button特殊仕倍Ｉ.Tag = "9"
        Me.Button特殊仕倍Ｉ.Text = "仕様・倍率設定"
        Me.Button特殊仕倍Ｉ.UseVisualStyleBackColor = True
        '
        'Button特殊仕倍Ｈ
        '
        Me.Button特殊仕倍Ｈ.Location = New System.Drawing.Point(71, 198)
        Me.Button特殊仕倍Ｈ.Name = "Button特殊仕倍Ｈ"
        Me.Button特殊仕倍Ｈ.Size = New System.Drawing.Size(119, 21)
        Me.Button特殊仕倍Ｈ.TabIndex = 8
        Me.Button特殊仕倍Ｈ.Tag = "8"
        Me.Button特殊仕倍Ｈ.Text = "仕様・倍率設定"
        Me.Button特殊仕倍Ｈ.UseVisualStyleBackColor = True
        '
        'Button特殊仕倍Ｇ
        '
        Me.Button特殊仕倍Ｇ.Location = New System.Drawing.Point(71, 171)
        Me.Button特殊仕倍Ｇ.Name = "Button特殊仕倍Ｇ"
        Me.Button特殊仕倍Ｇ.Size = New System.Drawing.Size(119, 21)
        Me.Button特殊仕倍Ｇ.TabIndex = 7
        Me.Button特殊仕倍Ｇ.Tag = "7"
        Me.Button特殊仕倍Ｇ.Text = "仕様・倍率設定"
        Me.Button特殊仕倍Ｇ.UseVisualStyleBackColor = True
        '
        'Button特殊仕倍Ｆ
        '
        Me.Button特殊仕倍Ｆ.Location = New System.Drawing.Point(71, 144)
        Me.Button特殊仕倍Ｆ.Name = "Button特殊仕倍Ｆ"
        Me.Button特殊仕倍Ｆ.Size = New System.Drawing.Size(119, 21)
        Me.Button特殊仕倍Ｆ.TabIndex = 6
        Me.Button特殊仕倍Ｆ.Tag = "6"
        Me.Button特殊仕倍Ｆ.Text = "仕様・倍率設定"
        Me.Button特殊仕倍Ｆ.UseVisualStyleBackColor = True
        '
        'Button特殊仕倍Ｅ
        '
        Me.Button特殊仕倍Ｅ.Location = New System.Drawing.Point(71, 118)
        Me.Button特殊仕倍Ｅ.Name = "Button特殊仕倍Ｅ"
        Me.Button特殊仕倍Ｅ.Size = New System.Drawing.Size(119, 21)
        Me.Button特殊仕倍Ｅ.TabIndex = 5
        Me.Button特殊仕倍Ｅ.Tag = "5"
        Me.Button特殊仕倍Ｅ.Text = "仕様・倍率設定"
        Me.Button特殊仕倍Ｅ.UseVisualStyleBackColor = True
        '
        'Button特殊仕倍Ｄ
        '
        Me.Button特殊仕倍Ｄ.Location = New System.Drawing.Point(71, 91)
        Me.Button特殊仕倍Ｄ.Name = "Button特殊仕倍Ｄ"
        Me.Button特殊仕倍Ｄ.Size = New System.Drawing.Size(119, 21)
        Me.Button特殊仕倍Ｄ.TabIndex = 4
        Me.Button特殊仕倍Ｄ.Tag = "4"
        Me.Button特殊仕倍Ｄ.Text = "仕様・倍率設定"
        Me.Button特殊仕倍Ｄ.UseVisualStyleBackColor = True
        '
        'Button特殊仕倍Ｃ
        '
        Me.Button特殊仕倍Ｃ.Location = New System.Drawing.Point(71, 64)
        Me.Button特殊仕倍Ｃ.Name = "Button特殊仕倍Ｃ"
        Me.Button特殊仕倍Ｃ.Size = New System.Drawing.Size(119, 21)
        Me.Button特殊仕倍Ｃ.TabIndex = 3
        Me.Button特殊仕倍Ｃ.Tag = "3"
        Me.Button特殊仕倍Ｃ.Text = "仕様・倍率設定"
        Me.Button特殊仕倍Ｃ.UseVisualStyleBackColor = True
        '
        'Button特殊仕倍Ｂ
        '
        Me.Button特殊仕倍Ｂ.Location = New System.Drawing.Point(71, 37)
        Me.Button特殊仕倍Ｂ.Name = "Button特殊仕倍Ｂ"
        Me.Button特殊仕倍Ｂ.Size = New System.Drawing.Size(119, 21)
        Me.Button特殊仕倍Ｂ.TabIndex = 2
        Me.Button特殊仕倍Ｂ.Tag = "2"
        Me.Button特殊仕倍Ｂ.Text = "仕様・倍率設定"
        Me.Button特殊仕倍Ｂ.UseVisualStyleBackColor = True
        '
        'Button特殊複写Ａ
        '
        Me.Button特殊複写Ａ.Location = New System.Drawing.Point(349, 10)
        Me.Button特殊複写Ａ.Name = "Button特殊複写Ａ"
        Me.Button特殊複写Ａ.Size = New System.Drawing.Size(67, 21)
        Me.Button特殊複写Ａ.TabIndex = 1
        Me.Button特殊複写Ａ.Tag = "1"
        Me.Button特殊複写Ａ.Text = "複　写"
        Me.Button特殊複写Ａ.UseVisualStyleBackColor = True
        '
        'Button特殊仕倍Ａ
        '
        Me.Button特殊仕倍Ａ.Location = New System.Drawing.Point(71, 10)
        Me.Button特殊仕倍Ａ.Name = "Button特殊仕倍Ａ"
        Me.Button特殊仕倍Ａ.Size = New System.Drawing.Size(119, 21)
        Me.Button特殊仕倍Ａ.TabIndex = 0
        Me.Button特殊仕倍Ａ.Tag = "1"
        Me.Button特殊仕倍Ａ.Text = "仕様・倍率設定"
        Me.Button特殊仕倍Ａ.UseVisualStyleBackColor = True
        '
        'Picture特殊壁
        '
        Me.Picture特殊壁.BackColor = System.Drawing.SystemColors.Control
        Me.Picture特殊壁.Location = New System.Drawing.Point(0, 0)
        Me.Picture特殊壁.Name = "Picture特殊壁"
        Me.Picture特殊壁.Size = New System.Drawing.Size(780, 2390)
        Me.Picture特殊壁.TabIndex = 40
        Me.Picture特殊壁.TabStop = False
        '
        'TabPage5
        '
        Me.TabPage5.AutoScroll = True
        Me.TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage5.Controls.Add(Me.GroupBox50)
        Me.TabPage5.Location = New System.Drawing.Point(4, 21)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(842, 689)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "設計者"
        '
        'GroupBox50
        '
        Me.GroupBox50.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox50.Controls.Add(Me.Button設計者選択)
        Me.GroupBox50.Controls.Add(Me.Text設計氏名)
        Me.GroupBox50.Controls.Add(Me.Label134)
        Me.GroupBox50.Controls.Add(Me.Label133)
        Me.GroupBox50.Controls.Add(Me.Label132)
        Me.GroupBox50.Controls.Add(Me.Label131)
        Me.GroupBox50.Controls.Add(Me.Label130)
        Me.GroupBox50.Controls.Add(Me.Label129)
        Me.GroupBox50.Controls.Add(Me.Label128)
        Me.GroupBox50.Controls.Add(Me.Label127)
        Me.GroupBox50.Controls.Add(Me.Label126)
        Me.GroupBox50.Controls.Add(Me.Text設計電話)
        Me.GroupBox50.Controls.Add(Me.Text設計資格)
        Me.GroupBox50.Controls.Add(Me.Text設計事名２)
        Me.GroupBox50.Controls.Add(Me.Text設計事名１)
        Me.GroupBox50.Controls.Add(Me.Text設計事登録)
        Me.GroupBox50.Controls.Add(Me.Text設計住所２)
        Me.GroupBox50.Controls.Add(Me.Text設計郵便)
        Me.GroupBox50.Controls.Add(Me.Text設計住所１)
        Me.GroupBox50.ForeColor = System.Drawing.Color.Black
        Me.GroupBox50.Location = New System.Drawing.Point(175, 23)
        Me.GroupBox50.Name = "GroupBox50"
        Me.GroupBox50.Size = New System.Drawing.Size(488, 290)
        Me.GroupBox50.TabIndex = 0
        Me.GroupBox50.TabStop = False
        Me.GroupBox50.Text = "設　計　者"
        '
        'Button設計者選択
        '
        Me.Button設計者選択.Location = New System.Drawing.Point(336, 257)
        Me.Button設計者選択.Name = "Button設計者選択"
        Me.Button設計者選択.Size = New System.Drawing.Size(119, 21)
        Me.Button設計者選択.TabIndex = 32
        Me.Button設計者選択.Text = "設計者選択"
        Me.Button設計者選択.UseVisualStyleBackColor = True
        '
        'Text設計氏名
        '
        Me.Text設計氏名.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text設計氏名.Location = New System.Drawing.Point(110, 226)
        Me.Text設計氏名.Name = "Text設計氏名"
        Me.Text設計氏名.Size = New System.Drawing.Size(345, 19)
        Me.Text設計氏名.TabIndex = 31
        Me.Text設計氏名.Tag = "88"
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.BackColor = System.Drawing.SystemColors.Control
        Me.Label134.Location = New System.Drawing.Point(27, 260)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(53, 12)
        Me.Label134.TabIndex = 30
        Me.Label134.Text = "電話番号"
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.BackColor = System.Drawing.SystemColors.Control
        Me.Label133.Location = New System.Drawing.Point(27, 229)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(53, 12)
        Me.Label133.TabIndex = 29
        Me.Label133.Text = "氏　　名"
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.BackColor = System.Drawing.SystemColors.Control
        Me.Label132.Location = New System.Drawing.Point(27, 198)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(53, 12)
        Me.Label132.TabIndex = 28
        Me.Label132.Text = "資　　格"
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.BackColor = System.Drawing.SystemColors.Control
        Me.Label131.Location = New System.Drawing.Point(27, 167)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(65, 12)
        Me.Label131.TabIndex = 27
        Me.Label131.Text = "事務所名２"
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.BackColor = System.Drawing.SystemColors.Control
        Me.Label130.Location = New System.Drawing.Point(27, 142)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(65, 12)
        Me.Label130.TabIndex = 26
        Me.Label130.Text = "事務所名１"
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.BackColor = System.Drawing.SystemColors.Control
        Me.Label129.Location = New System.Drawing.Point(27, 111)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(65, 12)
        Me.Label129.TabIndex = 25
        Me.Label129.Text = "事務所登録"
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.BackColor = System.Drawing.SystemColors.Control
        Me.Label128.Location = New System.Drawing.Point(27, 80)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(53, 12)
        Me.Label128.TabIndex = 24
        Me.Label128.Text = "住所　２"
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.BackColor = System.Drawing.SystemColors.Control
        Me.Label127.Location = New System.Drawing.Point(27, 55)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(53, 12)
        Me.Label127.TabIndex = 23
        Me.Label127.Text = "住所　１"
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.BackColor = System.Drawing.SystemColors.Control
        Me.Label126.Location = New System.Drawing.Point(27, 24)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(53, 12)
        Me.Label126.TabIndex = 22
        Me.Label126.Text = "郵便番号"
        '
        'Text設計電話
        '
        Me.Text設計電話.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text設計電話.Location = New System.Drawing.Point(110, 257)
        Me.Text設計電話.Name = "Text設計電話"
        Me.Text設計電話.Size = New System.Drawing.Size(193, 19)
        Me.Text設計電話.TabIndex = 21
        Me.Text設計電話.Tag = "89"
        '
        'Text設計資格
        '
        Me.Text設計資格.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text設計資格.Location = New System.Drawing.Point(110, 195)
        Me.Text設計資格.Name = "Text設計資格"
        Me.Text設計資格.Size = New System.Drawing.Size(345, 19)
        Me.Text設計資格.TabIndex = 20
        Me.Text設計資格.Tag = "87"
        '
        'Text設計事名２
        '
        Me.Text設計事名２.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text設計事名２.Location = New System.Drawing.Point(110, 164)
        Me.Text設計事名２.Name = "Text設計事名２"
        Me.Text設計事名２.Size = New System.Drawing.Size(345, 19)
        Me.Text設計事名２.TabIndex = 19
        Me.Text設計事名２.Tag = "86"
        '
        'Text設計事名１
        '
        Me.Text設計事名１.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text設計事名１.Location = New System.Drawing.Point(110, 139)
        Me.Text設計事名１.Name = "Text設計事名１"
        Me.Text設計事名１.Size = New System.Drawing.Size(345, 19)
        Me.Text設計事名１.TabIndex = 18
        Me.Text設計事名１.Tag = "85"
        '
        'Text設計事登録
        '
        Me.Text設計事登録.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text設計事登録.Location = New System.Drawing.Point(110, 108)
        Me.Text設計事登録.Name = "Text設計事登録"
        Me.Text設計事登録.Size = New System.Drawing.Size(345, 19)
        Me.Text設計事登録.TabIndex = 17
        Me.Text設計事登録.Tag = "84"
    End Sub

End Class
