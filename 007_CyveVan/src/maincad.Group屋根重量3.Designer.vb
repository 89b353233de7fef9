Partial Class maincad
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart16()
        '
        'Text外壁仕上重量31
        '
        Me.Text外壁仕上重量31.TabIndex = 42
        Me.Text外壁仕上重量31.Tag = "241"
        Me.Text外壁仕上重量31.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text外壁長3
        '
        Me.Text外壁長3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁長3.Location = New System.Drawing.Point(211, 28)
        Me.Text外壁長3.Name = "Text外壁長3"
        Me.Text外壁長3.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁長3.TabIndex = 40
        Me.Text外壁長3.Tag = "244"
        Me.Text外壁長3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button外壁重量計算3
        '
        Me.Button外壁重量計算3.Location = New System.Drawing.Point(322, 103)
        Me.Button外壁重量計算3.Name = "Button外壁重量計算3"
        Me.Button外壁重量計算3.Size = New System.Drawing.Size(70, 25)
        Me.Button外壁重量計算3.TabIndex = 50
        Me.Button外壁重量計算3.Text = "重量計算"
        Me.Button外壁重量計算3.UseVisualStyleBackColor = True
        '
        'Text外壁重量3
        '
        Me.Text外壁重量3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text外壁重量3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁重量3.Location = New System.Drawing.Point(333, 28)
        Me.Text外壁重量3.Name = "Text外壁重量3"
        Me.Text外壁重量3.ReadOnly = True
        Me.Text外壁重量3.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁重量3.TabIndex = 47
        Me.Text外壁重量3.Tag = "246"
        Me.Text外壁重量3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.Radio外壁仕上30)
        Me.GroupBox25.Controls.Add(Me.Radio外壁仕上33)
        Me.GroupBox25.Controls.Add(Me.Radio外壁仕上32)
        Me.GroupBox25.Controls.Add(Me.Radio外壁仕上31)
        Me.GroupBox25.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(110, 96)
        Me.GroupBox25.TabIndex = 43
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "外壁荷重  kN/㎡"
        '
        'Radio外壁仕上30
        '
        Me.Radio外壁仕上30.AutoSize = True
        Me.Radio外壁仕上30.Location = New System.Drawing.Point(7, 15)
        Me.Radio外壁仕上30.Name = "Radio外壁仕上30"
        Me.Radio外壁仕上30.Size = New System.Drawing.Size(71, 16)
        Me.Radio外壁仕上30.TabIndex = 49
        Me.Radio外壁仕上30.TabStop = True
        Me.Radio外壁仕上30.Text = "指定なし"
        Me.Radio外壁仕上30.UseVisualStyleBackColor = True
        '
        'Radio外壁仕上33
        '
        Me.Radio外壁仕上33.AutoSize = True
        Me.Radio外壁仕上33.Location = New System.Drawing.Point(7, 63)
        Me.Radio外壁仕上33.Name = "Radio外壁仕上33"
        Me.Radio外壁仕上33.Size = New System.Drawing.Size(71, 28)
        Me.Radio外壁仕上33.TabIndex = 46
        Me.Radio外壁仕上33.TabStop = True
        Me.Radio外壁仕上33.Text = "非常に" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "重い外壁"
        Me.Radio外壁仕上33.UseVisualStyleBackColor = True
        '
        'Radio外壁仕上32
        '
        Me.Radio外壁仕上32.AutoSize = True
        Me.Radio外壁仕上32.Location = New System.Drawing.Point(7, 47)
        Me.Radio外壁仕上32.Name = "Radio外壁仕上32"
        Me.Radio外壁仕上32.Size = New System.Drawing.Size(71, 16)
        Me.Radio外壁仕上32.TabIndex = 45
        Me.Radio外壁仕上32.TabStop = True
        Me.Radio外壁仕上32.Text = "重い外壁"
        Me.Radio外壁仕上32.UseVisualStyleBackColor = True
        '
        'Radio外壁仕上31
        '
        Me.Radio外壁仕上31.AutoSize = True
        Me.Radio外壁仕上31.Location = New System.Drawing.Point(7, 31)
        Me.Radio外壁仕上31.Name = "Radio外壁仕上31"
        Me.Radio外壁仕上31.Size = New System.Drawing.Size(71, 16)
        Me.Radio外壁仕上31.TabIndex = 44
        Me.Radio外壁仕上31.TabStop = True
        Me.Radio外壁仕上31.Text = "軽い外壁"
        Me.Radio外壁仕上31.UseVisualStyleBackColor = True
        '
        'Label186
        '
        Me.Label186.AutoSize = True
        Me.Label186.Location = New System.Drawing.Point(335, 13)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(53, 12)
        Me.Label186.TabIndex = 39
        Me.Label186.Text = "重量(kN)"
        '
        'Label187
        '
        Me.Label187.AutoSize = True
        Me.Label187.Location = New System.Drawing.Point(272, 13)
        Me.Label187.Name = "Label187"
        Me.Label187.Size = New System.Drawing.Size(53, 12)
        Me.Label187.TabIndex = 38
        Me.Label187.Text = "面積(㎡)"
        '
        'Group屋根重量3
        '
        Me.Group屋根重量3.BackColor = System.Drawing.SystemColors.Control
        Me.Group屋根重量3.Controls.Add(Me.Label屋根重量3)
        Me.Group屋根重量3.Controls.Add(Me.Label339)
        Me.Group屋根重量3.Controls.Add(Me.GroupBox72)
        Me.Group屋根重量3.Controls.Add(Me.Label226)
        Me.Group屋根重量3.Controls.Add(Me.Label214)
        Me.Group屋根重量3.Controls.Add(Me.Text屋根積載3)
        Me.Group屋根重量3.Controls.Add(Me.Label28)
        Me.Group屋根重量3.Controls.Add(Me.GroupBox26)
        Me.Group屋根重量3.Controls.Add(Me.Label168)
        Me.Group屋根重量3.Controls.Add(Me.Text屋根採用重量3)
        Me.Group屋根重量3.Controls.Add(Me.Text屋根仕上重量31)
        Me.Group屋根重量3.Controls.Add(Me.Text屋根勾配係数3)
        Me.Group屋根重量3.Controls.Add(Me.Label169)
        Me.Group屋根重量3.Controls.Add(Me.Label170)
        Me.Group屋根重量3.Controls.Add(Me.Label171)
        Me.Group屋根重量3.Controls.Add(Me.Label172)
        Me.Group屋根重量3.Controls.Add(Me.Text屋根仕上重量33)
        Me.Group屋根重量3.Controls.Add(Me.Text屋根仕上重量32)
        Me.Group屋根重量3.Controls.Add(Me.Label173)
        Me.Group屋根重量3.Controls.Add(Me.Label174)
        Me.Group屋根重量3.Controls.Add(Me.Label175)
        Me.Group屋根重量3.Controls.Add(Me.Label176)
        Me.Group屋根重量3.Controls.Add(Me.Text軒の出係数3)
        Me.Group屋根重量3.Controls.Add(Me.Text屋根単位重量3)
        Me.Group屋根重量3.Controls.Add(Me.Button屋根単位重量計算3)
        Me.Group屋根重量3.Controls.Add(Me.Button屋根重量計算3)
        Me.Group屋根重量3.Controls.Add(Me.Button屋根面積計算3)
        Me.Group屋根重量3.Controls.Add(Me.Text屋根重量3)
        Me.Group屋根重量3.Controls.Add(Me.Text屋根面積3)
        Me.Group屋根重量3.Controls.Add(Me.GroupBox27)
        Me.Group屋根重量3.Controls.Add(Me.GroupBox28)
        Me.Group屋根重量3.Controls.Add(Me.GroupBox29)
        Me.Group屋根重量3.Controls.Add(Me.Label177)
        Me.Group屋根重量3.Controls.Add(Me.Label178)
        Me.Group屋根重量3.Location = New System.Drawing.Point(6, 1052)
        Me.Group屋根重量3.Name = "Group屋根重量3"
        Me.Group屋根重量3.Size = New System.Drawing.Size(808, 235)
        Me.Group屋根重量3.TabIndex = 15
        Me.Group屋根重量3.TabStop = False
        Me.Group屋根重量3.Text = "１階屋根重量"
        '
        'Label屋根重量3
        '
        Me.Label屋根重量3.BackColor = System.Drawing.SystemColors.Window
        Me.Label屋根重量3.Location = New System.Drawing.Point(627, 112)
        Me.Label屋根重量3.Name = "Label屋根重量3"
        Me.Label屋根重量3.Size = New System.Drawing.Size(55, 19)
        Me.Label屋根重量3.TabIndex = 77
        Me.Label屋根重量3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label339
        '
        Me.Label339.AutoSize = True
        Me.Label339.Location = New System.Drawing.Point(629, 97)
        Me.Label339.Name = "Label339"
        Me.Label339.Size = New System.Drawing.Size(77, 12)
        Me.Label339.TabIndex = 76
        Me.Label339.Text = "屋根重量(kN)"
        '
        'GroupBox72
        '
        Me.GroupBox72.Controls.Add(Me.Button太陽Ｐ面積計算3)
        Me.GroupBox72.Controls.Add(Me.Button太陽Ｐ重量計算3)
        Me.GroupBox72.Controls.Add(Me.Text太陽Ｐ面積3)
        Me.GroupBox72.Controls.Add(Me.Label328)
        Me.GroupBox72.Controls.Add(Me.Text太陽Ｐ荷重3)
        Me.GroupBox72.Controls.Add(Me.Text太陽Ｐ重量3)
        Me.GroupBox72.Controls.Add(Me.Label332)
        Me.GroupBox72.Controls.Add(Me.Label334)
        Me.GroupBox72.Location = New System.Drawing.Point(6, 183)
        Me.GroupBox72.Name = "GroupBox72"
        Me.GroupBox72.Size = New System.Drawing.Size(518, 45)
        Me.GroupBox72.TabIndex = 75
        Me.GroupBox72.TabStop = False
        '
        'Button太陽Ｐ重量計算3
        '
        Me.Button太陽Ｐ重量計算3.Location = New System.Drawing.Point(440, 14)
        Me.Button太陽Ｐ重量計算3.Name = "Button太陽Ｐ重量計算3"
        Me.Button太陽Ｐ重量計算3.Size = New System.Drawing.Size(70, 25)
        Me.Button太陽Ｐ重量計算3.TabIndex = 73
        Me.Button太陽Ｐ重量計算3.Text = "重量計算"
        Me.Button太陽Ｐ重量計算3.UseVisualStyleBackColor = True
        '
        'Text太陽Ｐ面積3
        '
        Me.Text太陽Ｐ面積3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text太陽Ｐ面積3.Location = New System.Drawing.Point(254, 16)
        Me.Text太陽Ｐ面積3.Name = "Text太陽Ｐ面積3"
        Me.Text太陽Ｐ面積3.Size = New System.Drawing.Size(55, 19)
        Me.Text太陽Ｐ面積3.TabIndex = 72
        Me.Text太陽Ｐ面積3.Tag = "113"
        Me.Text太陽Ｐ面積3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label328
        '
        Me.Label328.AutoSize = True
        Me.Label328.Location = New System.Drawing.Point(242, 0)
        Me.Label328.Name = "Label328"
        Me.Label328.Size = New System.Drawing.Size(107, 12)
        Me.Label328.TabIndex = 71
        Me.Label328.Text = "太陽光Ｐ面積 (㎡)"
        '
        'Text太陽Ｐ荷重3
        '
        Me.Text太陽Ｐ荷重3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text太陽Ｐ荷重3.Location = New System.Drawing.Point(20, 16)
        Me.Text太陽Ｐ荷重3.Name = "Text太陽Ｐ荷重3"
        Me.Text太陽Ｐ荷重3.Size = New System.Drawing.Size(55, 19)
        Me.Text太陽Ｐ荷重3.TabIndex = 68
        Me.Text太陽Ｐ荷重3.Tag = "111"
        Me.Text太陽Ｐ荷重3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text太陽Ｐ重量3
        '
        Me.Text太陽Ｐ重量3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text太陽Ｐ重量3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text太陽Ｐ重量3.Location = New System.Drawing.Point(381, 16)
        Me.Text太陽Ｐ重量3.Name = "Text太陽Ｐ重量3"
        Me.Text太陽Ｐ重量3.ReadOnly = True
        Me.Text太陽Ｐ重量3.Size = New System.Drawing.Size(55, 19)
        Me.Text太陽Ｐ重量3.TabIndex = 54
        Me.Text太陽Ｐ重量3.Tag = "114"
        Me.Text太陽Ｐ重量3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label332
        '
        Me.Label332.AutoSize = True
        Me.Label332.Location = New System.Drawing.Point(369, 0)
        Me.Label332.Name = "Label332"
        Me.Label332.Size = New System.Drawing.Size(107, 12)
        Me.Label332.TabIndex = 67
        Me.Label332.Text = "太陽光Ｐ重量 (kN)"
        '
        'Label334
        '
        Me.Label334.AutoSize = True
        Me.Label334.Location = New System.Drawing.Point(8, 0)
        Me.Label334.Name = "Label334"
        Me.Label334.Size = New System.Drawing.Size(125, 12)
        Me.Label334.TabIndex = 55
        Me.Label334.Text = "太陽光Ｐ荷重 (kN/㎡)"
        '
        'Label226
        '
        Me.Label226.AutoSize = True
        Me.Label226.Location = New System.Drawing.Point(470, 31)
        Me.Label226.Name = "Label226"
        Me.Label226.Size = New System.Drawing.Size(11, 12)
        Me.Label226.TabIndex = 74
        Me.Label226.Text = "+"
        '
        'Label214
        '
        Me.Label214.AutoSize = True
        Me.Label214.Location = New System.Drawing.Point(483, 13)
        Me.Label214.Name = "Label214"
        Me.Label214.Size = New System.Drawing.Size(53, 12)
        Me.Label214.TabIndex = 73
        Me.Label214.Text = "積載荷重"
        '
        'Text屋根積載3
        '
        Me.Text屋根積載3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根積載3.Location = New System.Drawing.Point(483, 28)
        Me.Text屋根積載3.Name = "Text屋根積載3"
        Me.Text屋根積載3.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根積載3.TabIndex = 72
        Me.Text屋根積載3.Tag = "214"
        Me.Text屋根積載3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(570, 150)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(53, 24)
        Me.Label28.TabIndex = 70
        Me.Label28.Text = "小屋裏" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "重量含む"
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.Button小屋裏面積計算3)
        Me.GroupBox26.Controls.Add(Me.Button小屋裏重量計算3)
        Me.GroupBox26.Controls.Add(Me.Text小屋裏面積3)
        Me.GroupBox26.Controls.Add(Me.Label164)
        Me.GroupBox26.Controls.Add(Me.Text小屋裏積載3)
        Me.GroupBox26.Controls.Add(Me.Label165)
        Me.GroupBox26.Controls.Add(Me.Text小屋裏荷重3)
        Me.GroupBox26.Controls.Add(Me.Text小屋裏重量3)
        Me.GroupBox26.Controls.Add(Me.Label166)
        Me.GroupBox26.Controls.Add(Me.Label167)
        Me.GroupBox26.Location = New System.Drawing.Point(6, 128)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(518, 45)
        Me.GroupBox26.TabIndex = 68
        Me.GroupBox26.TabStop = False
        '
        'Button小屋裏重量計算3
        '
        Me.Button小屋裏重量計算3.Location = New System.Drawing.Point(440, 14)
        Me.Button小屋裏重量計算3.Name = "Button小屋裏重量計算3"
        Me.Button小屋裏重量計算3.Size = New System.Drawing.Size(70, 25)
        Me.Button小屋裏重量計算3.TabIndex = 73
        Me.Button小屋裏重量計算3.Text = "重量計算"
        Me.Button小屋裏重量計算3.UseVisualStyleBackColor = True
        '
        'Text小屋裏面積3
        '
        Me.Text小屋裏面積3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text小屋裏面積3.Location = New System.Drawing.Point(254, 16)
        Me.Text小屋裏面積3.Name = "Text小屋裏面積3"
        Me.Text小屋裏面積3.Size = New System.Drawing.Size(55, 19)
        Me.Text小屋裏面積3.TabIndex = 72
        Me.Text小屋裏面積3.Tag = "233"
        Me.Text小屋裏面積3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label164
        '
        Me.Label164.AutoSize = True
        Me.Label164.Location = New System.Drawing.Point(242, 0)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(95, 12)
        Me.Label164.TabIndex = 71
        Me.Label164.Text = "小屋裏面積 (㎡)"
        '
        'Text小屋裏積載3
        '
        Me.Text小屋裏積載3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text小屋裏積載3.Location = New System.Drawing.Point(137, 16)
        Me.Text小屋裏積載3.Name = "Text小屋裏積載3"
        Me.Text小屋裏積載3.Size = New System.Drawing.Size(55, 19)
        Me.Text小屋裏積載3.TabIndex = 70
        Me.Text小屋裏積載3.Tag = "232"
        Me.Text小屋裏積載3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.Location = New System.Drawing.Point(125, 0)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(113, 12)
        Me.Label165.TabIndex = 69
        Me.Label165.Text = "小屋裏積載 (kN/㎡)"
        '
        'Text小屋裏荷重3
        '
        Me.Text小屋裏荷重3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text小屋裏荷重3.Location = New System.Drawing.Point(20, 16)
        Me.Text小屋裏荷重3.Name = "Text小屋裏荷重3"
        Me.Text小屋裏荷重3.Size = New System.Drawing.Size(55, 19)
        Me.Text小屋裏荷重3.TabIndex = 68
        Me.Text小屋裏荷重3.Tag = "231"
        Me.Text小屋裏荷重3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text小屋裏重量3
        '
        Me.Text小屋裏重量3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text小屋裏重量3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text小屋裏重量3.Location = New System.Drawing.Point(381, 16)
        Me.Text小屋裏重量3.Name = "Text小屋裏重量3"
        Me.Text小屋裏重量3.ReadOnly = True
        Me.Text小屋裏重量3.Size = New System.Drawing.Size(55, 19)
        Me.Text小屋裏重量3.TabIndex = 54
        Me.Text小屋裏重量3.Tag = "234"
        Me.Text小屋裏重量3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.Location = New System.Drawing.Point(369, 0)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(95, 12)
        Me.Label166.TabIndex = 67
        Me.Label166.Text = "小屋裏重量 (kN)"
        '
        'Label167
        '
        Me.Label167.AutoSize = True
        Me.Label167.Location = New System.Drawing.Point(8, 0)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(113, 12)
        Me.Label167.TabIndex = 55
        Me.Label167.Text = "小屋裏荷重 (kN/㎡)"
        '
        'Label168
        '
        Me.Label168.AutoSize = True
        Me.Label168.Location = New System.Drawing.Point(620, 181)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(83, 12)
        Me.Label168.TabIndex = 66
        Me.Label168.Text = "採用重量 (kN)"
        '
        'Text屋根採用重量3
        '
        Me.Text屋根採用重量3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Text屋根採用重量3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根採用重量3.Location = New System.Drawing.Point(627, 196)
        Me.Text屋根採用重量3.Name = "Text屋根採用重量3"
        Me.Text屋根採用重量3.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根採用重量3.TabIndex = 65
        Me.Text屋根採用重量3.Tag = "220"
        Me.Text屋根採用重量3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text屋根仕上重量31
        '
        Me.Text屋根仕上重量31.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根仕上重量31.Location = New System.Drawing.Point(414, 28)
        Me.Text屋根仕上重量31.Name = "Text屋根仕上重量31"
        Me.Text屋根仕上重量31.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根仕上重量31.TabIndex = 42
        Me.Text屋根仕上重量31.Tag = "221"
        Me.Text屋根仕上重量31.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text屋根勾配係数3
        '
        Me.Text屋根勾配係数3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根勾配係数3.Location = New System.Drawing.Point(555, 28)
        Me.Text屋根勾配係数3.Name = "Text屋根勾配係数3"
        Me.Text屋根勾配係数3.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根勾配係数3.TabIndex = 37
        Me.Text屋根勾配係数3.Tag = "215"
        Me.Text屋根勾配係数3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label169
        '
        Me.Label169.AutoSize = True
        Me.Label169.Location = New System.Drawing.Point(420, 13)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(47, 12)
        Me.Label169.TabIndex = 64
        Me.Label169.Text = "(kN/㎡)"
        '
        'Label170
        '
        Me.Label170.AutoSize = True
        Me.Label170.Location = New System.Drawing.Point(550, 55)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(65, 12)
        Me.Label170.TabIndex = 63
        Me.Label170.Text = "軒の出係数"
        '
        'Label171
        '
        Me.Label171.AutoSize = True
        Me.Label171.Location = New System.Drawing.Point(558, 13)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(53, 12)
        Me.Label171.TabIndex = 62
        Me.Label171.Text = "勾配係数"
        '
        'Label172
        '
        Me.Label172.AutoSize = True
        Me.Label172.Location = New System.Drawing.Point(540, 31)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(17, 12)
        Me.Label172.TabIndex = 61
        Me.Label172.Text = ")x"
        '
        'Text屋根仕上重量33
        '
        Me.Text屋根仕上重量33.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根仕上重量33.Location = New System.Drawing.Point(414, 78)
        Me.Text屋根仕上重量33.Name = "Text屋根仕上重量33"
        Me.Text屋根仕上重量33.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根仕上重量33.TabIndex = 60
        Me.Text屋根仕上重量33.Tag = "223"
        Me.Text屋根仕上重量33.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text屋根仕上重量32
        '
        Me.Text屋根仕上重量32.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根仕上重量32.Location = New System.Drawing.Point(414, 53)
        Me.Text屋根仕上重量32.Name = "Text屋根仕上重量32"
        Me.Text屋根仕上重量32.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根仕上重量32.TabIndex = 59
        Me.Text屋根仕上重量32.Tag = "222"
        Me.Text屋根仕上重量32.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label173
        '
        Me.Label173.AutoSize = True
        Me.Label173.Location = New System.Drawing.Point(359, 81)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(53, 12)
        Me.Label173.TabIndex = 58
        Me.Label173.Text = "天井仕上"
        '
        'Label174
        '
        Me.Label174.AutoSize = True
        Me.Label174.Location = New System.Drawing.Point(360, 56)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(41, 12)
        Me.Label174.TabIndex = 57
        Me.Label174.Text = "小屋組"
        '
        'Label175
        '
        Me.Label175.AutoSize = True
        Me.Label175.Location = New System.Drawing.Point(359, 31)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(59, 12)
        Me.Label175.TabIndex = 56
        Me.Label175.Text = "屋根葺材("
        '
        'Label176
        '
        Me.Label176.AutoSize = True
        Me.Label176.Location = New System.Drawing.Point(620, 13)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(95, 12)
        Me.Label176.TabIndex = 53
        Me.Label176.Text = "単位荷重(kN/㎡)"
        '
        'Text軒の出係数3
        '
        Me.Text軒の出係数3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text軒の出係数3.Location = New System.Drawing.Point(555, 70)
        Me.Text軒の出係数3.Name = "Text軒の出係数3"
        Me.Text軒の出係数3.Size = New System.Drawing.Size(55, 19)
        Me.Text軒の出係数3.TabIndex = 40
        Me.Text軒の出係数3.Tag = "217"
        Me.Text軒の出係数3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button屋根単位重量計算3
        '
        Me.Button屋根単位重量計算3.Location = New System.Drawing.Point(712, 26)
        Me.Button屋根単位重量計算3.Name = "Button屋根単位重量計算3"
        Me.Button屋根単位重量計算3.Size = New System.Drawing.Size(90, 25)
        Me.Button屋根単位重量計算3.TabIndex = 51
        Me.Button屋根単位重量計算3.Text = "単位荷重計算"
        Me.Button屋根単位重量計算3.UseVisualStyleBackColor = True
        '
        'Button屋根重量計算3
        '
        Me.Button屋根重量計算3.Location = New System.Drawing.Point(712, 152)
        Me.Button屋根重量計算3.Name = "Button屋根重量計算3"
        Me.Button屋根重量計算3.Size = New System.Drawing.Size(90, 25)
        Me.Button屋根重量計算3.TabIndex = 50
        Me.Button屋根重量計算3.Text = "重量計算"
        Me.Button屋根重量計算3.UseVisualStyleBackColor = True
        '
        'Text屋根面積3
        '
        Me.Text屋根面積3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根面積3.Location = New System.Drawing.Point(627, 70)
        Me.Text屋根面積3.Name = "Text屋根面積3"
        Me.Text屋根面積3.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根面積3.TabIndex = 46
        Me.Text屋根面積3.Tag = "218"
        Me.Text屋根面積3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.Radio屋根勾配30)
        Me.GroupBox27.Controls.Add(Me.Radio屋根勾配34)
        Me.GroupBox27.Controls.Add(Me.Radio屋根勾配33)
        Me.GroupBox27.Controls.Add(Me.Radio屋根勾配32)
        Me.GroupBox27.Controls.Add(Me.Radio屋根勾配31)
        Me.GroupBox27.Location = New System.Drawing.Point(167, 18)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(91, 100)
        Me.GroupBox27.TabIndex = 45
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "屋根勾配係数"
        '
        'Radio屋根勾配30
        '
        Me.Radio屋根勾配30.AutoSize = True
        Me.Radio屋根勾配30.Location = New System.Drawing.Point(7, 15)
        Me.Radio屋根勾配30.Name = "Radio屋根勾配30"
        Me.Radio屋根勾配30.Size = New System.Drawing.Size(71, 16)
        Me.Radio屋根勾配30.TabIndex = 49
        Me.Radio屋根勾配30.TabStop = True
        Me.Radio屋根勾配30.Text = "指定なし"
        Me.Radio屋根勾配30.UseVisualStyleBackColor = True
        '
        'Radio屋根勾配34
        '
        Me.Radio屋根勾配34.AutoSize = True
        Me.Radio屋根勾配34.Location = New System.Drawing.Point(7, 79)
        Me.Radio屋根勾配34.Name = "Radio屋根勾配34"
        Me.Radio屋根勾配34.Size = New System.Drawing.Size(59, 16)
        Me.Radio屋根勾配34.TabIndex = 47
        Me.Radio屋根勾配34.TabStop = True
        Me.Radio屋根勾配34.Text = "５寸超"
        Me.Radio屋根勾配34.UseVisualStyleBackColor = True
        '
        'Radio屋根勾配33
        '
        Me.Radio屋根勾配33.AutoSize = True
        Me.Radio屋根勾配33.Location = New System.Drawing.Point(7, 63)
        Me.Radio屋根勾配33.Name = "Radio屋根勾配33"
        Me.Radio屋根勾配33.Size = New System.Drawing.Size(47, 16)
        Me.Radio屋根勾配33.TabIndex = 46
        Me.Radio屋根勾配33.TabStop = True
        Me.Radio屋根勾配33.Text = "５寸"
        Me.Radio屋根勾配33.UseVisualStyleBackColor = True
        '
        'Radio屋根勾配32
        '
        Me.Radio屋根勾配32.AutoSize = True
        Me.Radio屋根勾配32.Location = New System.Drawing.Point(7, 47)
        Me.Radio屋根勾配32.Name = "Radio屋根勾配32"
        Me.Radio屋根勾配32.Size = New System.Drawing.Size(47, 16)
        Me.Radio屋根勾配32.TabIndex = 45
        Me.Radio屋根勾配32.TabStop = True
        Me.Radio屋根勾配32.Text = "４寸"
        Me.Radio屋根勾配32.UseVisualStyleBackColor = True
        '
        'Radio屋根勾配31
        '
        Me.Radio屋根勾配31.AutoSize = True
        Me.Radio屋根勾配31.Location = New System.Drawing.Point(7, 31)
        Me.Radio屋根勾配31.Name = "Radio屋根勾配31"
        Me.Radio屋根勾配31.Size = New System.Drawing.Size(71, 16)
        Me.Radio屋根勾配31.TabIndex = 44
        Me.Radio屋根勾配31.TabStop = True
        Me.Radio屋根勾配31.Text = "３寸以下"
        Me.Radio屋根勾配31.UseVisualStyleBackColor = True
        '
        'GroupBox28
        '
        Me.GroupBox28.Controls.Add(Me.Radio軒の出30)
        Me.GroupBox28.Controls.Add(Me.Radio軒の出34)
        Me.GroupBox28.Controls.Add(Me.Radio軒の出33)
        Me.GroupBox28.Controls.Add(Me.Radio軒の出32)
        Me.GroupBox28.Controls.Add(Me.Radio軒の出31)
        Me.GroupBox28.Location = New System.Drawing.Point(264, 18)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(90, 100)
        Me.GroupBox28.TabIndex = 44
        Me.GroupBox28.TabStop = False
        Me.GroupBox28.Text = "軒の出係数"
        '
        'Radio軒の出30
        '
        Me.Radio軒の出30.AutoSize = True
        Me.Radio軒の出30.Location = New System.Drawing.Point(7, 15)
        Me.Radio軒の出30.Name = "Radio軒の出30"
        Me.Radio軒の出30.Size = New System.Drawing.Size(71, 16)
        Me.Radio軒の出30.TabIndex = 49
        Me.Radio軒の出30.TabStop = True
        Me.Radio軒の出30.Text = "直接入力"
        Me.Radio軒の出30.UseVisualStyleBackColor = True
        '
        'Radio軒の出34
        '
        Me.Radio軒の出34.AutoSize = True
        Me.Radio軒の出34.Location = New System.Drawing.Point(7, 79)
        Me.Radio軒の出34.Name = "Radio軒の出34"
        Me.Radio軒の出34.Size = New System.Drawing.Size(65, 16)
        Me.Radio軒の出34.TabIndex = 47
        Me.Radio軒の出34.TabStop = True
        Me.Radio軒の出34.Text = "900mm超"
        Me.Radio軒の出34.UseVisualStyleBackColor = True
        '
        'Radio軒の出33
        '
        Me.Radio軒の出33.AutoSize = True
        Me.Radio軒の出33.Location = New System.Drawing.Point(7, 63)
        Me.Radio軒の出33.Name = "Radio軒の出33"
        Me.Radio軒の出33.Size = New System.Drawing.Size(77, 16)
        Me.Radio軒の出33.TabIndex = 46
        Me.Radio軒の出33.TabStop = True
        Me.Radio軒の出33.Text = "900mm以下"
        Me.Radio軒の出33.UseVisualStyleBackColor = True
        '
        'Radio軒の出32
        '
        Me.Radio軒の出32.AutoSize = True
        Me.Radio軒の出32.Location = New System.Drawing.Point(7, 47)
        Me.Radio軒の出32.Name = "Radio軒の出32"
        Me.Radio軒の出32.Size = New System.Drawing.Size(77, 16)
        Me.Radio軒の出32.TabIndex = 45
        Me.Radio軒の出32.TabStop = True
        Me.Radio軒の出32.Text = "600mm以下"
        Me.Radio軒の出32.UseVisualStyleBackColor = True
        '
        'Radio軒の出31
        '
        Me.Radio軒の出31.AutoSize = True
        Me.Radio軒の出31.Location = New System.Drawing.Point(7, 31)
        Me.Radio軒の出31.Name = "Radio軒の出31"
        Me.Radio軒の出31.Size = New System.Drawing.Size(77, 16)
        Me.Radio軒の出31.TabIndex = 44
        Me.Radio軒の出31.TabStop = True
        Me.Radio軒の出31.Text = "450mm以下"
        Me.Radio軒の出31.UseVisualStyleBackColor = True
        '
        'GroupBox29
        '
        Me.GroupBox29.Controls.Add(Me.Radio屋根仕上30)
        Me.GroupBox29.Controls.Add(Me.Radio屋根仕上34)
        Me.GroupBox29.Controls.Add(Me.Radio屋根仕上33)
        Me.GroupBox29.Controls.Add(Me.Radio屋根仕上32)
        Me.GroupBox29.Controls.Add(Me.Radio屋根仕上31)
        Me.GroupBox29.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(155, 100)
        Me.GroupBox29.TabIndex = 43
        Me.GroupBox29.TabStop = False
        Me.GroupBox29.Text = "屋根仕上荷重  kN/㎡"
        '
        'Radio屋根仕上30
        '
        Me.Radio屋根仕上30.AutoSize = True
        Me.Radio屋根仕上30.Location = New System.Drawing.Point(7, 15)
        Me.Radio屋根仕上30.Name = "Radio屋根仕上30"
        Me.Radio屋根仕上30.Size = New System.Drawing.Size(71, 16)
        Me.Radio屋根仕上30.TabIndex = 49
        Me.Radio屋根仕上30.TabStop = True
        Me.Radio屋根仕上30.Text = "指定なし"
        Me.Radio屋根仕上30.UseVisualStyleBackColor = True
        '
        'Radio屋根仕上34
        '
        Me.Radio屋根仕上34.AutoSize = True
        Me.Radio屋根仕上34.Location = New System.Drawing.Point(7, 79)
        Me.Radio屋根仕上34.Name = "Radio屋根仕上34"
        Me.Radio屋根仕上34.Size = New System.Drawing.Size(143, 16)
        Me.Radio屋根仕上34.TabIndex = 47
        Me.Radio屋根仕上34.TabStop = True
        Me.Radio屋根仕上34.Text = "瓦屋根（葺き土あり）"
        Me.Radio屋根仕上34.UseVisualStyleBackColor = True
        '
        'Radio屋根仕上33
        '
        Me.Radio屋根仕上33.AutoSize = True
        Me.Radio屋根仕上33.Location = New System.Drawing.Point(7, 63)
        Me.Radio屋根仕上33.Name = "Radio屋根仕上33"
        Me.Radio屋根仕上33.Size = New System.Drawing.Size(143, 16)
        Me.Radio屋根仕上33.TabIndex = 46
        Me.Radio屋根仕上33.TabStop = True
        Me.Radio屋根仕上33.Text = "瓦屋根（葺き土なし）"
        Me.Radio屋根仕上33.UseVisualStyleBackColor = True
        '
        'Radio屋根仕上32
        '
        Me.Radio屋根仕上32.AutoSize = True
        Me.Radio屋根仕上32.Location = New System.Drawing.Point(7, 47)
        Me.Radio屋根仕上32.Name = "Radio屋根仕上32"
        Me.Radio屋根仕上32.Size = New System.Drawing.Size(131, 16)
        Me.Radio屋根仕上32.TabIndex = 45
        Me.Radio屋根仕上32.TabStop = True
        Me.Radio屋根仕上32.Text = "繊維混入セメント瓦"
        Me.Radio屋根仕上32.UseVisualStyleBackColor = True
        '
        'Radio屋根仕上31
        '
        Me.Radio屋根仕上31.AutoSize = True
        Me.Radio屋根仕上31.Location = New System.Drawing.Point(7, 31)
        Me.Radio屋根仕上31.Name = "Radio屋根仕上31"
        Me.Radio屋根仕上31.Size = New System.Drawing.Size(71, 16)
        Me.Radio屋根仕上31.TabIndex = 44
        Me.Radio屋根仕上31.TabStop = True
        Me.Radio屋根仕上31.Text = "鉄板瓦棒"
        Me.Radio屋根仕上31.UseVisualStyleBackColor = True
        '
        'Label177
        '
        Me.Label177.AutoSize = True
        Me.Label177.Location = New System.Drawing.Point(628, 139)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(59, 12)
        Me.Label177.TabIndex = 39
        Me.Label177.Text = "重量 (kN)"
        '
        'Label178
        '
        Me.Label178.AutoSize = True
        Me.Label178.Location = New System.Drawing.Point(624, 55)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(77, 12)
        Me.Label178.TabIndex = 38
        Me.Label178.Text = "屋根面積(㎡)"
        '
        'Groupバルコニー重量2
        '
        Me.Groupバルコニー重量2.BackColor = System.Drawing.SystemColors.Control
        Me.Groupバルコニー重量2.Controls.Add(Me.Label158)
        Me.Groupバルコニー重量2.Controls.Add(Me.Textバル採用重量2)
        Me.Groupバルコニー重量2.Controls.Add(Me.Label159)
        Me.Groupバルコニー重量2.Controls.Add(Me.Label160)
        Me.Groupバルコニー重量2.Controls.Add(Me.Textバル積載2)
        Me.Groupバルコニー重量2.Controls.Add(Me.Textバル荷重2)
        Me.Groupバルコニー重量2.Controls.Add(Me.Buttonバル床重量計算2)
        Me.Groupバルコニー重量2.Controls.Add(Me.Buttonバル床面積計算2)
        Me.Groupバルコニー重量2.Controls.Add(Me.Textバル重量2)
        Me.Groupバルコニー重量2.Controls.Add(Me.Textバル面積2)
        Me.Groupバルコニー重量2.Controls.Add(Me.Label161)
        Me.Groupバルコニー重量2.Controls.Add(Me.Label162)
        Me.Groupバルコニー重量2.Location = New System.Drawing.Point(414, 911)
        Me.Groupバルコニー重量2.Name = "Groupバルコニー重量2"
        Me.Groupバルコニー重量2.Size = New System.Drawing.Size(400, 135)
        Me.Groupバルコニー重量2.TabIndex = 14
        Me.Groupバルコニー重量2.TabStop = False
        Me.Groupバルコニー重量2.Text = "バルコニー重量"
        Me.Groupバルコニー重量2.Visible = False
        '
        'Label158
        '
        Me.Label158.AutoSize = True
        Me.Label158.Location = New System.Drawing.Point(240, 55)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(77, 12)
        Me.Label158.TabIndex = 57
        Me.Label158.Text = "採用重量(kN)"
        '
        'Textバル採用重量2
        '
        Me.Textバル採用重量2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Textバル採用重量2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Textバル採用重量2.Location = New System.Drawing.Point(240, 70)
        Me.Textバル採用重量2.Name = "Textバル採用重量2"
        Me.Textバル採用重量2.Size = New System.Drawing.Size(55, 19)
        Me.Textバル採用重量2.TabIndex = 56
        Me.Textバル採用重量2.Tag = "215"
        Me.Textバル採用重量2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label159
        '
        Me.Label159.AutoSize = True
        Me.Label159.Location = New System.Drawing.Point(13, 15)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(83, 12)
        Me.Label159.TabIndex = 55
        Me.Label159.Text = "床荷重(kN/㎡)"
        '
        'Label160
        '
        Me.Label160.AutoSize = True
        Me.Label160.Location = New System.Drawing.Point(13, 55)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(95, 12)
        Me.Label160.TabIndex = 54
        Me.Label160.Text = "積載荷重(kN/㎡)"
        '
        'Textバル積載2
        '
        Me.Textバル積載2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Textバル積載2.Location = New System.Drawing.Point(20, 70)
        Me.Textバル積載2.Name = "Textバル積載2"
        Me.Textバル積載2.Size = New System.Drawing.Size(55, 19)
        Me.Textバル積載2.TabIndex = 37
        Me.Textバル積載2.Tag = "212"
        Me.Textバル積載2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Textバル荷重2
        '
        Me.Textバル荷重2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Textバル荷重2.Location = New System.Drawing.Point(20, 30)
        Me.Textバル荷重2.Name = "Textバル荷重2"
        Me.Textバル荷重2.Size = New System.Drawing.Size(55, 19)
        Me.Textバル荷重2.TabIndex = 40
        Me.Textバル荷重2.Tag = "211"
        Me.Textバル荷重2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Buttonバル床重量計算2
        '
        Me.Buttonバル床重量計算2.Location = New System.Drawing.Point(322, 103)
        Me.Buttonバル床重量計算2.Name = "Buttonバル床重量計算2"
        Me.Buttonバル床重量計算2.Size = New System.Drawing.Size(70, 25)
        Me.Buttonバル床重量計算2.TabIndex = 50
        Me.Buttonバル床重量計算2.Text = "重量計算"
        Me.Buttonバル床重量計算2.UseVisualStyleBackColor = True
        '
        'Textバル重量2
        '
        Me.Textバル重量2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Textバル重量2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Textバル重量2.Location = New System.Drawing.Point(240, 30)
        Me.Textバル重量2.Name = "Textバル重量2"
        Me.Textバル重量2.ReadOnly = True
        Me.Textバル重量2.Size = New System.Drawing.Size(55, 19)
        Me.Textバル重量2.TabIndex = 47
        Me.Textバル重量2.Tag = "214"
        Me.Textバル重量2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Textバル面積2
        '
        Me.Textバル面積2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Textバル面積2.Location = New System.Drawing.Point(150, 30)
        Me.Textバル面積2.Name = "Textバル面積2"
        Me.Textバル面積2.Size = New System.Drawing.Size(55, 19)
        Me.Textバル面積2.TabIndex = 46
        Me.Textバル面積2.Tag = "213"
        Me.Textバル面積2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.Location = New System.Drawing.Point(240, 15)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(53, 12)
        Me.Label161.TabIndex = 39
        Me.Label161.Text = "重量(kN)"
        '
        'Label162
        '
        Me.Label162.AutoSize = True
        Me.Label162.Location = New System.Drawing.Point(145, 15)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(53, 12)
        Me.Label162.TabIndex = 38
        Me.Label162.Text = "面積(㎡)"
        '
        'Group床重量2
        '
        Me.Group床重量2.BackColor = System.Drawing.SystemColors.Control
        Me.Group床重量2.Controls.Add(Me.GroupBox30)
        Me.Group床重量2.Controls.Add(Me.Label33)
        Me.Group床重量2.Controls.Add(Me.Label151)
        Me.Group床重量2.Controls.Add(Me.Label152)
        Me.Group床重量2.Controls.Add(Me.Label153)
        Me.Group床重量2.Controls.Add(Me.Text床仕上重量23)
        Me.Group床重量2.Controls.Add(Me.Text床仕上重量22)
        Me.Group床重量2.Controls.Add(Me.Text床仕上重量21)
        Me.Group床重量2.Controls.Add(Me.Label154)
        Me.Group床重量2.Controls.Add(Me.Text床採用重量2)
        Me.Group床重量2.Controls.Add(Me.Label155)
        Me.Group床重量2.Controls.Add(Me.Text床積載荷重2)
        Me.Group床重量2.Controls.Add(Me.Button床重量計算2)
        Me.Group床重量2.Controls.Add(Me.Button床面積計算2)
        Me.Group床重量2.Controls.Add(Me.Text床重量2)
        Me.Group床重量2.Controls.Add(Me.Text床面積2)
        Me.Group床重量2.Controls.Add(Me.Label156)
        Me.Group床重量2.Controls.Add(Me.Label157)
        Me.Group床重量2.Location = New System.Drawing.Point(6, 911)
        Me.Group床重量2.Name = "Group床重量2"
        Me.Group床重量2.Size = New System.Drawing.Size(400, 135)
        Me.Group床重量2.TabIndex = 13
        Me.Group床重量2.TabStop = False
        Me.Group床重量2.Text = "床重量"
        Me.Group床重量2.Visible = False
        '
        'GroupBox30
        '
        Me.GroupBox30.Controls.Add(Me.Radio床仕上20)
        Me.GroupBox30.Controls.Add(Me.Radio床仕上22)
        Me.GroupBox30.Controls.Add(Me.Radio床仕上21)
        Me.GroupBox30.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Size = New System.Drawing.Size(130, 80)
        Me.GroupBox30.TabIndex = 73
        Me.GroupBox30.TabStop = False
        Me.GroupBox30.Text = "床荷重kN/㎡"
        '
        'Radio床仕上20
        '
        Me.Radio床仕上20.AutoSize = True
        Me.Radio床仕上20.Location = New System.Drawing.Point(7, 15)
        Me.Radio床仕上20.Name = "Radio床仕上20"
        Me.Radio床仕上20.Size = New System.Drawing.Size(71, 16)
        Me.Radio床仕上20.TabIndex = 51
        Me.Radio床仕上20.TabStop = True
        Me.Radio床仕上20.Text = "指定なし"
        Me.Radio床仕上20.UseVisualStyleBackColor = True
        '
        'Radio床仕上22
        '
        Me.Radio床仕上22.AutoSize = True
        Me.Radio床仕上22.Location = New System.Drawing.Point(7, 47)
        Me.Radio床仕上22.Name = "Radio床仕上22"
        Me.Radio床仕上22.Size = New System.Drawing.Size(119, 16)
        Me.Radio床仕上22.TabIndex = 45
        Me.Radio床仕上22.TabStop = True
        Me.Radio床仕上22.Text = "畳敷(床板・根太)"
        Me.Radio床仕上22.UseVisualStyleBackColor = True
        '
        'Radio床仕上21
        '
        Me.Radio床仕上21.AutoSize = True
        Me.Radio床仕上21.Location = New System.Drawing.Point(7, 31)
        Me.Radio床仕上21.Name = "Radio床仕上21"
        Me.Radio床仕上21.Size = New System.Drawing.Size(83, 16)
        Me.Radio床仕上21.TabIndex = 44
        Me.Radio床仕上21.TabStop = True
        Me.Radio床仕上21.Text = "板張(根太)"
        Me.Radio床仕上21.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(190, 13)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(47, 12)
        Me.Label33.TabIndex = 72
        Me.Label33.Text = "(kN/㎡)"
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.Location = New System.Drawing.Point(140, 81)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(29, 12)
        Me.Label151.TabIndex = 71
        Me.Label151.Text = "天井"
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.Location = New System.Drawing.Point(140, 56)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(41, 12)
        Me.Label152.TabIndex = 70
        Me.Label152.Text = "床ばり"
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.Location = New System.Drawing.Point(140, 31)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(41, 12)
        Me.Label153.TabIndex = 69
        Me.Label153.Text = "床仕上"
        '
        'Text床仕上重量23
        '
        Me.Text床仕上重量23.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床仕上重量23.Location = New System.Drawing.Point(185, 78)
        Me.Text床仕上重量23.Name = "Text床仕上重量23"
        Me.Text床仕上重量23.Size = New System.Drawing.Size(55, 19)
        Me.Text床仕上重量23.TabIndex = 68
        Me.Text床仕上重量23.Tag = "203"
        Me.Text床仕上重量23.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text床仕上重量22
        '
        Me.Text床仕上重量22.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床仕上重量22.Location = New System.Drawing.Point(185, 53)
        Me.Text床仕上重量22.Name = "Text床仕上重量22"
        Me.Text床仕上重量22.Size = New System.Drawing.Size(55, 19)
        Me.Text床仕上重量22.TabIndex = 67
        Me.Text床仕上重量22.Tag = "202"
        Me.Text床仕上重量22.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text床仕上重量21
        '
        Me.Text床仕上重量21.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床仕上重量21.Location = New System.Drawing.Point(185, 28)
        Me.Text床仕上重量21.Name = "Text床仕上重量21"
        Me.Text床仕上重量21.Size = New System.Drawing.Size(55, 19)
        Me.Text床仕上重量21.TabIndex = 66
        Me.Text床仕上重量21.Tag = "201"
        Me.Text床仕上重量21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Location = New System.Drawing.Point(320, 63)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(77, 12)
        Me.Label154.TabIndex = 57
        Me.Label154.Text = "採用重量(kN)"
        '
        'Text床採用重量2
        '
        Me.Text床採用重量2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Text床採用重量2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床採用重量2.Location = New System.Drawing.Point(333, 78)
        Me.Text床採用重量2.Name = "Text床採用重量2"
        Me.Text床採用重量2.Size = New System.Drawing.Size(55, 19)
        Me.Text床採用重量2.TabIndex = 56
        Me.Text床採用重量2.Tag = "207"
        Me.Text床採用重量2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label155
        '
        Me.Label155.AutoSize = True
        Me.Label155.Location = New System.Drawing.Point(260, 63)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(53, 12)
        Me.Label155.TabIndex = 54
        Me.Label155.Text = "積載荷重"
        '
        'Text床積載荷重2
        '
        Me.Text床積載荷重2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床積載荷重2.Location = New System.Drawing.Point(260, 78)
        Me.Text床積載荷重2.Name = "Text床積載荷重2"
        Me.Text床積載荷重2.Size = New System.Drawing.Size(55, 19)
        Me.Text床積載荷重2.TabIndex = 37
        Me.Text床積載荷重2.Tag = "206"
        Me.Text床積載荷重2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button床重量計算2
        '
        Me.Button床重量計算2.Location = New System.Drawing.Point(322, 103)
        Me.Button床重量計算2.Name = "Button床重量計算2"
        Me.Button床重量計算2.Size = New System.Drawing.Size(70, 25)
        Me.Button床重量計算2.TabIndex = 50
        Me.Button床重量計算2.Text = "重量計算"
        Me.Button床重量計算2.UseVisualStyleBackColor = True
        '
        'Text床重量2
        '
        Me.Text床重量2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text床重量2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床重量2.Location = New System.Drawing.Point(333, 28)
        Me.Text床重量2.Name = "Text床重量2"
        Me.Text床重量2.ReadOnly = True
    End Sub

End Class
