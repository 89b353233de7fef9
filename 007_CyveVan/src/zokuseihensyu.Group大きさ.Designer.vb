Partial Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'Radio基準ＬＵ
        '
        Me.Radio基準ＬＵ.Size = New System.Drawing.Size(20, 20)
        Me.Radio基準ＬＵ.TabIndex = 13
        Me.Radio基準ＬＵ.TabStop = True
        Me.Radio基準ＬＵ.Tag = "8"
        Me.Radio基準ＬＵ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio基準ＬＵ.UseVisualStyleBackColor = False
        '
        'Group大きさ
        '
        Me.Group大きさ.BackColor = System.Drawing.SystemColors.Control
        Me.Group大きさ.Controls.Add(Me.TextＸ方向長)
        Me.Group大きさ.Controls.Add(Me.Button6)
        Me.Group大きさ.Controls.Add(Me.Button3)
        Me.Group大きさ.Controls.Add(Me.Button5)
        Me.Group大きさ.Controls.Add(Me.Button2)
        Me.Group大きさ.Controls.Add(Me.Button4)
        Me.Group大きさ.Controls.Add(Me.Button7)
        Me.Group大きさ.Controls.Add(Me.Label4)
        Me.Group大きさ.Controls.Add(Me.Label3)
        Me.Group大きさ.Controls.Add(Me.Label2)
        Me.Group大きさ.Controls.Add(Me.Button1)
        Me.Group大きさ.Controls.Add(Me.Text斜め軸増減)
        Me.Group大きさ.Controls.Add(Me.TextＹ方向増減)
        Me.Group大きさ.Controls.Add(Me.TextＸ方向増減)
        Me.Group大きさ.Controls.Add(Me.Text斜め軸長)
        Me.Group大きさ.Controls.Add(Me.TextＹ方向長)
        Me.Group大きさ.ForeColor = System.Drawing.Color.Black
        Me.Group大きさ.Location = New System.Drawing.Point(136, 6)
        Me.Group大きさ.Name = "Group大きさ"
        Me.Group大きさ.Size = New System.Drawing.Size(212, 85)
        Me.Group大きさ.TabIndex = 8
        Me.Group大きさ.TabStop = False
        Me.Group大きさ.Text = "大きさ・長さ (mm)  増減"
        Me.Group大きさ.Visible = False
        '
        'TextＸ方向長
        '
        Me.TextＸ方向長.Location = New System.Drawing.Point(54, 16)
        Me.TextＸ方向長.Name = "TextＸ方向長"
        Me.TextＸ方向長.Size = New System.Drawing.Size(53, 19)
        Me.TextＸ方向長.TabIndex = 93
        Me.TextＸ方向長.Tag = "31"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(187, 58)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(22, 22)
        Me.Button6.TabIndex = 92
        Me.Button6.Tag = "6"
        Me.Button6.Text = "R"
        Me.ToolTip1.SetToolTip(Me.Button6, "メモリ３呼出")
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(166, 58)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(22, 22)
        Me.Button3.TabIndex = 91
        Me.Button3.Tag = "3"
        Me.Button3.Text = "M"
        Me.ToolTip1.SetToolTip(Me.Button3, "メモリ３登録")
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(187, 35)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(22, 22)
        Me.Button5.TabIndex = 90
        Me.Button5.Tag = "5"
        Me.Button5.Text = "R"
        Me.ToolTip1.SetToolTip(Me.Button5, "メモリ２呼出")
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(166, 36)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(22, 22)
        Me.Button2.TabIndex = 89
        Me.Button2.Tag = "2"
        Me.Button2.Text = "M"
        Me.ToolTip1.SetToolTip(Me.Button2, "メモリ２登録")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(187, 14)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(22, 22)
        Me.Button4.TabIndex = 88
        Me.Button4.Tag = "4"
        Me.Button4.Text = "R"
        Me.ToolTip1.SetToolTip(Me.Button4, "メモリ１呼出")
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(32, 58)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(22, 22)
        Me.Button7.TabIndex = 87
        Me.Button7.Tag = "7"
        Me.Button7.Text = "算"
        Me.ToolTip1.SetToolTip(Me.Button7, "ＸＹ長さの計算")
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 63)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 86
        Me.Label4.Text = "実長"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 85
        Me.Label3.Text = "Ｙ方向"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 84
        Me.Label2.Text = "Ｘ方向"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(166, 14)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(22, 22)
        Me.Button1.TabIndex = 83
        Me.Button1.Tag = "1"
        Me.Button1.Text = "M"
        Me.ToolTip1.SetToolTip(Me.Button1, "メモリ１登録")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Text斜め軸増減
        '
        Me.Text斜め軸増減.Location = New System.Drawing.Point(111, 60)
        Me.Text斜め軸増減.Name = "Text斜め軸増減"
        Me.Text斜め軸増減.Size = New System.Drawing.Size(53, 19)
        Me.Text斜め軸増減.TabIndex = 82
        Me.Text斜め軸増減.Tag = "36"
        '
        'TextＹ方向増減
        '
        Me.TextＹ方向増減.Location = New System.Drawing.Point(111, 38)
        Me.TextＹ方向増減.Name = "TextＹ方向増減"
        Me.TextＹ方向増減.Size = New System.Drawing.Size(53, 19)
        Me.TextＹ方向増減.TabIndex = 81
        Me.TextＹ方向増減.Tag = "35"
        '
        'TextＸ方向増減
        '
        Me.TextＸ方向増減.Location = New System.Drawing.Point(111, 16)
        Me.TextＸ方向増減.Name = "TextＸ方向増減"
        Me.TextＸ方向増減.Size = New System.Drawing.Size(53, 19)
        Me.TextＸ方向増減.TabIndex = 80
        Me.TextＸ方向増減.Tag = "34"
        '
        'Text斜め軸長
        '
        Me.Text斜め軸長.Location = New System.Drawing.Point(54, 60)
        Me.Text斜め軸長.Name = "Text斜め軸長"
        Me.Text斜め軸長.Size = New System.Drawing.Size(53, 19)
        Me.Text斜め軸長.TabIndex = 79
        Me.Text斜め軸長.Tag = "33"
        '
        'TextＹ方向長
        '
        Me.TextＹ方向長.Location = New System.Drawing.Point(54, 38)
        Me.TextＹ方向長.Name = "TextＹ方向長"
        Me.TextＹ方向長.Size = New System.Drawing.Size(53, 19)
        Me.TextＹ方向長.TabIndex = 78
        Me.TextＹ方向長.Tag = "32"
        '
        'Group基準座標
        '
        Me.Group基準座標.BackColor = System.Drawing.SystemColors.Control
        Me.Group基準座標.Controls.Add(Me.Label6)
        Me.Group基準座標.Controls.Add(Me.Label5)
        Me.Group基準座標.Controls.Add(Me.TextＹ座標オフセット)
        Me.Group基準座標.Controls.Add(Me.TextＹ座標基準)
        Me.Group基準座標.Controls.Add(Me.TextＸ座標オフセット)
        Me.Group基準座標.Controls.Add(Me.TextＸ座標基準)
        Me.Group基準座標.ForeColor = System.Drawing.Color.Black
        Me.Group基準座標.Location = New System.Drawing.Point(136, 97)
        Me.Group基準座標.Name = "Group基準座標"
        Me.Group基準座標.Size = New System.Drawing.Size(212, 81)
        Me.Group基準座標.TabIndex = 9
        Me.Group基準座標.TabStop = False
        Me.Group基準座標.Text = "基準点(mm)       　　オフセット"
        Me.Group基準座標.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(4, 53)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 12)
        Me.Label6.TabIndex = 86
        Me.Label6.Text = "Ｙ座標"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(4, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 85
        Me.Label5.Text = "Ｘ座標"
        '
        'TextＹ座標オフセット
        '
        Me.TextＹ座標オフセット.Location = New System.Drawing.Point(130, 50)
        Me.TextＹ座標オフセット.Name = "TextＹ座標オフセット"
        Me.TextＹ座標オフセット.Size = New System.Drawing.Size(53, 19)
        Me.TextＹ座標オフセット.TabIndex = 81
        Me.TextＹ座標オフセット.Tag = "40"
        '
        'TextＹ座標基準
        '
        Me.TextＹ座標基準.Location = New System.Drawing.Point(54, 50)
        Me.TextＹ座標基準.Name = "TextＹ座標基準"
        Me.TextＹ座標基準.Size = New System.Drawing.Size(72, 19)
        Me.TextＹ座標基準.TabIndex = 80
        Me.TextＹ座標基準.Tag = "38"
        '
        'TextＸ座標オフセット
        '
        Me.TextＸ座標オフセット.Location = New System.Drawing.Point(130, 23)
        Me.TextＸ座標オフセット.Name = "TextＸ座標オフセット"
        Me.TextＸ座標オフセット.Size = New System.Drawing.Size(53, 19)
        Me.TextＸ座標オフセット.TabIndex = 79
        Me.TextＸ座標オフセット.Tag = "39"
        '
        'TextＸ座標基準
        '
        Me.TextＸ座標基準.BackColor = System.Drawing.SystemColors.Window
        Me.TextＸ座標基準.Location = New System.Drawing.Point(54, 23)
        Me.TextＸ座標基準.Name = "TextＸ座標基準"
        Me.TextＸ座標基準.Size = New System.Drawing.Size(72, 19)
        Me.TextＸ座標基準.TabIndex = 78
        Me.TextＸ座標基準.Tag = "37"
        '
        'Group部屋種類
        '
        Me.Group部屋種類.BackColor = System.Drawing.SystemColors.Control
        Me.Group部屋種類.Controls.Add(Me.RadioButton13)
        Me.Group部屋種類.Controls.Add(Me.RadioButton12)
        Me.Group部屋種類.Controls.Add(Me.RadioButton11)
        Me.Group部屋種類.Controls.Add(Me.RadioButton10)
        Me.Group部屋種類.Controls.Add(Me.RadioButton9)
        Me.Group部屋種類.ForeColor = System.Drawing.Color.Black
        Me.Group部屋種類.Location = New System.Drawing.Point(667, 245)
        Me.Group部屋種類.Name = "Group部屋種類"
        Me.Group部屋種類.Size = New System.Drawing.Size(93, 71)
        Me.Group部屋種類.TabIndex = 10
        Me.Group部屋種類.TabStop = False
        Me.Group部屋種類.Text = "種類"
        Me.Group部屋種類.Visible = False
        '
        'RadioButton13
        '
        Me.RadioButton13.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton13.BackColor = System.Drawing.SystemColors.Control
        Me.RadioButton13.Location = New System.Drawing.Point(47, 49)
        Me.RadioButton13.Name = "RadioButton13"
        Me.RadioButton13.Size = New System.Drawing.Size(31, 20)
        Me.RadioButton13.TabIndex = 18
        Me.RadioButton13.TabStop = True
        Me.RadioButton13.Tag = "7"
        Me.RadioButton13.Text = "3RD"
        Me.RadioButton13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.RadioButton13, "三角床右下")
        Me.RadioButton13.UseVisualStyleBackColor = False
        '
        'RadioButton12
        '
        Me.RadioButton12.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton12.BackColor = System.Drawing.SystemColors.Control
        Me.RadioButton12.Location = New System.Drawing.Point(47, 30)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(31, 20)
        Me.RadioButton12.TabIndex = 17
        Me.RadioButton12.TabStop = True
        Me.RadioButton12.Tag = "6"
        Me.RadioButton12.Text = "3RU"
        Me.RadioButton12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.RadioButton12, "三角床右上")
        Me.RadioButton12.UseVisualStyleBackColor = False
        '
        'RadioButton11
        '
        Me.RadioButton11.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton11.BackColor = System.Drawing.SystemColors.Control
        Me.RadioButton11.Location = New System.Drawing.Point(16, 49)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(31, 20)
        Me.RadioButton11.TabIndex = 16
        Me.RadioButton11.TabStop = True
        Me.RadioButton11.Tag = "5"
        Me.RadioButton11.Text = "3LD"
        Me.RadioButton11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.RadioButton11, "三角床左下")
        Me.RadioButton11.UseVisualStyleBackColor = False
        '
        'RadioButton10
        '
        Me.RadioButton10.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton10.BackColor = System.Drawing.SystemColors.Control
        Me.RadioButton10.Location = New System.Drawing.Point(16, 30)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(31, 20)
        Me.RadioButton10.TabIndex = 15
        Me.RadioButton10.TabStop = True
        Me.RadioButton10.Tag = "4"
        Me.RadioButton10.Text = "3LU"
        Me.RadioButton10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.RadioButton10, "三角床左上")
        Me.RadioButton10.UseVisualStyleBackColor = False
        '
        'RadioButton9
        '
        Me.RadioButton9.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton9.BackColor = System.Drawing.SystemColors.Control
        Me.RadioButton9.Location = New System.Drawing.Point(16, 11)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(62, 20)
        Me.RadioButton9.TabIndex = 14
        Me.RadioButton9.TabStop = True
        Me.RadioButton9.Tag = "3"
        Me.RadioButton9.Text = "四角"
        Me.RadioButton9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.RadioButton9, "四角床")
        Me.RadioButton9.UseVisualStyleBackColor = False
        '
        'Group物置高
        '
        Me.Group物置高.BackColor = System.Drawing.SystemColors.Control
        Me.Group物置高.Controls.Add(Me.Label11)
        Me.Group物置高.Controls.Add(Me.Label物置最大高)
        Me.Group物置高.Controls.Add(Me.Label9)
        Me.Group物置高.Controls.Add(Me.Label8)
        Me.Group物置高.Controls.Add(Me.Text物置高)
        Me.Group物置高.ForeColor = System.Drawing.Color.Black
        Me.Group物置高.Location = New System.Drawing.Point(282, 504)
        Me.Group物置高.Name = "Group物置高"
        Me.Group物置高.Size = New System.Drawing.Size(124, 81)
        Me.Group物置高.TabIndex = 11
        Me.Group物置高.TabStop = False
        Me.Group物置高.Text = "物置内法平均高"
        Me.Group物置高.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(83, 57)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(17, 12)
        Me.Label11.TabIndex = 90
        Me.Label11.Text = "mm"
        '
        'Label物置最大高
        '
        Me.Label物置最大高.BackColor = System.Drawing.Color.White
        Me.Label物置最大高.Location = New System.Drawing.Point(27, 57)
        Me.Label物置最大高.Name = "Label物置最大高"
        Me.Label物置最大高.Size = New System.Drawing.Size(54, 14)
        Me.Label物置最大高.TabIndex = 89
        Me.Label物置最大高.Text = "Label10"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(83, 21)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(17, 12)
        Me.Label9.TabIndex = 88
        Me.Label9.Text = "mm"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 42)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(101, 12)
        Me.Label8.TabIndex = 87
        Me.Label8.Text = "同一階物置最大高"
        '
        'Text物置高
        '
        Me.Text物置高.Location = New System.Drawing.Point(28, 18)
        Me.Text物置高.Name = "Text物置高"
        Me.Text物置高.Size = New System.Drawing.Size(53, 19)
        Me.Text物置高.TabIndex = 81
        Me.Text物置高.Tag = "42"
        '
        'Group部屋名
        '
        Me.Group部屋名.BackColor = System.Drawing.SystemColors.Control
        Me.Group部屋名.Controls.Add(Me.ButtonRadio部屋名Bal)
        Me.Group部屋名.Controls.Add(Me.Button部屋名削除)
        Me.Group部屋名.Controls.Add(Me.Button部屋名追加)
        Me.Group部屋名.Controls.Add(Me.Check部屋名非表示)
        Me.Group部屋名.Controls.Add(Me.Combo部屋名)
        Me.Group部屋名.ForeColor = System.Drawing.Color.Black
        Me.Group部屋名.Location = New System.Drawing.Point(714, 93)
        Me.Group部屋名.Name = "Group部屋名"
        Me.Group部屋名.Size = New System.Drawing.Size(124, 81)
        Me.Group部屋名.TabIndex = 12
        Me.Group部屋名.TabStop = False
        Me.Group部屋名.Text = "部屋名"
        Me.Group部屋名.Visible = False
        '
        'ButtonRadio部屋名Bal
        '
        Me.ButtonRadio部屋名Bal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButtonRadio部屋名Bal.Location = New System.Drawing.Point(80, 56)
        Me.ButtonRadio部屋名Bal.Name = "ButtonRadio部屋名Bal"
        Me.ButtonRadio部屋名Bal.Size = New System.Drawing.Size(38, 22)
        Me.ButtonRadio部屋名Bal.TabIndex = 90
        Me.ButtonRadio部屋名Bal.Tag = "2"
        Me.ButtonRadio部屋名Bal.Text = "Bal"
        Me.ButtonRadio部屋名Bal.UseVisualStyleBackColor = False
        '
        'Button部屋名削除
        '
        Me.Button部屋名削除.Location = New System.Drawing.Point(43, 56)
        Me.Button部屋名削除.Name = "Button部屋名削除"
        Me.Button部屋名削除.Size = New System.Drawing.Size(38, 22)
        Me.Button部屋名削除.TabIndex = 89
        Me.Button部屋名削除.Tag = "1"
        Me.Button部屋名削除.Text = "削除"
        Me.Button部屋名削除.UseVisualStyleBackColor = True
        '
        'Button部屋名追加
        '
        Me.Button部屋名追加.Location = New System.Drawing.Point(6, 56)
        Me.Button部屋名追加.Name = "Button部屋名追加"
        Me.Button部屋名追加.Size = New System.Drawing.Size(38, 22)
        Me.Button部屋名追加.TabIndex = 88
        Me.Button部屋名追加.Tag = "0"
        Me.Button部屋名追加.Text = "追加"
        Me.Button部屋名追加.UseVisualStyleBackColor = True
        '
        'Check部屋名非表示
        '
        Me.Check部屋名非表示.AutoSize = True
        Me.Check部屋名非表示.Location = New System.Drawing.Point(6, 37)
        Me.Check部屋名非表示.Name = "Check部屋名非表示"
        Me.Check部屋名非表示.Size = New System.Drawing.Size(96, 16)
        Me.Check部屋名非表示.TabIndex = 1
        Me.Check部屋名非表示.Text = "部屋名非表示"
        Me.Check部屋名非表示.UseVisualStyleBackColor = True
        '
        'Combo部屋名
        '
        Me.Combo部屋名.FormattingEnabled = True
        Me.Combo部屋名.IntegralHeight = False
        Me.Combo部屋名.Location = New System.Drawing.Point(6, 14)
        Me.Combo部屋名.MaxDropDownItems = 10
        Me.Combo部屋名.Name = "Combo部屋名"
        Me.Combo部屋名.Size = New System.Drawing.Size(112, 20)
        Me.Combo部屋名.TabIndex = 0
        '
        'Group筋かい方向
        '
        Me.Group筋かい方向.BackColor = System.Drawing.SystemColors.Control
        Me.Group筋かい方向.Controls.Add(Me.Radio筋かい変更有)
        Me.Group筋かい方向.Controls.Add(Me.Radio筋かい変更無)
        Me.Group筋かい方向.ForeColor = System.Drawing.Color.Black
        Me.Group筋かい方向.Location = New System.Drawing.Point(6, 283)
        Me.Group筋かい方向.Name = "Group筋かい方向"
        Me.Group筋かい方向.Size = New System.Drawing.Size(124, 41)
        Me.Group筋かい方向.TabIndex = 13
        Me.Group筋かい方向.TabStop = False
        Me.Group筋かい方向.Text = "筋かい方向"
        Me.Group筋かい方向.Visible = False
        '
        'Radio筋かい変更有
        '
        Me.Radio筋かい変更有.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio筋かい変更有.BackColor = System.Drawing.SystemColors.Control
        Me.Radio筋かい変更有.Location = New System.Drawing.Point(61, 15)
        Me.Radio筋かい変更有.Name = "Radio筋かい変更有"
        Me.Radio筋かい変更有.Size = New System.Drawing.Size(60, 20)
        Me.Radio筋かい変更有.TabIndex = 16
        Me.Radio筋かい変更有.TabStop = True
        Me.Radio筋かい変更有.Tag = "1"
        Me.Radio筋かい変更有.Text = "変更"
        Me.Radio筋かい変更有.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio筋かい変更有.UseVisualStyleBackColor = False
        '
        'Radio筋かい変更無
        '
        Me.Radio筋かい変更無.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio筋かい変更無.BackColor = System.Drawing.SystemColors.Control
        Me.Radio筋かい変更無.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio筋かい変更無.Location = New System.Drawing.Point(2, 15)
        Me.Radio筋かい変更無.Name = "Radio筋かい変更無"
        Me.Radio筋かい変更無.Size = New System.Drawing.Size(60, 20)
        Me.Radio筋かい変更無.TabIndex = 15
        Me.Radio筋かい変更無.TabStop = True
        Me.Radio筋かい変更無.Tag = "0"
        Me.Radio筋かい変更無.Text = "ﾃﾞﾌｫﾙﾄ"
        Me.Radio筋かい変更無.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio筋かい変更無.UseVisualStyleBackColor = False
        '
        'Group筋かい
        '
        Me.Group筋かい.BackColor = System.Drawing.SystemColors.Control
        Me.Group筋かい.Controls.Add(Me.Radio筋かい902)
        Me.Group筋かい.Controls.Add(Me.Radio筋かい452)
        Me.Group筋かい.Controls.Add(Me.Radio筋かい302)
        Me.Group筋かい.Controls.Add(Me.Radio筋かい90)
        Me.Group筋かい.Controls.Add(Me.Radio筋かい45)
        Me.Group筋かい.Controls.Add(Me.Radio筋かい30)
        Me.Group筋かい.Controls.Add(Me.Radio筋かい無)
        Me.Group筋かい.ForeColor = System.Drawing.Color.Black
        Me.Group筋かい.Location = New System.Drawing.Point(478, 278)
        Me.Group筋かい.Name = "Group筋かい"
        Me.Group筋かい.Size = New System.Drawing.Size(212, 94)
        Me.Group筋かい.TabIndex = 14
        Me.Group筋かい.TabStop = False
        Me.Group筋かい.Text = "筋かい"
        Me.Group筋かい.Visible = False
        '
        'Radio筋かい902
        '
        Me.Radio筋かい902.AutoSize = True
        Me.Radio筋かい902.BackColor = System.Drawing.SystemColors.Control
        Me.Radio筋かい902.Location = New System.Drawing.Point(127, 59)
        Me.Radio筋かい902.Name = "Radio筋かい902"
        Me.Radio筋かい902.Size = New System.Drawing.Size(47, 16)
        Me.Radio筋かい902.TabIndex = 6
        Me.Radio筋かい902.TabStop = True
        Me.Radio筋かい902.Tag = "6"
        Me.Radio筋かい902.Text = "90*2"
        Me.Radio筋かい902.UseVisualStyleBackColor = False
        '
        'Radio筋かい452
        '
        Me.Radio筋かい452.AutoSize = True
        Me.Radio筋かい452.BackColor = System.Drawing.SystemColors.Control
        Me.Radio筋かい452.Location = New System.Drawing.Point(127, 39)
        Me.Radio筋かい452.Name = "Radio筋かい452"
        Me.Radio筋かい452.Size = New System.Drawing.Size(47, 16)
        Me.Radio筋かい452.TabIndex = 5
        Me.Radio筋かい452.TabStop = True
        Me.Radio筋かい452.Tag = "4"
        Me.Radio筋かい452.Text = "45*2"
        Me.Radio筋かい452.UseVisualStyleBackColor = False
        '
        'Radio筋かい302
        '
        Me.Radio筋かい302.AutoSize = True
        Me.Radio筋かい302.BackColor = System.Drawing.SystemColors.Control
        Me.Radio筋かい302.Location = New System.Drawing.Point(127, 19)
        Me.Radio筋かい302.Name = "Radio筋かい302"
        Me.Radio筋かい302.Size = New System.Drawing.Size(47, 16)
        Me.Radio筋かい302.TabIndex = 4
        Me.Radio筋かい302.TabStop = True
        Me.Radio筋かい302.Tag = "2"
        Me.Radio筋かい302.Text = "30*2"
        Me.Radio筋かい302.UseVisualStyleBackColor = False
        '
        'Radio筋かい90
        '
        Me.Radio筋かい90.AutoSize = True
        Me.Radio筋かい90.BackColor = System.Drawing.SystemColors.Control
        Me.Radio筋かい90.Location = New System.Drawing.Point(81, 59)
        Me.Radio筋かい90.Name = "Radio筋かい90"
        Me.Radio筋かい90.Size = New System.Drawing.Size(35, 16)
        Me.Radio筋かい90.TabIndex = 3
        Me.Radio筋かい90.TabStop = True
        Me.Radio筋かい90.Tag = "5"
        Me.Radio筋かい90.Text = "90"
        Me.Radio筋かい90.UseVisualStyleBackColor = False
        '
        'Radio筋かい45
        '
        Me.Radio筋かい45.AutoSize = True
        Me.Radio筋かい45.BackColor = System.Drawing.SystemColors.Control
        Me.Radio筋かい45.Location = New System.Drawing.Point(81, 39)
        Me.Radio筋かい45.Name = "Radio筋かい45"
        Me.Radio筋かい45.Size = New System.Drawing.Size(35, 16)
        Me.Radio筋かい45.TabIndex = 2
        Me.Radio筋かい45.TabStop = True
        Me.Radio筋かい45.Tag = "3"
        Me.Radio筋かい45.Text = "45"
        Me.Radio筋かい45.UseVisualStyleBackColor = False
        '
        'Radio筋かい30
        '
        Me.Radio筋かい30.AutoSize = True
        Me.Radio筋かい30.BackColor = System.Drawing.SystemColors.Control
        Me.Radio筋かい30.Location = New System.Drawing.Point(81, 19)
        Me.Radio筋かい30.Name = "Radio筋かい30"
        Me.Radio筋かい30.Size = New System.Drawing.Size(35, 16)
        Me.Radio筋かい30.TabIndex = 1
        Me.Radio筋かい30.TabStop = True
        Me.Radio筋かい30.Tag = "1"
        Me.Radio筋かい30.Text = "30"
        Me.Radio筋かい30.UseVisualStyleBackColor = False
        '
        'Radio筋かい無
        '
        Me.Radio筋かい無.AutoSize = True
        Me.Radio筋かい無.BackColor = System.Drawing.SystemColors.Control
        Me.Radio筋かい無.Location = New System.Drawing.Point(21, 19)
        Me.Radio筋かい無.Name = "Radio筋かい無"
        Me.Radio筋かい無.Size = New System.Drawing.Size(47, 16)
        Me.Radio筋かい無.TabIndex = 0
        Me.Radio筋かい無.TabStop = True
        Me.Radio筋かい無.Tag = "0"
        Me.Radio筋かい無.Text = "なし"
        Me.Radio筋かい無.UseVisualStyleBackColor = False
        '
        'Group帖数
        '
        Me.Group帖数.BackColor = System.Drawing.SystemColors.Control
        Me.Group帖数.Controls.Add(Me.Radio帖数125)
        Me.Group帖数.Controls.Add(Me.Radio帖数10h)
        Me.Group帖数.Controls.Add(Me.Radio帖数10v)
        Me.Group帖数.Controls.Add(Me.Radio帖数8)
        Me.Group帖数.Controls.Add(Me.Radio帖数6h)
        Me.Group帖数.Controls.Add(Me.Radio帖数6v)
        Me.Group帖数.Controls.Add(Me.Radio帖数45)
        Me.Group帖数.Controls.Add(Me.Radio帖数3h)
        Me.Group帖数.Controls.Add(Me.Radio帖数3v)
        Me.Group帖数.Controls.Add(Me.Radio帖数2)
        Me.Group帖数.Controls.Add(Me.Radio帖数1h)
        Me.Group帖数.Controls.Add(Me.Radio帖数1v)
        Me.Group帖数.Controls.Add(Me.Radio帖数05)
        Me.Group帖数.Controls.Add(Me.Radio帖数直)
        Me.Group帖数.ForeColor = System.Drawing.Color.Black
        Me.Group帖数.Location = New System.Drawing.Point(354, 6)
        Me.Group帖数.Name = "Group帖数"
        Me.Group帖数.Size = New System.Drawing.Size(50, 253)
        Me.Group帖数.TabIndex = 15
        Me.Group帖数.TabStop = False
        Me.Group帖数.Text = "帖数"
        Me.Group帖数.Visible = False
        '
        'Radio帖数125
        '
        Me.Radio帖数125.AutoSize = True
        Me.Radio帖数125.BackColor = System.Drawing.SystemColors.Control
        Me.Radio帖数125.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio帖数125.Location = New System.Drawing.Point(3, 233)
        Me.Radio帖数125.Name = "Radio帖数125"
        Me.Radio帖数125.Size = New System.Drawing.Size(43, 16)
        Me.Radio帖数125.TabIndex = 14
        Me.Radio帖数125.TabStop = True
        Me.Radio帖数125.Tag = "13"
        Me.Radio帖数125.Text = "12.5"
        Me.ToolTip1.SetToolTip(Me.Radio帖数125, "正方形")
        Me.Radio帖数125.UseVisualStyleBackColor = False
        '
        'Radio帖数10h
        '
        Me.Radio帖数10h.AutoSize = True
        Me.Radio帖数10h.BackColor = System.Drawing.SystemColors.Control
        Me.Radio帖数10h.Location = New System.Drawing.Point(3, 216)
        Me.Radio帖数10h.Name = "Radio帖数10h"
        Me.Radio帖数10h.Size = New System.Drawing.Size(41, 16)
        Me.Radio帖数10h.TabIndex = 13
        Me.Radio帖数10h.TabStop = True
        Me.Radio帖数10h.Tag = "12"
        Me.Radio帖数10h.Text = "10h"
        Me.ToolTip1.SetToolTip(Me.Radio帖数10h, "横長")
        Me.Radio帖数10h.UseVisualStyleBackColor = False
        '
        'Radio帖数10v
        '
        Me.Radio帖数10v.AutoSize = True
        Me.Radio帖数10v.BackColor = System.Drawing.SystemColors.Control
        Me.Radio帖数10v.Location = New System.Drawing.Point(3, 199)
        Me.Radio帖数10v.Name = "Radio帖数10v"
        Me.Radio帖数10v.Size = New System.Drawing.Size(41, 16)
        Me.Radio帖数10v.TabIndex = 12
        Me.Radio帖数10v.TabStop = True
        Me.Radio帖数10v.Tag = "11"
        Me.Radio帖数10v.Text = "10v"
        Me.ToolTip1.SetToolTip(Me.Radio帖数10v, "縦長")
        Me.Radio帖数10v.UseVisualStyleBackColor = False
        '
        'Radio帖数8
        '
        Me.Radio帖数8.AutoSize = True
        Me.Radio帖数8.BackColor = System.Drawing.SystemColors.Control
        Me.Radio帖数8.Location = New System.Drawing.Point(3, 182)
        Me.Radio帖数8.Name = "Radio帖数8"
        Me.Radio帖数8.Size = New System.Drawing.Size(29, 16)
        Me.Radio帖数8.TabIndex = 11
        Me.Radio帖数8.TabStop = True
        Me.Radio帖数8.Tag = "10"
        Me.Radio帖数8.Text = "8"
        Me.ToolTip1.SetToolTip(Me.Radio帖数8, "正方形")
        Me.Radio帖数8.UseVisualStyleBackColor = False
        '
        'Radio帖数6h
        '
        Me.Radio帖数6h.AutoSize = True
        Me.Radio帖数6h.BackColor = System.Drawing.SystemColors.Control
        Me.Radio帖数6h.Location = New System.Drawing.Point(3, 165)
        Me.Radio帖数6h.Name = "Radio帖数6h"
        Me.Radio帖数6h.Size = New System.Drawing.Size(35, 16)
        Me.Radio帖数6h.TabIndex = 10
        Me.Radio帖数6h.TabStop = True
        Me.Radio帖数6h.Tag = "9"
        Me.Radio帖数6h.Text = "6h"
        Me.ToolTip1.SetToolTip(Me.Radio帖数6h, "横長")
        Me.Radio帖数6h.UseVisualStyleBackColor = False
        '
        'Radio帖数6v
        '
        Me.Radio帖数6v.AutoSize = True
        Me.Radio帖数6v.BackColor = System.Drawing.SystemColors.Control
        Me.Radio帖数6v.Location = New System.Drawing.Point(3, 148)
        Me.Radio帖数6v.Name = "Radio帖数6v"
        Me.Radio帖数6v.Size = New System.Drawing.Size(35, 16)
        Me.Radio帖数6v.TabIndex = 9
        Me.Radio帖数6v.TabStop = True
        Me.Radio帖数6v.Tag = "8"
        Me.Radio帖数6v.Text = "6v"
        Me.ToolTip1.SetToolTip(Me.Radio帖数6v, "縦長")
        Me.Radio帖数6v.UseVisualStyleBackColor = False
        '
        'Radio帖数45
        '
        Me.Radio帖数45.AutoSize = True
        Me.Radio帖数45.BackColor = System.Drawing.SystemColors.Control
        Me.Radio帖数45.Location = New System.Drawing.Point(3, 131)
        Me.Radio帖数45.Name = "Radio帖数45"
        Me.Radio帖数45.Size = New System.Drawing.Size(41, 16)
        Me.Radio帖数45.TabIndex = 8
        Me.Radio帖数45.TabStop = True
        Me.Radio帖数45.Tag = "7"
        Me.Radio帖数45.Text = "4.5"
        Me.ToolTip1.SetToolTip(Me.Radio帖数45, "正方形")
        Me.Radio帖数45.UseVisualStyleBackColor = False
        '
        'Radio帖数3h
        '
        Me.Radio帖数3h.AutoSize = True
        Me.Radio帖数3h.BackColor = System.Drawing.SystemColors.Control
        Me.Radio帖数3h.Location = New System.Drawing.Point(3, 114)
        Me.Radio帖数3h.Name = "Radio帖数3h"
        Me.Radio帖数3h.Size = New System.Drawing.Size(35, 16)
        Me.Radio帖数3h.TabIndex = 7
        Me.Radio帖数3h.TabStop = True
        Me.Radio帖数3h.Tag = "6"
        Me.Radio帖数3h.Text = "3h"
        Me.ToolTip1.SetToolTip(Me.Radio帖数3h, "横長")
        Me.Radio帖数3h.UseVisualStyleBackColor = False
        '
        'Radio帖数3v
        '
        Me.Radio帖数3v.AutoSize = True
        Me.Radio帖数3v.BackColor = System.Drawing.SystemColors.Control
        Me.Radio帖数3v.Location = New System.Drawing.Point(3, 97)
        Me.Radio帖数3v.Name = "Radio帖数3v"
        Me.Radio帖数3v.Size = New System.Drawing.Size(35, 16)
        Me.Radio帖数3v.TabIndex = 6
        Me.Radio帖数3v.TabStop = True
        Me.Radio帖数3v.Tag = "5"
        Me.Radio帖数3v.Text = "3v"
        Me.ToolTip1.SetToolTip(Me.Radio帖数3v, "縦長")
        Me.Radio帖数3v.UseVisualStyleBackColor = False
        '
        'Radio帖数2
        '
        Me.Radio帖数2.AutoSize = True
        Me.Radio帖数2.BackColor = System.Drawing.SystemColors.Control
        Me.Radio帖数2.Location = New System.Drawing.Point(3, 80)
        Me.Radio帖数2.Name = "Radio帖数2"
        Me.Radio帖数2.Size = New System.Drawing.Size(29, 16)
        Me.Radio帖数2.TabIndex = 5
        Me.Radio帖数2.TabStop = True
        Me.Radio帖数2.Tag = "4"
        Me.Radio帖数2.Text = "2"
        Me.ToolTip1.SetToolTip(Me.Radio帖数2, "正方形")
        Me.Radio帖数2.UseVisualStyleBackColor = False
        '
        'Radio帖数1h
        '
        Me.Radio帖数1h.AutoSize = True
        Me.Radio帖数1h.BackColor = System.Drawing.SystemColors.Control
        Me.Radio帖数1h.Location = New System.Drawing.Point(3, 63)
        Me.Radio帖数1h.Name = "Radio帖数1h"
        Me.Radio帖数1h.Size = New System.Drawing.Size(35, 16)
        Me.Radio帖数1h.TabIndex = 4
        Me.Radio帖数1h.TabStop = True
        Me.Radio帖数1h.Tag = "3"
        Me.Radio帖数1h.Text = "1h"
        Me.ToolTip1.SetToolTip(Me.Radio帖数1h, "横長")
        Me.Radio帖数1h.UseVisualStyleBackColor = False
        '
        'Radio帖数1v
        '
        Me.Radio帖数1v.AutoSize = True
        Me.Radio帖数1v.BackColor = System.Drawing.SystemColors.Control
        Me.Radio帖数1v.Location = New System.Drawing.Point(3, 46)
        Me.Radio帖数1v.Name = "Radio帖数1v"
        Me.Radio帖数1v.Size = New System.Drawing.Size(35, 16)
        Me.Radio帖数1v.TabIndex = 3
        Me.Radio帖数1v.TabStop = True
        Me.Radio帖数1v.Tag = "2"
        Me.Radio帖数1v.Text = "1v"
        Me.ToolTip1.SetToolTip(Me.Radio帖数1v, "縦長")
        Me.Radio帖数1v.UseVisualStyleBackColor = False
        '
        'Radio帖数05
        '
        Me.Radio帖数05.AutoSize = True
        Me.Radio帖数05.BackColor = System.Drawing.SystemColors.Control
        Me.Radio帖数05.Location = New System.Drawing.Point(3, 29)
        Me.Radio帖数05.Name = "Radio帖数05"
        Me.Radio帖数05.Size = New System.Drawing.Size(41, 16)
        Me.Radio帖数05.TabIndex = 2
        Me.Radio帖数05.TabStop = True
        Me.Radio帖数05.Tag = "1"
        Me.Radio帖数05.Text = "0.5"
        Me.ToolTip1.SetToolTip(Me.Radio帖数05, "正方形")
        Me.Radio帖数05.UseVisualStyleBackColor = False
        '
        'Radio帖数直
        '
        Me.Radio帖数直.AutoSize = True
        Me.Radio帖数直.BackColor = System.Drawing.SystemColors.Control
        Me.Radio帖数直.Location = New System.Drawing.Point(3, 12)
        Me.Radio帖数直.Name = "Radio帖数直"
        Me.Radio帖数直.Size = New System.Drawing.Size(35, 16)
        Me.Radio帖数直.TabIndex = 1
        Me.Radio帖数直.TabStop = True
        Me.Radio帖数直.Tag = "0"
        Me.Radio帖数直.Text = "直"
        Me.ToolTip1.SetToolTip(Me.Radio帖数直, "直接入力")
        Me.Radio帖数直.UseVisualStyleBackColor = False
        '
        'Group通芯名
        '
        Me.Group通芯名.BackColor = System.Drawing.SystemColors.Control
        Me.Group通芯名.Controls.Add(Me.Label通り芯元)
        Me.Group通芯名.Controls.Add(Me.Label16)
        Me.Group通芯名.Controls.Add(Me.Label15)
        Me.Group通芯名.Controls.Add(Me.Label14)
        Me.Group通芯名.Controls.Add(Me.Text任意軸名)
        Me.Group通芯名.ForeColor = System.Drawing.Color.Black
        Me.Group通芯名.Location = New System.Drawing.Point(6, 386)
        Me.Group通芯名.Name = "Group通芯名"
        Me.Group通芯名.Size = New System.Drawing.Size(271, 81)
        Me.Group通芯名.TabIndex = 16
        Me.Group通芯名.TabStop = False
        Me.Group通芯名.Text = "通り芯名"
        Me.Group通芯名.Visible = False
        '
        'Label通り芯元
        '
        Me.Label通り芯元.BackColor = System.Drawing.Color.White
        Me.Label通り芯元.Location = New System.Drawing.Point(59, 33)
        Me.Label通り芯元.Name = "Label通り芯元"
        Me.Label通り芯元.Size = New System.Drawing.Size(54, 14)
        Me.Label通り芯元.TabIndex = 92
        Me.Label通り芯元.Text = "Label17"
        Me.Label通り芯元.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(27, 57)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(227, 12)
        Me.Label16.TabIndex = 91
        Me.Label16.Text = "※任意軸名に、「0」は使用できません。"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(133, 15)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(53, 12)
        Me.Label15.TabIndex = 90
        Me.Label15.Text = "任意軸名"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(65, 15)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 12)
        Me.Label14.TabIndex = 89
        Me.Label14.Text = "元軸名"
        '
        'Text任意軸名
        '
        Me.Text任意軸名.Location = New System.Drawing.Point(133, 30)
        Me.Text任意軸名.Name = "Text任意軸名"
        Me.Text任意軸名.Size = New System.Drawing.Size(53, 19)
        Me.Text任意軸名.TabIndex = 183
        Me.Text任意軸名.Tag = "45"
        '
        'Group回転
        '
        Me.Group回転.BackColor = System.Drawing.SystemColors.Control
        Me.Group回転.Controls.Add(Me.Label13)
        Me.Group回転.Controls.Add(Me.Label12)
        Me.Group回転.Controls.Add(Me.Text回転角度)
        Me.Group回転.Controls.Add(Me.CheckBox1)
        Me.Group回転.ForeColor = System.Drawing.Color.Black
        Me.Group回転.Location = New System.Drawing.Point(713, 181)
        Me.Group回転.Name = "Group回転"
        Me.Group回転.Size = New System.Drawing.Size(342, 41)
        Me.Group回転.TabIndex = 17
        Me.Group回転.TabStop = False
        Me.Group回転.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(126, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(113, 12)
        Me.Label13.TabIndex = 89
        Me.Label13.Text = "rad (-90< rad <90)"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(32, 19)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 12)
        Me.Label12.TabIndex = 88
        Me.Label12.Text = "角度"
        '
        'Text回転角度
        '
        Me.Text回転角度.Location = New System.Drawing.Point(67, 16)
        Me.Text回転角度.Name = "Text回転角度"
        Me.Text回転角度.Size = New System.Drawing.Size(53, 19)
        Me.Text回転角度.TabIndex = 82
        Me.Text回転角度.Tag = "41"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(6, 0)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(48, 16)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Text = "回転"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Group床属性
        '
        Me.Group床属性.BackColor = System.Drawing.SystemColors.Control
        Me.Group床属性.Controls.Add(Me.Radio面積重心考慮無)
        Me.Group床属性.Controls.Add(Me.Radio面積考慮有重心考慮無)
        Me.Group床属性.Controls.Add(Me.Radio面積重心考慮有)
        Me.Group床属性.ForeColor = System.Drawing.Color.Black
        Me.Group床属性.Location = New System.Drawing.Point(29, 480)
        Me.Group床属性.Name = "Group床属性"
        Me.Group床属性.Size = New System.Drawing.Size(243, 71)
        Me.Group床属性.TabIndex = 18
        Me.Group床属性.TabStop = False
        Me.Group床属性.Text = "床属性"
        Me.Group床属性.Visible = False
        '
        'Radio面積重心考慮無
        '
        Me.Radio面積重心考慮無.AutoSize = True
        Me.Radio面積重心考慮無.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面積重心考慮無.Location = New System.Drawing.Point(20, 48)
        Me.Radio面積重心考慮無.Name = "Radio面積重心考慮無"
        Me.Radio面積重心考慮無.Size = New System.Drawing.Size(179, 16)
        Me.Radio面積重心考慮無.TabIndex = 17
        Me.Radio面積重心考慮無.TabStop = True
        Me.Radio面積重心考慮無.Tag = "2"
        Me.Radio面積重心考慮無.Text = "床面積・重心計算共考慮なし"
        Me.Radio面積重心考慮無.UseVisualStyleBackColor = False
        '
        'Radio面積考慮有重心考慮無
        '
        Me.Radio面積考慮有重心考慮無.AutoSize = True
        Me.Radio面積考慮有重心考慮無.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面積考慮有重心考慮無.Location = New System.Drawing.Point(20, 31)
        Me.Radio面積考慮有重心考慮無.Name = "Radio面積考慮有重心考慮無"
        Me.Radio面積考慮有重心考慮無.Size = New System.Drawing.Size(191, 16)
        Me.Radio面積考慮有重心考慮無.TabIndex = 16
        Me.Radio面積考慮有重心考慮無.TabStop = True
        Me.Radio面積考慮有重心考慮無.Tag = "1"
        Me.Radio面積考慮有重心考慮無.Text = "床面積考慮・重心計算考慮なし"
        Me.Radio面積考慮有重心考慮無.UseVisualStyleBackColor = False
        '
        'Radio面積重心考慮有
        '
        Me.Radio面積重心考慮有.AutoSize = True
        Me.Radio面積重心考慮有.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面積重心考慮有.Location = New System.Drawing.Point(20, 14)
        Me.Radio面積重心考慮有.Name = "Radio面積重心考慮有"
        Me.Radio面積重心考慮有.Size = New System.Drawing.Size(155, 16)
        Me.Radio面積重心考慮有.TabIndex = 15
        Me.Radio面積重心考慮有.TabStop = True
        Me.Radio面積重心考慮有.Tag = "0"
        Me.Radio面積重心考慮有.Text = "床面積・重心計算共考慮"
        Me.Radio面積重心考慮有.UseVisualStyleBackColor = False
        '
        'Group接合金物
        '
        Me.Group接合金物.BackColor = System.Drawing.SystemColors.Control
        Me.Group接合金物.Controls.Add(Me.Label金符56超)
        Me.Group接合金物.Controls.Add(Me.Label金符56)
        Me.Group接合金物.Controls.Add(Me.Label金符47)
        Me.Group接合金物.Controls.Add(Me.Label金符37)
        Me.Group接合金物.Controls.Add(Me.Label金符28)
        Me.Group接合金物.Controls.Add(Me.Label金符18)
        Me.Group接合金物.Controls.Add(Me.Label金符16)
        Me.Group接合金物.Controls.Add(Me.Label金符14)
        Me.Group接合金物.Controls.Add(Me.Label金符10)
        Me.Group接合金物.Controls.Add(Me.Label金符065)
        Me.Group接合金物.Controls.Add(Me.Label金符00)
        Me.Group接合金物.Controls.Add(Me.Label92)
        Me.Group接合金物.Controls.Add(Me.Label104)
        Me.Group接合金物.Controls.Add(Me.Radio接金56)
        Me.Group接合金物.Controls.Add(Me.Label108)
        Me.Group接合金物.Controls.Add(Me.Radio接金065)
        Me.Group接合金物.Controls.Add(Me.Radio接金47)
        Me.Group接合金物.Controls.Add(Me.Radio接金10)
        Me.Group接合金物.Controls.Add(Me.Radio接金37)
        Me.Group接合金物.Controls.Add(Me.Radio接金14)
        Me.Group接合金物.Controls.Add(Me.Radio接金28)
        Me.Group接合金物.Controls.Add(Me.Radio接金16)
        Me.Group接合金物.Controls.Add(Me.Radio接金18)
        Me.Group接合金物.Controls.Add(Me.Label107)
        Me.Group接合金物.ForeColor = System.Drawing.Color.Black
        Me.Group接合金物.Location = New System.Drawing.Point(139, 584)
        Me.Group接合金物.Name = "Group接合金物"
        Me.Group接合金物.Size = New System.Drawing.Size(255, 155)
        Me.Group接合金物.TabIndex = 19
        Me.Group接合金物.TabStop = False
        Me.Group接合金物.Text = "接合金物"
        Me.Group接合金物.Visible = False
        '
        'Label金符56超
        '
        Me.Label金符56超.BackColor = System.Drawing.Color.White
        Me.Label金符56超.Location = New System.Drawing.Point(195, 104)
        Me.Label金符56超.Name = "Label金符56超"
        Me.Label金符56超.Size = New System.Drawing.Size(45, 14)
        Me.Label金符56超.TabIndex = 103
        Me.Label金符56超.Text = "Label29"
        Me.Label金符56超.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label金符56
        '
        Me.Label金符56.BackColor = System.Drawing.Color.White
        Me.Label金符56.Location = New System.Drawing.Point(195, 86)
        Me.Label金符56.Name = "Label金符56"
        Me.Label金符56.Size = New System.Drawing.Size(45, 14)
        Me.Label金符56.TabIndex = 102
        Me.Label金符56.Text = "Label28"
        Me.Label金符56.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label金符47
        '
        Me.Label金符47.BackColor = System.Drawing.Color.White
        Me.Label金符47.Location = New System.Drawing.Point(195, 68)
        Me.Label金符47.Name = "Label金符47"
        Me.Label金符47.Size = New System.Drawing.Size(45, 14)
        Me.Label金符47.TabIndex = 101
        Me.Label金符47.Text = "Label27"
        Me.Label金符47.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label金符37
        '
        Me.Label金符37.BackColor = System.Drawing.Color.White
        Me.Label金符37.Location = New System.Drawing.Point(195, 49)
        Me.Label金符37.Name = "Label金符37"
        Me.Label金符37.Size = New System.Drawing.Size(45, 14)
        Me.Label金符37.TabIndex = 100
        Me.Label金符37.Text = "Label26"
        Me.Label金符37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label金符28
        '
        Me.Label金符28.BackColor = System.Drawing.Color.White
        Me.Label金符28.Location = New System.Drawing.Point(195, 31)
        Me.Label金符28.Name = "Label金符28"
        Me.Label金符28.Size = New System.Drawing.Size(45, 14)
        Me.Label金符28.TabIndex = 99
        Me.Label金符28.Text = "Label25"
        Me.Label金符28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label金符18
        '
        Me.Label金符18.BackColor = System.Drawing.Color.White
        Me.Label金符18.Location = New System.Drawing.Point(75, 123)
        Me.Label金符18.Name = "Label金符18"
        Me.Label金符18.Size = New System.Drawing.Size(45, 14)
        Me.Label金符18.TabIndex = 98
        Me.Label金符18.Text = "Label24"
        Me.Label金符18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label金符16
        '
        Me.Label金符16.BackColor = System.Drawing.Color.White
        Me.Label金符16.Location = New System.Drawing.Point(75, 104)
        Me.Label金符16.Name = "Label金符16"
        Me.Label金符16.Size = New System.Drawing.Size(45, 14)
        Me.Label金符16.TabIndex = 97
        Me.Label金符16.Text = "Label23"
        Me.Label金符16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label金符14
        '
        Me.Label金符14.BackColor = System.Drawing.Color.White
        Me.Label金符14.Location = New System.Drawing.Point(75, 86)
        Me.Label金符14.Name = "Label金符14"
        Me.Label金符14.Size = New System.Drawing.Size(45, 14)
        Me.Label金符14.TabIndex = 96
        Me.Label金符14.Text = "Label22"
        Me.Label金符14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label金符10
        '
        Me.Label金符10.BackColor = System.Drawing.Color.White
        Me.Label金符10.Location = New System.Drawing.Point(75, 68)
        Me.Label金符10.Name = "Label金符10"
        Me.Label金符10.Size = New System.Drawing.Size(45, 14)
        Me.Label金符10.TabIndex = 95
        Me.Label金符10.Text = "Label21"
        Me.Label金符10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label金符065
        '
        Me.Label金符065.BackColor = System.Drawing.Color.White
        Me.Label金符065.Location = New System.Drawing.Point(75, 49)
        Me.Label金符065.Name = "Label金符065"
        Me.Label金符065.Size = New System.Drawing.Size(45, 14)
        Me.Label金符065.TabIndex = 94
        Me.Label金符065.Text = "Label20"
        Me.Label金符065.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label金符00
        '
        Me.Label金符00.BackColor = System.Drawing.Color.White
        Me.Label金符00.Location = New System.Drawing.Point(75, 32)
        Me.Label金符00.Name = "Label金符00"
        Me.Label金符00.Size = New System.Drawing.Size(45, 14)
        Me.Label金符00.TabIndex = 93
        Me.Label金符00.Text = "Label19"

    End Sub

End Class
