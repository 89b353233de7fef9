Partial Class maincad
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart11()
        '
        'Text準２倍率
        '
        Me.Text準２倍率.TabIndex = 18
        Me.Text準２倍率.Tag = "57"
        '
        'Text準１倍率
        '
        Me.Text準１倍率.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text準１倍率.Location = New System.Drawing.Point(310, 14)
        Me.Text準１倍率.Name = "Text準１倍率"
        Me.Text準１倍率.Size = New System.Drawing.Size(51, 19)
        Me.Text準１倍率.TabIndex = 17
        Me.Text準１倍率.Tag = "56"
        '
        'Label55
        '
        Me.Label55.BackColor = System.Drawing.Color.Blue
        Me.Label55.ForeColor = System.Drawing.Color.White
        Me.Label55.Location = New System.Drawing.Point(6, 40)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(50, 15)
        Me.Label55.TabIndex = 16
        Me.Label55.Text = "②"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label56.ForeColor = System.Drawing.Color.White
        Me.Label56.Location = New System.Drawing.Point(6, 15)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(50, 15)
        Me.Label56.TabIndex = 15
        Me.Label56.Text = "①"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text準１材質
        '
        Me.Text準１材質.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text準１材質.Location = New System.Drawing.Point(69, 14)
        Me.Text準１材質.Name = "Text準１材質"
        Me.Text準１材質.Size = New System.Drawing.Size(233, 19)
        Me.Text準１材質.TabIndex = 13
        Me.Text準１材質.Tag = "55"
        '
        'GroupBox46
        '
        Me.GroupBox46.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox46.Controls.Add(Me.Label65)
        Me.GroupBox46.Controls.Add(Me.Label64)
        Me.GroupBox46.Controls.Add(Me.GroupBox48)
        Me.GroupBox46.Controls.Add(Me.GroupBox47)
        Me.GroupBox46.ForeColor = System.Drawing.Color.Black
        Me.GroupBox46.Location = New System.Drawing.Point(6, 115)
        Me.GroupBox46.Name = "GroupBox46"
        Me.GroupBox46.Size = New System.Drawing.Size(375, 60)
        Me.GroupBox46.TabIndex = 9
        Me.GroupBox46.TabStop = False
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.BackColor = System.Drawing.SystemColors.Control
        Me.Label65.Location = New System.Drawing.Point(174, 29)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(17, 12)
        Me.Label65.TabIndex = 21
        Me.Label65.Text = "＋"
        '
        'Label64
        '
        Me.Label64.BackColor = System.Drawing.Color.Olive
        Me.Label64.ForeColor = System.Drawing.Color.White
        Me.Label64.Location = New System.Drawing.Point(6, 0)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(50, 15)
        Me.Label64.TabIndex = 16
        Me.Label64.Text = "⑥"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox48
        '
        Me.GroupBox48.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox48.Controls.Add(Me.Radio準６５)
        Me.GroupBox48.Controls.Add(Me.Radio準６４)
        Me.GroupBox48.Controls.Add(Me.Radio準６３)
        Me.GroupBox48.ForeColor = System.Drawing.Color.Black
        Me.GroupBox48.Location = New System.Drawing.Point(197, 11)
        Me.GroupBox48.Name = "GroupBox48"
        Me.GroupBox48.Size = New System.Drawing.Size(135, 40)
        Me.GroupBox48.TabIndex = 11
        Me.GroupBox48.TabStop = False
        Me.GroupBox48.Text = "内部"
        '
        'Radio準６５
        '
        Me.Radio準６５.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio準６５.Location = New System.Drawing.Point(90, 14)
        Me.Radio準６５.Name = "Radio準６５"
        Me.Radio準６５.Size = New System.Drawing.Size(35, 20)
        Me.Radio準６５.TabIndex = 12
        Me.Radio準６５.TabStop = True
        Me.Radio準６５.Text = "⑤"
        Me.Radio準６５.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio準６５.UseVisualStyleBackColor = True
        '
        'Radio準６４
        '
        Me.Radio準６４.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio準６４.Location = New System.Drawing.Point(50, 14)
        Me.Radio準６４.Name = "Radio準６４"
        Me.Radio準６４.Size = New System.Drawing.Size(35, 20)
        Me.Radio準６４.TabIndex = 11
        Me.Radio準６４.TabStop = True
        Me.Radio準６４.Text = "④"
        Me.Radio準６４.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio準６４.UseVisualStyleBackColor = True
        '
        'Radio準６３
        '
        Me.Radio準６３.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio準６３.Location = New System.Drawing.Point(10, 14)
        Me.Radio準６３.Name = "Radio準６３"
        Me.Radio準６３.Size = New System.Drawing.Size(35, 20)
        Me.Radio準６３.TabIndex = 10
        Me.Radio準６３.TabStop = True
        Me.Radio準６３.Text = "③"
        Me.Radio準６３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio準６３.UseVisualStyleBackColor = True
        '
        'GroupBox47
        '
        Me.GroupBox47.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox47.Controls.Add(Me.Radio準６２)
        Me.GroupBox47.Controls.Add(Me.Radio準６１)
        Me.GroupBox47.ForeColor = System.Drawing.Color.Black
        Me.GroupBox47.Location = New System.Drawing.Point(69, 11)
        Me.GroupBox47.Name = "GroupBox47"
        Me.GroupBox47.Size = New System.Drawing.Size(96, 40)
        Me.GroupBox47.TabIndex = 10
        Me.GroupBox47.TabStop = False
        Me.GroupBox47.Text = "外部"
        '
        'Radio準６２
        '
        Me.Radio準６２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio準６２.Location = New System.Drawing.Point(50, 14)
        Me.Radio準６２.Name = "Radio準６２"
        Me.Radio準６２.Size = New System.Drawing.Size(35, 20)
        Me.Radio準６２.TabIndex = 11
        Me.Radio準６２.TabStop = True
        Me.Radio準６２.Text = "②"
        Me.Radio準６２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio準６２.UseVisualStyleBackColor = True
        '
        'Radio準６１
        '
        Me.Radio準６１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio準６１.Location = New System.Drawing.Point(10, 14)
        Me.Radio準６１.Name = "Radio準６１"
        Me.Radio準６１.Size = New System.Drawing.Size(35, 20)
        Me.Radio準６１.TabIndex = 10
        Me.Radio準６１.TabStop = True
        Me.Radio準６１.Text = "①"
        Me.Radio準６１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio準６１.UseVisualStyleBackColor = True
        '
        'GroupBox42
        '
        Me.GroupBox42.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox42.Controls.Add(Me.Label54)
        Me.GroupBox42.Controls.Add(Me.Label53)
        Me.GroupBox42.Controls.Add(Me.Text小窓高)
        Me.GroupBox42.Controls.Add(Me.Text腰窓中)
        Me.GroupBox42.Controls.Add(Me.Label51)
        Me.GroupBox42.Controls.Add(Me.Label52)
        Me.GroupBox42.Controls.Add(Me.Text腰窓大)
        Me.GroupBox42.Controls.Add(Me.Text掃出高)
        Me.GroupBox42.ForeColor = System.Drawing.Color.Black
        Me.GroupBox42.Location = New System.Drawing.Point(366, 18)
        Me.GroupBox42.Name = "GroupBox42"
        Me.GroupBox42.Size = New System.Drawing.Size(141, 135)
        Me.GroupBox42.TabIndex = 7
        Me.GroupBox42.TabStop = False
        Me.GroupBox42.Text = "腰壁等開口部高さ mm"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.SystemColors.Control
        Me.Label54.Location = New System.Drawing.Point(6, 89)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(29, 12)
        Me.Label54.TabIndex = 20
        Me.Label54.Text = "小窓"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.SystemColors.Control
        Me.Label53.Location = New System.Drawing.Point(6, 65)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(53, 12)
        Me.Label53.TabIndex = 19
        Me.Label53.Text = "腰高窓中"
        '
        'Text小窓高
        '
        Me.Text小窓高.Location = New System.Drawing.Point(74, 86)
        Me.Text小窓高.Name = "Text小窓高"
        Me.Text小窓高.Size = New System.Drawing.Size(51, 19)
        Me.Text小窓高.TabIndex = 18
        Me.Text小窓高.Tag = "54"
        '
        'Text腰窓中
        '
        Me.Text腰窓中.Location = New System.Drawing.Point(74, 62)
        Me.Text腰窓中.Name = "Text腰窓中"
        Me.Text腰窓中.Size = New System.Drawing.Size(51, 19)
        Me.Text腰窓中.TabIndex = 17
        Me.Text腰窓中.Tag = "53"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.SystemColors.Control
        Me.Label51.Location = New System.Drawing.Point(6, 41)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(53, 12)
        Me.Label51.TabIndex = 16
        Me.Label51.Text = "腰高窓大"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.SystemColors.Control
        Me.Label52.Location = New System.Drawing.Point(6, 17)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(65, 12)
        Me.Label52.TabIndex = 15
        Me.Label52.Text = "掃出・ドア"
        '
        'Text腰窓大
        '
        Me.Text腰窓大.Location = New System.Drawing.Point(74, 38)
        Me.Text腰窓大.Name = "Text腰窓大"
        Me.Text腰窓大.Size = New System.Drawing.Size(51, 19)
        Me.Text腰窓大.TabIndex = 14
        Me.Text腰窓大.Tag = "52"
        '
        'Text掃出高
        '
        Me.Text掃出高.Location = New System.Drawing.Point(74, 14)
        Me.Text掃出高.Name = "Text掃出高"
        Me.Text掃出高.Size = New System.Drawing.Size(51, 19)
        Me.Text掃出高.TabIndex = 13
        Me.Text掃出高.Tag = "51"
        '
        'GroupBox39
        '
        Me.GroupBox39.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox39.Controls.Add(Me.GroupBox40)
        Me.GroupBox39.Controls.Add(Me.GroupBox41)
        Me.GroupBox39.ForeColor = System.Drawing.Color.Black
        Me.GroupBox39.Location = New System.Drawing.Point(246, 18)
        Me.GroupBox39.Name = "GroupBox39"
        Me.GroupBox39.Size = New System.Drawing.Size(114, 135)
        Me.GroupBox39.TabIndex = 6
        Me.GroupBox39.TabStop = False
        Me.GroupBox39.Text = "天井高さ"
        '
        'GroupBox40
        '
        Me.GroupBox40.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox40.Controls.Add(Me.Text天井平家)
        Me.GroupBox40.ForeColor = System.Drawing.Color.Black
        Me.GroupBox40.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox40.Name = "GroupBox40"
        Me.GroupBox40.Size = New System.Drawing.Size(102, 40)
        Me.GroupBox40.TabIndex = 5
        Me.GroupBox40.TabStop = False
        Me.GroupBox40.Text = "平家建 mm"
        '
        'Text天井平家
        '
        Me.Text天井平家.Location = New System.Drawing.Point(41, 14)
        Me.Text天井平家.Name = "Text天井平家"
        Me.Text天井平家.Size = New System.Drawing.Size(51, 19)
        Me.Text天井平家.TabIndex = 12
        Me.Text天井平家.Tag = "48"
        '
        'GroupBox41
        '
        Me.GroupBox41.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox41.Controls.Add(Me.Label49)
        Me.GroupBox41.Controls.Add(Me.Label50)
        Me.GroupBox41.Controls.Add(Me.Text天井２階)
        Me.GroupBox41.Controls.Add(Me.Text天井１階)
        Me.GroupBox41.ForeColor = System.Drawing.Color.Black
        Me.GroupBox41.Location = New System.Drawing.Point(6, 64)
        Me.GroupBox41.Name = "GroupBox41"
        Me.GroupBox41.Size = New System.Drawing.Size(102, 64)
        Me.GroupBox41.TabIndex = 6
        Me.GroupBox41.TabStop = False
        Me.GroupBox41.Text = "２階建 mm"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.SystemColors.Control
        Me.Label49.Location = New System.Drawing.Point(6, 41)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(29, 12)
        Me.Label49.TabIndex = 16
        Me.Label49.Text = "２階"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.SystemColors.Control
        Me.Label50.Location = New System.Drawing.Point(6, 17)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(29, 12)
        Me.Label50.TabIndex = 15
        Me.Label50.Text = "１階"
        '
        'Text天井２階
        '
        Me.Text天井２階.Location = New System.Drawing.Point(41, 38)
        Me.Text天井２階.Name = "Text天井２階"
        Me.Text天井２階.Size = New System.Drawing.Size(51, 19)
        Me.Text天井２階.TabIndex = 14
        Me.Text天井２階.Tag = "50"
        '
        'Text天井１階
        '
        Me.Text天井１階.Location = New System.Drawing.Point(41, 14)
        Me.Text天井１階.Name = "Text天井１階"
        Me.Text天井１階.Size = New System.Drawing.Size(51, 19)
        Me.Text天井１階.TabIndex = 13
        Me.Text天井１階.Tag = "49"
        '
        'GroupBox36
        '
        Me.GroupBox36.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox36.Controls.Add(Me.GroupBox37)
        Me.GroupBox36.Controls.Add(Me.GroupBox38)
        Me.GroupBox36.ForeColor = System.Drawing.Color.Black
        Me.GroupBox36.Location = New System.Drawing.Point(126, 18)
        Me.GroupBox36.Name = "GroupBox36"
        Me.GroupBox36.Size = New System.Drawing.Size(114, 135)
        Me.GroupBox36.TabIndex = 5
        Me.GroupBox36.TabStop = False
        Me.GroupBox36.Text = "横架材間内法高"
        '
        'GroupBox37
        '
        Me.GroupBox37.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox37.Controls.Add(Me.Text横架平家)
        Me.GroupBox37.ForeColor = System.Drawing.Color.Black
        Me.GroupBox37.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox37.Name = "GroupBox37"
        Me.GroupBox37.Size = New System.Drawing.Size(102, 40)
        Me.GroupBox37.TabIndex = 5
        Me.GroupBox37.TabStop = False
        Me.GroupBox37.Text = "平家建 mm"
        '
        'Text横架平家
        '
        Me.Text横架平家.Location = New System.Drawing.Point(41, 14)
        Me.Text横架平家.Name = "Text横架平家"
        Me.Text横架平家.Size = New System.Drawing.Size(51, 19)
        Me.Text横架平家.TabIndex = 12
        Me.Text横架平家.Tag = "45"
        '
        'GroupBox38
        '
        Me.GroupBox38.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox38.Controls.Add(Me.Label45)
        Me.GroupBox38.Controls.Add(Me.Label48)
        Me.GroupBox38.Controls.Add(Me.Text横架２階)
        Me.GroupBox38.Controls.Add(Me.Text横架１階)
        Me.GroupBox38.ForeColor = System.Drawing.Color.Black
        Me.GroupBox38.Location = New System.Drawing.Point(6, 64)
        Me.GroupBox38.Name = "GroupBox38"
        Me.GroupBox38.Size = New System.Drawing.Size(102, 64)
        Me.GroupBox38.TabIndex = 6
        Me.GroupBox38.TabStop = False
        Me.GroupBox38.Text = "２階建 mm"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.SystemColors.Control
        Me.Label45.Location = New System.Drawing.Point(6, 41)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(29, 12)
        Me.Label45.TabIndex = 16
        Me.Label45.Text = "２階"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.SystemColors.Control
        Me.Label48.Location = New System.Drawing.Point(6, 17)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(29, 12)
        Me.Label48.TabIndex = 15
        Me.Label48.Text = "１階"
        '
        'Text横架２階
        '
        Me.Text横架２階.Location = New System.Drawing.Point(41, 38)
        Me.Text横架２階.Name = "Text横架２階"
        Me.Text横架２階.Size = New System.Drawing.Size(51, 19)
        Me.Text横架２階.TabIndex = 14
        Me.Text横架２階.Tag = "47"
        '
        'Text横架１階
        '
        Me.Text横架１階.Location = New System.Drawing.Point(41, 14)
        Me.Text横架１階.Name = "Text横架１階"
        Me.Text横架１階.Size = New System.Drawing.Size(51, 19)
        Me.Text横架１階.TabIndex = 13
        Me.Text横架１階.Tag = "46"
        '
        'GroupBox33
        '
        Me.GroupBox33.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox33.Controls.Add(Me.GroupBox34)
        Me.GroupBox33.Controls.Add(Me.GroupBox35)
        Me.GroupBox33.ForeColor = System.Drawing.Color.Black
        Me.GroupBox33.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox33.Name = "GroupBox33"
        Me.GroupBox33.Size = New System.Drawing.Size(114, 135)
        Me.GroupBox33.TabIndex = 4
        Me.GroupBox33.TabStop = False
        Me.GroupBox33.Text = "階高"
        '
        'GroupBox34
        '
        Me.GroupBox34.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox34.Controls.Add(Me.Text階高平家)
        Me.GroupBox34.ForeColor = System.Drawing.Color.Black
        Me.GroupBox34.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox34.Name = "GroupBox34"
        Me.GroupBox34.Size = New System.Drawing.Size(102, 40)
        Me.GroupBox34.TabIndex = 5
        Me.GroupBox34.TabStop = False
        Me.GroupBox34.Text = "平家建 mm"
        '
        'Text階高平家
        '
        Me.Text階高平家.Location = New System.Drawing.Point(41, 14)
        Me.Text階高平家.Name = "Text階高平家"
        Me.Text階高平家.Size = New System.Drawing.Size(51, 19)
        Me.Text階高平家.TabIndex = 12
        Me.Text階高平家.Tag = "42"
        '
        'GroupBox35
        '
        Me.GroupBox35.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox35.Controls.Add(Me.Label44)
        Me.GroupBox35.Controls.Add(Me.Label42)
        Me.GroupBox35.Controls.Add(Me.Text階高２階)
        Me.GroupBox35.Controls.Add(Me.Text階高１階)
        Me.GroupBox35.ForeColor = System.Drawing.Color.Black
        Me.GroupBox35.Location = New System.Drawing.Point(6, 64)
        Me.GroupBox35.Name = "GroupBox35"
        Me.GroupBox35.Size = New System.Drawing.Size(102, 64)
        Me.GroupBox35.TabIndex = 6
        Me.GroupBox35.TabStop = False
        Me.GroupBox35.Text = "２階建 mm"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.SystemColors.Control
        Me.Label44.Location = New System.Drawing.Point(6, 41)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(29, 12)
        Me.Label44.TabIndex = 16
        Me.Label44.Text = "２階"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.SystemColors.Control
        Me.Label42.Location = New System.Drawing.Point(6, 17)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(29, 12)
        Me.Label42.TabIndex = 15
        Me.Label42.Text = "１階"
        '
        'Text階高２階
        '
        Me.Text階高２階.Location = New System.Drawing.Point(41, 38)
        Me.Text階高２階.Name = "Text階高２階"
        Me.Text階高２階.Size = New System.Drawing.Size(51, 19)
        Me.Text階高２階.TabIndex = 14
        Me.Text階高２階.Tag = "44"
        '
        'Text階高１階
        '
        Me.Text階高１階.Location = New System.Drawing.Point(41, 14)
        Me.Text階高１階.Name = "Text階高１階"
        Me.Text階高１階.Size = New System.Drawing.Size(51, 19)
        Me.Text階高１階.TabIndex = 13
        Me.Text階高１階.Tag = "43"
        '
        'Group耐風屋根勾配
        '
        Me.Group耐風屋根勾配.BackColor = System.Drawing.SystemColors.Control
        Me.Group耐風屋根勾配.Controls.Add(Me.Label43)
        Me.Group耐風屋根勾配.Controls.Add(Me.Text耐風屋根勾配)
        Me.Group耐風屋根勾配.ForeColor = System.Drawing.Color.Black
        Me.Group耐風屋根勾配.Location = New System.Drawing.Point(582, 151)
        Me.Group耐風屋根勾配.Name = "Group耐風屋根勾配"
        Me.Group耐風屋根勾配.Size = New System.Drawing.Size(215, 58)
        Me.Group耐風屋根勾配.TabIndex = 10
        Me.Group耐風屋根勾配.TabStop = False
        Me.Group耐風屋根勾配.Text = "屋根勾配"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.SystemColors.Control
        Me.Label43.Location = New System.Drawing.Point(58, 28)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(41, 12)
        Me.Label43.TabIndex = 12
        Me.Label43.Text = "寸勾配"
        '
        'Text耐風屋根勾配
        '
        Me.Text耐風屋根勾配.Location = New System.Drawing.Point(16, 25)
        Me.Text耐風屋根勾配.Name = "Text耐風屋根勾配"
        Me.Text耐風屋根勾配.Size = New System.Drawing.Size(37, 19)
        Me.Text耐風屋根勾配.TabIndex = 11
        Me.Text耐風屋根勾配.Tag = "41"
        '
        'Check2008床倍率
        '
        Me.Check2008床倍率.AutoSize = True
        Me.Check2008床倍率.BackColor = System.Drawing.SystemColors.Control
        Me.Check2008床倍率.Location = New System.Drawing.Point(172, 13)
        Me.Check2008床倍率.Name = "Check2008床倍率"
        Me.Check2008床倍率.Size = New System.Drawing.Size(132, 16)
        Me.Check2008床倍率.TabIndex = 2
        Me.Check2008床倍率.Text = "2017年版床倍率採用"
        Me.Check2008床倍率.UseVisualStyleBackColor = False
        Me.Check2008床倍率.Visible = False
        '
        'Group耐風等級
        '
        Me.Group耐風等級.BackColor = System.Drawing.SystemColors.Control
        Me.Group耐風等級.Controls.Add(Me.Group風圧力係数)
        Me.Group耐風等級.Controls.Add(Me.Radio耐風等級２)
        Me.Group耐風等級.Controls.Add(Me.Radio耐風等級１)
        Me.Group耐風等級.Controls.Add(Me.Group耐風基準風速)
        Me.Group耐風等級.Controls.Add(Me.Group耐風壁量係数)
        Me.Group耐風等級.ForeColor = System.Drawing.Color.Black
        Me.Group耐風等級.Location = New System.Drawing.Point(10, 150)
        Me.Group耐風等級.Name = "Group耐風等級"
        Me.Group耐風等級.Size = New System.Drawing.Size(566, 107)
        Me.Group耐風等級.TabIndex = 1
        Me.Group耐風等級.TabStop = False
        Me.Group耐風等級.Text = "耐風等級"
        '
        'Group風圧力係数
        '
        Me.Group風圧力係数.BackColor = System.Drawing.SystemColors.Control
        Me.Group風圧力係数.Controls.Add(Me.Label風圧力係数１階)
        Me.Group風圧力係数.Controls.Add(Me.Label308)
        Me.Group風圧力係数.Controls.Add(Me.Label307)
        Me.Group風圧力係数.Controls.Add(Me.Label風圧力係数２階)
        Me.Group風圧力係数.ForeColor = System.Drawing.Color.Black
        Me.Group風圧力係数.Location = New System.Drawing.Point(409, 18)
        Me.Group風圧力係数.Name = "Group風圧力係数"
        Me.Group風圧力係数.Size = New System.Drawing.Size(151, 74)
        Me.Group風圧力係数.TabIndex = 10
        Me.Group風圧力係数.TabStop = False
        Me.Group風圧力係数.Text = "風圧力の係数"
        '
        'Label風圧力係数１階
        '
        Me.Label風圧力係数１階.BackColor = System.Drawing.Color.White
        Me.Label風圧力係数１階.Location = New System.Drawing.Point(100, 50)
        Me.Label風圧力係数１階.Name = "Label風圧力係数１階"
        Me.Label風圧力係数１階.Size = New System.Drawing.Size(40, 14)
        Me.Label風圧力係数１階.TabIndex = 15
        Me.Label風圧力係数１階.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label308
        '
        Me.Label308.AutoSize = True
        Me.Label308.BackColor = System.Drawing.SystemColors.Control
        Me.Label308.Location = New System.Drawing.Point(12, 50)
        Me.Label308.Name = "Label308"
        Me.Label308.Size = New System.Drawing.Size(65, 12)
        Me.Label308.TabIndex = 14
        Me.Label308.Text = "２階建１階"
        '
        'Label307
        '
        Me.Label307.AutoSize = True
        Me.Label307.BackColor = System.Drawing.SystemColors.Control
        Me.Label307.Location = New System.Drawing.Point(12, 18)
        Me.Label307.Name = "Label307"
        Me.Label307.Size = New System.Drawing.Size(65, 24)
        Me.Label307.TabIndex = 13
        Me.Label307.Text = "平屋建" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "２階建２階"
        '
        'Label風圧力係数２階
        '
        Me.Label風圧力係数２階.BackColor = System.Drawing.Color.White
        Me.Label風圧力係数２階.Location = New System.Drawing.Point(100, 22)
        Me.Label風圧力係数２階.Name = "Label風圧力係数２階"
        Me.Label風圧力係数２階.Size = New System.Drawing.Size(40, 14)
        Me.Label風圧力係数２階.TabIndex = 10
        Me.Label風圧力係数２階.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio耐風等級２
        '
        Me.Radio耐風等級２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio耐風等級２.Location = New System.Drawing.Point(27, 63)
        Me.Radio耐風等級２.Name = "Radio耐風等級２"
        Me.Radio耐風等級２.Size = New System.Drawing.Size(77, 20)
        Me.Radio耐風等級２.TabIndex = 9
        Me.Radio耐風等級２.TabStop = True
        Me.Radio耐風等級２.Text = "等級２"
        Me.Radio耐風等級２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio耐風等級２.UseVisualStyleBackColor = True
        '
        'Radio耐風等級１
        '
        Me.Radio耐風等級１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio耐風等級１.Location = New System.Drawing.Point(27, 37)
        Me.Radio耐風等級１.Name = "Radio耐風等級１"
        Me.Radio耐風等級１.Size = New System.Drawing.Size(77, 20)
        Me.Radio耐風等級１.TabIndex = 8
        Me.Radio耐風等級１.TabStop = True
        Me.Radio耐風等級１.Text = "等級１"
        Me.Radio耐風等級１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio耐風等級１.UseVisualStyleBackColor = True
        '
        'Group耐風基準風速
        '
        Me.Group耐風基準風速.BackColor = System.Drawing.SystemColors.Control
        Me.Group耐風基準風速.Controls.Add(Me.Radio耐風基準46)
        Me.Group耐風基準風速.Controls.Add(Me.Radio耐風基準44)
        Me.Group耐風基準風速.Controls.Add(Me.Radio耐風基準42)
        Me.Group耐風基準風速.Controls.Add(Me.Radio耐風基準40)
        Me.Group耐風基準風速.Controls.Add(Me.Radio耐風基準38)
        Me.Group耐風基準風速.Controls.Add(Me.Radio耐風基準36)
        Me.Group耐風基準風速.Controls.Add(Me.Radio耐風基準34)
        Me.Group耐風基準風速.Controls.Add(Me.Radio耐風基準32)
        Me.Group耐風基準風速.Controls.Add(Me.Radio耐風基準30)
        Me.Group耐風基準風速.ForeColor = System.Drawing.Color.Black
        Me.Group耐風基準風速.Location = New System.Drawing.Point(121, 18)
        Me.Group耐風基準風速.Name = "Group耐風基準風速"
        Me.Group耐風基準風速.Size = New System.Drawing.Size(200, 74)
        Me.Group耐風基準風速.TabIndex = 6
        Me.Group耐風基準風速.TabStop = False
        Me.Group耐風基準風速.Text = "地域基準風速  V0"
        '
        'Radio耐風基準46
        '
        Me.Radio耐風基準46.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio耐風基準46.Location = New System.Drawing.Point(121, 45)
        Me.Radio耐風基準46.Name = "Radio耐風基準46"
        Me.Radio耐風基準46.Size = New System.Drawing.Size(35, 20)
        Me.Radio耐風基準46.TabIndex = 17
        Me.Radio耐風基準46.TabStop = True
        Me.Radio耐風基準46.Text = "46"
        Me.Radio耐風基準46.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio耐風基準46.UseVisualStyleBackColor = True
        '
        'Radio耐風基準44
        '
        Me.Radio耐風基準44.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio耐風基準44.Location = New System.Drawing.Point(84, 45)
        Me.Radio耐風基準44.Name = "Radio耐風基準44"
        Me.Radio耐風基準44.Size = New System.Drawing.Size(35, 20)
        Me.Radio耐風基準44.TabIndex = 16
        Me.Radio耐風基準44.TabStop = True
        Me.Radio耐風基準44.Text = "44"
        Me.Radio耐風基準44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio耐風基準44.UseVisualStyleBackColor = True
        '
        'Radio耐風基準42
        '
        Me.Radio耐風基準42.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio耐風基準42.Location = New System.Drawing.Point(47, 45)
        Me.Radio耐風基準42.Name = "Radio耐風基準42"
        Me.Radio耐風基準42.Size = New System.Drawing.Size(35, 20)
        Me.Radio耐風基準42.TabIndex = 15
        Me.Radio耐風基準42.TabStop = True
        Me.Radio耐風基準42.Text = "42"
        Me.Radio耐風基準42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio耐風基準42.UseVisualStyleBackColor = True
        '
        'Radio耐風基準40
        '
        Me.Radio耐風基準40.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio耐風基準40.Location = New System.Drawing.Point(10, 45)
        Me.Radio耐風基準40.Name = "Radio耐風基準40"
        Me.Radio耐風基準40.Size = New System.Drawing.Size(35, 20)
        Me.Radio耐風基準40.TabIndex = 14
        Me.Radio耐風基準40.TabStop = True
        Me.Radio耐風基準40.Text = "40"
        Me.Radio耐風基準40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio耐風基準40.UseVisualStyleBackColor = True
        '
        'Radio耐風基準38
        '
        Me.Radio耐風基準38.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio耐風基準38.Location = New System.Drawing.Point(158, 21)
        Me.Radio耐風基準38.Name = "Radio耐風基準38"
        Me.Radio耐風基準38.Size = New System.Drawing.Size(35, 20)
        Me.Radio耐風基準38.TabIndex = 13
        Me.Radio耐風基準38.TabStop = True
        Me.Radio耐風基準38.Text = "38"
        Me.Radio耐風基準38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio耐風基準38.UseVisualStyleBackColor = True
        '
        'Radio耐風基準36
        '
        Me.Radio耐風基準36.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio耐風基準36.Location = New System.Drawing.Point(121, 21)
        Me.Radio耐風基準36.Name = "Radio耐風基準36"
        Me.Radio耐風基準36.Size = New System.Drawing.Size(35, 20)
        Me.Radio耐風基準36.TabIndex = 12
        Me.Radio耐風基準36.TabStop = True
        Me.Radio耐風基準36.Text = "36"
        Me.Radio耐風基準36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio耐風基準36.UseVisualStyleBackColor = True
        '
        'Radio耐風基準34
        '
        Me.Radio耐風基準34.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio耐風基準34.Location = New System.Drawing.Point(84, 21)
        Me.Radio耐風基準34.Name = "Radio耐風基準34"
        Me.Radio耐風基準34.Size = New System.Drawing.Size(35, 20)
        Me.Radio耐風基準34.TabIndex = 11
        Me.Radio耐風基準34.TabStop = True
        Me.Radio耐風基準34.Text = "34"
        Me.Radio耐風基準34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio耐風基準34.UseVisualStyleBackColor = True
        '
        'Radio耐風基準32
        '
        Me.Radio耐風基準32.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio耐風基準32.Location = New System.Drawing.Point(47, 21)
        Me.Radio耐風基準32.Name = "Radio耐風基準32"
        Me.Radio耐風基準32.Size = New System.Drawing.Size(35, 20)
        Me.Radio耐風基準32.TabIndex = 10
        Me.Radio耐風基準32.TabStop = True
        Me.Radio耐風基準32.Text = "32"
        Me.Radio耐風基準32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio耐風基準32.UseVisualStyleBackColor = True
        '
        'Radio耐風基準30
        '
        Me.Radio耐風基準30.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio耐風基準30.Location = New System.Drawing.Point(10, 21)
        Me.Radio耐風基準30.Name = "Radio耐風基準30"
        Me.Radio耐風基準30.Size = New System.Drawing.Size(35, 20)
        Me.Radio耐風基準30.TabIndex = 9
        Me.Radio耐風基準30.TabStop = True
        Me.Radio耐風基準30.Text = "30"
        Me.Radio耐風基準30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio耐風基準30.UseVisualStyleBackColor = True
        '
        'Group耐風壁量係数
        '
        Me.Group耐風壁量係数.BackColor = System.Drawing.SystemColors.Control
        Me.Group耐風壁量係数.Controls.Add(Me.Label耐風壁量係数)
        Me.Group耐風壁量係数.ForeColor = System.Drawing.Color.Black
        Me.Group耐風壁量係数.Location = New System.Drawing.Point(327, 18)
        Me.Group耐風壁量係数.Name = "Group耐風壁量係数"
        Me.Group耐風壁量係数.Size = New System.Drawing.Size(74, 74)
        Me.Group耐風壁量係数.TabIndex = 7
        Me.Group耐風壁量係数.TabStop = False
        Me.Group耐風壁量係数.Text = "壁量係数cm/m2"
        '
        'Label耐風壁量係数
        '
        Me.Label耐風壁量係数.BackColor = System.Drawing.Color.White
        Me.Label耐風壁量係数.Location = New System.Drawing.Point(12, 35)
        Me.Label耐風壁量係数.Name = "Label耐風壁量係数"
        Me.Label耐風壁量係数.Size = New System.Drawing.Size(50, 14)
        Me.Label耐風壁量係数.TabIndex = 10
        Me.Label耐風壁量係数.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Group耐震等級
        '
        Me.Group耐震等級.BackColor = System.Drawing.SystemColors.Control
        Me.Group耐震等級.Controls.Add(Me.Radio耐震等級３)
        Me.Group耐震等級.Controls.Add(Me.Radio耐震等級２)
        Me.Group耐震等級.Controls.Add(Me.Radio耐震等級１)
        Me.Group耐震等級.Controls.Add(Me.Group耐震壁量係数)
        Me.Group耐震等級.Controls.Add(Me.Group耐震積雪)
        Me.Group耐震等級.Controls.Add(Me.Group耐震地域係数)
        Me.Group耐震等級.ForeColor = System.Drawing.Color.Black
        Me.Group耐震等級.Location = New System.Drawing.Point(10, 35)
        Me.Group耐震等級.Name = "Group耐震等級"
        Me.Group耐震等級.Size = New System.Drawing.Size(787, 107)
        Me.Group耐震等級.TabIndex = 0
        Me.Group耐震等級.TabStop = False
        Me.Group耐震等級.Text = "耐震等級（倒壊防止・損傷防止）"
        '
        'Radio耐震等級３
        '
        Me.Radio耐震等級３.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio耐震等級３.Location = New System.Drawing.Point(26, 71)
        Me.Radio耐震等級３.Name = "Radio耐震等級３"
        Me.Radio耐震等級３.Size = New System.Drawing.Size(77, 20)
        Me.Radio耐震等級３.TabIndex = 8
        Me.Radio耐震等級３.TabStop = True
        Me.Radio耐震等級３.Text = "等級３"
        Me.Radio耐震等級３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio耐震等級３.UseVisualStyleBackColor = True
        '
        'Radio耐震等級２
        '
        Me.Radio耐震等級２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio耐震等級２.Location = New System.Drawing.Point(26, 44)
        Me.Radio耐震等級２.Name = "Radio耐震等級２"
        Me.Radio耐震等級２.Size = New System.Drawing.Size(77, 20)
        Me.Radio耐震等級２.TabIndex = 7
        Me.Radio耐震等級２.TabStop = True
        Me.Radio耐震等級２.Text = "等級２"
        Me.Radio耐震等級２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio耐震等級２.UseVisualStyleBackColor = True
        '
        'Radio耐震等級１
        '
        Me.Radio耐震等級１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio耐震等級１.Location = New System.Drawing.Point(26, 18)
        Me.Radio耐震等級１.Name = "Radio耐震等級１"
        Me.Radio耐震等級１.Size = New System.Drawing.Size(77, 20)
        Me.Radio耐震等級１.TabIndex = 6
        Me.Radio耐震等級１.TabStop = True
        Me.Radio耐震等級１.Text = "等級１"
        Me.Radio耐震等級１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio耐震等級１.UseVisualStyleBackColor = True
        '
        'Group耐震壁量係数
        '
        Me.Group耐震壁量係数.BackColor = System.Drawing.SystemColors.Control
        Me.Group耐震壁量係数.Controls.Add(Me.Label47)
        Me.Group耐震壁量係数.Controls.Add(Me.Label46)
        Me.Group耐震壁量係数.Controls.Add(Me.Label性能積雪壁量２階)
        Me.Group耐震壁量係数.Controls.Add(Me.Label性能積雪壁量１階)
        Me.Group耐震壁量係数.Controls.Add(Me.Label性能屋根壁量１階)
        Me.Group耐震壁量係数.Controls.Add(Me.Label性能屋根壁量２階)
        Me.Group耐震壁量係数.Controls.Add(Me.Label性能耐震２階)
        Me.Group耐震壁量係数.Controls.Add(Me.Label性能耐震１階)
        Me.Group耐震壁量係数.ForeColor = System.Drawing.Color.Black
        Me.Group耐震壁量係数.Location = New System.Drawing.Point(574, 17)
        Me.Group耐震壁量係数.Name = "Group耐震壁量係数"
        Me.Group耐震壁量係数.Size = New System.Drawing.Size(207, 74)
        Me.Group耐震壁量係数.TabIndex = 4
        Me.Group耐震壁量係数.TabStop = False
        Me.Group耐震壁量係数.Text = "基本壁量係数 cm/m2"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.SystemColors.Control
        Me.Label47.Location = New System.Drawing.Point(138, 18)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(29, 12)
        Me.Label47.TabIndex = 14
        Me.Label47.Text = "積雪"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.SystemColors.Control
        Me.Label46.Location = New System.Drawing.Point(67, 18)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(53, 12)
        Me.Label46.TabIndex = 13
        Me.Label46.Text = "屋根種類"
        '
        'Label性能積雪壁量２階
        '
        Me.Label性能積雪壁量２階.BackColor = System.Drawing.Color.White
        Me.Label性能積雪壁量２階.Location = New System.Drawing.Point(127, 32)
        Me.Label性能積雪壁量２階.Name = "Label性能積雪壁量２階"
        Me.Label性能積雪壁量２階.Size = New System.Drawing.Size(57, 14)
        Me.Label性能積雪壁量２階.TabIndex = 12
        Me.Label性能積雪壁量２階.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label性能積雪壁量１階
        '
        Me.Label性能積雪壁量１階.BackColor = System.Drawing.Color.White
        Me.Label性能積雪壁量１階.Location = New System.Drawing.Point(127, 50)
        Me.Label性能積雪壁量１階.Name = "Label性能積雪壁量１階"
        Me.Label性能積雪壁量１階.Size = New System.Drawing.Size(57, 14)
        Me.Label性能積雪壁量１階.TabIndex = 11
        Me.Label性能積雪壁量１階.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label性能屋根壁量１階
        '
        Me.Label性能屋根壁量１階.BackColor = System.Drawing.Color.White
        Me.Label性能屋根壁量１階.Location = New System.Drawing.Point(64, 50)
        Me.Label性能屋根壁量１階.Name = "Label性能屋根壁量１階"
        Me.Label性能屋根壁量１階.Size = New System.Drawing.Size(57, 14)
        Me.Label性能屋根壁量１階.TabIndex = 10
        Me.Label性能屋根壁量１階.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label性能屋根壁量２階
        '
        Me.Label性能屋根壁量２階.BackColor = System.Drawing.Color.White
        Me.Label性能屋根壁量２階.Location = New System.Drawing.Point(64, 32)
        Me.Label性能屋根壁量２階.Name = "Label性能屋根壁量２階"
        Me.Label性能屋根壁量２階.Size = New System.Drawing.Size(57, 14)
        Me.Label性能屋根壁量２階.TabIndex = 9
        Me.Label性能屋根壁量２階.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label性能耐震２階
        '
        Me.Label性能耐震２階.AutoSize = True
        Me.Label性能耐震２階.BackColor = System.Drawing.SystemColors.Control
        Me.Label性能耐震２階.Location = New System.Drawing.Point(16, 33)
        Me.Label性能耐震２階.Name = "Label性能耐震２階"
        Me.Label性能耐震２階.Size = New System.Drawing.Size(29, 12)
        Me.Label性能耐震２階.TabIndex = 8
        Me.Label性能耐震２階.Text = "２階"
        '
        'Label性能耐震１階
        '
        Me.Label性能耐震１階.AutoSize = True
        Me.Label性能耐震１階.BackColor = System.Drawing.SystemColors.Control
        Me.Label性能耐震１階.Location = New System.Drawing.Point(16, 51)
        Me.Label性能耐震１階.Name = "Label性能耐震１階"
        Me.Label性能耐震１階.Size = New System.Drawing.Size(29, 12)
        Me.Label性能耐震１階.TabIndex = 7
        Me.Label性能耐震１階.Text = "１階"
        '
        'Group耐震積雪
        '
        Me.Group耐震積雪.BackColor = System.Drawing.SystemColors.Control
        Me.Group耐震積雪.Controls.Add(Me.Group性能屋根)
        Me.Group耐震積雪.Controls.Add(Me.Radio積雪多雪)
        Me.Group耐震積雪.Controls.Add(Me.Radio積雪一般)
        Me.Group耐震積雪.Controls.Add(Me.Group耐震最深積雪)
        Me.Group耐震積雪.ForeColor = System.Drawing.Color.Black
        Me.Group耐震積雪.Location = New System.Drawing.Point(255, 17)
        Me.Group耐震積雪.Name = "Group耐震積雪"
        Me.Group耐震積雪.Size = New System.Drawing.Size(311, 74)
        Me.Group耐震積雪.TabIndex = 5
        Me.Group耐震積雪.TabStop = False
        Me.Group耐震積雪.Text = "積雪"
        '
        'Group性能屋根
        '
        Me.Group性能屋根.BackColor = System.Drawing.SystemColors.Control
        Me.Group性能屋根.Controls.Add(Me.Radio性能重い屋根)
        Me.Group性能屋根.Controls.Add(Me.Radio性能軽い屋根)
        Me.Group性能屋根.ForeColor = System.Drawing.Color.Black
        Me.Group性能屋根.Location = New System.Drawing.Point(218, 14)
        Me.Group性能屋根.Name = "Group性能屋根"
        Me.Group性能屋根.Size = New System.Drawing.Size(84, 54)
        Me.Group性能屋根.TabIndex = 9
        Me.Group性能屋根.TabStop = False
        Me.Group性能屋根.Text = "種類"
        '
        'Radio積雪多雪
        '
        Me.Radio積雪多雪.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio積雪多雪.Location = New System.Drawing.Point(6, 43)
        Me.Radio積雪多雪.Name = "Radio積雪多雪"
        Me.Radio積雪多雪.Size = New System.Drawing.Size(77, 20)
        Me.Radio積雪多雪.TabIndex = 8
        Me.Radio積雪多雪.TabStop = True
        Me.Radio積雪多雪.Text = "多雪地域"
        Me.Radio積雪多雪.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio積雪多雪.UseVisualStyleBackColor = True
        '
        'Radio積雪一般
        '
        Me.Radio積雪一般.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio積雪一般.Location = New System.Drawing.Point(6, 18)
        Me.Radio積雪一般.Name = "Radio積雪一般"
        Me.Radio積雪一般.Size = New System.Drawing.Size(77, 20)
        Me.Radio積雪一般.TabIndex = 7
        Me.Radio積雪一般.TabStop = True
        Me.Radio積雪一般.Text = "一般地域"
        Me.Radio積雪一般.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio積雪一般.UseVisualStyleBackColor = True
        '
        'Group耐震最深積雪
        '
        Me.Group耐震最深積雪.BackColor = System.Drawing.SystemColors.Control
        Me.Group耐震最深積雪.Controls.Add(Me.Radio積雪20)
        Me.Group耐震最深積雪.Controls.Add(Me.Radio積雪15)
        Me.Group耐震最深積雪.Controls.Add(Me.Radio積雪10)
        Me.Group耐震最深積雪.ForeColor = System.Drawing.Color.Black
        Me.Group耐震最深積雪.Location = New System.Drawing.Point(89, 14)
        Me.Group耐震最深積雪.Name = "Group耐震最深積雪"
        Me.Group耐震最深積雪.Size = New System.Drawing.Size(123, 54)
        Me.Group耐震最深積雪.TabIndex = 3
        Me.Group耐震最深積雪.TabStop = False
        Me.Group耐震最深積雪.Text = "最深積雪量(m)"
        '
        'Radio積雪20
        '
        Me.Radio積雪20.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio積雪20.Location = New System.Drawing.Point(80, 18)
        Me.Radio積雪20.Name = "Radio積雪20"
        Me.Radio積雪20.Size = New System.Drawing.Size(35, 20)
        Me.Radio積雪20.TabIndex = 11
        Me.Radio積雪20.TabStop = True
        Me.Radio積雪20.Text = "2.0"
        Me.Radio積雪20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio積雪20.UseVisualStyleBackColor = True
        '
        'Radio積雪15
        '
        Me.Radio積雪15.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio積雪15.Location = New System.Drawing.Point(43, 18)
        Me.Radio積雪15.Name = "Radio積雪15"
        Me.Radio積雪15.Size = New System.Drawing.Size(35, 20)
        Me.Radio積雪15.TabIndex = 10
        Me.Radio積雪15.TabStop = True
        Me.Radio積雪15.Tag = ""
        Me.Radio積雪15.Text = "1.5"
        Me.Radio積雪15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio積雪15.UseVisualStyleBackColor = True
        '
        'Radio積雪10
        '
        Me.Radio積雪10.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio積雪10.Location = New System.Drawing.Point(6, 18)
        Me.Radio積雪10.Name = "Radio積雪10"
        Me.Radio積雪10.Size = New System.Drawing.Size(35, 20)
        Me.Radio積雪10.TabIndex = 9
        Me.Radio積雪10.TabStop = True
        Me.Radio積雪10.Text = "1.0"
        Me.Radio積雪10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio積雪10.UseVisualStyleBackColor = True
        '
        'Group耐震地域係数
        '
        Me.Group耐震地域係数.BackColor = System.Drawing.SystemColors.Control
        Me.Group耐震地域係数.Controls.Add(Me.Radio地域係数07)
        Me.Group耐震地域係数.Controls.Add(Me.Radio地域係数08)
        Me.Group耐震地域係数.Controls.Add(Me.Radio地域係数09)
        Me.Group耐震地域係数.Controls.Add(Me.Radio地域係数10)
        Me.Group耐震地域係数.Controls.Add(Me.Radio地域係数12)
        Me.Group耐震地域係数.ForeColor = System.Drawing.Color.Black
        Me.Group耐震地域係数.Location = New System.Drawing.Point(120, 17)
        Me.Group耐震地域係数.Name = "Group耐震地域係数"
        Me.Group耐震地域係数.Size = New System.Drawing.Size(129, 74)
        Me.Group耐震地域係数.TabIndex = 2
        Me.Group耐震地域係数.TabStop = False
        Me.Group耐震地域係数.Text = "地域係数"
        '
        'Radio地域係数07
        '
        Me.Radio地域係数07.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio地域係数07.Location = New System.Drawing.Point(84, 45)
        Me.Radio地域係数07.Name = "Radio地域係数07"
        Me.Radio地域係数07.Size = New System.Drawing.Size(35, 20)
        Me.Radio地域係数07.TabIndex = 11
        Me.Radio地域係数07.TabStop = True
        Me.Radio地域係数07.Text = "0.7"
        Me.Radio地域係数07.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio地域係数07.UseVisualStyleBackColor = True
        '
        'Radio地域係数08
        '
        Me.Radio地域係数08.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio地域係数08.Location = New System.Drawing.Point(47, 45)
        Me.Radio地域係数08.Name = "Radio地域係数08"
        Me.Radio地域係数08.Size = New System.Drawing.Size(35, 20)
        Me.Radio地域係数08.TabIndex = 10
        Me.Radio地域係数08.TabStop = True
        Me.Radio地域係数08.Text = "0.8"
        Me.Radio地域係数08.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio地域係数08.UseVisualStyleBackColor = True
        '
        'Radio地域係数09
        '
        Me.Radio地域係数09.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio地域係数09.Location = New System.Drawing.Point(10, 45)
        Me.Radio地域係数09.Name = "Radio地域係数09"
        Me.Radio地域係数09.Size = New System.Drawing.Size(35, 20)
        Me.Radio地域係数09.TabIndex = 9
        Me.Radio地域係数09.TabStop = True
        Me.Radio地域係数09.Text = "0.9"
        Me.Radio地域係数09.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio地域係数09.UseVisualStyleBackColor = True
        '
        'Radio地域係数10
        '
        Me.Radio地域係数10.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio地域係数10.Location = New System.Drawing.Point(47, 21)
        Me.Radio地域係数10.Name = "Radio地域係数10"
    End Sub

End Class
