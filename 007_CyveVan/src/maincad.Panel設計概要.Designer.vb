Partial Class maincad
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart9()
        Me.Label306.Size = New System.Drawing.Size(155, 12)
        Me.Label306.TabIndex = 9
        Me.Label306.Text = "例　柱間隔 910mm → 455mm"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Location = New System.Drawing.Point(14, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(107, 12)
        Me.Label16.TabIndex = 8
        Me.Label16.Text = "通常の柱間隔の1/2"
        '
        'Text単位グリッド
        '
        Me.Text単位グリッド.Location = New System.Drawing.Point(138, 16)
        Me.Text単位グリッド.Name = "Text単位グリッド"
        Me.Text単位グリッド.Size = New System.Drawing.Size(49, 19)
        Me.Text単位グリッド.TabIndex = 7
        Me.Text単位グリッド.Tag = "9"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Location = New System.Drawing.Point(190, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(17, 12)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "mm"
        '
        'Panel精算見付面積
        '
        Me.Panel精算見付面積.BackColor = System.Drawing.SystemColors.Control
        Me.Panel精算見付面積.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel精算見付面積.Controls.Add(Me.ButtonＤＸＦ図面削除)
        Me.Panel精算見付面積.Controls.Add(Me.Label3)
        Me.Panel精算見付面積.Controls.Add(Me.Label39)
        Me.Panel精算見付面積.Controls.Add(Me.Label38)
        Me.Panel精算見付面積.Controls.Add(Me.Label37)
        Me.Panel精算見付面積.Controls.Add(Me.Label36)
        Me.Panel精算見付面積.Controls.Add(Me.Label22)
        Me.Panel精算見付面積.Controls.Add(Me.Label21)
        Me.Panel精算見付面積.Controls.Add(Me.Label20)
        Me.Panel精算見付面積.Controls.Add(Me.ButtonＤＸＦ図面)
        Me.Panel精算見付面積.Controls.Add(Me.GroupBox22)
        Me.Panel精算見付面積.Controls.Add(Me.GroupBox21)
        Me.Panel精算見付面積.Controls.Add(Me.ShapeContainer2)
        Me.Panel精算見付面積.Location = New System.Drawing.Point(361, 415)
        Me.Panel精算見付面積.Name = "Panel精算見付面積"
        Me.Panel精算見付面積.Size = New System.Drawing.Size(356, 408)
        Me.Panel精算見付面積.TabIndex = 17
        Me.Panel精算見付面積.Visible = False
        '
        'ButtonＤＸＦ図面削除
        '
        Me.ButtonＤＸＦ図面削除.Location = New System.Drawing.Point(240, 119)
        Me.ButtonＤＸＦ図面削除.Name = "ButtonＤＸＦ図面削除"
        Me.ButtonＤＸＦ図面削除.Size = New System.Drawing.Size(100, 27)
        Me.ButtonＤＸＦ図面削除.TabIndex = 43
        Me.ButtonＤＸＦ図面削除.Text = "ＤＸＦ削除"
        Me.ButtonＤＸＦ図面削除.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(181, 245)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "平面図"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.SystemColors.Control
        Me.Label39.Location = New System.Drawing.Point(23, 368)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(305, 12)
        Me.Label39.TabIndex = 40
        Me.Label39.Text = "Ｙ方向は、グリーン面（上下）どちらか大きな見付面積"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.SystemColors.Control
        Me.Label38.Location = New System.Drawing.Point(23, 351)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(305, 12)
        Me.Label38.TabIndex = 39
        Me.Label38.Text = "Ｘ方向は、オレンジ面（左右）どちらか大きな見付面積"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.SystemColors.Control
        Me.Label37.Location = New System.Drawing.Point(161, 315)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(89, 12)
        Me.Label37.TabIndex = 38
        Me.Label37.Text = "（グリーン面）"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.SystemColors.Control
        Me.Label36.Location = New System.Drawing.Point(20, 254)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(89, 12)
        Me.Label36.TabIndex = 37
        Me.Label36.Text = "（オレンジ面）"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Location = New System.Drawing.Point(145, 298)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(113, 12)
        Me.Label22.TabIndex = 36
        Me.Label22.Text = "Ｙ方向筋かい用面積"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Location = New System.Drawing.Point(11, 237)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(113, 12)
        Me.Label21.TabIndex = 35
        Me.Label21.Text = "Ｘ方向筋かい用面積"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Location = New System.Drawing.Point(109, 169)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(149, 12)
        Me.Label20.TabIndex = 34
        Me.Label20.Text = "立面図等で見付面積を確認"
        '
        'ButtonＤＸＦ図面
        '
        Me.ButtonＤＸＦ図面.Location = New System.Drawing.Point(30, 119)
        Me.ButtonＤＸＦ図面.Name = "ButtonＤＸＦ図面"
        Me.ButtonＤＸＦ図面.Size = New System.Drawing.Size(207, 27)
        Me.ButtonＤＸＦ図面.TabIndex = 33
        Me.ButtonＤＸＦ図面.Text = "ＤＸＦ図面 読込"
        Me.ButtonＤＸＦ図面.UseVisualStyleBackColor = True
        '
        'GroupBox22
        '
        Me.GroupBox22.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox22.Controls.Add(Me.Text筋かい面Ｙ１)
        Me.GroupBox22.Controls.Add(Me.Text筋かい面Ｙ２)
        Me.GroupBox22.Controls.Add(Me.Text筋かい面Ｙ３)
        Me.GroupBox22.Controls.Add(Me.Label筋かい面Ｙ３)
        Me.GroupBox22.Controls.Add(Me.Label筋かい面Ｙ２)
        Me.GroupBox22.Controls.Add(Me.Label筋かい面Ｙ１)
        Me.GroupBox22.ForeColor = System.Drawing.Color.Black
        Me.GroupBox22.Location = New System.Drawing.Point(185, 10)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(147, 86)
        Me.GroupBox22.TabIndex = 32
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "Ｙ方向筋かい用面積 m2"
        '
        'Text筋かい面Ｙ１
        '
        Me.Text筋かい面Ｙ１.Location = New System.Drawing.Point(56, 59)
        Me.Text筋かい面Ｙ１.Name = "Text筋かい面Ｙ１"
        Me.Text筋かい面Ｙ１.Size = New System.Drawing.Size(62, 19)
        Me.Text筋かい面Ｙ１.TabIndex = 24
        Me.Text筋かい面Ｙ１.Tag = "34"
        '
        'Text筋かい面Ｙ２
        '
        Me.Text筋かい面Ｙ２.Location = New System.Drawing.Point(56, 37)
        Me.Text筋かい面Ｙ２.Name = "Text筋かい面Ｙ２"
        Me.Text筋かい面Ｙ２.Size = New System.Drawing.Size(62, 19)
        Me.Text筋かい面Ｙ２.TabIndex = 23
        Me.Text筋かい面Ｙ２.Tag = "35"
        '
        'Text筋かい面Ｙ３
        '
        Me.Text筋かい面Ｙ３.Location = New System.Drawing.Point(56, 15)
        Me.Text筋かい面Ｙ３.Name = "Text筋かい面Ｙ３"
        Me.Text筋かい面Ｙ３.Size = New System.Drawing.Size(62, 19)
        Me.Text筋かい面Ｙ３.TabIndex = 22
        Me.Text筋かい面Ｙ３.Tag = "36"
        '
        'Label筋かい面Ｙ３
        '
        Me.Label筋かい面Ｙ３.AutoSize = True
        Me.Label筋かい面Ｙ３.BackColor = System.Drawing.SystemColors.Control
        Me.Label筋かい面Ｙ３.Location = New System.Drawing.Point(16, 18)
        Me.Label筋かい面Ｙ３.Name = "Label筋かい面Ｙ３"
        Me.Label筋かい面Ｙ３.Size = New System.Drawing.Size(29, 12)
        Me.Label筋かい面Ｙ３.TabIndex = 8
        Me.Label筋かい面Ｙ３.Text = "３階"
        '
        'Label筋かい面Ｙ２
        '
        Me.Label筋かい面Ｙ２.AutoSize = True
        Me.Label筋かい面Ｙ２.BackColor = System.Drawing.SystemColors.Control
        Me.Label筋かい面Ｙ２.Location = New System.Drawing.Point(16, 40)
        Me.Label筋かい面Ｙ２.Name = "Label筋かい面Ｙ２"
        Me.Label筋かい面Ｙ２.Size = New System.Drawing.Size(29, 12)
        Me.Label筋かい面Ｙ２.TabIndex = 7
        Me.Label筋かい面Ｙ２.Text = "２階"
        '
        'Label筋かい面Ｙ１
        '
        Me.Label筋かい面Ｙ１.AutoSize = True
        Me.Label筋かい面Ｙ１.BackColor = System.Drawing.SystemColors.Control
        Me.Label筋かい面Ｙ１.Location = New System.Drawing.Point(16, 62)
        Me.Label筋かい面Ｙ１.Name = "Label筋かい面Ｙ１"
        Me.Label筋かい面Ｙ１.Size = New System.Drawing.Size(29, 12)
        Me.Label筋かい面Ｙ１.TabIndex = 6
        Me.Label筋かい面Ｙ１.Text = "１階"
        '
        'GroupBox21
        '
        Me.GroupBox21.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox21.Controls.Add(Me.Text筋かい面Ｘ１)
        Me.GroupBox21.Controls.Add(Me.Text筋かい面Ｘ２)
        Me.GroupBox21.Controls.Add(Me.Text筋かい面Ｘ３)
        Me.GroupBox21.Controls.Add(Me.Label筋かい面Ｘ３)
        Me.GroupBox21.Controls.Add(Me.Label筋かい面Ｘ２)
        Me.GroupBox21.Controls.Add(Me.Label筋かい面Ｘ１)
        Me.GroupBox21.ForeColor = System.Drawing.Color.Black
        Me.GroupBox21.Location = New System.Drawing.Point(25, 10)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(147, 86)
        Me.GroupBox21.TabIndex = 31
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Ｘ方向筋かい用面積 m2"
        '
        'Text筋かい面Ｘ１
        '
        Me.Text筋かい面Ｘ１.Location = New System.Drawing.Point(56, 59)
        Me.Text筋かい面Ｘ１.Name = "Text筋かい面Ｘ１"
        Me.Text筋かい面Ｘ１.Size = New System.Drawing.Size(62, 19)
        Me.Text筋かい面Ｘ１.TabIndex = 23
        Me.Text筋かい面Ｘ１.Tag = "31"
        '
        'Text筋かい面Ｘ２
        '
        Me.Text筋かい面Ｘ２.Location = New System.Drawing.Point(56, 37)
        Me.Text筋かい面Ｘ２.Name = "Text筋かい面Ｘ２"
        Me.Text筋かい面Ｘ２.Size = New System.Drawing.Size(62, 19)
        Me.Text筋かい面Ｘ２.TabIndex = 22
        Me.Text筋かい面Ｘ２.Tag = "32"
        '
        'Text筋かい面Ｘ３
        '
        Me.Text筋かい面Ｘ３.Location = New System.Drawing.Point(56, 15)
        Me.Text筋かい面Ｘ３.Name = "Text筋かい面Ｘ３"
        Me.Text筋かい面Ｘ３.Size = New System.Drawing.Size(62, 19)
        Me.Text筋かい面Ｘ３.TabIndex = 21
        Me.Text筋かい面Ｘ３.Tag = "33"
        '
        'Label筋かい面Ｘ３
        '
        Me.Label筋かい面Ｘ３.AutoSize = True
        Me.Label筋かい面Ｘ３.BackColor = System.Drawing.SystemColors.Control
        Me.Label筋かい面Ｘ３.Location = New System.Drawing.Point(16, 18)
        Me.Label筋かい面Ｘ３.Name = "Label筋かい面Ｘ３"
        Me.Label筋かい面Ｘ３.Size = New System.Drawing.Size(29, 12)
        Me.Label筋かい面Ｘ３.TabIndex = 8
        Me.Label筋かい面Ｘ３.Text = "３階"
        '
        'Label筋かい面Ｘ２
        '
        Me.Label筋かい面Ｘ２.AutoSize = True
        Me.Label筋かい面Ｘ２.BackColor = System.Drawing.SystemColors.Control
        Me.Label筋かい面Ｘ２.Location = New System.Drawing.Point(16, 40)
        Me.Label筋かい面Ｘ２.Name = "Label筋かい面Ｘ２"
        Me.Label筋かい面Ｘ２.Size = New System.Drawing.Size(29, 12)
        Me.Label筋かい面Ｘ２.TabIndex = 7
        Me.Label筋かい面Ｘ２.Text = "２階"
        '
        'Label筋かい面Ｘ１
        '
        Me.Label筋かい面Ｘ１.AutoSize = True
        Me.Label筋かい面Ｘ１.BackColor = System.Drawing.SystemColors.Control
        Me.Label筋かい面Ｘ１.Location = New System.Drawing.Point(16, 62)
        Me.Label筋かい面Ｘ１.Name = "Label筋かい面Ｘ１"
        Me.Label筋かい面Ｘ１.Size = New System.Drawing.Size(29, 12)
        Me.Label筋かい面Ｘ１.TabIndex = 6
        Me.Label筋かい面Ｘ１.Text = "１階"
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2, Me.LineShape1, Me.RectangleShape8, Me.RectangleShape7, Me.RectangleShape6, Me.RectangleShape5, Me.RectangleShape4, Me.RectangleShape3, Me.RectangleShape2, Me.RectangleShape1})
        Me.ShapeContainer2.Size = New System.Drawing.Size(352, 404)
        Me.ShapeContainer2.TabIndex = 41
        Me.ShapeContainer2.TabStop = False
        '
        'LineShape2
        '
        Me.LineShape2.BorderColor = System.Drawing.Color.Green
        Me.LineShape2.BorderWidth = 4
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 128
        Me.LineShape2.X2 = 270
        Me.LineShape2.Y1 = 288
        Me.LineShape2.Y2 = 288
        '
        'LineShape1
        '
        Me.LineShape1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LineShape1.BorderWidth = 4
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 129
        Me.LineShape1.X2 = 130
        Me.LineShape1.Y1 = 203
        Me.LineShape1.Y2 = 287
        '
        'RectangleShape8
        '
        Me.RectangleShape8.BackColor = System.Drawing.Color.White
        Me.RectangleShape8.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.RectangleShape8.BorderColor = System.Drawing.Color.Blue
        Me.RectangleShape8.Location = New System.Drawing.Point(215, 233)
        Me.RectangleShape8.Name = "RectangleShape8"
        Me.RectangleShape8.Size = New System.Drawing.Size(55, 55)
        '
        'RectangleShape7
        '
        Me.RectangleShape7.BackColor = System.Drawing.Color.White
        Me.RectangleShape7.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.RectangleShape7.BorderColor = System.Drawing.Color.Blue
        Me.RectangleShape7.Location = New System.Drawing.Point(196, 233)
        Me.RectangleShape7.Name = "RectangleShape7"
        Me.RectangleShape7.Size = New System.Drawing.Size(19, 41)
        '
        'RectangleShape6
        '
        Me.RectangleShape6.BackColor = System.Drawing.Color.White
        Me.RectangleShape6.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.RectangleShape6.BorderColor = System.Drawing.Color.Blue
        Me.RectangleShape6.Location = New System.Drawing.Point(196, 273)
        Me.RectangleShape6.Name = "RectangleShape6"
        Me.RectangleShape6.Size = New System.Drawing.Size(19, 15)
        '
        'RectangleShape5
        '
        Me.RectangleShape5.BackColor = System.Drawing.Color.White
        Me.RectangleShape5.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.RectangleShape5.BorderColor = System.Drawing.Color.Blue
        Me.RectangleShape5.Location = New System.Drawing.Point(130, 233)
        Me.RectangleShape5.Name = "RectangleShape5"
        Me.RectangleShape5.Size = New System.Drawing.Size(66, 55)
        '
        'RectangleShape4
        '
        Me.RectangleShape4.BackColor = System.Drawing.Color.White
        Me.RectangleShape4.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.RectangleShape4.BorderColor = System.Drawing.Color.Blue
        Me.RectangleShape4.Location = New System.Drawing.Point(225, 204)
        Me.RectangleShape4.Name = "RectangleShape4"
        Me.RectangleShape4.Size = New System.Drawing.Size(45, 29)
        '
        'RectangleShape3
        '
        Me.RectangleShape3.BackColor = System.Drawing.Color.White
        Me.RectangleShape3.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.RectangleShape3.BorderColor = System.Drawing.Color.Blue
        Me.RectangleShape3.Location = New System.Drawing.Point(196, 204)
        Me.RectangleShape3.Name = "RectangleShape3"
        Me.RectangleShape3.Size = New System.Drawing.Size(29, 29)
        '
        'RectangleShape2
        '
        Me.RectangleShape2.BackColor = System.Drawing.Color.White
        Me.RectangleShape2.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.RectangleShape2.BorderColor = System.Drawing.Color.Blue
        Me.RectangleShape2.Location = New System.Drawing.Point(177, 204)
        Me.RectangleShape2.Name = "RectangleShape2"
        Me.RectangleShape2.Size = New System.Drawing.Size(19, 29)
        '
        'RectangleShape1
        '
        Me.RectangleShape1.BackColor = System.Drawing.Color.White
        Me.RectangleShape1.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.RectangleShape1.BorderColor = System.Drawing.Color.Blue
        Me.RectangleShape1.Location = New System.Drawing.Point(130, 204)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(47, 29)
        '
        'GroupBox17
        '
        Me.GroupBox17.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox17.Controls.Add(Me.Check枠組壁工法)
        Me.GroupBox17.ForeColor = System.Drawing.Color.Black
        Me.GroupBox17.Location = New System.Drawing.Point(245, 368)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(190, 41)
        Me.GroupBox17.TabIndex = 15
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "構造概要"
        '
        'GroupBox16
        '
        Me.GroupBox16.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox16.Controls.Add(Me.Radio偏心１５)
        Me.GroupBox16.Controls.Add(Me.Radio偏心３０)
        Me.GroupBox16.ForeColor = System.Drawing.Color.Black
        Me.GroupBox16.Location = New System.Drawing.Point(245, 321)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(190, 41)
        Me.GroupBox16.TabIndex = 14
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "許容偏心率"
        '
        'Radio偏心１５
        '
        Me.Radio偏心１５.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio偏心１５.Location = New System.Drawing.Point(103, 15)
        Me.Radio偏心１５.Name = "Radio偏心１５"
        Me.Radio偏心１５.Size = New System.Drawing.Size(49, 20)
        Me.Radio偏心１５.TabIndex = 4
        Me.Radio偏心１５.TabStop = True
        Me.Radio偏心１５.Text = "0.15"
        Me.Radio偏心１５.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio偏心１５.UseVisualStyleBackColor = True
        '
        'Radio偏心３０
        '
        Me.Radio偏心３０.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio偏心３０.Location = New System.Drawing.Point(48, 15)
        Me.Radio偏心３０.Name = "Radio偏心３０"
        Me.Radio偏心３０.Size = New System.Drawing.Size(49, 20)
        Me.Radio偏心３０.TabIndex = 3
        Me.Radio偏心３０.TabStop = True
        Me.Radio偏心３０.Text = "0.30"
        Me.Radio偏心３０.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio偏心３０.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox15.Controls.Add(Me.Check９００未満算定)
        Me.GroupBox15.ForeColor = System.Drawing.Color.Black
        Me.GroupBox15.Location = New System.Drawing.Point(10, 321)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(232, 41)
        Me.GroupBox15.TabIndex = 13
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "長さ600mm以上900mm未満の壁考慮"
        '
        'Check９００未満算定
        '
        Me.Check９００未満算定.AutoSize = True
        Me.Check９００未満算定.Location = New System.Drawing.Point(15, 18)
        Me.Check９００未満算定.Name = "Check９００未満算定"
        Me.Check９００未満算定.Size = New System.Drawing.Size(216, 16)
        Me.Check９００未満算定.TabIndex = 6
        Me.Check９００未満算定.Text = "面材の場合、耐力壁として算定する"
        Me.Check９００未満算定.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox14.Controls.Add(Me.Check小屋裏利用)
        Me.GroupBox14.Controls.Add(Me.Radio３階建)
        Me.GroupBox14.Controls.Add(Me.Radio２階建)
        Me.GroupBox14.Controls.Add(Me.Radio平家建)
        Me.GroupBox14.ForeColor = System.Drawing.Color.Black
        Me.GroupBox14.Location = New System.Drawing.Point(10, 274)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(425, 41)
        Me.GroupBox14.TabIndex = 12
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "階数"
        '
        'Check小屋裏利用
        '
        Me.Check小屋裏利用.AutoSize = True
        Me.Check小屋裏利用.Enabled = False
        Me.Check小屋裏利用.Location = New System.Drawing.Point(244, 18)
        Me.Check小屋裏利用.Name = "Check小屋裏利用"
        Me.Check小屋裏利用.Size = New System.Drawing.Size(180, 16)
        Me.Check小屋裏利用.TabIndex = 5
        Me.Check小屋裏利用.Text = "小屋裏利用３階建（２階建）"
        Me.Check小屋裏利用.UseVisualStyleBackColor = True
        '
        'Radio３階建
        '
        Me.Radio３階建.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio３階建.Location = New System.Drawing.Point(165, 15)
        Me.Radio３階建.Name = "Radio３階建"
        Me.Radio３階建.Size = New System.Drawing.Size(63, 20)
        Me.Radio３階建.TabIndex = 4
        Me.Radio３階建.TabStop = True
        Me.Radio３階建.Text = "３階建"
        Me.Radio３階建.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio３階建.UseVisualStyleBackColor = True
        '
        'Radio２階建
        '
        Me.Radio２階建.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio２階建.Location = New System.Drawing.Point(96, 15)
        Me.Radio２階建.Name = "Radio２階建"
        Me.Radio２階建.Size = New System.Drawing.Size(63, 20)
        Me.Radio２階建.TabIndex = 3
        Me.Radio２階建.TabStop = True
        Me.Radio２階建.Text = "２階建"
        Me.Radio２階建.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio２階建.UseVisualStyleBackColor = True
        '
        'Radio平家建
        '
        Me.Radio平家建.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio平家建.Location = New System.Drawing.Point(27, 15)
        Me.Radio平家建.Name = "Radio平家建"
        Me.Radio平家建.Size = New System.Drawing.Size(63, 20)
        Me.Radio平家建.TabIndex = 2
        Me.Radio平家建.TabStop = True
        Me.Radio平家建.Text = "平家建"
        Me.Radio平家建.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio平家建.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox13.Controls.Add(Me.Label最深積雪)
        Me.GroupBox13.Controls.Add(Me.Radio多雪区域建物)
        Me.GroupBox13.Controls.Add(Me.Radio重い屋根建物)
        Me.GroupBox13.Controls.Add(Me.Radio軽い屋根建物)
        Me.GroupBox13.ForeColor = System.Drawing.Color.Black
        Me.GroupBox13.Location = New System.Drawing.Point(10, 185)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(425, 83)
        Me.GroupBox13.TabIndex = 11
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "屋根種類"
        '
        'Label最深積雪
        '
        Me.Label最深積雪.BackColor = System.Drawing.Color.White
        Me.Label最深積雪.Location = New System.Drawing.Point(300, 60)
        Me.Label最深積雪.Name = "Label最深積雪"
        Me.Label最深積雪.Size = New System.Drawing.Size(48, 14)
        Me.Label最深積雪.TabIndex = 5
        Me.Label最深積雪.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label最深積雪.Visible = False
        '
        'Radio多雪区域建物
        '
        Me.Radio多雪区域建物.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio多雪区域建物.Location = New System.Drawing.Point(68, 57)
        Me.Radio多雪区域建物.Name = "Radio多雪区域建物"
        Me.Radio多雪区域建物.Size = New System.Drawing.Size(229, 20)
        Me.Radio多雪区域建物.TabIndex = 4
        Me.Radio多雪区域建物.TabStop = True
        Me.Radio多雪区域建物.Text = "最深積雪≧１ｍの多雪区域内建物"
        Me.Radio多雪区域建物.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio多雪区域建物.UseVisualStyleBackColor = True
        '
        'Radio重い屋根建物
        '
        Me.Radio重い屋根建物.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio重い屋根建物.Location = New System.Drawing.Point(68, 34)
        Me.Radio重い屋根建物.Name = "Radio重い屋根建物"
        Me.Radio重い屋根建物.Size = New System.Drawing.Size(229, 20)
        Me.Radio重い屋根建物.TabIndex = 3
        Me.Radio重い屋根建物.TabStop = True
        Me.Radio重い屋根建物.Text = "土蔵造又は瓦葺等の重い屋根"
        Me.Radio重い屋根建物.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio重い屋根建物.UseVisualStyleBackColor = True
        '
        'Radio軽い屋根建物
        '
        Me.Radio軽い屋根建物.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio軽い屋根建物.Location = New System.Drawing.Point(68, 11)
        Me.Radio軽い屋根建物.Name = "Radio軽い屋根建物"
        Me.Radio軽い屋根建物.Size = New System.Drawing.Size(229, 20)
        Me.Radio軽い屋根建物.TabIndex = 2
        Me.Radio軽い屋根建物.TabStop = True
        Me.Radio軽い屋根建物.Text = "金属板・スレート葺などの軽い屋根"
        Me.Radio軽い屋根建物.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio軽い屋根建物.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox12.Controls.Add(Me.List風圧)
        Me.GroupBox12.ForeColor = System.Drawing.Color.Black
        Me.GroupBox12.Location = New System.Drawing.Point(350, 96)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(85, 83)
        Me.GroupBox12.TabIndex = 10
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "風圧　cm/m2"
        '
        'List風圧
        '
        Me.List風圧.FormattingEnabled = True
        Me.List風圧.Items.AddRange(New Object() {"50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "70", "71", "72", "73", "74", "75"})
        Me.List風圧.ItemHeight = 12
        Me.List風圧.Location = New System.Drawing.Point(11, 12)
        Me.List風圧.Name = "List風圧"
        Me.List風圧.Size = New System.Drawing.Size(61, 64)
        Me.List風圧.TabIndex = 0
        '
        'GroupBox11
        '
        Me.GroupBox11.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox11.Controls.Add(Me.Label地壁係１階)
        Me.GroupBox11.Controls.Add(Me.Label地壁係２階)
        Me.GroupBox11.Controls.Add(Me.Label地壁係３階)
        Me.GroupBox11.Controls.Add(Me.Label地震１階)
        Me.GroupBox11.Controls.Add(Me.Label地震２階)
        Me.GroupBox11.Controls.Add(Me.Label地震３階)
        Me.GroupBox11.ForeColor = System.Drawing.Color.Black
        Me.GroupBox11.Location = New System.Drawing.Point(244, 96)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(103, 83)
        Me.GroupBox11.TabIndex = 9
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "地震時壁量係数"
        '
        'Label地壁係１階
        '
        Me.Label地壁係１階.AutoSize = True
        Me.Label地壁係１階.BackColor = System.Drawing.SystemColors.Control
        Me.Label地壁係１階.Location = New System.Drawing.Point(6, 60)
        Me.Label地壁係１階.Name = "Label地壁係１階"
        Me.Label地壁係１階.Size = New System.Drawing.Size(29, 12)
        Me.Label地壁係１階.TabIndex = 5
        Me.Label地壁係１階.Text = "１階"
        '
        'Label地壁係２階
        '
        Me.Label地壁係２階.AutoSize = True
        Me.Label地壁係２階.BackColor = System.Drawing.SystemColors.Control
        Me.Label地壁係２階.Location = New System.Drawing.Point(6, 42)
        Me.Label地壁係２階.Name = "Label地壁係２階"
        Me.Label地壁係２階.Size = New System.Drawing.Size(29, 12)
        Me.Label地壁係２階.TabIndex = 4
        Me.Label地壁係２階.Text = "２階"
        '
        'Label地壁係３階
        '
        Me.Label地壁係３階.AutoSize = True
        Me.Label地壁係３階.BackColor = System.Drawing.SystemColors.Control
        Me.Label地壁係３階.Location = New System.Drawing.Point(6, 23)
        Me.Label地壁係３階.Name = "Label地壁係３階"
        Me.Label地壁係３階.Size = New System.Drawing.Size(29, 12)
        Me.Label地壁係３階.TabIndex = 3
        Me.Label地壁係３階.Text = "３階"
        '
        'Label地震１階
        '
        Me.Label地震１階.BackColor = System.Drawing.Color.White
        Me.Label地震１階.Location = New System.Drawing.Point(38, 60)
        Me.Label地震１階.Name = "Label地震１階"
        Me.Label地震１階.Size = New System.Drawing.Size(57, 14)
        Me.Label地震１階.TabIndex = 2
        Me.Label地震１階.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label地震２階
        '
        Me.Label地震２階.BackColor = System.Drawing.Color.White
        Me.Label地震２階.Location = New System.Drawing.Point(38, 41)
        Me.Label地震２階.Name = "Label地震２階"
        Me.Label地震２階.Size = New System.Drawing.Size(57, 14)
        Me.Label地震２階.TabIndex = 1
        Me.Label地震２階.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label地震３階
        '
        Me.Label地震３階.BackColor = System.Drawing.Color.White
        Me.Label地震３階.Location = New System.Drawing.Point(38, 23)
        Me.Label地震３階.Name = "Label地震３階"
        Me.Label地震３階.Size = New System.Drawing.Size(57, 14)
        Me.Label地震３階.TabIndex = 0
        Me.Label地震３階.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox8.Controls.Add(Me.Text３種地盤)
        Me.GroupBox8.Controls.Add(Me.Text２種地盤)
        Me.GroupBox8.Controls.Add(Me.Text１種地盤)
        Me.GroupBox8.Controls.Add(Me.Radio３種地盤)
        Me.GroupBox8.Controls.Add(Me.Radio２種地盤)
        Me.GroupBox8.Controls.Add(Me.Radio１種地盤)
        Me.GroupBox8.ForeColor = System.Drawing.Color.Black
        Me.GroupBox8.Location = New System.Drawing.Point(10, 96)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(136, 83)
        Me.GroupBox8.TabIndex = 6
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "地盤種別　係数"
        '
        'Text３種地盤
        '
        Me.Text３種地盤.Location = New System.Drawing.Point(88, 57)
        Me.Text３種地盤.Name = "Text３種地盤"
        Me.Text３種地盤.Size = New System.Drawing.Size(42, 19)
        Me.Text３種地盤.TabIndex = 6
        Me.Text３種地盤.Tag = "6"
        '
        'Text２種地盤
        '
        Me.Text２種地盤.Location = New System.Drawing.Point(88, 36)
        Me.Text２種地盤.Name = "Text２種地盤"
        Me.Text２種地盤.Size = New System.Drawing.Size(42, 19)
        Me.Text２種地盤.TabIndex = 5
        Me.Text２種地盤.Tag = "5"
        '
        'Text１種地盤
        '
        Me.Text１種地盤.BackColor = System.Drawing.SystemColors.Window
        Me.Text１種地盤.Location = New System.Drawing.Point(88, 15)
        Me.Text１種地盤.Name = "Text１種地盤"
        Me.Text１種地盤.Size = New System.Drawing.Size(42, 19)
        Me.Text１種地盤.TabIndex = 4
        Me.Text１種地盤.Tag = "4"
        '
        'Radio３種地盤
        '
        Me.Radio３種地盤.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio３種地盤.Location = New System.Drawing.Point(8, 57)
        Me.Radio３種地盤.Name = "Radio３種地盤"
        Me.Radio３種地盤.Size = New System.Drawing.Size(77, 20)
        Me.Radio３種地盤.TabIndex = 3
        Me.Radio３種地盤.TabStop = True
        Me.Radio３種地盤.Text = "第３種地盤"
        Me.Radio３種地盤.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio３種地盤.UseVisualStyleBackColor = True
        '
        'Radio２種地盤
        '
        Me.Radio２種地盤.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio２種地盤.Location = New System.Drawing.Point(8, 36)
        Me.Radio２種地盤.Name = "Radio２種地盤"
        Me.Radio２種地盤.Size = New System.Drawing.Size(77, 20)
        Me.Radio２種地盤.TabIndex = 2
        Me.Radio２種地盤.TabStop = True
        Me.Radio２種地盤.Text = "第２種地盤"
        Me.Radio２種地盤.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio２種地盤.UseVisualStyleBackColor = True
        '
        'Radio１種地盤
        '
        Me.Radio１種地盤.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio１種地盤.Location = New System.Drawing.Point(8, 15)
        Me.Radio１種地盤.Name = "Radio１種地盤"
        Me.Radio１種地盤.Size = New System.Drawing.Size(77, 20)
        Me.Radio１種地盤.TabIndex = 1
        Me.Radio１種地盤.TabStop = True
        Me.Radio１種地盤.Text = "第１種地盤"
        Me.Radio１種地盤.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio１種地盤.UseVisualStyleBackColor = True
        '
        'Panel簡易見付面積
        '
        Me.Panel簡易見付面積.BackColor = System.Drawing.SystemColors.Control
        Me.Panel簡易見付面積.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel簡易見付面積.Controls.Add(Me.Button各高さ設定)
        Me.Panel簡易見付面積.Controls.Add(Me.Label32)
        Me.Panel簡易見付面積.Controls.Add(Me.Label31)
        Me.Panel簡易見付面積.Controls.Add(Me.Label30)
        Me.Panel簡易見付面積.Controls.Add(Me.Label29)
        Me.Panel簡易見付面積.Controls.Add(Me.GroupBox20)
        Me.Panel簡易見付面積.Controls.Add(Me.GroupBox19)
        Me.Panel簡易見付面積.Controls.Add(Me.Label201)
        Me.Panel簡易見付面積.Controls.Add(Me.Label301)
        Me.Panel簡易見付面積.Controls.Add(Me.Label202)
        Me.Panel簡易見付面積.Controls.Add(Me.Label302)
        Me.Panel簡易見付面積.Controls.Add(Me.Label103)
        Me.Panel簡易見付面積.Controls.Add(Me.Label102)
        Me.Panel簡易見付面積.Controls.Add(Me.Text100)
        Me.Panel簡易見付面積.Controls.Add(Me.Text200)
        Me.Panel簡易見付面積.Controls.Add(Me.Text300)
        Me.Panel簡易見付面積.Controls.Add(Me.Text303)
        Me.Panel簡易見付面積.Controls.Add(Me.Text203)
        Me.Panel簡易見付面積.Controls.Add(Me.Text103)
        Me.Panel簡易見付面積.Controls.Add(Me.Text302)
        Me.Panel簡易見付面積.Controls.Add(Me.Text301)
        Me.Panel簡易見付面積.Controls.Add(Me.Text201)
        Me.Panel簡易見付面積.Controls.Add(Me.Text202)
        Me.Panel簡易見付面積.Controls.Add(Me.Text102)
        Me.Panel簡易見付面積.Controls.Add(Me.Label101)
        Me.Panel簡易見付面積.Controls.Add(Me.Text101)
        Me.Panel簡易見付面積.Controls.Add(Me.Label303)
        Me.Panel簡易見付面積.Controls.Add(Me.Label203)
        Me.Panel簡易見付面積.Controls.Add(Me.Label104)
        Me.Panel簡易見付面積.Controls.Add(Me.ShapeContainer1)
        Me.Panel簡易見付面積.Location = New System.Drawing.Point(440, 50)
        Me.Panel簡易見付面積.Name = "Panel簡易見付面積"
        Me.Panel簡易見付面積.Size = New System.Drawing.Size(356, 408)
        Me.Panel簡易見付面積.TabIndex = 5
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.SystemColors.Control
        Me.Label32.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label32.Location = New System.Drawing.Point(10, 377)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(205, 12)
        Me.Label32.TabIndex = 35
        Me.Label32.Text = "３．軒の出は、左右それぞれの合計を入力"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label31.Location = New System.Drawing.Point(10, 363)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(243, 12)
        Me.Label31.TabIndex = 34
        Me.Label31.Text = "２．屋根形状は、両方向四角形の屋根として計算"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label30.Location = New System.Drawing.Point(10, 349)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(251, 12)
        Me.Label30.TabIndex = 33
        Me.Label30.Text = "１．書類を提出する時は、精算面積入力を使用する"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label29.Location = New System.Drawing.Point(10, 336)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(29, 12)
        Me.Label29.TabIndex = 32
        Me.Label29.Text = "注意"
        '
        'GroupBox20
        '
        Me.GroupBox20.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox20.Controls.Add(Me.Label簡易３階Ｙ)
        Me.GroupBox20.Controls.Add(Me.Label簡易２階Ｙ)
        Me.GroupBox20.Controls.Add(Me.Label簡易１階Ｙ)
        Me.GroupBox20.Controls.Add(Me.Label簡易１階Ｙ面積)
        Me.GroupBox20.Controls.Add(Me.Label簡易２階Ｙ面積)
        Me.GroupBox20.Controls.Add(Me.Label簡易３階Ｙ面積)
        Me.GroupBox20.ForeColor = System.Drawing.Color.Black
        Me.GroupBox20.Location = New System.Drawing.Point(183, 268)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(125, 65)
        Me.GroupBox20.TabIndex = 31
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Ｙ方向見付面積 m2"
        Me.GroupBox20.Visible = False
        '
        'Label簡易３階Ｙ
        '
        Me.Label簡易３階Ｙ.AutoSize = True
        Me.Label簡易３階Ｙ.BackColor = System.Drawing.SystemColors.Control
        Me.Label簡易３階Ｙ.Location = New System.Drawing.Point(16, 15)
        Me.Label簡易３階Ｙ.Name = "Label簡易３階Ｙ"
        Me.Label簡易３階Ｙ.Size = New System.Drawing.Size(29, 12)
        Me.Label簡易３階Ｙ.TabIndex = 8
        Me.Label簡易３階Ｙ.Text = "３階"
        '
        'Label簡易２階Ｙ
        '
        Me.Label簡易２階Ｙ.AutoSize = True
        Me.Label簡易２階Ｙ.BackColor = System.Drawing.SystemColors.Control
        Me.Label簡易２階Ｙ.Location = New System.Drawing.Point(16, 31)
        Me.Label簡易２階Ｙ.Name = "Label簡易２階Ｙ"
        Me.Label簡易２階Ｙ.Size = New System.Drawing.Size(29, 12)
        Me.Label簡易２階Ｙ.TabIndex = 7
        Me.Label簡易２階Ｙ.Text = "２階"
        '
        'Label簡易１階Ｙ
        '
        Me.Label簡易１階Ｙ.AutoSize = True
        Me.Label簡易１階Ｙ.BackColor = System.Drawing.SystemColors.Control
        Me.Label簡易１階Ｙ.Location = New System.Drawing.Point(16, 46)
        Me.Label簡易１階Ｙ.Name = "Label簡易１階Ｙ"
        Me.Label簡易１階Ｙ.Size = New System.Drawing.Size(29, 12)
        Me.Label簡易１階Ｙ.TabIndex = 6
        Me.Label簡易１階Ｙ.Text = "１階"
        '
        'Label簡易１階Ｙ面積
        '
        Me.Label簡易１階Ｙ面積.BackColor = System.Drawing.Color.White
        Me.Label簡易１階Ｙ面積.Location = New System.Drawing.Point(50, 46)
        Me.Label簡易１階Ｙ面積.Name = "Label簡易１階Ｙ面積"
        Me.Label簡易１階Ｙ面積.Size = New System.Drawing.Size(57, 14)
        Me.Label簡易１階Ｙ面積.TabIndex = 5
        Me.Label簡易１階Ｙ面積.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label簡易２階Ｙ面積
        '
        Me.Label簡易２階Ｙ面積.BackColor = System.Drawing.Color.White
        Me.Label簡易２階Ｙ面積.Location = New System.Drawing.Point(50, 30)
        Me.Label簡易２階Ｙ面積.Name = "Label簡易２階Ｙ面積"
        Me.Label簡易２階Ｙ面積.Size = New System.Drawing.Size(57, 14)
        Me.Label簡易２階Ｙ面積.TabIndex = 4
        Me.Label簡易２階Ｙ面積.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label簡易３階Ｙ面積
        '
        Me.Label簡易３階Ｙ面積.BackColor = System.Drawing.Color.White
        Me.Label簡易３階Ｙ面積.Location = New System.Drawing.Point(50, 14)
        Me.Label簡易３階Ｙ面積.Name = "Label簡易３階Ｙ面積"
        Me.Label簡易３階Ｙ面積.Size = New System.Drawing.Size(57, 14)
        Me.Label簡易３階Ｙ面積.TabIndex = 3
        Me.Label簡易３階Ｙ面積.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox19
        '
        Me.GroupBox19.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox19.Controls.Add(Me.Label簡易３階Ｘ)
        Me.GroupBox19.Controls.Add(Me.Label簡易２階Ｘ)
        Me.GroupBox19.Controls.Add(Me.Label簡易１階Ｘ)
        Me.GroupBox19.Controls.Add(Me.Label簡易１階Ｘ面積)
        Me.GroupBox19.Controls.Add(Me.Label簡易２階Ｘ面積)
        Me.GroupBox19.Controls.Add(Me.Label簡易３階Ｘ面積)
        Me.GroupBox19.ForeColor = System.Drawing.Color.Black
        Me.GroupBox19.Location = New System.Drawing.Point(43, 268)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(125, 65)
        Me.GroupBox19.TabIndex = 30
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Ｘ方向見付面積 m2"
        Me.GroupBox19.Visible = False
        '
        'Label簡易３階Ｘ
        '
        Me.Label簡易３階Ｘ.AutoSize = True
        Me.Label簡易３階Ｘ.BackColor = System.Drawing.SystemColors.Control
        Me.Label簡易３階Ｘ.Location = New System.Drawing.Point(16, 15)
        Me.Label簡易３階Ｘ.Name = "Label簡易３階Ｘ"
        Me.Label簡易３階Ｘ.Size = New System.Drawing.Size(29, 12)
        Me.Label簡易３階Ｘ.TabIndex = 8
        Me.Label簡易３階Ｘ.Text = "３階"
        '
        'Label簡易２階Ｘ
        '
        Me.Label簡易２階Ｘ.AutoSize = True
        Me.Label簡易２階Ｘ.BackColor = System.Drawing.SystemColors.Control
        Me.Label簡易２階Ｘ.Location = New System.Drawing.Point(16, 31)
        Me.Label簡易２階Ｘ.Name = "Label簡易２階Ｘ"
        Me.Label簡易２階Ｘ.Size = New System.Drawing.Size(29, 12)
        Me.Label簡易２階Ｘ.TabIndex = 7
        Me.Label簡易２階Ｘ.Text = "２階"
        '
        'Label簡易１階Ｘ
        '
        Me.Label簡易１階Ｘ.AutoSize = True
        Me.Label簡易１階Ｘ.BackColor = System.Drawing.SystemColors.Control
        Me.Label簡易１階Ｘ.Location = New System.Drawing.Point(16, 47)
        Me.Label簡易１階Ｘ.Name = "Label簡易１階Ｘ"
        Me.Label簡易１階Ｘ.Size = New System.Drawing.Size(29, 12)
        Me.Label簡易１階Ｘ.TabIndex = 6
        Me.Label簡易１階Ｘ.Text = "１階"
        '
        'Label簡易１階Ｘ面積
        '
        Me.Label簡易１階Ｘ面積.BackColor = System.Drawing.Color.White
        Me.Label簡易１階Ｘ面積.Location = New System.Drawing.Point(50, 46)
        Me.Label簡易１階Ｘ面積.Name = "Label簡易１階Ｘ面積"
        Me.Label簡易１階Ｘ面積.Size = New System.Drawing.Size(57, 14)
        Me.Label簡易１階Ｘ面積.TabIndex = 5
        Me.Label簡易１階Ｘ面積.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label簡易２階Ｘ面積
        '
        Me.Label簡易２階Ｘ面積.BackColor = System.Drawing.Color.White
        Me.Label簡易２階Ｘ面積.Location = New System.Drawing.Point(50, 30)
        Me.Label簡易２階Ｘ面積.Name = "Label簡易２階Ｘ面積"
        Me.Label簡易２階Ｘ面積.Size = New System.Drawing.Size(57, 14)
        Me.Label簡易２階Ｘ面積.TabIndex = 4
        Me.Label簡易２階Ｘ面積.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label簡易３階Ｘ面積
        '
        Me.Label簡易３階Ｘ面積.BackColor = System.Drawing.Color.White
        Me.Label簡易３階Ｘ面積.Location = New System.Drawing.Point(50, 14)
        Me.Label簡易３階Ｘ面積.Name = "Label簡易３階Ｘ面積"
        Me.Label簡易３階Ｘ面積.Size = New System.Drawing.Size(57, 14)
        Me.Label簡易３階Ｘ面積.TabIndex = 3
        Me.Label簡易３階Ｘ面積.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label201
        '
        Me.Label201.AutoSize = True
        Me.Label201.BackColor = System.Drawing.SystemColors.Control
        Me.Label201.Location = New System.Drawing.Point(243, 182)
        Me.Label201.Name = "Label201"
        Me.Label201.Size = New System.Drawing.Size(23, 12)
        Me.Label201.TabIndex = 28
        Me.Label201.Text = "2FL"
        '
        'Label301
        '
        Me.Label301.AutoSize = True
        Me.Label301.BackColor = System.Drawing.SystemColors.Control
        Me.Label301.Location = New System.Drawing.Point(243, 126)
        Me.Label301.Name = "Label301"
        Me.Label301.Size = New System.Drawing.Size(23, 12)
        Me.Label301.TabIndex = 27
        Me.Label301.Text = "3FL"
        '
        'Label202
        '
        Me.Label202.AutoSize = True
        Me.Label202.BackColor = System.Drawing.SystemColors.Control
        Me.Label202.Location = New System.Drawing.Point(258, 158)
        Me.Label202.Name = "Label202"
    End Sub

End Class
