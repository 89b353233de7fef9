Partial Class maincad
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart18()
        Me.Radio屋根仕上24.Location = New System.Drawing.Point(7, 79)
        Me.Radio屋根仕上24.Name = "Radio屋根仕上24"
        Me.Radio屋根仕上24.Size = New System.Drawing.Size(143, 16)
        Me.Radio屋根仕上24.TabIndex = 47
        Me.Radio屋根仕上24.TabStop = True
        Me.Radio屋根仕上24.Text = "瓦屋根（葺き土あり）"
        Me.Radio屋根仕上24.UseVisualStyleBackColor = True
        '
        'Radio屋根仕上23
        '
        Me.Radio屋根仕上23.AutoSize = True
        Me.Radio屋根仕上23.Location = New System.Drawing.Point(7, 63)
        Me.Radio屋根仕上23.Name = "Radio屋根仕上23"
        Me.Radio屋根仕上23.Size = New System.Drawing.Size(143, 16)
        Me.Radio屋根仕上23.TabIndex = 46
        Me.Radio屋根仕上23.TabStop = True
        Me.Radio屋根仕上23.Text = "瓦屋根（葺き土なし）"
        Me.Radio屋根仕上23.UseVisualStyleBackColor = True
        '
        'Radio屋根仕上22
        '
        Me.Radio屋根仕上22.AutoSize = True
        Me.Radio屋根仕上22.Location = New System.Drawing.Point(7, 47)
        Me.Radio屋根仕上22.Name = "Radio屋根仕上22"
        Me.Radio屋根仕上22.Size = New System.Drawing.Size(131, 16)
        Me.Radio屋根仕上22.TabIndex = 45
        Me.Radio屋根仕上22.TabStop = True
        Me.Radio屋根仕上22.Text = "繊維混入セメント瓦"
        Me.Radio屋根仕上22.UseVisualStyleBackColor = True
        '
        'Radio屋根仕上21
        '
        Me.Radio屋根仕上21.AutoSize = True
        Me.Radio屋根仕上21.Location = New System.Drawing.Point(7, 31)
        Me.Radio屋根仕上21.Name = "Radio屋根仕上21"
        Me.Radio屋根仕上21.Size = New System.Drawing.Size(71, 16)
        Me.Radio屋根仕上21.TabIndex = 44
        Me.Radio屋根仕上21.TabStop = True
        Me.Radio屋根仕上21.Text = "鉄板瓦棒"
        Me.Radio屋根仕上21.UseVisualStyleBackColor = True
        '
        'Label149
        '
        Me.Label149.AutoSize = True
        Me.Label149.Location = New System.Drawing.Point(628, 139)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(59, 12)
        Me.Label149.TabIndex = 39
        Me.Label149.Text = "重量 (kN)"
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.Location = New System.Drawing.Point(624, 55)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(77, 12)
        Me.Label150.TabIndex = 38
        Me.Label150.Text = "屋根面積(㎡)"
        '
        'Groupバルコニー重量1
        '
        Me.Groupバルコニー重量1.BackColor = System.Drawing.SystemColors.Control
        Me.Groupバルコニー重量1.Controls.Add(Me.Button地耐力登録7)
        Me.Groupバルコニー重量1.Controls.Add(Me.Label163)
        Me.Groupバルコニー重量1.Controls.Add(Me.Textバル採用重量1)
        Me.Groupバルコニー重量1.Controls.Add(Me.Label216)
        Me.Groupバルコニー重量1.Controls.Add(Me.Label217)
        Me.Groupバルコニー重量1.Controls.Add(Me.Textバル積載1)
        Me.Groupバルコニー重量1.Controls.Add(Me.Textバル荷重1)
        Me.Groupバルコニー重量1.Controls.Add(Me.Buttonバル床重量計算1)
        Me.Groupバルコニー重量1.Controls.Add(Me.Buttonバル床面積計算1)
        Me.Groupバルコニー重量1.Controls.Add(Me.Textバル重量1)
        Me.Groupバルコニー重量1.Controls.Add(Me.Textバル面積1)
        Me.Groupバルコニー重量1.Controls.Add(Me.Label223)
        Me.Groupバルコニー重量1.Controls.Add(Me.Label224)
        Me.Groupバルコニー重量1.Location = New System.Drawing.Point(414, 388)
        Me.Groupバルコニー重量1.Name = "Groupバルコニー重量1"
        Me.Groupバルコニー重量1.Size = New System.Drawing.Size(400, 135)
        Me.Groupバルコニー重量1.TabIndex = 4
        Me.Groupバルコニー重量1.TabStop = False
        Me.Groupバルコニー重量1.Text = "バルコニー重量"
        '
        'Label163
        '
        Me.Label163.AutoSize = True
        Me.Label163.Location = New System.Drawing.Point(240, 55)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(77, 12)
        Me.Label163.TabIndex = 57
        Me.Label163.Text = "採用重量(kN)"
        '
        'Textバル採用重量1
        '
        Me.Textバル採用重量1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Textバル採用重量1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Textバル採用重量1.Location = New System.Drawing.Point(240, 70)
        Me.Textバル採用重量1.Name = "Textバル採用重量1"
        Me.Textバル採用重量1.Size = New System.Drawing.Size(55, 19)
        Me.Textバル採用重量1.TabIndex = 56
        Me.Textバル採用重量1.Tag = "155"
        Me.Textバル採用重量1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label216
        '
        Me.Label216.AutoSize = True
        Me.Label216.Location = New System.Drawing.Point(13, 15)
        Me.Label216.Name = "Label216"
        Me.Label216.Size = New System.Drawing.Size(83, 12)
        Me.Label216.TabIndex = 55
        Me.Label216.Text = "床荷重(kN/㎡)"
        '
        'Label217
        '
        Me.Label217.AutoSize = True
        Me.Label217.Location = New System.Drawing.Point(13, 55)
        Me.Label217.Name = "Label217"
        Me.Label217.Size = New System.Drawing.Size(95, 12)
        Me.Label217.TabIndex = 54
        Me.Label217.Text = "積載荷重(kN/㎡)"
        '
        'Textバル積載1
        '
        Me.Textバル積載1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Textバル積載1.Location = New System.Drawing.Point(20, 70)
        Me.Textバル積載1.Name = "Textバル積載1"
        Me.Textバル積載1.Size = New System.Drawing.Size(55, 19)
        Me.Textバル積載1.TabIndex = 37
        Me.Textバル積載1.Tag = "152"
        Me.Textバル積載1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Textバル荷重1
        '
        Me.Textバル荷重1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Textバル荷重1.Location = New System.Drawing.Point(20, 30)
        Me.Textバル荷重1.Name = "Textバル荷重1"
        Me.Textバル荷重1.Size = New System.Drawing.Size(55, 19)
        Me.Textバル荷重1.TabIndex = 40
        Me.Textバル荷重1.Tag = "151"
        Me.Textバル荷重1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Buttonバル床重量計算1
        '
        Me.Buttonバル床重量計算1.Location = New System.Drawing.Point(322, 103)
        Me.Buttonバル床重量計算1.Name = "Buttonバル床重量計算1"
        Me.Buttonバル床重量計算1.Size = New System.Drawing.Size(70, 25)
        Me.Buttonバル床重量計算1.TabIndex = 50
        Me.Buttonバル床重量計算1.Text = "重量計算"
        Me.Buttonバル床重量計算1.UseVisualStyleBackColor = True
        '
        'Textバル重量1
        '
        Me.Textバル重量1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Textバル重量1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Textバル重量1.Location = New System.Drawing.Point(240, 30)
        Me.Textバル重量1.Name = "Textバル重量1"
        Me.Textバル重量1.ReadOnly = True
        Me.Textバル重量1.Size = New System.Drawing.Size(55, 19)
        Me.Textバル重量1.TabIndex = 47
        Me.Textバル重量1.Tag = "154"
        Me.Textバル重量1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Textバル面積1
        '
        Me.Textバル面積1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Textバル面積1.Location = New System.Drawing.Point(150, 30)
        Me.Textバル面積1.Name = "Textバル面積1"
        Me.Textバル面積1.Size = New System.Drawing.Size(55, 19)
        Me.Textバル面積1.TabIndex = 46
        Me.Textバル面積1.Tag = "153"
        Me.Textバル面積1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label223
        '
        Me.Label223.AutoSize = True
        Me.Label223.Location = New System.Drawing.Point(240, 15)
        Me.Label223.Name = "Label223"
        Me.Label223.Size = New System.Drawing.Size(53, 12)
        Me.Label223.TabIndex = 39
        Me.Label223.Text = "重量(kN)"
        '
        'Label224
        '
        Me.Label224.AutoSize = True
        Me.Label224.Location = New System.Drawing.Point(145, 15)
        Me.Label224.Name = "Label224"
        Me.Label224.Size = New System.Drawing.Size(53, 12)
        Me.Label224.TabIndex = 38
        Me.Label224.Text = "面積(㎡)"
        '
        'Group床重量1
        '
        Me.Group床重量1.BackColor = System.Drawing.SystemColors.Control
        Me.Group床重量1.Controls.Add(Me.GroupBox59)
        Me.Group床重量1.Controls.Add(Me.Label227)
        Me.Group床重量1.Controls.Add(Me.Label228)
        Me.Group床重量1.Controls.Add(Me.Label229)
        Me.Group床重量1.Controls.Add(Me.Label230)
        Me.Group床重量1.Controls.Add(Me.Text床仕上重量13)
        Me.Group床重量1.Controls.Add(Me.Text床仕上重量12)
        Me.Group床重量1.Controls.Add(Me.Text床仕上重量11)
        Me.Group床重量1.Controls.Add(Me.Label231)
        Me.Group床重量1.Controls.Add(Me.Text床採用重量1)
        Me.Group床重量1.Controls.Add(Me.Label232)
        Me.Group床重量1.Controls.Add(Me.Text床積載荷重1)
        Me.Group床重量1.Controls.Add(Me.Button床重量計算1)
        Me.Group床重量1.Controls.Add(Me.Button床面積計算1)
        Me.Group床重量1.Controls.Add(Me.Text床重量1)
        Me.Group床重量1.Controls.Add(Me.Text床面積1)
        Me.Group床重量1.Controls.Add(Me.Label234)
        Me.Group床重量1.Controls.Add(Me.Label235)
        Me.Group床重量1.Location = New System.Drawing.Point(6, 388)
        Me.Group床重量1.Name = "Group床重量1"
        Me.Group床重量1.Size = New System.Drawing.Size(400, 135)
        Me.Group床重量1.TabIndex = 3
        Me.Group床重量1.TabStop = False
        Me.Group床重量1.Text = "床重量"
        '
        'GroupBox59
        '
        Me.GroupBox59.Controls.Add(Me.Button地耐力登録6)
        Me.GroupBox59.Controls.Add(Me.Radio床仕上10)
        Me.GroupBox59.Controls.Add(Me.Radio床仕上12)
        Me.GroupBox59.Controls.Add(Me.Radio床仕上11)
        Me.GroupBox59.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox59.Name = "GroupBox59"
        Me.GroupBox59.Size = New System.Drawing.Size(130, 100)
        Me.GroupBox59.TabIndex = 73
        Me.GroupBox59.TabStop = False
        Me.GroupBox59.Text = "床荷重kN/㎡"
        '
        'Radio床仕上10
        '
        Me.Radio床仕上10.AutoSize = True
        Me.Radio床仕上10.Location = New System.Drawing.Point(7, 15)
        Me.Radio床仕上10.Name = "Radio床仕上10"
        Me.Radio床仕上10.Size = New System.Drawing.Size(71, 16)
        Me.Radio床仕上10.TabIndex = 50
        Me.Radio床仕上10.TabStop = True
        Me.Radio床仕上10.Text = "指定なし"
        Me.Radio床仕上10.UseVisualStyleBackColor = True
        '
        'Radio床仕上12
        '
        Me.Radio床仕上12.AutoSize = True
        Me.Radio床仕上12.Location = New System.Drawing.Point(7, 47)
        Me.Radio床仕上12.Name = "Radio床仕上12"
        Me.Radio床仕上12.Size = New System.Drawing.Size(119, 16)
        Me.Radio床仕上12.TabIndex = 45
        Me.Radio床仕上12.TabStop = True
        Me.Radio床仕上12.Text = "畳敷(床板・根太)"
        Me.Radio床仕上12.UseVisualStyleBackColor = True
        '
        'Radio床仕上11
        '
        Me.Radio床仕上11.AutoSize = True
        Me.Radio床仕上11.Location = New System.Drawing.Point(7, 31)
        Me.Radio床仕上11.Name = "Radio床仕上11"
        Me.Radio床仕上11.Size = New System.Drawing.Size(83, 16)
        Me.Radio床仕上11.TabIndex = 44
        Me.Radio床仕上11.TabStop = True
        Me.Radio床仕上11.Text = "板張(根太)"
        Me.Radio床仕上11.UseVisualStyleBackColor = True
        '
        'Label227
        '
        Me.Label227.AutoSize = True
        Me.Label227.Location = New System.Drawing.Point(190, 13)
        Me.Label227.Name = "Label227"
        Me.Label227.Size = New System.Drawing.Size(47, 12)
        Me.Label227.TabIndex = 72
        Me.Label227.Text = "(kN/㎡)"
        '
        'Label228
        '
        Me.Label228.AutoSize = True
        Me.Label228.Location = New System.Drawing.Point(140, 81)
        Me.Label228.Name = "Label228"
        Me.Label228.Size = New System.Drawing.Size(29, 12)
        Me.Label228.TabIndex = 71
        Me.Label228.Text = "天井"
        '
        'Label229
        '
        Me.Label229.AutoSize = True
        Me.Label229.Location = New System.Drawing.Point(140, 56)
        Me.Label229.Name = "Label229"
        Me.Label229.Size = New System.Drawing.Size(41, 12)
        Me.Label229.TabIndex = 70
        Me.Label229.Text = "床ばり"
        '
        'Label230
        '
        Me.Label230.AutoSize = True
        Me.Label230.Location = New System.Drawing.Point(140, 31)
        Me.Label230.Name = "Label230"
        Me.Label230.Size = New System.Drawing.Size(41, 12)
        Me.Label230.TabIndex = 69
        Me.Label230.Text = "床仕上"
        '
        'Text床仕上重量13
        '
        Me.Text床仕上重量13.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床仕上重量13.Location = New System.Drawing.Point(185, 78)
        Me.Text床仕上重量13.Name = "Text床仕上重量13"
        Me.Text床仕上重量13.Size = New System.Drawing.Size(55, 19)
        Me.Text床仕上重量13.TabIndex = 68
        Me.Text床仕上重量13.Tag = "143"
        Me.Text床仕上重量13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text床仕上重量12
        '
        Me.Text床仕上重量12.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床仕上重量12.Location = New System.Drawing.Point(185, 53)
        Me.Text床仕上重量12.Name = "Text床仕上重量12"
        Me.Text床仕上重量12.Size = New System.Drawing.Size(55, 19)
        Me.Text床仕上重量12.TabIndex = 67
        Me.Text床仕上重量12.Tag = "142"
        Me.Text床仕上重量12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text床仕上重量11
        '
        Me.Text床仕上重量11.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床仕上重量11.Location = New System.Drawing.Point(185, 28)
        Me.Text床仕上重量11.Name = "Text床仕上重量11"
        Me.Text床仕上重量11.Size = New System.Drawing.Size(55, 19)
        Me.Text床仕上重量11.TabIndex = 66
        Me.Text床仕上重量11.Tag = "141"
        Me.Text床仕上重量11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label231
        '
        Me.Label231.AutoSize = True
        Me.Label231.Location = New System.Drawing.Point(320, 63)
        Me.Label231.Name = "Label231"
        Me.Label231.Size = New System.Drawing.Size(77, 12)
        Me.Label231.TabIndex = 57
        Me.Label231.Text = "採用重量(kN)"
        '
        'Text床採用重量1
        '
        Me.Text床採用重量1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Text床採用重量1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床採用重量1.Location = New System.Drawing.Point(333, 78)
        Me.Text床採用重量1.Name = "Text床採用重量1"
        Me.Text床採用重量1.Size = New System.Drawing.Size(55, 19)
        Me.Text床採用重量1.TabIndex = 56
        Me.Text床採用重量1.Tag = "147"
        Me.Text床採用重量1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label232
        '
        Me.Label232.AutoSize = True
        Me.Label232.Location = New System.Drawing.Point(260, 63)
        Me.Label232.Name = "Label232"
        Me.Label232.Size = New System.Drawing.Size(53, 12)
        Me.Label232.TabIndex = 54
        Me.Label232.Text = "積載荷重"
        '
        'Text床積載荷重1
        '
        Me.Text床積載荷重1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床積載荷重1.Location = New System.Drawing.Point(260, 78)
        Me.Text床積載荷重1.Name = "Text床積載荷重1"
        Me.Text床積載荷重1.Size = New System.Drawing.Size(55, 19)
        Me.Text床積載荷重1.TabIndex = 37
        Me.Text床積載荷重1.Tag = "146"
        Me.Text床積載荷重1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button床重量計算1
        '
        Me.Button床重量計算1.Location = New System.Drawing.Point(322, 103)
        Me.Button床重量計算1.Name = "Button床重量計算1"
        Me.Button床重量計算1.Size = New System.Drawing.Size(70, 25)
        Me.Button床重量計算1.TabIndex = 50
        Me.Button床重量計算1.Text = "重量計算"
        Me.Button床重量計算1.UseVisualStyleBackColor = True
        '
        'Text床重量1
        '
        Me.Text床重量1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text床重量1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床重量1.Location = New System.Drawing.Point(333, 28)
        Me.Text床重量1.Name = "Text床重量1"
        Me.Text床重量1.ReadOnly = True
        Me.Text床重量1.Size = New System.Drawing.Size(55, 19)
        Me.Text床重量1.TabIndex = 47
        Me.Text床重量1.Tag = "145"
        Me.Text床重量1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text床面積1
        '
        Me.Text床面積1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床面積1.Location = New System.Drawing.Point(260, 28)
        Me.Text床面積1.Name = "Text床面積1"
        Me.Text床面積1.Size = New System.Drawing.Size(55, 19)
        Me.Text床面積1.TabIndex = 46
        Me.Text床面積1.Tag = "144"
        Me.Text床面積1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label234
        '
        Me.Label234.AutoSize = True
        Me.Label234.Location = New System.Drawing.Point(335, 13)
        Me.Label234.Name = "Label234"
        Me.Label234.Size = New System.Drawing.Size(53, 12)
        Me.Label234.TabIndex = 39
        Me.Label234.Text = "重量(kN)"
        '
        'Label235
        '
        Me.Label235.AutoSize = True
        Me.Label235.Location = New System.Drawing.Point(260, 13)
        Me.Label235.Name = "Label235"
        Me.Label235.Size = New System.Drawing.Size(53, 12)
        Me.Label235.TabIndex = 38
        Me.Label235.Text = "面積(㎡)"
        '
        'Group内壁重量1
        '
        Me.Group内壁重量1.BackColor = System.Drawing.SystemColors.Control
        Me.Group内壁重量1.Controls.Add(Me.Text内壁開口面積1)
        Me.Group内壁重量1.Controls.Add(Me.Button内壁長計算1)
        Me.Group内壁重量1.Controls.Add(Me.Text内壁採用重量1)
        Me.Group内壁重量1.Controls.Add(Me.Label236)
        Me.Group内壁重量1.Controls.Add(Me.Label237)
        Me.Group内壁重量1.Controls.Add(Me.Label238)
        Me.Group内壁重量1.Controls.Add(Me.Label239)
        Me.Group内壁重量1.Controls.Add(Me.Label240)
        Me.Group内壁重量1.Controls.Add(Me.Text内壁仕上重量13)
        Me.Group内壁重量1.Controls.Add(Me.Text内壁仕上重量12)
        Me.Group内壁重量1.Controls.Add(Me.Label241)
        Me.Group内壁重量1.Controls.Add(Me.Text内壁仕上重量11)
        Me.Group内壁重量1.Controls.Add(Me.Text内壁開口率1)
        Me.Group内壁重量1.Controls.Add(Me.Text内壁長1)
        Me.Group内壁重量1.Controls.Add(Me.Button内壁重量計算1)
        Me.Group内壁重量1.Controls.Add(Me.Button内壁面積計算1)
        Me.Group内壁重量1.Controls.Add(Me.Text内壁重量1)
        Me.Group内壁重量1.Controls.Add(Me.Text内壁面積1)
        Me.Group内壁重量1.Controls.Add(Me.GroupBox60)
        Me.Group内壁重量1.Controls.Add(Me.Label243)
        Me.Group内壁重量1.Controls.Add(Me.Label246)
        Me.Group内壁重量1.Controls.Add(Me.Check内壁開口面積率1)
        Me.Group内壁重量1.Location = New System.Drawing.Point(414, 247)
        Me.Group内壁重量1.Name = "Group内壁重量1"
        Me.Group内壁重量1.Size = New System.Drawing.Size(400, 135)
        Me.Group内壁重量1.TabIndex = 2
        Me.Group内壁重量1.TabStop = False
        Me.Group内壁重量1.Text = "内壁重量"
        '
        'Text内壁採用重量1
        '
        Me.Text内壁採用重量1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Text内壁採用重量1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁採用重量1.Location = New System.Drawing.Point(333, 78)
        Me.Text内壁採用重量1.Name = "Text内壁採用重量1"
        Me.Text内壁採用重量1.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁採用重量1.TabIndex = 70
        Me.Text内壁採用重量1.Tag = "139"
        Me.Text内壁採用重量1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label236
        '
        Me.Label236.AutoSize = True
        Me.Label236.Location = New System.Drawing.Point(320, 63)
        Me.Label236.Name = "Label236"
        Me.Label236.Size = New System.Drawing.Size(77, 12)
        Me.Label236.TabIndex = 69
        Me.Label236.Text = "採用重量(kN)"
        '
        'Label237
        '
        Me.Label237.AutoSize = True
        Me.Label237.Location = New System.Drawing.Point(155, 13)
        Me.Label237.Name = "Label237"
        Me.Label237.Size = New System.Drawing.Size(47, 12)
        Me.Label237.TabIndex = 66
        Me.Label237.Text = "(kN/㎡)"
        '
        'Label238
        '
        Me.Label238.AutoSize = True
        Me.Label238.Location = New System.Drawing.Point(120, 81)
        Me.Label238.Name = "Label238"
        Me.Label238.Size = New System.Drawing.Size(29, 12)
        Me.Label238.TabIndex = 63
        Me.Label238.Text = "軸組"
        '
        'Label239
        '
        Me.Label239.AutoSize = True
        Me.Label239.Location = New System.Drawing.Point(120, 56)
        Me.Label239.Name = "Label239"
        Me.Label239.Size = New System.Drawing.Size(29, 12)
        Me.Label239.TabIndex = 62
        Me.Label239.Text = "内部"
        '
        'Label240
        '
        Me.Label240.AutoSize = True
        Me.Label240.Location = New System.Drawing.Point(120, 31)
        Me.Label240.Name = "Label240"
        Me.Label240.Size = New System.Drawing.Size(29, 12)
        Me.Label240.TabIndex = 61
        Me.Label240.Text = "内部"
        '
        'Text内壁仕上重量13
        '
        Me.Text内壁仕上重量13.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁仕上重量13.Location = New System.Drawing.Point(150, 78)
        Me.Text内壁仕上重量13.Name = "Text内壁仕上重量13"
        Me.Text内壁仕上重量13.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁仕上重量13.TabIndex = 57
        Me.Text内壁仕上重量13.Tag = "133"
        Me.Text内壁仕上重量13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text内壁仕上重量12
        '
        Me.Text内壁仕上重量12.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁仕上重量12.Location = New System.Drawing.Point(150, 53)
        Me.Text内壁仕上重量12.Name = "Text内壁仕上重量12"
        Me.Text内壁仕上重量12.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁仕上重量12.TabIndex = 56
        Me.Text内壁仕上重量12.Tag = "132"
        Me.Text内壁仕上重量12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label241
        '
        Me.Label241.AutoSize = True
        Me.Label241.Location = New System.Drawing.Point(211, 13)
        Me.Label241.Name = "Label241"
        Me.Label241.Size = New System.Drawing.Size(47, 12)
        Me.Label241.TabIndex = 55
        Me.Label241.Text = "長さ(m)"
        '
        'Text内壁仕上重量11
        '
        Me.Text内壁仕上重量11.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁仕上重量11.Location = New System.Drawing.Point(150, 28)
        Me.Text内壁仕上重量11.Name = "Text内壁仕上重量11"
        Me.Text内壁仕上重量11.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁仕上重量11.TabIndex = 42
        Me.Text内壁仕上重量11.Tag = "131"
        Me.Text内壁仕上重量11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text内壁長1
        '
        Me.Text内壁長1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁長1.Location = New System.Drawing.Point(211, 28)
        Me.Text内壁長1.Name = "Text内壁長1"
        Me.Text内壁長1.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁長1.TabIndex = 40
        Me.Text内壁長1.Tag = "134"
        Me.Text内壁長1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button内壁重量計算1
        '
        Me.Button内壁重量計算1.Location = New System.Drawing.Point(322, 103)
        Me.Button内壁重量計算1.Name = "Button内壁重量計算1"
        Me.Button内壁重量計算1.Size = New System.Drawing.Size(70, 25)
        Me.Button内壁重量計算1.TabIndex = 50
        Me.Button内壁重量計算1.Text = "重量計算"
        Me.Button内壁重量計算1.UseVisualStyleBackColor = True
        '
        'Text内壁重量1
        '
        Me.Text内壁重量1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text内壁重量1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁重量1.Location = New System.Drawing.Point(333, 28)
        Me.Text内壁重量1.Name = "Text内壁重量1"
        Me.Text内壁重量1.ReadOnly = True
        Me.Text内壁重量1.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁重量1.TabIndex = 47
        Me.Text内壁重量1.Tag = "136"
        Me.Text内壁重量1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox60
        '
        Me.GroupBox60.Controls.Add(Me.Button地耐力登録5)
        Me.GroupBox60.Controls.Add(Me.Radio内壁仕上10)
        Me.GroupBox60.Controls.Add(Me.Radio内壁仕上12)
        Me.GroupBox60.Controls.Add(Me.Radio内壁仕上11)
        Me.GroupBox60.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox60.Name = "GroupBox60"
        Me.GroupBox60.Size = New System.Drawing.Size(110, 100)
        Me.GroupBox60.TabIndex = 43
        Me.GroupBox60.TabStop = False
        Me.GroupBox60.Text = "内壁荷重  kN/㎡"
        '
        'Radio内壁仕上10
        '
        Me.Radio内壁仕上10.AutoSize = True
        Me.Radio内壁仕上10.Location = New System.Drawing.Point(7, 15)
        Me.Radio内壁仕上10.Name = "Radio内壁仕上10"
        Me.Radio内壁仕上10.Size = New System.Drawing.Size(71, 16)
        Me.Radio内壁仕上10.TabIndex = 49
        Me.Radio内壁仕上10.TabStop = True
        Me.Radio内壁仕上10.Text = "指定なし"
        Me.Radio内壁仕上10.UseVisualStyleBackColor = True
        '
        'Radio内壁仕上12
        '
        Me.Radio内壁仕上12.AutoSize = True
        Me.Radio内壁仕上12.Location = New System.Drawing.Point(7, 47)
        Me.Radio内壁仕上12.Name = "Radio内壁仕上12"
        Me.Radio内壁仕上12.Size = New System.Drawing.Size(71, 16)
        Me.Radio内壁仕上12.TabIndex = 45
        Me.Radio内壁仕上12.TabStop = True
        Me.Radio内壁仕上12.Text = "重い内壁"
        Me.Radio内壁仕上12.UseVisualStyleBackColor = True
        '
        'Radio内壁仕上11
        '
        Me.Radio内壁仕上11.AutoSize = True
        Me.Radio内壁仕上11.Location = New System.Drawing.Point(7, 31)
        Me.Radio内壁仕上11.Name = "Radio内壁仕上11"
        Me.Radio内壁仕上11.Size = New System.Drawing.Size(71, 16)
        Me.Radio内壁仕上11.TabIndex = 44
        Me.Radio内壁仕上11.TabStop = True
        Me.Radio内壁仕上11.Text = "軽い内壁"
        Me.Radio内壁仕上11.UseVisualStyleBackColor = True
        '
        'Label243
        '
        Me.Label243.AutoSize = True
        Me.Label243.Location = New System.Drawing.Point(335, 13)
        Me.Label243.Name = "Label243"
        Me.Label243.Size = New System.Drawing.Size(53, 12)
        Me.Label243.TabIndex = 39
        Me.Label243.Text = "重量(kN)"
        '
        'Label246
        '
        Me.Label246.AutoSize = True
        Me.Label246.Location = New System.Drawing.Point(272, 13)
        Me.Label246.Name = "Label246"
        Me.Label246.Size = New System.Drawing.Size(53, 12)
        Me.Label246.TabIndex = 38
        Me.Label246.Text = "面積(㎡)"
        '
        'Group外壁重量1
        '
        Me.Group外壁重量1.BackColor = System.Drawing.SystemColors.Control
        Me.Group外壁重量1.Controls.Add(Me.Text外壁開口面積1)
        Me.Group外壁重量1.Controls.Add(Me.Button外壁長計算1)
        Me.Group外壁重量1.Controls.Add(Me.Text外壁採用重量1)
        Me.Group外壁重量1.Controls.Add(Me.Label247)
        Me.Group外壁重量1.Controls.Add(Me.Label260)
        Me.Group外壁重量1.Controls.Add(Me.Label261)
        Me.Group外壁重量1.Controls.Add(Me.Label262)
        Me.Group外壁重量1.Controls.Add(Me.Label263)
        Me.Group外壁重量1.Controls.Add(Me.Text外壁仕上重量13)
        Me.Group外壁重量1.Controls.Add(Me.Text外壁仕上重量12)
        Me.Group外壁重量1.Controls.Add(Me.Label264)
        Me.Group外壁重量1.Controls.Add(Me.Text外壁仕上重量11)
        Me.Group外壁重量1.Controls.Add(Me.Text外壁開口率1)
        Me.Group外壁重量1.Controls.Add(Me.Text外壁長1)
        Me.Group外壁重量1.Controls.Add(Me.Button外壁重量計算1)
        Me.Group外壁重量1.Controls.Add(Me.Button外壁面積計算1)
        Me.Group外壁重量1.Controls.Add(Me.Text外壁重量1)
        Me.Group外壁重量1.Controls.Add(Me.Text外壁面積1)
        Me.Group外壁重量1.Controls.Add(Me.GroupBox61)
        Me.Group外壁重量1.Controls.Add(Me.Label265)
        Me.Group外壁重量1.Controls.Add(Me.Label266)
        Me.Group外壁重量1.Controls.Add(Me.Check外壁開口面積率1)
        Me.Group外壁重量1.Location = New System.Drawing.Point(6, 247)
        Me.Group外壁重量1.Name = "Group外壁重量1"
        Me.Group外壁重量1.Size = New System.Drawing.Size(400, 135)
        Me.Group外壁重量1.TabIndex = 1
        Me.Group外壁重量1.TabStop = False
        Me.Group外壁重量1.Text = "外壁重量"
        '
        'Text外壁採用重量1
        '
        Me.Text外壁採用重量1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Text外壁採用重量1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁採用重量1.Location = New System.Drawing.Point(333, 78)
        Me.Text外壁採用重量1.Name = "Text外壁採用重量1"
        Me.Text外壁採用重量1.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁採用重量1.TabIndex = 68
        Me.Text外壁採用重量1.Tag = "129"
        Me.Text外壁採用重量1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label247
        '
        Me.Label247.AutoSize = True
        Me.Label247.Location = New System.Drawing.Point(320, 63)
        Me.Label247.Name = "Label247"
        Me.Label247.Size = New System.Drawing.Size(77, 12)
        Me.Label247.TabIndex = 67
        Me.Label247.Text = "採用重量(kN)"
        '
        'Label260
        '
        Me.Label260.AutoSize = True
        Me.Label260.Location = New System.Drawing.Point(155, 13)
        Me.Label260.Name = "Label260"
        Me.Label260.Size = New System.Drawing.Size(47, 12)
        Me.Label260.TabIndex = 65
        Me.Label260.Text = "(kN/㎡)"
        '
        'Label261
        '
        Me.Label261.AutoSize = True
        Me.Label261.Location = New System.Drawing.Point(120, 81)
        Me.Label261.Name = "Label261"
        Me.Label261.Size = New System.Drawing.Size(29, 12)
        Me.Label261.TabIndex = 60
        Me.Label261.Text = "軸組"
        '
        'Label262
        '
        Me.Label262.AutoSize = True
        Me.Label262.Location = New System.Drawing.Point(120, 56)
        Me.Label262.Name = "Label262"
        Me.Label262.Size = New System.Drawing.Size(29, 12)
        Me.Label262.TabIndex = 59
        Me.Label262.Text = "内部"
        '
        'Label263
        '
        Me.Label263.AutoSize = True
        Me.Label263.Location = New System.Drawing.Point(120, 31)
        Me.Label263.Name = "Label263"
        Me.Label263.Size = New System.Drawing.Size(29, 12)
        Me.Label263.TabIndex = 58
        Me.Label263.Text = "外部"
        '
        'Text外壁仕上重量13
        '
        Me.Text外壁仕上重量13.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁仕上重量13.Location = New System.Drawing.Point(150, 78)
        Me.Text外壁仕上重量13.Name = "Text外壁仕上重量13"
        Me.Text外壁仕上重量13.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁仕上重量13.TabIndex = 57
        Me.Text外壁仕上重量13.Tag = "123"
        Me.Text外壁仕上重量13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text外壁仕上重量12
        '
        Me.Text外壁仕上重量12.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁仕上重量12.Location = New System.Drawing.Point(150, 53)
        Me.Text外壁仕上重量12.Name = "Text外壁仕上重量12"
        Me.Text外壁仕上重量12.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁仕上重量12.TabIndex = 56
        Me.Text外壁仕上重量12.Tag = "122"
        Me.Text外壁仕上重量12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label264
        '
        Me.Label264.AutoSize = True
        Me.Label264.Location = New System.Drawing.Point(211, 13)
        Me.Label264.Name = "Label264"
        Me.Label264.Size = New System.Drawing.Size(47, 12)
        Me.Label264.TabIndex = 55
        Me.Label264.Text = "長さ(m)"
        '
        'Text外壁仕上重量11
        '
        Me.Text外壁仕上重量11.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁仕上重量11.Location = New System.Drawing.Point(150, 28)
        Me.Text外壁仕上重量11.Name = "Text外壁仕上重量11"
        Me.Text外壁仕上重量11.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁仕上重量11.TabIndex = 42
        Me.Text外壁仕上重量11.Tag = "121"
        Me.Text外壁仕上重量11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text外壁長1
        '
        Me.Text外壁長1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁長1.Location = New System.Drawing.Point(211, 28)
        Me.Text外壁長1.Name = "Text外壁長1"
        Me.Text外壁長1.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁長1.TabIndex = 40
        Me.Text外壁長1.Tag = "124"
        Me.Text外壁長1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button外壁重量計算1
        '
        Me.Button外壁重量計算1.Location = New System.Drawing.Point(322, 103)
        Me.Button外壁重量計算1.Name = "Button外壁重量計算1"
        Me.Button外壁重量計算1.Size = New System.Drawing.Size(70, 25)
        Me.Button外壁重量計算1.TabIndex = 50
        Me.Button外壁重量計算1.Text = "重量計算"
        Me.Button外壁重量計算1.UseVisualStyleBackColor = True
        '
        'Text外壁重量1
        '
        Me.Text外壁重量1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text外壁重量1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁重量1.Location = New System.Drawing.Point(333, 28)
        Me.Text外壁重量1.Name = "Text外壁重量1"
        Me.Text外壁重量1.ReadOnly = True
        Me.Text外壁重量1.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁重量1.TabIndex = 47
        Me.Text外壁重量1.Tag = "126"
        Me.Text外壁重量1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox61
        '
        Me.GroupBox61.Controls.Add(Me.Button地耐力登録4)
        Me.GroupBox61.Controls.Add(Me.Radio外壁仕上10)
        Me.GroupBox61.Controls.Add(Me.Radio外壁仕上13)
        Me.GroupBox61.Controls.Add(Me.Radio外壁仕上12)
        Me.GroupBox61.Controls.Add(Me.Radio外壁仕上11)
        Me.GroupBox61.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox61.Name = "GroupBox61"
        Me.GroupBox61.Size = New System.Drawing.Size(110, 112)
        Me.GroupBox61.TabIndex = 43
        Me.GroupBox61.TabStop = False
        Me.GroupBox61.Text = "外壁荷重  kN/㎡"
        '
        'Radio外壁仕上10
        '
        Me.Radio外壁仕上10.AutoSize = True
        Me.Radio外壁仕上10.Location = New System.Drawing.Point(7, 15)
        Me.Radio外壁仕上10.Name = "Radio外壁仕上10"
        Me.Radio外壁仕上10.Size = New System.Drawing.Size(71, 16)
        Me.Radio外壁仕上10.TabIndex = 49
        Me.Radio外壁仕上10.TabStop = True
        Me.Radio外壁仕上10.Text = "指定なし"
        Me.Radio外壁仕上10.UseVisualStyleBackColor = True
        '
        'Radio外壁仕上13
        '
        Me.Radio外壁仕上13.AutoSize = True
        Me.Radio外壁仕上13.Location = New System.Drawing.Point(7, 63)
        Me.Radio外壁仕上13.Name = "Radio外壁仕上13"
        Me.Radio外壁仕上13.Size = New System.Drawing.Size(71, 28)
        Me.Radio外壁仕上13.TabIndex = 46
        Me.Radio外壁仕上13.TabStop = True
        Me.Radio外壁仕上13.Text = "非常に" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "重い外壁"
        Me.Radio外壁仕上13.UseVisualStyleBackColor = True
        '
        'Radio外壁仕上12
        '
        Me.Radio外壁仕上12.AutoSize = True
        Me.Radio外壁仕上12.Location = New System.Drawing.Point(7, 47)
        Me.Radio外壁仕上12.Name = "Radio外壁仕上12"
        Me.Radio外壁仕上12.Size = New System.Drawing.Size(71, 16)
        Me.Radio外壁仕上12.TabIndex = 45
        Me.Radio外壁仕上12.TabStop = True
        Me.Radio外壁仕上12.Text = "重い外壁"
        Me.Radio外壁仕上12.UseVisualStyleBackColor = True
        '
        'Radio外壁仕上11
        '
        Me.Radio外壁仕上11.AutoSize = True
        Me.Radio外壁仕上11.Location = New System.Drawing.Point(7, 31)
        Me.Radio外壁仕上11.Name = "Radio外壁仕上11"
        Me.Radio外壁仕上11.Size = New System.Drawing.Size(71, 16)
        Me.Radio外壁仕上11.TabIndex = 44
        Me.Radio外壁仕上11.TabStop = True
        Me.Radio外壁仕上11.Text = "軽い外壁"
        Me.Radio外壁仕上11.UseVisualStyleBackColor = True
        '
        'Label265
        '
        Me.Label265.AutoSize = True
        Me.Label265.Location = New System.Drawing.Point(335, 13)
        Me.Label265.Name = "Label265"
        Me.Label265.Size = New System.Drawing.Size(53, 12)
        Me.Label265.TabIndex = 39
        Me.Label265.Text = "重量(kN)"
        '
        'Label266
        '
        Me.Label266.AutoSize = True
        Me.Label266.Location = New System.Drawing.Point(272, 13)
        Me.Label266.Name = "Label266"
        Me.Label266.Size = New System.Drawing.Size(53, 12)
        Me.Label266.TabIndex = 38
        Me.Label266.Text = "面積(㎡)"
        '
        'Group屋根重量1
        '
        Me.Group屋根重量1.BackColor = System.Drawing.SystemColors.Control
        Me.Group屋根重量1.Controls.Add(Me.Label屋根重量1)
        Me.Group屋根重量1.Controls.Add(Me.Label337)
        Me.Group屋根重量1.Controls.Add(Me.Button初期化)
        Me.Group屋根重量1.Controls.Add(Me.GroupBox70)
        Me.Group屋根重量1.Controls.Add(Me.Label221)
        Me.Group屋根重量1.Controls.Add(Me.Label208)
        Me.Group屋根重量1.Controls.Add(Me.Text屋根積載1)
        Me.Group屋根重量1.Controls.Add(Me.Label267)
        Me.Group屋根重量1.Controls.Add(Me.GroupBox62)
        Me.Group屋根重量1.Controls.Add(Me.Label272)
        Me.Group屋根重量1.Controls.Add(Me.Text屋根採用重量1)
        Me.Group屋根重量1.Controls.Add(Me.Text屋根仕上重量11)
        Me.Group屋根重量1.Controls.Add(Me.Text屋根勾配係数1)
        Me.Group屋根重量1.Controls.Add(Me.Label273)
        Me.Group屋根重量1.Controls.Add(Me.Label274)
        Me.Group屋根重量1.Controls.Add(Me.Label275)
        Me.Group屋根重量1.Controls.Add(Me.Label276)
        Me.Group屋根重量1.Controls.Add(Me.Text屋根仕上重量13)
        Me.Group屋根重量1.Controls.Add(Me.Text屋根仕上重量12)
        Me.Group屋根重量1.Controls.Add(Me.Label277)
        Me.Group屋根重量1.Controls.Add(Me.Label278)
        Me.Group屋根重量1.Controls.Add(Me.Label279)
        Me.Group屋根重量1.Controls.Add(Me.Label280)
        Me.Group屋根重量1.Controls.Add(Me.Text軒の出係数1)
        Me.Group屋根重量1.Controls.Add(Me.Text屋根単位重量1)
        Me.Group屋根重量1.Controls.Add(Me.Button屋根単位重量計算1)
        Me.Group屋根重量1.Controls.Add(Me.Button屋根重量計算1)
        Me.Group屋根重量1.Controls.Add(Me.Button屋根面積計算1)
        Me.Group屋根重量1.Controls.Add(Me.Text屋根重量1)
        Me.Group屋根重量1.Controls.Add(Me.Text屋根面積1)
        Me.Group屋根重量1.Controls.Add(Me.GroupBox63)
        Me.Group屋根重量1.Controls.Add(Me.GroupBox64)
        Me.Group屋根重量1.Controls.Add(Me.GroupBox65)
        Me.Group屋根重量1.Controls.Add(Me.Label281)
        Me.Group屋根重量1.Controls.Add(Me.Label282)
        Me.Group屋根重量1.Location = New System.Drawing.Point(6, 6)
        Me.Group屋根重量1.Name = "Group屋根重量1"
        Me.Group屋根重量1.Size = New System.Drawing.Size(808, 235)
        Me.Group屋根重量1.TabIndex = 0
        Me.Group屋根重量1.TabStop = False
        Me.Group屋根重量1.Text = "Ｒ階屋根重量"
        '
        'Label屋根重量1
        '
        Me.Label屋根重量1.BackColor = System.Drawing.SystemColors.Window
        Me.Label屋根重量1.Location = New System.Drawing.Point(627, 112)
        Me.Label屋根重量1.Name = "Label屋根重量1"
        Me.Label屋根重量1.Size = New System.Drawing.Size(55, 19)
        Me.Label屋根重量1.TabIndex = 76
        Me.Label屋根重量1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label337
        '
        Me.Label337.AutoSize = True
        Me.Label337.Location = New System.Drawing.Point(620, 97)
        Me.Label337.Name = "Label337"
        Me.Label337.Size = New System.Drawing.Size(77, 12)
        Me.Label337.TabIndex = 75
        Me.Label337.Text = "屋根重量(kN)"
        '
        'GroupBox70
        '
        Me.GroupBox70.Controls.Add(Me.Button太陽Ｐ荷重1)
        Me.GroupBox70.Controls.Add(Me.Button太陽Ｐ面積計算1)
        Me.GroupBox70.Controls.Add(Me.Button太陽Ｐ重量計算1)
        Me.GroupBox70.Controls.Add(Me.Text太陽Ｐ面積1)
        Me.GroupBox70.Controls.Add(Me.Label311)
        Me.GroupBox70.Controls.Add(Me.Text太陽Ｐ荷重1)
        Me.GroupBox70.Controls.Add(Me.Text太陽Ｐ重量1)
        Me.GroupBox70.Controls.Add(Me.Label317)
        Me.GroupBox70.Controls.Add(Me.Label322)
        Me.GroupBox70.Location = New System.Drawing.Point(7, 183)
        Me.GroupBox70.Name = "GroupBox70"
        Me.GroupBox70.Size = New System.Drawing.Size(518, 45)
        Me.GroupBox70.TabIndex = 73
        Me.GroupBox70.TabStop = False
        '
        'Button太陽Ｐ重量計算1
        '
        Me.Button太陽Ｐ重量計算1.Location = New System.Drawing.Point(440, 14)
        Me.Button太陽Ｐ重量計算1.Name = "Button太陽Ｐ重量計算1"
        Me.Button太陽Ｐ重量計算1.Size = New System.Drawing.Size(70, 25)
        Me.Button太陽Ｐ重量計算1.TabIndex = 73
        Me.Button太陽Ｐ重量計算1.Text = "重量計算"
        Me.Button太陽Ｐ重量計算1.UseVisualStyleBackColor = True
        '
        'Text太陽Ｐ面積1
        '
        Me.Text太陽Ｐ面積1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text太陽Ｐ面積1.Location = New System.Drawing.Point(254, 16)
        Me.Text太陽Ｐ面積1.Name = "Text太陽Ｐ面積1"
        Me.Text太陽Ｐ面積1.Size = New System.Drawing.Size(55, 19)
        Me.Text太陽Ｐ面積1.TabIndex = 72
        Me.Text太陽Ｐ面積1.Tag = "113"
        Me.Text太陽Ｐ面積1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label311
        '
        Me.Label311.AutoSize = True
        Me.Label311.Location = New System.Drawing.Point(242, 0)
        Me.Label311.Name = "Label311"
        Me.Label311.Size = New System.Drawing.Size(107, 12)
        Me.Label311.TabIndex = 71
        Me.Label311.Text = "太陽光Ｐ面積 (㎡)"
        '
        'Text太陽Ｐ荷重1
        '
        Me.Text太陽Ｐ荷重1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text太陽Ｐ荷重1.Location = New System.Drawing.Point(20, 16)
        Me.Text太陽Ｐ荷重1.Name = "Text太陽Ｐ荷重1"
        Me.Text太陽Ｐ荷重1.Size = New System.Drawing.Size(55, 19)
        Me.Text太陽Ｐ荷重1.TabIndex = 68
        Me.Text太陽Ｐ荷重1.Tag = "111"
        Me.Text太陽Ｐ荷重1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text太陽Ｐ重量1
        '
        Me.Text太陽Ｐ重量1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text太陽Ｐ重量1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text太陽Ｐ重量1.Location = New System.Drawing.Point(381, 16)
        Me.Text太陽Ｐ重量1.Name = "Text太陽Ｐ重量1"
        Me.Text太陽Ｐ重量1.ReadOnly = True
        Me.Text太陽Ｐ重量1.Size = New System.Drawing.Size(55, 19)
        Me.Text太陽Ｐ重量1.TabIndex = 54
        Me.Text太陽Ｐ重量1.Tag = "114"
        Me.Text太陽Ｐ重量1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label317
        '
        Me.Label317.AutoSize = True
        Me.Label317.Location = New System.Drawing.Point(369, 0)
        Me.Label317.Name = "Label317"
        Me.Label317.Size = New System.Drawing.Size(107, 12)
        Me.Label317.TabIndex = 67
        Me.Label317.Text = "太陽光Ｐ重量 (kN)"
        '
        'Label322
        '
        Me.Label322.AutoSize = True
        Me.Label322.Location = New System.Drawing.Point(8, 0)
        Me.Label322.Name = "Label322"
        Me.Label322.Size = New System.Drawing.Size(125, 12)
        Me.Label322.TabIndex = 55
        Me.Label322.Text = "太陽光Ｐ荷重 (kN/㎡)"
        '
        'Label221
        '
        Me.Label221.AutoSize = True
        Me.Label221.Location = New System.Drawing.Point(470, 31)
        Me.Label221.Name = "Label221"
        Me.Label221.Size = New System.Drawing.Size(11, 12)
        Me.Label221.TabIndex = 72
        Me.Label221.Text = "+"
        '
        'Label208
        '
        Me.Label208.AutoSize = True
        Me.Label208.Location = New System.Drawing.Point(483, 13)
        Me.Label208.Name = "Label208"
        Me.Label208.Size = New System.Drawing.Size(53, 12)
        Me.Label208.TabIndex = 71
        Me.Label208.Text = "積載荷重"
        '
        'Text屋根積載1
        '
        Me.Text屋根積載1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根積載1.Location = New System.Drawing.Point(483, 28)
        Me.Text屋根積載1.Name = "Text屋根積載1"
        Me.Text屋根積載1.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根積載1.TabIndex = 70
        Me.Text屋根積載1.Tag = "104"
        Me.Text屋根積載1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label267
        '
        Me.Label267.AutoSize = True
        Me.Label267.Location = New System.Drawing.Point(570, 150)
        Me.Label267.Name = "Label267"
        Me.Label267.Size = New System.Drawing.Size(53, 24)
        Me.Label267.TabIndex = 69
        Me.Label267.Text = "小屋裏" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "重量含む"
        '
        'GroupBox62
        '
        Me.GroupBox62.Controls.Add(Me.Button地耐力登録3)
        Me.GroupBox62.Controls.Add(Me.Button小屋裏面積計算1)
        Me.GroupBox62.Controls.Add(Me.Button小屋裏重量計算1)
        Me.GroupBox62.Controls.Add(Me.Text小屋裏面積1)
        Me.GroupBox62.Controls.Add(Me.Label268)
        Me.GroupBox62.Controls.Add(Me.Text小屋裏積載1)
        Me.GroupBox62.Controls.Add(Me.Label269)
        Me.GroupBox62.Controls.Add(Me.Text小屋裏荷重1)
        Me.GroupBox62.Controls.Add(Me.Text小屋裏重量1)
        Me.GroupBox62.Controls.Add(Me.Label270)
        Me.GroupBox62.Controls.Add(Me.Label271)
        Me.GroupBox62.Location = New System.Drawing.Point(6, 128)
        Me.GroupBox62.Name = "GroupBox62"
        Me.GroupBox62.Size = New System.Drawing.Size(560, 45)
        Me.GroupBox62.TabIndex = 68
        Me.GroupBox62.TabStop = False
        '
        'Button小屋裏重量計算1
        '
        Me.Button小屋裏重量計算1.Location = New System.Drawing.Point(440, 14)
        Me.Button小屋裏重量計算1.Name = "Button小屋裏重量計算1"
        Me.Button小屋裏重量計算1.Size = New System.Drawing.Size(70, 25)
        Me.Button小屋裏重量計算1.TabIndex = 73
        Me.Button小屋裏重量計算1.Text = "重量計算"
        Me.Button小屋裏重量計算1.UseVisualStyleBackColor = True
        '
        'Text小屋裏面積1
        '
        Me.Text小屋裏面積1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text小屋裏面積1.Location = New System.Drawing.Point(254, 16)
        Me.Text小屋裏面積1.Name = "Text小屋裏面積1"
    End Sub

End Class
