Partial Class maincad
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart19()
        '
        'Text小屋裏面積1
        '
        Me.Text小屋裏面積1.Size = New System.Drawing.Size(55, 19)
        Me.Text小屋裏面積1.TabIndex = 72
        Me.Text小屋裏面積1.Tag = "113"
        Me.Text小屋裏面積1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label268
        '
        Me.Label268.AutoSize = True
        Me.Label268.Location = New System.Drawing.Point(242, 0)
        Me.Label268.Name = "Label268"
        Me.Label268.Size = New System.Drawing.Size(95, 12)
        Me.Label268.TabIndex = 71
        Me.Label268.Text = "小屋裏面積 (㎡)"
        '
        'Text小屋裏積載1
        '
        Me.Text小屋裏積載1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text小屋裏積載1.Location = New System.Drawing.Point(137, 16)
        Me.Text小屋裏積載1.Name = "Text小屋裏積載1"
        Me.Text小屋裏積載1.Size = New System.Drawing.Size(55, 19)
        Me.Text小屋裏積載1.TabIndex = 70
        Me.Text小屋裏積載1.Tag = "112"
        Me.Text小屋裏積載1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label269
        '
        Me.Label269.AutoSize = True
        Me.Label269.Location = New System.Drawing.Point(125, 0)
        Me.Label269.Name = "Label269"
        Me.Label269.Size = New System.Drawing.Size(113, 12)
        Me.Label269.TabIndex = 69
        Me.Label269.Text = "小屋裏積載 (kN/㎡)"
        '
        'Text小屋裏荷重1
        '
        Me.Text小屋裏荷重1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text小屋裏荷重1.Location = New System.Drawing.Point(20, 16)
        Me.Text小屋裏荷重1.Name = "Text小屋裏荷重1"
        Me.Text小屋裏荷重1.Size = New System.Drawing.Size(55, 19)
        Me.Text小屋裏荷重1.TabIndex = 68
        Me.Text小屋裏荷重1.Tag = "111"
        Me.Text小屋裏荷重1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text小屋裏重量1
        '
        Me.Text小屋裏重量1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text小屋裏重量1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text小屋裏重量1.Location = New System.Drawing.Point(381, 16)
        Me.Text小屋裏重量1.Name = "Text小屋裏重量1"
        Me.Text小屋裏重量1.ReadOnly = True
        Me.Text小屋裏重量1.Size = New System.Drawing.Size(55, 19)
        Me.Text小屋裏重量1.TabIndex = 54
        Me.Text小屋裏重量1.Tag = "114"
        Me.Text小屋裏重量1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label270
        '
        Me.Label270.AutoSize = True
        Me.Label270.Location = New System.Drawing.Point(369, 0)
        Me.Label270.Name = "Label270"
        Me.Label270.Size = New System.Drawing.Size(95, 12)
        Me.Label270.TabIndex = 67
        Me.Label270.Text = "小屋裏重量 (kN)"
        '
        'Label271
        '
        Me.Label271.AutoSize = True
        Me.Label271.Location = New System.Drawing.Point(8, 0)
        Me.Label271.Name = "Label271"
        Me.Label271.Size = New System.Drawing.Size(113, 12)
        Me.Label271.TabIndex = 55
        Me.Label271.Text = "小屋裏荷重 (kN/㎡)"
        '
        'Label272
        '
        Me.Label272.AutoSize = True
        Me.Label272.Location = New System.Drawing.Point(620, 181)
        Me.Label272.Name = "Label272"
        Me.Label272.Size = New System.Drawing.Size(77, 12)
        Me.Label272.TabIndex = 66
        Me.Label272.Text = "採用重量(kN)"
        '
        'Text屋根採用重量1
        '
        Me.Text屋根採用重量1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Text屋根採用重量1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根採用重量1.Location = New System.Drawing.Point(627, 196)
        Me.Text屋根採用重量1.Name = "Text屋根採用重量1"
        Me.Text屋根採用重量1.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根採用重量1.TabIndex = 65
        Me.Text屋根採用重量1.Tag = "110"
        Me.Text屋根採用重量1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text屋根仕上重量11
        '
        Me.Text屋根仕上重量11.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根仕上重量11.Location = New System.Drawing.Point(414, 28)
        Me.Text屋根仕上重量11.Name = "Text屋根仕上重量11"
        Me.Text屋根仕上重量11.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根仕上重量11.TabIndex = 42
        Me.Text屋根仕上重量11.Tag = "101"
        Me.Text屋根仕上重量11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text屋根勾配係数1
        '
        Me.Text屋根勾配係数1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根勾配係数1.Location = New System.Drawing.Point(555, 28)
        Me.Text屋根勾配係数1.Name = "Text屋根勾配係数1"
        Me.Text屋根勾配係数1.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根勾配係数1.TabIndex = 37
        Me.Text屋根勾配係数1.Tag = "105"
        Me.Text屋根勾配係数1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label273
        '
        Me.Label273.AutoSize = True
        Me.Label273.Location = New System.Drawing.Point(420, 13)
        Me.Label273.Name = "Label273"
        Me.Label273.Size = New System.Drawing.Size(47, 12)
        Me.Label273.TabIndex = 64
        Me.Label273.Text = "(kN/㎡)"
        '
        'Label274
        '
        Me.Label274.AutoSize = True
        Me.Label274.Location = New System.Drawing.Point(550, 55)
        Me.Label274.Name = "Label274"
        Me.Label274.Size = New System.Drawing.Size(65, 12)
        Me.Label274.TabIndex = 63
        Me.Label274.Text = "軒の出係数"
        '
        'Label275
        '
        Me.Label275.AutoSize = True
        Me.Label275.Location = New System.Drawing.Point(558, 13)
        Me.Label275.Name = "Label275"
        Me.Label275.Size = New System.Drawing.Size(53, 12)
        Me.Label275.TabIndex = 62
        Me.Label275.Text = "勾配係数"
        '
        'Label276
        '
        Me.Label276.AutoSize = True
        Me.Label276.Location = New System.Drawing.Point(540, 31)
        Me.Label276.Name = "Label276"
        Me.Label276.Size = New System.Drawing.Size(17, 12)
        Me.Label276.TabIndex = 61
        Me.Label276.Text = ")x"
        '
        'Text屋根仕上重量13
        '
        Me.Text屋根仕上重量13.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根仕上重量13.Location = New System.Drawing.Point(414, 78)
        Me.Text屋根仕上重量13.Name = "Text屋根仕上重量13"
        Me.Text屋根仕上重量13.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根仕上重量13.TabIndex = 60
        Me.Text屋根仕上重量13.Tag = "103"
        Me.Text屋根仕上重量13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text屋根仕上重量12
        '
        Me.Text屋根仕上重量12.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根仕上重量12.Location = New System.Drawing.Point(414, 53)
        Me.Text屋根仕上重量12.Name = "Text屋根仕上重量12"
        Me.Text屋根仕上重量12.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根仕上重量12.TabIndex = 59
        Me.Text屋根仕上重量12.Tag = "102"
        Me.Text屋根仕上重量12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label277
        '
        Me.Label277.AutoSize = True
        Me.Label277.Location = New System.Drawing.Point(359, 81)
        Me.Label277.Name = "Label277"
        Me.Label277.Size = New System.Drawing.Size(53, 12)
        Me.Label277.TabIndex = 58
        Me.Label277.Text = "天井仕上"
        '
        'Label278
        '
        Me.Label278.AutoSize = True
        Me.Label278.Location = New System.Drawing.Point(360, 56)
        Me.Label278.Name = "Label278"
        Me.Label278.Size = New System.Drawing.Size(41, 12)
        Me.Label278.TabIndex = 57
        Me.Label278.Text = "小屋組"
        '
        'Label279
        '
        Me.Label279.AutoSize = True
        Me.Label279.Location = New System.Drawing.Point(359, 31)
        Me.Label279.Name = "Label279"
        Me.Label279.Size = New System.Drawing.Size(59, 12)
        Me.Label279.TabIndex = 56
        Me.Label279.Text = "屋根葺材("
        '
        'Label280
        '
        Me.Label280.AutoSize = True
        Me.Label280.Location = New System.Drawing.Point(620, 13)
        Me.Label280.Name = "Label280"
        Me.Label280.Size = New System.Drawing.Size(95, 12)
        Me.Label280.TabIndex = 53
        Me.Label280.Text = "単位荷重(kN/㎡)"
        '
        'Text軒の出係数1
        '
        Me.Text軒の出係数1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text軒の出係数1.Location = New System.Drawing.Point(555, 70)
        Me.Text軒の出係数1.Name = "Text軒の出係数1"
        Me.Text軒の出係数1.Size = New System.Drawing.Size(55, 19)
        Me.Text軒の出係数1.TabIndex = 40
        Me.Text軒の出係数1.Tag = "107"
        Me.Text軒の出係数1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button屋根単位重量計算1
        '
        Me.Button屋根単位重量計算1.Location = New System.Drawing.Point(712, 26)
        Me.Button屋根単位重量計算1.Name = "Button屋根単位重量計算1"
        Me.Button屋根単位重量計算1.Size = New System.Drawing.Size(90, 25)
        Me.Button屋根単位重量計算1.TabIndex = 51
        Me.Button屋根単位重量計算1.Text = "単位荷重計算"
        Me.Button屋根単位重量計算1.UseVisualStyleBackColor = True
        '
        'Button屋根重量計算1
        '
        Me.Button屋根重量計算1.Location = New System.Drawing.Point(712, 152)
        Me.Button屋根重量計算1.Name = "Button屋根重量計算1"
        Me.Button屋根重量計算1.Size = New System.Drawing.Size(90, 25)
        Me.Button屋根重量計算1.TabIndex = 50
        Me.Button屋根重量計算1.Text = "重量計算"
        Me.Button屋根重量計算1.UseVisualStyleBackColor = True
        '
        'Text屋根面積1
        '
        Me.Text屋根面積1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根面積1.Location = New System.Drawing.Point(627, 70)
        Me.Text屋根面積1.Name = "Text屋根面積1"
        Me.Text屋根面積1.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根面積1.TabIndex = 46
        Me.Text屋根面積1.Tag = "108"
        Me.Text屋根面積1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox63
        '
        Me.GroupBox63.Controls.Add(Me.Radio屋根勾配10)
        Me.GroupBox63.Controls.Add(Me.Radio屋根勾配14)
        Me.GroupBox63.Controls.Add(Me.Radio屋根勾配13)
        Me.GroupBox63.Controls.Add(Me.Radio屋根勾配12)
        Me.GroupBox63.Controls.Add(Me.Radio屋根勾配11)
        Me.GroupBox63.Location = New System.Drawing.Point(167, 18)
        Me.GroupBox63.Name = "GroupBox63"
        Me.GroupBox63.Size = New System.Drawing.Size(91, 100)
        Me.GroupBox63.TabIndex = 45
        Me.GroupBox63.TabStop = False
        Me.GroupBox63.Text = "屋根勾配係数"
        '
        'Radio屋根勾配10
        '
        Me.Radio屋根勾配10.AutoSize = True
        Me.Radio屋根勾配10.Location = New System.Drawing.Point(7, 15)
        Me.Radio屋根勾配10.Name = "Radio屋根勾配10"
        Me.Radio屋根勾配10.Size = New System.Drawing.Size(71, 16)
        Me.Radio屋根勾配10.TabIndex = 48
        Me.Radio屋根勾配10.TabStop = True
        Me.Radio屋根勾配10.Text = "指定なし"
        Me.Radio屋根勾配10.UseVisualStyleBackColor = True
        '
        'Radio屋根勾配14
        '
        Me.Radio屋根勾配14.AutoSize = True
        Me.Radio屋根勾配14.Location = New System.Drawing.Point(7, 79)
        Me.Radio屋根勾配14.Name = "Radio屋根勾配14"
        Me.Radio屋根勾配14.Size = New System.Drawing.Size(59, 16)
        Me.Radio屋根勾配14.TabIndex = 47
        Me.Radio屋根勾配14.TabStop = True
        Me.Radio屋根勾配14.Text = "５寸超"
        Me.Radio屋根勾配14.UseVisualStyleBackColor = True
        '
        'Radio屋根勾配13
        '
        Me.Radio屋根勾配13.AutoSize = True
        Me.Radio屋根勾配13.Location = New System.Drawing.Point(7, 63)
        Me.Radio屋根勾配13.Name = "Radio屋根勾配13"
        Me.Radio屋根勾配13.Size = New System.Drawing.Size(47, 16)
        Me.Radio屋根勾配13.TabIndex = 46
        Me.Radio屋根勾配13.TabStop = True
        Me.Radio屋根勾配13.Text = "５寸"
        Me.Radio屋根勾配13.UseVisualStyleBackColor = True
        '
        'Radio屋根勾配12
        '
        Me.Radio屋根勾配12.AutoSize = True
        Me.Radio屋根勾配12.Location = New System.Drawing.Point(7, 47)
        Me.Radio屋根勾配12.Name = "Radio屋根勾配12"
        Me.Radio屋根勾配12.Size = New System.Drawing.Size(47, 16)
        Me.Radio屋根勾配12.TabIndex = 45
        Me.Radio屋根勾配12.TabStop = True
        Me.Radio屋根勾配12.Text = "４寸"
        Me.Radio屋根勾配12.UseVisualStyleBackColor = True
        '
        'Radio屋根勾配11
        '
        Me.Radio屋根勾配11.AutoSize = True
        Me.Radio屋根勾配11.Location = New System.Drawing.Point(7, 31)
        Me.Radio屋根勾配11.Name = "Radio屋根勾配11"
        Me.Radio屋根勾配11.Size = New System.Drawing.Size(71, 16)
        Me.Radio屋根勾配11.TabIndex = 44
        Me.Radio屋根勾配11.TabStop = True
        Me.Radio屋根勾配11.Text = "３寸以下"
        Me.Radio屋根勾配11.UseVisualStyleBackColor = True
        '
        'GroupBox64
        '
        Me.GroupBox64.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox64.Controls.Add(Me.Radio軒の出10)
        Me.GroupBox64.Controls.Add(Me.Radio軒の出14)
        Me.GroupBox64.Controls.Add(Me.Radio軒の出13)
        Me.GroupBox64.Controls.Add(Me.Radio軒の出12)
        Me.GroupBox64.Controls.Add(Me.Radio軒の出11)
        Me.GroupBox64.Location = New System.Drawing.Point(264, 18)
        Me.GroupBox64.Name = "GroupBox64"
        Me.GroupBox64.Size = New System.Drawing.Size(90, 100)
        Me.GroupBox64.TabIndex = 44
        Me.GroupBox64.TabStop = False
        Me.GroupBox64.Text = "軒の出係数"
        '
        'Radio軒の出10
        '
        Me.Radio軒の出10.AutoSize = True
        Me.Radio軒の出10.Location = New System.Drawing.Point(7, 15)
        Me.Radio軒の出10.Name = "Radio軒の出10"
        Me.Radio軒の出10.Size = New System.Drawing.Size(71, 16)
        Me.Radio軒の出10.TabIndex = 48
        Me.Radio軒の出10.TabStop = True
        Me.Radio軒の出10.Text = "直接入力"
        Me.Radio軒の出10.UseVisualStyleBackColor = True
        '
        'Radio軒の出14
        '
        Me.Radio軒の出14.AutoSize = True
        Me.Radio軒の出14.Location = New System.Drawing.Point(7, 79)
        Me.Radio軒の出14.Name = "Radio軒の出14"
        Me.Radio軒の出14.Size = New System.Drawing.Size(65, 16)
        Me.Radio軒の出14.TabIndex = 47
        Me.Radio軒の出14.TabStop = True
        Me.Radio軒の出14.Text = "900mm超"
        Me.Radio軒の出14.UseVisualStyleBackColor = True
        '
        'Radio軒の出13
        '
        Me.Radio軒の出13.AutoSize = True
        Me.Radio軒の出13.Location = New System.Drawing.Point(7, 63)
        Me.Radio軒の出13.Name = "Radio軒の出13"
        Me.Radio軒の出13.Size = New System.Drawing.Size(77, 16)
        Me.Radio軒の出13.TabIndex = 46
        Me.Radio軒の出13.TabStop = True
        Me.Radio軒の出13.Text = "900mm以下"
        Me.Radio軒の出13.UseVisualStyleBackColor = True
        '
        'Radio軒の出12
        '
        Me.Radio軒の出12.AutoSize = True
        Me.Radio軒の出12.Location = New System.Drawing.Point(7, 47)
        Me.Radio軒の出12.Name = "Radio軒の出12"
        Me.Radio軒の出12.Size = New System.Drawing.Size(77, 16)
        Me.Radio軒の出12.TabIndex = 45
        Me.Radio軒の出12.TabStop = True
        Me.Radio軒の出12.Text = "600mm以下"
        Me.Radio軒の出12.UseVisualStyleBackColor = True
        '
        'Radio軒の出11
        '
        Me.Radio軒の出11.AutoSize = True
        Me.Radio軒の出11.Location = New System.Drawing.Point(7, 31)
        Me.Radio軒の出11.Name = "Radio軒の出11"
        Me.Radio軒の出11.Size = New System.Drawing.Size(77, 16)
        Me.Radio軒の出11.TabIndex = 44
        Me.Radio軒の出11.TabStop = True
        Me.Radio軒の出11.Text = "450mm以下"
        Me.Radio軒の出11.UseVisualStyleBackColor = True
        '
        'GroupBox65
        '
        Me.GroupBox65.Controls.Add(Me.Button地耐力登録2)
        Me.GroupBox65.Controls.Add(Me.Radio屋根仕上10)
        Me.GroupBox65.Controls.Add(Me.Radio屋根仕上14)
        Me.GroupBox65.Controls.Add(Me.Radio屋根仕上13)
        Me.GroupBox65.Controls.Add(Me.Radio屋根仕上12)
        Me.GroupBox65.Controls.Add(Me.Radio屋根仕上11)
        Me.GroupBox65.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox65.Name = "GroupBox65"
        Me.GroupBox65.Size = New System.Drawing.Size(155, 100)
        Me.GroupBox65.TabIndex = 43
        Me.GroupBox65.TabStop = False
        Me.GroupBox65.Text = "屋根仕上荷重  kN/㎡"
        '
        'Radio屋根仕上10
        '
        Me.Radio屋根仕上10.AutoSize = True
        Me.Radio屋根仕上10.Location = New System.Drawing.Point(7, 15)
        Me.Radio屋根仕上10.Name = "Radio屋根仕上10"
        Me.Radio屋根仕上10.Size = New System.Drawing.Size(71, 16)
        Me.Radio屋根仕上10.TabIndex = 48
        Me.Radio屋根仕上10.TabStop = True
        Me.Radio屋根仕上10.Text = "指定なし"
        Me.Radio屋根仕上10.UseVisualStyleBackColor = True
        '
        'Radio屋根仕上14
        '
        Me.Radio屋根仕上14.AutoSize = True
        Me.Radio屋根仕上14.Location = New System.Drawing.Point(7, 79)
        Me.Radio屋根仕上14.Name = "Radio屋根仕上14"
        Me.Radio屋根仕上14.Size = New System.Drawing.Size(143, 16)
        Me.Radio屋根仕上14.TabIndex = 47
        Me.Radio屋根仕上14.TabStop = True
        Me.Radio屋根仕上14.Text = "瓦屋根（葺き土あり）"
        Me.Radio屋根仕上14.UseVisualStyleBackColor = True
        '
        'Radio屋根仕上13
        '
        Me.Radio屋根仕上13.AutoSize = True
        Me.Radio屋根仕上13.Location = New System.Drawing.Point(7, 63)
        Me.Radio屋根仕上13.Name = "Radio屋根仕上13"
        Me.Radio屋根仕上13.Size = New System.Drawing.Size(143, 16)
        Me.Radio屋根仕上13.TabIndex = 46
        Me.Radio屋根仕上13.TabStop = True
        Me.Radio屋根仕上13.Text = "瓦屋根（葺き土なし）"
        Me.Radio屋根仕上13.UseVisualStyleBackColor = True
        '
        'Radio屋根仕上12
        '
        Me.Radio屋根仕上12.AutoSize = True
        Me.Radio屋根仕上12.Location = New System.Drawing.Point(7, 47)
        Me.Radio屋根仕上12.Name = "Radio屋根仕上12"
        Me.Radio屋根仕上12.Size = New System.Drawing.Size(131, 16)
        Me.Radio屋根仕上12.TabIndex = 45
        Me.Radio屋根仕上12.TabStop = True
        Me.Radio屋根仕上12.Text = "繊維混入セメント瓦"
        Me.Radio屋根仕上12.UseVisualStyleBackColor = True
        '
        'Radio屋根仕上11
        '
        Me.Radio屋根仕上11.AutoSize = True
        Me.Radio屋根仕上11.Location = New System.Drawing.Point(7, 31)
        Me.Radio屋根仕上11.Name = "Radio屋根仕上11"
        Me.Radio屋根仕上11.Size = New System.Drawing.Size(71, 16)
        Me.Radio屋根仕上11.TabIndex = 44
        Me.Radio屋根仕上11.TabStop = True
        Me.Radio屋根仕上11.Text = "鉄板瓦棒"
        Me.Radio屋根仕上11.UseVisualStyleBackColor = True
        '
        'Label281
        '
        Me.Label281.AutoSize = True
        Me.Label281.Location = New System.Drawing.Point(628, 139)
        Me.Label281.Name = "Label281"
        Me.Label281.Size = New System.Drawing.Size(53, 12)
        Me.Label281.TabIndex = 39
        Me.Label281.Text = "重量(kN)"
        '
        'Label282
        '
        Me.Label282.AutoSize = True
        Me.Label282.Location = New System.Drawing.Point(624, 55)
        Me.Label282.Name = "Label282"
        Me.Label282.Size = New System.Drawing.Size(77, 12)
        Me.Label282.TabIndex = 38
        Me.Label282.Text = "屋根面積(㎡)"
        '
        'Panel壁仕様複写
        '
        Me.Panel壁仕様複写.BackColor = System.Drawing.Color.Teal
        Me.Panel壁仕様複写.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel壁仕様複写.Controls.Add(Me.Label特殊壁仕様2)
        Me.Panel壁仕様複写.Controls.Add(Me.Button壁番号複写)
        Me.Panel壁仕様複写.Controls.Add(Me.Button壁番号戻る)
        Me.Panel壁仕様複写.Controls.Add(Me.GroupBox52)
        Me.Panel壁仕様複写.Location = New System.Drawing.Point(238, 476)
        Me.Panel壁仕様複写.Name = "Panel壁仕様複写"
        Me.Panel壁仕様複写.Size = New System.Drawing.Size(257, 120)
        Me.Panel壁仕様複写.TabIndex = 18
        Me.Panel壁仕様複写.Tag = "2"
        Me.Panel壁仕様複写.Visible = False
        '
        'Label特殊壁仕様2
        '
        Me.Label特殊壁仕様2.BackColor = System.Drawing.Color.White
        Me.Label特殊壁仕様2.ForeColor = System.Drawing.Color.Blue
        Me.Label特殊壁仕様2.Location = New System.Drawing.Point(83, 5)
        Me.Label特殊壁仕様2.Name = "Label特殊壁仕様2"
        Me.Label特殊壁仕様2.Size = New System.Drawing.Size(80, 15)
        Me.Label特殊壁仕様2.TabIndex = 23
        Me.Label特殊壁仕様2.Text = "壁倍率"
        Me.Label特殊壁仕様2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button壁番号複写
        '
        Me.Button壁番号複写.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button壁番号複写.Location = New System.Drawing.Point(41, 90)
        Me.Button壁番号複写.Name = "Button壁番号複写"
        Me.Button壁番号複写.Size = New System.Drawing.Size(77, 20)
        Me.Button壁番号複写.TabIndex = 10
        Me.Button壁番号複写.Tag = "1"
        Me.Button壁番号複写.Text = "複　写"
        Me.Button壁番号複写.UseVisualStyleBackColor = True
        '
        'Button壁番号戻る
        '
        Me.Button壁番号戻る.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button壁番号戻る.Location = New System.Drawing.Point(145, 90)
        Me.Button壁番号戻る.Name = "Button壁番号戻る"
        Me.Button壁番号戻る.Size = New System.Drawing.Size(77, 20)
        Me.Button壁番号戻る.TabIndex = 9
        Me.Button壁番号戻る.Tag = "2"
        Me.Button壁番号戻る.Text = "戻　る"
        Me.Button壁番号戻る.UseVisualStyleBackColor = True
        '
        'GroupBox52
        '
        Me.GroupBox52.BackColor = System.Drawing.Color.Teal
        Me.GroupBox52.Controls.Add(Me.Radio仕様特壁T)
        Me.GroupBox52.Controls.Add(Me.Radio仕様特壁S)
        Me.GroupBox52.Controls.Add(Me.Radio仕様特壁R)
        Me.GroupBox52.Controls.Add(Me.Radio仕様特壁Q)
        Me.GroupBox52.Controls.Add(Me.Radio仕様特壁P)
        Me.GroupBox52.Controls.Add(Me.Radio仕様特壁O)
        Me.GroupBox52.Controls.Add(Me.Radio仕様特壁N)
        Me.GroupBox52.Controls.Add(Me.Radio仕様特壁M)
        Me.GroupBox52.Controls.Add(Me.Radio仕様特壁L)
        Me.GroupBox52.Controls.Add(Me.Radio仕様特壁K)
        Me.GroupBox52.Controls.Add(Me.Radio仕様特壁J)
        Me.GroupBox52.Controls.Add(Me.Radio仕様特壁I)
        Me.GroupBox52.Controls.Add(Me.Radio仕様特壁H)
        Me.GroupBox52.Controls.Add(Me.Radio仕様特壁G)
        Me.GroupBox52.Controls.Add(Me.Radio仕様特壁F)
        Me.GroupBox52.Controls.Add(Me.Radio仕様特壁E)
        Me.GroupBox52.Controls.Add(Me.Radio仕様特壁D)
        Me.GroupBox52.Controls.Add(Me.Radio仕様特壁C)
        Me.GroupBox52.Controls.Add(Me.Radio仕様特壁B)
        Me.GroupBox52.Controls.Add(Me.Radio仕様特壁A)
        Me.GroupBox52.ForeColor = System.Drawing.Color.White
        Me.GroupBox52.Location = New System.Drawing.Point(3, 20)
        Me.GroupBox52.Name = "GroupBox52"
        Me.GroupBox52.Size = New System.Drawing.Size(243, 65)
        Me.GroupBox52.TabIndex = 8
        Me.GroupBox52.TabStop = False
        Me.GroupBox52.Text = "壁番号"
        '
        'Group原点
        '
        Me.Group原点.BackColor = System.Drawing.SystemColors.Control
        Me.Group原点.Controls.Add(Me.Radio原点右下)
        Me.Group原点.Controls.Add(Me.Radio原点左下)
        Me.Group原点.Controls.Add(Me.Radio原点右上)
        Me.Group原点.Controls.Add(Me.Radio原点左上)
        Me.Group原点.ForeColor = System.Drawing.Color.Black
        Me.Group原点.Location = New System.Drawing.Point(11, 403)
        Me.Group原点.Name = "Group原点"
        Me.Group原点.Size = New System.Drawing.Size(65, 62)
        Me.Group原点.TabIndex = 19
        Me.Group原点.TabStop = False
        Me.Group原点.Text = "原点"
        Me.Group原点.Visible = False
        '
        'Panel属性移動
        '
        Me.Panel属性移動.BackColor = System.Drawing.Color.Teal
        Me.Panel属性移動.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel属性移動.Controls.Add(Me.LabelＹ方向)
        Me.Panel属性移動.Controls.Add(Me.LabelＸ方向)
        Me.Panel属性移動.Controls.Add(Me.Text属性移動座標Ｙ)
        Me.Panel属性移動.Controls.Add(Me.Text属性移動座標Ｘ)
        Me.Panel属性移動.Controls.Add(Me.Labelオフセット)
        Me.Panel属性移動.Controls.Add(Me.Label座標)
        Me.Panel属性移動.Controls.Add(Me.Text属性移動Ｙ)
        Me.Panel属性移動.Controls.Add(Me.Text属性移動Ｘ)
        Me.Panel属性移動.Controls.Add(Me.Button属性移動設定)
        Me.Panel属性移動.Controls.Add(Me.Label98)
        Me.Panel属性移動.Controls.Add(Me.Label97)
        Me.Panel属性移動.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel属性移動.Location = New System.Drawing.Point(72, 529)
        Me.Panel属性移動.Name = "Panel属性移動"
        Me.Panel属性移動.Size = New System.Drawing.Size(210, 103)
        Me.Panel属性移動.TabIndex = 22
        Me.Panel属性移動.Visible = False
        '
        'LabelＹ方向
        '
        Me.LabelＹ方向.AutoSize = True
        Me.LabelＹ方向.BackColor = System.Drawing.Color.Teal
        Me.LabelＹ方向.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＹ方向.ForeColor = System.Drawing.Color.White
        Me.LabelＹ方向.Location = New System.Drawing.Point(12, 53)
        Me.LabelＹ方向.Name = "LabelＹ方向"
        Me.LabelＹ方向.Size = New System.Drawing.Size(41, 12)
        Me.LabelＹ方向.TabIndex = 22
        Me.LabelＹ方向.Text = "Ｙ方向"
        '
        'LabelＸ方向
        '
        Me.LabelＸ方向.AutoSize = True
        Me.LabelＸ方向.BackColor = System.Drawing.Color.Teal
        Me.LabelＸ方向.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＸ方向.ForeColor = System.Drawing.Color.White
        Me.LabelＸ方向.Location = New System.Drawing.Point(12, 30)
        Me.LabelＸ方向.Name = "LabelＸ方向"
        Me.LabelＸ方向.Size = New System.Drawing.Size(41, 12)
        Me.LabelＸ方向.TabIndex = 21
        Me.LabelＸ方向.Text = "Ｘ方向"
        '
        'Text属性移動座標Ｙ
        '
        Me.Text属性移動座標Ｙ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text属性移動座標Ｙ.Location = New System.Drawing.Point(62, 50)
        Me.Text属性移動座標Ｙ.Name = "Text属性移動座標Ｙ"
        Me.Text属性移動座標Ｙ.Size = New System.Drawing.Size(60, 19)
        Me.Text属性移動座標Ｙ.TabIndex = 20
        Me.Text属性移動座標Ｙ.Tag = "352"
        '
        'Text属性移動座標Ｘ
        '
        Me.Text属性移動座標Ｘ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text属性移動座標Ｘ.Location = New System.Drawing.Point(62, 27)
        Me.Text属性移動座標Ｘ.Name = "Text属性移動座標Ｘ"
        Me.Text属性移動座標Ｘ.Size = New System.Drawing.Size(60, 19)
        Me.Text属性移動座標Ｘ.TabIndex = 19
        Me.Text属性移動座標Ｘ.Tag = "351"
        '
        'Labelオフセット
        '
        Me.Labelオフセット.AutoSize = True
        Me.Labelオフセット.BackColor = System.Drawing.Color.Teal
        Me.Labelオフセット.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Labelオフセット.ForeColor = System.Drawing.Color.White
        Me.Labelオフセット.Location = New System.Drawing.Point(126, 8)
        Me.Labelオフセット.Name = "Labelオフセット"
        Me.Labelオフセット.Size = New System.Drawing.Size(65, 12)
        Me.Labelオフセット.TabIndex = 18
        Me.Labelオフセット.Text = "オフセット"
        '
        'Label座標
        '
        Me.Label座標.AutoSize = True
        Me.Label座標.BackColor = System.Drawing.Color.Teal
        Me.Label座標.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label座標.ForeColor = System.Drawing.Color.White
        Me.Label座標.Location = New System.Drawing.Point(80, 8)
        Me.Label座標.Name = "Label座標"
        Me.Label座標.Size = New System.Drawing.Size(29, 12)
        Me.Label座標.TabIndex = 17
        Me.Label座標.Text = "座標"
        '
        'Text属性移動Ｙ
        '
        Me.Text属性移動Ｙ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text属性移動Ｙ.Location = New System.Drawing.Point(126, 50)
        Me.Text属性移動Ｙ.Name = "Text属性移動Ｙ"
        Me.Text属性移動Ｙ.Size = New System.Drawing.Size(53, 19)
        Me.Text属性移動Ｙ.TabIndex = 6
        Me.Text属性移動Ｙ.Tag = "354"
        '
        'Text属性移動Ｘ
        '
        Me.Text属性移動Ｘ.BackColor = System.Drawing.SystemColors.Window
        Me.Text属性移動Ｘ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text属性移動Ｘ.Location = New System.Drawing.Point(126, 27)
        Me.Text属性移動Ｘ.Name = "Text属性移動Ｘ"
        Me.Text属性移動Ｘ.Size = New System.Drawing.Size(53, 19)
        Me.Text属性移動Ｘ.TabIndex = 5
        Me.Text属性移動Ｘ.Tag = "353"
        '
        'Button属性移動設定
        '
        Me.Button属性移動設定.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button属性移動設定.Location = New System.Drawing.Point(65, 73)
        Me.Button属性移動設定.Name = "Button属性移動設定"
        Me.Button属性移動設定.Size = New System.Drawing.Size(77, 20)
        Me.Button属性移動設定.TabIndex = 16
        Me.Button属性移動設定.Text = "設　定"
        Me.Button属性移動設定.UseVisualStyleBackColor = True
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.BackColor = System.Drawing.Color.Teal
        Me.Label98.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label98.ForeColor = System.Drawing.Color.White
        Me.Label98.Location = New System.Drawing.Point(182, 53)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(17, 12)
        Me.Label98.TabIndex = 15
        Me.Label98.Text = "mm"
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.BackColor = System.Drawing.Color.Teal
        Me.Label97.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label97.ForeColor = System.Drawing.Color.White
        Me.Label97.Location = New System.Drawing.Point(182, 30)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(17, 12)
        Me.Label97.TabIndex = 14
        Me.Label97.Text = "mm"
        '
        'Panel進捗
        '
        Me.Panel進捗.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel進捗.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel進捗.Controls.Add(Me.ProgressBar進捗)
        Me.Panel進捗.Controls.Add(Me.Label進捗)
        Me.Panel進捗.Location = New System.Drawing.Point(241, 403)
        Me.Panel進捗.Name = "Panel進捗"
        Me.Panel進捗.Size = New System.Drawing.Size(249, 61)
        Me.Panel進捗.TabIndex = 24
        Me.Panel進捗.Visible = False
        '
        'ProgressBar進捗
        '
        Me.ProgressBar進捗.Location = New System.Drawing.Point(15, 31)
        Me.ProgressBar進捗.Name = "ProgressBar進捗"
        Me.ProgressBar進捗.Size = New System.Drawing.Size(217, 16)
        Me.ProgressBar進捗.TabIndex = 5
        '
        'Label進捗
        '
        Me.Label進捗.AutoSize = True
        Me.Label進捗.BackColor = System.Drawing.Color.Transparent
        Me.Label進捗.Location = New System.Drawing.Point(15, 12)
        Me.Label進捗.Name = "Label進捗"
        Me.Label進捗.Size = New System.Drawing.Size(53, 12)
        Me.Label進捗.TabIndex = 4
        Me.Label進捗.Text = "進捗状況"
        '
        'Group特壁倍率
        '
        Me.Group特壁倍率.BackColor = System.Drawing.SystemColors.Control
        Me.Group特壁倍率.Controls.Add(Me.Text特壁倍率)
        Me.Group特壁倍率.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Group特壁倍率.ForeColor = System.Drawing.Color.Black
        Me.Group特壁倍率.Location = New System.Drawing.Point(16, 312)
        Me.Group特壁倍率.Name = "Group特壁倍率"
        Me.Group特壁倍率.Size = New System.Drawing.Size(55, 39)
        Me.Group特壁倍率.TabIndex = 25
        Me.Group特壁倍率.TabStop = False
        Me.Group特壁倍率.Text = "壁倍率"
        Me.Group特壁倍率.Visible = False
        '
        'Text特壁倍率
        '
        Me.Text特壁倍率.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text特壁倍率.Location = New System.Drawing.Point(11, 14)
        Me.Text特壁倍率.Name = "Text特壁倍率"
        Me.Text特壁倍率.Size = New System.Drawing.Size(32, 19)
        Me.Text特壁倍率.TabIndex = 5
        '
        'Group特筋かい
        '
        Me.Group特筋かい.BackColor = System.Drawing.SystemColors.Control
        Me.Group特筋かい.Controls.Add(Me.Radio特壁筋902)
        Me.Group特筋かい.Controls.Add(Me.Radio特壁筋452)
        Me.Group特筋かい.Controls.Add(Me.Radio特壁筋302)
        Me.Group特筋かい.Controls.Add(Me.Radio特壁筋90)
        Me.Group特筋かい.Controls.Add(Me.Radio特壁筋45)
        Me.Group特筋かい.Controls.Add(Me.Radio特壁筋30)
        Me.Group特筋かい.Controls.Add(Me.Radio特壁筋なし)
        Me.Group特筋かい.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Group特筋かい.ForeColor = System.Drawing.Color.Black
        Me.Group特筋かい.Location = New System.Drawing.Point(77, 333)
        Me.Group特筋かい.Name = "Group特筋かい"
        Me.Group特筋かい.Size = New System.Drawing.Size(55, 143)
        Me.Group特筋かい.TabIndex = 26
        Me.Group特筋かい.TabStop = False
        Me.Group特筋かい.Text = "筋かい"
        Me.Group特筋かい.Visible = False
        '
        'Radio特壁筋902
        '
        Me.Radio特壁筋902.AutoSize = True
        Me.Radio特壁筋902.BackColor = System.Drawing.SystemColors.Control
        Me.Radio特壁筋902.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio特壁筋902.Location = New System.Drawing.Point(4, 123)
        Me.Radio特壁筋902.Name = "Radio特壁筋902"
        Me.Radio特壁筋902.Size = New System.Drawing.Size(47, 16)
        Me.Radio特壁筋902.TabIndex = 6
        Me.Radio特壁筋902.TabStop = True
        Me.Radio特壁筋902.Text = "90*2"
        Me.Radio特壁筋902.UseVisualStyleBackColor = False
        '
        'Radio特壁筋452
        '
        Me.Radio特壁筋452.AutoSize = True
        Me.Radio特壁筋452.BackColor = System.Drawing.SystemColors.Control
        Me.Radio特壁筋452.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio特壁筋452.Location = New System.Drawing.Point(4, 87)
        Me.Radio特壁筋452.Name = "Radio特壁筋452"
        Me.Radio特壁筋452.Size = New System.Drawing.Size(47, 16)
        Me.Radio特壁筋452.TabIndex = 5
        Me.Radio特壁筋452.TabStop = True
        Me.Radio特壁筋452.Text = "45*2"
        Me.Radio特壁筋452.UseVisualStyleBackColor = False
        '
        'Radio特壁筋302
        '
        Me.Radio特壁筋302.AutoSize = True
        Me.Radio特壁筋302.BackColor = System.Drawing.SystemColors.Control
        Me.Radio特壁筋302.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio特壁筋302.Location = New System.Drawing.Point(4, 51)
        Me.Radio特壁筋302.Name = "Radio特壁筋302"
        Me.Radio特壁筋302.Size = New System.Drawing.Size(47, 16)
        Me.Radio特壁筋302.TabIndex = 4
        Me.Radio特壁筋302.TabStop = True
        Me.Radio特壁筋302.Text = "30*2"
        Me.Radio特壁筋302.UseVisualStyleBackColor = False
        '
        'Radio特壁筋90
        '
        Me.Radio特壁筋90.AutoSize = True
        Me.Radio特壁筋90.BackColor = System.Drawing.SystemColors.Control
        Me.Radio特壁筋90.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio特壁筋90.Location = New System.Drawing.Point(4, 105)
        Me.Radio特壁筋90.Name = "Radio特壁筋90"
        Me.Radio特壁筋90.Size = New System.Drawing.Size(35, 16)
        Me.Radio特壁筋90.TabIndex = 3
        Me.Radio特壁筋90.TabStop = True
        Me.Radio特壁筋90.Text = "90"
        Me.Radio特壁筋90.UseVisualStyleBackColor = False
        '
        'Radio特壁筋45
        '
        Me.Radio特壁筋45.AutoSize = True
        Me.Radio特壁筋45.BackColor = System.Drawing.SystemColors.Control
        Me.Radio特壁筋45.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio特壁筋45.Location = New System.Drawing.Point(4, 69)
        Me.Radio特壁筋45.Name = "Radio特壁筋45"
        Me.Radio特壁筋45.Size = New System.Drawing.Size(35, 16)
        Me.Radio特壁筋45.TabIndex = 2
        Me.Radio特壁筋45.TabStop = True
        Me.Radio特壁筋45.Text = "45"
        Me.Radio特壁筋45.UseVisualStyleBackColor = False
        '
        'Radio特壁筋30
        '
        Me.Radio特壁筋30.AutoSize = True
        Me.Radio特壁筋30.BackColor = System.Drawing.SystemColors.Control
        Me.Radio特壁筋30.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio特壁筋30.Location = New System.Drawing.Point(4, 33)
        Me.Radio特壁筋30.Name = "Radio特壁筋30"
        Me.Radio特壁筋30.Size = New System.Drawing.Size(35, 16)
        Me.Radio特壁筋30.TabIndex = 1
        Me.Radio特壁筋30.TabStop = True
        Me.Radio特壁筋30.Text = "30"
        Me.Radio特壁筋30.UseVisualStyleBackColor = False
        '
        'Radio特壁筋なし
        '
        Me.Radio特壁筋なし.AutoSize = True
        Me.Radio特壁筋なし.BackColor = System.Drawing.SystemColors.Control
        Me.Radio特壁筋なし.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio特壁筋なし.Location = New System.Drawing.Point(4, 15)
        Me.Radio特壁筋なし.Name = "Radio特壁筋なし"
        Me.Radio特壁筋なし.Size = New System.Drawing.Size(47, 16)
        Me.Radio特壁筋なし.TabIndex = 0
        Me.Radio特壁筋なし.TabStop = True
        Me.Radio特壁筋なし.Text = "なし"
        Me.Radio特壁筋なし.UseVisualStyleBackColor = False
        '
        'ListBox3
        '
        Me.ListBox3.FormattingEnabled = True
        Me.ListBox3.ItemHeight = 12
        Me.ListBox3.Location = New System.Drawing.Point(10, 222)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(52, 16)
        Me.ListBox3.Sorted = True
        Me.ListBox3.TabIndex = 28
        Me.ListBox3.Visible = False
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 12
        Me.ListBox2.Location = New System.Drawing.Point(10, 205)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(51, 16)
        Me.ListBox2.Sorted = True
        Me.ListBox2.TabIndex = 29
        Me.ListBox2.Visible = False
        '
        'ListBox4
        '
        Me.ListBox4.FormattingEnabled = True
        Me.ListBox4.ItemHeight = 12
        Me.ListBox4.Location = New System.Drawing.Point(10, 239)
        Me.ListBox4.Name = "ListBox4"
        Me.ListBox4.Size = New System.Drawing.Size(51, 16)
        Me.ListBox4.Sorted = True
        Me.ListBox4.TabIndex = 30
        Me.ListBox4.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ListBox5
        '
        Me.ListBox5.FormattingEnabled = True
        Me.ListBox5.ItemHeight = 12
        Me.ListBox5.Location = New System.Drawing.Point(10, 260)
        Me.ListBox5.Name = "ListBox5"
        Me.ListBox5.Size = New System.Drawing.Size(51, 16)
        Me.ListBox5.Sorted = True
        Me.ListBox5.TabIndex = 33
        Me.ListBox5.Visible = False
        '
        'ListBox6
        '
        Me.ListBox6.FormattingEnabled = True
        Me.ListBox6.ItemHeight = 12
        Me.ListBox6.Location = New System.Drawing.Point(11, 279)
        Me.ListBox6.Name = "ListBox6"
        Me.ListBox6.Size = New System.Drawing.Size(51, 16)
        Me.ListBox6.Sorted = True
        Me.ListBox6.TabIndex = 34
        Me.ListBox6.Visible = False
        '
        'Panel計測
        '
        Me.Panel計測.BackColor = System.Drawing.Color.Teal
        Me.Panel計測.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel計測.Controls.Add(Me.Label1)
        Me.Panel計測.Controls.Add(Me.Label2)
        Me.Panel計測.Controls.Add(Me.Label計測表示)
        Me.Panel計測.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel計測.Location = New System.Drawing.Point(186, 600)
        Me.Panel計測.Name = "Panel計測"
        Me.Panel計測.Size = New System.Drawing.Size(160, 42)
        Me.Panel計測.TabIndex = 50
        Me.Panel計測.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Teal
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(130, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 12)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "mm"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(5, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "計測距離"
        '
        'Label計測表示
        '
        Me.Label計測表示.BackColor = System.Drawing.Color.White
        Me.Label計測表示.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label計測表示.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label計測表示.Location = New System.Drawing.Point(65, 10)
        Me.Label計測表示.Name = "Label計測表示"
        Me.Label計測表示.Size = New System.Drawing.Size(60, 16)
        Me.Label計測表示.TabIndex = 14
        Me.Label計測表示.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Group壁種類
        '
        Me.Group壁種類.BackColor = System.Drawing.SystemColors.Control
        Me.Group壁種類.Controls.Add(Me.Radio性能壁小窓)
        Me.Group壁種類.Controls.Add(Me.Radio性能壁腰中)
        Me.Group壁種類.Controls.Add(Me.Radio性能壁腰大)
        Me.Group壁種類.Controls.Add(Me.Radio性能壁掃出)
        Me.Group壁種類.Controls.Add(Me.Radio性能壁準耐)
        Me.Group壁種類.ForeColor = System.Drawing.Color.Black
        Me.Group壁種類.Location = New System.Drawing.Point(64, 110)
        Me.Group壁種類.Name = "Group壁種類"
        Me.Group壁種類.Size = New System.Drawing.Size(55, 125)
        Me.Group壁種類.TabIndex = 51
        Me.Group壁種類.TabStop = False
        Me.Group壁種類.Text = "種類"
        Me.Group壁種類.Visible = False
        '
        'Panel計算内容変更
        '
        Me.Panel計算内容変更.BackColor = System.Drawing.Color.Teal
        Me.Panel計算内容変更.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel計算内容変更.Controls.Add(Me.Label304)
        Me.Panel計算内容変更.Controls.Add(Me.Button計内変戻る)
        Me.Panel計算内容変更.Controls.Add(Me.Button計内変方法)
        Me.Panel計算内容変更.Controls.Add(Me.Label245)
        Me.Panel計算内容変更.Controls.Add(Me.Label244)
        Me.Panel計算内容変更.Location = New System.Drawing.Point(228, 164)
        Me.Panel計算内容変更.Name = "Panel計算内容変更"
        Me.Panel計算内容変更.Size = New System.Drawing.Size(400, 102)
        Me.Panel計算内容変更.TabIndex = 53
        Me.Panel計算内容変更.Visible = False
        '
        'Label304
        '
        Me.Label304.AutoSize = True
        Me.Label304.BackColor = System.Drawing.Color.Teal
        Me.Label304.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label304.ForeColor = System.Drawing.Color.White
        Me.Label304.Location = New System.Drawing.Point(44, 52)
        Me.Label304.Name = "Label304"
        Me.Label304.Size = New System.Drawing.Size(311, 12)
        Me.Label304.TabIndex = 19
        Me.Label304.Text = "900mm未満でも壁が連続している場合、耐力を計算する。"
        '
        'Button計内変戻る
        '
        Me.Button計内変戻る.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button計内変戻る.Location = New System.Drawing.Point(140, 68)
        Me.Button計内変戻る.Name = "Button計内変戻る"
        Me.Button計内変戻る.Size = New System.Drawing.Size(77, 20)
        Me.Button計内変戻る.TabIndex = 18
        Me.Button計内変戻る.Text = "戻　る"
        Me.Button計内変戻る.UseVisualStyleBackColor = True
        '
        'Button計内変方法
        '
        Me.Button計内変方法.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button計内変方法.Location = New System.Drawing.Point(163, 8)
        Me.Button計内変方法.Name = "Button計内変方法"
        Me.Button計内変方法.Size = New System.Drawing.Size(155, 20)
        Me.Button計内変方法.TabIndex = 17
        Me.Button計内変方法.Text = "連続壁の計算方法変更"
        Me.Button計内変方法.UseVisualStyleBackColor = True
        '
        'Label245
        '
        Me.Label245.AutoSize = True
        Me.Label245.BackColor = System.Drawing.Color.Teal
        Me.Label245.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label245.ForeColor = System.Drawing.Color.White
        Me.Label245.Location = New System.Drawing.Point(44, 36)
        Me.Label245.Name = "Label245"
        Me.Label245.Size = New System.Drawing.Size(311, 12)
        Me.Label245.TabIndex = 14
        Me.Label245.Text = "900mm未満でも壁が連続している場合、耐力を計算する。"
        '
        'Label244
        '
        Me.Label244.AutoSize = True
        Me.Label244.BackColor = System.Drawing.Color.Teal
        Me.Label244.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label244.ForeColor = System.Drawing.Color.White
        Me.Label244.Location = New System.Drawing.Point(21, 12)
        Me.Label244.Name = "Label244"
        Me.Label244.Size = New System.Drawing.Size(119, 12)
        Me.Label244.TabIndex = 13
        Me.Label244.Text = "壁長900mm未満の対応"
        '
        'ritumen_bord
        '
        Me.ritumen_bord.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ritumen_bord.BackColor = System.Drawing.Color.White
        Me.ritumen_bord.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ritumen_bord.Location = New System.Drawing.Point(88, 665)
        Me.ritumen_bord.Name = "ritumen_bord"
        Me.ritumen_bord.Size = New System.Drawing.Size(269, 185)
        Me.ritumen_bord.TabIndex = 35
        Me.ritumen_bord.TabStop = False
        Me.ritumen_bord.Visible = False
        '
        'sub_bord
        '
        Me.sub_bord.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sub_bord.BackColor = System.Drawing.Color.White

    End Sub

End Class
