Partial Class kankyo
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        '
        'GroupBox52
        '
        Me.GroupBox52.Controls.Add(Me.Radio準６４)
        Me.GroupBox52.Controls.Add(Me.Radio準６３)
        Me.GroupBox52.ForeColor = System.Drawing.Color.Black
        Me.GroupBox52.Location = New System.Drawing.Point(6, 93)
        Me.GroupBox52.Name = "GroupBox52"
        Me.GroupBox52.Size = New System.Drawing.Size(135, 40)
        Me.GroupBox52.TabIndex = 11
        Me.GroupBox52.TabStop = False
        Me.GroupBox52.Text = "内部"
        '
        'Radio準６５
        '
        Me.Radio準６５.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio準６５.Location = New System.Drawing.Point(90, 14)
        Me.Radio準６５.Name = "Radio準６５"
        Me.Radio準６５.Size = New System.Drawing.Size(35, 20)
        Me.Radio準６５.TabIndex = 12
        Me.Radio準６５.TabStop = True
        Me.Radio準６５.Tag = "5"
        Me.Radio準６５.Text = "⑤"
        Me.Radio準６５.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio準６５.UseVisualStyleBackColor = True
        '
        'Radio準６４
        '
        Me.Radio準６４.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio準６４.Location = New System.Drawing.Point(50, 14)
        Me.Radio準６４.Name = "Radio準６４"
        Me.Radio準６４.Size = New System.Drawing.Size(35, 20)
        Me.Radio準６４.TabIndex = 11
        Me.Radio準６４.TabStop = True
        Me.Radio準６４.Tag = "4"
        Me.Radio準６４.Text = "④"
        Me.Radio準６４.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio準６４.UseVisualStyleBackColor = True
        '
        'Radio準６３
        '
        Me.Radio準６３.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio準６３.Location = New System.Drawing.Point(10, 14)
        Me.Radio準６３.Name = "Radio準６３"
        Me.Radio準６３.Size = New System.Drawing.Size(35, 20)
        Me.Radio準６３.TabIndex = 10
        Me.Radio準６３.TabStop = True
        Me.Radio準６３.Tag = "3"
        Me.Radio準６３.Text = "③"
        Me.Radio準６３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio準６３.UseVisualStyleBackColor = True
        '
        'GroupBox53
        '
        Me.GroupBox53.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox53.Controls.Add(Me.Radio準６２)
        Me.GroupBox53.Controls.Add(Me.Radio準６１)
        Me.GroupBox53.ForeColor = System.Drawing.Color.Black
        Me.GroupBox53.Location = New System.Drawing.Point(6, 47)
        Me.GroupBox53.Name = "GroupBox53"
        Me.GroupBox53.Size = New System.Drawing.Size(96, 40)
        Me.GroupBox53.TabIndex = 10
        Me.GroupBox53.TabStop = False
        Me.GroupBox53.Text = "外部"
        '
        'Radio準６２
        '
        Me.Radio準６２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio準６２.Location = New System.Drawing.Point(50, 14)
        Me.Radio準６２.Name = "Radio準６２"
        Me.Radio準６２.Size = New System.Drawing.Size(35, 20)
        Me.Radio準６２.TabIndex = 11
        Me.Radio準６２.TabStop = True
        Me.Radio準６２.Tag = "2"
        Me.Radio準６２.Text = "②"
        Me.Radio準６２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio準６２.UseVisualStyleBackColor = True
        '
        'Radio準６１
        '
        Me.Radio準６１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio準６１.Location = New System.Drawing.Point(10, 14)
        Me.Radio準６１.Name = "Radio準６１"
        Me.Radio準６１.Size = New System.Drawing.Size(35, 20)
        Me.Radio準６１.TabIndex = 10
        Me.Radio準６１.TabStop = True
        Me.Radio準６１.Tag = "1"
        Me.Radio準６１.Text = "①"
        Me.Radio準６１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio準６１.UseVisualStyleBackColor = True
        '
        'TabPage9
        '
        Me.TabPage9.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage9.Controls.Add(Me.GroupBox65)
        Me.TabPage9.Controls.Add(Me.GroupBox64)
        Me.TabPage9.Location = New System.Drawing.Point(4, 38)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(566, 338)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "ＤＸＦ関連"
        '
        'GroupBox65
        '
        Me.GroupBox65.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox65.Controls.Add(Me.GroupBox70)
        Me.GroupBox65.Controls.Add(Me.GroupBox69)
        Me.GroupBox65.Controls.Add(Me.GroupBox68)
        Me.GroupBox65.Controls.Add(Me.GroupBox67)
        Me.GroupBox65.Controls.Add(Me.GroupBox66)
        Me.GroupBox65.ForeColor = System.Drawing.Color.Black
        Me.GroupBox65.Location = New System.Drawing.Point(10, 115)
        Me.GroupBox65.Name = "GroupBox65"
        Me.GroupBox65.Size = New System.Drawing.Size(548, 215)
        Me.GroupBox65.TabIndex = 1
        Me.GroupBox65.TabStop = False
        Me.GroupBox65.Text = "出力"
        '
        'GroupBox70
        '
        Me.GroupBox70.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox70.Controls.Add(Me.CheckＤＸＦい出力無)
        Me.GroupBox70.ForeColor = System.Drawing.Color.Black
        Me.GroupBox70.Location = New System.Drawing.Point(251, 146)
        Me.GroupBox70.Name = "GroupBox70"
        Me.GroupBox70.Size = New System.Drawing.Size(291, 63)
        Me.GroupBox70.TabIndex = 5
        Me.GroupBox70.TabStop = False
        Me.GroupBox70.Text = "接合金物符号（い）"
        '
        'CheckＤＸＦい出力無
        '
        Me.CheckＤＸＦい出力無.AutoSize = True
        Me.CheckＤＸＦい出力無.Location = New System.Drawing.Point(15, 18)
        Me.CheckＤＸＦい出力無.Name = "CheckＤＸＦい出力無"
        Me.CheckＤＸＦい出力無.Size = New System.Drawing.Size(120, 16)
        Me.CheckＤＸＦい出力無.TabIndex = 2
        Me.CheckＤＸＦい出力無.Text = "ＤＸＦ出力しない"
        Me.CheckＤＸＦい出力無.UseVisualStyleBackColor = True
        '
        'GroupBox69
        '
        Me.GroupBox69.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox69.Controls.Add(Me.Label119)
        Me.GroupBox69.Controls.Add(Me.Check金物符号前2)
        Me.GroupBox69.Controls.Add(Me.Check金物符号前1)
        Me.GroupBox69.ForeColor = System.Drawing.Color.Black
        Me.GroupBox69.Location = New System.Drawing.Point(251, 18)
        Me.GroupBox69.Name = "GroupBox69"
        Me.GroupBox69.Size = New System.Drawing.Size(291, 122)
        Me.GroupBox69.TabIndex = 4
        Me.GroupBox69.TabStop = False
        Me.GroupBox69.Text = "平面図に金物符号を出力する場合"
        '
        'Label119
        '
        Me.Label119.BackColor = System.Drawing.Color.White
        Me.Label119.Location = New System.Drawing.Point(6, 18)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(279, 12)
        Me.Label119.TabIndex = 17
        Me.Label119.Text = "画面・印刷及びＤＸＦで適用"
        Me.Label119.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Check金物符号前2
        '
        Me.Check金物符号前2.AutoSize = True
        Me.Check金物符号前2.Location = New System.Drawing.Point(15, 60)
        Me.Check金物符号前2.Name = "Check金物符号前2"
        Me.Check金物符号前2.Size = New System.Drawing.Size(246, 16)
        Me.Check金物符号前2.TabIndex = 1
        Me.Check金物符号前2.Text = "符号前に @ を出力する（入力接合金物）"
        Me.Check金物符号前2.UseVisualStyleBackColor = True
        '
        'Check金物符号前1
        '
        Me.Check金物符号前1.AutoSize = True
        Me.Check金物符号前1.Location = New System.Drawing.Point(15, 37)
        Me.Check金物符号前1.Name = "Check金物符号前1"
        Me.Check金物符号前1.Size = New System.Drawing.Size(270, 16)
        Me.Check金物符号前1.TabIndex = 0
        Me.Check金物符号前1.Text = "符号前に * を出力する（２階金物から決定）"
        Me.Check金物符号前1.UseVisualStyleBackColor = True
        '
        'GroupBox68
        '
        Me.GroupBox68.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox68.Controls.Add(Me.RadioDXFＤＲＡＣＡＤ)
        Me.GroupBox68.Controls.Add(Me.RadioDXFＣＡＤ一般)
        Me.GroupBox68.ForeColor = System.Drawing.Color.Black
        Me.GroupBox68.Location = New System.Drawing.Point(22, 146)
        Me.GroupBox68.Name = "GroupBox68"
        Me.GroupBox68.Size = New System.Drawing.Size(217, 63)
        Me.GroupBox68.TabIndex = 3
        Me.GroupBox68.TabStop = False
        Me.GroupBox68.Text = "文字タイプ"
        '
        'RadioDXFＤＲＡＣＡＤ
        '
        Me.RadioDXFＤＲＡＣＡＤ.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioDXFＤＲＡＣＡＤ.BackColor = System.Drawing.SystemColors.Control
        Me.RadioDXFＤＲＡＣＡＤ.Location = New System.Drawing.Point(16, 39)
        Me.RadioDXFＤＲＡＣＡＤ.Name = "RadioDXFＤＲＡＣＡＤ"
        Me.RadioDXFＤＲＡＣＡＤ.Size = New System.Drawing.Size(180, 20)
        Me.RadioDXFＤＲＡＣＡＤ.TabIndex = 4
        Me.RadioDXFＤＲＡＣＡＤ.TabStop = True
        Me.RadioDXFＤＲＡＣＡＤ.Tag = "2"
        Me.RadioDXFＤＲＡＣＡＤ.Text = "特殊（DRA-CAD専用）"
        Me.RadioDXFＤＲＡＣＡＤ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioDXFＤＲＡＣＡＤ.UseVisualStyleBackColor = False
        '
        'RadioDXFＣＡＤ一般
        '
        Me.RadioDXFＣＡＤ一般.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioDXFＣＡＤ一般.BackColor = System.Drawing.SystemColors.Control
        Me.RadioDXFＣＡＤ一般.Location = New System.Drawing.Point(16, 17)
        Me.RadioDXFＣＡＤ一般.Name = "RadioDXFＣＡＤ一般"
        Me.RadioDXFＣＡＤ一般.Size = New System.Drawing.Size(180, 20)
        Me.RadioDXFＣＡＤ一般.TabIndex = 3
        Me.RadioDXFＣＡＤ一般.TabStop = True
        Me.RadioDXFＣＡＤ一般.Tag = "1"
        Me.RadioDXFＣＡＤ一般.Text = "一般ＣＡＤ"
        Me.RadioDXFＣＡＤ一般.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioDXFＣＡＤ一般.UseVisualStyleBackColor = False
        '
        'GroupBox67
        '
        Me.GroupBox67.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox67.Controls.Add(Me.Label124)
        Me.GroupBox67.Controls.Add(Me.Label123)
        Me.GroupBox67.Controls.Add(Me.Label122)
        Me.GroupBox67.Controls.Add(Me.Label121)
        Me.GroupBox67.Controls.Add(Me.TextＤＸＦ筋かい高)
        Me.GroupBox67.Controls.Add(Me.TextＤＸＦ筋かい底辺)
        Me.GroupBox67.ForeColor = System.Drawing.Color.Black
        Me.GroupBox67.Location = New System.Drawing.Point(22, 69)
        Me.GroupBox67.Name = "GroupBox67"
        Me.GroupBox67.Size = New System.Drawing.Size(217, 71)
        Me.GroupBox67.TabIndex = 2
        Me.GroupBox67.TabStop = False
        Me.GroupBox67.Text = "筋かい記号"
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.BackColor = System.Drawing.SystemColors.Control
        Me.Label124.Location = New System.Drawing.Point(14, 44)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(53, 12)
        Me.Label124.TabIndex = 21
        Me.Label124.Text = "三角高さ"
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.BackColor = System.Drawing.SystemColors.Control
        Me.Label123.Location = New System.Drawing.Point(14, 19)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(65, 12)
        Me.Label123.TabIndex = 20
        Me.Label123.Text = "三角底辺幅"
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.BackColor = System.Drawing.SystemColors.Control
        Me.Label122.Location = New System.Drawing.Point(130, 44)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(17, 12)
        Me.Label122.TabIndex = 19
        Me.Label122.Text = "mm"
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.BackColor = System.Drawing.SystemColors.Control
        Me.Label121.Location = New System.Drawing.Point(130, 19)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(17, 12)
        Me.Label121.TabIndex = 18
        Me.Label121.Text = "mm"
        '
        'TextＤＸＦ筋かい高
        '
        Me.TextＤＸＦ筋かい高.Location = New System.Drawing.Point(89, 41)
        Me.TextＤＸＦ筋かい高.Name = "TextＤＸＦ筋かい高"
        Me.TextＤＸＦ筋かい高.Size = New System.Drawing.Size(39, 19)
        Me.TextＤＸＦ筋かい高.TabIndex = 4
        Me.TextＤＸＦ筋かい高.Tag = "134"
        '
        'TextＤＸＦ筋かい底辺
        '
        Me.TextＤＸＦ筋かい底辺.Location = New System.Drawing.Point(89, 16)
        Me.TextＤＸＦ筋かい底辺.Name = "TextＤＸＦ筋かい底辺"
        Me.TextＤＸＦ筋かい底辺.Size = New System.Drawing.Size(39, 19)
        Me.TextＤＸＦ筋かい底辺.TabIndex = 3
        Me.TextＤＸＦ筋かい底辺.Tag = "133"
        '
        'GroupBox66
        '
        Me.GroupBox66.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox66.Controls.Add(Me.Label120)
        Me.GroupBox66.Controls.Add(Me.TextＤＸＦ柱幅)
        Me.GroupBox66.ForeColor = System.Drawing.Color.Black
        Me.GroupBox66.Location = New System.Drawing.Point(22, 18)
        Me.GroupBox66.Name = "GroupBox66"
        Me.GroupBox66.Size = New System.Drawing.Size(217, 45)
        Me.GroupBox66.TabIndex = 1
        Me.GroupBox66.TabStop = False
        Me.GroupBox66.Text = "柱幅"
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.BackColor = System.Drawing.SystemColors.Control
        Me.Label120.Location = New System.Drawing.Point(130, 19)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(17, 12)
        Me.Label120.TabIndex = 17
        Me.Label120.Text = "mm"
        '
        'TextＤＸＦ柱幅
        '
        Me.TextＤＸＦ柱幅.Location = New System.Drawing.Point(89, 16)
        Me.TextＤＸＦ柱幅.Name = "TextＤＸＦ柱幅"
        Me.TextＤＸＦ柱幅.Size = New System.Drawing.Size(39, 19)
        Me.TextＤＸＦ柱幅.TabIndex = 3
        Me.TextＤＸＦ柱幅.Tag = "132"
        '
        'GroupBox64
        '
        Me.GroupBox64.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox64.Controls.Add(Me.Check線幅黄)
        Me.GroupBox64.Controls.Add(Me.Check線幅紫)
        Me.GroupBox64.Controls.Add(Me.Check線幅赤)
        Me.GroupBox64.Controls.Add(Me.Check線幅水)
        Me.GroupBox64.Controls.Add(Me.Check線幅緑)
        Me.GroupBox64.Controls.Add(Me.Check線幅青)
        Me.GroupBox64.Controls.Add(Me.GroupBox71)
        Me.GroupBox64.ForeColor = System.Drawing.Color.Black
        Me.GroupBox64.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox64.Name = "GroupBox64"
        Me.GroupBox64.Size = New System.Drawing.Size(548, 96)
        Me.GroupBox64.TabIndex = 0
        Me.GroupBox64.TabStop = False
        Me.GroupBox64.Text = "読込：表示色と線幅"
        '
        'Check線幅黄
        '
        Me.Check線幅黄.BackColor = System.Drawing.Color.Yellow
        Me.Check線幅黄.ForeColor = System.Drawing.Color.Black
        Me.Check線幅黄.Location = New System.Drawing.Point(175, 62)
        Me.Check線幅黄.Name = "Check線幅黄"
        Me.Check線幅黄.Size = New System.Drawing.Size(123, 15)
        Me.Check線幅黄.TabIndex = 7
        Me.Check線幅黄.Text = "黄　：　線幅広く"
        Me.Check線幅黄.UseVisualStyleBackColor = False
        '
        'Check線幅紫
        '
        Me.Check線幅紫.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Check線幅紫.ForeColor = System.Drawing.Color.White
        Me.Check線幅紫.Location = New System.Drawing.Point(175, 41)
        Me.Check線幅紫.Name = "Check線幅紫"
        Me.Check線幅紫.Size = New System.Drawing.Size(123, 15)
        Me.Check線幅紫.TabIndex = 6
        Me.Check線幅紫.Text = "紫　：　線幅広く"
        Me.Check線幅紫.UseVisualStyleBackColor = False
        '
        'Check線幅赤
        '
        Me.Check線幅赤.BackColor = System.Drawing.Color.Red
        Me.Check線幅赤.ForeColor = System.Drawing.Color.White
        Me.Check線幅赤.Location = New System.Drawing.Point(175, 20)
        Me.Check線幅赤.Name = "Check線幅赤"
        Me.Check線幅赤.Size = New System.Drawing.Size(123, 15)
        Me.Check線幅赤.TabIndex = 5
        Me.Check線幅赤.Text = "赤　：　線幅広く"
        Me.Check線幅赤.UseVisualStyleBackColor = False
        '
        'Check線幅水
        '
        Me.Check線幅水.BackColor = System.Drawing.Color.Cyan
        Me.Check線幅水.ForeColor = System.Drawing.Color.Black
        Me.Check線幅水.Location = New System.Drawing.Point(38, 62)
        Me.Check線幅水.Name = "Check線幅水"
        Me.Check線幅水.Size = New System.Drawing.Size(123, 15)
        Me.Check線幅水.TabIndex = 4
        Me.Check線幅水.Text = "水　：　線幅広く"
        Me.Check線幅水.UseVisualStyleBackColor = False
        '
        'Check線幅緑
        '
        Me.Check線幅緑.BackColor = System.Drawing.Color.Green
        Me.Check線幅緑.ForeColor = System.Drawing.Color.White
        Me.Check線幅緑.Location = New System.Drawing.Point(38, 41)
        Me.Check線幅緑.Name = "Check線幅緑"
        Me.Check線幅緑.Size = New System.Drawing.Size(123, 15)
        Me.Check線幅緑.TabIndex = 3
        Me.Check線幅緑.Text = "緑　：　線幅広く"
        Me.Check線幅緑.UseVisualStyleBackColor = False
        '
        'Check線幅青
        '
        Me.Check線幅青.BackColor = System.Drawing.Color.Blue
        Me.Check線幅青.ForeColor = System.Drawing.Color.White
        Me.Check線幅青.Location = New System.Drawing.Point(38, 20)
        Me.Check線幅青.Name = "Check線幅青"
        Me.Check線幅青.Size = New System.Drawing.Size(123, 15)
        Me.Check線幅青.TabIndex = 2
        Me.Check線幅青.Text = "青　：　線幅広く"
        Me.Check線幅青.UseVisualStyleBackColor = False
        '
        'GroupBox71
        '
        Me.GroupBox71.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox71.Controls.Add(Me.Label118)
        Me.GroupBox71.Controls.Add(Me.TextＤＸＦ文字制限)
        Me.GroupBox71.ForeColor = System.Drawing.Color.Black
        Me.GroupBox71.Location = New System.Drawing.Point(318, 20)
        Me.GroupBox71.Name = "GroupBox71"
        Me.GroupBox71.Size = New System.Drawing.Size(206, 57)
        Me.GroupBox71.TabIndex = 1
        Me.GroupBox71.TabStop = False
        Me.GroupBox71.Text = "読込文字の制限"
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.BackColor = System.Drawing.SystemColors.Control
        Me.Label118.Location = New System.Drawing.Point(56, 21)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(137, 12)
        Me.Label118.TabIndex = 16
        Me.Label118.Text = "文字以上は読み込まない"
        '
        'TextＤＸＦ文字制限
        '
        Me.TextＤＸＦ文字制限.Location = New System.Drawing.Point(11, 18)
        Me.TextＤＸＦ文字制限.Name = "TextＤＸＦ文字制限"
        Me.TextＤＸＦ文字制限.Size = New System.Drawing.Size(39, 19)
        Me.TextＤＸＦ文字制限.TabIndex = 2
        Me.TextＤＸＦ文字制限.Tag = "131"
        '
        'TabPage10
        '
        Me.TabPage10.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage10.Controls.Add(Me.GroupBox73)
        Me.TabPage10.Controls.Add(Me.GroupBox72)
        Me.TabPage10.Location = New System.Drawing.Point(4, 38)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(566, 338)
        Me.TabPage10.TabIndex = 9
        Me.TabPage10.Text = "HASP確認"
        '
        'GroupBox73
        '
        Me.GroupBox73.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox73.Controls.Add(Me.CheckＨＡＳＰ起動同時終了)
        Me.GroupBox73.ForeColor = System.Drawing.Color.Black
        Me.GroupBox73.Location = New System.Drawing.Point(10, 103)
        Me.GroupBox73.Name = "GroupBox73"
        Me.GroupBox73.Size = New System.Drawing.Size(548, 63)
        Me.GroupBox73.TabIndex = 1
        Me.GroupBox73.TabStop = False
        Me.GroupBox73.Text = "ハードプロテクト版終了時"
        '
        'CheckＨＡＳＰ起動同時終了
        '
        Me.CheckＨＡＳＰ起動同時終了.AutoSize = True
        Me.CheckＨＡＳＰ起動同時終了.Location = New System.Drawing.Point(107, 25)
        Me.CheckＨＡＳＰ起動同時終了.Name = "CheckＨＡＳＰ起動同時終了"
        Me.CheckＨＡＳＰ起動同時終了.Size = New System.Drawing.Size(288, 16)
        Me.CheckＨＡＳＰ起動同時終了.TabIndex = 0
        Me.CheckＨＡＳＰ起動同時終了.Text = "「壁ＣｈｅｃｋII　HASP起動」も同時に終了する"
        Me.CheckＨＡＳＰ起動同時終了.UseVisualStyleBackColor = True
        '
        'GroupBox72
        '
        Me.GroupBox72.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox72.Controls.Add(Me.RadioＨＡＳＰ確認３)
        Me.GroupBox72.Controls.Add(Me.RadioＨＡＳＰ確認２)
        Me.GroupBox72.Controls.Add(Me.RadioＨＡＳＰ確認１)
        Me.GroupBox72.ForeColor = System.Drawing.Color.Black
        Me.GroupBox72.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox72.Name = "GroupBox72"
        Me.GroupBox72.Size = New System.Drawing.Size(548, 87)
        Me.GroupBox72.TabIndex = 0
        Me.GroupBox72.TabStop = False
        Me.GroupBox72.Text = "ＨＡＳＰ確認方法"
        '
        'RadioＨＡＳＰ確認３
        '
        Me.RadioＨＡＳＰ確認３.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioＨＡＳＰ確認３.BackColor = System.Drawing.SystemColors.Control
        Me.RadioＨＡＳＰ確認３.Location = New System.Drawing.Point(282, 20)
        Me.RadioＨＡＳＰ確認３.Name = "RadioＨＡＳＰ確認３"
        Me.RadioＨＡＳＰ確認３.Size = New System.Drawing.Size(150, 22)
        Me.RadioＨＡＳＰ確認３.TabIndex = 17
        Me.RadioＨＡＳＰ確認３.TabStop = True
        Me.RadioＨＡＳＰ確認３.Tag = "3"
        Me.RadioＨＡＳＰ確認３.Text = "確認方法３"
        Me.RadioＨＡＳＰ確認３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioＨＡＳＰ確認３.UseVisualStyleBackColor = False
        '
        'RadioＨＡＳＰ確認２
        '
        Me.RadioＨＡＳＰ確認２.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioＨＡＳＰ確認２.BackColor = System.Drawing.SystemColors.Control
        Me.RadioＨＡＳＰ確認２.Location = New System.Drawing.Point(107, 50)
        Me.RadioＨＡＳＰ確認２.Name = "RadioＨＡＳＰ確認２"
        Me.RadioＨＡＳＰ確認２.Size = New System.Drawing.Size(150, 22)
        Me.RadioＨＡＳＰ確認２.TabIndex = 16
        Me.RadioＨＡＳＰ確認２.TabStop = True
        Me.RadioＨＡＳＰ確認２.Tag = "2"
        Me.RadioＨＡＳＰ確認２.Text = "確認方法２"
        Me.RadioＨＡＳＰ確認２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioＨＡＳＰ確認２.UseVisualStyleBackColor = False
        '
        'RadioＨＡＳＰ確認１
        '
        Me.RadioＨＡＳＰ確認１.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioＨＡＳＰ確認１.BackColor = System.Drawing.SystemColors.Control
        Me.RadioＨＡＳＰ確認１.Location = New System.Drawing.Point(107, 20)
        Me.RadioＨＡＳＰ確認１.Name = "RadioＨＡＳＰ確認１"
        Me.RadioＨＡＳＰ確認１.Size = New System.Drawing.Size(150, 22)
        Me.RadioＨＡＳＰ確認１.TabIndex = 15
        Me.RadioＨＡＳＰ確認１.TabStop = True
        Me.RadioＨＡＳＰ確認１.Tag = "1"
        Me.RadioＨＡＳＰ確認１.Text = "確認方法１"
        Me.RadioＨＡＳＰ確認１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioＨＡＳＰ確認１.UseVisualStyleBackColor = False
        '
        'GroupBox40
        '
        Me.GroupBox40.Controls.Add(Me.Checkその他ボード考慮)
        Me.GroupBox40.Controls.Add(Me.Check石膏ボード考慮)
        Me.GroupBox40.Controls.Add(Me.Label48)
        Me.GroupBox40.ForeColor = System.Drawing.Color.Black
        Me.GroupBox40.Location = New System.Drawing.Point(464, 385)
        Me.GroupBox40.Name = "GroupBox40"
        Me.GroupBox40.Size = New System.Drawing.Size(560, 67)
        Me.GroupBox40.TabIndex = 8
        Me.GroupBox40.TabStop = False
        Me.GroupBox40.Text = "耐震ＣｈｅｃｋⅡ ＤＡＴＡ読込で、壁仕様から壁倍率を算定する場合"
        Me.GroupBox40.Visible = False
        '
        'Checkその他ボード考慮
        '
        Me.Checkその他ボード考慮.AutoSize = True
        Me.Checkその他ボード考慮.Location = New System.Drawing.Point(205, 40)
        Me.Checkその他ボード考慮.Name = "Checkその他ボード考慮"
        Me.Checkその他ボード考慮.Size = New System.Drawing.Size(276, 16)
        Me.Checkその他ボード考慮.TabIndex = 18
        Me.Checkその他ボード考慮.Text = "その他、建告1100号で定められたボードを考慮"
        Me.Checkその他ボード考慮.UseVisualStyleBackColor = True
        '
        'Check石膏ボード考慮
        '
        Me.Check石膏ボード考慮.AutoSize = True
        Me.Check石膏ボード考慮.Location = New System.Drawing.Point(24, 40)
        Me.Check石膏ボード考慮.Name = "Check石膏ボード考慮"
        Me.Check石膏ボード考慮.Size = New System.Drawing.Size(120, 16)
        Me.Check石膏ボード考慮.TabIndex = 17
        Me.Check石膏ボード考慮.Text = "石膏ボードを考慮"
        Me.Check石膏ボード考慮.UseVisualStyleBackColor = True
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(24, 21)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(377, 12)
        Me.Label48.TabIndex = 16
        Me.Label48.Text = "壁仕様から、筋かい・土塗壁・木摺り・構造用合板を、壁倍率に変更"
        '
        'Button設定
        '
        Me.Button設定.Location = New System.Drawing.Point(121, 385)
        Me.Button設定.Name = "Button設定"
        Me.Button設定.Size = New System.Drawing.Size(132, 23)
        Me.Button設定.TabIndex = 1
        Me.Button設定.Text = "設　　定"
        Me.Button設定.UseVisualStyleBackColor = True
        '
        'Buttonキャンセル
        '
        Me.Buttonキャンセル.Location = New System.Drawing.Point(323, 385)
        Me.Buttonキャンセル.Name = "Buttonキャンセル"
        Me.Buttonキャンセル.Size = New System.Drawing.Size(123, 23)
        Me.Buttonキャンセル.TabIndex = 2
        Me.Buttonキャンセル.Text = "キャンセル"
        Me.Buttonキャンセル.UseVisualStyleBackColor = True
        '
        'GroupBox75
        '
        Me.GroupBox75.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox75.Controls.Add(Me.Label２階11)
        Me.GroupBox75.Controls.Add(Me.Label２階10)
        Me.GroupBox75.Controls.Add(Me.Label２階9)
        Me.GroupBox75.Controls.Add(Me.Label２階8)
        Me.GroupBox75.Controls.Add(Me.Label２階7)
        Me.GroupBox75.Controls.Add(Me.Label２階6)
        Me.GroupBox75.Controls.Add(Me.Label２階5)
        Me.GroupBox75.Controls.Add(Me.Label２階4)
        Me.GroupBox75.Controls.Add(Me.Label２階3)
        Me.GroupBox75.Controls.Add(Me.Label２階2)
        Me.GroupBox75.Controls.Add(Me.Label１階11)
        Me.GroupBox75.Controls.Add(Me.Label１階10)
        Me.GroupBox75.Controls.Add(Me.Label１階9)
        Me.GroupBox75.Controls.Add(Me.Label１階8)
        Me.GroupBox75.Controls.Add(Me.Label１階7)
        Me.GroupBox75.Controls.Add(Me.Label１階6)
        Me.GroupBox75.Controls.Add(Me.Label１階5)
        Me.GroupBox75.Controls.Add(Me.Label１階4)
        Me.GroupBox75.Controls.Add(Me.Label１階3)
        Me.GroupBox75.Controls.Add(Me.Label１階2)
        Me.GroupBox75.Controls.Add(Me.Label金物11)
        Me.GroupBox75.Controls.Add(Me.Label金物10)
        Me.GroupBox75.Controls.Add(Me.Label金物9)
        Me.GroupBox75.Controls.Add(Me.Label金物8)
        Me.GroupBox75.Controls.Add(Me.Label金物7)
        Me.GroupBox75.Controls.Add(Me.Label金物6)
        Me.GroupBox75.Controls.Add(Me.Label金物5)
        Me.GroupBox75.Controls.Add(Me.Label金物4)
        Me.GroupBox75.Controls.Add(Me.Label金物3)
        Me.GroupBox75.Controls.Add(Me.Label金物2)
        Me.GroupBox75.Controls.Add(Me.Label符号11)
        Me.GroupBox75.Controls.Add(Me.Label符号10)
        Me.GroupBox75.Controls.Add(Me.Label符号9)
        Me.GroupBox75.Controls.Add(Me.Label符号8)
        Me.GroupBox75.Controls.Add(Me.Label符号7)
        Me.GroupBox75.Controls.Add(Me.Label符号6)
        Me.GroupBox75.Controls.Add(Me.Label符号5)
        Me.GroupBox75.Controls.Add(Me.Label符号4)
        Me.GroupBox75.Controls.Add(Me.Label符号3)
        Me.GroupBox75.Controls.Add(Me.Label符号2)
        Me.GroupBox75.Controls.Add(Me.Label２階1)
        Me.GroupBox75.Controls.Add(Me.Label１階1)
        Me.GroupBox75.Controls.Add(Me.Label金物1)
        Me.GroupBox75.Controls.Add(Me.Label符号1)
        Me.GroupBox75.Controls.Add(Me.Label152)
        Me.GroupBox75.Controls.Add(Me.Label151)
        Me.GroupBox75.Controls.Add(Me.Label150)
        Me.GroupBox75.Controls.Add(Me.Label149)
        Me.GroupBox75.Controls.Add(Me.Label148)
        Me.GroupBox75.Controls.Add(Me.Label147)
        Me.GroupBox75.Controls.Add(Me.Label146)
        Me.GroupBox75.Controls.Add(Me.Label145)
        Me.GroupBox75.Controls.Add(Me.Label144)
        Me.GroupBox75.Controls.Add(Me.Label143)
        Me.GroupBox75.Controls.Add(Me.Label142)
        Me.GroupBox75.Controls.Add(Me.Label141)
        Me.GroupBox75.Controls.Add(Me.Label140)
        Me.GroupBox75.Controls.Add(Me.Label139)
        Me.GroupBox75.Controls.Add(Me.Label138)
        Me.GroupBox75.Controls.Add(Me.Label137)
        Me.GroupBox75.Controls.Add(Me.Label136)
        Me.GroupBox75.Controls.Add(Me.Label135)
        Me.GroupBox75.Controls.Add(Me.Label134)
        Me.GroupBox75.Controls.Add(Me.Label133)
        Me.GroupBox75.Controls.Add(Me.Label132)
        Me.GroupBox75.Controls.Add(Me.Label131)
        Me.GroupBox75.Controls.Add(Me.Label130)
        Me.GroupBox75.Controls.Add(Me.Label129)
        Me.GroupBox75.Controls.Add(Me.Label128)
        Me.GroupBox75.Controls.Add(Me.Label127)
        Me.GroupBox75.Controls.Add(Me.Label126)
        Me.GroupBox75.Controls.Add(Me.Label125)
        Me.GroupBox75.ForeColor = System.Drawing.Color.Black
        Me.GroupBox75.Location = New System.Drawing.Point(7, 420)
        Me.GroupBox75.Name = "GroupBox75"
        Me.GroupBox75.Size = New System.Drawing.Size(560, 261)
        Me.GroupBox75.TabIndex = 3
        Me.GroupBox75.TabStop = False
        '
        'Label２階11
        '
        Me.Label２階11.BackColor = System.Drawing.Color.White
        Me.Label２階11.Location = New System.Drawing.Point(514, 236)
        Me.Label２階11.Name = "Label２階11"
        Me.Label２階11.Size = New System.Drawing.Size(40, 12)
        Me.Label２階11.TabIndex = 79
        Me.Label２階11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label２階10
        '
        Me.Label２階10.BackColor = System.Drawing.Color.White
        Me.Label２階10.Location = New System.Drawing.Point(514, 216)
        Me.Label２階10.Name = "Label２階10"
        Me.Label２階10.Size = New System.Drawing.Size(40, 12)
        Me.Label２階10.TabIndex = 78
        Me.Label２階10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label２階9
        '
        Me.Label２階9.BackColor = System.Drawing.Color.White
        Me.Label２階9.Location = New System.Drawing.Point(514, 196)
        Me.Label２階9.Name = "Label２階9"
        Me.Label２階9.Size = New System.Drawing.Size(40, 12)
        Me.Label２階9.TabIndex = 77
        Me.Label２階9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label２階8
        '
        Me.Label２階8.BackColor = System.Drawing.Color.White
        Me.Label２階8.Location = New System.Drawing.Point(514, 176)
        Me.Label２階8.Name = "Label２階8"
        Me.Label２階8.Size = New System.Drawing.Size(40, 12)
        Me.Label２階8.TabIndex = 76
        Me.Label２階8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label２階7
        '
        Me.Label２階7.BackColor = System.Drawing.Color.White
        Me.Label２階7.Location = New System.Drawing.Point(514, 157)
        Me.Label２階7.Name = "Label２階7"
        Me.Label２階7.Size = New System.Drawing.Size(40, 12)
        Me.Label２階7.TabIndex = 75
        Me.Label２階7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label２階6
        '
        Me.Label２階6.BackColor = System.Drawing.Color.White
        Me.Label２階6.Location = New System.Drawing.Point(514, 136)
        Me.Label２階6.Name = "Label２階6"
        Me.Label２階6.Size = New System.Drawing.Size(40, 12)
        Me.Label２階6.TabIndex = 74
        Me.Label２階6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label２階5
        '
        Me.Label２階5.BackColor = System.Drawing.Color.White
        Me.Label２階5.Location = New System.Drawing.Point(514, 116)
        Me.Label２階5.Name = "Label２階5"
        Me.Label２階5.Size = New System.Drawing.Size(40, 12)
        Me.Label２階5.TabIndex = 73
        Me.Label２階5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label２階4
        '
        Me.Label２階4.BackColor = System.Drawing.Color.White
        Me.Label２階4.Location = New System.Drawing.Point(514, 96)
        Me.Label２階4.Name = "Label２階4"
        Me.Label２階4.Size = New System.Drawing.Size(40, 12)
        Me.Label２階4.TabIndex = 72
        Me.Label２階4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label２階3
        '
        Me.Label２階3.BackColor = System.Drawing.Color.White
        Me.Label２階3.Location = New System.Drawing.Point(514, 76)
        Me.Label２階3.Name = "Label２階3"
        Me.Label２階3.Size = New System.Drawing.Size(40, 12)
        Me.Label２階3.TabIndex = 71
        Me.Label２階3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label２階2
        '
        Me.Label２階2.BackColor = System.Drawing.Color.White
        Me.Label２階2.Location = New System.Drawing.Point(514, 56)
        Me.Label２階2.Name = "Label２階2"
        Me.Label２階2.Size = New System.Drawing.Size(40, 12)
        Me.Label２階2.TabIndex = 70
        Me.Label２階2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label１階11
        '
        Me.Label１階11.BackColor = System.Drawing.Color.White
        Me.Label１階11.Location = New System.Drawing.Point(468, 236)
        Me.Label１階11.Name = "Label１階11"
        Me.Label１階11.Size = New System.Drawing.Size(40, 12)
        Me.Label１階11.TabIndex = 69
        Me.Label１階11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label１階10
        '
        Me.Label１階10.BackColor = System.Drawing.Color.White
        Me.Label１階10.Location = New System.Drawing.Point(468, 216)
        Me.Label１階10.Name = "Label１階10"
        Me.Label１階10.Size = New System.Drawing.Size(40, 12)
        Me.Label１階10.TabIndex = 68
        Me.Label１階10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label１階9
        '
        Me.Label１階9.BackColor = System.Drawing.Color.White
        Me.Label１階9.Location = New System.Drawing.Point(468, 196)
        Me.Label１階9.Name = "Label１階9"
        Me.Label１階9.Size = New System.Drawing.Size(40, 12)
        Me.Label１階9.TabIndex = 67
        Me.Label１階9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label１階8
        '
        Me.Label１階8.BackColor = System.Drawing.Color.White
        Me.Label１階8.Location = New System.Drawing.Point(468, 176)
        Me.Label１階8.Name = "Label１階8"
        Me.Label１階8.Size = New System.Drawing.Size(40, 12)
        Me.Label１階8.TabIndex = 66
        Me.Label１階8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label１階7
        '
        Me.Label１階7.BackColor = System.Drawing.Color.White
        Me.Label１階7.Location = New System.Drawing.Point(468, 156)
        Me.Label１階7.Name = "Label１階7"
        Me.Label１階7.Size = New System.Drawing.Size(40, 12)
        Me.Label１階7.TabIndex = 65
        Me.Label１階7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label１階6
        '
        Me.Label１階6.BackColor = System.Drawing.Color.White
        Me.Label１階6.Location = New System.Drawing.Point(468, 136)
        Me.Label１階6.Name = "Label１階6"
        Me.Label１階6.Size = New System.Drawing.Size(40, 12)
        Me.Label１階6.TabIndex = 64
        Me.Label１階6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label１階5
        '
        Me.Label１階5.BackColor = System.Drawing.Color.White
        Me.Label１階5.Location = New System.Drawing.Point(468, 116)
        Me.Label１階5.Name = "Label１階5"
        Me.Label１階5.Size = New System.Drawing.Size(40, 12)
        Me.Label１階5.TabIndex = 63
        Me.Label１階5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label１階4
        '
        Me.Label１階4.BackColor = System.Drawing.Color.White
        Me.Label１階4.Location = New System.Drawing.Point(468, 96)
        Me.Label１階4.Name = "Label１階4"
        Me.Label１階4.Size = New System.Drawing.Size(40, 12)
        Me.Label１階4.TabIndex = 62
        Me.Label１階4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label１階3
        '
        Me.Label１階3.BackColor = System.Drawing.Color.White
        Me.Label１階3.Location = New System.Drawing.Point(468, 76)
        Me.Label１階3.Name = "Label１階3"
        Me.Label１階3.Size = New System.Drawing.Size(40, 12)
        Me.Label１階3.TabIndex = 61
        Me.Label１階3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label１階2
        '
        Me.Label１階2.BackColor = System.Drawing.Color.White
        Me.Label１階2.Location = New System.Drawing.Point(468, 56)
        Me.Label１階2.Name = "Label１階2"
        Me.Label１階2.Size = New System.Drawing.Size(40, 12)
        Me.Label１階2.TabIndex = 60
        Me.Label１階2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label金物11
        '
        Me.Label金物11.BackColor = System.Drawing.Color.White
        Me.Label金物11.Location = New System.Drawing.Point(152, 236)
        Me.Label金物11.Name = "Label金物11"
        Me.Label金物11.Size = New System.Drawing.Size(310, 12)
        Me.Label金物11.TabIndex = 59
        Me.Label金物11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label金物10
        '
        Me.Label金物10.BackColor = System.Drawing.Color.White
        Me.Label金物10.Location = New System.Drawing.Point(152, 216)
        Me.Label金物10.Name = "Label金物10"
        Me.Label金物10.Size = New System.Drawing.Size(310, 12)
        Me.Label金物10.TabIndex = 58
        Me.Label金物10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label金物9
        '
        Me.Label金物9.BackColor = System.Drawing.Color.White
        Me.Label金物9.Location = New System.Drawing.Point(152, 196)
        Me.Label金物9.Name = "Label金物9"
        Me.Label金物9.Size = New System.Drawing.Size(310, 12)
        Me.Label金物9.TabIndex = 57
        Me.Label金物9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label金物8
        '
        Me.Label金物8.BackColor = System.Drawing.Color.White
        Me.Label金物8.Location = New System.Drawing.Point(152, 176)
        Me.Label金物8.Name = "Label金物8"
        Me.Label金物8.Size = New System.Drawing.Size(310, 12)
        Me.Label金物8.TabIndex = 56
        Me.Label金物8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label金物7
        '
        Me.Label金物7.BackColor = System.Drawing.Color.White
        Me.Label金物7.Location = New System.Drawing.Point(152, 156)
        Me.Label金物7.Name = "Label金物7"
        Me.Label金物7.Size = New System.Drawing.Size(310, 12)
        Me.Label金物7.TabIndex = 55
        Me.Label金物7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label金物6
        '
        Me.Label金物6.BackColor = System.Drawing.Color.White
        Me.Label金物6.Location = New System.Drawing.Point(152, 136)
        Me.Label金物6.Name = "Label金物6"
        Me.Label金物6.Size = New System.Drawing.Size(310, 12)
        Me.Label金物6.TabIndex = 54
        Me.Label金物6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label金物5
        '
        Me.Label金物5.BackColor = System.Drawing.Color.White
        Me.Label金物5.Location = New System.Drawing.Point(152, 116)
        Me.Label金物5.Name = "Label金物5"
        Me.Label金物5.Size = New System.Drawing.Size(310, 12)
        Me.Label金物5.TabIndex = 53
        Me.Label金物5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label金物4
        '
        Me.Label金物4.BackColor = System.Drawing.Color.White
        Me.Label金物4.Location = New System.Drawing.Point(152, 96)
        Me.Label金物4.Name = "Label金物4"
        Me.Label金物4.Size = New System.Drawing.Size(310, 12)
        Me.Label金物4.TabIndex = 52
        Me.Label金物4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label金物3
        '
        Me.Label金物3.BackColor = System.Drawing.Color.White
        Me.Label金物3.Location = New System.Drawing.Point(152, 76)
        Me.Label金物3.Name = "Label金物3"
        Me.Label金物3.Size = New System.Drawing.Size(310, 12)
        Me.Label金物3.TabIndex = 51
        Me.Label金物3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label金物2
        '
        Me.Label金物2.BackColor = System.Drawing.Color.White
        Me.Label金物2.Location = New System.Drawing.Point(152, 56)
        Me.Label金物2.Name = "Label金物2"
        Me.Label金物2.Size = New System.Drawing.Size(310, 12)
        Me.Label金物2.TabIndex = 50
        Me.Label金物2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label符号11
        '
        Me.Label符号11.BackColor = System.Drawing.Color.White
        Me.Label符号11.Location = New System.Drawing.Point(65, 236)
        Me.Label符号11.Name = "Label符号11"
        Me.Label符号11.Size = New System.Drawing.Size(40, 12)
        Me.Label符号11.TabIndex = 49
        Me.Label符号11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label符号10
        '
        Me.Label符号10.BackColor = System.Drawing.Color.White
        Me.Label符号10.Location = New System.Drawing.Point(65, 216)
        Me.Label符号10.Name = "Label符号10"
        Me.Label符号10.Size = New System.Drawing.Size(40, 12)
        Me.Label符号10.TabIndex = 48
        Me.Label符号10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label符号9
        '
        Me.Label符号9.BackColor = System.Drawing.Color.White
        Me.Label符号9.Location = New System.Drawing.Point(65, 196)
        Me.Label符号9.Name = "Label符号9"
        Me.Label符号9.Size = New System.Drawing.Size(40, 12)
        Me.Label符号9.TabIndex = 47
        Me.Label符号9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label符号8
        '
        Me.Label符号8.BackColor = System.Drawing.Color.White
        Me.Label符号8.Location = New System.Drawing.Point(65, 176)
        Me.Label符号8.Name = "Label符号8"
        Me.Label符号8.Size = New System.Drawing.Size(40, 12)
        Me.Label符号8.TabIndex = 46
        Me.Label符号8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label符号7
        '
        Me.Label符号7.BackColor = System.Drawing.Color.White
        Me.Label符号7.Location = New System.Drawing.Point(65, 156)
        Me.Label符号7.Name = "Label符号7"
        Me.Label符号7.Size = New System.Drawing.Size(40, 12)
        Me.Label符号7.TabIndex = 45
        Me.Label符号7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label符号6
        '
        Me.Label符号6.BackColor = System.Drawing.Color.White
        Me.Label符号6.Location = New System.Drawing.Point(65, 136)
        Me.Label符号6.Name = "Label符号6"
        Me.Label符号6.Size = New System.Drawing.Size(40, 12)
        Me.Label符号6.TabIndex = 44
        Me.Label符号6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label符号5
        '
        Me.Label符号5.BackColor = System.Drawing.Color.White
        Me.Label符号5.Location = New System.Drawing.Point(65, 116)
        Me.Label符号5.Name = "Label符号5"
        Me.Label符号5.Size = New System.Drawing.Size(40, 12)
        Me.Label符号5.TabIndex = 43
        Me.Label符号5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label符号4
        '
        Me.Label符号4.BackColor = System.Drawing.Color.White
        Me.Label符号4.Location = New System.Drawing.Point(65, 96)
        Me.Label符号4.Name = "Label符号4"
        Me.Label符号4.Size = New System.Drawing.Size(40, 12)
        Me.Label符号4.TabIndex = 42
        Me.Label符号4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label符号3
        '
        Me.Label符号3.BackColor = System.Drawing.Color.White
        Me.Label符号3.Location = New System.Drawing.Point(65, 76)
        Me.Label符号3.Name = "Label符号3"
        Me.Label符号3.Size = New System.Drawing.Size(40, 12)
        Me.Label符号3.TabIndex = 41
        Me.Label符号3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label符号2
        '
        Me.Label符号2.BackColor = System.Drawing.Color.White
        Me.Label符号2.Location = New System.Drawing.Point(65, 56)
        Me.Label符号2.Name = "Label符号2"
        Me.Label符号2.Size = New System.Drawing.Size(40, 12)
        Me.Label符号2.TabIndex = 40
        Me.Label符号2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label２階1
        '
        Me.Label２階1.BackColor = System.Drawing.Color.White
        Me.Label２階1.Location = New System.Drawing.Point(514, 36)
        Me.Label２階1.Name = "Label２階1"
        Me.Label２階1.Size = New System.Drawing.Size(40, 12)
        Me.Label２階1.TabIndex = 39
        Me.Label２階1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label１階1
        '
        Me.Label１階1.BackColor = System.Drawing.Color.White
        Me.Label１階1.Location = New System.Drawing.Point(468, 36)
        Me.Label１階1.Name = "Label１階1"
        Me.Label１階1.Size = New System.Drawing.Size(40, 12)
        Me.Label１階1.TabIndex = 38
        Me.Label１階1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label金物1
        '
        Me.Label金物1.BackColor = System.Drawing.Color.White
        Me.Label金物1.Location = New System.Drawing.Point(152, 36)
        Me.Label金物1.Name = "Label金物1"
        Me.Label金物1.Size = New System.Drawing.Size(310, 12)
        Me.Label金物1.TabIndex = 37
        Me.Label金物1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label符号1
        '
        Me.Label符号1.BackColor = System.Drawing.Color.White
        Me.Label符号1.Location = New System.Drawing.Point(65, 36)
        Me.Label符号1.Name = "Label符号1"
        Me.Label符号1.Size = New System.Drawing.Size(40, 12)
        Me.Label符号1.TabIndex = 28
        Me.Label符号1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.BackColor = System.Drawing.SystemColors.Control
        Me.Label152.Location = New System.Drawing.Point(111, 236)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(35, 12)
        Me.Label152.TabIndex = 27
        Me.Label152.Text = "N*5.3"
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.BackColor = System.Drawing.SystemColors.Control
        Me.Label151.Location = New System.Drawing.Point(117, 216)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(29, 12)
        Me.Label151.TabIndex = 26
        Me.Label151.Text = "30.0"
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.BackColor = System.Drawing.SystemColors.Control
        Me.Label150.Location = New System.Drawing.Point(117, 196)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(29, 12)
        Me.Label150.TabIndex = 25
        Me.Label150.Text = "25.0"
        '
        'Label149
        '
        Me.Label149.AutoSize = True
        Me.Label149.BackColor = System.Drawing.SystemColors.Control
        Me.Label149.Location = New System.Drawing.Point(117, 176)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(29, 12)
        Me.Label149.TabIndex = 24
        Me.Label149.Text = "20.0"
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.BackColor = System.Drawing.SystemColors.Control
        Me.Label148.Location = New System.Drawing.Point(117, 156)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(29, 12)
        Me.Label148.TabIndex = 23
        Me.Label148.Text = "15.0"
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.BackColor = System.Drawing.SystemColors.Control
        Me.Label147.Location = New System.Drawing.Point(117, 136)
        Me.Label147.Name = "Label147"
    End Sub

End Class
