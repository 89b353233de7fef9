Partial Class kankyo
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.Check仕様１有56超.Size = New System.Drawing.Size(30, 22)
        Me.Check仕様１有56超.TabIndex = 59
        Me.Check仕様１有56超.Tag = "6"
        Me.Check仕様１有56超.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Check仕様１有56超.UseVisualStyleBackColor = True
        '
        'Check仕様１有56
        '
        Me.Check仕様１有56.Appearance = System.Windows.Forms.Appearance.Button
        Me.Check仕様１有56.Location = New System.Drawing.Point(528, 256)
        Me.Check仕様１有56.Name = "Check仕様１有56"
        Me.Check仕様１有56.Size = New System.Drawing.Size(30, 22)
        Me.Check仕様１有56.TabIndex = 58
        Me.Check仕様１有56.Tag = "5"
        Me.Check仕様１有56.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Check仕様１有56.UseVisualStyleBackColor = True
        '
        'Check仕様１有47
        '
        Me.Check仕様１有47.Appearance = System.Windows.Forms.Appearance.Button
        Me.Check仕様１有47.Location = New System.Drawing.Point(528, 231)
        Me.Check仕様１有47.Name = "Check仕様１有47"
        Me.Check仕様１有47.Size = New System.Drawing.Size(30, 22)
        Me.Check仕様１有47.TabIndex = 57
        Me.Check仕様１有47.Tag = "4"
        Me.Check仕様１有47.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Check仕様１有47.UseVisualStyleBackColor = True
        '
        'Check仕様１有37
        '
        Me.Check仕様１有37.Appearance = System.Windows.Forms.Appearance.Button
        Me.Check仕様１有37.Location = New System.Drawing.Point(528, 206)
        Me.Check仕様１有37.Name = "Check仕様１有37"
        Me.Check仕様１有37.Size = New System.Drawing.Size(30, 22)
        Me.Check仕様１有37.TabIndex = 56
        Me.Check仕様１有37.Tag = "3"
        Me.Check仕様１有37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Check仕様１有37.UseVisualStyleBackColor = True
        '
        'Check仕様１有28
        '
        Me.Check仕様１有28.Appearance = System.Windows.Forms.Appearance.Button
        Me.Check仕様１有28.Location = New System.Drawing.Point(528, 181)
        Me.Check仕様１有28.Name = "Check仕様１有28"
        Me.Check仕様１有28.Size = New System.Drawing.Size(30, 22)
        Me.Check仕様１有28.TabIndex = 55
        Me.Check仕様１有28.Tag = "2"
        Me.Check仕様１有28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Check仕様１有28.UseVisualStyleBackColor = True
        '
        'Check仕様１有18
        '
        Me.Check仕様１有18.Appearance = System.Windows.Forms.Appearance.Button
        Me.Check仕様１有18.Location = New System.Drawing.Point(528, 157)
        Me.Check仕様１有18.Name = "Check仕様１有18"
        Me.Check仕様１有18.Size = New System.Drawing.Size(30, 22)
        Me.Check仕様１有18.TabIndex = 54
        Me.Check仕様１有18.Tag = "1"
        Me.Check仕様１有18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Check仕様１有18.UseVisualStyleBackColor = True
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(127, 286)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(35, 12)
        Me.Label76.TabIndex = 53
        Me.Label76.Tag = ""
        Me.Label76.Text = "N*5.3"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(127, 261)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(29, 12)
        Me.Label75.TabIndex = 52
        Me.Label75.Tag = ""
        Me.Label75.Text = "30.0"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(127, 236)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(29, 12)
        Me.Label74.TabIndex = 51
        Me.Label74.Tag = ""
        Me.Label74.Text = "25.0"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(127, 211)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(29, 12)
        Me.Label73.TabIndex = 50
        Me.Label73.Tag = ""
        Me.Label73.Text = "20.0"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(127, 186)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(29, 12)
        Me.Label72.TabIndex = 49
        Me.Label72.Tag = ""
        Me.Label72.Text = "15.0"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(127, 162)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(29, 12)
        Me.Label71.TabIndex = 48
        Me.Label71.Tag = ""
        Me.Label71.Text = "10.0"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(132, 137)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(23, 12)
        Me.Label70.TabIndex = 47
        Me.Label70.Tag = ""
        Me.Label70.Text = "8.5"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(132, 112)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(23, 12)
        Me.Label69.TabIndex = 46
        Me.Label69.Tag = ""
        Me.Label69.Text = "7.5"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(132, 87)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(23, 12)
        Me.Label68.TabIndex = 45
        Me.Label68.Tag = ""
        Me.Label68.Text = "5.1"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(132, 62)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(23, 12)
        Me.Label67.TabIndex = 44
        Me.Label67.Tag = ""
        Me.Label67.Text = "3.4"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(132, 37)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(41, 12)
        Me.Label66.TabIndex = 43
        Me.Label66.Tag = ""
        Me.Label66.Text = "0.0 kN"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(8, 286)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(41, 12)
        Me.Label65.TabIndex = 42
        Me.Label65.Tag = ""
        Me.Label65.Text = "5.6 超"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(83, 286)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(23, 12)
        Me.Label64.TabIndex = 41
        Me.Label64.Tag = ""
        Me.Label64.Text = "???"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(80, 261)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(29, 12)
        Me.Label63.TabIndex = 40
        Me.Label63.Tag = ""
        Me.Label63.Text = "(ぬ)"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(80, 236)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(29, 12)
        Me.Label62.TabIndex = 39
        Me.Label62.Tag = ""
        Me.Label62.Text = "(り)"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(80, 211)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(29, 12)
        Me.Label61.TabIndex = 38
        Me.Label61.Tag = ""
        Me.Label61.Text = "(ち)"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(80, 186)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(29, 12)
        Me.Label60.TabIndex = 37
        Me.Label60.Tag = ""
        Me.Label60.Text = "(と)"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(80, 162)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(29, 12)
        Me.Label59.TabIndex = 36
        Me.Label59.Tag = ""
        Me.Label59.Text = "(へ)"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(80, 137)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(29, 12)
        Me.Label58.TabIndex = 35
        Me.Label58.Tag = ""
        Me.Label58.Text = "(ほ)"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(80, 112)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(29, 12)
        Me.Label57.TabIndex = 34
        Me.Label57.Tag = ""
        Me.Label57.Text = "(に)"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(80, 87)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(29, 12)
        Me.Label56.TabIndex = 33
        Me.Label56.Tag = ""
        Me.Label56.Text = "(は)"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(80, 62)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(29, 12)
        Me.Label55.TabIndex = 32
        Me.Label55.Tag = ""
        Me.Label55.Text = "(ろ)"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(80, 37)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(29, 12)
        Me.Label54.TabIndex = 31
        Me.Label54.Tag = ""
        Me.Label54.Text = "(い)"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(8, 37)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(53, 12)
        Me.Label53.TabIndex = 30
        Me.Label53.Tag = ""
        Me.Label53.Text = "0.0 以下"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Radio仕様１Ｎ56)
        Me.Panel1.Controls.Add(Me.Radio仕様１Ｎ47)
        Me.Panel1.Controls.Add(Me.Radio仕様１Ｎ37)
        Me.Panel1.Controls.Add(Me.Radio仕様１Ｎ28)
        Me.Panel1.Controls.Add(Me.Radio仕様１Ｎ18)
        Me.Panel1.Controls.Add(Me.Radio仕様１Ｎ16)
        Me.Panel1.Controls.Add(Me.Radio仕様１Ｎ14)
        Me.Panel1.Controls.Add(Me.Radio仕様１Ｎ10)
        Me.Panel1.Controls.Add(Me.Radio仕様１Ｎ065)
        Me.Panel1.Location = New System.Drawing.Point(6, 52)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(66, 228)
        Me.Panel1.TabIndex = 29
        '
        'Radio仕様１Ｎ56
        '
        Me.Radio仕様１Ｎ56.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様１Ｎ56.BackColor = System.Drawing.SystemColors.Control
        Me.Radio仕様１Ｎ56.Location = New System.Drawing.Point(0, 204)
        Me.Radio仕様１Ｎ56.Name = "Radio仕様１Ｎ56"
        Me.Radio仕様１Ｎ56.Size = New System.Drawing.Size(63, 22)
        Me.Radio仕様１Ｎ56.TabIndex = 22
        Me.Radio仕様１Ｎ56.TabStop = True
        Me.Radio仕様１Ｎ56.Tag = "9"
        Me.Radio仕様１Ｎ56.Text = "5.6 以下"
        Me.Radio仕様１Ｎ56.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio仕様１Ｎ56.UseVisualStyleBackColor = False
        '
        'Radio仕様１Ｎ47
        '
        Me.Radio仕様１Ｎ47.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様１Ｎ47.BackColor = System.Drawing.SystemColors.Control
        Me.Radio仕様１Ｎ47.Location = New System.Drawing.Point(0, 179)
        Me.Radio仕様１Ｎ47.Name = "Radio仕様１Ｎ47"
        Me.Radio仕様１Ｎ47.Size = New System.Drawing.Size(63, 22)
        Me.Radio仕様１Ｎ47.TabIndex = 21
        Me.Radio仕様１Ｎ47.TabStop = True
        Me.Radio仕様１Ｎ47.Tag = "8"
        Me.Radio仕様１Ｎ47.Text = "4.7 以下"
        Me.Radio仕様１Ｎ47.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio仕様１Ｎ47.UseVisualStyleBackColor = False
        '
        'Radio仕様１Ｎ37
        '
        Me.Radio仕様１Ｎ37.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様１Ｎ37.BackColor = System.Drawing.SystemColors.Control
        Me.Radio仕様１Ｎ37.Location = New System.Drawing.Point(0, 154)
        Me.Radio仕様１Ｎ37.Name = "Radio仕様１Ｎ37"
        Me.Radio仕様１Ｎ37.Size = New System.Drawing.Size(63, 22)
        Me.Radio仕様１Ｎ37.TabIndex = 20
        Me.Radio仕様１Ｎ37.TabStop = True
        Me.Radio仕様１Ｎ37.Tag = "7"
        Me.Radio仕様１Ｎ37.Text = "3.7 以下"
        Me.Radio仕様１Ｎ37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio仕様１Ｎ37.UseVisualStyleBackColor = False
        '
        'Radio仕様１Ｎ28
        '
        Me.Radio仕様１Ｎ28.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様１Ｎ28.BackColor = System.Drawing.SystemColors.Control
        Me.Radio仕様１Ｎ28.Location = New System.Drawing.Point(0, 129)
        Me.Radio仕様１Ｎ28.Name = "Radio仕様１Ｎ28"
        Me.Radio仕様１Ｎ28.Size = New System.Drawing.Size(63, 22)
        Me.Radio仕様１Ｎ28.TabIndex = 19
        Me.Radio仕様１Ｎ28.TabStop = True
        Me.Radio仕様１Ｎ28.Tag = "6"
        Me.Radio仕様１Ｎ28.Text = "2.8 以下"
        Me.Radio仕様１Ｎ28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio仕様１Ｎ28.UseVisualStyleBackColor = False
        '
        'Radio仕様１Ｎ18
        '
        Me.Radio仕様１Ｎ18.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様１Ｎ18.BackColor = System.Drawing.SystemColors.Control
        Me.Radio仕様１Ｎ18.Location = New System.Drawing.Point(0, 105)
        Me.Radio仕様１Ｎ18.Name = "Radio仕様１Ｎ18"
        Me.Radio仕様１Ｎ18.Size = New System.Drawing.Size(63, 22)
        Me.Radio仕様１Ｎ18.TabIndex = 18
        Me.Radio仕様１Ｎ18.TabStop = True
        Me.Radio仕様１Ｎ18.Tag = "5"
        Me.Radio仕様１Ｎ18.Text = "1.8 以下"
        Me.Radio仕様１Ｎ18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio仕様１Ｎ18.UseVisualStyleBackColor = False
        '
        'Radio仕様１Ｎ16
        '
        Me.Radio仕様１Ｎ16.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様１Ｎ16.BackColor = System.Drawing.SystemColors.Control
        Me.Radio仕様１Ｎ16.Location = New System.Drawing.Point(0, 80)
        Me.Radio仕様１Ｎ16.Name = "Radio仕様１Ｎ16"
        Me.Radio仕様１Ｎ16.Size = New System.Drawing.Size(63, 22)
        Me.Radio仕様１Ｎ16.TabIndex = 17
        Me.Radio仕様１Ｎ16.TabStop = True
        Me.Radio仕様１Ｎ16.Tag = "4"
        Me.Radio仕様１Ｎ16.Text = "1.6 以下"
        Me.Radio仕様１Ｎ16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio仕様１Ｎ16.UseVisualStyleBackColor = False
        '
        'Radio仕様１Ｎ14
        '
        Me.Radio仕様１Ｎ14.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様１Ｎ14.BackColor = System.Drawing.SystemColors.Control
        Me.Radio仕様１Ｎ14.Location = New System.Drawing.Point(0, 55)
        Me.Radio仕様１Ｎ14.Name = "Radio仕様１Ｎ14"
        Me.Radio仕様１Ｎ14.Size = New System.Drawing.Size(63, 22)
        Me.Radio仕様１Ｎ14.TabIndex = 16
        Me.Radio仕様１Ｎ14.TabStop = True
        Me.Radio仕様１Ｎ14.Tag = "3"
        Me.Radio仕様１Ｎ14.Text = "1.4 以下"
        Me.Radio仕様１Ｎ14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio仕様１Ｎ14.UseVisualStyleBackColor = False
        '
        'Radio仕様１Ｎ10
        '
        Me.Radio仕様１Ｎ10.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様１Ｎ10.BackColor = System.Drawing.SystemColors.Control
        Me.Radio仕様１Ｎ10.Location = New System.Drawing.Point(0, 30)
        Me.Radio仕様１Ｎ10.Name = "Radio仕様１Ｎ10"
        Me.Radio仕様１Ｎ10.Size = New System.Drawing.Size(63, 22)
        Me.Radio仕様１Ｎ10.TabIndex = 15
        Me.Radio仕様１Ｎ10.TabStop = True
        Me.Radio仕様１Ｎ10.Tag = "2"
        Me.Radio仕様１Ｎ10.Text = "1.0 以下"
        Me.Radio仕様１Ｎ10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio仕様１Ｎ10.UseVisualStyleBackColor = False
        '
        'Radio仕様１Ｎ065
        '
        Me.Radio仕様１Ｎ065.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様１Ｎ065.BackColor = System.Drawing.SystemColors.Control
        Me.Radio仕様１Ｎ065.Location = New System.Drawing.Point(0, 5)
        Me.Radio仕様１Ｎ065.Name = "Radio仕様１Ｎ065"
        Me.Radio仕様１Ｎ065.Size = New System.Drawing.Size(63, 22)
        Me.Radio仕様１Ｎ065.TabIndex = 14
        Me.Radio仕様１Ｎ065.TabStop = True
        Me.Radio仕様１Ｎ065.Tag = "1"
        Me.Radio仕様１Ｎ065.Text = "0.65以下"
        Me.Radio仕様１Ｎ065.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio仕様１Ｎ065.UseVisualStyleBackColor = False
        '
        'Text仕様１金物１１
        '
        Me.Text仕様１金物１１.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様１金物１１.Location = New System.Drawing.Point(179, 283)
        Me.Text仕様１金物１１.Name = "Text仕様１金物１１"
        Me.Text仕様１金物１１.Size = New System.Drawing.Size(347, 19)
        Me.Text仕様１金物１１.TabIndex = 28
        Me.Text仕様１金物１１.Tag = "51"
        '
        'Text仕様１金物１０
        '
        Me.Text仕様１金物１０.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様１金物１０.Location = New System.Drawing.Point(179, 258)
        Me.Text仕様１金物１０.Name = "Text仕様１金物１０"
        Me.Text仕様１金物１０.Size = New System.Drawing.Size(347, 19)
        Me.Text仕様１金物１０.TabIndex = 27
        Me.Text仕様１金物１０.Tag = "50"
        '
        'Text仕様１金物９
        '
        Me.Text仕様１金物９.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様１金物９.Location = New System.Drawing.Point(179, 233)
        Me.Text仕様１金物９.Name = "Text仕様１金物９"
        Me.Text仕様１金物９.Size = New System.Drawing.Size(347, 19)
        Me.Text仕様１金物９.TabIndex = 26
        Me.Text仕様１金物９.Tag = "49"
        '
        'Text仕様１金物８
        '
        Me.Text仕様１金物８.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様１金物８.Location = New System.Drawing.Point(179, 208)
        Me.Text仕様１金物８.Name = "Text仕様１金物８"
        Me.Text仕様１金物８.Size = New System.Drawing.Size(347, 19)
        Me.Text仕様１金物８.TabIndex = 25
        Me.Text仕様１金物８.Tag = "48"
        '
        'Text仕様１金物７
        '
        Me.Text仕様１金物７.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様１金物７.Location = New System.Drawing.Point(179, 183)
        Me.Text仕様１金物７.Name = "Text仕様１金物７"
        Me.Text仕様１金物７.Size = New System.Drawing.Size(347, 19)
        Me.Text仕様１金物７.TabIndex = 24
        Me.Text仕様１金物７.Tag = "47"
        '
        'Text仕様１金物６
        '
        Me.Text仕様１金物６.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様１金物６.Location = New System.Drawing.Point(179, 159)
        Me.Text仕様１金物６.Name = "Text仕様１金物６"
        Me.Text仕様１金物６.Size = New System.Drawing.Size(347, 19)
        Me.Text仕様１金物６.TabIndex = 23
        Me.Text仕様１金物６.Tag = "46"
        '
        'Text仕様１金物５
        '
        Me.Text仕様１金物５.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様１金物５.Location = New System.Drawing.Point(179, 134)
        Me.Text仕様１金物５.Name = "Text仕様１金物５"
        Me.Text仕様１金物５.Size = New System.Drawing.Size(347, 19)
        Me.Text仕様１金物５.TabIndex = 22
        Me.Text仕様１金物５.Tag = "45"
        '
        'Text仕様１金物４
        '
        Me.Text仕様１金物４.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様１金物４.Location = New System.Drawing.Point(179, 109)
        Me.Text仕様１金物４.Name = "Text仕様１金物４"
        Me.Text仕様１金物４.Size = New System.Drawing.Size(347, 19)
        Me.Text仕様１金物４.TabIndex = 21
        Me.Text仕様１金物４.Tag = "44"
        '
        'Text仕様１金物３
        '
        Me.Text仕様１金物３.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様１金物３.Location = New System.Drawing.Point(179, 84)
        Me.Text仕様１金物３.Name = "Text仕様１金物３"
        Me.Text仕様１金物３.Size = New System.Drawing.Size(347, 19)
        Me.Text仕様１金物３.TabIndex = 20
        Me.Text仕様１金物３.Tag = "43"
        '
        'Text仕様１金物２
        '
        Me.Text仕様１金物２.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様１金物２.Location = New System.Drawing.Point(179, 59)
        Me.Text仕様１金物２.Name = "Text仕様１金物２"
        Me.Text仕様１金物２.Size = New System.Drawing.Size(347, 19)
        Me.Text仕様１金物２.TabIndex = 19
        Me.Text仕様１金物２.Tag = "42"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(115, 16)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(53, 12)
        Me.Label52.TabIndex = 18
        Me.Label52.Text = "必要耐力"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(180, 16)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(41, 12)
        Me.Label51.TabIndex = 17
        Me.Label51.Text = "金物等"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(80, 16)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(29, 12)
        Me.Label50.TabIndex = 16
        Me.Label50.Text = "表三"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(20, 16)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(29, 12)
        Me.Label49.TabIndex = 15
        Me.Label49.Text = "Ｎ値"
        '
        'Radio仕様２
        '
        Me.Radio仕様２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio仕様２.Location = New System.Drawing.Point(443, 10)
        Me.Radio仕様２.Name = "Radio仕様２"
        Me.Radio仕様２.Size = New System.Drawing.Size(83, 22)
        Me.Radio仕様２.TabIndex = 14
        Me.Radio仕様２.TabStop = True
        Me.Radio仕様２.Tag = "2"
        Me.Radio仕様２.Text = "仕様２"
        Me.Radio仕様２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio仕様２.UseVisualStyleBackColor = False
        '
        'Radio仕様１
        '
        Me.Radio仕様１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio仕様１.Location = New System.Drawing.Point(354, 10)
        Me.Radio仕様１.Name = "Radio仕様１"
        Me.Radio仕様１.Size = New System.Drawing.Size(83, 22)
        Me.Radio仕様１.TabIndex = 13
        Me.Radio仕様１.TabStop = True
        Me.Radio仕様１.Tag = "1"
        Me.Radio仕様１.Text = "仕様１"
        Me.Radio仕様１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio仕様１.UseVisualStyleBackColor = False
        '
        'Text仕様１金物１
        '
        Me.Text仕様１金物１.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様１金物１.Location = New System.Drawing.Point(179, 34)
        Me.Text仕様１金物１.Name = "Text仕様１金物１"
        Me.Text仕様１金物１.Size = New System.Drawing.Size(347, 19)
        Me.Text仕様１金物１.TabIndex = 2
        Me.Text仕様１金物１.Tag = "41"
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage6.Controls.Add(Me.GroupBox42)
        Me.TabPage6.Location = New System.Drawing.Point(4, 38)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(566, 338)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "接合部仕様２"
        '
        'GroupBox42
        '
        Me.GroupBox42.Controls.Add(Me.Text仕様２金符11)
        Me.GroupBox42.Controls.Add(Me.Text仕様２金符10)
        Me.GroupBox42.Controls.Add(Me.Text仕様２金符9)
        Me.GroupBox42.Controls.Add(Me.Text仕様２金符8)
        Me.GroupBox42.Controls.Add(Me.Text仕様２金符7)
        Me.GroupBox42.Controls.Add(Me.Text仕様２金符6)
        Me.GroupBox42.Controls.Add(Me.Text仕様２金符5)
        Me.GroupBox42.Controls.Add(Me.Text仕様２金符4)
        Me.GroupBox42.Controls.Add(Me.Text仕様２金符3)
        Me.GroupBox42.Controls.Add(Me.Text仕様２金符2)
        Me.GroupBox42.Controls.Add(Me.Text仕様２金符1)
        Me.GroupBox42.Controls.Add(Me.Label79)
        Me.GroupBox42.Controls.Add(Me.Label80)
        Me.GroupBox42.Controls.Add(Me.Check仕様２有56超)
        Me.GroupBox42.Controls.Add(Me.Check仕様２有56)
        Me.GroupBox42.Controls.Add(Me.Check仕様２有47)
        Me.GroupBox42.Controls.Add(Me.Check仕様２有37)
        Me.GroupBox42.Controls.Add(Me.Check仕様２有28)
        Me.GroupBox42.Controls.Add(Me.Check仕様２有18)
        Me.GroupBox42.Controls.Add(Me.Label81)
        Me.GroupBox42.Controls.Add(Me.Label82)
        Me.GroupBox42.Controls.Add(Me.Label83)
        Me.GroupBox42.Controls.Add(Me.Label84)
        Me.GroupBox42.Controls.Add(Me.Label85)
        Me.GroupBox42.Controls.Add(Me.Label86)
        Me.GroupBox42.Controls.Add(Me.Label87)
        Me.GroupBox42.Controls.Add(Me.Label88)
        Me.GroupBox42.Controls.Add(Me.Label89)
        Me.GroupBox42.Controls.Add(Me.Label90)
        Me.GroupBox42.Controls.Add(Me.Label91)
        Me.GroupBox42.Controls.Add(Me.Label92)
        Me.GroupBox42.Controls.Add(Me.Label104)
        Me.GroupBox42.Controls.Add(Me.Panel2)
        Me.GroupBox42.Controls.Add(Me.Text仕様２金物１１)
        Me.GroupBox42.Controls.Add(Me.Text仕様２金物１０)
        Me.GroupBox42.Controls.Add(Me.Text仕様２金物９)
        Me.GroupBox42.Controls.Add(Me.Text仕様２金物８)
        Me.GroupBox42.Controls.Add(Me.Text仕様２金物７)
        Me.GroupBox42.Controls.Add(Me.Text仕様２金物６)
        Me.GroupBox42.Controls.Add(Me.Text仕様２金物５)
        Me.GroupBox42.Controls.Add(Me.Text仕様２金物４)
        Me.GroupBox42.Controls.Add(Me.Text仕様２金物３)
        Me.GroupBox42.Controls.Add(Me.Text仕様２金物２)
        Me.GroupBox42.Controls.Add(Me.Label105)
        Me.GroupBox42.Controls.Add(Me.Label106)
        Me.GroupBox42.Controls.Add(Me.Label107)
        Me.GroupBox42.Controls.Add(Me.Label108)
        Me.GroupBox42.Controls.Add(Me.Text仕様２金物１)
        Me.GroupBox42.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox42.ForeColor = System.Drawing.Color.Black
        Me.GroupBox42.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox42.Name = "GroupBox42"
        Me.GroupBox42.Size = New System.Drawing.Size(566, 338)
        Me.GroupBox42.TabIndex = 1
        Me.GroupBox42.TabStop = False
        '
        'Text仕様２金符11
        '
        Me.Text仕様２金符11.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様２金符11.Location = New System.Drawing.Point(74, 283)
        Me.Text仕様２金符11.Name = "Text仕様２金符11"
        Me.Text仕様２金符11.Size = New System.Drawing.Size(45, 19)
        Me.Text仕様２金符11.TabIndex = 72
        Me.Text仕様２金符11.Tag = "71"
        '
        'Text仕様２金符10
        '
        Me.Text仕様２金符10.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様２金符10.Location = New System.Drawing.Point(74, 258)
        Me.Text仕様２金符10.Name = "Text仕様２金符10"
        Me.Text仕様２金符10.Size = New System.Drawing.Size(45, 19)
        Me.Text仕様２金符10.TabIndex = 71
        Me.Text仕様２金符10.Tag = "70"
        '
        'Text仕様２金符9
        '
        Me.Text仕様２金符9.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様２金符9.Location = New System.Drawing.Point(74, 233)
        Me.Text仕様２金符9.Name = "Text仕様２金符9"
        Me.Text仕様２金符9.Size = New System.Drawing.Size(45, 19)
        Me.Text仕様２金符9.TabIndex = 70
        Me.Text仕様２金符9.Tag = "69"
        '
        'Text仕様２金符8
        '
        Me.Text仕様２金符8.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様２金符8.Location = New System.Drawing.Point(75, 208)
        Me.Text仕様２金符8.Name = "Text仕様２金符8"
        Me.Text仕様２金符8.Size = New System.Drawing.Size(45, 19)
        Me.Text仕様２金符8.TabIndex = 69
        Me.Text仕様２金符8.Tag = "68"
        '
        'Text仕様２金符7
        '
        Me.Text仕様２金符7.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様２金符7.Location = New System.Drawing.Point(75, 183)
        Me.Text仕様２金符7.Name = "Text仕様２金符7"
        Me.Text仕様２金符7.Size = New System.Drawing.Size(45, 19)
        Me.Text仕様２金符7.TabIndex = 68
        Me.Text仕様２金符7.Tag = "67"
        '
        'Text仕様２金符6
        '
        Me.Text仕様２金符6.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様２金符6.Location = New System.Drawing.Point(75, 159)
        Me.Text仕様２金符6.Name = "Text仕様２金符6"
        Me.Text仕様２金符6.Size = New System.Drawing.Size(45, 19)
        Me.Text仕様２金符6.TabIndex = 67
        Me.Text仕様２金符6.Tag = "66"
        '
        'Text仕様２金符5
        '
        Me.Text仕様２金符5.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様２金符5.Location = New System.Drawing.Point(75, 134)
        Me.Text仕様２金符5.Name = "Text仕様２金符5"
        Me.Text仕様２金符5.Size = New System.Drawing.Size(45, 19)
        Me.Text仕様２金符5.TabIndex = 66
        Me.Text仕様２金符5.Tag = "65"
        '
        'Text仕様２金符4
        '
        Me.Text仕様２金符4.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様２金符4.Location = New System.Drawing.Point(75, 109)
        Me.Text仕様２金符4.Name = "Text仕様２金符4"
        Me.Text仕様２金符4.Size = New System.Drawing.Size(45, 19)
        Me.Text仕様２金符4.TabIndex = 65
        Me.Text仕様２金符4.Tag = "64"
        '
        'Text仕様２金符3
        '
        Me.Text仕様２金符3.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様２金符3.Location = New System.Drawing.Point(75, 84)
        Me.Text仕様２金符3.Name = "Text仕様２金符3"
        Me.Text仕様２金符3.Size = New System.Drawing.Size(45, 19)
        Me.Text仕様２金符3.TabIndex = 64
        Me.Text仕様２金符3.Tag = "63"
        '
        'Text仕様２金符2
        '
        Me.Text仕様２金符2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様２金符2.Location = New System.Drawing.Point(75, 59)
        Me.Text仕様２金符2.Name = "Text仕様２金符2"
        Me.Text仕様２金符2.Size = New System.Drawing.Size(45, 19)
        Me.Text仕様２金符2.TabIndex = 63
        Me.Text仕様２金符2.Tag = "62"
        '
        'Text仕様２金符1
        '
        Me.Text仕様２金符1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様２金符1.Location = New System.Drawing.Point(75, 34)
        Me.Text仕様２金符1.Name = "Text仕様２金符1"
        Me.Text仕様２金符1.Size = New System.Drawing.Size(45, 19)
        Me.Text仕様２金符1.TabIndex = 62
        Me.Text仕様２金符1.Tag = "61"
        '
        'Label79
        '
        Me.Label79.BackColor = System.Drawing.Color.White
        Me.Label79.Location = New System.Drawing.Point(20, 308)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(105, 12)
        Me.Label79.TabIndex = 61
        Me.Label79.Text = " ↑ 入力接合金物"
        '
        'Label80
        '
        Me.Label80.BackColor = System.Drawing.Color.White
        Me.Label80.Location = New System.Drawing.Point(386, 308)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(172, 12)
        Me.Label80.TabIndex = 60
        Me.Label80.Text = "ホールダウン金物記号表示 ↑"
        '
        'Check仕様２有56超
        '
        Me.Check仕様２有56超.Appearance = System.Windows.Forms.Appearance.Button
        Me.Check仕様２有56超.Location = New System.Drawing.Point(528, 281)
        Me.Check仕様２有56超.Name = "Check仕様２有56超"
        Me.Check仕様２有56超.Size = New System.Drawing.Size(30, 22)
        Me.Check仕様２有56超.TabIndex = 59
        Me.Check仕様２有56超.Tag = "6"
        Me.Check仕様２有56超.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Check仕様２有56超.UseVisualStyleBackColor = True
        '
        'Check仕様２有56
        '
        Me.Check仕様２有56.Appearance = System.Windows.Forms.Appearance.Button
        Me.Check仕様２有56.Location = New System.Drawing.Point(528, 256)
        Me.Check仕様２有56.Name = "Check仕様２有56"
        Me.Check仕様２有56.Size = New System.Drawing.Size(30, 22)
        Me.Check仕様２有56.TabIndex = 58
        Me.Check仕様２有56.Tag = "5"
        Me.Check仕様２有56.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Check仕様２有56.UseVisualStyleBackColor = True
        '
        'Check仕様２有47
        '
        Me.Check仕様２有47.Appearance = System.Windows.Forms.Appearance.Button
        Me.Check仕様２有47.Location = New System.Drawing.Point(528, 231)
        Me.Check仕様２有47.Name = "Check仕様２有47"
        Me.Check仕様２有47.Size = New System.Drawing.Size(30, 22)
        Me.Check仕様２有47.TabIndex = 57
        Me.Check仕様２有47.Tag = "4"
        Me.Check仕様２有47.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Check仕様２有47.UseVisualStyleBackColor = True
        '
        'Check仕様２有37
        '
        Me.Check仕様２有37.Appearance = System.Windows.Forms.Appearance.Button
        Me.Check仕様２有37.Location = New System.Drawing.Point(528, 206)
        Me.Check仕様２有37.Name = "Check仕様２有37"
        Me.Check仕様２有37.Size = New System.Drawing.Size(30, 22)
        Me.Check仕様２有37.TabIndex = 56
        Me.Check仕様２有37.Tag = "3"
        Me.Check仕様２有37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Check仕様２有37.UseVisualStyleBackColor = True
        '
        'Check仕様２有28
        '
        Me.Check仕様２有28.Appearance = System.Windows.Forms.Appearance.Button
        Me.Check仕様２有28.Location = New System.Drawing.Point(528, 181)
        Me.Check仕様２有28.Name = "Check仕様２有28"
        Me.Check仕様２有28.Size = New System.Drawing.Size(30, 22)
        Me.Check仕様２有28.TabIndex = 55
        Me.Check仕様２有28.Tag = "2"
        Me.Check仕様２有28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Check仕様２有28.UseVisualStyleBackColor = True
        '
        'Check仕様２有18
        '
        Me.Check仕様２有18.Appearance = System.Windows.Forms.Appearance.Button
        Me.Check仕様２有18.Location = New System.Drawing.Point(528, 157)
        Me.Check仕様２有18.Name = "Check仕様２有18"
        Me.Check仕様２有18.Size = New System.Drawing.Size(30, 22)
        Me.Check仕様２有18.TabIndex = 54
        Me.Check仕様２有18.Tag = "1"
        Me.Check仕様２有18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Check仕様２有18.UseVisualStyleBackColor = True
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(127, 286)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(35, 12)
        Me.Label81.TabIndex = 53
        Me.Label81.Tag = ""
        Me.Label81.Text = "N*5.3"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(127, 261)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(29, 12)
        Me.Label82.TabIndex = 52
        Me.Label82.Tag = ""
        Me.Label82.Text = "30.0"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(127, 236)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(29, 12)
        Me.Label83.TabIndex = 51
        Me.Label83.Tag = ""
        Me.Label83.Text = "25.0"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(127, 211)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(29, 12)
        Me.Label84.TabIndex = 50
        Me.Label84.Tag = ""
        Me.Label84.Text = "20.0"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(127, 186)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(29, 12)
        Me.Label85.TabIndex = 49
        Me.Label85.Tag = ""
        Me.Label85.Text = "15.0"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(127, 162)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(29, 12)
        Me.Label86.TabIndex = 48
        Me.Label86.Tag = ""
        Me.Label86.Text = "10.0"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(132, 137)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(23, 12)
        Me.Label87.TabIndex = 47
        Me.Label87.Tag = ""
        Me.Label87.Text = "8.5"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(132, 112)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(23, 12)
        Me.Label88.TabIndex = 46
        Me.Label88.Tag = ""
        Me.Label88.Text = "7.5"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(132, 87)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(23, 12)
        Me.Label89.TabIndex = 45
        Me.Label89.Tag = ""
        Me.Label89.Text = "5.1"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(132, 62)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(23, 12)
        Me.Label90.TabIndex = 44
        Me.Label90.Tag = ""
        Me.Label90.Text = "3.4"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(132, 37)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(41, 12)
        Me.Label91.TabIndex = 43
        Me.Label91.Tag = ""
        Me.Label91.Text = "0.0 kN"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(8, 286)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(41, 12)
        Me.Label92.TabIndex = 42
        Me.Label92.Tag = ""
        Me.Label92.Text = "5.6 超"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(8, 37)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(53, 12)
        Me.Label104.TabIndex = 30
        Me.Label104.Tag = ""
        Me.Label104.Text = "0.0 以下"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Radio仕様２Ｎ56)
        Me.Panel2.Controls.Add(Me.Radio仕様２Ｎ47)
        Me.Panel2.Controls.Add(Me.Radio仕様２Ｎ37)
        Me.Panel2.Controls.Add(Me.Radio仕様２Ｎ28)
        Me.Panel2.Controls.Add(Me.Radio仕様２Ｎ18)
        Me.Panel2.Controls.Add(Me.Radio仕様２Ｎ16)
        Me.Panel2.Controls.Add(Me.Radio仕様２Ｎ14)
        Me.Panel2.Controls.Add(Me.Radio仕様２Ｎ10)
        Me.Panel2.Controls.Add(Me.Radio仕様２Ｎ065)
        Me.Panel2.Location = New System.Drawing.Point(6, 52)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(66, 228)
        Me.Panel2.TabIndex = 29
        '
        'Radio仕様２Ｎ56
        '
        Me.Radio仕様２Ｎ56.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様２Ｎ56.BackColor = System.Drawing.SystemColors.Control
        Me.Radio仕様２Ｎ56.Location = New System.Drawing.Point(0, 204)
        Me.Radio仕様２Ｎ56.Name = "Radio仕様２Ｎ56"
        Me.Radio仕様２Ｎ56.Size = New System.Drawing.Size(63, 22)
        Me.Radio仕様２Ｎ56.TabIndex = 22
        Me.Radio仕様２Ｎ56.TabStop = True
        Me.Radio仕様２Ｎ56.Tag = "9"
        Me.Radio仕様２Ｎ56.Text = "5.6 以下"
        Me.Radio仕様２Ｎ56.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio仕様２Ｎ56.UseVisualStyleBackColor = False
        '
        'Radio仕様２Ｎ47
        '
        Me.Radio仕様２Ｎ47.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様２Ｎ47.BackColor = System.Drawing.SystemColors.Control
        Me.Radio仕様２Ｎ47.Location = New System.Drawing.Point(0, 179)
        Me.Radio仕様２Ｎ47.Name = "Radio仕様２Ｎ47"
        Me.Radio仕様２Ｎ47.Size = New System.Drawing.Size(63, 22)
        Me.Radio仕様２Ｎ47.TabIndex = 21
        Me.Radio仕様２Ｎ47.TabStop = True
        Me.Radio仕様２Ｎ47.Tag = "8"
        Me.Radio仕様２Ｎ47.Text = "4.7 以下"
        Me.Radio仕様２Ｎ47.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio仕様２Ｎ47.UseVisualStyleBackColor = False
        '
        'Radio仕様２Ｎ37
        '
        Me.Radio仕様２Ｎ37.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様２Ｎ37.BackColor = System.Drawing.SystemColors.Control
        Me.Radio仕様２Ｎ37.Location = New System.Drawing.Point(0, 154)
        Me.Radio仕様２Ｎ37.Name = "Radio仕様２Ｎ37"
        Me.Radio仕様２Ｎ37.Size = New System.Drawing.Size(63, 22)
        Me.Radio仕様２Ｎ37.TabIndex = 20
        Me.Radio仕様２Ｎ37.TabStop = True
        Me.Radio仕様２Ｎ37.Tag = "7"
        Me.Radio仕様２Ｎ37.Text = "3.7 以下"
        Me.Radio仕様２Ｎ37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio仕様２Ｎ37.UseVisualStyleBackColor = False
        '
        'Radio仕様２Ｎ28
        '
        Me.Radio仕様２Ｎ28.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様２Ｎ28.BackColor = System.Drawing.SystemColors.Control
        Me.Radio仕様２Ｎ28.Location = New System.Drawing.Point(0, 129)
        Me.Radio仕様２Ｎ28.Name = "Radio仕様２Ｎ28"
        Me.Radio仕様２Ｎ28.Size = New System.Drawing.Size(63, 22)
        Me.Radio仕様２Ｎ28.TabIndex = 19
        Me.Radio仕様２Ｎ28.TabStop = True
        Me.Radio仕様２Ｎ28.Tag = "6"
        Me.Radio仕様２Ｎ28.Text = "2.8 以下"
        Me.Radio仕様２Ｎ28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio仕様２Ｎ28.UseVisualStyleBackColor = False
        '
        'Radio仕様２Ｎ18
        '
        Me.Radio仕様２Ｎ18.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様２Ｎ18.BackColor = System.Drawing.SystemColors.Control
        Me.Radio仕様２Ｎ18.Location = New System.Drawing.Point(0, 105)
        Me.Radio仕様２Ｎ18.Name = "Radio仕様２Ｎ18"
        Me.Radio仕様２Ｎ18.Size = New System.Drawing.Size(63, 22)
        Me.Radio仕様２Ｎ18.TabIndex = 18
        Me.Radio仕様２Ｎ18.TabStop = True
        Me.Radio仕様２Ｎ18.Tag = "5"
        Me.Radio仕様２Ｎ18.Text = "1.8 以下"
        Me.Radio仕様２Ｎ18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio仕様２Ｎ18.UseVisualStyleBackColor = False
        '
        'Radio仕様２Ｎ16
        '
        Me.Radio仕様２Ｎ16.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様２Ｎ16.BackColor = System.Drawing.SystemColors.Control
        Me.Radio仕様２Ｎ16.Location = New System.Drawing.Point(0, 80)
        Me.Radio仕様２Ｎ16.Name = "Radio仕様２Ｎ16"
        Me.Radio仕様２Ｎ16.Size = New System.Drawing.Size(63, 22)
        Me.Radio仕様２Ｎ16.TabIndex = 17
        Me.Radio仕様２Ｎ16.TabStop = True
        Me.Radio仕様２Ｎ16.Tag = "4"
        Me.Radio仕様２Ｎ16.Text = "1.6 以下"
        Me.Radio仕様２Ｎ16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio仕様２Ｎ16.UseVisualStyleBackColor = False
        '
        'Radio仕様２Ｎ14
        '
        Me.Radio仕様２Ｎ14.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様２Ｎ14.BackColor = System.Drawing.SystemColors.Control
        Me.Radio仕様２Ｎ14.Location = New System.Drawing.Point(0, 55)
        Me.Radio仕様２Ｎ14.Name = "Radio仕様２Ｎ14"
        Me.Radio仕様２Ｎ14.Size = New System.Drawing.Size(63, 22)
        Me.Radio仕様２Ｎ14.TabIndex = 16
        Me.Radio仕様２Ｎ14.TabStop = True
        Me.Radio仕様２Ｎ14.Tag = "3"
        Me.Radio仕様２Ｎ14.Text = "1.4 以下"
        Me.Radio仕様２Ｎ14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio仕様２Ｎ14.UseVisualStyleBackColor = False
        '
        'Radio仕様２Ｎ10
        '
        Me.Radio仕様２Ｎ10.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様２Ｎ10.BackColor = System.Drawing.SystemColors.Control
        Me.Radio仕様２Ｎ10.Location = New System.Drawing.Point(0, 30)
        Me.Radio仕様２Ｎ10.Name = "Radio仕様２Ｎ10"
        Me.Radio仕様２Ｎ10.Size = New System.Drawing.Size(63, 22)
        Me.Radio仕様２Ｎ10.TabIndex = 15
        Me.Radio仕様２Ｎ10.TabStop = True
        Me.Radio仕様２Ｎ10.Tag = "2"
        Me.Radio仕様２Ｎ10.Text = "1.0 以下"
        Me.Radio仕様２Ｎ10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio仕様２Ｎ10.UseVisualStyleBackColor = False
        '
        'Radio仕様２Ｎ065
        '
        Me.Radio仕様２Ｎ065.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様２Ｎ065.BackColor = System.Drawing.SystemColors.Control
        Me.Radio仕様２Ｎ065.Location = New System.Drawing.Point(0, 5)
        Me.Radio仕様２Ｎ065.Name = "Radio仕様２Ｎ065"
        Me.Radio仕様２Ｎ065.Size = New System.Drawing.Size(63, 22)
        Me.Radio仕様２Ｎ065.TabIndex = 14
        Me.Radio仕様２Ｎ065.TabStop = True
        Me.Radio仕様２Ｎ065.Tag = "1"
        Me.Radio仕様２Ｎ065.Text = "0.65以下"
        Me.Radio仕様２Ｎ065.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio仕様２Ｎ065.UseVisualStyleBackColor = False
        '
        'Text仕様２金物１１
        '
        Me.Text仕様２金物１１.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様２金物１１.Location = New System.Drawing.Point(179, 283)
        Me.Text仕様２金物１１.Name = "Text仕様２金物１１"
        Me.Text仕様２金物１１.Size = New System.Drawing.Size(347, 19)
        Me.Text仕様２金物１１.TabIndex = 28
        Me.Text仕様２金物１１.Tag = "91"
        '
        'Text仕様２金物１０
        '
        Me.Text仕様２金物１０.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様２金物１０.Location = New System.Drawing.Point(179, 258)
        Me.Text仕様２金物１０.Name = "Text仕様２金物１０"
        Me.Text仕様２金物１０.Size = New System.Drawing.Size(347, 19)
        Me.Text仕様２金物１０.TabIndex = 27
        Me.Text仕様２金物１０.Tag = "90"
        '
        'Text仕様２金物９
        '
        Me.Text仕様２金物９.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様２金物９.Location = New System.Drawing.Point(179, 233)
        Me.Text仕様２金物９.Name = "Text仕様２金物９"
        Me.Text仕様２金物９.Size = New System.Drawing.Size(347, 19)
        Me.Text仕様２金物９.TabIndex = 26
        Me.Text仕様２金物９.Tag = "89"
        '
        'Text仕様２金物８
        '
        Me.Text仕様２金物８.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様２金物８.Location = New System.Drawing.Point(179, 208)
        Me.Text仕様２金物８.Name = "Text仕様２金物８"
        Me.Text仕様２金物８.Size = New System.Drawing.Size(347, 19)
        Me.Text仕様２金物８.TabIndex = 25
        Me.Text仕様２金物８.Tag = "88"
        '
        'Text仕様２金物７
        '
        Me.Text仕様２金物７.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様２金物７.Location = New System.Drawing.Point(179, 183)
        Me.Text仕様２金物７.Name = "Text仕様２金物７"
        Me.Text仕様２金物７.Size = New System.Drawing.Size(347, 19)
        Me.Text仕様２金物７.TabIndex = 24
        Me.Text仕様２金物７.Tag = "87"
        '
        'Text仕様２金物６
        '
        Me.Text仕様２金物６.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様２金物６.Location = New System.Drawing.Point(179, 159)
        Me.Text仕様２金物６.Name = "Text仕様２金物６"
        Me.Text仕様２金物６.Size = New System.Drawing.Size(347, 19)
        Me.Text仕様２金物６.TabIndex = 23
        Me.Text仕様２金物６.Tag = "86"
        '
        'Text仕様２金物５
        '
        Me.Text仕様２金物５.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様２金物５.Location = New System.Drawing.Point(179, 134)
        Me.Text仕様２金物５.Name = "Text仕様２金物５"
        Me.Text仕様２金物５.Size = New System.Drawing.Size(347, 19)
        Me.Text仕様２金物５.TabIndex = 22
        Me.Text仕様２金物５.Tag = "85"
        '
        'Text仕様２金物４
        '
        Me.Text仕様２金物４.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様２金物４.Location = New System.Drawing.Point(179, 109)
        Me.Text仕様２金物４.Name = "Text仕様２金物４"

    End Sub

End Class
