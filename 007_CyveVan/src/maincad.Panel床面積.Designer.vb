Partial Class maincad
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart12()
        '
        'Radio地域係数10
        '
        Me.Radio地域係数10.Size = New System.Drawing.Size(35, 20)
        Me.Radio地域係数10.TabIndex = 8
        Me.Radio地域係数10.TabStop = True
        Me.Radio地域係数10.Text = "1.0"
        Me.Radio地域係数10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio地域係数10.UseVisualStyleBackColor = True
        '
        'Radio地域係数12
        '
        Me.Radio地域係数12.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio地域係数12.Location = New System.Drawing.Point(10, 21)
        Me.Radio地域係数12.Name = "Radio地域係数12"
        Me.Radio地域係数12.Size = New System.Drawing.Size(35, 20)
        Me.Radio地域係数12.TabIndex = 7
        Me.Radio地域係数12.TabStop = True
        Me.Radio地域係数12.Text = "1.2"
        Me.Radio地域係数12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio地域係数12.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.AutoScroll = True
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage3.Controls.Add(Me.Panel床面積)
        Me.TabPage3.Location = New System.Drawing.Point(4, 21)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(842, 689)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "床面積内訳"
        '
        'Panel床面積
        '
        Me.Panel床面積.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel床面積.Controls.Add(Me.Group壁率比面積)
        Me.Panel床面積.Controls.Add(Me.GroupBox49)
        Me.Panel床面積.Location = New System.Drawing.Point(0, 0)
        Me.Panel床面積.Name = "Panel床面積"
        Me.Panel床面積.Size = New System.Drawing.Size(800, 730)
        Me.Panel床面積.TabIndex = 2
        '
        'Group壁率比面積
        '
        Me.Group壁率比面積.BackColor = System.Drawing.SystemColors.Control
        Me.Group壁率比面積.Controls.Add(Me.CheckＤＦ壁率比面積)
        Me.Group壁率比面積.Controls.Add(Me.ButtonＤＦ壁率比面積元)
        Me.Group壁率比面積.Controls.Add(Me.Group壁率比面積３階)
        Me.Group壁率比面積.Controls.Add(Me.Group壁率比面積２階)
        Me.Group壁率比面積.Controls.Add(Me.Group壁率比面積１階)
        Me.Group壁率比面積.Location = New System.Drawing.Point(10, 495)
        Me.Group壁率比面積.Name = "Group壁率比面積"
        Me.Group壁率比面積.Size = New System.Drawing.Size(787, 208)
        Me.Group壁率比面積.TabIndex = 1
        Me.Group壁率比面積.TabStop = False
        Me.Group壁率比面積.Text = "壁率比用1/4床面積（バルコニー・小屋裏物置含む）"
        '
        'Group壁率比面積３階
        '
        Me.Group壁率比面積３階.Controls.Add(Me.Label３階壁率面積右)
        Me.Group壁率比面積３階.Controls.Add(Me.Label３階壁率面積左)
        Me.Group壁率比面積３階.Controls.Add(Me.Label82)
        Me.Group壁率比面積３階.Controls.Add(Me.Label85)
        Me.Group壁率比面積３階.Controls.Add(Me.Numeric３階壁率面積右)
        Me.Group壁率比面積３階.Controls.Add(Me.Numeric３階壁率面積左)
        Me.Group壁率比面積３階.Controls.Add(Me.Label３階壁率面積下)
        Me.Group壁率比面積３階.Controls.Add(Me.Label３階壁率面積上)
        Me.Group壁率比面積３階.Controls.Add(Me.Label100)
        Me.Group壁率比面積３階.Controls.Add(Me.Label109)
        Me.Group壁率比面積３階.Controls.Add(Me.Numeric３階壁率面積下)
        Me.Group壁率比面積３階.Controls.Add(Me.Numeric３階壁率面積上)
        Me.Group壁率比面積３階.Location = New System.Drawing.Point(6, 111)
        Me.Group壁率比面積３階.Name = "Group壁率比面積３階"
        Me.Group壁率比面積３階.Size = New System.Drawing.Size(384, 84)
        Me.Group壁率比面積３階.TabIndex = 2
        Me.Group壁率比面積３階.TabStop = False
        Me.Group壁率比面積３階.Text = "３階"
        '
        'Label３階壁率面積右
        '
        Me.Label３階壁率面積右.BackColor = System.Drawing.SystemColors.Control
        Me.Label３階壁率面積右.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label３階壁率面積右.Location = New System.Drawing.Point(301, 52)
        Me.Label３階壁率面積右.Name = "Label３階壁率面積右"
        Me.Label３階壁率面積右.Size = New System.Drawing.Size(74, 19)
        Me.Label３階壁率面積右.TabIndex = 39
        Me.Label３階壁率面積右.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label３階壁率面積左
        '
        Me.Label３階壁率面積左.BackColor = System.Drawing.SystemColors.Control
        Me.Label３階壁率面積左.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label３階壁率面積左.Location = New System.Drawing.Point(301, 22)
        Me.Label３階壁率面積左.Name = "Label３階壁率面積左"
        Me.Label３階壁率面積左.Size = New System.Drawing.Size(74, 19)
        Me.Label３階壁率面積左.TabIndex = 38
        Me.Label３階壁率面積左.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.BackColor = System.Drawing.SystemColors.Control
        Me.Label82.Location = New System.Drawing.Point(200, 53)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(17, 12)
        Me.Label82.TabIndex = 37
        Me.Label82.Text = "右"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.BackColor = System.Drawing.SystemColors.Control
        Me.Label85.Location = New System.Drawing.Point(200, 23)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(17, 12)
        Me.Label85.TabIndex = 36
        Me.Label85.Text = "左"
        '
        'Numeric３階壁率面積右
        '
        Me.Numeric３階壁率面積右.DecimalPlaces = 2
        Me.Numeric３階壁率面積右.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric３階壁率面積右.Location = New System.Drawing.Point(223, 52)
        Me.Numeric３階壁率面積右.Name = "Numeric３階壁率面積右"
        Me.Numeric３階壁率面積右.ReadOnly = True
        Me.Numeric３階壁率面積右.Size = New System.Drawing.Size(70, 19)
        Me.Numeric３階壁率面積右.TabIndex = 35
        Me.Numeric３階壁率面積右.Tag = "12"
        Me.Numeric３階壁率面積右.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric３階壁率面積左
        '
        Me.Numeric３階壁率面積左.DecimalPlaces = 2
        Me.Numeric３階壁率面積左.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric３階壁率面積左.Location = New System.Drawing.Point(223, 22)
        Me.Numeric３階壁率面積左.Name = "Numeric３階壁率面積左"
        Me.Numeric３階壁率面積左.ReadOnly = True
        Me.Numeric３階壁率面積左.Size = New System.Drawing.Size(70, 19)
        Me.Numeric３階壁率面積左.TabIndex = 34
        Me.Numeric３階壁率面積左.Tag = "11"
        Me.Numeric３階壁率面積左.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label３階壁率面積下
        '
        Me.Label３階壁率面積下.BackColor = System.Drawing.SystemColors.Control
        Me.Label３階壁率面積下.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label３階壁率面積下.Location = New System.Drawing.Point(111, 52)
        Me.Label３階壁率面積下.Name = "Label３階壁率面積下"
        Me.Label３階壁率面積下.Size = New System.Drawing.Size(74, 19)
        Me.Label３階壁率面積下.TabIndex = 33
        Me.Label３階壁率面積下.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label３階壁率面積上
        '
        Me.Label３階壁率面積上.BackColor = System.Drawing.SystemColors.Control
        Me.Label３階壁率面積上.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label３階壁率面積上.Location = New System.Drawing.Point(111, 22)
        Me.Label３階壁率面積上.Name = "Label３階壁率面積上"
        Me.Label３階壁率面積上.Size = New System.Drawing.Size(74, 19)
        Me.Label３階壁率面積上.TabIndex = 32
        Me.Label３階壁率面積上.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.BackColor = System.Drawing.SystemColors.Control
        Me.Label100.Location = New System.Drawing.Point(10, 53)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(17, 12)
        Me.Label100.TabIndex = 31
        Me.Label100.Text = "下"
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.BackColor = System.Drawing.SystemColors.Control
        Me.Label109.Location = New System.Drawing.Point(10, 23)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(17, 12)
        Me.Label109.TabIndex = 30
        Me.Label109.Text = "上"
        '
        'Numeric３階壁率面積下
        '
        Me.Numeric３階壁率面積下.DecimalPlaces = 2
        Me.Numeric３階壁率面積下.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric３階壁率面積下.Location = New System.Drawing.Point(33, 52)
        Me.Numeric３階壁率面積下.Name = "Numeric３階壁率面積下"
        Me.Numeric３階壁率面積下.ReadOnly = True
        Me.Numeric３階壁率面積下.Size = New System.Drawing.Size(70, 19)
        Me.Numeric３階壁率面積下.TabIndex = 29
        Me.Numeric３階壁率面積下.Tag = "10"
        Me.Numeric３階壁率面積下.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric３階壁率面積上
        '
        Me.Numeric３階壁率面積上.DecimalPlaces = 2
        Me.Numeric３階壁率面積上.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric３階壁率面積上.Location = New System.Drawing.Point(33, 22)
        Me.Numeric３階壁率面積上.Name = "Numeric３階壁率面積上"
        Me.Numeric３階壁率面積上.ReadOnly = True
        Me.Numeric３階壁率面積上.Size = New System.Drawing.Size(70, 19)
        Me.Numeric３階壁率面積上.TabIndex = 28
        Me.Numeric３階壁率面積上.Tag = "9"
        Me.Numeric３階壁率面積上.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Group壁率比面積２階
        '
        Me.Group壁率比面積２階.Controls.Add(Me.Label２階壁率面積右)
        Me.Group壁率比面積２階.Controls.Add(Me.Label２階壁率面積左)
        Me.Group壁率比面積２階.Controls.Add(Me.Label34)
        Me.Group壁率比面積２階.Controls.Add(Me.Label35)
        Me.Group壁率比面積２階.Controls.Add(Me.Numeric２階壁率面積右)
        Me.Group壁率比面積２階.Controls.Add(Me.Numeric２階壁率面積左)
        Me.Group壁率比面積２階.Controls.Add(Me.Label２階壁率面積下)
        Me.Group壁率比面積２階.Controls.Add(Me.Label２階壁率面積上)
        Me.Group壁率比面積２階.Controls.Add(Me.Label66)
        Me.Group壁率比面積２階.Controls.Add(Me.Label77)
        Me.Group壁率比面積２階.Controls.Add(Me.Numeric２階壁率面積下)
        Me.Group壁率比面積２階.Controls.Add(Me.Numeric２階壁率面積上)
        Me.Group壁率比面積２階.Location = New System.Drawing.Point(396, 21)
        Me.Group壁率比面積２階.Name = "Group壁率比面積２階"
        Me.Group壁率比面積２階.Size = New System.Drawing.Size(384, 84)
        Me.Group壁率比面積２階.TabIndex = 1
        Me.Group壁率比面積２階.TabStop = False
        Me.Group壁率比面積２階.Text = "２階"
        '
        'Label２階壁率面積右
        '
        Me.Label２階壁率面積右.BackColor = System.Drawing.SystemColors.Control
        Me.Label２階壁率面積右.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label２階壁率面積右.Location = New System.Drawing.Point(301, 52)
        Me.Label２階壁率面積右.Name = "Label２階壁率面積右"
        Me.Label２階壁率面積右.Size = New System.Drawing.Size(74, 19)
        Me.Label２階壁率面積右.TabIndex = 39
        Me.Label２階壁率面積右.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label２階壁率面積左
        '
        Me.Label２階壁率面積左.BackColor = System.Drawing.SystemColors.Control
        Me.Label２階壁率面積左.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label２階壁率面積左.Location = New System.Drawing.Point(301, 22)
        Me.Label２階壁率面積左.Name = "Label２階壁率面積左"
        Me.Label２階壁率面積左.Size = New System.Drawing.Size(74, 19)
        Me.Label２階壁率面積左.TabIndex = 38
        Me.Label２階壁率面積左.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.SystemColors.Control
        Me.Label34.Location = New System.Drawing.Point(200, 53)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(17, 12)
        Me.Label34.TabIndex = 37
        Me.Label34.Text = "右"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.SystemColors.Control
        Me.Label35.Location = New System.Drawing.Point(200, 23)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(17, 12)
        Me.Label35.TabIndex = 36
        Me.Label35.Text = "左"
        '
        'Numeric２階壁率面積右
        '
        Me.Numeric２階壁率面積右.DecimalPlaces = 2
        Me.Numeric２階壁率面積右.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric２階壁率面積右.Location = New System.Drawing.Point(223, 52)
        Me.Numeric２階壁率面積右.Name = "Numeric２階壁率面積右"
        Me.Numeric２階壁率面積右.ReadOnly = True
        Me.Numeric２階壁率面積右.Size = New System.Drawing.Size(70, 19)
        Me.Numeric２階壁率面積右.TabIndex = 35
        Me.Numeric２階壁率面積右.Tag = "8"
        Me.Numeric２階壁率面積右.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric２階壁率面積左
        '
        Me.Numeric２階壁率面積左.DecimalPlaces = 2
        Me.Numeric２階壁率面積左.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric２階壁率面積左.Location = New System.Drawing.Point(223, 22)
        Me.Numeric２階壁率面積左.Name = "Numeric２階壁率面積左"
        Me.Numeric２階壁率面積左.ReadOnly = True
        Me.Numeric２階壁率面積左.Size = New System.Drawing.Size(70, 19)
        Me.Numeric２階壁率面積左.TabIndex = 34
        Me.Numeric２階壁率面積左.Tag = "7"
        Me.Numeric２階壁率面積左.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label２階壁率面積下
        '
        Me.Label２階壁率面積下.BackColor = System.Drawing.SystemColors.Control
        Me.Label２階壁率面積下.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label２階壁率面積下.Location = New System.Drawing.Point(111, 52)
        Me.Label２階壁率面積下.Name = "Label２階壁率面積下"
        Me.Label２階壁率面積下.Size = New System.Drawing.Size(74, 19)
        Me.Label２階壁率面積下.TabIndex = 33
        Me.Label２階壁率面積下.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label２階壁率面積上
        '
        Me.Label２階壁率面積上.BackColor = System.Drawing.SystemColors.Control
        Me.Label２階壁率面積上.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label２階壁率面積上.Location = New System.Drawing.Point(111, 22)
        Me.Label２階壁率面積上.Name = "Label２階壁率面積上"
        Me.Label２階壁率面積上.Size = New System.Drawing.Size(74, 19)
        Me.Label２階壁率面積上.TabIndex = 32
        Me.Label２階壁率面積上.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.SystemColors.Control
        Me.Label66.Location = New System.Drawing.Point(10, 53)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(17, 12)
        Me.Label66.TabIndex = 31
        Me.Label66.Text = "下"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.BackColor = System.Drawing.SystemColors.Control
        Me.Label77.Location = New System.Drawing.Point(10, 23)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(17, 12)
        Me.Label77.TabIndex = 30
        Me.Label77.Text = "上"
        '
        'Numeric２階壁率面積下
        '
        Me.Numeric２階壁率面積下.DecimalPlaces = 2
        Me.Numeric２階壁率面積下.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric２階壁率面積下.Location = New System.Drawing.Point(33, 52)
        Me.Numeric２階壁率面積下.Name = "Numeric２階壁率面積下"
        Me.Numeric２階壁率面積下.ReadOnly = True
        Me.Numeric２階壁率面積下.Size = New System.Drawing.Size(70, 19)
        Me.Numeric２階壁率面積下.TabIndex = 29
        Me.Numeric２階壁率面積下.Tag = "6"
        Me.Numeric２階壁率面積下.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric２階壁率面積上
        '
        Me.Numeric２階壁率面積上.DecimalPlaces = 2
        Me.Numeric２階壁率面積上.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric２階壁率面積上.Location = New System.Drawing.Point(33, 22)
        Me.Numeric２階壁率面積上.Name = "Numeric２階壁率面積上"
        Me.Numeric２階壁率面積上.ReadOnly = True
        Me.Numeric２階壁率面積上.Size = New System.Drawing.Size(70, 19)
        Me.Numeric２階壁率面積上.TabIndex = 28
        Me.Numeric２階壁率面積上.Tag = "5"
        Me.Numeric２階壁率面積上.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Group壁率比面積１階
        '
        Me.Group壁率比面積１階.Controls.Add(Me.Label１階壁率面積右)
        Me.Group壁率比面積１階.Controls.Add(Me.Label１階壁率面積左)
        Me.Group壁率比面積１階.Controls.Add(Me.Label26)
        Me.Group壁率比面積１階.Controls.Add(Me.Label27)
        Me.Group壁率比面積１階.Controls.Add(Me.Numeric１階壁率面積右)
        Me.Group壁率比面積１階.Controls.Add(Me.Numeric１階壁率面積左)
        Me.Group壁率比面積１階.Controls.Add(Me.Label１階壁率面積下)
        Me.Group壁率比面積１階.Controls.Add(Me.Label１階壁率面積上)
        Me.Group壁率比面積１階.Controls.Add(Me.Label19)
        Me.Group壁率比面積１階.Controls.Add(Me.Label23)
        Me.Group壁率比面積１階.Controls.Add(Me.Numeric１階壁率面積下)
        Me.Group壁率比面積１階.Controls.Add(Me.Numeric１階壁率面積上)
        Me.Group壁率比面積１階.Location = New System.Drawing.Point(6, 21)
        Me.Group壁率比面積１階.Name = "Group壁率比面積１階"
        Me.Group壁率比面積１階.Size = New System.Drawing.Size(384, 84)
        Me.Group壁率比面積１階.TabIndex = 0
        Me.Group壁率比面積１階.TabStop = False
        Me.Group壁率比面積１階.Text = "１階"
        '
        'Label１階壁率面積右
        '
        Me.Label１階壁率面積右.BackColor = System.Drawing.SystemColors.Control
        Me.Label１階壁率面積右.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label１階壁率面積右.Location = New System.Drawing.Point(301, 52)
        Me.Label１階壁率面積右.Name = "Label１階壁率面積右"
        Me.Label１階壁率面積右.Size = New System.Drawing.Size(74, 19)
        Me.Label１階壁率面積右.TabIndex = 39
        Me.Label１階壁率面積右.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label１階壁率面積左
        '
        Me.Label１階壁率面積左.BackColor = System.Drawing.SystemColors.Control
        Me.Label１階壁率面積左.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label１階壁率面積左.Location = New System.Drawing.Point(301, 22)
        Me.Label１階壁率面積左.Name = "Label１階壁率面積左"
        Me.Label１階壁率面積左.Size = New System.Drawing.Size(74, 19)
        Me.Label１階壁率面積左.TabIndex = 38
        Me.Label１階壁率面積左.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Location = New System.Drawing.Point(200, 53)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(17, 12)
        Me.Label26.TabIndex = 37
        Me.Label26.Text = "右"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Location = New System.Drawing.Point(200, 23)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(17, 12)
        Me.Label27.TabIndex = 36
        Me.Label27.Text = "左"
        '
        'Numeric１階壁率面積右
        '
        Me.Numeric１階壁率面積右.DecimalPlaces = 2
        Me.Numeric１階壁率面積右.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric１階壁率面積右.Location = New System.Drawing.Point(223, 52)
        Me.Numeric１階壁率面積右.Name = "Numeric１階壁率面積右"
        Me.Numeric１階壁率面積右.ReadOnly = True
        Me.Numeric１階壁率面積右.Size = New System.Drawing.Size(70, 19)
        Me.Numeric１階壁率面積右.TabIndex = 35
        Me.Numeric１階壁率面積右.Tag = "4"
        Me.Numeric１階壁率面積右.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric１階壁率面積左
        '
        Me.Numeric１階壁率面積左.DecimalPlaces = 2
        Me.Numeric１階壁率面積左.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric１階壁率面積左.Location = New System.Drawing.Point(223, 22)
        Me.Numeric１階壁率面積左.Name = "Numeric１階壁率面積左"
        Me.Numeric１階壁率面積左.ReadOnly = True
        Me.Numeric１階壁率面積左.Size = New System.Drawing.Size(70, 19)
        Me.Numeric１階壁率面積左.TabIndex = 34
        Me.Numeric１階壁率面積左.Tag = "3"
        Me.Numeric１階壁率面積左.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label１階壁率面積下
        '
        Me.Label１階壁率面積下.BackColor = System.Drawing.SystemColors.Control
        Me.Label１階壁率面積下.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label１階壁率面積下.Location = New System.Drawing.Point(111, 52)
        Me.Label１階壁率面積下.Name = "Label１階壁率面積下"
        Me.Label１階壁率面積下.Size = New System.Drawing.Size(74, 19)
        Me.Label１階壁率面積下.TabIndex = 33
        Me.Label１階壁率面積下.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label１階壁率面積上
        '
        Me.Label１階壁率面積上.BackColor = System.Drawing.SystemColors.Control
        Me.Label１階壁率面積上.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label１階壁率面積上.Location = New System.Drawing.Point(111, 22)
        Me.Label１階壁率面積上.Name = "Label１階壁率面積上"
        Me.Label１階壁率面積上.Size = New System.Drawing.Size(74, 19)
        Me.Label１階壁率面積上.TabIndex = 32
        Me.Label１階壁率面積上.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Location = New System.Drawing.Point(10, 53)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(17, 12)
        Me.Label19.TabIndex = 31
        Me.Label19.Text = "下"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Location = New System.Drawing.Point(10, 23)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(17, 12)
        Me.Label23.TabIndex = 30
        Me.Label23.Text = "上"
        '
        'Numeric１階壁率面積下
        '
        Me.Numeric１階壁率面積下.BackColor = System.Drawing.SystemColors.Control
        Me.Numeric１階壁率面積下.DecimalPlaces = 2
        Me.Numeric１階壁率面積下.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric１階壁率面積下.Location = New System.Drawing.Point(33, 52)
        Me.Numeric１階壁率面積下.Name = "Numeric１階壁率面積下"
        Me.Numeric１階壁率面積下.ReadOnly = True
        Me.Numeric１階壁率面積下.Size = New System.Drawing.Size(70, 19)
        Me.Numeric１階壁率面積下.TabIndex = 29
        Me.Numeric１階壁率面積下.Tag = "2"
        Me.Numeric１階壁率面積下.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric１階壁率面積上
        '
        Me.Numeric１階壁率面積上.BackColor = System.Drawing.SystemColors.Control
        Me.Numeric１階壁率面積上.DecimalPlaces = 2
        Me.Numeric１階壁率面積上.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric１階壁率面積上.Location = New System.Drawing.Point(33, 22)
        Me.Numeric１階壁率面積上.Name = "Numeric１階壁率面積上"
        Me.Numeric１階壁率面積上.ReadOnly = True
        Me.Numeric１階壁率面積上.Size = New System.Drawing.Size(70, 19)
        Me.Numeric１階壁率面積上.TabIndex = 28
        Me.Numeric１階壁率面積上.Tag = "1"
        Me.Numeric１階壁率面積上.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox49
        '
        Me.GroupBox49.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox49.Controls.Add(Me.CheckＤＦ床面積)
        Me.GroupBox49.Controls.Add(Me.Label算定方法５)
        Me.GroupBox49.Controls.Add(Me.Label算定方法４)
        Me.GroupBox49.Controls.Add(Me.Label算定方法３)
        Me.GroupBox49.Controls.Add(Me.Label算定方法２)
        Me.GroupBox49.Controls.Add(Me.Label算定方法１)
        Me.GroupBox49.Controls.Add(Me.ButtonＤＦ元)
        Me.GroupBox49.Controls.Add(Me.Check考慮無床面有)
        Me.GroupBox49.Controls.Add(Me.Label120)
        Me.GroupBox49.Controls.Add(Me.Label119)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ３階申請床)
        Me.GroupBox49.Controls.Add(Me.Label117)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ３階考無床)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ３階吹抜)
        Me.GroupBox49.Controls.Add(Me.Label114)
        Me.GroupBox49.Controls.Add(Me.Label113)
        Me.GroupBox49.Controls.Add(Me.Label112)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ３階小屋裏)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ３階床面積)
        Me.GroupBox49.Controls.Add(Me.Label３階申請床)
        Me.GroupBox49.Controls.Add(Me.Label108)
        Me.GroupBox49.Controls.Add(Me.Label107)
        Me.GroupBox49.Controls.Add(Me.Label106)
        Me.GroupBox49.Controls.Add(Me.Label105)
        Me.GroupBox49.Controls.Add(Me.Numeric３階考無床)
        Me.GroupBox49.Controls.Add(Me.Numeric３階吹抜)
        Me.GroupBox49.Controls.Add(Me.Numeric３階小屋裏)
        Me.GroupBox49.Controls.Add(Me.Numeric３階床面積)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ２階申請床)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ２階考無置換床)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ２階考無床)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ２階吹抜)
        Me.GroupBox49.Controls.Add(Me.Label96)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ２階ＯＨ)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ２階ＢＡＬ)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ２階小屋裏)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ２階床面積)
        Me.GroupBox49.Controls.Add(Me.Label２階申請床)
        Me.GroupBox49.Controls.Add(Me.Label90)
        Me.GroupBox49.Controls.Add(Me.Numeric２階考無置換床)
        Me.GroupBox49.Controls.Add(Me.Numeric２階考無床)
        Me.GroupBox49.Controls.Add(Me.Numeric２階吹抜)
        Me.GroupBox49.Controls.Add(Me.Numeric２階ＯＨ)
        Me.GroupBox49.Controls.Add(Me.Numeric２階ＢＡＬ)
        Me.GroupBox49.Controls.Add(Me.Numeric２階小屋裏)
        Me.GroupBox49.Controls.Add(Me.Numeric２階床面積)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ１階申請床)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ１階考無置換床)
        Me.GroupBox49.Controls.Add(Me.Label87)
        Me.GroupBox49.Controls.Add(Me.Label86)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ１階ポーチ)
        Me.GroupBox49.Controls.Add(Me.Label84)
        Me.GroupBox49.Controls.Add(Me.Label83)
        Me.GroupBox49.Controls.Add(Me.Label１階申請床)
        Me.GroupBox49.Controls.Add(Me.Label81)
        Me.GroupBox49.Controls.Add(Me.Label80)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ１階ＢＡＬ)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ１階ＯＨ)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ１階小屋裏)
        Me.GroupBox49.Controls.Add(Me.Label76)
        Me.GroupBox49.Controls.Add(Me.Label75)
        Me.GroupBox49.Controls.Add(Me.Label74)
        Me.GroupBox49.Controls.Add(Me.Label73)
        Me.GroupBox49.Controls.Add(Me.Label72)
        Me.GroupBox49.Controls.Add(Me.Label71)
        Me.GroupBox49.Controls.Add(Me.Label70)
        Me.GroupBox49.Controls.Add(Me.Label69)
        Me.GroupBox49.Controls.Add(Me.Label68)
        Me.GroupBox49.Controls.Add(Me.Label67)
        Me.GroupBox49.Controls.Add(Me.LabelＤＦ１階床面積)
        Me.GroupBox49.Controls.Add(Me.Numeric１階考無置換床)
        Me.GroupBox49.Controls.Add(Me.Numeric１階ポーチ)
        Me.GroupBox49.Controls.Add(Me.Numeric１階ＯＨ)
        Me.GroupBox49.Controls.Add(Me.Numeric１階ＢＡＬ)
        Me.GroupBox49.Controls.Add(Me.Numeric１階小屋裏)
        Me.GroupBox49.Controls.Add(Me.Numeric１階床面積)
        Me.GroupBox49.ForeColor = System.Drawing.Color.Black
        Me.GroupBox49.Location = New System.Drawing.Point(10, 6)
        Me.GroupBox49.Name = "GroupBox49"
        Me.GroupBox49.Size = New System.Drawing.Size(787, 483)
        Me.GroupBox49.TabIndex = 0
        Me.GroupBox49.TabStop = False
        '
        'Label算定方法５
        '
        Me.Label算定方法５.AutoSize = True
        Me.Label算定方法５.BackColor = System.Drawing.SystemColors.Control
        Me.Label算定方法５.Location = New System.Drawing.Point(45, 463)
        Me.Label算定方法５.Name = "Label算定方法５"
        Me.Label算定方法５.Size = New System.Drawing.Size(101, 12)
        Me.Label算定方法５.TabIndex = 77
        Me.Label算定方法５.Text = "考慮無置換床面積"
        '
        'Label算定方法４
        '
        Me.Label算定方法４.AutoSize = True
        Me.Label算定方法４.BackColor = System.Drawing.SystemColors.Control
        Me.Label算定方法４.Location = New System.Drawing.Point(45, 446)
        Me.Label算定方法４.Name = "Label算定方法４"
        Me.Label算定方法４.Size = New System.Drawing.Size(101, 12)
        Me.Label算定方法４.TabIndex = 76
        Me.Label算定方法４.Text = "考慮無置換床面積"
        '
        'Label算定方法３
        '
        Me.Label算定方法３.AutoSize = True
        Me.Label算定方法３.BackColor = System.Drawing.SystemColors.Control
        Me.Label算定方法３.Location = New System.Drawing.Point(45, 429)
        Me.Label算定方法３.Name = "Label算定方法３"
        Me.Label算定方法３.Size = New System.Drawing.Size(101, 12)
        Me.Label算定方法３.TabIndex = 75
        Me.Label算定方法３.Text = "考慮無置換床面積"
        '
        'Label算定方法２
        '
        Me.Label算定方法２.AutoSize = True
        Me.Label算定方法２.BackColor = System.Drawing.SystemColors.Control
        Me.Label算定方法２.Location = New System.Drawing.Point(45, 412)
        Me.Label算定方法２.Name = "Label算定方法２"
        Me.Label算定方法２.Size = New System.Drawing.Size(101, 12)
        Me.Label算定方法２.TabIndex = 74
        Me.Label算定方法２.Text = "考慮無置換床面積"
        '
        'Label算定方法１
        '
        Me.Label算定方法１.AutoSize = True
        Me.Label算定方法１.BackColor = System.Drawing.SystemColors.Control
        Me.Label算定方法１.Location = New System.Drawing.Point(45, 395)
        Me.Label算定方法１.Name = "Label算定方法１"
        Me.Label算定方法１.Size = New System.Drawing.Size(101, 12)
        Me.Label算定方法１.TabIndex = 73
        Me.Label算定方法１.Text = "考慮無置換床面積"
        '
        'Check考慮無床面有
        '
        Me.Check考慮無床面有.AutoSize = True
        Me.Check考慮無床面有.BackColor = System.Drawing.SystemColors.Control
        Me.Check考慮無床面有.Location = New System.Drawing.Point(565, 11)
        Me.Check考慮無床面有.Name = "Check考慮無床面有"
        Me.Check考慮無床面有.Size = New System.Drawing.Size(216, 16)
        Me.Check考慮無床面有.TabIndex = 70
        Me.Check考慮無床面有.Text = "考慮無床面積がある場合の計算方法"
        Me.Check考慮無床面有.UseVisualStyleBackColor = False
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.BackColor = System.Drawing.SystemColors.Control
        Me.Label120.Location = New System.Drawing.Point(546, 40)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(65, 12)
        Me.Label120.TabIndex = 69
        Me.Label120.Text = "３　階　㎡"
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.BackColor = System.Drawing.SystemColors.Control
        Me.Label119.Location = New System.Drawing.Point(351, 40)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(65, 12)
        Me.Label119.TabIndex = 68
        Me.Label119.Text = "２　階　㎡"
        '
        'LabelＤＦ３階申請床
        '
        Me.LabelＤＦ３階申請床.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ３階申請床.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ３階申請床.Location = New System.Drawing.Point(624, 301)
        Me.LabelＤＦ３階申請床.Name = "LabelＤＦ３階申請床"
        Me.LabelＤＦ３階申請床.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ３階申請床.TabIndex = 67
        Me.LabelＤＦ３階申請床.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label117
        '
        Me.Label117.BackColor = System.Drawing.SystemColors.Control
        Me.Label117.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label117.Location = New System.Drawing.Point(624, 271)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(84, 19)
        Me.Label117.TabIndex = 66
        Me.Label117.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＤＦ３階考無床
        '
        Me.LabelＤＦ３階考無床.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ３階考無床.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ３階考無床.Location = New System.Drawing.Point(624, 241)
        Me.LabelＤＦ３階考無床.Name = "LabelＤＦ３階考無床"
        Me.LabelＤＦ３階考無床.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ３階考無床.TabIndex = 65
        Me.LabelＤＦ３階考無床.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＤＦ３階吹抜
        '
        Me.LabelＤＦ３階吹抜.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ３階吹抜.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ３階吹抜.Location = New System.Drawing.Point(624, 211)
        Me.LabelＤＦ３階吹抜.Name = "LabelＤＦ３階吹抜"
        Me.LabelＤＦ３階吹抜.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ３階吹抜.TabIndex = 64
        Me.LabelＤＦ３階吹抜.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label114
        '
        Me.Label114.BackColor = System.Drawing.SystemColors.Control
        Me.Label114.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label114.Location = New System.Drawing.Point(624, 181)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(84, 19)
        Me.Label114.TabIndex = 63
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label113
        '
        Me.Label113.BackColor = System.Drawing.SystemColors.Control
        Me.Label113.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label113.Location = New System.Drawing.Point(624, 151)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(84, 19)
        Me.Label113.TabIndex = 62
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label112
        '
        Me.Label112.BackColor = System.Drawing.SystemColors.Control
        Me.Label112.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label112.Location = New System.Drawing.Point(624, 121)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(84, 19)
        Me.Label112.TabIndex = 61
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＤＦ３階小屋裏
        '
        Me.LabelＤＦ３階小屋裏.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ３階小屋裏.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ３階小屋裏.Location = New System.Drawing.Point(624, 91)
        Me.LabelＤＦ３階小屋裏.Name = "LabelＤＦ３階小屋裏"
        Me.LabelＤＦ３階小屋裏.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ３階小屋裏.TabIndex = 60
        Me.LabelＤＦ３階小屋裏.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＤＦ３階床面積
        '
        Me.LabelＤＦ３階床面積.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ３階床面積.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ３階床面積.Location = New System.Drawing.Point(624, 61)
        Me.LabelＤＦ３階床面積.Name = "LabelＤＦ３階床面積"
        Me.LabelＤＦ３階床面積.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ３階床面積.TabIndex = 59
        Me.LabelＤＦ３階床面積.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label３階申請床
        '
        Me.Label３階申請床.BackColor = System.Drawing.SystemColors.Control
        Me.Label３階申請床.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label３階申請床.Location = New System.Drawing.Point(546, 301)
        Me.Label３階申請床.Name = "Label３階申請床"
        Me.Label３階申請床.Size = New System.Drawing.Size(57, 19)
        Me.Label３階申請床.TabIndex = 58
        Me.Label３階申請床.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label108
        '
        Me.Label108.BackColor = System.Drawing.SystemColors.Control
        Me.Label108.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label108.Location = New System.Drawing.Point(546, 271)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(57, 19)
        Me.Label108.TabIndex = 57
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label107
        '
        Me.Label107.BackColor = System.Drawing.SystemColors.Control
        Me.Label107.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label107.Location = New System.Drawing.Point(546, 181)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(57, 19)
        Me.Label107.TabIndex = 56
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label106
        '
        Me.Label106.BackColor = System.Drawing.SystemColors.Control
        Me.Label106.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label106.Location = New System.Drawing.Point(546, 151)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(57, 19)
        Me.Label106.TabIndex = 55
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label105
        '
        Me.Label105.BackColor = System.Drawing.SystemColors.Control
        Me.Label105.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label105.Location = New System.Drawing.Point(546, 121)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(57, 19)
        Me.Label105.TabIndex = 54
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Numeric３階考無床
        '
        Me.Numeric３階考無床.DecimalPlaces = 2
        Me.Numeric３階考無床.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric３階考無床.Location = New System.Drawing.Point(546, 241)
        Me.Numeric３階考無床.Name = "Numeric３階考無床"
        Me.Numeric３階考無床.ReadOnly = True
        Me.Numeric３階考無床.Size = New System.Drawing.Size(70, 19)
        Me.Numeric３階考無床.TabIndex = 53
        Me.Numeric３階考無床.Tag = "16"
        Me.Numeric３階考無床.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric３階吹抜
        '
        Me.Numeric３階吹抜.DecimalPlaces = 2
        Me.Numeric３階吹抜.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric３階吹抜.Location = New System.Drawing.Point(546, 211)
        Me.Numeric３階吹抜.Name = "Numeric３階吹抜"
        Me.Numeric３階吹抜.ReadOnly = True
        Me.Numeric３階吹抜.Size = New System.Drawing.Size(70, 19)
        Me.Numeric３階吹抜.TabIndex = 52
        Me.Numeric３階吹抜.Tag = "15"
        Me.Numeric３階吹抜.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric３階小屋裏
        '
        Me.Numeric３階小屋裏.DecimalPlaces = 2
        Me.Numeric３階小屋裏.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric３階小屋裏.Location = New System.Drawing.Point(546, 91)
        Me.Numeric３階小屋裏.Name = "Numeric３階小屋裏"
        Me.Numeric３階小屋裏.ReadOnly = True
        Me.Numeric３階小屋裏.Size = New System.Drawing.Size(70, 19)
        Me.Numeric３階小屋裏.TabIndex = 51
        Me.Numeric３階小屋裏.Tag = "14"
        Me.Numeric３階小屋裏.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Numeric３階床面積
        '
        Me.Numeric３階床面積.DecimalPlaces = 2
        Me.Numeric３階床面積.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Numeric３階床面積.Location = New System.Drawing.Point(546, 61)
        Me.Numeric３階床面積.Name = "Numeric３階床面積"
        Me.Numeric３階床面積.ReadOnly = True
        Me.Numeric３階床面積.Size = New System.Drawing.Size(70, 19)
        Me.Numeric３階床面積.TabIndex = 50
        Me.Numeric３階床面積.Tag = "13"
        Me.Numeric３階床面積.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelＤＦ２階申請床
        '
        Me.LabelＤＦ２階申請床.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ２階申請床.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ２階申請床.Location = New System.Drawing.Point(429, 301)
        Me.LabelＤＦ２階申請床.Name = "LabelＤＦ２階申請床"
        Me.LabelＤＦ２階申請床.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ２階申請床.TabIndex = 49
        Me.LabelＤＦ２階申請床.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＤＦ２階考無置換床
        '
        Me.LabelＤＦ２階考無置換床.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ２階考無置換床.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ２階考無置換床.Location = New System.Drawing.Point(429, 271)
        Me.LabelＤＦ２階考無置換床.Name = "LabelＤＦ２階考無置換床"
        Me.LabelＤＦ２階考無置換床.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ２階考無置換床.TabIndex = 48
        Me.LabelＤＦ２階考無置換床.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＤＦ２階考無床
        '
        Me.LabelＤＦ２階考無床.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ２階考無床.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ２階考無床.Location = New System.Drawing.Point(429, 241)
        Me.LabelＤＦ２階考無床.Name = "LabelＤＦ２階考無床"
        Me.LabelＤＦ２階考無床.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ２階考無床.TabIndex = 47
        Me.LabelＤＦ２階考無床.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＤＦ２階吹抜
        '
        Me.LabelＤＦ２階吹抜.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ２階吹抜.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ２階吹抜.Location = New System.Drawing.Point(429, 211)
        Me.LabelＤＦ２階吹抜.Name = "LabelＤＦ２階吹抜"
        Me.LabelＤＦ２階吹抜.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ２階吹抜.TabIndex = 46
        Me.LabelＤＦ２階吹抜.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label96
        '
        Me.Label96.BackColor = System.Drawing.SystemColors.Control
        Me.Label96.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label96.Location = New System.Drawing.Point(429, 181)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(84, 19)
        Me.Label96.TabIndex = 45
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＤＦ２階ＯＨ
        '
        Me.LabelＤＦ２階ＯＨ.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ２階ＯＨ.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ２階ＯＨ.Location = New System.Drawing.Point(429, 151)
        Me.LabelＤＦ２階ＯＨ.Name = "LabelＤＦ２階ＯＨ"
        Me.LabelＤＦ２階ＯＨ.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ２階ＯＨ.TabIndex = 44
        Me.LabelＤＦ２階ＯＨ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＤＦ２階ＢＡＬ
        '
        Me.LabelＤＦ２階ＢＡＬ.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ２階ＢＡＬ.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ２階ＢＡＬ.Location = New System.Drawing.Point(429, 121)
        Me.LabelＤＦ２階ＢＡＬ.Name = "LabelＤＦ２階ＢＡＬ"
        Me.LabelＤＦ２階ＢＡＬ.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ２階ＢＡＬ.TabIndex = 43
        Me.LabelＤＦ２階ＢＡＬ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＤＦ２階小屋裏
        '
        Me.LabelＤＦ２階小屋裏.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ２階小屋裏.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ２階小屋裏.Location = New System.Drawing.Point(429, 91)
        Me.LabelＤＦ２階小屋裏.Name = "LabelＤＦ２階小屋裏"
        Me.LabelＤＦ２階小屋裏.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ２階小屋裏.TabIndex = 42
        Me.LabelＤＦ２階小屋裏.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＤＦ２階床面積
        '
        Me.LabelＤＦ２階床面積.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＤＦ２階床面積.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＤＦ２階床面積.Location = New System.Drawing.Point(429, 61)
        Me.LabelＤＦ２階床面積.Name = "LabelＤＦ２階床面積"
        Me.LabelＤＦ２階床面積.Size = New System.Drawing.Size(84, 19)
        Me.LabelＤＦ２階床面積.TabIndex = 41
        Me.LabelＤＦ２階床面積.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label２階申請床
        '
        Me.Label２階申請床.BackColor = System.Drawing.SystemColors.Control
        Me.Label２階申請床.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label２階申請床.Location = New System.Drawing.Point(351, 301)
        Me.Label２階申請床.Name = "Label２階申請床"
        Me.Label２階申請床.Size = New System.Drawing.Size(57, 19)
        Me.Label２階申請床.TabIndex = 40
        Me.Label２階申請床.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label90
        '
        Me.Label90.BackColor = System.Drawing.SystemColors.Control
        Me.Label90.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label90.Location = New System.Drawing.Point(351, 181)
        Me.Label90.Name = "Label90"
    End Sub

End Class
