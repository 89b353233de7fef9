Partial Class maincad
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart10()
        '
        'Label202
        '
        Me.Label202.Size = New System.Drawing.Size(29, 12)
        Me.Label202.TabIndex = 26
        Me.Label202.Text = "1350"
        '
        'Label302
        '
        Me.Label302.AutoSize = True
        Me.Label302.BackColor = System.Drawing.SystemColors.Control
        Me.Label302.Location = New System.Drawing.Point(258, 102)
        Me.Label302.Name = "Label302"
        Me.Label302.Size = New System.Drawing.Size(29, 12)
        Me.Label302.TabIndex = 25
        Me.Label302.Text = "1350"
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.BackColor = System.Drawing.SystemColors.Control
        Me.Label103.Location = New System.Drawing.Point(258, 213)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(29, 12)
        Me.Label103.TabIndex = 24
        Me.Label103.Text = "1350"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.BackColor = System.Drawing.SystemColors.Control
        Me.Label102.Location = New System.Drawing.Point(243, 232)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(23, 12)
        Me.Label102.TabIndex = 23
        Me.Label102.Text = "1FL"
        '
        'Text100
        '
        Me.Text100.Location = New System.Drawing.Point(307, 229)
        Me.Text100.Name = "Text100"
        Me.Text100.Size = New System.Drawing.Size(37, 19)
        Me.Text100.TabIndex = 22
        Me.Text100.Tag = "11"
        '
        'Text200
        '
        Me.Text200.Location = New System.Drawing.Point(307, 194)
        Me.Text200.Name = "Text200"
        Me.Text200.Size = New System.Drawing.Size(37, 19)
        Me.Text200.TabIndex = 21
        Me.Text200.Tag = "15"
        '
        'Text300
        '
        Me.Text300.Location = New System.Drawing.Point(307, 142)
        Me.Text300.Name = "Text300"
        Me.Text300.Size = New System.Drawing.Size(37, 19)
        Me.Text300.TabIndex = 20
        Me.Text300.Tag = "19"
        '
        'Text303
        '
        Me.Text303.Location = New System.Drawing.Point(110, 3)
        Me.Text303.Name = "Text303"
        Me.Text303.Size = New System.Drawing.Size(37, 19)
        Me.Text303.TabIndex = 19
        Me.Text303.Tag = "22"
        '
        'Text203
        '
        Me.Text203.Location = New System.Drawing.Point(110, 45)
        Me.Text203.Name = "Text203"
        Me.Text203.Size = New System.Drawing.Size(37, 19)
        Me.Text203.TabIndex = 18
        Me.Text203.Tag = "18"
        '
        'Text103
        '
        Me.Text103.Location = New System.Drawing.Point(86, 101)
        Me.Text103.Name = "Text103"
        Me.Text103.Size = New System.Drawing.Size(37, 19)
        Me.Text103.TabIndex = 17
        Me.Text103.Tag = "14"
        '
        'Text302
        '
        Me.Text302.Location = New System.Drawing.Point(3, 33)
        Me.Text302.Name = "Text302"
        Me.Text302.Size = New System.Drawing.Size(37, 19)
        Me.Text302.TabIndex = 16
        Me.Text302.Tag = "21"
        '
        'Text301
        '
        Me.Text301.Location = New System.Drawing.Point(3, 147)
        Me.Text301.Name = "Text301"
        Me.Text301.Size = New System.Drawing.Size(37, 19)
        Me.Text301.TabIndex = 15
        Me.Text301.Tag = "20"
        '
        'Text201
        '
        Me.Text201.Location = New System.Drawing.Point(30, 180)
        Me.Text201.Name = "Text201"
        Me.Text201.Size = New System.Drawing.Size(37, 19)
        Me.Text201.TabIndex = 14
        Me.Text201.Tag = "16"
        '
        'Text202
        '
        Me.Text202.Location = New System.Drawing.Point(30, 90)
        Me.Text202.Name = "Text202"
        Me.Text202.Size = New System.Drawing.Size(37, 19)
        Me.Text202.TabIndex = 13
        Me.Text202.Tag = "17"
        '
        'Text102
        '
        Me.Text102.Location = New System.Drawing.Point(59, 147)
        Me.Text102.Name = "Text102"
        Me.Text102.Size = New System.Drawing.Size(37, 19)
        Me.Text102.TabIndex = 12
        Me.Text102.Tag = "13"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.BackColor = System.Drawing.SystemColors.Control
        Me.Label101.Location = New System.Drawing.Point(102, 236)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(17, 12)
        Me.Label101.TabIndex = 11
        Me.Label101.Text = "GL"
        '
        'Text101
        '
        Me.Text101.Location = New System.Drawing.Point(59, 210)
        Me.Text101.Name = "Text101"
        Me.Text101.Size = New System.Drawing.Size(37, 19)
        Me.Text101.TabIndex = 10
        Me.Text101.Tag = "12"
        '
        'Label303
        '
        Me.Label303.AutoSize = True
        Me.Label303.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label303.ForeColor = System.Drawing.Color.White
        Me.Label303.Location = New System.Drawing.Point(187, 81)
        Me.Label303.Name = "Label303"
        Me.Label303.Size = New System.Drawing.Size(23, 12)
        Me.Label303.TabIndex = 9
        Me.Label303.Text = "３F"
        '
        'Label203
        '
        Me.Label203.AutoSize = True
        Me.Label203.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label203.ForeColor = System.Drawing.Color.White
        Me.Label203.Location = New System.Drawing.Point(181, 138)
        Me.Label203.Name = "Label203"
        Me.Label203.Size = New System.Drawing.Size(23, 12)
        Me.Label203.TabIndex = 8
        Me.Label203.Text = "２F"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.BackColor = System.Drawing.Color.Teal
        Me.Label104.ForeColor = System.Drawing.Color.White
        Me.Label104.Location = New System.Drawing.Point(168, 194)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(23, 12)
        Me.Label104.TabIndex = 7
        Me.Label104.Text = "１F"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Line306, Me.Line205, Me.Line304, Me.Line305, Me.Line204, Me.Line105, Me.Line106, Me.Line206, Me.Line302, Me.Line303, Me.Line202, Me.Line102, Me.Line203, Me.Line103, Me.Line104, Me.Line301, Me.Line201, Me.Line101, Me.Line307, Me.Line308, Me.Line309, Me.Line310, Me.Line207, Me.Line208, Me.Line209, Me.Line210, Me.Line110, Me.Line108, Me.Line107, Me.Line109, Me.Line312, Me.Line311, Me.Line212, Me.Line211, Me.Line111, Me.Line313, Me.Line213, Me.Line112, Me.Rectangle13, Me.Rectangle12, Me.Rectangle10, Me.Rectangle31, Me.Rectangle20, Me.Rectangle21, Me.Rectangle30, Me.Rectangle11})
        Me.ShapeContainer1.Size = New System.Drawing.Size(352, 404)
        Me.ShapeContainer1.TabIndex = 0
        Me.ShapeContainer1.TabStop = False
        '
        'Line306
        '
        Me.Line306.Name = "Line306"
        Me.Line306.X1 = 149
        Me.Line306.X2 = 170
        Me.Line306.Y1 = 13
        Me.Line306.Y2 = 13
        '
        'Line205
        '
        Me.Line205.Name = "Line205"
        Me.Line205.X1 = 146
        Me.Line205.X2 = 146
        Me.Line205.Y1 = 69
        Me.Line205.Y2 = 74
        '
        'Line304
        '
        Me.Line304.Name = "Line304"
        Me.Line304.X1 = 149
        Me.Line304.X2 = 149
        Me.Line304.Y1 = 13
        Me.Line304.Y2 = 18
        '
        'Line305
        '
        Me.Line305.Name = "Line305"
        Me.Line305.X1 = 170
        Me.Line305.X2 = 170
        Me.Line305.Y1 = 13
        Me.Line305.Y2 = 18
        '
        'Line204
        '
        Me.Line204.Name = "Line204"
        Me.Line204.X1 = 125
        Me.Line204.X2 = 125
        Me.Line204.Y1 = 69
        Me.Line204.Y2 = 74
        '
        'Line105
        '
        Me.Line105.Name = "Line105"
        Me.Line105.X1 = 122
        Me.Line105.X2 = 122
        Me.Line105.Y1 = 125
        Me.Line105.Y2 = 130
        '
        'Line106
        '
        Me.Line106.Name = "Line106"
        Me.Line106.X1 = 101
        Me.Line106.X2 = 122
        Me.Line106.Y1 = 125
        Me.Line106.Y2 = 125
        '
        'Line206
        '
        Me.Line206.Name = "Line206"
        Me.Line206.X1 = 125
        Me.Line206.X2 = 146
        Me.Line206.Y1 = 69
        Me.Line206.Y2 = 69
        '
        'Line302
        '
        Me.Line302.Name = "Line302"
        Me.Line302.X1 = 20
        Me.Line302.X2 = 80
        Me.Line302.Y1 = 65
        Me.Line302.Y2 = 65
        '
        'Line303
        '
        Me.Line303.Name = "Line303"
        Me.Line303.X1 = 20
        Me.Line303.X2 = 80
        Me.Line303.Y1 = 20
        Me.Line303.Y2 = 20
        '
        'Line202
        '
        Me.Line202.Name = "Line202"
        Me.Line202.X1 = 48
        Me.Line202.X2 = 80
        Me.Line202.Y1 = 121
        Me.Line202.Y2 = 121
        '
        'Line102
        '
        Me.Line102.Name = "Line102"
        Me.Line102.X1 = 77
        Me.Line102.X2 = 90
        Me.Line102.Y1 = 177
        Me.Line102.Y2 = 177
        '
        'Line203
        '
        Me.Line203.Name = "Line203"
        Me.Line203.X1 = 48
        Me.Line203.X2 = 80
        Me.Line203.Y1 = 76
        Me.Line203.Y2 = 76
        '
        'Line103
        '
        Me.Line103.Name = "Line103"
        Me.Line103.X1 = 77
        Me.Line103.X2 = 90
        Me.Line103.Y1 = 132
        Me.Line103.Y2 = 132
        '
        'Line104
        '
        Me.Line104.Name = "Line104"
        Me.Line104.X1 = 101
        Me.Line104.X2 = 101
        Me.Line104.Y1 = 125
        Me.Line104.Y2 = 130
        '
        'Line301
        '
        Me.Line301.Name = "Line301"
        Me.Line301.X1 = 20
        Me.Line301.X2 = 20
        Me.Line301.Y1 = 20
        Me.Line301.Y2 = 249
        '
        'Line201
        '
        Me.Line201.Name = "Line201"
        Me.Line201.X1 = 48
        Me.Line201.X2 = 48
        Me.Line201.Y1 = 76
        Me.Line201.Y2 = 248
        '
        'Line101
        '
        Me.Line101.Name = "Line101"
        Me.Line101.X1 = 77
        Me.Line101.X2 = 77
        Me.Line101.Y1 = 132
        Me.Line101.Y2 = 249
        '
        'Line307
        '
        Me.Line307.Name = "Line307"
        Me.Line307.X1 = 244
        Me.Line307.X2 = 290
        Me.Line307.Y1 = 95
        Me.Line307.Y2 = 95
        '
        'Line308
        '
        Me.Line308.Name = "Line308"
        Me.Line308.X1 = 290
        Me.Line308.X2 = 290
        Me.Line308.Y1 = 95
        Me.Line308.Y2 = 122
        '
        'Line309
        '
        Me.Line309.Name = "Line309"
        Me.Line309.X1 = 244
        Me.Line309.X2 = 303
        Me.Line309.Y1 = 122
        Me.Line309.Y2 = 122
        '
        'Line310
        '
        Me.Line310.Name = "Line310"
        Me.Line310.X1 = 303
        Me.Line310.X2 = 303
        Me.Line310.Y1 = 122
        Me.Line310.Y2 = 177
        '
        'Line207
        '
        Me.Line207.Name = "Line207"
        Me.Line207.X1 = 244
        Me.Line207.X2 = 290
        Me.Line207.Y1 = 151
        Me.Line207.Y2 = 151
        '
        'Line208
        '
        Me.Line208.Name = "Line208"
        Me.Line208.X1 = 290
        Me.Line208.X2 = 290
        Me.Line208.Y1 = 151
        Me.Line208.Y2 = 177
        '
        'Line209
        '
        Me.Line209.Name = "Line209"
        Me.Line209.X1 = 244
        Me.Line209.X2 = 303
        Me.Line209.Y1 = 177
        Me.Line209.Y2 = 177
        '
        'Line210
        '
        Me.Line210.Name = "Line210"
        Me.Line210.X1 = 303
        Me.Line210.X2 = 303
        Me.Line210.Y1 = 177
        Me.Line210.Y2 = 230
        '
        'Line110
        '
        Me.Line110.Name = "Line110"
        Me.Line110.X1 = 303
        Me.Line110.X2 = 303
        Me.Line110.Y1 = 230
        Me.Line110.Y2 = 249
        '
        'Line108
        '
        Me.Line108.Name = "Line108"
        Me.Line108.X1 = 290
        Me.Line108.X2 = 290
        Me.Line108.Y1 = 209
        Me.Line108.Y2 = 230
        '
        'Line107
        '
        Me.Line107.Name = "Line107"
        Me.Line107.X1 = 244
        Me.Line107.X2 = 290
        Me.Line107.Y1 = 208
        Me.Line107.Y2 = 208
        '
        'Line109
        '
        Me.Line109.Name = "Line109"
        Me.Line109.X1 = 244
        Me.Line109.X2 = 303
        Me.Line109.Y1 = 230
        Me.Line109.Y2 = 230
        '
        'Line312
        '
        Me.Line312.BorderStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.Line312.Name = "Line312"
        Me.Line312.X1 = 170
        Me.Line312.X2 = 170
        Me.Line312.Y1 = 95
        Me.Line312.Y2 = 121
        '
        'Line311
        '
        Me.Line311.BorderStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.Line311.Name = "Line311"
        Me.Line311.X1 = 170
        Me.Line311.X2 = 230
        Me.Line311.Y1 = 121
        Me.Line311.Y2 = 121
        '
        'Line212
        '
        Me.Line212.BorderStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.Line212.Name = "Line212"
        Me.Line212.X1 = 146
        Me.Line212.X2 = 146
        Me.Line212.Y1 = 151
        Me.Line212.Y2 = 177
        '
        'Line211
        '
        Me.Line211.BorderStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.Line211.Name = "Line211"
        Me.Line211.X1 = 146
        Me.Line211.X2 = 230
        Me.Line211.Y1 = 177
        Me.Line211.Y2 = 177
        '
        'Line111
        '
        Me.Line111.BorderStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.Line111.Name = "Line111"
        Me.Line111.X1 = 123
        Me.Line111.X2 = 231
        Me.Line111.Y1 = 230
        Me.Line111.Y2 = 230
        '
        'Line313
        '
        Me.Line313.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Line313.Name = "Line313"
        Me.Line313.X1 = 170
        Me.Line313.X2 = 170
        Me.Line313.Y1 = 20
        Me.Line313.Y2 = 65
        '
        'Line213
        '
        Me.Line213.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Line213.Name = "Line213"
        Me.Line213.X1 = 146
        Me.Line213.X2 = 146
        Me.Line213.Y1 = 76
        Me.Line213.Y2 = 120
        '
        'Line112
        '
        Me.Line112.BorderColor = System.Drawing.Color.Teal
        Me.Line112.Name = "Line112"
        Me.Line112.X1 = 122
        Me.Line112.X2 = 122
        Me.Line112.Y1 = 132
        Me.Line112.Y2 = 177
        '
        'Rectangle13
        '
        Me.Rectangle13.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Rectangle13.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.Rectangle13.Location = New System.Drawing.Point(1, 249)
        Me.Rectangle13.Name = "Rectangle13"
        Me.Rectangle13.Size = New System.Drawing.Size(349, 13)
        '
        'Rectangle12
        '
        Me.Rectangle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Rectangle12.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.Rectangle12.BorderColor = System.Drawing.Color.Black
        Me.Rectangle12.Location = New System.Drawing.Point(122, 207)
        Me.Rectangle12.Name = "Rectangle12"
        Me.Rectangle12.Size = New System.Drawing.Size(109, 42)
        '
        'Rectangle10
        '
        Me.Rectangle10.BackColor = System.Drawing.Color.Teal
        Me.Rectangle10.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.Rectangle10.BorderColor = System.Drawing.Color.Black
        Me.Rectangle10.Location = New System.Drawing.Point(101, 132)
        Me.Rectangle10.Name = "Rectangle10"
        Me.Rectangle10.Size = New System.Drawing.Size(21, 45)
        '
        'Rectangle31
        '
        Me.Rectangle31.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Rectangle31.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.Rectangle31.BorderColor = System.Drawing.Color.Black
        Me.Rectangle31.Location = New System.Drawing.Point(170, 20)
        Me.Rectangle31.Name = "Rectangle31"
        Me.Rectangle31.Size = New System.Drawing.Size(61, 75)
        '
        'Rectangle20
        '
        Me.Rectangle20.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Rectangle20.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.Rectangle20.BorderColor = System.Drawing.Color.Black
        Me.Rectangle20.Location = New System.Drawing.Point(125, 76)
        Me.Rectangle20.Name = "Rectangle20"
        Me.Rectangle20.Size = New System.Drawing.Size(21, 45)
        '
        'Rectangle21
        '
        Me.Rectangle21.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Rectangle21.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.Rectangle21.BorderColor = System.Drawing.Color.Black
        Me.Rectangle21.Location = New System.Drawing.Point(146, 76)
        Me.Rectangle21.Name = "Rectangle21"
        Me.Rectangle21.Size = New System.Drawing.Size(85, 75)
        '
        'Rectangle30
        '
        Me.Rectangle30.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Rectangle30.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.Rectangle30.BorderColor = System.Drawing.Color.Black
        Me.Rectangle30.Location = New System.Drawing.Point(149, 20)
        Me.Rectangle30.Name = "Rectangle30"
        Me.Rectangle30.Size = New System.Drawing.Size(21, 45)
        '
        'Rectangle11
        '
        Me.Rectangle11.BackColor = System.Drawing.Color.Teal
        Me.Rectangle11.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.Rectangle11.BorderColor = System.Drawing.Color.Black
        Me.Rectangle11.Location = New System.Drawing.Point(122, 132)
        Me.Rectangle11.Name = "Rectangle11"
        Me.Rectangle11.Size = New System.Drawing.Size(109, 75)
        '
        'Button概要設定
        '
        Me.Button概要設定.Location = New System.Drawing.Point(162, 475)
        Me.Button概要設定.Name = "Button概要設定"
        Me.Button概要設定.Size = New System.Drawing.Size(425, 27)
        Me.Button概要設定.TabIndex = 4
        Me.Button概要設定.Text = "◆ ◆　設　定　◆ ◆"
        Me.Button概要設定.UseVisualStyleBackColor = True
        Me.Button概要設定.Visible = False
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox6.Controls.Add(Me.Text工事場所)
        Me.GroupBox6.ForeColor = System.Drawing.Color.Black
        Me.GroupBox6.Location = New System.Drawing.Point(10, 51)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(425, 39)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "工事場所"
        '
        'Text工事場所
        '
        Me.Text工事場所.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text工事場所.Location = New System.Drawing.Point(6, 14)
        Me.Text工事場所.Name = "Text工事場所"
        Me.Text工事場所.Size = New System.Drawing.Size(413, 19)
        Me.Text工事場所.TabIndex = 1
        Me.Text工事場所.Tag = "3"
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox7.Controls.Add(Me.Radio精算面積)
        Me.GroupBox7.Controls.Add(Me.Radio簡易計算)
        Me.GroupBox7.ForeColor = System.Drawing.Color.Black
        Me.GroupBox7.Location = New System.Drawing.Point(440, 6)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(356, 41)
        Me.GroupBox7.TabIndex = 3
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "風荷重　見付面積"
        '
        'Radio精算面積
        '
        Me.Radio精算面積.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio精算面積.Location = New System.Drawing.Point(191, 15)
        Me.Radio精算面積.Name = "Radio精算面積"
        Me.Radio精算面積.Size = New System.Drawing.Size(100, 20)
        Me.Radio精算面積.TabIndex = 1
        Me.Radio精算面積.TabStop = True
        Me.Radio精算面積.Text = "精算面積入力"
        Me.Radio精算面積.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio精算面積.UseVisualStyleBackColor = True
        '
        'Radio簡易計算
        '
        Me.Radio簡易計算.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio簡易計算.Location = New System.Drawing.Point(73, 15)
        Me.Radio簡易計算.Name = "Radio簡易計算"
        Me.Radio簡易計算.Size = New System.Drawing.Size(100, 20)
        Me.Radio簡易計算.TabIndex = 0
        Me.Radio簡易計算.TabStop = True
        Me.Radio簡易計算.Text = "簡易自動計算"
        Me.Radio簡易計算.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio簡易計算.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox5.Controls.Add(Me.Text提出年月日)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Black
        Me.GroupBox5.Location = New System.Drawing.Point(261, 6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(174, 39)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "提出年月日"
        '
        'Text提出年月日
        '
        Me.Text提出年月日.BackColor = System.Drawing.SystemColors.Window
        Me.Text提出年月日.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text提出年月日.Location = New System.Drawing.Point(6, 14)
        Me.Text提出年月日.Name = "Text提出年月日"
        Me.Text提出年月日.Size = New System.Drawing.Size(162, 19)
        Me.Text提出年月日.TabIndex = 1
        Me.Text提出年月日.Tag = "2"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox4.Controls.Add(Me.Text工事名称)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(10, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(247, 39)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "工事名称"
        '
        'Text工事名称
        '
        Me.Text工事名称.BackColor = System.Drawing.SystemColors.Window
        Me.Text工事名称.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text工事名称.Location = New System.Drawing.Point(6, 14)
        Me.Text工事名称.Name = "Text工事名称"
        Me.Text工事名称.Size = New System.Drawing.Size(233, 19)
        Me.Text工事名称.TabIndex = 0
        Me.Text工事名称.Tag = "1"
        '
        'TabPage2
        '
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage2.Controls.Add(Me.Panel性能表示)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(842, 689)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "性能表示計算"
        '
        'Panel性能表示
        '
        Me.Panel性能表示.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel性能表示.Controls.Add(Me.Label17)
        Me.Panel性能表示.Controls.Add(Me.Group特殊床倍率)
        Me.Panel性能表示.Controls.Add(Me.Check性能耐震地盤種別)
        Me.Panel性能表示.Controls.Add(Me.Group準耐力壁等)
        Me.Panel性能表示.Controls.Add(Me.Group耐風屋根勾配)
        Me.Panel性能表示.Controls.Add(Me.Check2008床倍率)
        Me.Panel性能表示.Controls.Add(Me.Group耐風等級)
        Me.Panel性能表示.Controls.Add(Me.Group耐震等級)
        Me.Panel性能表示.Location = New System.Drawing.Point(2, 1)
        Me.Panel性能表示.Name = "Panel性能表示"
        Me.Panel性能表示.Size = New System.Drawing.Size(800, 800)
        Me.Panel性能表示.TabIndex = 1
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Location = New System.Drawing.Point(490, 18)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(305, 12)
        Me.Label17.TabIndex = 15
        Me.Label17.Text = "「木造住宅のための住宅性能表示2015年」床倍率で計算"
        '
        'Group特殊床倍率
        '
        Me.Group特殊床倍率.BackColor = System.Drawing.SystemColors.Control
        Me.Group特殊床倍率.Controls.Add(Me.Button特殊床倍率保存)
        Me.Group特殊床倍率.Controls.Add(Me.Button特殊床倍率読込)
        Me.Group特殊床倍率.Controls.Add(Me.Text床倍率5)
        Me.Group特殊床倍率.Controls.Add(Me.Text床倍率4)
        Me.Group特殊床倍率.Controls.Add(Me.Text床倍率3)
        Me.Group特殊床倍率.Controls.Add(Me.Text床倍率2)
        Me.Group特殊床倍率.Controls.Add(Me.Text床倍率仕様5)
        Me.Group特殊床倍率.Controls.Add(Me.Text床倍率仕様4)
        Me.Group特殊床倍率.Controls.Add(Me.Text床倍率仕様3)
        Me.Group特殊床倍率.Controls.Add(Me.Text床倍率仕様2)
        Me.Group特殊床倍率.Controls.Add(Me.Label12)
        Me.Group特殊床倍率.Controls.Add(Me.Label11)
        Me.Group特殊床倍率.Controls.Add(Me.Label10)
        Me.Group特殊床倍率.Controls.Add(Me.Label9)
        Me.Group特殊床倍率.Controls.Add(Me.Label8)
        Me.Group特殊床倍率.Controls.Add(Me.Label6)
        Me.Group特殊床倍率.Controls.Add(Me.Label5)
        Me.Group特殊床倍率.Controls.Add(Me.Label4)
        Me.Group特殊床倍率.Controls.Add(Me.Text床倍率1)
        Me.Group特殊床倍率.Controls.Add(Me.Text床倍率仕様1)
        Me.Group特殊床倍率.Location = New System.Drawing.Point(10, 625)
        Me.Group特殊床倍率.Name = "Group特殊床倍率"
        Me.Group特殊床倍率.Size = New System.Drawing.Size(787, 160)
        Me.Group特殊床倍率.TabIndex = 12
        Me.Group特殊床倍率.TabStop = False
        Me.Group特殊床倍率.Text = "特殊床倍率"
        '
        'Button特殊床倍率保存
        '
        Me.Button特殊床倍率保存.Location = New System.Drawing.Point(700, 55)
        Me.Button特殊床倍率保存.Name = "Button特殊床倍率保存"
        Me.Button特殊床倍率保存.Size = New System.Drawing.Size(70, 25)
        Me.Button特殊床倍率保存.TabIndex = 43
        Me.Button特殊床倍率保存.Text = "保存"
        Me.Button特殊床倍率保存.UseVisualStyleBackColor = True
        '
        'Button特殊床倍率読込
        '
        Me.Button特殊床倍率読込.Location = New System.Drawing.Point(700, 30)
        Me.Button特殊床倍率読込.Name = "Button特殊床倍率読込"
        Me.Button特殊床倍率読込.Size = New System.Drawing.Size(70, 25)
        Me.Button特殊床倍率読込.TabIndex = 42
        Me.Button特殊床倍率読込.Text = "読込"
        Me.Button特殊床倍率読込.UseVisualStyleBackColor = True
        '
        'Text床倍率5
        '
        Me.Text床倍率5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床倍率5.Location = New System.Drawing.Point(635, 133)
        Me.Text床倍率5.Name = "Text床倍率5"
        Me.Text床倍率5.Size = New System.Drawing.Size(50, 19)
        Me.Text床倍率5.TabIndex = 41
        Me.Text床倍率5.Tag = "73"
        '
        'Text床倍率4
        '
        Me.Text床倍率4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床倍率4.Location = New System.Drawing.Point(635, 108)
        Me.Text床倍率4.Name = "Text床倍率4"
        Me.Text床倍率4.Size = New System.Drawing.Size(50, 19)
        Me.Text床倍率4.TabIndex = 40
        Me.Text床倍率4.Tag = "71"
        '
        'Text床倍率3
        '
        Me.Text床倍率3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床倍率3.Location = New System.Drawing.Point(635, 83)
        Me.Text床倍率3.Name = "Text床倍率3"
        Me.Text床倍率3.Size = New System.Drawing.Size(50, 19)
        Me.Text床倍率3.TabIndex = 39
        Me.Text床倍率3.Tag = "69"
        '
        'Text床倍率2
        '
        Me.Text床倍率2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床倍率2.Location = New System.Drawing.Point(635, 58)
        Me.Text床倍率2.Name = "Text床倍率2"
        Me.Text床倍率2.Size = New System.Drawing.Size(50, 19)
        Me.Text床倍率2.TabIndex = 38
        Me.Text床倍率2.Tag = "67"
        '
        'Text床倍率仕様5
        '
        Me.Text床倍率仕様5.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text床倍率仕様5.Location = New System.Drawing.Point(80, 133)
        Me.Text床倍率仕様5.Name = "Text床倍率仕様5"
        Me.Text床倍率仕様5.Size = New System.Drawing.Size(550, 19)
        Me.Text床倍率仕様5.TabIndex = 37
        Me.Text床倍率仕様5.Tag = "72"
        '
        'Text床倍率仕様4
        '
        Me.Text床倍率仕様4.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text床倍率仕様4.Location = New System.Drawing.Point(80, 108)
        Me.Text床倍率仕様4.Name = "Text床倍率仕様4"
        Me.Text床倍率仕様4.Size = New System.Drawing.Size(550, 19)
        Me.Text床倍率仕様4.TabIndex = 36
        Me.Text床倍率仕様4.Tag = "70"
        '
        'Text床倍率仕様3
        '
        Me.Text床倍率仕様3.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text床倍率仕様3.Location = New System.Drawing.Point(80, 83)
        Me.Text床倍率仕様3.Name = "Text床倍率仕様3"
        Me.Text床倍率仕様3.Size = New System.Drawing.Size(550, 19)
        Me.Text床倍率仕様3.TabIndex = 35
        Me.Text床倍率仕様3.Tag = "68"
        '
        'Text床倍率仕様2
        '
        Me.Text床倍率仕様2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text床倍率仕様2.Location = New System.Drawing.Point(80, 58)
        Me.Text床倍率仕様2.Name = "Text床倍率仕様2"
        Me.Text床倍率仕様2.Size = New System.Drawing.Size(550, 19)
        Me.Text床倍率仕様2.TabIndex = 34
        Me.Text床倍率仕様2.Tag = "66"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(635, 15)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 12)
        Me.Label12.TabIndex = 33
        Me.Label12.Text = "床倍率"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(80, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(550, 12)
        Me.Label11.TabIndex = 32
        Me.Label11.Text = "水平構面の仕様"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(20, 15)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(50, 12)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "番号"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(20, 136)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 12)
        Me.Label9.TabIndex = 30
        Me.Label9.Text = "45"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(20, 111)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 12)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "44"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(20, 86)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 12)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "43"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(20, 36)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 12)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "41"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(20, 61)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 12)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "42"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text床倍率1
        '
        Me.Text床倍率1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床倍率1.Location = New System.Drawing.Point(635, 33)
        Me.Text床倍率1.Name = "Text床倍率1"
        Me.Text床倍率1.Size = New System.Drawing.Size(50, 19)
        Me.Text床倍率1.TabIndex = 25
        Me.Text床倍率1.Tag = "65"
        '
        'Text床倍率仕様1
        '
        Me.Text床倍率仕様1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text床倍率仕様1.Location = New System.Drawing.Point(80, 33)
        Me.Text床倍率仕様1.Name = "Text床倍率仕様1"
        Me.Text床倍率仕様1.Size = New System.Drawing.Size(550, 19)
        Me.Text床倍率仕様1.TabIndex = 24
        Me.Text床倍率仕様1.Tag = "64"
        Me.Text床倍率仕様1.Text = "１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１２３４５６７８９０１" & _
    "２３４５"
        '
        'Check性能耐震地盤種別
        '
        Me.Check性能耐震地盤種別.BackColor = System.Drawing.SystemColors.Control
        Me.Check性能耐震地盤種別.Location = New System.Drawing.Point(582, 213)
        Me.Check性能耐震地盤種別.Name = "Check性能耐震地盤種別"
        Me.Check性能耐震地盤種別.Size = New System.Drawing.Size(180, 40)
        Me.Check性能耐震地盤種別.TabIndex = 11
        Me.Check性能耐震地盤種別.Text = "耐震計算時　　　　　　　　第１～３種地盤種別の係数を必要壁量に乗算する"
        Me.Check性能耐震地盤種別.UseVisualStyleBackColor = False
        '
        'Group準耐力壁等
        '
        Me.Group準耐力壁等.BackColor = System.Drawing.SystemColors.Control
        Me.Group準耐力壁等.Controls.Add(Me.Button準耐力壁耐力変更)
        Me.Group準耐力壁等.Controls.Add(Me.Button準耐壁環境)
        Me.Group準耐力壁等.Controls.Add(Me.GroupBox43)
        Me.Group準耐力壁等.Controls.Add(Me.GroupBox42)
        Me.Group準耐力壁等.Controls.Add(Me.GroupBox39)
        Me.Group準耐力壁等.Controls.Add(Me.GroupBox36)
        Me.Group準耐力壁等.Controls.Add(Me.GroupBox33)
        Me.Group準耐力壁等.ForeColor = System.Drawing.Color.Black
        Me.Group準耐力壁等.Location = New System.Drawing.Point(10, 265)
        Me.Group準耐力壁等.Name = "Group準耐力壁等"
        Me.Group準耐力壁等.Size = New System.Drawing.Size(787, 350)
        Me.Group準耐力壁等.TabIndex = 3
        Me.Group準耐力壁等.TabStop = False
        Me.Group準耐力壁等.Text = "準耐力壁等"
        '
        'Button準耐力壁耐力変更
        '
        Me.Button準耐力壁耐力変更.Location = New System.Drawing.Point(521, 87)
        Me.Button準耐力壁耐力変更.Name = "Button準耐力壁耐力変更"
        Me.Button準耐力壁耐力変更.Size = New System.Drawing.Size(255, 25)
        Me.Button準耐力壁耐力変更.TabIndex = 13
        Me.Button準耐力壁耐力変更.Text = "高さ変更による既入力準耐力壁等の倍率変更"
        Me.Button準耐力壁耐力変更.UseVisualStyleBackColor = True
        '
        'GroupBox43
        '
        Me.GroupBox43.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox43.Controls.Add(Me.GroupBox45)
        Me.GroupBox43.Controls.Add(Me.GroupBox44)
        Me.GroupBox43.Controls.Add(Me.GroupBox46)
        Me.GroupBox43.ForeColor = System.Drawing.Color.Black
        Me.GroupBox43.Location = New System.Drawing.Point(6, 158)
        Me.GroupBox43.Name = "GroupBox43"
        Me.GroupBox43.Size = New System.Drawing.Size(776, 183)
        Me.GroupBox43.TabIndex = 8
        Me.GroupBox43.TabStop = False
        Me.GroupBox43.Text = "面材倍率"
        '
        'GroupBox45
        '
        Me.GroupBox45.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox45.Controls.Add(Me.Text準５倍率)
        Me.GroupBox45.Controls.Add(Me.Text準５材質)
        Me.GroupBox45.Controls.Add(Me.Text準４材質)
        Me.GroupBox45.Controls.Add(Me.Text準３材質)
        Me.GroupBox45.Controls.Add(Me.Label63)
        Me.GroupBox45.Controls.Add(Me.Label62)
        Me.GroupBox45.Controls.Add(Me.Label61)
        Me.GroupBox45.Controls.Add(Me.Label57)
        Me.GroupBox45.Controls.Add(Me.Label58)
        Me.GroupBox45.Controls.Add(Me.Text準４倍率)
        Me.GroupBox45.Controls.Add(Me.Text準３倍率)
        Me.GroupBox45.ForeColor = System.Drawing.Color.Black
        Me.GroupBox45.Location = New System.Drawing.Point(395, 18)
        Me.GroupBox45.Name = "GroupBox45"
        Me.GroupBox45.Size = New System.Drawing.Size(375, 88)
        Me.GroupBox45.TabIndex = 8
        Me.GroupBox45.TabStop = False
        Me.GroupBox45.Text = "内部"
        '
        'Text準５倍率
        '
        Me.Text準５倍率.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text準５倍率.Location = New System.Drawing.Point(310, 62)
        Me.Text準５倍率.Name = "Text準５倍率"
        Me.Text準５倍率.Size = New System.Drawing.Size(51, 19)
        Me.Text準５倍率.TabIndex = 25
        Me.Text準５倍率.Tag = "63"
        '
        'Text準５材質
        '
        Me.Text準５材質.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text準５材質.Location = New System.Drawing.Point(69, 62)
        Me.Text準５材質.Name = "Text準５材質"
        Me.Text準５材質.Size = New System.Drawing.Size(233, 19)
        Me.Text準５材質.TabIndex = 24
        Me.Text準５材質.Tag = "62"
        '
        'Text準４材質
        '
        Me.Text準４材質.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text準４材質.Location = New System.Drawing.Point(69, 38)
        Me.Text準４材質.Name = "Text準４材質"
        Me.Text準４材質.Size = New System.Drawing.Size(233, 19)
        Me.Text準４材質.TabIndex = 23
        Me.Text準４材質.Tag = "60"
        '
        'Text準３材質
        '
        Me.Text準３材質.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text準３材質.Location = New System.Drawing.Point(69, 14)
        Me.Text準３材質.Name = "Text準３材質"
        Me.Text準３材質.Size = New System.Drawing.Size(233, 19)
        Me.Text準３材質.TabIndex = 22
        Me.Text準３材質.Tag = "58"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.SystemColors.Control
        Me.Label63.Location = New System.Drawing.Point(320, 0)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(29, 12)
        Me.Label63.TabIndex = 21
        Me.Label63.Text = "倍率"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.SystemColors.Control
        Me.Label62.Location = New System.Drawing.Point(162, 0)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(29, 12)
        Me.Label62.TabIndex = 20
        Me.Label62.Text = "材質"
        '
        'Label61
        '
        Me.Label61.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label61.ForeColor = System.Drawing.Color.White
        Me.Label61.Location = New System.Drawing.Point(6, 64)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(50, 15)
        Me.Label61.TabIndex = 17
        Me.Label61.Text = "⑤"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label57
        '
        Me.Label57.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label57.ForeColor = System.Drawing.Color.White
        Me.Label57.Location = New System.Drawing.Point(6, 40)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(50, 15)
        Me.Label57.TabIndex = 16
        Me.Label57.Text = "④"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label58
        '
        Me.Label58.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label58.ForeColor = System.Drawing.Color.White
        Me.Label58.Location = New System.Drawing.Point(6, 15)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(50, 15)
        Me.Label58.TabIndex = 15
        Me.Label58.Text = "③"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Text準４倍率
        '
        Me.Text準４倍率.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text準４倍率.Location = New System.Drawing.Point(310, 38)
        Me.Text準４倍率.Name = "Text準４倍率"
        Me.Text準４倍率.Size = New System.Drawing.Size(51, 19)
        Me.Text準４倍率.TabIndex = 14
        Me.Text準４倍率.Tag = "61"
        '
        'Text準３倍率
        '
        Me.Text準３倍率.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text準３倍率.Location = New System.Drawing.Point(310, 14)
        Me.Text準３倍率.Name = "Text準３倍率"
        Me.Text準３倍率.Size = New System.Drawing.Size(51, 19)
        Me.Text準３倍率.TabIndex = 13
        Me.Text準３倍率.Tag = "59"
        '
        'GroupBox44
        '
        Me.GroupBox44.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox44.Controls.Add(Me.Button準耐力壁説明)
        Me.GroupBox44.Controls.Add(Me.Label準２材質)
        Me.GroupBox44.Controls.Add(Me.Label60)
        Me.GroupBox44.Controls.Add(Me.Label59)
        Me.GroupBox44.Controls.Add(Me.Text準２倍率)
        Me.GroupBox44.Controls.Add(Me.Text準１倍率)
        Me.GroupBox44.Controls.Add(Me.Label55)
        Me.GroupBox44.Controls.Add(Me.Label56)
        Me.GroupBox44.Controls.Add(Me.Text準１材質)
        Me.GroupBox44.ForeColor = System.Drawing.Color.Black
        Me.GroupBox44.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox44.Name = "GroupBox44"
        Me.GroupBox44.Size = New System.Drawing.Size(375, 88)
        Me.GroupBox44.TabIndex = 7
        Me.GroupBox44.TabStop = False
        Me.GroupBox44.Text = "外部"
        '
        'Button準耐力壁説明
        '
        Me.Button準耐力壁説明.Location = New System.Drawing.Point(178, 62)
        Me.Button準耐力壁説明.Name = "Button準耐力壁説明"
        Me.Button準耐力壁説明.Size = New System.Drawing.Size(183, 20)
        Me.Button準耐力壁説明.TabIndex = 22
        Me.Button準耐力壁説明.Text = "準耐力壁等の説明"
        Me.Button準耐力壁説明.UseVisualStyleBackColor = True
        '
        'Label準２材質
        '
        Me.Label準２材質.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label準２材質.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label準２材質.Location = New System.Drawing.Point(69, 38)
        Me.Label準２材質.Name = "Label準２材質"
        Me.Label準２材質.Size = New System.Drawing.Size(233, 19)
        Me.Label準２材質.TabIndex = 21
        Me.Label準２材質.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.SystemColors.Control
        Me.Label60.Location = New System.Drawing.Point(320, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(29, 12)
        Me.Label60.TabIndex = 20
        Me.Label60.Text = "倍率"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.SystemColors.Control
        Me.Label59.Location = New System.Drawing.Point(162, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(29, 12)
        Me.Label59.TabIndex = 19
        Me.Label59.Text = "材質"
        '
        'Text準２倍率
        '
        Me.Text準２倍率.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text準２倍率.Location = New System.Drawing.Point(310, 38)
        Me.Text準２倍率.Name = "Text準２倍率"
        Me.Text準２倍率.Size = New System.Drawing.Size(51, 19)
    End Sub
End Class
