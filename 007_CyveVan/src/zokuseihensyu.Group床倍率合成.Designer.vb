Partial Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(zokuseihensyu))
        Me.Label最短距離.Size = New System.Drawing.Size(82, 14)
        Me.Label最短距離.TabIndex = 98
        Me.Label最短距離.Text = "Label66"
        Me.Label区画線間距離.BackColor = System.Drawing.Color.White
        Me.Label区画線間距離.Location = New System.Drawing.Point(179, 61)
        Me.Label区画線間距離.Name = "Label区画線間距離"
        Me.Label区画線間距離.Size = New System.Drawing.Size(82, 14)
        Me.Label区画線間距離.TabIndex = 97
        Me.Label区画線間距離.Text = "Label65"
        Me.Label63.BackColor = System.Drawing.Color.White
        Me.Label63.Location = New System.Drawing.Point(9, 123)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(164, 14)
        Me.Label63.TabIndex = 95
        Me.Label63.Text = "Ｘ方向(7)補正最短距離 mm"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label62.BackColor = System.Drawing.Color.White
        Me.Label62.Location = New System.Drawing.Point(9, 102)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(164, 14)
        Me.Label62.TabIndex = 94
        Me.Label62.Text = "Ｘ方向　最短距離  mm"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label61.BackColor = System.Drawing.Color.White
        Me.Label61.Location = New System.Drawing.Point(9, 81)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(164, 14)
        Me.Label61.TabIndex = 93
        Me.Label61.Text = "Ｘ方向(7)補正最短距離 mm"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label60.BackColor = System.Drawing.Color.White
        Me.Label60.Location = New System.Drawing.Point(9, 60)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(164, 14)
        Me.Label60.TabIndex = 92
        Me.Label60.Text = "Ｙ方向　区画線間距離 mm"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label59.BackColor = System.Drawing.Color.White
        Me.Label59.Location = New System.Drawing.Point(9, 39)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(164, 14)
        Me.Label59.TabIndex = 91
        Me.Label59.Text = "区画面積　㎡"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label58.BackColor = System.Drawing.Color.White
        Me.Label58.Location = New System.Drawing.Point(9, 18)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(164, 14)
        Me.Label58.TabIndex = 90
        Me.Label58.Text = "区画番号又は名称"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Text最短距離２.Location = New System.Drawing.Point(179, 121)
        Me.Text最短距離２.Name = "Text最短距離２"
        Me.Text最短距離２.Size = New System.Drawing.Size(82, 19)
        Me.Text最短距離２.TabIndex = 85
        Me.Text最短距離２.Tag = "53"
        Me.Text最短距離１.Location = New System.Drawing.Point(179, 79)
        Me.Text最短距離１.Name = "Text最短距離１"
        Me.Text最短距離１.Size = New System.Drawing.Size(82, 19)
        Me.Text最短距離１.TabIndex = 84
        Me.Text最短距離１.Tag = "52"
        Me.Text区画面積.Location = New System.Drawing.Point(179, 37)
        Me.Text区画面積.Name = "Text区画面積"
        Me.Text区画面積.Size = New System.Drawing.Size(82, 19)
        Me.Text区画面積.TabIndex = 83
        Me.Text区画面積.Tag = "51"
        Me.GroupBox23.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox23.Controls.Add(Me.Label68)
        Me.GroupBox23.Controls.Add(Me.Label69)
        Me.GroupBox23.Controls.Add(Me.Label70)
        Me.GroupBox23.Controls.Add(Me.Textゾーン１補正距離)
        Me.GroupBox23.Controls.Add(Me.Textゾーン１補正床倍)
        Me.GroupBox23.Controls.Add(Me.Textゾーン１補正種類)
        Me.GroupBox23.ForeColor = System.Drawing.Color.Black
        Me.GroupBox23.Location = New System.Drawing.Point(3, 146)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(263, 82)
        Me.GroupBox23.TabIndex = 28
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "ゾーン１"
        Me.Label68.BackColor = System.Drawing.Color.White
        Me.Label68.Location = New System.Drawing.Point(6, 60)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(164, 14)
        Me.Label68.TabIndex = 98
        Me.Label68.Text = "Ｘ方向(16)補正壁方向距離mm"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label69.BackColor = System.Drawing.Color.White
        Me.Label69.Location = New System.Drawing.Point(6, 39)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(164, 14)
        Me.Label69.TabIndex = 97
        Me.Label69.Text = "Ｘ方向(15)補正床倍率"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label70.BackColor = System.Drawing.Color.White
        Me.Label70.Location = New System.Drawing.Point(6, 18)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(164, 14)
        Me.Label70.TabIndex = 96
        Me.Label70.Text = "Ｘ方向(14)補正種類"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Textゾーン１補正距離.Location = New System.Drawing.Point(176, 58)
        Me.Textゾーン１補正距離.Name = "Textゾーン１補正距離"
        Me.Textゾーン１補正距離.Size = New System.Drawing.Size(82, 19)
        Me.Textゾーン１補正距離.TabIndex = 88
        Me.Textゾーン１補正距離.Tag = "56"
        Me.Textゾーン１補正床倍.Location = New System.Drawing.Point(176, 37)
        Me.Textゾーン１補正床倍.Name = "Textゾーン１補正床倍"
        Me.Textゾーン１補正床倍.Size = New System.Drawing.Size(82, 19)
        Me.Textゾーン１補正床倍.TabIndex = 87
        Me.Textゾーン１補正床倍.Tag = "55"
        Me.Textゾーン１補正種類.Location = New System.Drawing.Point(176, 16)
        Me.Textゾーン１補正種類.Name = "Textゾーン１補正種類"
        Me.Textゾーン１補正種類.Size = New System.Drawing.Size(82, 19)
        Me.Textゾーン１補正種類.TabIndex = 86
        Me.Textゾーン１補正種類.Tag = "54"
        Me.Group床倍率合成.BackColor = System.Drawing.SystemColors.Control
        Me.Group床倍率合成.Controls.Add(Me.GroupBox30)
        Me.Group床倍率合成.Controls.Add(Me.GroupBox29)
        Me.Group床倍率合成.Controls.Add(Me.GroupBox28)
        Me.Group床倍率合成.Controls.Add(Me.GroupBox27)
        Me.Group床倍率合成.Controls.Add(Me.GroupBox26)
        Me.Group床倍率合成.Controls.Add(Me.GroupBox22)
        Me.Group床倍率合成.ForeColor = System.Drawing.Color.Black
        Me.Group床倍率合成.Location = New System.Drawing.Point(797, 363)
        Me.Group床倍率合成.Name = "Group床倍率合成"
        Me.Group床倍率合成.Size = New System.Drawing.Size(265, 323)
        Me.Group床倍率合成.TabIndex = 26
        Me.Group床倍率合成.TabStop = False
        Me.Group床倍率合成.Text = "床倍率合成"
        Me.Group床倍率合成.Visible = False
        Me.GroupBox30.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox30.Controls.Add(Me.Label55)
        Me.GroupBox30.Controls.Add(Me.Label56)
        Me.GroupBox30.Controls.Add(Me.Label57)
        Me.GroupBox30.Controls.Add(Me.Text合成ゾーン２４距離)
        Me.GroupBox30.Controls.Add(Me.Text合成ゾーン２４床倍)
        Me.GroupBox30.Controls.Add(Me.Text合成ゾーン２４種類)
        Me.GroupBox30.ForeColor = System.Drawing.Color.Black
        Me.GroupBox30.Location = New System.Drawing.Point(135, 220)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Size = New System.Drawing.Size(125, 99)
        Me.GroupBox30.TabIndex = 32
        Me.GroupBox30.TabStop = False
        Me.GroupBox30.Text = "エリア２＋４"
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(13, 57)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(41, 12)
        Me.Label55.TabIndex = 90
        Me.Label55.Text = "距離mm"
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(13, 36)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(41, 12)
        Me.Label56.TabIndex = 89
        Me.Label56.Text = "床倍率"
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(13, 15)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(41, 12)
        Me.Label57.TabIndex = 88
        Me.Label57.Text = "種　類"
        Me.Text合成ゾーン２４距離.Location = New System.Drawing.Point(60, 54)
        Me.Text合成ゾーン２４距離.Name = "Text合成ゾーン２４距離"
        Me.Text合成ゾーン２４距離.Size = New System.Drawing.Size(53, 19)
        Me.Text合成ゾーン２４距離.TabIndex = 84
        Me.Text合成ゾーン２４距離.Tag = "22"
        Me.Text合成ゾーン２４床倍.Location = New System.Drawing.Point(60, 33)
        Me.Text合成ゾーン２４床倍.Name = "Text合成ゾーン２４床倍"
        Me.Text合成ゾーン２４床倍.Size = New System.Drawing.Size(53, 19)
        Me.Text合成ゾーン２４床倍.TabIndex = 83
        Me.Text合成ゾーン２４床倍.Tag = "21"
        Me.Text合成ゾーン２４種類.Location = New System.Drawing.Point(60, 12)
        Me.Text合成ゾーン２４種類.Name = "Text合成ゾーン２４種類"
        Me.Text合成ゾーン２４種類.Size = New System.Drawing.Size(53, 19)
        Me.Text合成ゾーン２４種類.TabIndex = 82
        Me.Text合成ゾーン２４種類.Tag = "20"
        Me.GroupBox29.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox29.Controls.Add(Me.Label51)
        Me.GroupBox29.Controls.Add(Me.Label52)
        Me.GroupBox29.Controls.Add(Me.Label53)
        Me.GroupBox29.Controls.Add(Me.Text合成ゾーン１３距離)
        Me.GroupBox29.Controls.Add(Me.Text合成ゾーン１３床倍)
        Me.GroupBox29.Controls.Add(Me.Text合成ゾーン１３種類)
        Me.GroupBox29.ForeColor = System.Drawing.Color.Black
        Me.GroupBox29.Location = New System.Drawing.Point(6, 220)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(125, 99)
        Me.GroupBox29.TabIndex = 31
        Me.GroupBox29.TabStop = False
        Me.GroupBox29.Text = "エリア１＋３"
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(13, 57)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(41, 12)
        Me.Label51.TabIndex = 90
        Me.Label51.Text = "距離mm"
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(13, 36)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(41, 12)
        Me.Label52.TabIndex = 89
        Me.Label52.Text = "床倍率"
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(13, 15)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(41, 12)
        Me.Label53.TabIndex = 88
        Me.Label53.Text = "種　類"
        Me.Text合成ゾーン１３距離.Location = New System.Drawing.Point(60, 54)
        Me.Text合成ゾーン１３距離.Name = "Text合成ゾーン１３距離"
        Me.Text合成ゾーン１３距離.Size = New System.Drawing.Size(53, 19)
        Me.Text合成ゾーン１３距離.TabIndex = 84
        Me.Text合成ゾーン１３距離.Tag = "19"
        Me.Text合成ゾーン１３床倍.Location = New System.Drawing.Point(60, 33)
        Me.Text合成ゾーン１３床倍.Name = "Text合成ゾーン１３床倍"
        Me.Text合成ゾーン１３床倍.Size = New System.Drawing.Size(53, 19)
        Me.Text合成ゾーン１３床倍.TabIndex = 83
        Me.Text合成ゾーン１３床倍.Tag = "18"
        Me.Text合成ゾーン１３種類.Location = New System.Drawing.Point(60, 12)
        Me.Text合成ゾーン１３種類.Name = "Text合成ゾーン１３種類"
        Me.Text合成ゾーン１３種類.Size = New System.Drawing.Size(53, 19)
        Me.Text合成ゾーン１３種類.TabIndex = 82
        Me.Text合成ゾーン１３種類.Tag = "17"
        Me.GroupBox28.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox28.Controls.Add(Me.Label46)
        Me.GroupBox28.Controls.Add(Me.Label47)
        Me.GroupBox28.Controls.Add(Me.Label48)
        Me.GroupBox28.Controls.Add(Me.Label49)
        Me.GroupBox28.Controls.Add(Me.Text合成ゾーン４床量)
        Me.GroupBox28.Controls.Add(Me.Text合成ゾーン４距離)
        Me.GroupBox28.Controls.Add(Me.Text合成ゾーン４床倍)
        Me.GroupBox28.Controls.Add(Me.Text合成ゾーン４種類)
        Me.GroupBox28.ForeColor = System.Drawing.Color.Black
        Me.GroupBox28.Location = New System.Drawing.Point(135, 117)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(125, 99)
        Me.GroupBox28.TabIndex = 30
        Me.GroupBox28.TabStop = False
        Me.GroupBox28.Text = "エリア４"
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(13, 78)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(41, 12)
        Me.Label46.TabIndex = 91
        Me.Label46.Text = "床　量"
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(13, 57)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(41, 12)
        Me.Label47.TabIndex = 90
        Me.Label47.Text = "距離mm"
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(13, 36)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(41, 12)
        Me.Label48.TabIndex = 89
        Me.Label48.Text = "床倍率"
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(13, 15)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(41, 12)
        Me.Label49.TabIndex = 88
        Me.Label49.Text = "種　類"
        Me.Text合成ゾーン４床量.Location = New System.Drawing.Point(60, 75)
        Me.Text合成ゾーン４床量.Name = "Text合成ゾーン４床量"
        Me.Text合成ゾーン４床量.Size = New System.Drawing.Size(53, 19)
        Me.Text合成ゾーン４床量.TabIndex = 85
        Me.Text合成ゾーン４床量.Tag = "16"
        Me.Text合成ゾーン４距離.Location = New System.Drawing.Point(60, 54)
        Me.Text合成ゾーン４距離.Name = "Text合成ゾーン４距離"
        Me.Text合成ゾーン４距離.Size = New System.Drawing.Size(53, 19)
        Me.Text合成ゾーン４距離.TabIndex = 84
        Me.Text合成ゾーン４距離.Tag = "15"
        Me.Text合成ゾーン４床倍.Location = New System.Drawing.Point(60, 33)
        Me.Text合成ゾーン４床倍.Name = "Text合成ゾーン４床倍"
        Me.Text合成ゾーン４床倍.Size = New System.Drawing.Size(53, 19)
        Me.Text合成ゾーン４床倍.TabIndex = 83
        Me.Text合成ゾーン４床倍.Tag = "14"
        Me.Text合成ゾーン４種類.Location = New System.Drawing.Point(60, 12)
        Me.Text合成ゾーン４種類.Name = "Text合成ゾーン４種類"
        Me.Text合成ゾーン４種類.Size = New System.Drawing.Size(53, 19)
        Me.Text合成ゾーン４種類.TabIndex = 82
        Me.Text合成ゾーン４種類.Tag = "13"
        Me.GroupBox27.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox27.Controls.Add(Me.Label42)
        Me.GroupBox27.Controls.Add(Me.Label43)
        Me.GroupBox27.Controls.Add(Me.Label44)
        Me.GroupBox27.Controls.Add(Me.Label45)
        Me.GroupBox27.Controls.Add(Me.Text合成ゾーン３床量)
        Me.GroupBox27.Controls.Add(Me.Text合成ゾーン３距離)
        Me.GroupBox27.Controls.Add(Me.Text合成ゾーン３床倍)
        Me.GroupBox27.Controls.Add(Me.Text合成ゾーン３種類)
        Me.GroupBox27.ForeColor = System.Drawing.Color.Black
        Me.GroupBox27.Location = New System.Drawing.Point(6, 117)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(125, 99)
        Me.GroupBox27.TabIndex = 29
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "エリア３"
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(13, 78)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(41, 12)
        Me.Label42.TabIndex = 91
        Me.Label42.Text = "床　量"
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(13, 57)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(41, 12)
        Me.Label43.TabIndex = 90
        Me.Label43.Text = "距離mm"
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(13, 36)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(41, 12)
        Me.Label44.TabIndex = 89
        Me.Label44.Text = "床倍率"
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(13, 15)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(41, 12)
        Me.Label45.TabIndex = 88
        Me.Label45.Text = "種　類"
        Me.Text合成ゾーン３床量.Location = New System.Drawing.Point(60, 75)
        Me.Text合成ゾーン３床量.Name = "Text合成ゾーン３床量"
        Me.Text合成ゾーン３床量.Size = New System.Drawing.Size(53, 19)
        Me.Text合成ゾーン３床量.TabIndex = 85
        Me.Text合成ゾーン３床量.Tag = "12"
        Me.Text合成ゾーン３距離.Location = New System.Drawing.Point(60, 54)
        Me.Text合成ゾーン３距離.Name = "Text合成ゾーン３距離"
        Me.Text合成ゾーン３距離.Size = New System.Drawing.Size(53, 19)
        Me.Text合成ゾーン３距離.TabIndex = 84
        Me.Text合成ゾーン３距離.Tag = "11"
        Me.Text合成ゾーン３床倍.Location = New System.Drawing.Point(60, 33)
        Me.Text合成ゾーン３床倍.Name = "Text合成ゾーン３床倍"
        Me.Text合成ゾーン３床倍.Size = New System.Drawing.Size(53, 19)
        Me.Text合成ゾーン３床倍.TabIndex = 83
        Me.Text合成ゾーン３床倍.Tag = "10"
        Me.Text合成ゾーン３種類.Location = New System.Drawing.Point(60, 12)
        Me.Text合成ゾーン３種類.Name = "Text合成ゾーン３種類"
        Me.Text合成ゾーン３種類.Size = New System.Drawing.Size(53, 19)
        Me.Text合成ゾーン３種類.TabIndex = 82
        Me.Text合成ゾーン３種類.Tag = "9"
        Me.GroupBox26.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox26.Controls.Add(Me.Label38)
        Me.GroupBox26.Controls.Add(Me.Label39)
        Me.GroupBox26.Controls.Add(Me.Label40)
        Me.GroupBox26.Controls.Add(Me.Label41)
        Me.GroupBox26.Controls.Add(Me.Text合成ゾーン２床量)
        Me.GroupBox26.Controls.Add(Me.Text合成ゾーン２距離)
        Me.GroupBox26.Controls.Add(Me.Text合成ゾーン２床倍)
        Me.GroupBox26.Controls.Add(Me.Text合成ゾーン２種類)
        Me.GroupBox26.ForeColor = System.Drawing.Color.Black
        Me.GroupBox26.Location = New System.Drawing.Point(135, 14)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(125, 99)
        Me.GroupBox26.TabIndex = 28
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "エリア２"
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(13, 78)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(41, 12)
        Me.Label38.TabIndex = 91
        Me.Label38.Text = "床　量"
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(13, 57)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(41, 12)
        Me.Label39.TabIndex = 90
        Me.Label39.Text = "距離mm"
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(13, 36)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(41, 12)
        Me.Label40.TabIndex = 89
        Me.Label40.Text = "床倍率"
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(13, 15)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(41, 12)
        Me.Label41.TabIndex = 88
        Me.Label41.Text = "種　類"
        Me.Text合成ゾーン２床量.Location = New System.Drawing.Point(60, 75)
        Me.Text合成ゾーン２床量.Name = "Text合成ゾーン２床量"
        Me.Text合成ゾーン２床量.Size = New System.Drawing.Size(53, 19)
        Me.Text合成ゾーン２床量.TabIndex = 85
        Me.Text合成ゾーン２床量.Tag = "8"
        Me.Text合成ゾーン２距離.Location = New System.Drawing.Point(60, 54)
        Me.Text合成ゾーン２距離.Name = "Text合成ゾーン２距離"
        Me.Text合成ゾーン２距離.Size = New System.Drawing.Size(53, 19)
        Me.Text合成ゾーン２距離.TabIndex = 84
        Me.Text合成ゾーン２距離.Tag = "7"
        Me.Text合成ゾーン２床倍.Location = New System.Drawing.Point(60, 33)
        Me.Text合成ゾーン２床倍.Name = "Text合成ゾーン２床倍"
        Me.Text合成ゾーン２床倍.Size = New System.Drawing.Size(53, 19)
        Me.Text合成ゾーン２床倍.TabIndex = 83
        Me.Text合成ゾーン２床倍.Tag = "6"
        Me.Text合成ゾーン２種類.Location = New System.Drawing.Point(60, 12)
        Me.Text合成ゾーン２種類.Name = "Text合成ゾーン２種類"
        Me.Text合成ゾーン２種類.Size = New System.Drawing.Size(53, 19)
        Me.Text合成ゾーン２種類.TabIndex = 82
        Me.Text合成ゾーン２種類.Tag = "5"
        Me.GroupBox22.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox22.Controls.Add(Me.Label37)
        Me.GroupBox22.Controls.Add(Me.Label36)
        Me.GroupBox22.Controls.Add(Me.Label35)
        Me.GroupBox22.Controls.Add(Me.Label34)
        Me.GroupBox22.Controls.Add(Me.Text合成ゾーン１床量)
        Me.GroupBox22.Controls.Add(Me.Text合成ゾーン１距離)
        Me.GroupBox22.Controls.Add(Me.Text合成ゾーン１床倍)
        Me.GroupBox22.Controls.Add(Me.Text合成ゾーン１種類)
        Me.GroupBox22.ForeColor = System.Drawing.Color.Black
        Me.GroupBox22.Location = New System.Drawing.Point(6, 14)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(125, 99)
        Me.GroupBox22.TabIndex = 27
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "エリア１"
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(13, 78)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(41, 12)
        Me.Label37.TabIndex = 91
        Me.Label37.Text = "床　量"
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(13, 57)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(41, 12)
        Me.Label36.TabIndex = 90
        Me.Label36.Text = "距離mm"
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(13, 36)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(41, 12)
        Me.Label35.TabIndex = 89
        Me.Label35.Text = "床倍率"
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(13, 15)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(41, 12)
        Me.Label34.TabIndex = 88
        Me.Label34.Text = "種　類"
        Me.Text合成ゾーン１床量.Location = New System.Drawing.Point(60, 75)
        Me.Text合成ゾーン１床量.Name = "Text合成ゾーン１床量"
        Me.Text合成ゾーン１床量.Size = New System.Drawing.Size(53, 19)
        Me.Text合成ゾーン１床量.TabIndex = 85
        Me.Text合成ゾーン１床量.Tag = "4"
        Me.Text合成ゾーン１距離.Location = New System.Drawing.Point(60, 54)
        Me.Text合成ゾーン１距離.Name = "Text合成ゾーン１距離"
        Me.Text合成ゾーン１距離.Size = New System.Drawing.Size(53, 19)
        Me.Text合成ゾーン１距離.TabIndex = 84
        Me.Text合成ゾーン１距離.Tag = "3"
        Me.Text合成ゾーン１床倍.Location = New System.Drawing.Point(60, 33)
        Me.Text合成ゾーン１床倍.Name = "Text合成ゾーン１床倍"
        Me.Text合成ゾーン１床倍.Size = New System.Drawing.Size(53, 19)
        Me.Text合成ゾーン１床倍.TabIndex = 83
        Me.Text合成ゾーン１床倍.Tag = "2"
        Me.Text合成ゾーン１種類.Location = New System.Drawing.Point(60, 12)
        Me.Text合成ゾーン１種類.Name = "Text合成ゾーン１種類"
        Me.Text合成ゾーン１種類.Size = New System.Drawing.Size(53, 19)
        Me.Text合成ゾーン１種類.TabIndex = 82
        Me.Text合成ゾーン１種類.Tag = "1"
        Me.Group面材種類.BackColor = System.Drawing.SystemColors.Control
        Me.Group面材種類.Controls.Add(Me.Label面材)
        Me.Group面材種類.Controls.Add(Me.RadioButton準壁6)
        Me.Group面材種類.Controls.Add(Me.RadioButton準壁5)
        Me.Group面材種類.Controls.Add(Me.RadioButton準壁4)
        Me.Group面材種類.Controls.Add(Me.RadioButton準壁3)
        Me.Group面材種類.Controls.Add(Me.RadioButton準壁2)
        Me.Group面材種類.Controls.Add(Me.RadioButton準壁1)
        Me.Group面材種類.ForeColor = System.Drawing.Color.Black
        Me.Group面材種類.Location = New System.Drawing.Point(237, 368)
        Me.Group面材種類.Name = "Group面材種類"
        Me.Group面材種類.Size = New System.Drawing.Size(124, 81)
        Me.Group面材種類.TabIndex = 29
        Me.Group面材種類.TabStop = False
        Me.Group面材種類.Text = "面材の種類"
        Me.Group面材種類.Visible = False
        Me.Label面材.BackColor = System.Drawing.Color.White
        Me.Label面材.Location = New System.Drawing.Point(10, 64)
        Me.Label面材.Name = "Label面材"
        Me.Label面材.Size = New System.Drawing.Size(103, 14)
        Me.Label面材.TabIndex = 50
        Me.Label面材.Text = "Label7"
        Me.Label面材.Visible = False
        Me.RadioButton準壁6.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton準壁6.BackColor = System.Drawing.Color.Lime
        Me.RadioButton準壁6.Image = CType(resources.GetObject("RadioButton準壁6.Image"), System.Drawing.Image)
        Me.RadioButton準壁6.Location = New System.Drawing.Point(68, 37)
        Me.RadioButton準壁6.Name = "RadioButton準壁6"
        Me.RadioButton準壁6.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton準壁6.TabIndex = 49
        Me.RadioButton準壁6.TabStop = True
        Me.RadioButton準壁6.Tag = "5"
        Me.RadioButton準壁6.UseVisualStyleBackColor = False
        Me.RadioButton準壁5.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton準壁5.BackColor = System.Drawing.Color.Lime
        Me.RadioButton準壁5.Image = CType(resources.GetObject("RadioButton準壁5.Image"), System.Drawing.Image)
        Me.RadioButton準壁5.Location = New System.Drawing.Point(45, 37)
        Me.RadioButton準壁5.Name = "RadioButton準壁5"
        Me.RadioButton準壁5.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton準壁5.TabIndex = 48
        Me.RadioButton準壁5.TabStop = True
        Me.RadioButton準壁5.Tag = "4"
        Me.RadioButton準壁5.UseVisualStyleBackColor = False
        Me.RadioButton準壁4.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton準壁4.BackColor = System.Drawing.Color.Lime
        Me.RadioButton準壁4.Image = CType(resources.GetObject("RadioButton準壁4.Image"), System.Drawing.Image)
        Me.RadioButton準壁4.Location = New System.Drawing.Point(22, 37)
        Me.RadioButton準壁4.Name = "RadioButton準壁4"
        Me.RadioButton準壁4.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton準壁4.TabIndex = 47
        Me.RadioButton準壁4.TabStop = True
        Me.RadioButton準壁4.Tag = "3"
        Me.RadioButton準壁4.UseVisualStyleBackColor = False
        Me.RadioButton準壁3.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton準壁3.BackColor = System.Drawing.Color.Lime
        Me.RadioButton準壁3.Image = CType(resources.GetObject("RadioButton準壁3.Image"), System.Drawing.Image)
        Me.RadioButton準壁3.Location = New System.Drawing.Point(68, 14)
        Me.RadioButton準壁3.Name = "RadioButton準壁3"
        Me.RadioButton準壁3.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton準壁3.TabIndex = 46
        Me.RadioButton準壁3.TabStop = True
        Me.RadioButton準壁3.Tag = "2"
        Me.RadioButton準壁3.UseVisualStyleBackColor = False
        Me.RadioButton準壁2.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton準壁2.BackColor = System.Drawing.Color.Lime
        Me.RadioButton準壁2.Image = CType(resources.GetObject("RadioButton準壁2.Image"), System.Drawing.Image)
        Me.RadioButton準壁2.Location = New System.Drawing.Point(45, 14)
        Me.RadioButton準壁2.Name = "RadioButton準壁2"
        Me.RadioButton準壁2.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton準壁2.TabIndex = 45
        Me.RadioButton準壁2.TabStop = True
        Me.RadioButton準壁2.Tag = "1"
        Me.RadioButton準壁2.UseVisualStyleBackColor = False
        Me.RadioButton準壁1.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton準壁1.BackColor = System.Drawing.Color.Lime
        Me.RadioButton準壁1.Image = CType(resources.GetObject("RadioButton準壁1.Image"), System.Drawing.Image)
        Me.RadioButton準壁1.Location = New System.Drawing.Point(22, 14)
        Me.RadioButton準壁1.Name = "RadioButton準壁1"
        Me.RadioButton準壁1.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton準壁1.TabIndex = 43
        Me.RadioButton準壁1.TabStop = True
        Me.RadioButton準壁1.Tag = "0"
        Me.RadioButton準壁1.UseVisualStyleBackColor = False
        Me.Button設定.Location = New System.Drawing.Point(73, 327)
        Me.Button設定.Name = "Button設定"
        Me.Button設定.Size = New System.Drawing.Size(97, 25)
        Me.Button設定.TabIndex = 91
        Me.Button設定.Tag = "0"
        Me.Button設定.Text = "設　定"
        Me.Button設定.UseVisualStyleBackColor = True
        Me.Button終了.Location = New System.Drawing.Point(73, 354)
        Me.Button終了.Name = "Button終了"
        Me.Button終了.Size = New System.Drawing.Size(97, 25)
        Me.Button終了.TabIndex = 92
        Me.Button終了.Tag = "1"
        Me.Button終了.Text = "終　了"
        Me.Button終了.UseVisualStyleBackColor = True
        Me.Button呼出.Location = New System.Drawing.Point(229, 335)
        Me.Button呼出.Name = "Button呼出"
        Me.Button呼出.Size = New System.Drawing.Size(43, 20)
        Me.Button呼出.TabIndex = 93
        Me.Button呼出.Tag = "2"
        Me.Button呼出.Text = "呼出1"
        Me.ToolTip1.SetToolTip(Me.Button呼出, "区画内容変更")
        Me.Button呼出.UseVisualStyleBackColor = True
        Me.Button呼出.Visible = False
        Me.Button合成.Location = New System.Drawing.Point(340, 335)
        Me.Button合成.Name = "Button合成"
        Me.Button合成.Size = New System.Drawing.Size(50, 25)
        Me.Button合成.TabIndex = 94
        Me.Button合成.Tag = "3"
        Me.Button合成.Text = "合成"
        Me.ToolTip1.SetToolTip(Me.Button合成, "２つのゾーンに合成する")
        Me.Button合成.UseVisualStyleBackColor = True
        Me.Button合成.Visible = False
        Me.Button転写.Location = New System.Drawing.Point(421, 335)
        Me.Button転写.Name = "Button転写"
        Me.Button転写.Size = New System.Drawing.Size(50, 25)
        Me.Button転写.TabIndex = 95
        Me.Button転写.Tag = "4"
        Me.Button転写.Text = "転写"
        Me.ToolTip1.SetToolTip(Me.Button転写, "計算内容を左記に転写する")
        Me.Button転写.UseVisualStyleBackColor = True
        Me.Button転写.Visible = False
        Me.RadioT1.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioT1.BackColor = System.Drawing.SystemColors.Control
        Me.RadioT1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioT1.Location = New System.Drawing.Point(123, 22)
        Me.RadioT1.Name = "RadioT1"
        Me.RadioT1.Size = New System.Drawing.Size(40, 22)
        Me.RadioT1.TabIndex = 9
        Me.RadioT1.TabStop = True
        Me.RadioT1.Tag = "0"
        Me.RadioT1.Text = "T1"
        Me.RadioT1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.RadioT1, "通し柱の片側に胴差しが取り付く場合")
        Me.RadioT1.UseVisualStyleBackColor = False
        Me.RadioT2.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioT2.BackColor = System.Drawing.SystemColors.Control
        Me.RadioT2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioT2.Location = New System.Drawing.Point(165, 22)
        Me.RadioT2.Name = "RadioT2"
        Me.RadioT2.Size = New System.Drawing.Size(40, 22)
        Me.RadioT2.TabIndex = 10
        Me.RadioT2.TabStop = True
        Me.RadioT2.Tag = "1"
        Me.RadioT2.Text = "T2"
        Me.RadioT2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.RadioT2, "通し柱の両側に胴差しが取り付く場合")
        Me.RadioT2.UseVisualStyleBackColor = False
        Me.RadioT3.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioT3.BackColor = System.Drawing.SystemColors.Control
        Me.RadioT3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioT3.Location = New System.Drawing.Point(123, 50)
        Me.RadioT3.Name = "RadioT3"
        Me.RadioT3.Size = New System.Drawing.Size(40, 22)
        Me.RadioT3.TabIndex = 11
        Me.RadioT3.TabStop = True
        Me.RadioT3.Tag = "2"
        Me.RadioT3.Text = "T3"
        Me.RadioT3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.RadioT3, "通し柱と胴差し＋90×90筋かい")
        Me.RadioT3.UseVisualStyleBackColor = False
        Me.Radioなし.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radioなし.BackColor = System.Drawing.SystemColors.Control
        Me.Radioなし.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radioなし.Location = New System.Drawing.Point(165, 50)
        Me.Radioなし.Name = "Radioなし"
        Me.Radioなし.Size = New System.Drawing.Size(40, 22)
        Me.Radioなし.TabIndex = 114
        Me.Radioなし.TabStop = True
        Me.Radioなし.Tag = "3"
        Me.Radioなし.Text = "なし"
        Me.Radioなし.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radioなし, "通し柱と胴差の仕口仕様は特定しない")
        Me.Radioなし.UseVisualStyleBackColor = False
        Me.Radio壁線方向基点1.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁線方向基点1.BackColor = System.Drawing.SystemColors.Control
        Me.Radio壁線方向基点1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio壁線方向基点1.Location = New System.Drawing.Point(10, 19)
        Me.Radio壁線方向基点1.Name = "Radio壁線方向基点1"
        Me.Radio壁線方向基点1.Size = New System.Drawing.Size(40, 22)
        Me.Radio壁線方向基点1.TabIndex = 10
        Me.Radio壁線方向基点1.TabStop = True
        Me.Radio壁線方向基点1.Tag = "1"
        Me.Radio壁線方向基点1.Text = "左"
        Me.Radio壁線方向基点1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio壁線方向基点1, "基点")
        Me.Radio壁線方向基点1.UseVisualStyleBackColor = False
        Me.Radio壁線方向基点2.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁線方向基点2.BackColor = System.Drawing.SystemColors.Control
        Me.Radio壁線方向基点2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio壁線方向基点2.Location = New System.Drawing.Point(10, 45)
        Me.Radio壁線方向基点2.Name = "Radio壁線方向基点2"
        Me.Radio壁線方向基点2.Size = New System.Drawing.Size(40, 22)
        Me.Radio壁線方向基点2.TabIndex = 11
        Me.Radio壁線方向基点2.TabStop = True
        Me.Radio壁線方向基点2.Tag = "2"
        Me.Radio壁線方向基点2.Text = "右"
        Me.Radio壁線方向基点2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio壁線方向基点2, "基点")
        Me.Radio壁線方向基点2.UseVisualStyleBackColor = False
        Me.Button呼出2.Location = New System.Drawing.Point(287, 327)
        Me.Button呼出2.Name = "Button呼出2"
        Me.Button呼出2.Size = New System.Drawing.Size(43, 20)
        Me.Button呼出2.TabIndex = 109
        Me.Button呼出2.Tag = "5"
        Me.Button呼出2.Text = "呼出2"
        Me.ToolTip1.SetToolTip(Me.Button呼出2, "壁線方向距離変更" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "火打梁床倍率")
        Me.Button呼出2.UseVisualStyleBackColor = True
        Me.Button呼出2.Visible = False
        Me.Button初期.Location = New System.Drawing.Point(340, 305)
        Me.Button初期.Name = "Button初期"
        Me.Button初期.Size = New System.Drawing.Size(50, 25)
        Me.Button初期.TabIndex = 110
        Me.Button初期.Tag = "3"
        Me.Button初期.Text = "初期"
        Me.ToolTip1.SetToolTip(Me.Button初期, "初期状態に戻す")
        Me.Button初期.UseVisualStyleBackColor = True
        Me.Button初期.Visible = False
        Me.Button計算.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button計算.Location = New System.Drawing.Point(287, 0)
        Me.Button計算.Name = "Button計算"
        Me.Button計算.Size = New System.Drawing.Size(62, 20)
        Me.Button計算.TabIndex = 94
        Me.Button計算.Tag = "2"
        Me.Button計算.Text = "数値計算"
        Me.ToolTip1.SetToolTip(Me.Button計算, "加減算")
        Me.Button計算.UseVisualStyleBackColor = False
        Me.Button計算.Visible = False
        Me.Button数値計算変更.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button数値計算変更.Location = New System.Drawing.Point(33, 215)
        Me.Button数値計算変更.Name = "Button数値計算変更"
        Me.Button数値計算変更.Size = New System.Drawing.Size(90, 20)
        Me.Button数値計算変更.TabIndex = 124
        Me.Button数値計算変更.Tag = "2"
        Me.Button数値計算変更.Text = "数値計算変更"
        Me.ToolTip1.SetToolTip(Me.Button数値計算変更, "加減算と除算の切替")
        Me.Button数値計算変更.UseVisualStyleBackColor = False
        Me.Button床剛性表示.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Button床剛性表示.Location = New System.Drawing.Point(281, 298)
        Me.Button床剛性表示.Name = "Button床剛性表示"
        Me.Button床剛性表示.Size = New System.Drawing.Size(20, 40)
        Me.Button床剛性表示.TabIndex = 115
        Me.Button床剛性表示.Tag = "5"
        Me.ToolTip1.SetToolTip(Me.Button床剛性表示, "床剛性表示切替")
        Me.Button床剛性表示.UseVisualStyleBackColor = False
        Me.Button床剛性表示.Visible = False
        Me.Group胴差し柱接合.Controls.Add(Me.Radioなし)
        Me.Group胴差し柱接合.Controls.Add(Me.Label19)
        Me.Group胴差し柱接合.Controls.Add(Me.Label18)
        Me.Group胴差し柱接合.Controls.Add(Me.Label出隅１)
        Me.Group胴差し柱接合.Controls.Add(Me.Label出隅２)
        Me.Group胴差し柱接合.Controls.Add(Me.RadioT3)
        Me.Group胴差し柱接合.Controls.Add(Me.RadioT2)
        Me.Group胴差し柱接合.Controls.Add(Me.RadioT1)
        Me.Group胴差し柱接合.Location = New System.Drawing.Point(932, 280)
        Me.Group胴差し柱接合.Name = "Group胴差し柱接合"
        Me.Group胴差し柱接合.Size = New System.Drawing.Size(212, 81)
        Me.Group胴差し柱接合.TabIndex = 96
        Me.Group胴差し柱接合.TabStop = False
        Me.Group胴差し柱接合.Text = "胴差と通し柱の接合部"
        Me.Group胴差し柱接合.Visible = False
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(5, 50)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(29, 12)
        Me.Label19.TabIndex = 113
        Me.Label19.Text = "１階"
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(5, 30)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(29, 12)
        Me.Label18.TabIndex = 112
        Me.Label18.Text = "２階"
        Me.Label出隅１.BackColor = System.Drawing.Color.White
        Me.Label出隅１.Location = New System.Drawing.Point(40, 50)
        Me.Label出隅１.Name = "Label出隅１"
        Me.Label出隅１.Size = New System.Drawing.Size(77, 12)
        Me.Label出隅１.TabIndex = 111
        Me.Label出隅１.Text = "特殊水平構面"
        Me.Label出隅１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label出隅２.BackColor = System.Drawing.Color.White
        Me.Label出隅２.Location = New System.Drawing.Point(40, 30)
        Me.Label出隅２.Name = "Label出隅２"
        Me.Label出隅２.Size = New System.Drawing.Size(77, 12)
        Me.Label出隅２.TabIndex = 110
        Me.Label出隅２.Text = "特殊水平構面"
        Me.Label出隅２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Group布基礎仕様.BackColor = System.Drawing.SystemColors.Control
        Me.Group布基礎仕様.Controls.Add(Me.Radio布２階建以上)
        Me.Group布基礎仕様.Controls.Add(Me.Radio布平家部)
        Me.Group布基礎仕様.Controls.Add(Me.Radio布算定無し)
        Me.Group布基礎仕様.Location = New System.Drawing.Point(172, 200)
        Me.Group布基礎仕様.Name = "Group布基礎仕様"
        Me.Group布基礎仕様.Size = New System.Drawing.Size(152, 92)
        Me.Group布基礎仕様.TabIndex = 107
        Me.Group布基礎仕様.TabStop = False
        Me.Group布基礎仕様.Text = "布基礎仕様"
        Me.Group布基礎仕様.Visible = False
        Me.Radio布２階建以上.BackColor = System.Drawing.Color.White
        Me.Radio布２階建以上.Location = New System.Drawing.Point(20, 62)
        Me.Radio布２階建以上.Name = "Radio布２階建以上"
        Me.Radio布２階建以上.Size = New System.Drawing.Size(100, 16)
        Me.Radio布２階建以上.TabIndex = 103
        Me.Radio布２階建以上.TabStop = True
        Me.Radio布２階建以上.Text = "２階建以上"
        Me.Radio布２階建以上.UseVisualStyleBackColor = False
        Me.Radio布平家部.BackColor = System.Drawing.Color.White
        Me.Radio布平家部.Location = New System.Drawing.Point(20, 40)
        Me.Radio布平家部.Name = "Radio布平家部"
        Me.Radio布平家部.Size = New System.Drawing.Size(100, 16)
        Me.Radio布平家部.TabIndex = 102
        Me.Radio布平家部.TabStop = True
        Me.Radio布平家部.Text = "平家部"
        Me.Radio布平家部.UseVisualStyleBackColor = False
        Me.Radio布算定無し.BackColor = System.Drawing.Color.White
        Me.Radio布算定無し.Location = New System.Drawing.Point(20, 18)
        Me.Radio布算定無し.Name = "Radio布算定無し"
        Me.Radio布算定無し.Size = New System.Drawing.Size(100, 16)
        Me.Radio布算定無し.TabIndex = 101
        Me.Radio布算定無し.TabStop = True
        Me.Radio布算定無し.Text = "算定無し"
        Me.Radio布算定無し.UseVisualStyleBackColor = False
        Me.Group壁線方向距離.Controls.Add(Me.Button床区画線変更)
        Me.Group壁線方向距離.Controls.Add(Me.Text壁線方向距離変更)
        Me.Group壁線方向距離.Controls.Add(Me.Radio壁線方向基点2)
        Me.Group壁線方向距離.Controls.Add(Me.Radio壁線方向基点1)
        Me.Group壁線方向距離.Location = New System.Drawing.Point(421, 196)
        Me.Group壁線方向距離.Name = "Group壁線方向距離"
        Me.Group壁線方向距離.Size = New System.Drawing.Size(149, 76)
        Me.Group壁線方向距離.TabIndex = 108
        Me.Group壁線方向距離.TabStop = False
        Me.Group壁線方向距離.Text = "壁線方向距離変更(mm)"
        Me.Group壁線方向距離.Visible = False
        Me.Button床区画線変更.Location = New System.Drawing.Point(56, 45)
        Me.Button床区画線変更.Name = "Button床区画線変更"
        Me.Button床区画線変更.Size = New System.Drawing.Size(82, 22)
        Me.Button床区画線変更.TabIndex = 92
        Me.Button床区画線変更.Tag = "0"
        Me.Button床区画線変更.Text = "変　更"
        Me.Button床区画線変更.UseVisualStyleBackColor = True
        Me.Text壁線方向距離変更.Location = New System.Drawing.Point(56, 19)
        Me.Text壁線方向距離変更.Name = "Text壁線方向距離変更"
        Me.Text壁線方向距離変更.Size = New System.Drawing.Size(82, 19)
        Me.Text壁線方向距離変更.TabIndex = 84
        Me.Text壁線方向距離変更.Tag = "60"
        Me.Group壁仕様.BackColor = System.Drawing.SystemColors.Control
        Me.Group壁仕様.Controls.Add(Me.Radio壁仕様8)
        Me.Group壁仕様.Controls.Add(Me.Radio壁仕様7)
        Me.Group壁仕様.Controls.Add(Me.Radio壁仕様6)
        Me.Group壁仕様.Controls.Add(Me.Radio壁仕様5)
        Me.Group壁仕様.Controls.Add(Me.Radio壁仕様4)
        Me.Group壁仕様.Controls.Add(Me.Radio壁仕様3)
        Me.Group壁仕様.Controls.Add(Me.Radio壁仕様2)
        Me.Group壁仕様.Controls.Add(Me.Radio壁仕様1)
        Me.Group壁仕様.ForeColor = System.Drawing.Color.Black
        Me.Group壁仕様.Location = New System.Drawing.Point(136, 188)
        Me.Group壁仕様.Name = "Group壁仕様"
        Me.Group壁仕様.Size = New System.Drawing.Size(78, 89)
        Me.Group壁仕様.TabIndex = 111
        Me.Group壁仕様.TabStop = False
        Me.Group壁仕様.Text = "壁仕様"
        Me.Group壁仕様.Visible = False
        Me.Radio壁仕様8.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁仕様8.BackColor = System.Drawing.SystemColors.Control
        Me.Radio壁仕様8.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio壁仕様8.Location = New System.Drawing.Point(27, 61)
        Me.Radio壁仕様8.Name = "Radio壁仕様8"
        Me.Radio壁仕様8.Size = New System.Drawing.Size(24, 24)
    End Sub
End Class
