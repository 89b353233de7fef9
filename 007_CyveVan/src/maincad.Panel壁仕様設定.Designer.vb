Partial Class maincad
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()

        Dim rs As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(maincad))
        '
        'RadioButton平行複写
        '
        Me.RadioButton平行複写.Tag = "26"
        Me.ToolTip1.SetToolTip(Me.RadioButton平行複写, "平行複写・移動")
        Me.RadioButton平行複写.UseVisualStyleBackColor = False
        '
        'RadioButton壁50
        '
        Me.RadioButton壁50.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁50.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁50.Image = CType(rs.GetObject("RadioButton壁50.Image"), System.Drawing.Image)
        Me.RadioButton壁50.Location = New System.Drawing.Point(27, 217)
        Me.RadioButton壁50.Name = "RadioButton壁50"
        Me.RadioButton壁50.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁50.TabIndex = 36
        Me.RadioButton壁50.TabStop = True
        Me.RadioButton壁50.Tag = "39"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁50, "壁5.0")
        Me.RadioButton壁50.UseVisualStyleBackColor = False
        '
        'RadioButton壁45
        '
        Me.RadioButton壁45.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁45.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁45.Image = CType(rs.GetObject("RadioButton壁45.Image"), System.Drawing.Image)
        Me.RadioButton壁45.Location = New System.Drawing.Point(4, 217)
        Me.RadioButton壁45.Name = "RadioButton壁45"
        Me.RadioButton壁45.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁45.TabIndex = 35
        Me.RadioButton壁45.TabStop = True
        Me.RadioButton壁45.Tag = "38"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁45, "壁4.5")
        Me.RadioButton壁45.UseVisualStyleBackColor = False
        '
        'RadioButton壁40
        '
        Me.RadioButton壁40.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁40.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁40.Image = CType(rs.GetObject("RadioButton壁40.Image"), System.Drawing.Image)
        Me.RadioButton壁40.Location = New System.Drawing.Point(27, 194)
        Me.RadioButton壁40.Name = "RadioButton壁40"
        Me.RadioButton壁40.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁40.TabIndex = 34
        Me.RadioButton壁40.TabStop = True
        Me.RadioButton壁40.Tag = "37"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁40, "壁4.0")
        Me.RadioButton壁40.UseVisualStyleBackColor = False
        '
        'RadioButton壁35
        '
        Me.RadioButton壁35.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁35.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁35.Image = CType(rs.GetObject("RadioButton壁35.Image"), System.Drawing.Image)
        Me.RadioButton壁35.Location = New System.Drawing.Point(4, 194)
        Me.RadioButton壁35.Name = "RadioButton壁35"
        Me.RadioButton壁35.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁35.TabIndex = 33
        Me.RadioButton壁35.TabStop = True
        Me.RadioButton壁35.Tag = "36"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁35, "壁3.5")
        Me.RadioButton壁35.UseVisualStyleBackColor = False
        '
        'RadioButton壁30
        '
        Me.RadioButton壁30.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁30.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁30.Image = CType(rs.GetObject("RadioButton壁30.Image"), System.Drawing.Image)
        Me.RadioButton壁30.Location = New System.Drawing.Point(27, 171)
        Me.RadioButton壁30.Name = "RadioButton壁30"
        Me.RadioButton壁30.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁30.TabIndex = 32
        Me.RadioButton壁30.TabStop = True
        Me.RadioButton壁30.Tag = "35"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁30, "壁3.0")
        Me.RadioButton壁30.UseVisualStyleBackColor = False
        '
        'RadioButton壁25
        '
        Me.RadioButton壁25.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁25.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁25.Image = CType(rs.GetObject("RadioButton壁25.Image"), System.Drawing.Image)
        Me.RadioButton壁25.Location = New System.Drawing.Point(4, 171)
        Me.RadioButton壁25.Name = "RadioButton壁25"
        Me.RadioButton壁25.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁25.TabIndex = 31
        Me.RadioButton壁25.TabStop = True
        Me.RadioButton壁25.Tag = "34"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁25, "壁2.5")
        Me.RadioButton壁25.UseVisualStyleBackColor = False
        '
        'RadioButton壁20
        '
        Me.RadioButton壁20.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁20.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁20.Image = CType(rs.GetObject("RadioButton壁20.Image"), System.Drawing.Image)
        Me.RadioButton壁20.Location = New System.Drawing.Point(27, 148)
        Me.RadioButton壁20.Name = "RadioButton壁20"
        Me.RadioButton壁20.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁20.TabIndex = 30
        Me.RadioButton壁20.TabStop = True
        Me.RadioButton壁20.Tag = "33"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁20, "壁2.0")
        Me.RadioButton壁20.UseVisualStyleBackColor = False
        '
        'RadioButton壁15
        '
        Me.RadioButton壁15.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁15.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁15.Image = CType(rs.GetObject("RadioButton壁15.Image"), System.Drawing.Image)
        Me.RadioButton壁15.Location = New System.Drawing.Point(4, 148)
        Me.RadioButton壁15.Name = "RadioButton壁15"
        Me.RadioButton壁15.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁15.TabIndex = 29
        Me.RadioButton壁15.TabStop = True
        Me.RadioButton壁15.Tag = "32"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁15, "壁1.5")
        Me.RadioButton壁15.UseVisualStyleBackColor = False
        '
        'RadioButton壁10
        '
        Me.RadioButton壁10.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁10.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁10.Image = CType(rs.GetObject("RadioButton壁10.Image"), System.Drawing.Image)
        Me.RadioButton壁10.Location = New System.Drawing.Point(27, 125)
        Me.RadioButton壁10.Name = "RadioButton壁10"
        Me.RadioButton壁10.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁10.TabIndex = 28
        Me.RadioButton壁10.TabStop = True
        Me.RadioButton壁10.Tag = "31"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁10, "壁1.0")
        Me.RadioButton壁10.UseVisualStyleBackColor = False
        '
        'RadioButton壁05
        '
        Me.RadioButton壁05.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁05.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁05.Image = CType(rs.GetObject("RadioButton壁05.Image"), System.Drawing.Image)
        Me.RadioButton壁05.Location = New System.Drawing.Point(4, 125)
        Me.RadioButton壁05.Name = "RadioButton壁05"
        Me.RadioButton壁05.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁05.TabIndex = 27
        Me.RadioButton壁05.TabStop = True
        Me.RadioButton壁05.Tag = "30"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁05, "壁0.5")
        Me.RadioButton壁05.UseVisualStyleBackColor = False
        '
        'RadioButton三角床
        '
        Me.RadioButton三角床.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton三角床.BackColor = System.Drawing.Color.Lime
        Me.RadioButton三角床.Image = CType(rs.GetObject("RadioButton三角床.Image"), System.Drawing.Image)
        Me.RadioButton三角床.Location = New System.Drawing.Point(4, 102)
        Me.RadioButton三角床.Name = "RadioButton三角床"
        Me.RadioButton三角床.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton三角床.TabIndex = 26
        Me.RadioButton三角床.TabStop = True
        Me.RadioButton三角床.Tag = "28"
        Me.ToolTip1.SetToolTip(Me.RadioButton三角床, "三角床")
        Me.RadioButton三角床.UseVisualStyleBackColor = False
        '
        'RadioButton複写
        '
        Me.RadioButton複写.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton複写.BackColor = System.Drawing.Color.Lime
        Me.RadioButton複写.Image = CType(rs.GetObject("RadioButton複写.Image"), System.Drawing.Image)
        Me.RadioButton複写.Location = New System.Drawing.Point(27, 56)
        Me.RadioButton複写.Name = "RadioButton複写"
        Me.RadioButton複写.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton複写.TabIndex = 25
        Me.RadioButton複写.TabStop = True
        Me.RadioButton複写.Tag = "25"
        Me.ToolTip1.SetToolTip(Me.RadioButton複写, "複写")
        Me.RadioButton複写.UseVisualStyleBackColor = False
        '
        'RadioButton選択
        '
        Me.RadioButton選択.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton選択.BackColor = System.Drawing.Color.Lime
        Me.RadioButton選択.Image = CType(rs.GetObject("RadioButton選択.Image"), System.Drawing.Image)
        Me.RadioButton選択.Location = New System.Drawing.Point(4, 10)
        Me.RadioButton選択.Name = "RadioButton選択"
        Me.RadioButton選択.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton選択.TabIndex = 24
        Me.RadioButton選択.TabStop = True
        Me.RadioButton選択.Tag = "20"
        Me.ToolTip1.SetToolTip(Me.RadioButton選択, "選択")
        Me.RadioButton選択.UseVisualStyleBackColor = False
        '
        'RadioButton移動
        '
        Me.RadioButton移動.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton移動.BackColor = System.Drawing.Color.Lime
        Me.RadioButton移動.Image = CType(rs.GetObject("RadioButton移動.Image"), System.Drawing.Image)
        Me.RadioButton移動.Location = New System.Drawing.Point(4, 56)
        Me.RadioButton移動.Name = "RadioButton移動"
        Me.RadioButton移動.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton移動.TabIndex = 23
        Me.RadioButton移動.TabStop = True
        Me.RadioButton移動.Tag = "24"
        Me.ToolTip1.SetToolTip(Me.RadioButton移動, "移動")
        Me.RadioButton移動.UseVisualStyleBackColor = False
        '
        'RadioButton四角床
        '
        Me.RadioButton四角床.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton四角床.BackColor = System.Drawing.Color.Lime
        Me.RadioButton四角床.Image = CType(rs.GetObject("RadioButton四角床.Image"), System.Drawing.Image)
        Me.RadioButton四角床.Location = New System.Drawing.Point(27, 102)
        Me.RadioButton四角床.Name = "RadioButton四角床"
        Me.RadioButton四角床.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton四角床.TabIndex = 22
        Me.RadioButton四角床.TabStop = True
        Me.RadioButton四角床.Tag = "29"
        Me.ToolTip1.SetToolTip(Me.RadioButton四角床, "四角床")
        Me.RadioButton四角床.UseVisualStyleBackColor = False
        '
        'RadioButtonエリア削除
        '
        Me.RadioButtonエリア削除.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonエリア削除.BackColor = System.Drawing.Color.Lime
        Me.RadioButtonエリア削除.Image = CType(rs.GetObject("RadioButtonエリア削除.Image"), System.Drawing.Image)
        Me.RadioButtonエリア削除.Location = New System.Drawing.Point(27, 33)
        Me.RadioButtonエリア削除.Name = "RadioButtonエリア削除"
        Me.RadioButtonエリア削除.Size = New System.Drawing.Size(24, 24)
        Me.RadioButtonエリア削除.TabIndex = 21
        Me.RadioButtonエリア削除.TabStop = True
        Me.RadioButtonエリア削除.Tag = "23"
        Me.ToolTip1.SetToolTip(Me.RadioButtonエリア削除, "エリア削除")
        Me.RadioButtonエリア削除.UseVisualStyleBackColor = False
        '
        'RadioButton単線削除
        '
        Me.RadioButton単線削除.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton単線削除.BackColor = System.Drawing.Color.Lime
        Me.RadioButton単線削除.Image = CType(rs.GetObject("RadioButton単線削除.Image"), System.Drawing.Image)
        Me.RadioButton単線削除.Location = New System.Drawing.Point(4, 33)
        Me.RadioButton単線削除.Name = "RadioButton単線削除"
        Me.RadioButton単線削除.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton単線削除.TabIndex = 20
        Me.RadioButton単線削除.TabStop = True
        Me.RadioButton単線削除.Tag = "22"
        Me.ToolTip1.SetToolTip(Me.RadioButton単線削除, "単線削除")
        Me.RadioButton単線削除.UseVisualStyleBackColor = False
        '
        'RadioButton補助線
        '
        Me.RadioButton補助線.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton補助線.BackColor = System.Drawing.Color.Lime
        Me.RadioButton補助線.Image = CType(rs.GetObject("RadioButton補助線.Image"), System.Drawing.Image)
        Me.RadioButton補助線.Location = New System.Drawing.Point(27, 10)
        Me.RadioButton補助線.Name = "RadioButton補助線"
        Me.RadioButton補助線.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton補助線.TabIndex = 19
        Me.RadioButton補助線.TabStop = True
        Me.RadioButton補助線.Tag = "21"
        Me.ToolTip1.SetToolTip(Me.RadioButton補助線, "補助線")
        Me.RadioButton補助線.UseVisualStyleBackColor = False
        '
        'Panel部屋名編集
        '
        Me.Panel部屋名編集.BackColor = System.Drawing.Color.Teal
        Me.Panel部屋名編集.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel部屋名編集.Controls.Add(Me.Button部屋名編集戻る)
        Me.Panel部屋名編集.Controls.Add(Me.Button部屋名編集設定)
        Me.Panel部屋名編集.Controls.Add(Me.Text部屋名編集)
        Me.Panel部屋名編集.Controls.Add(Me.Label99)
        Me.Panel部屋名編集.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel部屋名編集.Location = New System.Drawing.Point(232, 327)
        Me.Panel部屋名編集.Name = "Panel部屋名編集"
        Me.Panel部屋名編集.Size = New System.Drawing.Size(365, 203)
        Me.Panel部屋名編集.TabIndex = 23
        Me.Panel部屋名編集.Visible = False
        '
        'Button部屋名編集戻る
        '
        Me.Button部屋名編集戻る.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button部屋名編集戻る.Location = New System.Drawing.Point(198, 169)
        Me.Button部屋名編集戻る.Name = "Button部屋名編集戻る"
        Me.Button部屋名編集戻る.Size = New System.Drawing.Size(77, 20)
        Me.Button部屋名編集戻る.TabIndex = 18
        Me.Button部屋名編集戻る.Tag = "101"
        Me.Button部屋名編集戻る.Text = "戻　る"
        Me.Button部屋名編集戻る.UseVisualStyleBackColor = True
        '
        'Button部屋名編集設定
        '
        Me.Button部屋名編集設定.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button部屋名編集設定.Location = New System.Drawing.Point(82, 169)
        Me.Button部屋名編集設定.Name = "Button部屋名編集設定"
        Me.Button部屋名編集設定.Size = New System.Drawing.Size(77, 20)
        Me.Button部屋名編集設定.TabIndex = 17
        Me.Button部屋名編集設定.Tag = "100"
        Me.Button部屋名編集設定.Text = "設　定"
        Me.Button部屋名編集設定.UseVisualStyleBackColor = True
        '
        'Text部屋名編集
        '
        Me.Text部屋名編集.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text部屋名編集.Location = New System.Drawing.Point(20, 25)
        Me.Text部屋名編集.Multiline = True
        Me.Text部屋名編集.Name = "Text部屋名編集"
        Me.Text部屋名編集.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Text部屋名編集.Size = New System.Drawing.Size(325, 141)
        Me.Text部屋名編集.TabIndex = 15
        '
        'Label99
        '
        Me.Label99.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label99.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label99.ForeColor = System.Drawing.Color.Black
        Me.Label99.Location = New System.Drawing.Point(101, 9)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(164, 14)
        Me.Label99.TabIndex = 14
        Me.Label99.Text = "注　意"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel壁仕様設定
        '
        Me.Panel壁仕様設定.BackColor = System.Drawing.Color.Teal
        Me.Panel壁仕様設定.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel壁仕様設定.Controls.Add(Me.LabelＮ値倍率計)
        Me.Panel壁仕様設定.Controls.Add(Me.Label336)
        Me.Panel壁仕様設定.Controls.Add(Me.TextＮ値倍率３)
        Me.Panel壁仕様設定.Controls.Add(Me.TextＮ値倍率２)
        Me.Panel壁仕様設定.Controls.Add(Me.TextＮ値倍率１)
        Me.Panel壁仕様設定.Controls.Add(Me.CheckＮ値用倍率)
        Me.Panel壁仕様設定.Controls.Add(Me.Label333)
        Me.Panel壁仕様設定.Controls.Add(Me.List告示壁倍率)
        Me.Panel壁仕様設定.Controls.Add(Me.Text壁仕要素１)
        Me.Panel壁仕様設定.Controls.Add(Me.Label335)
        Me.Panel壁仕様設定.Controls.Add(Me.Label壁仕倍率計)
        Me.Panel壁仕様設定.Controls.Add(Me.Label特殊壁仕様)
        Me.Panel壁仕様設定.Controls.Add(Me.Check筋かい切替)
        Me.Panel壁仕様設定.Controls.Add(Me.Button壁仕メモ)
        Me.Panel壁仕様設定.Controls.Add(Me.Button壁仕様戻る)
        Me.Panel壁仕様設定.Controls.Add(Me.Button壁仕様クリア)
        Me.Panel壁仕様設定.Controls.Add(Me.Button壁仕様設定)
        Me.Panel壁仕様設定.Controls.Add(Me.Label95)
        Me.Panel壁仕様設定.Controls.Add(Me.Label94)
        Me.Panel壁仕様設定.Controls.Add(Me.Label93)
        Me.Panel壁仕様設定.Controls.Add(Me.Label92)
        Me.Panel壁仕様設定.Controls.Add(Me.Label91)
        Me.Panel壁仕様設定.Controls.Add(Me.GroupBox55)
        Me.Panel壁仕様設定.Controls.Add(Me.Text壁仕メモ)
        Me.Panel壁仕様設定.Controls.Add(Me.Text壁仕倍率３)
        Me.Panel壁仕様設定.Controls.Add(Me.Text壁仕倍率２)
        Me.Panel壁仕様設定.Controls.Add(Me.Text壁仕倍率１)
        Me.Panel壁仕様設定.Controls.Add(Me.Text壁仕要素３)
        Me.Panel壁仕様設定.Controls.Add(Me.Text壁仕要素２)
        Me.Panel壁仕様設定.Location = New System.Drawing.Point(410, 136)
        Me.Panel壁仕様設定.Name = "Panel壁仕様設定"
        Me.Panel壁仕様設定.Size = New System.Drawing.Size(555, 394)
        Me.Panel壁仕様設定.TabIndex = 21
        Me.Panel壁仕様設定.Tag = "1"
        Me.Panel壁仕様設定.Visible = False
        '
        'LabelＮ値倍率計
        '
        Me.LabelＮ値倍率計.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelＮ値倍率計.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelＮ値倍率計.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＮ値倍率計.ForeColor = System.Drawing.Color.Black
        Me.LabelＮ値倍率計.Location = New System.Drawing.Point(498, 109)
        Me.LabelＮ値倍率計.Name = "LabelＮ値倍率計"
        Me.LabelＮ値倍率計.Size = New System.Drawing.Size(40, 19)
        Me.LabelＮ値倍率計.TabIndex = 67
        Me.LabelＮ値倍率計.Tag = "347"
        Me.LabelＮ値倍率計.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label336
        '
        Me.Label336.AutoSize = True
        Me.Label336.BackColor = System.Drawing.Color.Teal
        Me.Label336.ForeColor = System.Drawing.Color.White
        Me.Label336.Location = New System.Drawing.Point(493, 8)
        Me.Label336.Name = "Label336"
        Me.Label336.Size = New System.Drawing.Size(53, 12)
        Me.Label336.TabIndex = 66
        Me.Label336.Text = "Ｎ値倍率"
        '
        'TextＮ値倍率３
        '
        Me.TextＮ値倍率３.Location = New System.Drawing.Point(498, 73)
        Me.TextＮ値倍率３.Name = "TextＮ値倍率３"
        Me.TextＮ値倍率３.Size = New System.Drawing.Size(40, 19)
        Me.TextＮ値倍率３.TabIndex = 64
        Me.TextＮ値倍率３.Tag = "342"
        '
        'TextＮ値倍率２
        '
        Me.TextＮ値倍率２.Location = New System.Drawing.Point(498, 48)
        Me.TextＮ値倍率２.Name = "TextＮ値倍率２"
        Me.TextＮ値倍率２.Size = New System.Drawing.Size(40, 19)
        Me.TextＮ値倍率２.TabIndex = 63
        Me.TextＮ値倍率２.Tag = "342"
        '
        'TextＮ値倍率１
        '
        Me.TextＮ値倍率１.Location = New System.Drawing.Point(498, 23)
        Me.TextＮ値倍率１.Name = "TextＮ値倍率１"
        Me.TextＮ値倍率１.Size = New System.Drawing.Size(40, 19)
        Me.TextＮ値倍率１.TabIndex = 62
        Me.TextＮ値倍率１.Tag = "342"
        '
        'CheckＮ値用倍率
        '
        Me.CheckＮ値用倍率.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckＮ値用倍率.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.CheckＮ値用倍率.ForeColor = System.Drawing.Color.Black
        Me.CheckＮ値用倍率.Location = New System.Drawing.Point(357, 104)
        Me.CheckＮ値用倍率.Name = "CheckＮ値用倍率"
        Me.CheckＮ値用倍率.Size = New System.Drawing.Size(67, 47)
        Me.CheckＮ値用倍率.TabIndex = 61
        Me.CheckＮ値用倍率.Text = "Ｎ値用" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "壁倍率"
        Me.CheckＮ値用倍率.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckＮ値用倍率.UseVisualStyleBackColor = False
        '
        'Label333
        '
        Me.Label333.AutoSize = True
        Me.Label333.BackColor = System.Drawing.Color.Teal
        Me.Label333.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label333.ForeColor = System.Drawing.Color.White
        Me.Label333.Location = New System.Drawing.Point(12, 230)
        Me.Label333.Name = "Label333"
        Me.Label333.Size = New System.Drawing.Size(125, 12)
        Me.Label333.TabIndex = 60
        Me.Label333.Text = "昭和56年建告第1100号"
        '
        'List告示壁倍率
        '
        Me.List告示壁倍率.BackColor = System.Drawing.Color.White
        Me.List告示壁倍率.FormattingEnabled = True
        Me.List告示壁倍率.ItemHeight = 12
        Me.List告示壁倍率.Location = New System.Drawing.Point(18, 245)
        Me.List告示壁倍率.Name = "List告示壁倍率"
        Me.List告示壁倍率.Size = New System.Drawing.Size(514, 136)
        Me.List告示壁倍率.TabIndex = 59
        Me.ToolTip1.SetToolTip(Me.List告示壁倍率, "行を選択後、ダブルクリックで、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "上段に内容を複写")
        '
        'Text壁仕要素１
        '
        Me.Text壁仕要素１.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text壁仕要素１.Location = New System.Drawing.Point(68, 23)
        Me.Text壁仕要素１.Name = "Text壁仕要素１"
        Me.Text壁仕要素１.Size = New System.Drawing.Size(372, 19)
        Me.Text壁仕要素１.TabIndex = 1
        Me.Text壁仕要素１.Tag = "341"
        Me.Text壁仕要素１.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８"
        '
        'Label335
        '
        Me.Label335.AutoSize = True
        Me.Label335.BackColor = System.Drawing.Color.Teal
        Me.Label335.ForeColor = System.Drawing.Color.White
        Me.Label335.Location = New System.Drawing.Point(430, 114)
        Me.Label335.Name = "Label335"
        Me.Label335.Size = New System.Drawing.Size(17, 12)
        Me.Label335.TabIndex = 24
        Me.Label335.Text = "Σ"
        '
        'Label壁仕倍率計
        '
        Me.Label壁仕倍率計.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label壁仕倍率計.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label壁仕倍率計.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label壁仕倍率計.ForeColor = System.Drawing.Color.Black
        Me.Label壁仕倍率計.Location = New System.Drawing.Point(449, 109)
        Me.Label壁仕倍率計.Name = "Label壁仕倍率計"
        Me.Label壁仕倍率計.Size = New System.Drawing.Size(40, 19)
        Me.Label壁仕倍率計.TabIndex = 23
        Me.Label壁仕倍率計.Tag = "347"
        Me.Label壁仕倍率計.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label特殊壁仕様
        '
        Me.Label特殊壁仕様.BackColor = System.Drawing.Color.White
        Me.Label特殊壁仕様.ForeColor = System.Drawing.Color.Blue
        Me.Label特殊壁仕様.Location = New System.Drawing.Point(68, 3)
        Me.Label特殊壁仕様.Name = "Label特殊壁仕様"
        Me.Label特殊壁仕様.Size = New System.Drawing.Size(80, 15)
        Me.Label特殊壁仕様.TabIndex = 22
        Me.Label特殊壁仕様.Text = "壁倍率"
        Me.Label特殊壁仕様.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Check筋かい切替
        '
        Me.Check筋かい切替.Appearance = System.Windows.Forms.Appearance.Button
        Me.Check筋かい切替.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Check筋かい切替.Location = New System.Drawing.Point(20, 104)
        Me.Check筋かい切替.Name = "Check筋かい切替"
        Me.Check筋かい切替.Size = New System.Drawing.Size(41, 47)
        Me.Check筋かい切替.TabIndex = 21
        Me.Check筋かい切替.Text = "切替"
        Me.Check筋かい切替.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Check筋かい切替.UseVisualStyleBackColor = False
        '
        'Button壁仕メモ
        '
        Me.Button壁仕メモ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button壁仕メモ.Location = New System.Drawing.Point(20, 187)
        Me.Button壁仕メモ.Name = "Button壁仕メモ"
        Me.Button壁仕メモ.Size = New System.Drawing.Size(41, 35)
        Me.Button壁仕メモ.TabIndex = 19
        Me.Button壁仕メモ.Text = "保存"
        Me.Button壁仕メモ.UseVisualStyleBackColor = True
        '
        'Button壁仕様戻る
        '
        Me.Button壁仕様戻る.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button壁仕様戻る.Location = New System.Drawing.Point(449, 203)
        Me.Button壁仕様戻る.Name = "Button壁仕様戻る"
        Me.Button壁仕様戻る.Size = New System.Drawing.Size(60, 20)
        Me.Button壁仕様戻る.TabIndex = 17
        Me.Button壁仕様戻る.Tag = "3"
        Me.Button壁仕様戻る.Text = "戻　る"
        Me.Button壁仕様戻る.UseVisualStyleBackColor = True
        '
        'Button壁仕様クリア
        '
        Me.Button壁仕様クリア.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button壁仕様クリア.Location = New System.Drawing.Point(449, 180)
        Me.Button壁仕様クリア.Name = "Button壁仕様クリア"
        Me.Button壁仕様クリア.Size = New System.Drawing.Size(60, 20)
        Me.Button壁仕様クリア.TabIndex = 16
        Me.Button壁仕様クリア.Tag = "2"
        Me.Button壁仕様クリア.Text = "クリア"
        Me.Button壁仕様クリア.UseVisualStyleBackColor = True
        '
        'Button壁仕様設定
        '
        Me.Button壁仕様設定.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button壁仕様設定.Location = New System.Drawing.Point(449, 137)
        Me.Button壁仕様設定.Name = "Button壁仕様設定"
        Me.Button壁仕様設定.Size = New System.Drawing.Size(60, 40)
        Me.Button壁仕様設定.TabIndex = 15
        Me.Button壁仕様設定.Tag = "1"
        Me.Button壁仕様設定.Text = "設　定"
        Me.Button壁仕様設定.UseVisualStyleBackColor = True
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.BackColor = System.Drawing.Color.Teal
        Me.Label95.ForeColor = System.Drawing.Color.White
        Me.Label95.Location = New System.Drawing.Point(449, 8)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(41, 12)
        Me.Label95.TabIndex = 14
        Me.Label95.Text = "壁倍率"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.BackColor = System.Drawing.Color.Teal
        Me.Label94.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label94.ForeColor = System.Drawing.Color.White
        Me.Label94.Location = New System.Drawing.Point(20, 160)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(41, 12)
        Me.Label94.TabIndex = 13
        Me.Label94.Text = "メ　モ"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.BackColor = System.Drawing.Color.Teal
        Me.Label93.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label93.ForeColor = System.Drawing.Color.White
        Me.Label93.Location = New System.Drawing.Point(20, 76)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(41, 12)
        Me.Label93.TabIndex = 12
        Me.Label93.Text = "要素３"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.BackColor = System.Drawing.Color.Teal
        Me.Label92.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label92.ForeColor = System.Drawing.Color.White
        Me.Label92.Location = New System.Drawing.Point(20, 51)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(41, 12)
        Me.Label92.TabIndex = 11
        Me.Label92.Text = "要素２"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.BackColor = System.Drawing.Color.Teal
        Me.Label91.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label91.ForeColor = System.Drawing.Color.White
        Me.Label91.Location = New System.Drawing.Point(20, 26)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(41, 12)
        Me.Label91.TabIndex = 10
        Me.Label91.Text = "要素１"
        '
        'GroupBox55
        '
        Me.GroupBox55.BackColor = System.Drawing.Color.Teal
        Me.GroupBox55.Controls.Add(Me.Radio壁仕筋902)
        Me.GroupBox55.Controls.Add(Me.Radio壁仕筋452)
        Me.GroupBox55.Controls.Add(Me.Label壁仕倍率４)
        Me.GroupBox55.Controls.Add(Me.Radio壁仕筋302)
        Me.GroupBox55.Controls.Add(Me.Radio壁仕筋90)
        Me.GroupBox55.Controls.Add(Me.Radio壁仕筋45)
        Me.GroupBox55.Controls.Add(Me.Radio壁仕筋30)
        Me.GroupBox55.Controls.Add(Me.Radio壁仕筋なし)
        Me.GroupBox55.ForeColor = System.Drawing.Color.White
        Me.GroupBox55.Location = New System.Drawing.Point(68, 98)
        Me.GroupBox55.Name = "GroupBox55"
        Me.GroupBox55.Size = New System.Drawing.Size(270, 53)
        Me.GroupBox55.TabIndex = 9
        Me.GroupBox55.TabStop = False
        Me.GroupBox55.Text = "筋かい"
        '
        'Radio壁仕筋902
        '
        Me.Radio壁仕筋902.AutoSize = True
        Me.Radio壁仕筋902.BackColor = System.Drawing.Color.Teal
        Me.Radio壁仕筋902.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio壁仕筋902.Location = New System.Drawing.Point(162, 33)
        Me.Radio壁仕筋902.Name = "Radio壁仕筋902"
        Me.Radio壁仕筋902.Size = New System.Drawing.Size(47, 16)
        Me.Radio壁仕筋902.TabIndex = 6
        Me.Radio壁仕筋902.TabStop = True
        Me.Radio壁仕筋902.Text = "90*2"
        Me.Radio壁仕筋902.UseVisualStyleBackColor = False
        '
        'Radio壁仕筋452
        '
        Me.Radio壁仕筋452.AutoSize = True
        Me.Radio壁仕筋452.BackColor = System.Drawing.Color.Teal
        Me.Radio壁仕筋452.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio壁仕筋452.Location = New System.Drawing.Point(113, 33)
        Me.Radio壁仕筋452.Name = "Radio壁仕筋452"
        Me.Radio壁仕筋452.Size = New System.Drawing.Size(47, 16)
        Me.Radio壁仕筋452.TabIndex = 5
        Me.Radio壁仕筋452.TabStop = True
        Me.Radio壁仕筋452.Text = "45*2"
        Me.Radio壁仕筋452.UseVisualStyleBackColor = False
        '
        'Label壁仕倍率４
        '
        Me.Label壁仕倍率４.BackColor = System.Drawing.Color.White
        Me.Label壁仕倍率４.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label壁仕倍率４.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label壁仕倍率４.ForeColor = System.Drawing.Color.Black
        Me.Label壁仕倍率４.Location = New System.Drawing.Point(220, 11)
        Me.Label壁仕倍率４.Name = "Label壁仕倍率４"
        Me.Label壁仕倍率４.Size = New System.Drawing.Size(40, 19)
        Me.Label壁仕倍率４.TabIndex = 20
        Me.Label壁仕倍率４.Tag = "347"
        Me.Label壁仕倍率４.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Radio壁仕筋302
        '
        Me.Radio壁仕筋302.AutoSize = True
        Me.Radio壁仕筋302.BackColor = System.Drawing.Color.Teal
        Me.Radio壁仕筋302.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio壁仕筋302.Location = New System.Drawing.Point(64, 33)
        Me.Radio壁仕筋302.Name = "Radio壁仕筋302"
        Me.Radio壁仕筋302.Size = New System.Drawing.Size(47, 16)
        Me.Radio壁仕筋302.TabIndex = 4
        Me.Radio壁仕筋302.TabStop = True
        Me.Radio壁仕筋302.Text = "30*2"
        Me.Radio壁仕筋302.UseVisualStyleBackColor = False
        '
        'Radio壁仕筋90
        '
        Me.Radio壁仕筋90.AutoSize = True
        Me.Radio壁仕筋90.BackColor = System.Drawing.Color.Teal
        Me.Radio壁仕筋90.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio壁仕筋90.Location = New System.Drawing.Point(162, 14)
        Me.Radio壁仕筋90.Name = "Radio壁仕筋90"
        Me.Radio壁仕筋90.Size = New System.Drawing.Size(35, 16)
        Me.Radio壁仕筋90.TabIndex = 3
        Me.Radio壁仕筋90.TabStop = True
        Me.Radio壁仕筋90.Text = "90"
        Me.Radio壁仕筋90.UseVisualStyleBackColor = False
        '
        'Radio壁仕筋45
        '
        Me.Radio壁仕筋45.AutoSize = True
        Me.Radio壁仕筋45.BackColor = System.Drawing.Color.Teal
        Me.Radio壁仕筋45.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio壁仕筋45.Location = New System.Drawing.Point(113, 14)
        Me.Radio壁仕筋45.Name = "Radio壁仕筋45"
        Me.Radio壁仕筋45.Size = New System.Drawing.Size(35, 16)
        Me.Radio壁仕筋45.TabIndex = 2
        Me.Radio壁仕筋45.TabStop = True
        Me.Radio壁仕筋45.Text = "45"
        Me.Radio壁仕筋45.UseVisualStyleBackColor = False
        '
        'Radio壁仕筋30
        '
        Me.Radio壁仕筋30.AutoSize = True
        Me.Radio壁仕筋30.BackColor = System.Drawing.Color.Teal
        Me.Radio壁仕筋30.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio壁仕筋30.Location = New System.Drawing.Point(64, 14)
        Me.Radio壁仕筋30.Name = "Radio壁仕筋30"
        Me.Radio壁仕筋30.Size = New System.Drawing.Size(35, 16)
        Me.Radio壁仕筋30.TabIndex = 1
        Me.Radio壁仕筋30.TabStop = True
        Me.Radio壁仕筋30.Text = "30"
        Me.Radio壁仕筋30.UseVisualStyleBackColor = False
        '
        'Radio壁仕筋なし
        '
        Me.Radio壁仕筋なし.AutoSize = True
        Me.Radio壁仕筋なし.BackColor = System.Drawing.Color.Teal
        Me.Radio壁仕筋なし.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio壁仕筋なし.Location = New System.Drawing.Point(15, 14)
        Me.Radio壁仕筋なし.Name = "Radio壁仕筋なし"
        Me.Radio壁仕筋なし.Size = New System.Drawing.Size(47, 16)
        Me.Radio壁仕筋なし.TabIndex = 0
        Me.Radio壁仕筋なし.TabStop = True
        Me.Radio壁仕筋なし.Text = "なし"
        Me.Radio壁仕筋なし.UseVisualStyleBackColor = False
        '
        'Text壁仕メモ
        '
        Me.Text壁仕メモ.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text壁仕メモ.Location = New System.Drawing.Point(68, 157)
        Me.Text壁仕メモ.Multiline = True
        Me.Text壁仕メモ.Name = "Text壁仕メモ"
        Me.Text壁仕メモ.Size = New System.Drawing.Size(372, 66)
        Me.Text壁仕メモ.TabIndex = 8
        '
        'Text壁仕倍率３
        '
        Me.Text壁仕倍率３.Location = New System.Drawing.Point(449, 73)
        Me.Text壁仕倍率３.Name = "Text壁仕倍率３"
        Me.Text壁仕倍率３.Size = New System.Drawing.Size(40, 19)
        Me.Text壁仕倍率３.TabIndex = 6
        Me.Text壁仕倍率３.Tag = "346"
        '
        'Text壁仕倍率２
        '
        Me.Text壁仕倍率２.Location = New System.Drawing.Point(449, 48)
        Me.Text壁仕倍率２.Name = "Text壁仕倍率２"
        Me.Text壁仕倍率２.Size = New System.Drawing.Size(40, 19)
        Me.Text壁仕倍率２.TabIndex = 5
        Me.Text壁仕倍率２.Tag = "344"
        '
        'Text壁仕倍率１
        '
        Me.Text壁仕倍率１.Location = New System.Drawing.Point(449, 23)
        Me.Text壁仕倍率１.Name = "Text壁仕倍率１"
        Me.Text壁仕倍率１.Size = New System.Drawing.Size(40, 19)
        Me.Text壁仕倍率１.TabIndex = 4
        Me.Text壁仕倍率１.Tag = "342"
        '
        'Text壁仕要素３
        '
        Me.Text壁仕要素３.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text壁仕要素３.Location = New System.Drawing.Point(68, 73)
        Me.Text壁仕要素３.Name = "Text壁仕要素３"
        Me.Text壁仕要素３.Size = New System.Drawing.Size(372, 19)
        Me.Text壁仕要素３.TabIndex = 3
        Me.Text壁仕要素３.Tag = "345"
        '
        'Text壁仕要素２
        '
        Me.Text壁仕要素２.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text壁仕要素２.Location = New System.Drawing.Point(68, 48)
        Me.Text壁仕要素２.Name = "Text壁仕要素２"
        Me.Text壁仕要素２.Size = New System.Drawing.Size(372, 19)
        Me.Text壁仕要素２.TabIndex = 2
        Me.Text壁仕要素２.Tag = "343"
        '
        'Panel座標面積
        '
        Me.Panel座標面積.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel座標面積.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel座標面積.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel座標面積.Controls.Add(Me.Label水平垂直)
        Me.Panel座標面積.Controls.Add(Me.Label壁量Ｙ)
        Me.Panel座標面積.Controls.Add(Me.Label壁量Ｘ)
        Me.Panel座標面積.Controls.Add(Me.LabelＹ座標D)
        Me.Panel座標面積.Controls.Add(Me.LabelＸ座標D)
        Me.Panel座標面積.Controls.Add(Me.LabelＹ座標)
        Me.Panel座標面積.Controls.Add(Me.LabelＸ座標)
        Me.Panel座標面積.Controls.Add(Me.Label壁量Ｙ題)
        Me.Panel座標面積.Controls.Add(Me.Label壁量Ｘ題)
        Me.Panel座標面積.Controls.Add(Me.LabelＹ座標D題)
        Me.Panel座標面積.Controls.Add(Me.LabelＸ座標D題)
        Me.Panel座標面積.Controls.Add(Me.LabelＹ座標題)
        Me.Panel座標面積.Controls.Add(Me.LabelＸ座標題)
        Me.Panel座標面積.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel座標面積.Location = New System.Drawing.Point(75, 55)
        Me.Panel座標面積.Name = "Panel座標面積"
        Me.Panel座標面積.Size = New System.Drawing.Size(909, 21)
        Me.Panel座標面積.TabIndex = 6
        Me.Panel座標面積.Visible = False
        '
        'Label水平垂直
        '
        Me.Label水平垂直.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label水平垂直.BackColor = System.Drawing.Color.Blue
        Me.Label水平垂直.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label水平垂直.ForeColor = System.Drawing.Color.White
        Me.Label水平垂直.Location = New System.Drawing.Point(843, 2)
        Me.Label水平垂直.Name = "Label水平垂直"
        Me.Label水平垂直.Size = New System.Drawing.Size(58, 12)
        Me.Label水平垂直.TabIndex = 12
        Me.Label水平垂直.Text = "水平垂直"
        Me.Label水平垂直.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label水平垂直.Visible = False
        '
        'Label壁量Ｙ
        '
        Me.Label壁量Ｙ.BackColor = System.Drawing.Color.White
        Me.Label壁量Ｙ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label壁量Ｙ.Location = New System.Drawing.Point(647, 2)
        Me.Label壁量Ｙ.Name = "Label壁量Ｙ"
        Me.Label壁量Ｙ.Size = New System.Drawing.Size(58, 12)
        Me.Label壁量Ｙ.TabIndex = 11
        Me.Label壁量Ｙ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label壁量Ｘ
        '
        Me.Label壁量Ｘ.BackColor = System.Drawing.Color.White
        Me.Label壁量Ｘ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label壁量Ｘ.Location = New System.Drawing.Point(530, 2)
        Me.Label壁量Ｘ.Name = "Label壁量Ｘ"
        Me.Label壁量Ｘ.Size = New System.Drawing.Size(58, 12)
        Me.Label壁量Ｘ.TabIndex = 10
        Me.Label壁量Ｘ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＹ座標D
        '
        Me.LabelＹ座標D.BackColor = System.Drawing.Color.White
        Me.LabelＹ座標D.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＹ座標D.Location = New System.Drawing.Point(383, 2)
        Me.LabelＹ座標D.Name = "LabelＹ座標D"
        Me.LabelＹ座標D.Size = New System.Drawing.Size(58, 12)
        Me.LabelＹ座標D.TabIndex = 9
        Me.LabelＹ座標D.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＸ座標D
        '
        Me.LabelＸ座標D.BackColor = System.Drawing.Color.White
        Me.LabelＸ座標D.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＸ座標D.Location = New System.Drawing.Point(278, 2)
        Me.LabelＸ座標D.Name = "LabelＸ座標D"
        Me.LabelＸ座標D.Size = New System.Drawing.Size(58, 12)
        Me.LabelＸ座標D.TabIndex = 8
        Me.LabelＸ座標D.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＹ座標
        '
        Me.LabelＹ座標.BackColor = System.Drawing.Color.White
        Me.LabelＹ座標.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＹ座標.Location = New System.Drawing.Point(161, 2)
        Me.LabelＹ座標.Name = "LabelＹ座標"
        Me.LabelＹ座標.Size = New System.Drawing.Size(58, 12)
        Me.LabelＹ座標.TabIndex = 7
        Me.LabelＹ座標.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＸ座標
        '
        Me.LabelＸ座標.BackColor = System.Drawing.Color.White
        Me.LabelＸ座標.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＸ座標.Location = New System.Drawing.Point(50, 2)
        Me.LabelＸ座標.Name = "LabelＸ座標"
        Me.LabelＸ座標.Size = New System.Drawing.Size(58, 12)
        Me.LabelＸ座標.TabIndex = 6
        Me.LabelＸ座標.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label壁量Ｙ題
        '
        Me.Label壁量Ｙ題.AutoSize = True
        Me.Label壁量Ｙ題.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label壁量Ｙ題.Location = New System.Drawing.Point(594, 2)
        Me.Label壁量Ｙ題.Name = "Label壁量Ｙ題"
        Me.Label壁量Ｙ題.Size = New System.Drawing.Size(47, 12)
        Me.Label壁量Ｙ題.TabIndex = 5
        Me.Label壁量Ｙ題.Text = "壁量Ｙ:"
        Me.Label壁量Ｙ題.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label壁量Ｘ題
        '
        Me.Label壁量Ｘ題.AutoSize = True
        Me.Label壁量Ｘ題.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label壁量Ｘ題.Location = New System.Drawing.Point(478, 2)
        Me.Label壁量Ｘ題.Name = "Label壁量Ｘ題"
        Me.Label壁量Ｘ題.Size = New System.Drawing.Size(41, 12)
        Me.Label壁量Ｘ題.TabIndex = 4
        Me.Label壁量Ｘ題.Text = "床面積"
        Me.Label壁量Ｘ題.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelＹ座標D題
        '
        Me.LabelＹ座標D題.AutoSize = True
        Me.LabelＹ座標D題.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＹ座標D題.Location = New System.Drawing.Point(342, 2)
        Me.LabelＹ座標D題.Name = "LabelＹ座標D題"
        Me.LabelＹ座標D題.Size = New System.Drawing.Size(35, 12)
        Me.LabelＹ座標D題.TabIndex = 3
        Me.LabelＹ座標D題.Text = "△Ｙ="
        Me.LabelＹ座標D題.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelＸ座標D題
        '
        Me.LabelＸ座標D題.AutoSize = True
        Me.LabelＸ座標D題.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＸ座標D題.Location = New System.Drawing.Point(237, 2)
        Me.LabelＸ座標D題.Name = "LabelＸ座標D題"
        Me.LabelＸ座標D題.Size = New System.Drawing.Size(35, 12)
        Me.LabelＸ座標D題.TabIndex = 2
        Me.LabelＸ座標D題.Text = "△Ｘ="
        Me.LabelＸ座標D題.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelＹ座標題
        '
        Me.LabelＹ座標題.AutoSize = True
        Me.LabelＹ座標題.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＹ座標題.Location = New System.Drawing.Point(114, 2)
        Me.LabelＹ座標題.Name = "LabelＹ座標題"
        Me.LabelＹ座標題.Size = New System.Drawing.Size(41, 12)
        Me.LabelＹ座標題.TabIndex = 1
        Me.LabelＹ座標題.Text = "Ｙ座標"
        Me.LabelＹ座標題.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelＸ座標題
        '
        Me.LabelＸ座標題.AutoSize = True
        Me.LabelＸ座標題.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＸ座標題.Location = New System.Drawing.Point(3, 2)
        Me.LabelＸ座標題.Name = "LabelＸ座標題"
        Me.LabelＸ座標題.Size = New System.Drawing.Size(41, 12)
        Me.LabelＸ座標題.TabIndex = 0
        Me.LabelＸ座標題.Text = "Ｘ座標"
        Me.LabelＸ座標題.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RadioButton２分割
        '
        Me.RadioButton２分割.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton２分割.BackColor = System.Drawing.Color.Blue
        Me.RadioButton２分割.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton２分割.Location = New System.Drawing.Point(2, 0)
        Me.RadioButton２分割.Name = "RadioButton２分割"
        Me.RadioButton２分割.Size = New System.Drawing.Size(16, 11)
        Me.RadioButton２分割.TabIndex = 77
        Me.RadioButton２分割.TabStop = True
        Me.RadioButton２分割.Tag = "90"
        Me.RadioButton２分割.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.RadioButton２分割, "グリッド２分割")
        Me.RadioButton２分割.UseVisualStyleBackColor = False
        '
        'RadioButton３分割
        '
        Me.RadioButton３分割.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton３分割.BackColor = System.Drawing.Color.Red
        Me.RadioButton３分割.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton３分割.Location = New System.Drawing.Point(18, 0)
        Me.RadioButton３分割.Name = "RadioButton３分割"
        Me.RadioButton３分割.Size = New System.Drawing.Size(16, 11)
        Me.RadioButton３分割.TabIndex = 78
        Me.RadioButton３分割.TabStop = True
        Me.RadioButton３分割.Tag = "91"
        Me.RadioButton３分割.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.RadioButton３分割, "グリッド３分割")
        Me.RadioButton３分割.UseVisualStyleBackColor = False
        '
        'RadioButton４分割
        '
        Me.RadioButton４分割.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton４分割.BackColor = System.Drawing.Color.Green
        Me.RadioButton４分割.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton４分割.Location = New System.Drawing.Point(2, 11)
        Me.RadioButton４分割.Name = "RadioButton４分割"
        Me.RadioButton４分割.Size = New System.Drawing.Size(16, 11)
        Me.RadioButton４分割.TabIndex = 79
        Me.RadioButton４分割.TabStop = True
        Me.RadioButton４分割.Tag = "92"
        Me.RadioButton４分割.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.RadioButton４分割, "グリッド４分割")
        Me.RadioButton４分割.UseVisualStyleBackColor = False
        '
        'RadioButton６分割
        '
        Me.RadioButton６分割.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton６分割.BackColor = System.Drawing.Color.Purple
        Me.RadioButton６分割.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton６分割.Location = New System.Drawing.Point(18, 11)
        Me.RadioButton６分割.Name = "RadioButton６分割"
        Me.RadioButton６分割.Size = New System.Drawing.Size(16, 11)
        Me.RadioButton６分割.TabIndex = 80
        Me.RadioButton６分割.TabStop = True
    End Sub

End Class
