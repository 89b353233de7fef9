Partial Class kankyo
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。 
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(kankyo))
        Me.Check自動保存.Size = New System.Drawing.Size(100, 16)
        Me.Check自動保存.TabIndex = 1
        Me.Check自動保存.Text = "自動保存する"
        Me.Check自動保存.UseVisualStyleBackColor = True
        Me.GroupBox14.Controls.Add(Me.Checkフォームタイトル)
        Me.GroupBox14.ForeColor = System.Drawing.Color.Black
        Me.GroupBox14.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(205, 68)
        Me.GroupBox14.TabIndex = 0
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "フォームタイトル"
        Me.Checkフォームタイトル.Location = New System.Drawing.Point(45, 29)
        Me.Checkフォームタイトル.Name = "Checkフォームタイトル"
        Me.Checkフォームタイトル.Size = New System.Drawing.Size(114, 16)
        Me.Checkフォームタイトル.TabIndex = 0
        Me.Checkフォームタイトル.Text = "DataFile名使用"
        Me.Checkフォームタイトル.UseVisualStyleBackColor = True
        Me.GroupBox17.Controls.Add(Me.Comboプリンター)
        Me.GroupBox17.ForeColor = System.Drawing.Color.Black
        Me.GroupBox17.Location = New System.Drawing.Point(450, 313)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(414, 45)
        Me.GroupBox17.TabIndex = 3
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "プリンターの設定"
        Me.GroupBox17.Visible = False
        Me.Comboプリンター.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comboプリンター.FormattingEnabled = True
        Me.Comboプリンター.Location = New System.Drawing.Point(146, 16)
        Me.Comboプリンター.Name = "Comboプリンター"
        Me.Comboプリンター.Size = New System.Drawing.Size(239, 20)
        Me.Comboプリンター.Sorted = True
        Me.Comboプリンター.TabIndex = 0
        Me.GroupBox18.Controls.Add(Me.Checkプリンター設定)
        Me.GroupBox18.Controls.Add(Me.Label18)
        Me.GroupBox18.ForeColor = System.Drawing.Color.Black
        Me.GroupBox18.Location = New System.Drawing.Point(11, 313)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(414, 53)
        Me.GroupBox18.TabIndex = 4
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "印刷時の紙の大きさ・方向の設定"
        Me.GroupBox18.Visible = False
        Me.Checkプリンター設定.Location = New System.Drawing.Point(45, 30)
        Me.Checkプリンター設定.Name = "Checkプリンター設定"
        Me.Checkプリンター設定.Size = New System.Drawing.Size(280, 16)
        Me.Checkプリンター設定.TabIndex = 12
        Me.Checkプリンター設定.Text = "プリンタードライバーのプロパティで設定する"
        Me.Checkプリンター設定.UseVisualStyleBackColor = True
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(43, 15)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(257, 12)
        Me.Label18.TabIndex = 11
        Me.Label18.Text = "印刷時にエラーが出た場合、チェックを付ける"
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.GroupBox74)
        Me.TabPage3.Controls.Add(Me.GroupBox31)
        Me.TabPage3.Controls.Add(Me.GroupBox30)
        Me.TabPage3.Controls.Add(Me.GroupBox29)
        Me.TabPage3.Controls.Add(Me.GroupBox26)
        Me.TabPage3.Location = New System.Drawing.Point(4, 21)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(566, 355)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "重心その他係数"
        Me.GroupBox74.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox74.Controls.Add(Me.Combo風圧)
        Me.GroupBox74.ForeColor = System.Drawing.Color.Black
        Me.GroupBox74.Location = New System.Drawing.Point(420, 170)
        Me.GroupBox74.Name = "GroupBox74"
        Me.GroupBox74.Size = New System.Drawing.Size(143, 45)
        Me.GroupBox74.TabIndex = 5
        Me.GroupBox74.TabStop = False
        Me.GroupBox74.Text = "風圧時壁量係数 cm/m2"
        Me.Combo風圧.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo風圧.FormattingEnabled = True
        Me.Combo風圧.Location = New System.Drawing.Point(26, 18)
        Me.Combo風圧.Name = "Combo風圧"
        Me.Combo風圧.Size = New System.Drawing.Size(83, 20)
        Me.Combo風圧.TabIndex = 0
        Me.GroupBox31.Controls.Add(Me.Text静岡性能ばらつき)
        Me.GroupBox31.Controls.Add(Me.Text静岡地震係数)
        Me.GroupBox31.Controls.Add(Me.Check静岡性能ばらつき計算)
        Me.GroupBox31.Controls.Add(Me.Check静岡性能ばらつき)
        Me.GroupBox31.Controls.Add(Me.Check静岡地震係数)
        Me.GroupBox31.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox31.ForeColor = System.Drawing.Color.Black
        Me.GroupBox31.Location = New System.Drawing.Point(3, 290)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Size = New System.Drawing.Size(560, 62)
        Me.GroupBox31.TabIndex = 4
        Me.GroupBox31.TabStop = False
        Me.GroupBox31.Text = "静岡県の壁量・釣り合いの確保に対応する場合は、両方ともチェックを入れる"
        Me.Text静岡性能ばらつき.Location = New System.Drawing.Point(170, 38)
        Me.Text静岡性能ばらつき.Name = "Text静岡性能ばらつき"
        Me.Text静岡性能ばらつき.Size = New System.Drawing.Size(49, 19)
        Me.Text静岡性能ばらつき.TabIndex = 12
        Me.Text静岡性能ばらつき.Tag = "33"
        Me.Text静岡地震係数.Location = New System.Drawing.Point(170, 18)
        Me.Text静岡地震係数.Name = "Text静岡地震係数"
        Me.Text静岡地震係数.Size = New System.Drawing.Size(49, 19)
        Me.Text静岡地震係数.TabIndex = 11
        Me.Text静岡地震係数.Tag = "32"
        Me.Check静岡性能ばらつき計算.AutoSize = True
        Me.Check静岡性能ばらつき計算.Location = New System.Drawing.Point(307, 40)
        Me.Check静岡性能ばらつき計算.Name = "Check静岡性能ばらつき計算"
        Me.Check静岡性能ばらつき計算.Size = New System.Drawing.Size(216, 16)
        Me.Check静岡性能ばらつき計算.TabIndex = 3
        Me.Check静岡性能ばらつき計算.Text = "耐震性能ばらつきを性能表示に使用"
        Me.Check静岡性能ばらつき計算.UseVisualStyleBackColor = True
        Me.Check静岡性能ばらつき.AutoSize = True
        Me.Check静岡性能ばらつき.Location = New System.Drawing.Point(20, 40)
        Me.Check静岡性能ばらつき.Name = "Check静岡性能ばらつき"
        Me.Check静岡性能ばらつき.Size = New System.Drawing.Size(144, 16)
        Me.Check静岡性能ばらつき.TabIndex = 2
        Me.Check静岡性能ばらつき.Text = "真の耐震性能ばらつき"
        Me.Check静岡性能ばらつき.UseVisualStyleBackColor = True
        Me.Check静岡地震係数.AutoSize = True
        Me.Check静岡地震係数.Location = New System.Drawing.Point(20, 20)
        Me.Check静岡地震係数.Name = "Check静岡地震係数"
        Me.Check静岡地震係数.Size = New System.Drawing.Size(96, 16)
        Me.Check静岡地震係数.TabIndex = 1
        Me.Check静岡地震係数.Text = "地震地域係数"
        Me.Check静岡地震係数.UseVisualStyleBackColor = True
        Me.GroupBox30.Controls.Add(Me.Label40)
        Me.GroupBox30.Controls.Add(Me.Check新潟県壁量採用)
        Me.GroupBox30.Controls.Add(Me.Label39)
        Me.GroupBox30.Controls.Add(Me.Text多雪最深積雪)
        Me.GroupBox30.ForeColor = System.Drawing.Color.Black
        Me.GroupBox30.Location = New System.Drawing.Point(3, 220)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Size = New System.Drawing.Size(560, 45)
        Me.GroupBox30.TabIndex = 3
        Me.GroupBox30.TabStop = False
        Me.GroupBox30.Text = "多雪区域における建築物の地震時壁量"
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(155, 21)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(17, 12)
        Me.Label40.TabIndex = 19
        Me.Label40.Text = "ｍ"
        Me.Check新潟県壁量採用.AutoSize = True
        Me.Check新潟県壁量採用.Location = New System.Drawing.Point(182, 20)
        Me.Check新潟県壁量採用.Name = "Check新潟県壁量採用"
        Me.Check新潟県壁量採用.Size = New System.Drawing.Size(372, 16)
        Me.Check新潟県壁量採用.TabIndex = 18
        Me.Check新潟県壁量採用.Text = "新潟県の壁量を採用（積雪深さを１～３ｍまで０．５ｍピッチ）"
        Me.Check新潟県壁量採用.UseVisualStyleBackColor = True
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(10, 21)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(89, 12)
        Me.Label39.TabIndex = 17
        Me.Label39.Text = "垂直最深積雪量"
        Me.Text多雪最深積雪.Location = New System.Drawing.Point(105, 17)
        Me.Text多雪最深積雪.Name = "Text多雪最深積雪"
        Me.Text多雪最深積雪.Size = New System.Drawing.Size(49, 19)
        Me.Text多雪最深積雪.TabIndex = 12
        Me.Text多雪最深積雪.Tag = "31"
        Me.GroupBox29.Controls.Add(Me.Radio第３種地盤)
        Me.GroupBox29.Controls.Add(Me.Radio第２種地盤)
        Me.GroupBox29.Controls.Add(Me.Radio第１種地盤)
        Me.GroupBox29.Controls.Add(Me.Text第３種地盤係数)
        Me.GroupBox29.Controls.Add(Me.Text第２種地盤係数)
        Me.GroupBox29.Controls.Add(Me.Text第１種地盤係数)
        Me.GroupBox29.ForeColor = System.Drawing.Color.Black
        Me.GroupBox29.Location = New System.Drawing.Point(3, 170)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(411, 45)
        Me.GroupBox29.TabIndex = 2
        Me.GroupBox29.TabStop = False
        Me.GroupBox29.Text = "地盤種別係数"
        Me.Radio第３種地盤.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio第３種地盤.BackColor = System.Drawing.SystemColors.Control
        Me.Radio第３種地盤.Location = New System.Drawing.Point(276, 18)
        Me.Radio第３種地盤.Name = "Radio第３種地盤"
        Me.Radio第３種地盤.Size = New System.Drawing.Size(75, 20)
        Me.Radio第３種地盤.TabIndex = 21
        Me.Radio第３種地盤.TabStop = True
        Me.Radio第３種地盤.Tag = "3"
        Me.Radio第３種地盤.Text = "第３種地盤"
        Me.Radio第３種地盤.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio第３種地盤.UseVisualStyleBackColor = False
        Me.Radio第２種地盤.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio第２種地盤.BackColor = System.Drawing.SystemColors.Control
        Me.Radio第２種地盤.Location = New System.Drawing.Point(145, 18)
        Me.Radio第２種地盤.Name = "Radio第２種地盤"
        Me.Radio第２種地盤.Size = New System.Drawing.Size(75, 20)
        Me.Radio第２種地盤.TabIndex = 20
        Me.Radio第２種地盤.TabStop = True
        Me.Radio第２種地盤.Tag = "2"
        Me.Radio第２種地盤.Text = "第２種地盤"
        Me.Radio第２種地盤.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio第２種地盤.UseVisualStyleBackColor = False
        Me.Radio第１種地盤.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio第１種地盤.BackColor = System.Drawing.SystemColors.Control
        Me.Radio第１種地盤.Location = New System.Drawing.Point(12, 18)
        Me.Radio第１種地盤.Name = "Radio第１種地盤"
        Me.Radio第１種地盤.Size = New System.Drawing.Size(75, 20)
        Me.Radio第１種地盤.TabIndex = 19
        Me.Radio第１種地盤.TabStop = True
        Me.Radio第１種地盤.Tag = "1"
        Me.Radio第１種地盤.Text = "第１種地盤"
        Me.Radio第１種地盤.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio第１種地盤.UseVisualStyleBackColor = False
        Me.Text第３種地盤係数.Location = New System.Drawing.Point(352, 18)
        Me.Text第３種地盤係数.Name = "Text第３種地盤係数"
        Me.Text第３種地盤係数.Size = New System.Drawing.Size(49, 19)
        Me.Text第３種地盤係数.TabIndex = 12
        Me.Text第３種地盤係数.Tag = "30"
        Me.Text第２種地盤係数.Location = New System.Drawing.Point(221, 18)
        Me.Text第２種地盤係数.Name = "Text第２種地盤係数"
        Me.Text第２種地盤係数.Size = New System.Drawing.Size(49, 19)
        Me.Text第２種地盤係数.TabIndex = 11
        Me.Text第２種地盤係数.Tag = "29"
        Me.Text第１種地盤係数.Location = New System.Drawing.Point(88, 18)
        Me.Text第１種地盤係数.Name = "Text第１種地盤係数"
        Me.Text第１種地盤係数.Size = New System.Drawing.Size(49, 19)
        Me.Text第１種地盤係数.TabIndex = 10
        Me.Text第１種地盤係数.Tag = "28"
        Me.GroupBox26.Controls.Add(Me.Radio重み新基準)
        Me.GroupBox26.Controls.Add(Me.Radio重み旧基準)
        Me.GroupBox26.Controls.Add(Me.Label28)
        Me.GroupBox26.Controls.Add(Me.Label27)
        Me.GroupBox26.Controls.Add(Me.Label26)
        Me.GroupBox26.Controls.Add(Me.Label25)
        Me.GroupBox26.Controls.Add(Me.GroupBox28)
        Me.GroupBox26.Controls.Add(Me.GroupBox27)
        Me.GroupBox26.Controls.Add(Me.Check重付け採用)
        Me.GroupBox26.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox26.ForeColor = System.Drawing.Color.Black
        Me.GroupBox26.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(560, 161)
        Me.GroupBox26.TabIndex = 0
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "重みづけの係数（重心計算に採用）"
        Me.Radio重み新基準.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio重み新基準.BackColor = System.Drawing.SystemColors.Control
        Me.Radio重み新基準.Location = New System.Drawing.Point(434, 50)
        Me.Radio重み新基準.Name = "Radio重み新基準"
        Me.Radio重み新基準.Size = New System.Drawing.Size(100, 22)
        Me.Radio重み新基準.TabIndex = 17
        Me.Radio重み新基準.TabStop = True
        Me.Radio重み新基準.Tag = "2"
        Me.Radio重み新基準.Text = "新基準採用"
        Me.Radio重み新基準.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio重み新基準.UseVisualStyleBackColor = False
        Me.Radio重み旧基準.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio重み旧基準.BackColor = System.Drawing.SystemColors.Control
        Me.Radio重み旧基準.Location = New System.Drawing.Point(328, 50)
        Me.Radio重み旧基準.Name = "Radio重み旧基準"
        Me.Radio重み旧基準.Size = New System.Drawing.Size(100, 22)
        Me.Radio重み旧基準.TabIndex = 16
        Me.Radio重み旧基準.TabStop = True
        Me.Radio重み旧基準.Tag = "1"
        Me.Radio重み旧基準.Text = "旧基準採用"
        Me.Radio重み旧基準.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio重み旧基準.UseVisualStyleBackColor = False
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(335, 35)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(161, 12)
        Me.Label28.TabIndex = 15
        Me.Label28.Text = "(財)日本建築防災協会　参照"
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(326, 18)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(197, 12)
        Me.Label27.TabIndex = 14
        Me.Label27.Text = "「木造住宅の耐震診断と補強方法」"
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(10, 43)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(257, 12)
        Me.Label26.TabIndex = 13
        Me.Label26.Text = "面積当たりの重量の違いを考慮するための係数"
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(10, 26)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(257, 12)
        Me.Label25.TabIndex = 12
        Me.Label25.Text = "屋根部分の単位面積当たり重量と床部分の単位"
        Me.GroupBox28.Controls.Add(Me.Label35)
        Me.GroupBox28.Controls.Add(Me.Label34)
        Me.GroupBox28.Controls.Add(Me.Label33)
        Me.GroupBox28.Controls.Add(Me.Label32)
        Me.GroupBox28.Controls.Add(Me.Text新基準重い階床)
        Me.GroupBox28.Controls.Add(Me.Text新基準軽い階床)
        Me.GroupBox28.Controls.Add(Me.Text新基準重い屋根)
        Me.GroupBox28.Controls.Add(Me.Text新基準軽い屋根)
        Me.GroupBox28.ForeColor = System.Drawing.Color.Black
        Me.GroupBox28.Location = New System.Drawing.Point(283, 75)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(272, 80)
        Me.GroupBox28.TabIndex = 2
        Me.GroupBox28.TabStop = False
        Me.GroupBox28.Text = "新基準"
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(174, 11)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(29, 12)
        Me.Label35.TabIndex = 17
        Me.Label35.Text = "階床"
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(116, 11)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(29, 12)
        Me.Label34.TabIndex = 16
        Me.Label34.Text = "屋根"
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(43, 53)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(53, 12)
        Me.Label33.TabIndex = 15
        Me.Label33.Text = "重い屋根"
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(43, 29)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(53, 12)
        Me.Label32.TabIndex = 14
        Me.Label32.Text = "軽い屋根"
        Me.Text新基準重い階床.Location = New System.Drawing.Point(167, 50)
        Me.Text新基準重い階床.Name = "Text新基準重い階床"
        Me.Text新基準重い階床.Size = New System.Drawing.Size(49, 19)
        Me.Text新基準重い階床.TabIndex = 10
        Me.Text新基準重い階床.Tag = "27"
        Me.Text新基準軽い階床.Location = New System.Drawing.Point(167, 26)
        Me.Text新基準軽い階床.Name = "Text新基準軽い階床"
        Me.Text新基準軽い階床.Size = New System.Drawing.Size(49, 19)
        Me.Text新基準軽い階床.TabIndex = 9
        Me.Text新基準軽い階床.Tag = "26"
        Me.Text新基準重い屋根.Location = New System.Drawing.Point(107, 50)
        Me.Text新基準重い屋根.Name = "Text新基準重い屋根"
        Me.Text新基準重い屋根.Size = New System.Drawing.Size(49, 19)
        Me.Text新基準重い屋根.TabIndex = 8
        Me.Text新基準重い屋根.Tag = "25"
        Me.Text新基準軽い屋根.Location = New System.Drawing.Point(107, 26)
        Me.Text新基準軽い屋根.Name = "Text新基準軽い屋根"
        Me.Text新基準軽い屋根.Size = New System.Drawing.Size(49, 19)
        Me.Text新基準軽い屋根.TabIndex = 7
        Me.Text新基準軽い屋根.Tag = "24"
        Me.GroupBox27.Controls.Add(Me.Label31)
        Me.GroupBox27.Controls.Add(Me.Label30)
        Me.GroupBox27.Controls.Add(Me.Label29)
        Me.GroupBox27.Controls.Add(Me.Text旧基準一般床)
        Me.GroupBox27.Controls.Add(Me.Text旧基準重い屋根)
        Me.GroupBox27.Controls.Add(Me.Text旧基準軽い屋根)
        Me.GroupBox27.ForeColor = System.Drawing.Color.Black
        Me.GroupBox27.Location = New System.Drawing.Point(6, 75)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(272, 80)
        Me.GroupBox27.TabIndex = 1
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "旧基準"
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(129, 39)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(65, 12)
        Me.Label31.TabIndex = 15
        Me.Label31.Text = "一般床重量"
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(15, 54)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(53, 12)
        Me.Label30.TabIndex = 14
        Me.Label30.Text = "重い屋根"
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(15, 29)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(53, 12)
        Me.Label29.TabIndex = 13
        Me.Label29.Text = "軽い屋根"
        Me.Text旧基準一般床.Location = New System.Drawing.Point(200, 36)
        Me.Text旧基準一般床.Name = "Text旧基準一般床"
        Me.Text旧基準一般床.Size = New System.Drawing.Size(49, 19)
        Me.Text旧基準一般床.TabIndex = 9
        Me.Text旧基準一般床.Tag = "23"
        Me.Text旧基準重い屋根.Location = New System.Drawing.Point(74, 50)
        Me.Text旧基準重い屋根.Name = "Text旧基準重い屋根"
        Me.Text旧基準重い屋根.Size = New System.Drawing.Size(49, 19)
        Me.Text旧基準重い屋根.TabIndex = 8
        Me.Text旧基準重い屋根.Tag = "22"
        Me.Text旧基準軽い屋根.Location = New System.Drawing.Point(74, 26)
        Me.Text旧基準軽い屋根.Name = "Text旧基準軽い屋根"
        Me.Text旧基準軽い屋根.Size = New System.Drawing.Size(49, 19)
        Me.Text旧基準軽い屋根.TabIndex = 7
        Me.Text旧基準軽い屋根.Tag = "21"
        Me.Check重付け採用.AutoSize = True
        Me.Check重付け採用.Location = New System.Drawing.Point(218, 0)
        Me.Check重付け採用.Name = "Check重付け採用"
        Me.Check重付け採用.Size = New System.Drawing.Size(72, 16)
        Me.Check重付け採用.TabIndex = 0
        Me.Check重付け採用.Text = "採用する"
        Me.Check重付け採用.UseVisualStyleBackColor = True
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.Controls.Add(Me.GroupBox84)
        Me.TabPage4.Controls.Add(Me.GroupBox83)
        Me.TabPage4.Controls.Add(Me.GroupBox82)
        Me.TabPage4.Controls.Add(Me.GroupBox78)
        Me.TabPage4.Controls.Add(Me.GroupBox38)
        Me.TabPage4.Controls.Add(Me.GroupBox39)
        Me.TabPage4.Controls.Add(Me.GroupBox37)
        Me.TabPage4.Controls.Add(Me.GroupBox36)
        Me.TabPage4.Controls.Add(Me.GroupBox35)
        Me.TabPage4.Controls.Add(Me.GroupBox33)
        Me.TabPage4.Controls.Add(Me.GroupBox32)
        Me.TabPage4.Location = New System.Drawing.Point(4, 21)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(566, 355)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "壁仕様"
        Me.GroupBox84.Controls.Add(Me.Check壁100誤差通知)
        Me.GroupBox84.ForeColor = System.Drawing.Color.Black
        Me.GroupBox84.Location = New System.Drawing.Point(416, 3)
        Me.GroupBox84.Name = "GroupBox84"
        Me.GroupBox84.Size = New System.Drawing.Size(147, 51)
        Me.GroupBox84.TabIndex = 12
        Me.GroupBox84.TabStop = False
        Me.GroupBox84.Text = "壁水平垂直100mm<誤差"
        Me.Check壁100誤差通知.AutoSize = True
        Me.Check壁100誤差通知.Location = New System.Drawing.Point(15, 22)
        Me.Check壁100誤差通知.Name = "Check壁100誤差通知"
        Me.Check壁100誤差通知.Size = New System.Drawing.Size(72, 16)
        Me.Check壁100誤差通知.TabIndex = 1
        Me.Check壁100誤差通知.Text = "通知する"
        Me.Check壁100誤差通知.UseVisualStyleBackColor = True
        Me.GroupBox83.Controls.Add(Me.Check鉄筋9φ切替)
        Me.GroupBox83.ForeColor = System.Drawing.Color.Black
        Me.GroupBox83.Location = New System.Drawing.Point(3, 192)
        Me.GroupBox83.Name = "GroupBox83"
        Me.GroupBox83.Size = New System.Drawing.Size(199, 60)
        Me.GroupBox83.TabIndex = 11
        Me.GroupBox83.TabStop = False
        Me.GroupBox83.Text = "筋かい 木15*90と鉄筋9φの表示切替"
        Me.Check鉄筋9φ切替.Location = New System.Drawing.Point(50, 18)
        Me.Check鉄筋9φ切替.Name = "Check鉄筋9φ切替"
        Me.Check鉄筋9φ切替.Size = New System.Drawing.Size(128, 36)
        Me.Check鉄筋9φ切替.TabIndex = 2
        Me.Check鉄筋9φ切替.Text = "軸組図の表示を、鉄筋9φにする"
        Me.Check鉄筋9φ切替.UseVisualStyleBackColor = True
        Me.GroupBox82.Controls.Add(Me.Check壁仕様表示)
        Me.GroupBox82.ForeColor = System.Drawing.Color.Black
        Me.GroupBox82.Location = New System.Drawing.Point(286, 3)
        Me.GroupBox82.Name = "GroupBox82"
        Me.GroupBox82.Size = New System.Drawing.Size(125, 51)
        Me.GroupBox82.TabIndex = 10
        Me.GroupBox82.TabStop = False
        Me.GroupBox82.Text = "平面図　壁入力時"
        Me.Check壁仕様表示.AutoSize = True
        Me.Check壁仕様表示.Location = New System.Drawing.Point(15, 15)
        Me.Check壁仕様表示.Name = "Check壁仕様表示"
        Me.Check壁仕様表示.Size = New System.Drawing.Size(108, 28)
        Me.Check壁仕様表示.TabIndex = 1
        Me.Check壁仕様表示.Text = "一般壁の仕様を" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "表示する"
        Me.Check壁仕様表示.UseVisualStyleBackColor = True
        Me.GroupBox78.Controls.Add(Me.Check特殊壁Ｎ値計算)
        Me.GroupBox78.Controls.Add(Me.Check特殊壁充足率計算)
        Me.GroupBox78.Controls.Add(Me.Check特殊壁偏心率計算)
        Me.GroupBox78.ForeColor = System.Drawing.Color.Black
        Me.GroupBox78.Location = New System.Drawing.Point(208, 192)
        Me.GroupBox78.Name = "GroupBox78"
        Me.GroupBox78.Size = New System.Drawing.Size(355, 60)
        Me.GroupBox78.TabIndex = 9
        Me.GroupBox78.TabStop = False
        Me.GroupBox78.Text = "特殊壁(壁倍率>5)より、Ｎ値計算・偏心率・充足率への影響"
        Me.Check特殊壁Ｎ値計算.AutoSize = True
        Me.Check特殊壁Ｎ値計算.Location = New System.Drawing.Point(20, 30)
        Me.Check特殊壁Ｎ値計算.Name = "Check特殊壁Ｎ値計算"
        Me.Check特殊壁Ｎ値計算.Size = New System.Drawing.Size(144, 16)
        Me.Check特殊壁Ｎ値計算.TabIndex = 3
        Me.Check特殊壁Ｎ値計算.Text = "その値でＮ値計算する"
        Me.Check特殊壁Ｎ値計算.UseVisualStyleBackColor = True
        Me.Check特殊壁充足率計算.AutoSize = True
        Me.Check特殊壁充足率計算.Location = New System.Drawing.Point(176, 38)
        Me.Check特殊壁充足率計算.Name = "Check特殊壁充足率計算"
        Me.Check特殊壁充足率計算.Size = New System.Drawing.Size(168, 16)
        Me.Check特殊壁充足率計算.TabIndex = 2
        Me.Check特殊壁充足率計算.Text = "その値で充足率を計算する"
        Me.Check特殊壁充足率計算.UseVisualStyleBackColor = True
        Me.Check特殊壁偏心率計算.AutoSize = True
        Me.Check特殊壁偏心率計算.Location = New System.Drawing.Point(176, 17)
        Me.Check特殊壁偏心率計算.Name = "Check特殊壁偏心率計算"
        Me.Check特殊壁偏心率計算.Size = New System.Drawing.Size(168, 16)
        Me.Check特殊壁偏心率計算.TabIndex = 1
        Me.Check特殊壁偏心率計算.Text = "その値で偏心率を計算する"
        Me.Check特殊壁偏心率計算.UseVisualStyleBackColor = True
        Me.GroupBox38.Controls.Add(Me.RadioＮ値計算２)
        Me.GroupBox38.Controls.Add(Me.RadioＮ値計算１)
        Me.GroupBox38.ForeColor = System.Drawing.Color.Black
        Me.GroupBox38.Location = New System.Drawing.Point(286, 126)
        Me.GroupBox38.Name = "GroupBox38"
        Me.GroupBox38.Size = New System.Drawing.Size(277, 60)
        Me.GroupBox38.TabIndex = 6
        Me.GroupBox38.TabStop = False
        Me.GroupBox38.Text = "Ｌ１＝１階 中柱 1.60 - ２階 出隅柱 0.40"
        Me.RadioＮ値計算２.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioＮ値計算２.BackColor = System.Drawing.SystemColors.Control
        Me.RadioＮ値計算２.Location = New System.Drawing.Point(24, 37)
        Me.RadioＮ値計算２.Name = "RadioＮ値計算２"
        Me.RadioＮ値計算２.Size = New System.Drawing.Size(200, 20)
        Me.RadioＮ値計算２.TabIndex = 2
        Me.RadioＮ値計算２.TabStop = True
        Me.RadioＮ値計算２.Tag = "2"
        Me.RadioＮ値計算２.Text = "１．２を採用する"
        Me.RadioＮ値計算２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioＮ値計算２.UseVisualStyleBackColor = False
        Me.RadioＮ値計算１.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioＮ値計算１.BackColor = System.Drawing.SystemColors.Control
        Me.RadioＮ値計算１.Location = New System.Drawing.Point(24, 16)
        Me.RadioＮ値計算１.Name = "RadioＮ値計算１"
        Me.RadioＮ値計算１.Size = New System.Drawing.Size(200, 20)
        Me.RadioＮ値計算１.TabIndex = 1
        Me.RadioＮ値計算１.TabStop = True
        Me.RadioＮ値計算１.Tag = "1"
        Me.RadioＮ値計算１.Text = "余裕を考えて１．０を採用する"
        Me.RadioＮ値計算１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioＮ値計算１.UseVisualStyleBackColor = False
        Me.GroupBox39.Controls.Add(Me.Label47)
        Me.GroupBox39.Controls.Add(Me.Label46)
        Me.GroupBox39.Controls.Add(Me.Label45)
        Me.GroupBox39.Controls.Add(Me.CheckＮ値計算条件)
        Me.GroupBox39.ForeColor = System.Drawing.Color.Black
        Me.GroupBox39.Location = New System.Drawing.Point(3, 258)
        Me.GroupBox39.Name = "GroupBox39"
        Me.GroupBox39.Size = New System.Drawing.Size(560, 70)
        Me.GroupBox39.TabIndex = 7
        Me.GroupBox39.TabStop = False
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label47.Location = New System.Drawing.Point(24, 49)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(436, 12)
        Me.Label47.TabIndex = 19
        Me.Label47.Text = "・１つの耐力壁が合板＋筋かの場合、筋かいの種類により、柱のＮ値を補正（α）する。"
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label46.Location = New System.Drawing.Point(24, 34)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(460, 12)
        Me.Label46.TabIndex = 18
        Me.Label46.Text = "・柱に付く耐力壁が、片側合板でもう一方が筋かいの場合、筋かいのみの補正（α）をする。"
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label45.Location = New System.Drawing.Point(24, 19)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(308, 12)
        Me.Label45.TabIndex = 17
        Me.Label45.Text = "・耐力壁が合板だけの場合、柱のＮ値補正（α）は行わない。"
        Me.CheckＮ値計算条件.AutoSize = True
        Me.CheckＮ値計算条件.Location = New System.Drawing.Point(24, 0)
        Me.CheckＮ値計算条件.Name = "CheckＮ値計算条件"
        Me.CheckＮ値計算条件.Size = New System.Drawing.Size(144, 16)
        Me.CheckＮ値計算条件.TabIndex = 2
        Me.CheckＮ値計算条件.Text = "下記の条件を考慮する"
        Me.CheckＮ値計算条件.UseVisualStyleBackColor = True
        Me.GroupBox37.Controls.Add(Me.Label44)
        Me.GroupBox37.Controls.Add(Me.Check土木摺切替)
        Me.GroupBox37.ForeColor = System.Drawing.Color.Black
        Me.GroupBox37.Location = New System.Drawing.Point(3, 126)
        Me.GroupBox37.Name = "GroupBox37"
        Me.GroupBox37.Size = New System.Drawing.Size(277, 60)
        Me.GroupBox37.TabIndex = 5
        Me.GroupBox37.TabStop = False
        Me.GroupBox37.Text = "土塗壁と木摺壁の表示切替"
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(24, 20)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(221, 12)
        Me.Label44.TabIndex = 15
        Me.Label44.Text = "壁倍率は、どちらも ０．５ として加算"
        Me.Check土木摺切替.AutoSize = True
        Me.Check土木摺切替.Location = New System.Drawing.Point(24, 38)
        Me.Check土木摺切替.Name = "Check土木摺切替"
        Me.Check土木摺切替.Size = New System.Drawing.Size(192, 16)
        Me.Check土木摺切替.TabIndex = 2
        Me.Check土木摺切替.Text = "軸組図の表示を、土塗壁にする"
        Me.Check土木摺切替.UseVisualStyleBackColor = True
        Me.GroupBox36.Controls.Add(Me.Radio壁50)
        Me.GroupBox36.Controls.Add(Me.Radio壁45)
        Me.GroupBox36.Controls.Add(Me.Radio壁40)
        Me.GroupBox36.Controls.Add(Me.Radio壁35)
        Me.GroupBox36.Controls.Add(Me.Radio壁30)
        Me.GroupBox36.Controls.Add(Me.Radio壁25)
        Me.GroupBox36.Controls.Add(Me.Radio壁20)
        Me.GroupBox36.Controls.Add(Me.Radio壁15)
        Me.GroupBox36.Controls.Add(Me.Radio壁10)
        Me.GroupBox36.Controls.Add(Me.Radio壁05)
        Me.GroupBox36.ForeColor = System.Drawing.Color.Black
        Me.GroupBox36.Location = New System.Drawing.Point(286, 60)
        Me.GroupBox36.Name = "GroupBox36"
        Me.GroupBox36.Size = New System.Drawing.Size(277, 51)
        Me.GroupBox36.TabIndex = 4
        Me.GroupBox36.TabStop = False
        Me.GroupBox36.Text = "壁入力時のデフォルトボタン"
        Me.Radio壁50.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁50.BackColor = System.Drawing.Color.Lime
        Me.Radio壁50.Image = CType(resources.GetObject("Radio壁50.Image"), System.Drawing.Image)
        Me.Radio壁50.Location = New System.Drawing.Point(232, 18)
        Me.Radio壁50.Name = "Radio壁50"
        Me.Radio壁50.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁50.TabIndex = 34
        Me.Radio壁50.TabStop = True
        Me.Radio壁50.Tag = "10"
        Me.Radio壁50.UseVisualStyleBackColor = False
        Me.Radio壁45.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁45.BackColor = System.Drawing.Color.Lime
        Me.Radio壁45.Image = CType(resources.GetObject("Radio壁45.Image"), System.Drawing.Image)
        Me.Radio壁45.Location = New System.Drawing.Point(208, 18)
        Me.Radio壁45.Name = "Radio壁45"
        Me.Radio壁45.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁45.TabIndex = 33
        Me.Radio壁45.TabStop = True
        Me.Radio壁45.Tag = "9"
        Me.Radio壁45.UseVisualStyleBackColor = False
        Me.Radio壁40.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁40.BackColor = System.Drawing.Color.Lime
        Me.Radio壁40.Image = CType(resources.GetObject("Radio壁40.Image"), System.Drawing.Image)
        Me.Radio壁40.Location = New System.Drawing.Point(184, 18)
        Me.Radio壁40.Name = "Radio壁40"
        Me.Radio壁40.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁40.TabIndex = 32
        Me.Radio壁40.TabStop = True
        Me.Radio壁40.Tag = "8"
        Me.Radio壁40.UseVisualStyleBackColor = False
        Me.Radio壁35.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁35.BackColor = System.Drawing.Color.Lime
        Me.Radio壁35.Image = CType(resources.GetObject("Radio壁35.Image"), System.Drawing.Image)
        Me.Radio壁35.Location = New System.Drawing.Point(160, 18)
        Me.Radio壁35.Name = "Radio壁35"
        Me.Radio壁35.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁35.TabIndex = 31
        Me.Radio壁35.TabStop = True
        Me.Radio壁35.Tag = "7"
        Me.Radio壁35.UseVisualStyleBackColor = False
        Me.Radio壁30.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁30.BackColor = System.Drawing.Color.Lime
        Me.Radio壁30.Image = CType(resources.GetObject("Radio壁30.Image"), System.Drawing.Image)
        Me.Radio壁30.Location = New System.Drawing.Point(136, 18)
        Me.Radio壁30.Name = "Radio壁30"
        Me.Radio壁30.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁30.TabIndex = 30
        Me.Radio壁30.TabStop = True
        Me.Radio壁30.Tag = "6"
        Me.Radio壁30.UseVisualStyleBackColor = False
        Me.Radio壁25.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁25.BackColor = System.Drawing.Color.Lime
        Me.Radio壁25.Image = CType(resources.GetObject("Radio壁25.Image"), System.Drawing.Image)
        Me.Radio壁25.Location = New System.Drawing.Point(112, 18)
        Me.Radio壁25.Name = "Radio壁25"
        Me.Radio壁25.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁25.TabIndex = 29
        Me.Radio壁25.TabStop = True
        Me.Radio壁25.Tag = "5"
        Me.Radio壁25.UseVisualStyleBackColor = False
        Me.Radio壁20.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁20.BackColor = System.Drawing.Color.Lime
        Me.Radio壁20.Image = CType(resources.GetObject("Radio壁20.Image"), System.Drawing.Image)
        Me.Radio壁20.Location = New System.Drawing.Point(88, 18)
        Me.Radio壁20.Name = "Radio壁20"
        Me.Radio壁20.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁20.TabIndex = 28
        Me.Radio壁20.TabStop = True
        Me.Radio壁20.Tag = "4"
        Me.Radio壁20.UseVisualStyleBackColor = False
        Me.Radio壁15.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁15.BackColor = System.Drawing.Color.Lime
        Me.Radio壁15.Image = CType(resources.GetObject("Radio壁15.Image"), System.Drawing.Image)
        Me.Radio壁15.Location = New System.Drawing.Point(64, 18)
        Me.Radio壁15.Name = "Radio壁15"
        Me.Radio壁15.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁15.TabIndex = 27
        Me.Radio壁15.TabStop = True
        Me.Radio壁15.Tag = "3"
        Me.Radio壁15.UseVisualStyleBackColor = False
        Me.Radio壁10.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁10.BackColor = System.Drawing.Color.Lime
        Me.Radio壁10.Image = CType(resources.GetObject("Radio壁10.Image"), System.Drawing.Image)
        Me.Radio壁10.Location = New System.Drawing.Point(40, 18)
        Me.Radio壁10.Name = "Radio壁10"
        Me.Radio壁10.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁10.TabIndex = 26
        Me.Radio壁10.TabStop = True
        Me.Radio壁10.Tag = "2"
        Me.Radio壁10.UseVisualStyleBackColor = False
        Me.Radio壁05.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁05.BackColor = System.Drawing.Color.Lime
        Me.Radio壁05.Image = CType(resources.GetObject("Radio壁05.Image"), System.Drawing.Image)
        Me.Radio壁05.Location = New System.Drawing.Point(16, 18)
        Me.Radio壁05.Name = "Radio壁05"
        Me.Radio壁05.Size = New System.Drawing.Size(24, 24)
        Me.Radio壁05.TabIndex = 25
        Me.Radio壁05.TabStop = True
        Me.Radio壁05.Tag = "1"
        Me.Radio壁05.UseVisualStyleBackColor = False
        Me.GroupBox35.Controls.Add(Me.Label43)
        Me.GroupBox35.Controls.Add(Me.Label42)
        Me.GroupBox35.Controls.Add(Me.Label41)
        Me.GroupBox35.Controls.Add(Me.Text斜め壁誤差)
        Me.GroupBox35.ForeColor = System.Drawing.Color.Black
        Me.GroupBox35.Location = New System.Drawing.Point(3, 60)
        Me.GroupBox35.Name = "GroupBox35"
        Me.GroupBox35.Size = New System.Drawing.Size(277, 51)
        Me.GroupBox35.TabIndex = 3
        Me.GroupBox35.TabStop = False
        Me.GroupBox35.Text = "斜め壁誤差"
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label43.Location = New System.Drawing.Point(6, 36)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(260, 12)
        Me.Label43.TabIndex = 16
        Me.Label43.Text = "誤差とは始点と終点のＸ座標差又はＹ座標差をいう"
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(75, 18)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(191, 12)
        Me.Label42.TabIndex = 15
        Me.Label42.Text = "mm 未満の長さの耐力を計算しない"
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(6, 18)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(29, 12)
        Me.Label41.TabIndex = 14
        Me.Label41.Text = "誤差"
        Me.Text斜め壁誤差.Location = New System.Drawing.Point(35, 15)
        Me.Text斜め壁誤差.Name = "Text斜め壁誤差"
        Me.Text斜め壁誤差.Size = New System.Drawing.Size(39, 19)
        Me.Text斜め壁誤差.TabIndex = 1
        Me.Text斜め壁誤差.Tag = "34"
        Me.GroupBox33.Controls.Add(Me.Check９００未満連続壁)
        Me.GroupBox33.ForeColor = System.Drawing.Color.Black
        Me.GroupBox33.Location = New System.Drawing.Point(134, 3)
        Me.GroupBox33.Name = "GroupBox33"
        Me.GroupBox33.Size = New System.Drawing.Size(146, 51)
        Me.GroupBox33.TabIndex = 1
        Me.GroupBox33.TabStop = False
        Me.GroupBox33.Text = "900mm未満の連続壁"
        Me.Check９００未満連続壁.AutoSize = True
        Me.Check９００未満連続壁.Location = New System.Drawing.Point(15, 22)
        Me.Check９００未満連続壁.Name = "Check９００未満連続壁"
        Me.Check９００未満連続壁.Size = New System.Drawing.Size(96, 16)
        Me.Check９００未満連続壁.TabIndex = 1
        Me.Check９００未満連続壁.Text = "耐力壁で計算"
        Me.Check９００未満連続壁.UseVisualStyleBackColor = True
        Me.GroupBox32.Controls.Add(Me.Check土塗壁倍率)
        Me.GroupBox32.ForeColor = System.Drawing.Color.Black
        Me.GroupBox32.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Size = New System.Drawing.Size(125, 51)
        Me.GroupBox32.TabIndex = 0
        Me.GroupBox32.TabStop = False
        Me.GroupBox32.Text = "土塗壁倍率"
        Me.Check土塗壁倍率.AutoSize = True
        Me.Check土塗壁倍率.Location = New System.Drawing.Point(10, 22)
        Me.Check土塗壁倍率.Name = "Check土塗壁倍率"
        Me.Check土塗壁倍率.Size = New System.Drawing.Size(108, 16)
        Me.Check土塗壁倍率.TabIndex = 1
        Me.Check土塗壁倍率.Text = "1.0・1.5を採用"
        Me.Check土塗壁倍率.UseVisualStyleBackColor = True
        Me.TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage5.Controls.Add(Me.GroupBox41)
        Me.TabPage5.Location = New System.Drawing.Point(4, 38)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(566, 338)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "接合部仕様１"
        Me.GroupBox41.Controls.Add(Me.Label78)
        Me.GroupBox41.Controls.Add(Me.Label77)
        Me.GroupBox41.Controls.Add(Me.Check仕様１有56超)
        Me.GroupBox41.Controls.Add(Me.Check仕様１有56)
        Me.GroupBox41.Controls.Add(Me.Check仕様１有47)
        Me.GroupBox41.Controls.Add(Me.Check仕様１有37)
        Me.GroupBox41.Controls.Add(Me.Check仕様１有28)
        Me.GroupBox41.Controls.Add(Me.Check仕様１有18)
        Me.GroupBox41.Controls.Add(Me.Label76)
        Me.GroupBox41.Controls.Add(Me.Label75)
        Me.GroupBox41.Controls.Add(Me.Label74)
        Me.GroupBox41.Controls.Add(Me.Label73)
        Me.GroupBox41.Controls.Add(Me.Label72)
        Me.GroupBox41.Controls.Add(Me.Label71)
        Me.GroupBox41.Controls.Add(Me.Label70)
        Me.GroupBox41.Controls.Add(Me.Label69)
        Me.GroupBox41.Controls.Add(Me.Label68)
        Me.GroupBox41.Controls.Add(Me.Label67)
        Me.GroupBox41.Controls.Add(Me.Label66)
        Me.GroupBox41.Controls.Add(Me.Label65)
        Me.GroupBox41.Controls.Add(Me.Label64)
        Me.GroupBox41.Controls.Add(Me.Label63)
        Me.GroupBox41.Controls.Add(Me.Label62)
        Me.GroupBox41.Controls.Add(Me.Label61)
        Me.GroupBox41.Controls.Add(Me.Label60)
        Me.GroupBox41.Controls.Add(Me.Label59)
        Me.GroupBox41.Controls.Add(Me.Label58)
        Me.GroupBox41.Controls.Add(Me.Label57)
        Me.GroupBox41.Controls.Add(Me.Label56)
        Me.GroupBox41.Controls.Add(Me.Label55)
        Me.GroupBox41.Controls.Add(Me.Label54)
        Me.GroupBox41.Controls.Add(Me.Label53)
        Me.GroupBox41.Controls.Add(Me.Panel1)
        Me.GroupBox41.Controls.Add(Me.Text仕様１金物１１)
        Me.GroupBox41.Controls.Add(Me.Text仕様１金物１０)
        Me.GroupBox41.Controls.Add(Me.Text仕様１金物９)
        Me.GroupBox41.Controls.Add(Me.Text仕様１金物８)
        Me.GroupBox41.Controls.Add(Me.Text仕様１金物７)
        Me.GroupBox41.Controls.Add(Me.Text仕様１金物６)
        Me.GroupBox41.Controls.Add(Me.Text仕様１金物５)
        Me.GroupBox41.Controls.Add(Me.Text仕様１金物４)
        Me.GroupBox41.Controls.Add(Me.Text仕様１金物３)
        Me.GroupBox41.Controls.Add(Me.Text仕様１金物２)
        Me.GroupBox41.Controls.Add(Me.Label52)
        Me.GroupBox41.Controls.Add(Me.Label51)
        Me.GroupBox41.Controls.Add(Me.Label50)
        Me.GroupBox41.Controls.Add(Me.Label49)
        Me.GroupBox41.Controls.Add(Me.Radio仕様２)
        Me.GroupBox41.Controls.Add(Me.Radio仕様１)
        Me.GroupBox41.Controls.Add(Me.Text仕様１金物１)
        Me.GroupBox41.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox41.ForeColor = System.Drawing.Color.Black
        Me.GroupBox41.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox41.Name = "GroupBox41"
        Me.GroupBox41.Size = New System.Drawing.Size(566, 338)
        Me.GroupBox41.TabIndex = 0
        Me.GroupBox41.TabStop = False
        Me.Label78.BackColor = System.Drawing.Color.White
        Me.Label78.Location = New System.Drawing.Point(20, 308)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(105, 12)
        Me.Label78.TabIndex = 61
        Me.Label78.Text = " ↑ 入力接合金物"
        Me.Label77.BackColor = System.Drawing.Color.White
        Me.Label77.Location = New System.Drawing.Point(386, 308)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(172, 12)
        Me.Label77.TabIndex = 60
        Me.Label77.Text = "ホールダウン金物記号表示 ↑"
        Me.Check仕様１有56超.Appearance = System.Windows.Forms.Appearance.Button
        Me.Check仕様１有56超.Location = New System.Drawing.Point(528, 281)
        Me.Check仕様１有56超.Name = "Check仕様１有56超"
    End Sub
End Class
