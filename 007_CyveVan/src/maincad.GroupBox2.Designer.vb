Partial Class maincad
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(maincad))
        '
        'RadioButton耐力壁線
        '
        Me.RadioButton耐力壁線.Image = CType(resources.GetObject("RadioButton耐力壁線.Image"), System.Drawing.Image)
        Me.RadioButton耐力壁線.Location = New System.Drawing.Point(27, 125)
        Me.RadioButton耐力壁線.Name = "RadioButton耐力壁線"
        Me.RadioButton耐力壁線.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton耐力壁線.TabIndex = 15
        Me.RadioButton耐力壁線.TabStop = True
        Me.RadioButton耐力壁線.Tag = "12"
        Me.ToolTip1.SetToolTip(Me.RadioButton耐力壁線, "耐力壁線")
        Me.RadioButton耐力壁線.UseVisualStyleBackColor = False
        '
        'RadioButton部屋線消去
        '
        Me.RadioButton部屋線消去.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton部屋線消去.BackColor = System.Drawing.Color.Lime
        Me.RadioButton部屋線消去.Image = CType(resources.GetObject("RadioButton部屋線消去.Image"), System.Drawing.Image)
        Me.RadioButton部屋線消去.Location = New System.Drawing.Point(27, 56)
        Me.RadioButton部屋線消去.Name = "RadioButton部屋線消去"
        Me.RadioButton部屋線消去.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton部屋線消去.TabIndex = 14
        Me.RadioButton部屋線消去.TabStop = True
        Me.RadioButton部屋線消去.Tag = "6"
        Me.ToolTip1.SetToolTip(Me.RadioButton部屋線消去, "部屋線消去")
        Me.RadioButton部屋線消去.UseVisualStyleBackColor = False
        '
        'RadioButton小屋裏物置
        '
        Me.RadioButton小屋裏物置.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton小屋裏物置.BackColor = System.Drawing.Color.Lime
        Me.RadioButton小屋裏物置.Image = CType(resources.GetObject("RadioButton小屋裏物置.Image"), System.Drawing.Image)
        Me.RadioButton小屋裏物置.Location = New System.Drawing.Point(4, 56)
        Me.RadioButton小屋裏物置.Name = "RadioButton小屋裏物置"
        Me.RadioButton小屋裏物置.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton小屋裏物置.TabIndex = 13
        Me.RadioButton小屋裏物置.TabStop = True
        Me.RadioButton小屋裏物置.Tag = "5"
        Me.ToolTip1.SetToolTip(Me.RadioButton小屋裏物置, "小屋裏物置" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "太陽光Ｐ")
        Me.RadioButton小屋裏物置.UseVisualStyleBackColor = False
        '
        'RadioButton床面積入力
        '
        Me.RadioButton床面積入力.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton床面積入力.BackColor = System.Drawing.Color.Lime
        Me.RadioButton床面積入力.Image = CType(resources.GetObject("RadioButton床面積入力.Image"), System.Drawing.Image)
        Me.RadioButton床面積入力.Location = New System.Drawing.Point(27, 79)
        Me.RadioButton床面積入力.Name = "RadioButton床面積入力"
        Me.RadioButton床面積入力.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton床面積入力.TabIndex = 12
        Me.RadioButton床面積入力.TabStop = True
        Me.RadioButton床面積入力.Tag = "8"
        Me.ToolTip1.SetToolTip(Me.RadioButton床面積入力, "1/4床面積入力" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "特別な場合を除き" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "入力不要")
        Me.RadioButton床面積入力.UseVisualStyleBackColor = False
        '
        'RadioButton梁入力
        '
        Me.RadioButton梁入力.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton梁入力.BackColor = System.Drawing.Color.Lime
        Me.RadioButton梁入力.Image = CType(resources.GetObject("RadioButton梁入力.Image"), System.Drawing.Image)
        Me.RadioButton梁入力.Location = New System.Drawing.Point(27, 33)
        Me.RadioButton梁入力.Name = "RadioButton梁入力"
        Me.RadioButton梁入力.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton梁入力.TabIndex = 11
        Me.RadioButton梁入力.TabStop = True
        Me.RadioButton梁入力.Tag = "4"
        Me.ToolTip1.SetToolTip(Me.RadioButton梁入力, "梁入力" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "特別な場合を除き" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "入力不要")
        Me.RadioButton梁入力.UseVisualStyleBackColor = False
        '
        'RadioButton柱入力
        '
        Me.RadioButton柱入力.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton柱入力.BackColor = System.Drawing.Color.Lime
        Me.RadioButton柱入力.Image = CType(resources.GetObject("RadioButton柱入力.Image"), System.Drawing.Image)
        Me.RadioButton柱入力.Location = New System.Drawing.Point(4, 33)
        Me.RadioButton柱入力.Name = "RadioButton柱入力"
        Me.RadioButton柱入力.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton柱入力.TabIndex = 10
        Me.RadioButton柱入力.TabStop = True
        Me.RadioButton柱入力.Tag = "3"
        Me.ToolTip1.SetToolTip(Me.RadioButton柱入力, "柱入力")
        Me.RadioButton柱入力.UseVisualStyleBackColor = False
        '
        'RadioButton通り芯入力
        '
        Me.RadioButton通り芯入力.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton通り芯入力.BackColor = System.Drawing.Color.Lime
        Me.RadioButton通り芯入力.Image = CType(resources.GetObject("RadioButton通り芯入力.Image"), System.Drawing.Image)
        Me.RadioButton通り芯入力.Location = New System.Drawing.Point(4, 79)
        Me.RadioButton通り芯入力.Name = "RadioButton通り芯入力"
        Me.RadioButton通り芯入力.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton通り芯入力.TabIndex = 9
        Me.RadioButton通り芯入力.TabStop = True
        Me.RadioButton通り芯入力.Tag = "7"
        Me.ToolTip1.SetToolTip(Me.RadioButton通り芯入力, "通り芯入力")
        Me.RadioButton通り芯入力.UseVisualStyleBackColor = False
        '
        'RadioButton壁入力
        '
        Me.RadioButton壁入力.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁入力.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁入力.Image = CType(resources.GetObject("RadioButton壁入力.Image"), System.Drawing.Image)
        Me.RadioButton壁入力.Location = New System.Drawing.Point(27, 10)
        Me.RadioButton壁入力.Name = "RadioButton壁入力"
        Me.RadioButton壁入力.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁入力.TabIndex = 8
        Me.RadioButton壁入力.TabStop = True
        Me.RadioButton壁入力.Tag = "2"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁入力, "壁入力")
        Me.RadioButton壁入力.UseVisualStyleBackColor = False
        '
        'RadioButton床入力
        '
        Me.RadioButton床入力.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton床入力.BackColor = System.Drawing.Color.Lime
        Me.RadioButton床入力.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton床入力.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton床入力.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioButton床入力.Image = CType(resources.GetObject("RadioButton床入力.Image"), System.Drawing.Image)
        Me.RadioButton床入力.Location = New System.Drawing.Point(4, 10)
        Me.RadioButton床入力.Name = "RadioButton床入力"
        Me.RadioButton床入力.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton床入力.TabIndex = 7
        Me.RadioButton床入力.TabStop = True
        Me.RadioButton床入力.Tag = "1"
        Me.ToolTip1.SetToolTip(Me.RadioButton床入力, "床入力")
        Me.RadioButton床入力.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button水平構面床倍率一覧)
        Me.GroupBox2.Controls.Add(Me.Button床区画表示)
        Me.GroupBox2.Controls.Add(Me.RadioButton境界線)
        Me.GroupBox2.Controls.Add(Me.RadioButton内壁ライン)
        Me.GroupBox2.Controls.Add(Me.RadioButton外壁ライン)
        Me.GroupBox2.Controls.Add(Me.RadioButton小屋裏ライン)
        Me.GroupBox2.Controls.Add(Me.RadioButtonバルライン)
        Me.GroupBox2.Controls.Add(Me.RadioButton屋根ライン)
        Me.GroupBox2.Controls.Add(Me.RadioButton床面積ライン)
        Me.GroupBox2.Controls.Add(Me.Button通り芯一括)
        Me.GroupBox2.Controls.Add(Me.RadioButton選択2)
        Me.GroupBox2.Controls.Add(Me.RadioButton計測)
        Me.GroupBox2.Controls.Add(Me.RadioButton三角編集)
        Me.GroupBox2.Controls.Add(Me.RadioButton入接金物)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊T)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊S)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊R)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊Q)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊P)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊O)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊N)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊M)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊L)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊K)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊J)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊I)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊H)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊G)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊F)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊E)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊D)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊C)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊B)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊A)
        Me.GroupBox2.Controls.Add(Me.RadioButton制震金具)
        Me.GroupBox2.Controls.Add(Me.RadioButton数値入力)
        Me.GroupBox2.Controls.Add(Me.RadioButton特殊壁)
        Me.GroupBox2.Controls.Add(Me.RadioButton耐壁線)
        Me.GroupBox2.Controls.Add(Me.RadioButton火打)
        Me.GroupBox2.Controls.Add(Me.RadioButton多角入力)
        Me.GroupBox2.Controls.Add(Me.RadioButton準壁6)
        Me.GroupBox2.Controls.Add(Me.RadioButton準壁5)
        Me.GroupBox2.Controls.Add(Me.RadioButton準壁4)
        Me.GroupBox2.Controls.Add(Me.RadioButton準壁3)
        Me.GroupBox2.Controls.Add(Me.RadioButton準壁2)
        Me.GroupBox2.Controls.Add(Me.RadioButton出隅柱)
        Me.GroupBox2.Controls.Add(Me.RadioButton準壁1)
        Me.GroupBox2.Controls.Add(Me.RadioButton通し柱)
        Me.GroupBox2.Controls.Add(Me.RadioButtonＹ方向)
        Me.GroupBox2.Controls.Add(Me.RadioButtonＸ方向)
        Me.GroupBox2.Controls.Add(Me.RadioButton梁配置)
        Me.GroupBox2.Controls.Add(Me.RadioButton単柱)
        Me.GroupBox2.Controls.Add(Me.RadioButton平行複写)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁50)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁45)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁40)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁35)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁30)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁25)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁20)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁15)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁10)
        Me.GroupBox2.Controls.Add(Me.RadioButton壁05)
        Me.GroupBox2.Controls.Add(Me.RadioButton三角床)
        Me.GroupBox2.Controls.Add(Me.RadioButton複写)
        Me.GroupBox2.Controls.Add(Me.RadioButton選択)
        Me.GroupBox2.Controls.Add(Me.RadioButton移動)
        Me.GroupBox2.Controls.Add(Me.RadioButton四角床)
        Me.GroupBox2.Controls.Add(Me.RadioButtonエリア削除)
        Me.GroupBox2.Controls.Add(Me.RadioButton単線削除)
        Me.GroupBox2.Controls.Add(Me.RadioButton補助線)
        Me.GroupBox2.Location = New System.Drawing.Point(129, 79)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(100, 451)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Visible = False
        '
        'Button水平構面床倍率一覧
        '
        Me.Button水平構面床倍率一覧.BackColor = System.Drawing.SystemColors.Control
        Me.Button水平構面床倍率一覧.Location = New System.Drawing.Point(50, 341)
        Me.Button水平構面床倍率一覧.Name = "Button水平構面床倍率一覧"
        Me.Button水平構面床倍率一覧.Size = New System.Drawing.Size(47, 15)
        Me.Button水平構面床倍率一覧.TabIndex = 104
        Me.ToolTip1.SetToolTip(Me.Button水平構面床倍率一覧, "水平構面床倍率一覧表")
        Me.Button水平構面床倍率一覧.UseVisualStyleBackColor = False
        Me.Button水平構面床倍率一覧.Visible = False
        '
        'Button床区画表示
        '
        Me.Button床区画表示.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Button床区画表示.Location = New System.Drawing.Point(50, 385)
        Me.Button床区画表示.Name = "Button床区画表示"
        Me.Button床区画表示.Size = New System.Drawing.Size(47, 15)
        Me.Button床区画表示.TabIndex = 103
        Me.ToolTip1.SetToolTip(Me.Button床区画表示, "床区画表示切替" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ｘ方向床区画" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                "　　↓" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ｙ方向床区画" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　　↓" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "表示なし")
        Me.Button床区画表示.UseVisualStyleBackColor = False
        Me.Button床区画表示.Visible = False
        '
        'RadioButton境界線
        '
        Me.RadioButton境界線.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton境界線.BackColor = System.Drawing.Color.Lime
        Me.RadioButton境界線.Image = CType(resources.GetObject("RadioButton境界線.Image"), System.Drawing.Image)
        Me.RadioButton境界線.Location = New System.Drawing.Point(50, 424)
        Me.RadioButton境界線.Name = "RadioButton境界線"
        Me.RadioButton境界線.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton境界線.TabIndex = 102
        Me.RadioButton境界線.TabStop = True
        Me.RadioButton境界線.Tag = "300"
        Me.ToolTip1.SetToolTip(Me.RadioButton境界線, "任意の表示座標範囲（赤枠）を示し、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「編集」「表示座標範囲外DATA削除」" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "で削" & _
                "除可能" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "枠線は、「編集」「表示座標範囲線削除」" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "で削除可能")
        Me.RadioButton境界線.UseVisualStyleBackColor = False
        '
        'RadioButton内壁ライン
        '
        Me.RadioButton内壁ライン.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton内壁ライン.BackColor = System.Drawing.Color.Lime
        Me.RadioButton内壁ライン.Image = CType(resources.GetObject("RadioButton内壁ライン.Image"), System.Drawing.Image)
        Me.RadioButton内壁ライン.Location = New System.Drawing.Point(73, 309)
        Me.RadioButton内壁ライン.Name = "RadioButton内壁ライン"
        Me.RadioButton内壁ライン.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton内壁ライン.TabIndex = 101
        Me.RadioButton内壁ライン.TabStop = True
        Me.RadioButton内壁ライン.Tag = "125"
        Me.ToolTip1.SetToolTip(Me.RadioButton内壁ライン, "内壁ライン")
        Me.RadioButton内壁ライン.UseVisualStyleBackColor = False
        '
        'RadioButton外壁ライン
        '
        Me.RadioButton外壁ライン.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton外壁ライン.BackColor = System.Drawing.Color.Lime
        Me.RadioButton外壁ライン.Image = CType(resources.GetObject("RadioButton外壁ライン.Image"), System.Drawing.Image)
        Me.RadioButton外壁ライン.Location = New System.Drawing.Point(50, 309)
        Me.RadioButton外壁ライン.Name = "RadioButton外壁ライン"
        Me.RadioButton外壁ライン.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton外壁ライン.TabIndex = 100
        Me.RadioButton外壁ライン.TabStop = True
        Me.RadioButton外壁ライン.Tag = "124"
        Me.ToolTip1.SetToolTip(Me.RadioButton外壁ライン, "外壁ライン")
        Me.RadioButton外壁ライン.UseVisualStyleBackColor = False
        '
        'RadioButton小屋裏ライン
        '
        Me.RadioButton小屋裏ライン.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton小屋裏ライン.BackColor = System.Drawing.Color.Lime
        Me.RadioButton小屋裏ライン.Image = CType(resources.GetObject("RadioButton小屋裏ライン.Image"), System.Drawing.Image)
        Me.RadioButton小屋裏ライン.Location = New System.Drawing.Point(73, 286)
        Me.RadioButton小屋裏ライン.Name = "RadioButton小屋裏ライン"
        Me.RadioButton小屋裏ライン.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton小屋裏ライン.TabIndex = 99
        Me.RadioButton小屋裏ライン.TabStop = True
        Me.RadioButton小屋裏ライン.Tag = "123"
        Me.ToolTip1.SetToolTip(Me.RadioButton小屋裏ライン, "小屋裏物置ライン")
        Me.RadioButton小屋裏ライン.UseVisualStyleBackColor = False
        '
        'RadioButtonバルライン
        '
        Me.RadioButtonバルライン.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonバルライン.BackColor = System.Drawing.Color.Lime
        Me.RadioButtonバルライン.Image = CType(resources.GetObject("RadioButtonバルライン.Image"), System.Drawing.Image)
        Me.RadioButtonバルライン.Location = New System.Drawing.Point(50, 286)
        Me.RadioButtonバルライン.Name = "RadioButtonバルライン"
        Me.RadioButtonバルライン.Size = New System.Drawing.Size(24, 24)
        Me.RadioButtonバルライン.TabIndex = 98
        Me.RadioButtonバルライン.TabStop = True
        Me.RadioButtonバルライン.Tag = "122"
        Me.ToolTip1.SetToolTip(Me.RadioButtonバルライン, "バルコニーライン")
        Me.RadioButtonバルライン.UseVisualStyleBackColor = False
        '
        'RadioButton屋根ライン
        '
        Me.RadioButton屋根ライン.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton屋根ライン.BackColor = System.Drawing.Color.Lime
        Me.RadioButton屋根ライン.Image = CType(resources.GetObject("RadioButton屋根ライン.Image"), System.Drawing.Image)
        Me.RadioButton屋根ライン.Location = New System.Drawing.Point(73, 263)
        Me.RadioButton屋根ライン.Name = "RadioButton屋根ライン"
        Me.RadioButton屋根ライン.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton屋根ライン.TabIndex = 97
        Me.RadioButton屋根ライン.TabStop = True
        Me.RadioButton屋根ライン.Tag = "121"
        Me.ToolTip1.SetToolTip(Me.RadioButton屋根ライン, "屋根ライン")
        Me.RadioButton屋根ライン.UseVisualStyleBackColor = False
        '
        'RadioButton床面積ライン
        '
        Me.RadioButton床面積ライン.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton床面積ライン.BackColor = System.Drawing.Color.Lime
        Me.RadioButton床面積ライン.Image = CType(resources.GetObject("RadioButton床面積ライン.Image"), System.Drawing.Image)
        Me.RadioButton床面積ライン.Location = New System.Drawing.Point(50, 263)
        Me.RadioButton床面積ライン.Name = "RadioButton床面積ライン"
        Me.RadioButton床面積ライン.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton床面積ライン.TabIndex = 96
        Me.RadioButton床面積ライン.TabStop = True
        Me.RadioButton床面積ライン.Tag = "120"
        Me.ToolTip1.SetToolTip(Me.RadioButton床面積ライン, "床面積ライン")
        Me.RadioButton床面積ライン.UseVisualStyleBackColor = False
        '
        'Button通り芯一括
        '
        Me.Button通り芯一括.BackColor = System.Drawing.SystemColors.Control
        Me.Button通り芯一括.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button通り芯一括.ForeColor = System.Drawing.Color.Red
        Me.Button通り芯一括.Location = New System.Drawing.Point(50, 355)
        Me.Button通り芯一括.Name = "Button通り芯一括"
        Me.Button通り芯一括.Size = New System.Drawing.Size(24, 24)
        Me.Button通り芯一括.TabIndex = 95
        Me.Button通り芯一括.Text = "通"
        Me.ToolTip1.SetToolTip(Me.Button通り芯一括, "通り芯一括変換：赤")
        Me.Button通り芯一括.UseVisualStyleBackColor = False
        Me.Button通り芯一括.Visible = False
        '
        'RadioButton選択2
        '
        Me.RadioButton選択2.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton選択2.BackColor = System.Drawing.Color.Lime
        Me.RadioButton選択2.Image = CType(resources.GetObject("RadioButton選択2.Image"), System.Drawing.Image)
        Me.RadioButton選択2.Location = New System.Drawing.Point(50, 240)
        Me.RadioButton選択2.Name = "RadioButton選択2"
        Me.RadioButton選択2.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton選択2.TabIndex = 94
        Me.RadioButton選択2.TabStop = True
        Me.RadioButton選択2.Tag = "112"
        Me.ToolTip1.SetToolTip(Me.RadioButton選択2, "複数選択")
        Me.RadioButton選択2.UseVisualStyleBackColor = False
        '
        'RadioButton計測
        '
        Me.RadioButton計測.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton計測.BackColor = System.Drawing.Color.Lime
        Me.RadioButton計測.Image = CType(resources.GetObject("RadioButton計測.Image"), System.Drawing.Image)
        Me.RadioButton計測.Location = New System.Drawing.Point(73, 401)
        Me.RadioButton計測.Name = "RadioButton計測"
        Me.RadioButton計測.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton計測.TabIndex = 93
        Me.RadioButton計測.TabStop = True
        Me.RadioButton計測.Tag = "111"
        Me.ToolTip1.SetToolTip(Me.RadioButton計測, "計測")
        Me.RadioButton計測.UseVisualStyleBackColor = False
        '
        'RadioButton三角編集
        '
        Me.RadioButton三角編集.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton三角編集.BackColor = System.Drawing.Color.Lime
        Me.RadioButton三角編集.Image = CType(resources.GetObject("RadioButton三角編集.Image"), System.Drawing.Image)
        Me.RadioButton三角編集.Location = New System.Drawing.Point(50, 401)
        Me.RadioButton三角編集.Name = "RadioButton三角編集"
        Me.RadioButton三角編集.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton三角編集.TabIndex = 92
        Me.RadioButton三角編集.TabStop = True
        Me.RadioButton三角編集.Tag = "110"
        Me.ToolTip1.SetToolTip(Me.RadioButton三角編集, "三角床・補助線編集")
        Me.RadioButton三角編集.UseVisualStyleBackColor = False
        '
        'RadioButton入接金物
        '
        Me.RadioButton入接金物.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton入接金物.BackColor = System.Drawing.Color.Lime
        Me.RadioButton入接金物.Image = CType(resources.GetObject("RadioButton入接金物.Image"), System.Drawing.Image)
        Me.RadioButton入接金物.Location = New System.Drawing.Point(4, 424)
        Me.RadioButton入接金物.Name = "RadioButton入接金物"
        Me.RadioButton入接金物.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton入接金物.TabIndex = 76
        Me.RadioButton入接金物.TabStop = True
        Me.RadioButton入接金物.Tag = "56"
        Me.ToolTip1.SetToolTip(Me.RadioButton入接金物, "入力接合金物")
        Me.RadioButton入接金物.UseVisualStyleBackColor = False
        '
        'RadioButton特殊T
        '
        Me.RadioButton特殊T.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊T.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊T.Image = CType(resources.GetObject("RadioButton特殊T.Image"), System.Drawing.Image)
        Me.RadioButton特殊T.Location = New System.Drawing.Point(73, 217)
        Me.RadioButton特殊T.Name = "RadioButton特殊T"
        Me.RadioButton特殊T.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊T.TabIndex = 75
        Me.RadioButton特殊T.TabStop = True
        Me.RadioButton特殊T.Tag = "77"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊T, "特殊壁T")
        Me.RadioButton特殊T.UseVisualStyleBackColor = False
        '
        'RadioButton特殊S
        '
        Me.RadioButton特殊S.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊S.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊S.Image = CType(resources.GetObject("RadioButton特殊S.Image"), System.Drawing.Image)
        Me.RadioButton特殊S.Location = New System.Drawing.Point(50, 217)
        Me.RadioButton特殊S.Name = "RadioButton特殊S"
        Me.RadioButton特殊S.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊S.TabIndex = 74
        Me.RadioButton特殊S.TabStop = True
        Me.RadioButton特殊S.Tag = "76"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊S, "特殊壁S")
        Me.RadioButton特殊S.UseVisualStyleBackColor = False
        '
        'RadioButton特殊R
        '
        Me.RadioButton特殊R.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊R.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊R.Image = CType(resources.GetObject("RadioButton特殊R.Image"), System.Drawing.Image)
        Me.RadioButton特殊R.Location = New System.Drawing.Point(73, 194)
        Me.RadioButton特殊R.Name = "RadioButton特殊R"
        Me.RadioButton特殊R.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊R.TabIndex = 73
        Me.RadioButton特殊R.TabStop = True
        Me.RadioButton特殊R.Tag = "75"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊R, "特殊壁R")
        Me.RadioButton特殊R.UseVisualStyleBackColor = False
        '
        'RadioButton特殊Q
        '
        Me.RadioButton特殊Q.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊Q.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊Q.Image = CType(resources.GetObject("RadioButton特殊Q.Image"), System.Drawing.Image)
        Me.RadioButton特殊Q.Location = New System.Drawing.Point(50, 194)
        Me.RadioButton特殊Q.Name = "RadioButton特殊Q"
        Me.RadioButton特殊Q.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊Q.TabIndex = 72
        Me.RadioButton特殊Q.TabStop = True
        Me.RadioButton特殊Q.Tag = "74"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊Q, "特殊壁Q")
        Me.RadioButton特殊Q.UseVisualStyleBackColor = False
        '
        'RadioButton特殊P
        '
        Me.RadioButton特殊P.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊P.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊P.Image = CType(resources.GetObject("RadioButton特殊P.Image"), System.Drawing.Image)
        Me.RadioButton特殊P.Location = New System.Drawing.Point(73, 171)
        Me.RadioButton特殊P.Name = "RadioButton特殊P"
        Me.RadioButton特殊P.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊P.TabIndex = 71
        Me.RadioButton特殊P.TabStop = True
        Me.RadioButton特殊P.Tag = "73"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊P, "特殊壁P")
        Me.RadioButton特殊P.UseVisualStyleBackColor = False
        '
        'RadioButton特殊O
        '
        Me.RadioButton特殊O.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊O.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊O.Image = CType(resources.GetObject("RadioButton特殊O.Image"), System.Drawing.Image)
        Me.RadioButton特殊O.Location = New System.Drawing.Point(50, 171)
        Me.RadioButton特殊O.Name = "RadioButton特殊O"
        Me.RadioButton特殊O.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊O.TabIndex = 70
        Me.RadioButton特殊O.TabStop = True
        Me.RadioButton特殊O.Tag = "72"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊O, "特殊壁O")
        Me.RadioButton特殊O.UseVisualStyleBackColor = False
        '
        'RadioButton特殊N
        '
        Me.RadioButton特殊N.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊N.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊N.Image = CType(resources.GetObject("RadioButton特殊N.Image"), System.Drawing.Image)
        Me.RadioButton特殊N.Location = New System.Drawing.Point(73, 148)
        Me.RadioButton特殊N.Name = "RadioButton特殊N"
        Me.RadioButton特殊N.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊N.TabIndex = 69
        Me.RadioButton特殊N.TabStop = True
        Me.RadioButton特殊N.Tag = "71"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊N, "特殊壁N")
        Me.RadioButton特殊N.UseVisualStyleBackColor = False
        '
        'RadioButton特殊M
        '
        Me.RadioButton特殊M.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊M.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊M.Image = CType(resources.GetObject("RadioButton特殊M.Image"), System.Drawing.Image)
        Me.RadioButton特殊M.Location = New System.Drawing.Point(50, 148)
        Me.RadioButton特殊M.Name = "RadioButton特殊M"
        Me.RadioButton特殊M.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊M.TabIndex = 68
        Me.RadioButton特殊M.TabStop = True
        Me.RadioButton特殊M.Tag = "70"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊M, "特殊壁M")
        Me.RadioButton特殊M.UseVisualStyleBackColor = False
        '
        'RadioButton特殊L
        '
        Me.RadioButton特殊L.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊L.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊L.Image = CType(resources.GetObject("RadioButton特殊L.Image"), System.Drawing.Image)
        Me.RadioButton特殊L.Location = New System.Drawing.Point(73, 125)
        Me.RadioButton特殊L.Name = "RadioButton特殊L"
        Me.RadioButton特殊L.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊L.TabIndex = 67
        Me.RadioButton特殊L.TabStop = True
        Me.RadioButton特殊L.Tag = "69"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊L, "特殊壁L")
        Me.RadioButton特殊L.UseVisualStyleBackColor = False
        '
        'RadioButton特殊K
        '
        Me.RadioButton特殊K.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊K.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊K.Image = CType(resources.GetObject("RadioButton特殊K.Image"), System.Drawing.Image)
        Me.RadioButton特殊K.Location = New System.Drawing.Point(50, 125)
        Me.RadioButton特殊K.Name = "RadioButton特殊K"
        Me.RadioButton特殊K.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊K.TabIndex = 66
        Me.RadioButton特殊K.TabStop = True
        Me.RadioButton特殊K.Tag = "68"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊K, "特殊壁K")
        Me.RadioButton特殊K.UseVisualStyleBackColor = False
        '
        'RadioButton特殊J
        '
        Me.RadioButton特殊J.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊J.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊J.Image = CType(resources.GetObject("RadioButton特殊J.Image"), System.Drawing.Image)
        Me.RadioButton特殊J.Location = New System.Drawing.Point(73, 102)
        Me.RadioButton特殊J.Name = "RadioButton特殊J"
        Me.RadioButton特殊J.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊J.TabIndex = 65
        Me.RadioButton特殊J.TabStop = True
        Me.RadioButton特殊J.Tag = "67"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊J, "特殊壁J")
        Me.RadioButton特殊J.UseVisualStyleBackColor = False
        '
        'RadioButton特殊I
        '
        Me.RadioButton特殊I.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊I.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊I.Image = CType(resources.GetObject("RadioButton特殊I.Image"), System.Drawing.Image)
        Me.RadioButton特殊I.Location = New System.Drawing.Point(50, 102)
        Me.RadioButton特殊I.Name = "RadioButton特殊I"
        Me.RadioButton特殊I.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊I.TabIndex = 64
        Me.RadioButton特殊I.TabStop = True
        Me.RadioButton特殊I.Tag = "66"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊I, "特殊壁I")
        Me.RadioButton特殊I.UseVisualStyleBackColor = False
        '
        'RadioButton特殊H
        '
        Me.RadioButton特殊H.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊H.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊H.Image = CType(resources.GetObject("RadioButton特殊H.Image"), System.Drawing.Image)
        Me.RadioButton特殊H.Location = New System.Drawing.Point(73, 79)
        Me.RadioButton特殊H.Name = "RadioButton特殊H"
        Me.RadioButton特殊H.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊H.TabIndex = 63
        Me.RadioButton特殊H.TabStop = True
        Me.RadioButton特殊H.Tag = "65"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊H, "特殊壁H")
        Me.RadioButton特殊H.UseVisualStyleBackColor = False
        '
        'RadioButton特殊G
        '
        Me.RadioButton特殊G.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊G.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊G.Image = CType(resources.GetObject("RadioButton特殊G.Image"), System.Drawing.Image)
        Me.RadioButton特殊G.Location = New System.Drawing.Point(50, 79)
        Me.RadioButton特殊G.Name = "RadioButton特殊G"
        Me.RadioButton特殊G.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊G.TabIndex = 62
        Me.RadioButton特殊G.TabStop = True
        Me.RadioButton特殊G.Tag = "64"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊G, "特殊壁G")
        Me.RadioButton特殊G.UseVisualStyleBackColor = False
        '
        'RadioButton特殊F
        '
        Me.RadioButton特殊F.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊F.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊F.Image = CType(resources.GetObject("RadioButton特殊F.Image"), System.Drawing.Image)
        Me.RadioButton特殊F.Location = New System.Drawing.Point(73, 57)
        Me.RadioButton特殊F.Name = "RadioButton特殊F"
        Me.RadioButton特殊F.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊F.TabIndex = 61
        Me.RadioButton特殊F.TabStop = True
        Me.RadioButton特殊F.Tag = "63"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊F, "特殊壁F")
        Me.RadioButton特殊F.UseVisualStyleBackColor = False
        '
        'RadioButton特殊E
        '
        Me.RadioButton特殊E.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊E.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊E.Image = CType(resources.GetObject("RadioButton特殊E.Image"), System.Drawing.Image)
        Me.RadioButton特殊E.Location = New System.Drawing.Point(50, 56)
        Me.RadioButton特殊E.Name = "RadioButton特殊E"
        Me.RadioButton特殊E.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊E.TabIndex = 60
        Me.RadioButton特殊E.TabStop = True
        Me.RadioButton特殊E.Tag = "62"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊E, "特殊壁E")
        Me.RadioButton特殊E.UseVisualStyleBackColor = False
        '
        'RadioButton特殊D
        '
        Me.RadioButton特殊D.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊D.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊D.Image = CType(resources.GetObject("RadioButton特殊D.Image"), System.Drawing.Image)
        Me.RadioButton特殊D.Location = New System.Drawing.Point(73, 33)
        Me.RadioButton特殊D.Name = "RadioButton特殊D"
        Me.RadioButton特殊D.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊D.TabIndex = 59
        Me.RadioButton特殊D.TabStop = True
        Me.RadioButton特殊D.Tag = "61"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊D, "特殊壁D")
        Me.RadioButton特殊D.UseVisualStyleBackColor = False
        '
        'RadioButton特殊C
        '
        Me.RadioButton特殊C.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊C.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊C.Image = CType(resources.GetObject("RadioButton特殊C.Image"), System.Drawing.Image)
        Me.RadioButton特殊C.Location = New System.Drawing.Point(50, 33)
        Me.RadioButton特殊C.Name = "RadioButton特殊C"
        Me.RadioButton特殊C.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊C.TabIndex = 58
        Me.RadioButton特殊C.TabStop = True
        Me.RadioButton特殊C.Tag = "60"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊C, "特殊壁C")
        Me.RadioButton特殊C.UseVisualStyleBackColor = False
        '
        'RadioButton特殊B
        '
        Me.RadioButton特殊B.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊B.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊B.Image = CType(resources.GetObject("RadioButton特殊B.Image"), System.Drawing.Image)
        Me.RadioButton特殊B.Location = New System.Drawing.Point(73, 10)
        Me.RadioButton特殊B.Name = "RadioButton特殊B"
        Me.RadioButton特殊B.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊B.TabIndex = 57
        Me.RadioButton特殊B.TabStop = True
        Me.RadioButton特殊B.Tag = "59"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊B, "特殊壁B")
        Me.RadioButton特殊B.UseVisualStyleBackColor = False
        '
        'RadioButton特殊A
        '
        Me.RadioButton特殊A.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊A.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊A.Image = CType(resources.GetObject("RadioButton特殊A.Image"), System.Drawing.Image)
        Me.RadioButton特殊A.Location = New System.Drawing.Point(50, 10)
        Me.RadioButton特殊A.Name = "RadioButton特殊A"
        Me.RadioButton特殊A.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊A.TabIndex = 56
        Me.RadioButton特殊A.TabStop = True
        Me.RadioButton特殊A.Tag = "58"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊A, "特殊壁A")
        Me.RadioButton特殊A.UseVisualStyleBackColor = False
        '
        'RadioButton制震金具
        '
        Me.RadioButton制震金具.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton制震金具.BackColor = System.Drawing.Color.Lime
        Me.RadioButton制震金具.Image = CType(resources.GetObject("RadioButton制震金具.Image"), System.Drawing.Image)
        Me.RadioButton制震金具.Location = New System.Drawing.Point(27, 424)
        Me.RadioButton制震金具.Name = "RadioButton制震金具"
        Me.RadioButton制震金具.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton制震金具.TabIndex = 55
        Me.RadioButton制震金具.TabStop = True
        Me.RadioButton制震金具.Tag = "57"
        Me.ToolTip1.SetToolTip(Me.RadioButton制震金具, "制震金具")
        Me.RadioButton制震金具.UseVisualStyleBackColor = False
        '
        'RadioButton数値入力
        '
        Me.RadioButton数値入力.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton数値入力.BackColor = System.Drawing.Color.Lime
        Me.RadioButton数値入力.Image = CType(resources.GetObject("RadioButton数値入力.Image"), System.Drawing.Image)
        Me.RadioButton数値入力.Location = New System.Drawing.Point(27, 401)
        Me.RadioButton数値入力.Name = "RadioButton数値入力"
        Me.RadioButton数値入力.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton数値入力.TabIndex = 54
        Me.RadioButton数値入力.TabStop = True
        Me.RadioButton数値入力.Tag = "55"
        Me.ToolTip1.SetToolTip(Me.RadioButton数値入力, "床壁数値入力")
        Me.RadioButton数値入力.UseVisualStyleBackColor = False
        '
        'RadioButton特殊壁
        '
        Me.RadioButton特殊壁.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊壁.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊壁.Image = CType(resources.GetObject("RadioButton特殊壁.Image"), System.Drawing.Image)
        Me.RadioButton特殊壁.Location = New System.Drawing.Point(4, 401)
        Me.RadioButton特殊壁.Name = "RadioButton特殊壁"
        Me.RadioButton特殊壁.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊壁.TabIndex = 53
        Me.RadioButton特殊壁.TabStop = True
        Me.RadioButton特殊壁.Tag = "54"
        Me.ToolTip1.SetToolTip(Me.RadioButton特殊壁, "特殊壁")
        Me.RadioButton特殊壁.UseVisualStyleBackColor = False
        '
        'RadioButton耐壁線
        '
        Me.RadioButton耐壁線.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton耐壁線.BackColor = System.Drawing.Color.Lime
        Me.RadioButton耐壁線.Image = CType(resources.GetObject("RadioButton耐壁線.Image"), System.Drawing.Image)
        Me.RadioButton耐壁線.Location = New System.Drawing.Point(27, 79)
        Me.RadioButton耐壁線.Name = "RadioButton耐壁線"
        Me.RadioButton耐壁線.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton耐壁線.TabIndex = 52
        Me.RadioButton耐壁線.TabStop = True
        Me.RadioButton耐壁線.Tag = "27"
        Me.ToolTip1.SetToolTip(Me.RadioButton耐壁線, "耐力壁線")
        Me.RadioButton耐壁線.UseVisualStyleBackColor = False
        '
        'RadioButton火打
        '
        Me.RadioButton火打.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton火打.BackColor = System.Drawing.Color.Lime
        Me.RadioButton火打.Image = CType(resources.GetObject("RadioButton火打.Image"), System.Drawing.Image)
        Me.RadioButton火打.Location = New System.Drawing.Point(27, 309)
        Me.RadioButton火打.Name = "RadioButton火打"
        Me.RadioButton火打.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton火打.TabIndex = 51
        Me.RadioButton火打.TabStop = True
        Me.RadioButton火打.Tag = "47"
        Me.ToolTip1.SetToolTip(Me.RadioButton火打, "火打")
        Me.RadioButton火打.UseVisualStyleBackColor = False
        '
        'RadioButton多角入力
        '
        Me.RadioButton多角入力.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton多角入力.BackColor = System.Drawing.Color.Lime
        Me.RadioButton多角入力.Image = CType(resources.GetObject("RadioButton多角入力.Image"), System.Drawing.Image)
        Me.RadioButton多角入力.Location = New System.Drawing.Point(4, 309)
        Me.RadioButton多角入力.Name = "RadioButton多角入力"
        Me.RadioButton多角入力.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton多角入力.TabIndex = 50
        Me.RadioButton多角入力.TabStop = True
        Me.RadioButton多角入力.Tag = "46"
        Me.ToolTip1.SetToolTip(Me.RadioButton多角入力, "床剛性")
        Me.RadioButton多角入力.UseVisualStyleBackColor = False
        '
        'RadioButton準壁6
        '
        Me.RadioButton準壁6.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton準壁6.BackColor = System.Drawing.Color.Lime
        Me.RadioButton準壁6.Image = CType(resources.GetObject("RadioButton準壁6.Image"), System.Drawing.Image)
        Me.RadioButton準壁6.Location = New System.Drawing.Point(27, 378)
        Me.RadioButton準壁6.Name = "RadioButton準壁6"
        Me.RadioButton準壁6.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton準壁6.TabIndex = 49
        Me.RadioButton準壁6.TabStop = True
        Me.RadioButton準壁6.Tag = "53"
        Me.ToolTip1.SetToolTip(Me.RadioButton準壁6, "準壁6")
        Me.RadioButton準壁6.UseVisualStyleBackColor = False
        '
        'RadioButton準壁5
        '
        Me.RadioButton準壁5.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton準壁5.BackColor = System.Drawing.Color.Lime
        Me.RadioButton準壁5.Image = CType(resources.GetObject("RadioButton準壁5.Image"), System.Drawing.Image)
        Me.RadioButton準壁5.Location = New System.Drawing.Point(4, 378)
        Me.RadioButton準壁5.Name = "RadioButton準壁5"
        Me.RadioButton準壁5.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton準壁5.TabIndex = 48
        Me.RadioButton準壁5.TabStop = True
        Me.RadioButton準壁5.Tag = "52"
        Me.ToolTip1.SetToolTip(Me.RadioButton準壁5, "準壁5")
        Me.RadioButton準壁5.UseVisualStyleBackColor = False
        '
        'RadioButton準壁4
        '
        Me.RadioButton準壁4.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton準壁4.BackColor = System.Drawing.Color.Lime
        Me.RadioButton準壁4.Image = CType(resources.GetObject("RadioButton準壁4.Image"), System.Drawing.Image)
        Me.RadioButton準壁4.Location = New System.Drawing.Point(27, 355)
        Me.RadioButton準壁4.Name = "RadioButton準壁4"
        Me.RadioButton準壁4.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton準壁4.TabIndex = 47
        Me.RadioButton準壁4.TabStop = True
        Me.RadioButton準壁4.Tag = "51"
        Me.ToolTip1.SetToolTip(Me.RadioButton準壁4, "準壁4")
        Me.RadioButton準壁4.UseVisualStyleBackColor = False
        '
        'RadioButton準壁3
        '
        Me.RadioButton準壁3.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton準壁3.BackColor = System.Drawing.Color.Lime
        Me.RadioButton準壁3.Image = CType(resources.GetObject("RadioButton準壁3.Image"), System.Drawing.Image)
        Me.RadioButton準壁3.Location = New System.Drawing.Point(4, 355)
        Me.RadioButton準壁3.Name = "RadioButton準壁3"
        Me.RadioButton準壁3.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton準壁3.TabIndex = 46
        Me.RadioButton準壁3.TabStop = True
        Me.RadioButton準壁3.Tag = "50"
        Me.ToolTip1.SetToolTip(Me.RadioButton準壁3, "準壁3")
        Me.RadioButton準壁3.UseVisualStyleBackColor = False
        '
        'RadioButton準壁2
        '
        Me.RadioButton準壁2.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton準壁2.BackColor = System.Drawing.Color.Lime
        Me.RadioButton準壁2.Image = CType(resources.GetObject("RadioButton準壁2.Image"), System.Drawing.Image)
        Me.RadioButton準壁2.Location = New System.Drawing.Point(27, 332)
        Me.RadioButton準壁2.Name = "RadioButton準壁2"
        Me.RadioButton準壁2.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton準壁2.TabIndex = 45
        Me.RadioButton準壁2.TabStop = True
        Me.RadioButton準壁2.Tag = "49"
        Me.ToolTip1.SetToolTip(Me.RadioButton準壁2, "準壁2")
        Me.RadioButton準壁2.UseVisualStyleBackColor = False
        '
        'RadioButton出隅柱
        '
        Me.RadioButton出隅柱.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton出隅柱.BackColor = System.Drawing.Color.Lime
        Me.RadioButton出隅柱.Image = CType(resources.GetObject("RadioButton出隅柱.Image"), System.Drawing.Image)
        Me.RadioButton出隅柱.Location = New System.Drawing.Point(27, 286)
        Me.RadioButton出隅柱.Name = "RadioButton出隅柱"
        Me.RadioButton出隅柱.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton出隅柱.TabIndex = 44
        Me.RadioButton出隅柱.TabStop = True
        Me.RadioButton出隅柱.Tag = "45"
        Me.ToolTip1.SetToolTip(Me.RadioButton出隅柱, "出隅柱")
        Me.RadioButton出隅柱.UseVisualStyleBackColor = False
        '
        'RadioButton準壁1
        '
        Me.RadioButton準壁1.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton準壁1.BackColor = System.Drawing.Color.Lime
        Me.RadioButton準壁1.Image = CType(resources.GetObject("RadioButton準壁1.Image"), System.Drawing.Image)
        Me.RadioButton準壁1.Location = New System.Drawing.Point(4, 332)
        Me.RadioButton準壁1.Name = "RadioButton準壁1"
        Me.RadioButton準壁1.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton準壁1.TabIndex = 43
        Me.RadioButton準壁1.TabStop = True
        Me.RadioButton準壁1.Tag = "48"
        Me.ToolTip1.SetToolTip(Me.RadioButton準壁1, "準壁1")
        Me.RadioButton準壁1.UseVisualStyleBackColor = False
        '
        'RadioButton通し柱
        '
        Me.RadioButton通し柱.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton通し柱.BackColor = System.Drawing.Color.Lime
        Me.RadioButton通し柱.Image = CType(resources.GetObject("RadioButton通し柱.Image"), System.Drawing.Image)
        Me.RadioButton通し柱.Location = New System.Drawing.Point(4, 286)
        Me.RadioButton通し柱.Name = "RadioButton通し柱"
        Me.RadioButton通し柱.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton通し柱.TabIndex = 42
        Me.RadioButton通し柱.TabStop = True
        Me.RadioButton通し柱.Tag = "44"
        Me.ToolTip1.SetToolTip(Me.RadioButton通し柱, "通し柱")
        Me.RadioButton通し柱.UseVisualStyleBackColor = False
        '
        'RadioButtonＹ方向
        '
        Me.RadioButtonＹ方向.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonＹ方向.BackColor = System.Drawing.Color.Lime
        Me.RadioButtonＹ方向.Image = CType(resources.GetObject("RadioButtonＹ方向.Image"), System.Drawing.Image)
        Me.RadioButtonＹ方向.Location = New System.Drawing.Point(27, 263)
        Me.RadioButtonＹ方向.Name = "RadioButtonＹ方向"
        Me.RadioButtonＹ方向.Size = New System.Drawing.Size(24, 24)
        Me.RadioButtonＹ方向.TabIndex = 41
        Me.RadioButtonＹ方向.TabStop = True
        Me.RadioButtonＹ方向.Tag = "43"
        Me.ToolTip1.SetToolTip(Me.RadioButtonＹ方向, "Ｙ方向通り芯")
        Me.RadioButtonＹ方向.UseVisualStyleBackColor = False
        '
        'RadioButtonＸ方向
        '
        Me.RadioButtonＸ方向.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonＸ方向.BackColor = System.Drawing.Color.Lime
        Me.RadioButtonＸ方向.Image = CType(resources.GetObject("RadioButtonＸ方向.Image"), System.Drawing.Image)
        Me.RadioButtonＸ方向.Location = New System.Drawing.Point(4, 263)
        Me.RadioButtonＸ方向.Name = "RadioButtonＸ方向"
        Me.RadioButtonＸ方向.Size = New System.Drawing.Size(24, 24)
        Me.RadioButtonＸ方向.TabIndex = 40
        Me.RadioButtonＸ方向.TabStop = True
        Me.RadioButtonＸ方向.Tag = "42"
        Me.ToolTip1.SetToolTip(Me.RadioButtonＸ方向, "Ｘ方向通り芯")
        Me.RadioButtonＸ方向.UseVisualStyleBackColor = False
        '
        'RadioButton梁配置
        '
        Me.RadioButton梁配置.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton梁配置.BackColor = System.Drawing.Color.Lime
        Me.RadioButton梁配置.Image = CType(resources.GetObject("RadioButton梁配置.Image"), System.Drawing.Image)
        Me.RadioButton梁配置.Location = New System.Drawing.Point(27, 240)
        Me.RadioButton梁配置.Name = "RadioButton梁配置"
        Me.RadioButton梁配置.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton梁配置.TabIndex = 39
        Me.RadioButton梁配置.TabStop = True
        Me.RadioButton梁配置.Tag = "41"
        Me.ToolTip1.SetToolTip(Me.RadioButton梁配置, "梁")
        Me.RadioButton梁配置.UseVisualStyleBackColor = False
        '
        'RadioButton単柱
        '
        Me.RadioButton単柱.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton単柱.BackColor = System.Drawing.Color.Lime
        Me.RadioButton単柱.Image = CType(resources.GetObject("RadioButton単柱.Image"), System.Drawing.Image)
        Me.RadioButton単柱.Location = New System.Drawing.Point(4, 240)
        Me.RadioButton単柱.Name = "RadioButton単柱"
        Me.RadioButton単柱.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton単柱.TabIndex = 38
        Me.RadioButton単柱.TabStop = True
        Me.RadioButton単柱.Tag = "40"
        Me.ToolTip1.SetToolTip(Me.RadioButton単柱, "柱")
        Me.RadioButton単柱.UseVisualStyleBackColor = False
        '
        'RadioButton平行複写
        '
        Me.RadioButton平行複写.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton平行複写.BackColor = System.Drawing.Color.Lime
        Me.RadioButton平行複写.Image = CType(resources.GetObject("RadioButton平行複写.Image"), System.Drawing.Image)
        Me.RadioButton平行複写.Location = New System.Drawing.Point(4, 79)
        Me.RadioButton平行複写.Name = "RadioButton平行複写"
        Me.RadioButton平行複写.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton平行複写.TabIndex = 37
        Me.RadioButton平行複写.TabStop = True
    End Sub

End Class
