Partial Class kankyo
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        '
        'Text仕様２金物４
        '
        Me.Text仕様２金物４.Size = New System.Drawing.Size(347, 19)
        Me.Text仕様２金物４.TabIndex = 21
        Me.Text仕様２金物４.Tag = "84"
        '
        'Text仕様２金物３
        '
        Me.Text仕様２金物３.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様２金物３.Location = New System.Drawing.Point(179, 84)
        Me.Text仕様２金物３.Name = "Text仕様２金物３"
        Me.Text仕様２金物３.Size = New System.Drawing.Size(347, 19)
        Me.Text仕様２金物３.TabIndex = 20
        Me.Text仕様２金物３.Tag = "83"
        '
        'Text仕様２金物２
        '
        Me.Text仕様２金物２.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様２金物２.Location = New System.Drawing.Point(179, 59)
        Me.Text仕様２金物２.Name = "Text仕様２金物２"
        Me.Text仕様２金物２.Size = New System.Drawing.Size(347, 19)
        Me.Text仕様２金物２.TabIndex = 19
        Me.Text仕様２金物２.Tag = "82"
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(125, 16)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(53, 12)
        Me.Label105.TabIndex = 18
        Me.Label105.Text = "必要耐力"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(180, 16)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(41, 12)
        Me.Label106.TabIndex = 17
        Me.Label106.Text = "金物等"
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(72, 16)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(53, 12)
        Me.Label107.TabIndex = 16
        Me.Label107.Text = "金物符号"
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(20, 16)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(29, 12)
        Me.Label108.TabIndex = 15
        Me.Label108.Text = "Ｎ値"
        '
        'Text仕様２金物１
        '
        Me.Text仕様２金物１.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text仕様２金物１.Location = New System.Drawing.Point(179, 34)
        Me.Text仕様２金物１.Name = "Text仕様２金物１"
        Me.Text仕様２金物１.Size = New System.Drawing.Size(347, 19)
        Me.Text仕様２金物１.TabIndex = 2
        Me.Text仕様２金物１.Tag = "81"
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage7.Controls.Add(Me.GroupBox76)
        Me.TabPage7.Controls.Add(Me.GroupBox46)
        Me.TabPage7.Controls.Add(Me.GroupBox45)
        Me.TabPage7.Controls.Add(Me.GroupBox44)
        Me.TabPage7.Controls.Add(Me.GroupBox43)
        Me.TabPage7.Location = New System.Drawing.Point(4, 38)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(566, 338)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "性能表示係数"
        '
        'GroupBox76
        '
        Me.GroupBox76.Controls.Add(Me.Label153)
        Me.GroupBox76.Controls.Add(Me.Radio火打面積3)
        Me.GroupBox76.Controls.Add(Me.Radio火打面積2)
        Me.GroupBox76.Controls.Add(Me.Radio火打面積1)
        Me.GroupBox76.Location = New System.Drawing.Point(379, 246)
        Me.GroupBox76.Name = "GroupBox76"
        Me.GroupBox76.Size = New System.Drawing.Size(184, 89)
        Me.GroupBox76.TabIndex = 4
        Me.GroupBox76.TabStop = False
        Me.GroupBox76.Text = "火打梁負担面積算定方法"
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.BackColor = System.Drawing.SystemColors.Control
        Me.Label153.Location = New System.Drawing.Point(48, 25)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(77, 12)
        Me.Label153.TabIndex = 18
        Me.Label153.Text = "小数点第２位"
        '
        'Radio火打面積3
        '
        Me.Radio火打面積3.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio火打面積3.BackColor = System.Drawing.SystemColors.Control
        Me.Radio火打面積3.Location = New System.Drawing.Point(130, 50)
        Me.Radio火打面積3.Name = "Radio火打面積3"
        Me.Radio火打面積3.Size = New System.Drawing.Size(40, 22)
        Me.Radio火打面積3.TabIndex = 17
        Me.Radio火打面積3.TabStop = True
        Me.Radio火打面積3.Tag = "3"
        Me.Radio火打面積3.Text = "切上"
        Me.Radio火打面積3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio火打面積3.UseVisualStyleBackColor = False
        '
        'Radio火打面積2
        '
        Me.Radio火打面積2.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio火打面積2.BackColor = System.Drawing.SystemColors.Control
        Me.Radio火打面積2.Location = New System.Drawing.Point(57, 50)
        Me.Radio火打面積2.Name = "Radio火打面積2"
        Me.Radio火打面積2.Size = New System.Drawing.Size(70, 22)
        Me.Radio火打面積2.TabIndex = 16
        Me.Radio火打面積2.TabStop = True
        Me.Radio火打面積2.Tag = "2"
        Me.Radio火打面積2.Text = "四捨五入"
        Me.Radio火打面積2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio火打面積2.UseVisualStyleBackColor = False
        '
        'Radio火打面積1
        '
        Me.Radio火打面積1.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio火打面積1.BackColor = System.Drawing.SystemColors.Control
        Me.Radio火打面積1.Location = New System.Drawing.Point(15, 50)
        Me.Radio火打面積1.Name = "Radio火打面積1"
        Me.Radio火打面積1.Size = New System.Drawing.Size(40, 22)
        Me.Radio火打面積1.TabIndex = 15
        Me.Radio火打面積1.TabStop = True
        Me.Radio火打面積1.Tag = "1"
        Me.Radio火打面積1.Text = "切捨"
        Me.Radio火打面積1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio火打面積1.UseVisualStyleBackColor = False
        '
        'GroupBox46
        '
        Me.GroupBox46.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox46.Controls.Add(Me.Label24)
        Me.GroupBox46.Controls.Add(Me.Radio性能床倍率2)
        Me.GroupBox46.Controls.Add(Me.Radio性能床倍率1)
        Me.GroupBox46.ForeColor = System.Drawing.Color.Black
        Me.GroupBox46.Location = New System.Drawing.Point(3, 246)
        Me.GroupBox46.Name = "GroupBox46"
        Me.GroupBox46.Size = New System.Drawing.Size(372, 89)
        Me.GroupBox46.TabIndex = 3
        Me.GroupBox46.TabStop = False
        Me.GroupBox46.Text = "床倍率の算定"
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Location = New System.Drawing.Point(314, 19)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(57, 47)
        Me.Label24.TabIndex = 19
        Me.Label24.Text = "※原則" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "こちらを" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "選択"
        '
        'Radio性能床倍率2
        '
        Me.Radio性能床倍率2.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio性能床倍率2.BackColor = System.Drawing.SystemColors.Control
        Me.Radio性能床倍率2.Enabled = False
        Me.Radio性能床倍率2.Location = New System.Drawing.Point(10, 61)
        Me.Radio性能床倍率2.Name = "Radio性能床倍率2"
        Me.Radio性能床倍率2.Size = New System.Drawing.Size(300, 22)
        Me.Radio性能床倍率2.TabIndex = 15
        Me.Radio性能床倍率2.TabStop = True
        Me.Radio性能床倍率2.Tag = "2"
        Me.Radio性能床倍率2.Text = "木造軸組工法住宅の許容応力度設計  2017年"
        Me.Radio性能床倍率2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio性能床倍率2.UseVisualStyleBackColor = False
        '
        'Radio性能床倍率1
        '
        Me.Radio性能床倍率1.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio性能床倍率1.BackColor = System.Drawing.SystemColors.Control
        Me.Radio性能床倍率1.Location = New System.Drawing.Point(10, 15)
        Me.Radio性能床倍率1.Name = "Radio性能床倍率1"
        Me.Radio性能床倍率1.Size = New System.Drawing.Size(300, 45)
        Me.Radio性能床倍率1.TabIndex = 14
        Me.Radio性能床倍率1.TabStop = True
        Me.Radio性能床倍率1.Tag = "1"
        Me.Radio性能床倍率1.Text = "木造住宅のための住宅性能表示  2015年"
        Me.Radio性能床倍率1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio性能床倍率1.UseVisualStyleBackColor = False
        '
        'GroupBox45
        '
        Me.GroupBox45.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox45.Controls.Add(Me.Radio性能風速46)
        Me.GroupBox45.Controls.Add(Me.Radio性能風速44)
        Me.GroupBox45.Controls.Add(Me.Radio性能風速42)
        Me.GroupBox45.Controls.Add(Me.Radio性能風速40)
        Me.GroupBox45.Controls.Add(Me.Radio性能風速38)
        Me.GroupBox45.Controls.Add(Me.Radio性能風速36)
        Me.GroupBox45.Controls.Add(Me.Radio性能風速34)
        Me.GroupBox45.Controls.Add(Me.Radio性能風速32)
        Me.GroupBox45.Controls.Add(Me.Radio性能風速30)
        Me.GroupBox45.ForeColor = System.Drawing.Color.Black
        Me.GroupBox45.Location = New System.Drawing.Point(379, 10)
        Me.GroupBox45.Name = "GroupBox45"
        Me.GroupBox45.Size = New System.Drawing.Size(184, 230)
        Me.GroupBox45.TabIndex = 2
        Me.GroupBox45.TabStop = False
        Me.GroupBox45.Text = "地域基準風速　V0 (m/s)"
        '
        'Radio性能風速46
        '
        Me.Radio性能風速46.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio性能風速46.BackColor = System.Drawing.SystemColors.Control
        Me.Radio性能風速46.Location = New System.Drawing.Point(37, 202)
        Me.Radio性能風速46.Name = "Radio性能風速46"
        Me.Radio性能風速46.Size = New System.Drawing.Size(100, 22)
        Me.Radio性能風速46.TabIndex = 22
        Me.Radio性能風速46.TabStop = True
        Me.Radio性能風速46.Tag = "9"
        Me.Radio性能風速46.Text = "46"
        Me.Radio性能風速46.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio性能風速46.UseVisualStyleBackColor = False
        '
        'Radio性能風速44
        '
        Me.Radio性能風速44.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio性能風速44.BackColor = System.Drawing.SystemColors.Control
        Me.Radio性能風速44.Location = New System.Drawing.Point(37, 179)
        Me.Radio性能風速44.Name = "Radio性能風速44"
        Me.Radio性能風速44.Size = New System.Drawing.Size(100, 22)
        Me.Radio性能風速44.TabIndex = 21
        Me.Radio性能風速44.TabStop = True
        Me.Radio性能風速44.Tag = "8"
        Me.Radio性能風速44.Text = "44"
        Me.Radio性能風速44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio性能風速44.UseVisualStyleBackColor = False
        '
        'Radio性能風速42
        '
        Me.Radio性能風速42.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio性能風速42.BackColor = System.Drawing.SystemColors.Control
        Me.Radio性能風速42.Location = New System.Drawing.Point(37, 156)
        Me.Radio性能風速42.Name = "Radio性能風速42"
        Me.Radio性能風速42.Size = New System.Drawing.Size(100, 22)
        Me.Radio性能風速42.TabIndex = 20
        Me.Radio性能風速42.TabStop = True
        Me.Radio性能風速42.Tag = "7"
        Me.Radio性能風速42.Text = "42"
        Me.Radio性能風速42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio性能風速42.UseVisualStyleBackColor = False
        '
        'Radio性能風速40
        '
        Me.Radio性能風速40.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio性能風速40.BackColor = System.Drawing.SystemColors.Control
        Me.Radio性能風速40.Location = New System.Drawing.Point(37, 133)
        Me.Radio性能風速40.Name = "Radio性能風速40"
        Me.Radio性能風速40.Size = New System.Drawing.Size(100, 22)
        Me.Radio性能風速40.TabIndex = 19
        Me.Radio性能風速40.TabStop = True
        Me.Radio性能風速40.Tag = "6"
        Me.Radio性能風速40.Text = "40"
        Me.Radio性能風速40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio性能風速40.UseVisualStyleBackColor = False
        '
        'Radio性能風速38
        '
        Me.Radio性能風速38.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio性能風速38.BackColor = System.Drawing.SystemColors.Control
        Me.Radio性能風速38.Location = New System.Drawing.Point(37, 110)
        Me.Radio性能風速38.Name = "Radio性能風速38"
        Me.Radio性能風速38.Size = New System.Drawing.Size(100, 22)
        Me.Radio性能風速38.TabIndex = 18
        Me.Radio性能風速38.TabStop = True
        Me.Radio性能風速38.Tag = "5"
        Me.Radio性能風速38.Text = "38"
        Me.Radio性能風速38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio性能風速38.UseVisualStyleBackColor = False
        '
        'Radio性能風速36
        '
        Me.Radio性能風速36.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio性能風速36.BackColor = System.Drawing.SystemColors.Control
        Me.Radio性能風速36.Location = New System.Drawing.Point(37, 87)
        Me.Radio性能風速36.Name = "Radio性能風速36"
        Me.Radio性能風速36.Size = New System.Drawing.Size(100, 22)
        Me.Radio性能風速36.TabIndex = 17
        Me.Radio性能風速36.TabStop = True
        Me.Radio性能風速36.Tag = "4"
        Me.Radio性能風速36.Text = "36"
        Me.Radio性能風速36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio性能風速36.UseVisualStyleBackColor = False
        '
        'Radio性能風速34
        '
        Me.Radio性能風速34.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio性能風速34.BackColor = System.Drawing.SystemColors.Control
        Me.Radio性能風速34.Location = New System.Drawing.Point(37, 64)
        Me.Radio性能風速34.Name = "Radio性能風速34"
        Me.Radio性能風速34.Size = New System.Drawing.Size(100, 22)
        Me.Radio性能風速34.TabIndex = 16
        Me.Radio性能風速34.TabStop = True
        Me.Radio性能風速34.Tag = "3"
        Me.Radio性能風速34.Text = "34"
        Me.Radio性能風速34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio性能風速34.UseVisualStyleBackColor = False
        '
        'Radio性能風速32
        '
        Me.Radio性能風速32.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio性能風速32.BackColor = System.Drawing.SystemColors.Control
        Me.Radio性能風速32.Location = New System.Drawing.Point(37, 41)
        Me.Radio性能風速32.Name = "Radio性能風速32"
        Me.Radio性能風速32.Size = New System.Drawing.Size(100, 22)
        Me.Radio性能風速32.TabIndex = 15
        Me.Radio性能風速32.TabStop = True
        Me.Radio性能風速32.Tag = "2"
        Me.Radio性能風速32.Text = "32"
        Me.Radio性能風速32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio性能風速32.UseVisualStyleBackColor = False
        '
        'Radio性能風速30
        '
        Me.Radio性能風速30.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio性能風速30.BackColor = System.Drawing.SystemColors.Control
        Me.Radio性能風速30.Location = New System.Drawing.Point(37, 18)
        Me.Radio性能風速30.Name = "Radio性能風速30"
        Me.Radio性能風速30.Size = New System.Drawing.Size(100, 22)
        Me.Radio性能風速30.TabIndex = 14
        Me.Radio性能風速30.TabStop = True
        Me.Radio性能風速30.Tag = "1"
        Me.Radio性能風速30.Text = "30"
        Me.Radio性能風速30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio性能風速30.UseVisualStyleBackColor = False
        '
        'GroupBox44
        '
        Me.GroupBox44.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox44.Controls.Add(Me.Radio性能積雪多雪)
        Me.GroupBox44.Controls.Add(Me.Radio性能積雪一般)
        Me.GroupBox44.Controls.Add(Me.GroupBox47)
        Me.GroupBox44.ForeColor = System.Drawing.Color.Black
        Me.GroupBox44.Location = New System.Drawing.Point(191, 10)
        Me.GroupBox44.Name = "GroupBox44"
        Me.GroupBox44.Size = New System.Drawing.Size(184, 230)
        Me.GroupBox44.TabIndex = 1
        Me.GroupBox44.TabStop = False
        Me.GroupBox44.Text = "積雪"
        '
        'Radio性能積雪多雪
        '
        Me.Radio性能積雪多雪.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio性能積雪多雪.BackColor = System.Drawing.SystemColors.Control
        Me.Radio性能積雪多雪.Location = New System.Drawing.Point(37, 46)
        Me.Radio性能積雪多雪.Name = "Radio性能積雪多雪"
        Me.Radio性能積雪多雪.Size = New System.Drawing.Size(100, 22)
        Me.Radio性能積雪多雪.TabIndex = 15
        Me.Radio性能積雪多雪.TabStop = True
        Me.Radio性能積雪多雪.Tag = "2"
        Me.Radio性能積雪多雪.Text = "多雪地域"
        Me.Radio性能積雪多雪.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio性能積雪多雪.UseVisualStyleBackColor = False
        '
        'Radio性能積雪一般
        '
        Me.Radio性能積雪一般.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio性能積雪一般.BackColor = System.Drawing.SystemColors.Control
        Me.Radio性能積雪一般.Location = New System.Drawing.Point(37, 18)
        Me.Radio性能積雪一般.Name = "Radio性能積雪一般"
        Me.Radio性能積雪一般.Size = New System.Drawing.Size(100, 22)
        Me.Radio性能積雪一般.TabIndex = 14
        Me.Radio性能積雪一般.TabStop = True
        Me.Radio性能積雪一般.Tag = "1"
        Me.Radio性能積雪一般.Text = "一般地域"
        Me.Radio性能積雪一般.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio性能積雪一般.UseVisualStyleBackColor = False
        '
        'GroupBox47
        '
        Me.GroupBox47.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox47.Controls.Add(Me.Radio性能積雪20)
        Me.GroupBox47.Controls.Add(Me.Radio性能積雪15)
        Me.GroupBox47.Controls.Add(Me.Radio性能積雪10)
        Me.GroupBox47.ForeColor = System.Drawing.Color.Black
        Me.GroupBox47.Location = New System.Drawing.Point(6, 77)
        Me.GroupBox47.Name = "GroupBox47"
        Me.GroupBox47.Size = New System.Drawing.Size(172, 106)
        Me.GroupBox47.TabIndex = 1
        Me.GroupBox47.TabStop = False
        Me.GroupBox47.Text = "積雪深さ　ｍ"
        '
        'Radio性能積雪20
        '
        Me.Radio性能積雪20.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio性能積雪20.BackColor = System.Drawing.SystemColors.Control
        Me.Radio性能積雪20.Location = New System.Drawing.Point(31, 74)
        Me.Radio性能積雪20.Name = "Radio性能積雪20"
        Me.Radio性能積雪20.Size = New System.Drawing.Size(100, 22)
        Me.Radio性能積雪20.TabIndex = 16
        Me.Radio性能積雪20.TabStop = True
        Me.Radio性能積雪20.Tag = "3"
        Me.Radio性能積雪20.Text = "2.0"
        Me.Radio性能積雪20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio性能積雪20.UseVisualStyleBackColor = False
        '
        'Radio性能積雪15
        '
        Me.Radio性能積雪15.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio性能積雪15.BackColor = System.Drawing.SystemColors.Control
        Me.Radio性能積雪15.Location = New System.Drawing.Point(31, 46)
        Me.Radio性能積雪15.Name = "Radio性能積雪15"
        Me.Radio性能積雪15.Size = New System.Drawing.Size(100, 22)
        Me.Radio性能積雪15.TabIndex = 15
        Me.Radio性能積雪15.TabStop = True
        Me.Radio性能積雪15.Tag = "2"
        Me.Radio性能積雪15.Text = "1.5"
        Me.Radio性能積雪15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio性能積雪15.UseVisualStyleBackColor = False
        '
        'Radio性能積雪10
        '
        Me.Radio性能積雪10.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio性能積雪10.BackColor = System.Drawing.SystemColors.Control
        Me.Radio性能積雪10.Location = New System.Drawing.Point(31, 18)
        Me.Radio性能積雪10.Name = "Radio性能積雪10"
        Me.Radio性能積雪10.Size = New System.Drawing.Size(100, 22)
        Me.Radio性能積雪10.TabIndex = 14
        Me.Radio性能積雪10.TabStop = True
        Me.Radio性能積雪10.Tag = "1"
        Me.Radio性能積雪10.Text = "1.0"
        Me.Radio性能積雪10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio性能積雪10.UseVisualStyleBackColor = False
        '
        'GroupBox43
        '
        Me.GroupBox43.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox43.Controls.Add(Me.Radio性能地域係数07)
        Me.GroupBox43.Controls.Add(Me.Radio性能地域係数08)
        Me.GroupBox43.Controls.Add(Me.Radio性能地域係数09)
        Me.GroupBox43.Controls.Add(Me.Radio性能地域係数10)
        Me.GroupBox43.Controls.Add(Me.Radio性能地域係数12)
        Me.GroupBox43.ForeColor = System.Drawing.Color.Black
        Me.GroupBox43.Location = New System.Drawing.Point(3, 10)
        Me.GroupBox43.Name = "GroupBox43"
        Me.GroupBox43.Size = New System.Drawing.Size(184, 230)
        Me.GroupBox43.TabIndex = 0
        Me.GroupBox43.TabStop = False
        Me.GroupBox43.Text = "地震地域係数　Ｚ"
        '
        'Radio性能地域係数07
        '
        Me.Radio性能地域係数07.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio性能地域係数07.BackColor = System.Drawing.SystemColors.Control
        Me.Radio性能地域係数07.Location = New System.Drawing.Point(38, 130)
        Me.Radio性能地域係数07.Name = "Radio性能地域係数07"
        Me.Radio性能地域係数07.Size = New System.Drawing.Size(100, 22)
        Me.Radio性能地域係数07.TabIndex = 18
        Me.Radio性能地域係数07.TabStop = True
        Me.Radio性能地域係数07.Tag = "5"
        Me.Radio性能地域係数07.Text = "0.7"
        Me.Radio性能地域係数07.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio性能地域係数07.UseVisualStyleBackColor = False
        '
        'Radio性能地域係数08
        '
        Me.Radio性能地域係数08.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio性能地域係数08.BackColor = System.Drawing.SystemColors.Control
        Me.Radio性能地域係数08.Location = New System.Drawing.Point(38, 102)
        Me.Radio性能地域係数08.Name = "Radio性能地域係数08"
        Me.Radio性能地域係数08.Size = New System.Drawing.Size(100, 22)
        Me.Radio性能地域係数08.TabIndex = 17
        Me.Radio性能地域係数08.TabStop = True
        Me.Radio性能地域係数08.Tag = "4"
        Me.Radio性能地域係数08.Text = "0.8"
        Me.Radio性能地域係数08.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio性能地域係数08.UseVisualStyleBackColor = False
        '
        'Radio性能地域係数09
        '
        Me.Radio性能地域係数09.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio性能地域係数09.BackColor = System.Drawing.SystemColors.Control
        Me.Radio性能地域係数09.Location = New System.Drawing.Point(38, 74)
        Me.Radio性能地域係数09.Name = "Radio性能地域係数09"
        Me.Radio性能地域係数09.Size = New System.Drawing.Size(100, 22)
        Me.Radio性能地域係数09.TabIndex = 16
        Me.Radio性能地域係数09.TabStop = True
        Me.Radio性能地域係数09.Tag = "3"
        Me.Radio性能地域係数09.Text = "0.9"
        Me.Radio性能地域係数09.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio性能地域係数09.UseVisualStyleBackColor = False
        '
        'Radio性能地域係数10
        '
        Me.Radio性能地域係数10.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio性能地域係数10.BackColor = System.Drawing.SystemColors.Control
        Me.Radio性能地域係数10.Location = New System.Drawing.Point(38, 46)
        Me.Radio性能地域係数10.Name = "Radio性能地域係数10"
        Me.Radio性能地域係数10.Size = New System.Drawing.Size(100, 22)
        Me.Radio性能地域係数10.TabIndex = 15
        Me.Radio性能地域係数10.TabStop = True
        Me.Radio性能地域係数10.Tag = "2"
        Me.Radio性能地域係数10.Text = "1.0"
        Me.Radio性能地域係数10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio性能地域係数10.UseVisualStyleBackColor = False
        '
        'Radio性能地域係数12
        '
        Me.Radio性能地域係数12.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio性能地域係数12.BackColor = System.Drawing.SystemColors.Control
        Me.Radio性能地域係数12.Location = New System.Drawing.Point(38, 18)
        Me.Radio性能地域係数12.Name = "Radio性能地域係数12"
        Me.Radio性能地域係数12.Size = New System.Drawing.Size(100, 22)
        Me.Radio性能地域係数12.TabIndex = 14
        Me.Radio性能地域係数12.TabStop = True
        Me.Radio性能地域係数12.Tag = "1"
        Me.Radio性能地域係数12.Text = "1.2"
        Me.Radio性能地域係数12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio性能地域係数12.UseVisualStyleBackColor = False
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage8.Controls.Add(Me.GroupBox63)
        Me.TabPage8.Controls.Add(Me.GroupBox60)
        Me.TabPage8.Controls.Add(Me.GroupBox57)
        Me.TabPage8.Controls.Add(Me.GroupBox54)
        Me.TabPage8.Controls.Add(Me.GroupBox48)
        Me.TabPage8.Location = New System.Drawing.Point(4, 38)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(566, 338)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "準耐力壁等"
        '
        'GroupBox63
        '
        Me.GroupBox63.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox63.Controls.Add(Me.Label114)
        Me.GroupBox63.Controls.Add(Me.Label115)
        Me.GroupBox63.Controls.Add(Me.Text小窓高)
        Me.GroupBox63.Controls.Add(Me.Text腰窓中)
        Me.GroupBox63.Controls.Add(Me.Label116)
        Me.GroupBox63.Controls.Add(Me.Label117)
        Me.GroupBox63.Controls.Add(Me.Text腰窓大)
        Me.GroupBox63.Controls.Add(Me.Text掃出高)
        Me.GroupBox63.ForeColor = System.Drawing.Color.Black
        Me.GroupBox63.Location = New System.Drawing.Point(414, 10)
        Me.GroupBox63.Name = "GroupBox63"
        Me.GroupBox63.Size = New System.Drawing.Size(141, 135)
        Me.GroupBox63.TabIndex = 13
        Me.GroupBox63.TabStop = False
        Me.GroupBox63.Text = "腰壁等開口部高さ mm"
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.BackColor = System.Drawing.SystemColors.Control
        Me.Label114.Location = New System.Drawing.Point(6, 89)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(29, 12)
        Me.Label114.TabIndex = 20
        Me.Label114.Text = "小窓"
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.BackColor = System.Drawing.SystemColors.Control
        Me.Label115.Location = New System.Drawing.Point(6, 65)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(53, 12)
        Me.Label115.TabIndex = 19
        Me.Label115.Text = "腰高窓中"
        '
        'Text小窓高
        '
        Me.Text小窓高.Location = New System.Drawing.Point(74, 86)
        Me.Text小窓高.Name = "Text小窓高"
        Me.Text小窓高.Size = New System.Drawing.Size(51, 19)
        Me.Text小窓高.TabIndex = 18
        Me.Text小窓高.Tag = "113"
        '
        'Text腰窓中
        '
        Me.Text腰窓中.Location = New System.Drawing.Point(74, 62)
        Me.Text腰窓中.Name = "Text腰窓中"
        Me.Text腰窓中.Size = New System.Drawing.Size(51, 19)
        Me.Text腰窓中.TabIndex = 17
        Me.Text腰窓中.Tag = "112"
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.BackColor = System.Drawing.SystemColors.Control
        Me.Label116.Location = New System.Drawing.Point(6, 41)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(53, 12)
        Me.Label116.TabIndex = 16
        Me.Label116.Text = "腰高窓大"
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.BackColor = System.Drawing.SystemColors.Control
        Me.Label117.Location = New System.Drawing.Point(6, 17)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(65, 12)
        Me.Label117.TabIndex = 15
        Me.Label117.Text = "掃出・ドア"
        '
        'Text腰窓大
        '
        Me.Text腰窓大.Location = New System.Drawing.Point(74, 38)
        Me.Text腰窓大.Name = "Text腰窓大"
        Me.Text腰窓大.Size = New System.Drawing.Size(51, 19)
        Me.Text腰窓大.TabIndex = 14
        Me.Text腰窓大.Tag = "111"
        '
        'Text掃出高
        '
        Me.Text掃出高.Location = New System.Drawing.Point(74, 14)
        Me.Text掃出高.Name = "Text掃出高"
        Me.Text掃出高.Size = New System.Drawing.Size(51, 19)
        Me.Text掃出高.TabIndex = 13
        Me.Text掃出高.Tag = "110"
        '
        'GroupBox60
        '
        Me.GroupBox60.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox60.Controls.Add(Me.GroupBox61)
        Me.GroupBox60.Controls.Add(Me.GroupBox62)
        Me.GroupBox60.ForeColor = System.Drawing.Color.Black
        Me.GroupBox60.Location = New System.Drawing.Point(280, 10)
        Me.GroupBox60.Name = "GroupBox60"
        Me.GroupBox60.Size = New System.Drawing.Size(114, 135)
        Me.GroupBox60.TabIndex = 12
        Me.GroupBox60.TabStop = False
        Me.GroupBox60.Text = "天井高さ"
        '
        'GroupBox61
        '
        Me.GroupBox61.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox61.Controls.Add(Me.Text天井平家)
        Me.GroupBox61.ForeColor = System.Drawing.Color.Black
        Me.GroupBox61.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox61.Name = "GroupBox61"
        Me.GroupBox61.Size = New System.Drawing.Size(102, 40)
        Me.GroupBox61.TabIndex = 5
        Me.GroupBox61.TabStop = False
        Me.GroupBox61.Text = "平家建 mm"
        '
        'Text天井平家
        '
        Me.Text天井平家.Location = New System.Drawing.Point(41, 14)
        Me.Text天井平家.Name = "Text天井平家"
        Me.Text天井平家.Size = New System.Drawing.Size(51, 19)
        Me.Text天井平家.TabIndex = 12
        Me.Text天井平家.Tag = "107"
        '
        'GroupBox62
        '
        Me.GroupBox62.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox62.Controls.Add(Me.Label112)
        Me.GroupBox62.Controls.Add(Me.Label113)
        Me.GroupBox62.Controls.Add(Me.Text天井２階)
        Me.GroupBox62.Controls.Add(Me.Text天井１階)
        Me.GroupBox62.ForeColor = System.Drawing.Color.Black
        Me.GroupBox62.Location = New System.Drawing.Point(6, 64)
        Me.GroupBox62.Name = "GroupBox62"
        Me.GroupBox62.Size = New System.Drawing.Size(102, 64)
        Me.GroupBox62.TabIndex = 6
        Me.GroupBox62.TabStop = False
        Me.GroupBox62.Text = "２階建 mm"
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.BackColor = System.Drawing.SystemColors.Control
        Me.Label112.Location = New System.Drawing.Point(6, 41)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(29, 12)
        Me.Label112.TabIndex = 16
        Me.Label112.Text = "２階"
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.BackColor = System.Drawing.SystemColors.Control
        Me.Label113.Location = New System.Drawing.Point(6, 17)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(29, 12)
        Me.Label113.TabIndex = 15
        Me.Label113.Text = "１階"
        '
        'Text天井２階
        '
        Me.Text天井２階.Location = New System.Drawing.Point(41, 38)
        Me.Text天井２階.Name = "Text天井２階"
        Me.Text天井２階.Size = New System.Drawing.Size(51, 19)
        Me.Text天井２階.TabIndex = 14
        Me.Text天井２階.Tag = "109"
        '
        'Text天井１階
        '
        Me.Text天井１階.Location = New System.Drawing.Point(41, 14)
        Me.Text天井１階.Name = "Text天井１階"
        Me.Text天井１階.Size = New System.Drawing.Size(51, 19)
        Me.Text天井１階.TabIndex = 13
        Me.Text天井１階.Tag = "108"
        '
        'GroupBox57
        '
        Me.GroupBox57.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox57.Controls.Add(Me.GroupBox58)
        Me.GroupBox57.Controls.Add(Me.GroupBox59)
        Me.GroupBox57.ForeColor = System.Drawing.Color.Black
        Me.GroupBox57.Location = New System.Drawing.Point(147, 10)
        Me.GroupBox57.Name = "GroupBox57"
        Me.GroupBox57.Size = New System.Drawing.Size(114, 135)
        Me.GroupBox57.TabIndex = 11
        Me.GroupBox57.TabStop = False
        Me.GroupBox57.Text = "横架材間内法高"
        '
        'GroupBox58
        '
        Me.GroupBox58.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox58.Controls.Add(Me.Text横架平家)
        Me.GroupBox58.ForeColor = System.Drawing.Color.Black
        Me.GroupBox58.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox58.Name = "GroupBox58"
        Me.GroupBox58.Size = New System.Drawing.Size(102, 40)
        Me.GroupBox58.TabIndex = 5
        Me.GroupBox58.TabStop = False
        Me.GroupBox58.Text = "平家建 mm"
        '
        'Text横架平家
        '
        Me.Text横架平家.Location = New System.Drawing.Point(41, 14)
        Me.Text横架平家.Name = "Text横架平家"
        Me.Text横架平家.Size = New System.Drawing.Size(51, 19)
        Me.Text横架平家.TabIndex = 12
        Me.Text横架平家.Tag = "104"
        '
        'GroupBox59
        '
        Me.GroupBox59.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox59.Controls.Add(Me.Label110)
        Me.GroupBox59.Controls.Add(Me.Label111)
        Me.GroupBox59.Controls.Add(Me.Text横架２階)
        Me.GroupBox59.Controls.Add(Me.Text横架１階)
        Me.GroupBox59.ForeColor = System.Drawing.Color.Black
        Me.GroupBox59.Location = New System.Drawing.Point(6, 64)
        Me.GroupBox59.Name = "GroupBox59"
        Me.GroupBox59.Size = New System.Drawing.Size(102, 64)
        Me.GroupBox59.TabIndex = 6
        Me.GroupBox59.TabStop = False
        Me.GroupBox59.Text = "２階建 mm"
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.BackColor = System.Drawing.SystemColors.Control
        Me.Label110.Location = New System.Drawing.Point(6, 41)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(29, 12)
        Me.Label110.TabIndex = 16
        Me.Label110.Text = "２階"
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.BackColor = System.Drawing.SystemColors.Control
        Me.Label111.Location = New System.Drawing.Point(6, 17)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(29, 12)
        Me.Label111.TabIndex = 15
        Me.Label111.Text = "１階"
        '
        'Text横架２階
        '
        Me.Text横架２階.Location = New System.Drawing.Point(41, 38)
        Me.Text横架２階.Name = "Text横架２階"
        Me.Text横架２階.Size = New System.Drawing.Size(51, 19)
        Me.Text横架２階.TabIndex = 14
        Me.Text横架２階.Tag = "106"
        '
        'Text横架１階
        '
        Me.Text横架１階.Location = New System.Drawing.Point(41, 14)
        Me.Text横架１階.Name = "Text横架１階"
        Me.Text横架１階.Size = New System.Drawing.Size(51, 19)
        Me.Text横架１階.TabIndex = 13
        Me.Text横架１階.Tag = "105"
        '
        'GroupBox54
        '
        Me.GroupBox54.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox54.Controls.Add(Me.GroupBox55)
        Me.GroupBox54.Controls.Add(Me.GroupBox56)
        Me.GroupBox54.ForeColor = System.Drawing.Color.Black
        Me.GroupBox54.Location = New System.Drawing.Point(13, 10)
        Me.GroupBox54.Name = "GroupBox54"
        Me.GroupBox54.Size = New System.Drawing.Size(114, 135)
        Me.GroupBox54.TabIndex = 10
        Me.GroupBox54.TabStop = False
        Me.GroupBox54.Text = "階高"
        '
        'GroupBox55
        '
        Me.GroupBox55.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox55.Controls.Add(Me.Text階高平家)
        Me.GroupBox55.ForeColor = System.Drawing.Color.Black
        Me.GroupBox55.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox55.Name = "GroupBox55"
        Me.GroupBox55.Size = New System.Drawing.Size(102, 40)
        Me.GroupBox55.TabIndex = 5
        Me.GroupBox55.TabStop = False
        Me.GroupBox55.Text = "平家建 mm"
        '
        'Text階高平家
        '
        Me.Text階高平家.Location = New System.Drawing.Point(41, 14)
        Me.Text階高平家.Name = "Text階高平家"
        Me.Text階高平家.Size = New System.Drawing.Size(51, 19)
        Me.Text階高平家.TabIndex = 12
        Me.Text階高平家.Tag = "101"
        '
        'GroupBox56
        '
        Me.GroupBox56.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox56.Controls.Add(Me.Label102)
        Me.GroupBox56.Controls.Add(Me.Label109)
        Me.GroupBox56.Controls.Add(Me.Text階高２階)
        Me.GroupBox56.Controls.Add(Me.Text階高１階)
        Me.GroupBox56.ForeColor = System.Drawing.Color.Black
        Me.GroupBox56.Location = New System.Drawing.Point(6, 64)
        Me.GroupBox56.Name = "GroupBox56"
        Me.GroupBox56.Size = New System.Drawing.Size(102, 64)
        Me.GroupBox56.TabIndex = 6
        Me.GroupBox56.TabStop = False
        Me.GroupBox56.Text = "２階建 mm"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.BackColor = System.Drawing.SystemColors.Control
        Me.Label102.Location = New System.Drawing.Point(6, 41)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(29, 12)
        Me.Label102.TabIndex = 16
        Me.Label102.Text = "２階"
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.BackColor = System.Drawing.SystemColors.Control
        Me.Label109.Location = New System.Drawing.Point(6, 17)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(29, 12)
        Me.Label109.TabIndex = 15
        Me.Label109.Text = "１階"
        '
        'Text階高２階
        '
        Me.Text階高２階.Location = New System.Drawing.Point(41, 38)
        Me.Text階高２階.Name = "Text階高２階"
        Me.Text階高２階.Size = New System.Drawing.Size(51, 19)
        Me.Text階高２階.TabIndex = 14
        Me.Text階高２階.Tag = "103"
        '
        'Text階高１階
        '
        Me.Text階高１階.Location = New System.Drawing.Point(41, 14)
        Me.Text階高１階.Name = "Text階高１階"
        Me.Text階高１階.Size = New System.Drawing.Size(51, 19)
        Me.Text階高１階.TabIndex = 13
        Me.Text階高１階.Tag = "102"
        '
        'GroupBox48
        '
        Me.GroupBox48.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox48.Controls.Add(Me.GroupBox49)
        Me.GroupBox48.Controls.Add(Me.GroupBox50)
        Me.GroupBox48.Controls.Add(Me.GroupBox51)
        Me.GroupBox48.ForeColor = System.Drawing.Color.Black
        Me.GroupBox48.Location = New System.Drawing.Point(13, 150)
        Me.GroupBox48.Name = "GroupBox48"
        Me.GroupBox48.Size = New System.Drawing.Size(542, 185)
        Me.GroupBox48.TabIndex = 9
        Me.GroupBox48.TabStop = False
        Me.GroupBox48.Text = "面材倍率"
        '
        'GroupBox49
        '
        Me.GroupBox49.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox49.Controls.Add(Me.Text準５倍率)
        Me.GroupBox49.Controls.Add(Me.Text準５材質)
        Me.GroupBox49.Controls.Add(Me.Text準４材質)
        Me.GroupBox49.Controls.Add(Me.Text準３材質)
        Me.GroupBox49.Controls.Add(Me.Label93)
        Me.GroupBox49.Controls.Add(Me.Label94)
        Me.GroupBox49.Controls.Add(Me.Label95)
        Me.GroupBox49.Controls.Add(Me.Label96)
        Me.GroupBox49.Controls.Add(Me.Label97)
        Me.GroupBox49.Controls.Add(Me.Text準４倍率)
        Me.GroupBox49.Controls.Add(Me.Text準３倍率)
        Me.GroupBox49.ForeColor = System.Drawing.Color.Black
        Me.GroupBox49.Location = New System.Drawing.Point(6, 90)
        Me.GroupBox49.Name = "GroupBox49"
        Me.GroupBox49.Size = New System.Drawing.Size(375, 88)
        Me.GroupBox49.TabIndex = 8
        Me.GroupBox49.TabStop = False
        Me.GroupBox49.Text = "内部"
        '
        'Text準５倍率
        '
        Me.Text準５倍率.Location = New System.Drawing.Point(310, 62)
        Me.Text準５倍率.Name = "Text準５倍率"
        Me.Text準５倍率.Size = New System.Drawing.Size(51, 19)
        Me.Text準５倍率.TabIndex = 25
        Me.Text準５倍率.Tag = "122"
        '
        'Text準５材質
        '
        Me.Text準５材質.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text準５材質.Location = New System.Drawing.Point(69, 62)
        Me.Text準５材質.Name = "Text準５材質"
        Me.Text準５材質.Size = New System.Drawing.Size(233, 19)
        Me.Text準５材質.TabIndex = 24
        Me.Text準５材質.Tag = "121"
        '
        'Text準４材質
        '
        Me.Text準４材質.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text準４材質.Location = New System.Drawing.Point(69, 38)
        Me.Text準４材質.Name = "Text準４材質"
        Me.Text準４材質.Size = New System.Drawing.Size(233, 19)
        Me.Text準４材質.TabIndex = 23
        Me.Text準４材質.Tag = "119"
        '
        'Text準３材質
        '
        Me.Text準３材質.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text準３材質.Location = New System.Drawing.Point(69, 14)
        Me.Text準３材質.Name = "Text準３材質"
        Me.Text準３材質.Size = New System.Drawing.Size(233, 19)
        Me.Text準３材質.TabIndex = 22
        Me.Text準３材質.Tag = "117"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.BackColor = System.Drawing.SystemColors.Control
        Me.Label93.Location = New System.Drawing.Point(320, 0)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(29, 12)
        Me.Label93.TabIndex = 21
        Me.Label93.Text = "倍率"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.BackColor = System.Drawing.SystemColors.Control
        Me.Label94.Location = New System.Drawing.Point(162, 0)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(29, 12)
        Me.Label94.TabIndex = 20
        Me.Label94.Text = "材質"
        '
        'Label95
        '
        Me.Label95.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label95.ForeColor = System.Drawing.Color.White
        Me.Label95.Location = New System.Drawing.Point(6, 64)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(50, 15)
        Me.Label95.TabIndex = 17
        Me.Label95.Text = "⑤"
        Me.Label95.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label96
        '
        Me.Label96.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label96.ForeColor = System.Drawing.Color.White
        Me.Label96.Location = New System.Drawing.Point(6, 40)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(50, 15)
        Me.Label96.TabIndex = 16
        Me.Label96.Text = "④"
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label97
        '
        Me.Label97.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label97.ForeColor = System.Drawing.Color.White
        Me.Label97.Location = New System.Drawing.Point(6, 15)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(50, 15)
        Me.Label97.TabIndex = 15
        Me.Label97.Text = "③"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text準４倍率
        '
        Me.Text準４倍率.Location = New System.Drawing.Point(310, 38)
        Me.Text準４倍率.Name = "Text準４倍率"
        Me.Text準４倍率.Size = New System.Drawing.Size(51, 19)
        Me.Text準４倍率.TabIndex = 14
        Me.Text準４倍率.Tag = "120"
        '
        'Text準３倍率
        '
        Me.Text準３倍率.Location = New System.Drawing.Point(310, 14)
        Me.Text準３倍率.Name = "Text準３倍率"
        Me.Text準３倍率.Size = New System.Drawing.Size(51, 19)
        Me.Text準３倍率.TabIndex = 13
        Me.Text準３倍率.Tag = "118"
        '
        'GroupBox50
        '
        Me.GroupBox50.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox50.Controls.Add(Me.Label準２材質)
        Me.GroupBox50.Controls.Add(Me.Label98)
        Me.GroupBox50.Controls.Add(Me.Label99)
        Me.GroupBox50.Controls.Add(Me.Text準２倍率)
        Me.GroupBox50.Controls.Add(Me.Text準１倍率)
        Me.GroupBox50.Controls.Add(Me.Label100)
        Me.GroupBox50.Controls.Add(Me.Label101)
        Me.GroupBox50.Controls.Add(Me.Text準１材質)
        Me.GroupBox50.ForeColor = System.Drawing.Color.Black
        Me.GroupBox50.Location = New System.Drawing.Point(6, 15)
        Me.GroupBox50.Name = "GroupBox50"
        Me.GroupBox50.Size = New System.Drawing.Size(375, 67)
        Me.GroupBox50.TabIndex = 7
        Me.GroupBox50.TabStop = False
        Me.GroupBox50.Text = "外部"
        '
        'Label準２材質
        '
        Me.Label準２材質.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label準２材質.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label準２材質.Location = New System.Drawing.Point(69, 38)
        Me.Label準２材質.Name = "Label準２材質"
        Me.Label準２材質.Size = New System.Drawing.Size(233, 19)
        Me.Label準２材質.TabIndex = 21
        Me.Label準２材質.Tag = ""
        Me.Label準２材質.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.BackColor = System.Drawing.SystemColors.Control
        Me.Label98.Location = New System.Drawing.Point(320, 0)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(29, 12)
        Me.Label98.TabIndex = 20
        Me.Label98.Text = "倍率"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.BackColor = System.Drawing.SystemColors.Control
        Me.Label99.Location = New System.Drawing.Point(162, 0)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(29, 12)
        Me.Label99.TabIndex = 19
        Me.Label99.Text = "材質"
        '
        'Text準２倍率
        '
        Me.Text準２倍率.Location = New System.Drawing.Point(310, 38)
        Me.Text準２倍率.Name = "Text準２倍率"
        Me.Text準２倍率.Size = New System.Drawing.Size(51, 19)
        Me.Text準２倍率.TabIndex = 18
        Me.Text準２倍率.Tag = "116"
        '
        'Text準１倍率
        '
        Me.Text準１倍率.Location = New System.Drawing.Point(310, 14)
        Me.Text準１倍率.Name = "Text準１倍率"
        Me.Text準１倍率.Size = New System.Drawing.Size(51, 19)
        Me.Text準１倍率.TabIndex = 17
        Me.Text準１倍率.Tag = "115"
        '
        'Label100
        '
        Me.Label100.BackColor = System.Drawing.Color.Blue
        Me.Label100.ForeColor = System.Drawing.Color.White
        Me.Label100.Location = New System.Drawing.Point(6, 40)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(50, 15)
        Me.Label100.TabIndex = 16
        Me.Label100.Text = "②"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label101
        '
        Me.Label101.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label101.ForeColor = System.Drawing.Color.White
        Me.Label101.Location = New System.Drawing.Point(6, 15)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(50, 15)
        Me.Label101.TabIndex = 15
        Me.Label101.Text = "①"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text準１材質
        '
        Me.Text準１材質.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text準１材質.Location = New System.Drawing.Point(69, 14)
        Me.Text準１材質.Name = "Text準１材質"
        Me.Text準１材質.Size = New System.Drawing.Size(233, 19)
        Me.Text準１材質.TabIndex = 13
        Me.Text準１材質.Tag = "114"
        '
        'GroupBox51
        '
        Me.GroupBox51.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox51.Controls.Add(Me.Label103)
        Me.GroupBox51.Controls.Add(Me.GroupBox52)
        Me.GroupBox51.Controls.Add(Me.GroupBox53)
        Me.GroupBox51.ForeColor = System.Drawing.Color.Black
        Me.GroupBox51.Location = New System.Drawing.Point(389, 15)
        Me.GroupBox51.Name = "GroupBox51"
        Me.GroupBox51.Size = New System.Drawing.Size(146, 163)
        Me.GroupBox51.TabIndex = 9
        Me.GroupBox51.TabStop = False
        Me.GroupBox51.Text = "外部＋内部"
        '
        'Label103
        '
        Me.Label103.BackColor = System.Drawing.Color.Olive
        Me.Label103.ForeColor = System.Drawing.Color.White
        Me.Label103.Location = New System.Drawing.Point(14, 18)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(50, 15)
        Me.Label103.TabIndex = 16
        Me.Label103.Text = "⑥"
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox52
        '
        Me.GroupBox52.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox52.Controls.Add(Me.Radio準６５)
    End Sub

End Class
