Partial Class maincad
	Inherits System.Windows.Forms.Form
	
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponentPart14()
        Me.Text設計住所２.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text設計住所２.Location = New System.Drawing.Point(110, 77)
        Me.Text設計住所２.Name = "Text設計住所２"
        Me.Text設計住所２.Size = New System.Drawing.Size(345, 19)
        Me.Text設計住所２.TabIndex = 16
        Me.Text設計住所２.Tag = "83"
        '
        'Text設計郵便
        '
        Me.Text設計郵便.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text設計郵便.Location = New System.Drawing.Point(110, 21)
        Me.Text設計郵便.Name = "Text設計郵便"
        Me.Text設計郵便.Size = New System.Drawing.Size(115, 19)
        Me.Text設計郵便.TabIndex = 15
        Me.Text設計郵便.Tag = "81"
        '
        'Text設計住所１
        '
        Me.Text設計住所１.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text設計住所１.Location = New System.Drawing.Point(110, 52)
        Me.Text設計住所１.Name = "Text設計住所１"
        Me.Text設計住所１.Size = New System.Drawing.Size(345, 19)
        Me.Text設計住所１.TabIndex = 14
        Me.Text設計住所１.Tag = "82"
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage6.Controls.Add(Me.Panel制震太陽)
        Me.TabPage6.Location = New System.Drawing.Point(4, 21)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(842, 689)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "太陽光P・制震金具"
        '
        'Panel制震太陽
        '
        Me.Panel制震太陽.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel制震太陽.Controls.Add(Me.Group太陽光パネル)
        Me.Panel制震太陽.Controls.Add(Me.Group制震金具)
        Me.Panel制震太陽.Location = New System.Drawing.Point(0, 0)
        Me.Panel制震太陽.Name = "Panel制震太陽"
        Me.Panel制震太陽.Size = New System.Drawing.Size(800, 394)
        Me.Panel制震太陽.TabIndex = 3
        '
        'Group太陽光パネル
        '
        Me.Group太陽光パネル.BackColor = System.Drawing.SystemColors.Control
        Me.Group太陽光パネル.Controls.Add(Me.Button太陽光読込)
        Me.Group太陽光パネル.Controls.Add(Me.Button太陽光登録)
        Me.Group太陽光パネル.Controls.Add(Me.GroupBox51)
        Me.Group太陽光パネル.Controls.Add(Me.Text太陽Ｐ重量)
        Me.Group太陽光パネル.Controls.Add(Me.Label319)
        Me.Group太陽光パネル.Controls.Add(Me.Group軽い屋根)
        Me.Group太陽光パネル.Controls.Add(Me.Label314)
        Me.Group太陽光パネル.Location = New System.Drawing.Point(150, 15)
        Me.Group太陽光パネル.Name = "Group太陽光パネル"
        Me.Group太陽光パネル.Size = New System.Drawing.Size(490, 165)
        Me.Group太陽光パネル.TabIndex = 3
        Me.Group太陽光パネル.TabStop = False
        Me.Group太陽光パネル.Text = "太陽光パネル"
        '
        'GroupBox51
        '
        Me.GroupBox51.Controls.Add(Me.Text面積採用重)
        Me.GroupBox51.Controls.Add(Me.Label面積増加重)
        Me.GroupBox51.Controls.Add(Me.Label324)
        Me.GroupBox51.Controls.Add(Me.Label325)
        Me.GroupBox51.Controls.Add(Me.Label326)
        Me.GroupBox51.Controls.Add(Me.LabelΣ重量重)
        Me.GroupBox51.Controls.Add(Me.Label329)
        Me.GroupBox51.Controls.Add(Me.Text外壁重量重)
        Me.GroupBox51.Controls.Add(Me.Text屋根重量重)
        Me.GroupBox51.Controls.Add(Me.Label330)
        Me.GroupBox51.Controls.Add(Me.Label331)
        Me.GroupBox51.Location = New System.Drawing.Point(247, 60)
        Me.GroupBox51.Name = "GroupBox51"
        Me.GroupBox51.Size = New System.Drawing.Size(238, 99)
        Me.GroupBox51.TabIndex = 39
        Me.GroupBox51.TabStop = False
        Me.GroupBox51.Text = "重い屋根"
        '
        'Text面積採用重
        '
        Me.Text面積採用重.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Text面積採用重.Location = New System.Drawing.Point(170, 68)
        Me.Text面積採用重.Name = "Text面積採用重"
        Me.Text面積採用重.Size = New System.Drawing.Size(50, 19)
        Me.Text面積採用重.TabIndex = 40
        Me.Text面積採用重.Tag = "92"
        '
        'Label面積増加重
        '
        Me.Label面積増加重.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label面積増加重.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label面積増加重.Location = New System.Drawing.Point(170, 28)
        Me.Label面積増加重.Name = "Label面積増加重"
        Me.Label面積増加重.Size = New System.Drawing.Size(50, 18)
        Me.Label面積増加重.TabIndex = 39
        Me.Label面積増加重.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label324
        '
        Me.Label324.AutoSize = True
        Me.Label324.BackColor = System.Drawing.SystemColors.Control
        Me.Label324.Location = New System.Drawing.Point(170, 51)
        Me.Label324.Name = "Label324"
        Me.Label324.Size = New System.Drawing.Size(41, 12)
        Me.Label324.TabIndex = 38
        Me.Label324.Text = "採用％"
        '
        'Label325
        '
        Me.Label325.AutoSize = True
        Me.Label325.BackColor = System.Drawing.SystemColors.Control
        Me.Label325.Location = New System.Drawing.Point(155, 12)
        Me.Label325.Name = "Label325"
        Me.Label325.Size = New System.Drawing.Size(77, 12)
        Me.Label325.TabIndex = 37
        Me.Label325.Text = "面積用増加％"
        '
        'Label326
        '
        Me.Label326.AutoSize = True
        Me.Label326.BackColor = System.Drawing.SystemColors.Control
        Me.Label326.Location = New System.Drawing.Point(15, 70)
        Me.Label326.Name = "Label326"
        Me.Label326.Size = New System.Drawing.Size(41, 12)
        Me.Label326.TabIndex = 36
        Me.Label326.Text = "合　計"
        '
        'LabelΣ重量重
        '
        Me.LabelΣ重量重.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelΣ重量重.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelΣ重量重.Location = New System.Drawing.Point(80, 68)
        Me.LabelΣ重量重.Name = "LabelΣ重量重"
        Me.LabelΣ重量重.Size = New System.Drawing.Size(50, 18)
        Me.LabelΣ重量重.TabIndex = 35
        Me.LabelΣ重量重.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label329
        '
        Me.Label329.AutoSize = True
        Me.Label329.BackColor = System.Drawing.SystemColors.Control
        Me.Label329.Location = New System.Drawing.Point(131, 45)
        Me.Label329.Name = "Label329"
        Me.Label329.Size = New System.Drawing.Size(17, 12)
        Me.Label329.TabIndex = 33
        Me.Label329.Text = "/2"
        '
        'Text外壁重量重
        '
        Me.Text外壁重量重.Location = New System.Drawing.Point(80, 43)
        Me.Text外壁重量重.Name = "Text外壁重量重"
        Me.Text外壁重量重.Size = New System.Drawing.Size(50, 19)
        Me.Text外壁重量重.TabIndex = 31
        Me.Text外壁重量重.Tag = "92"
        '
        'Text屋根重量重
        '
        Me.Text屋根重量重.Location = New System.Drawing.Point(80, 18)
        Me.Text屋根重量重.Name = "Text屋根重量重"
        Me.Text屋根重量重.Size = New System.Drawing.Size(50, 19)
        Me.Text屋根重量重.TabIndex = 30
        Me.Text屋根重量重.Tag = "92"
        '
        'Label330
        '
        Me.Label330.AutoSize = True
        Me.Label330.BackColor = System.Drawing.SystemColors.Control
        Me.Label330.Location = New System.Drawing.Point(15, 20)
        Me.Label330.Name = "Label330"
        Me.Label330.Size = New System.Drawing.Size(53, 12)
        Me.Label330.TabIndex = 28
        Me.Label330.Text = "屋根荷重"
        '
        'Label331
        '
        Me.Label331.AutoSize = True
        Me.Label331.BackColor = System.Drawing.SystemColors.Control
        Me.Label331.Location = New System.Drawing.Point(15, 45)
        Me.Label331.Name = "Label331"
        Me.Label331.Size = New System.Drawing.Size(41, 12)
        Me.Label331.TabIndex = 27
        Me.Label331.Text = "壁荷重"
        '
        'Text太陽Ｐ重量
        '
        Me.Text太陽Ｐ重量.Location = New System.Drawing.Point(132, 24)
        Me.Text太陽Ｐ重量.Name = "Text太陽Ｐ重量"
        Me.Text太陽Ｐ重量.Size = New System.Drawing.Size(50, 19)
        Me.Text太陽Ｐ重量.TabIndex = 38
        Me.Text太陽Ｐ重量.Tag = "92"
        '
        'Label319
        '
        Me.Label319.AutoSize = True
        Me.Label319.BackColor = System.Drawing.SystemColors.Control
        Me.Label319.Location = New System.Drawing.Point(25, 27)
        Me.Label319.Name = "Label319"
        Me.Label319.Size = New System.Drawing.Size(101, 12)
        Me.Label319.TabIndex = 37
        Me.Label319.Text = "太陽光パネル荷重"
        '
        'Group軽い屋根
        '
        Me.Group軽い屋根.Controls.Add(Me.Text面積採用軽)
        Me.Group軽い屋根.Controls.Add(Me.Label面積増加軽)
        Me.Group軽い屋根.Controls.Add(Me.Label321)
        Me.Group軽い屋根.Controls.Add(Me.Label320)
        Me.Group軽い屋根.Controls.Add(Me.Label318)
        Me.Group軽い屋根.Controls.Add(Me.LabelΣ重量軽)
        Me.Group軽い屋根.Controls.Add(Me.Label315)
        Me.Group軽い屋根.Controls.Add(Me.Text外壁重量軽)
        Me.Group軽い屋根.Controls.Add(Me.Text屋根重量軽)
        Me.Group軽い屋根.Controls.Add(Me.Label313)
        Me.Group軽い屋根.Controls.Add(Me.Label312)
        Me.Group軽い屋根.Location = New System.Drawing.Point(5, 60)
        Me.Group軽い屋根.Name = "Group軽い屋根"
        Me.Group軽い屋根.Size = New System.Drawing.Size(238, 99)
        Me.Group軽い屋根.TabIndex = 0
        Me.Group軽い屋根.TabStop = False
        Me.Group軽い屋根.Text = "軽い屋根"
        '
        'Text面積採用軽
        '
        Me.Text面積採用軽.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Text面積採用軽.Location = New System.Drawing.Point(170, 68)
        Me.Text面積採用軽.Name = "Text面積採用軽"
        Me.Text面積採用軽.Size = New System.Drawing.Size(50, 19)
        Me.Text面積採用軽.TabIndex = 40
        Me.Text面積採用軽.Tag = "92"
        '
        'Label面積増加軽
        '
        Me.Label面積増加軽.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label面積増加軽.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label面積増加軽.Location = New System.Drawing.Point(170, 28)
        Me.Label面積増加軽.Name = "Label面積増加軽"
        Me.Label面積増加軽.Size = New System.Drawing.Size(50, 18)
        Me.Label面積増加軽.TabIndex = 39
        Me.Label面積増加軽.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label321
        '
        Me.Label321.AutoSize = True
        Me.Label321.BackColor = System.Drawing.SystemColors.Control
        Me.Label321.Location = New System.Drawing.Point(170, 51)
        Me.Label321.Name = "Label321"
        Me.Label321.Size = New System.Drawing.Size(41, 12)
        Me.Label321.TabIndex = 38
        Me.Label321.Text = "採用％"
        '
        'Label320
        '
        Me.Label320.AutoSize = True
        Me.Label320.BackColor = System.Drawing.SystemColors.Control
        Me.Label320.Location = New System.Drawing.Point(155, 12)
        Me.Label320.Name = "Label320"
        Me.Label320.Size = New System.Drawing.Size(77, 12)
        Me.Label320.TabIndex = 37
        Me.Label320.Text = "面積用増加％"
        '
        'Label318
        '
        Me.Label318.AutoSize = True
        Me.Label318.BackColor = System.Drawing.SystemColors.Control
        Me.Label318.Location = New System.Drawing.Point(15, 70)
        Me.Label318.Name = "Label318"
        Me.Label318.Size = New System.Drawing.Size(41, 12)
        Me.Label318.TabIndex = 36
        Me.Label318.Text = "合　計"
        '
        'LabelΣ重量軽
        '
        Me.LabelΣ重量軽.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelΣ重量軽.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelΣ重量軽.Location = New System.Drawing.Point(80, 68)
        Me.LabelΣ重量軽.Name = "LabelΣ重量軽"
        Me.LabelΣ重量軽.Size = New System.Drawing.Size(50, 18)
        Me.LabelΣ重量軽.TabIndex = 35
        Me.LabelΣ重量軽.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label315
        '
        Me.Label315.AutoSize = True
        Me.Label315.BackColor = System.Drawing.SystemColors.Control
        Me.Label315.Location = New System.Drawing.Point(131, 45)
        Me.Label315.Name = "Label315"
        Me.Label315.Size = New System.Drawing.Size(17, 12)
        Me.Label315.TabIndex = 33
        Me.Label315.Text = "/2"
        '
        'Text外壁重量軽
        '
        Me.Text外壁重量軽.Location = New System.Drawing.Point(80, 43)
        Me.Text外壁重量軽.Name = "Text外壁重量軽"
        Me.Text外壁重量軽.Size = New System.Drawing.Size(50, 19)
        Me.Text外壁重量軽.TabIndex = 31
        Me.Text外壁重量軽.Tag = "92"
        '
        'Text屋根重量軽
        '
        Me.Text屋根重量軽.Location = New System.Drawing.Point(80, 18)
        Me.Text屋根重量軽.Name = "Text屋根重量軽"
        Me.Text屋根重量軽.Size = New System.Drawing.Size(50, 19)
        Me.Text屋根重量軽.TabIndex = 30
        Me.Text屋根重量軽.Tag = "92"
        '
        'Label313
        '
        Me.Label313.AutoSize = True
        Me.Label313.BackColor = System.Drawing.SystemColors.Control
        Me.Label313.Location = New System.Drawing.Point(15, 20)
        Me.Label313.Name = "Label313"
        Me.Label313.Size = New System.Drawing.Size(53, 12)
        Me.Label313.TabIndex = 28
        Me.Label313.Text = "屋根荷重"
        '
        'Label312
        '
        Me.Label312.AutoSize = True
        Me.Label312.BackColor = System.Drawing.SystemColors.Control
        Me.Label312.Location = New System.Drawing.Point(15, 45)
        Me.Label312.Name = "Label312"
        Me.Label312.Size = New System.Drawing.Size(41, 12)
        Me.Label312.TabIndex = 27
        Me.Label312.Text = "壁荷重"
        '
        'Label314
        '
        Me.Label314.AutoSize = True
        Me.Label314.BackColor = System.Drawing.SystemColors.Control
        Me.Label314.Location = New System.Drawing.Point(383, 10)
        Me.Label314.Name = "Label314"
        Me.Label314.Size = New System.Drawing.Size(101, 12)
        Me.Label314.TabIndex = 29
        Me.Label314.Text = "(荷重単位 kN/㎡)"
        '
        'Group制震金具
        '
        Me.Group制震金具.BackColor = System.Drawing.SystemColors.Control
        Me.Group制震金具.Controls.Add(Me.Button制震読込)
        Me.Group制震金具.Controls.Add(Me.Button制震登録)
        Me.Group制震金具.Controls.Add(Me.Label制震02)
        Me.Group制震金具.Controls.Add(Me.Label制震05)
        Me.Group制震金具.Controls.Add(Me.Label制震04)
        Me.Group制震金具.Controls.Add(Me.Label制震03)
        Me.Group制震金具.Controls.Add(Me.Label制震01)
        Me.Group制震金具.Controls.Add(Me.Text制震壁量２)
        Me.Group制震金具.Controls.Add(Me.Text制震壁量１)
        Me.Group制震金具.Controls.Add(Me.Text制震金具名)
        Me.Group制震金具.Controls.Add(Me.Check制震使用)
        Me.Group制震金具.ForeColor = System.Drawing.Color.Black
        Me.Group制震金具.Location = New System.Drawing.Point(150, 190)
        Me.Group制震金具.Name = "Group制震金具"
        Me.Group制震金具.Size = New System.Drawing.Size(490, 193)
        Me.Group制震金具.TabIndex = 2
        Me.Group制震金具.TabStop = False
        '
        'Label制震02
        '
        Me.Label制震02.AutoSize = True
        Me.Label制震02.BackColor = System.Drawing.SystemColors.Control
        Me.Label制震02.Location = New System.Drawing.Point(28, 56)
        Me.Label制震02.Name = "Label制震02"
        Me.Label制震02.Size = New System.Drawing.Size(251, 12)
        Me.Label制震02.TabIndex = 29
        Me.Label制震02.Text = "制震金具１個の通常用または偏心率用壁量 cm"
        '
        'Label制震05
        '
        Me.Label制震05.BackColor = System.Drawing.Color.White
        Me.Label制震05.Location = New System.Drawing.Point(41, 125)
        Me.Label制震05.Name = "Label制震05"
        Me.Label制震05.Size = New System.Drawing.Size(265, 12)
        Me.Label制震05.TabIndex = 28
        Me.Label制震05.Text = "それ以外は、通常用だけ入力とする。"
        '
        'Label制震04
        '
        Me.Label制震04.BackColor = System.Drawing.Color.White
        Me.Label制震04.Location = New System.Drawing.Point(41, 112)
        Me.Label制震04.Name = "Label制震04"
        Me.Label制震04.Size = New System.Drawing.Size(265, 12)
        Me.Label制震04.TabIndex = 27
        Me.Label制震04.Text = "偏心率用壁量≠水平抵抗力用壁量の場合入力"
        '
        'Label制震03
        '
        Me.Label制震03.AutoSize = True
        Me.Label制震03.BackColor = System.Drawing.SystemColors.Control
        Me.Label制震03.Location = New System.Drawing.Point(28, 88)
        Me.Label制震03.Name = "Label制震03"
        Me.Label制震03.Size = New System.Drawing.Size(203, 12)
        Me.Label制震03.TabIndex = 26
        Me.Label制震03.Text = "制震金具１個の水平抵抗力用壁量 cm"
        '
        'Label制震01
        '
        Me.Label制震01.AutoSize = True
        Me.Label制震01.BackColor = System.Drawing.SystemColors.Control
        Me.Label制震01.Location = New System.Drawing.Point(28, 24)
        Me.Label制震01.Name = "Label制震01"
        Me.Label制震01.Size = New System.Drawing.Size(125, 12)
        Me.Label制震01.TabIndex = 25
        Me.Label制震01.Text = "メーカー名及び製品名"
        '
        'Text制震壁量２
        '
        Me.Text制震壁量２.Location = New System.Drawing.Point(385, 85)
        Me.Text制震壁量２.Name = "Text制震壁量２"
        Me.Text制震壁量２.Size = New System.Drawing.Size(93, 19)
        Me.Text制震壁量２.TabIndex = 24
        Me.Text制震壁量２.Tag = "93"
        Me.Text制震壁量２.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text制震壁量１
        '
        Me.Text制震壁量１.Location = New System.Drawing.Point(385, 53)
        Me.Text制震壁量１.Name = "Text制震壁量１"
        Me.Text制震壁量１.Size = New System.Drawing.Size(93, 19)
        Me.Text制震壁量１.TabIndex = 23
        Me.Text制震壁量１.Tag = "92"
        Me.Text制震壁量１.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text制震金具名
        '
        Me.Text制震金具名.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text制震金具名.Location = New System.Drawing.Point(199, 21)
        Me.Text制震金具名.Name = "Text制震金具名"
        Me.Text制震金具名.Size = New System.Drawing.Size(279, 19)
        Me.Text制震金具名.TabIndex = 22
        Me.Text制震金具名.Tag = "91"
        '
        'Check制震使用
        '
        Me.Check制震使用.AutoSize = True
        Me.Check制震使用.Location = New System.Drawing.Point(21, 0)
        Me.Check制震使用.Name = "Check制震使用"
        Me.Check制震使用.Size = New System.Drawing.Size(240, 16)
        Me.Check制震使用.TabIndex = 0
        Me.Check制震使用.Text = "制震金具（柱梁仕口部取付）を使用する"
        Me.Check制震使用.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.AutoScroll = True
        Me.TabPage7.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage7.Controls.Add(Me.Panel詳細建物重量)
        Me.TabPage7.Location = New System.Drawing.Point(4, 21)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(842, 689)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "建物重量"
        '
        'Panel詳細建物重量
        '
        Me.Panel詳細建物重量.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel詳細建物重量.Controls.Add(Me.Groupベタ基礎概算必要地耐力)
        Me.Panel詳細建物重量.Controls.Add(Me.Group布基礎重量)
        Me.Panel詳細建物重量.Controls.Add(Me.Groupベタ基礎)
        Me.Panel詳細建物重量.Controls.Add(Me.Group床重量3)
        Me.Panel詳細建物重量.Controls.Add(Me.Group内壁重量3)
        Me.Panel詳細建物重量.Controls.Add(Me.Group外壁重量3)
        Me.Panel詳細建物重量.Controls.Add(Me.Group屋根重量3)
        Me.Panel詳細建物重量.Controls.Add(Me.Groupバルコニー重量2)
        Me.Panel詳細建物重量.Controls.Add(Me.Group床重量2)
        Me.Panel詳細建物重量.Controls.Add(Me.Group内壁重量2)
        Me.Panel詳細建物重量.Controls.Add(Me.Group外壁重量2)
        Me.Panel詳細建物重量.Controls.Add(Me.Group屋根重量2)
        Me.Panel詳細建物重量.Controls.Add(Me.Groupバルコニー重量1)
        Me.Panel詳細建物重量.Controls.Add(Me.Group床重量1)
        Me.Panel詳細建物重量.Controls.Add(Me.Group内壁重量1)
        Me.Panel詳細建物重量.Controls.Add(Me.Group外壁重量1)
        Me.Panel詳細建物重量.Controls.Add(Me.Group屋根重量1)
        Me.Panel詳細建物重量.Location = New System.Drawing.Point(0, 0)
        Me.Panel詳細建物重量.Name = "Panel詳細建物重量"
        Me.Panel詳細建物重量.Size = New System.Drawing.Size(820, 2500)
        Me.Panel詳細建物重量.TabIndex = 1
        '
        'Groupベタ基礎概算必要地耐力
        '
        Me.Groupベタ基礎概算必要地耐力.BackColor = System.Drawing.SystemColors.Control
        Me.Groupベタ基礎概算必要地耐力.Controls.Add(Me.GroupBox68)
        Me.Groupベタ基礎概算必要地耐力.Controls.Add(Me.Group布基礎概算)
        Me.Groupベタ基礎概算必要地耐力.Controls.Add(Me.Groupベタ基礎概算)
        Me.Groupベタ基礎概算必要地耐力.Controls.Add(Me.GroupBox66)
        Me.Groupベタ基礎概算必要地耐力.Controls.Add(Me.GroupBox67)
        Me.Groupベタ基礎概算必要地耐力.Location = New System.Drawing.Point(6, 1715)
        Me.Groupベタ基礎概算必要地耐力.Name = "Groupベタ基礎概算必要地耐力"
        Me.Groupベタ基礎概算必要地耐力.Size = New System.Drawing.Size(808, 205)
        Me.Groupベタ基礎概算必要地耐力.TabIndex = 45
        Me.Groupベタ基礎概算必要地耐力.TabStop = False
        Me.Groupベタ基礎概算必要地耐力.Text = "概算必要地耐力"
        '
        'GroupBox68
        '
        Me.GroupBox68.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox68.Controls.Add(Me.Button地耐力登録1)
        Me.GroupBox68.Controls.Add(Me.Text地耐力階高３階)
        Me.GroupBox68.Controls.Add(Me.Label299)
        Me.GroupBox68.Controls.Add(Me.Text地耐力階高２階)
        Me.GroupBox68.Controls.Add(Me.Label300)
        Me.GroupBox68.Controls.Add(Me.Label305)
        Me.GroupBox68.Controls.Add(Me.Text地耐力階高１階)
        Me.GroupBox68.Location = New System.Drawing.Point(7, 153)
        Me.GroupBox68.Name = "GroupBox68"
        Me.GroupBox68.Size = New System.Drawing.Size(385, 45)
        Me.GroupBox68.TabIndex = 43
        Me.GroupBox68.TabStop = False
        Me.GroupBox68.Text = "階高  (m)"
        '
        'Text地耐力階高３階
        '
        Me.Text地耐力階高３階.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text地耐力階高３階.Location = New System.Drawing.Point(229, 17)
        Me.Text地耐力階高３階.Name = "Text地耐力階高３階"
        Me.Text地耐力階高３階.Size = New System.Drawing.Size(55, 19)
        Me.Text地耐力階高３階.TabIndex = 36
        Me.Text地耐力階高３階.Tag = "321"
        Me.Text地耐力階高３階.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label299
        '
        Me.Label299.AutoSize = True
        Me.Label299.Location = New System.Drawing.Point(199, 20)
        Me.Label299.Name = "Label299"
        Me.Label299.Size = New System.Drawing.Size(29, 12)
        Me.Label299.TabIndex = 35
        Me.Label299.Text = "３階"
        '
        'Text地耐力階高２階
        '
        Me.Text地耐力階高２階.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text地耐力階高２階.Location = New System.Drawing.Point(136, 17)
        Me.Text地耐力階高２階.Name = "Text地耐力階高２階"
        Me.Text地耐力階高２階.Size = New System.Drawing.Size(55, 19)
        Me.Text地耐力階高２階.TabIndex = 34
        Me.Text地耐力階高２階.Tag = "320"
        Me.Text地耐力階高２階.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label300
        '
        Me.Label300.AutoSize = True
        Me.Label300.Location = New System.Drawing.Point(106, 20)
        Me.Label300.Name = "Label300"
        Me.Label300.Size = New System.Drawing.Size(29, 12)
        Me.Label300.TabIndex = 32
        Me.Label300.Text = "２階"
        '
        'Label305
        '
        Me.Label305.AutoSize = True
        Me.Label305.Location = New System.Drawing.Point(13, 20)
        Me.Label305.Name = "Label305"
        Me.Label305.Size = New System.Drawing.Size(29, 12)
        Me.Label305.TabIndex = 31
        Me.Label305.Text = "１階"
        '
        'Text地耐力階高１階
        '
        Me.Text地耐力階高１階.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text地耐力階高１階.Location = New System.Drawing.Point(43, 17)
        Me.Text地耐力階高１階.Name = "Text地耐力階高１階"
        Me.Text地耐力階高１階.Size = New System.Drawing.Size(55, 19)
        Me.Text地耐力階高１階.TabIndex = 9
        Me.Text地耐力階高１階.Tag = "319"
        Me.Text地耐力階高１階.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Group布基礎概算
        '
        Me.Group布基礎概算.BackColor = System.Drawing.SystemColors.Control
        Me.Group布基礎概算.Controls.Add(Me.Text布必要地耐力その他)
        Me.Group布基礎概算.Controls.Add(Me.Label283)
        Me.Group布基礎概算.Controls.Add(Me.Text布必要地耐力平家)
        Me.Group布基礎概算.Controls.Add(Me.Text布地耐力その他長)
        Me.Group布基礎概算.Controls.Add(Me.Label284)
        Me.Group布基礎概算.Controls.Add(Me.Text布地耐力平家長)
        Me.Group布基礎概算.Controls.Add(Me.Label285)
        Me.Group布基礎概算.Controls.Add(Me.Text布地耐力その他重)
        Me.Group布基礎概算.Controls.Add(Me.Label286)
        Me.Group布基礎概算.Controls.Add(Me.Text布地耐力平家重)
        Me.Group布基礎概算.Controls.Add(Me.Check布基礎概算)
        Me.Group布基礎概算.Controls.Add(Me.Button布地耐力算定)
        Me.Group布基礎概算.Controls.Add(Me.Text布地耐力その他均)
        Me.Group布基礎概算.Controls.Add(Me.Label287)
        Me.Group布基礎概算.Controls.Add(Me.Label288)
        Me.Group布基礎概算.Controls.Add(Me.Text布地耐力平家均)
        Me.Group布基礎概算.Location = New System.Drawing.Point(410, 68)
        Me.Group布基礎概算.Name = "Group布基礎概算"
        Me.Group布基礎概算.Size = New System.Drawing.Size(385, 130)
        Me.Group布基礎概算.TabIndex = 42
        Me.Group布基礎概算.TabStop = False
        '
        'Text布必要地耐力その他
        '
        Me.Text布必要地耐力その他.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text布必要地耐力その他.Location = New System.Drawing.Point(229, 105)
        Me.Text布必要地耐力その他.Name = "Text布必要地耐力その他"
        Me.Text布必要地耐力その他.Size = New System.Drawing.Size(55, 19)
        Me.Text布必要地耐力その他.TabIndex = 56
        Me.Text布必要地耐力その他.Tag = "331"
        Me.Text布必要地耐力その他.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label283
        '
        Me.Label283.AutoSize = True
        Me.Label283.Location = New System.Drawing.Point(25, 111)
        Me.Label283.Name = "Label283"
        Me.Label283.Size = New System.Drawing.Size(107, 12)
        Me.Label283.TabIndex = 55
        Me.Label283.Text = "必要地耐力(kN/㎡)"
        '
        'Text布必要地耐力平家
        '
        Me.Text布必要地耐力平家.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text布必要地耐力平家.Location = New System.Drawing.Point(136, 105)
        Me.Text布必要地耐力平家.Name = "Text布必要地耐力平家"
        Me.Text布必要地耐力平家.Size = New System.Drawing.Size(55, 19)
        Me.Text布必要地耐力平家.TabIndex = 54
        Me.Text布必要地耐力平家.Tag = "330"
        Me.Text布必要地耐力平家.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text布地耐力その他長
        '
        Me.Text布地耐力その他長.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text布地耐力その他長.Location = New System.Drawing.Point(229, 80)
        Me.Text布地耐力その他長.Name = "Text布地耐力その他長"
        Me.Text布地耐力その他長.Size = New System.Drawing.Size(55, 19)
        Me.Text布地耐力その他長.TabIndex = 53
        Me.Text布地耐力その他長.Tag = "329"
        Me.Text布地耐力その他長.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label284
        '
        Me.Label284.AutoSize = True
        Me.Label284.Location = New System.Drawing.Point(35, 86)
        Me.Label284.Name = "Label284"
        Me.Label284.Size = New System.Drawing.Size(71, 12)
        Me.Label284.TabIndex = 52
        Me.Label284.Text = "布基礎長(m)"
        '
        'Text布地耐力平家長
        '
        Me.Text布地耐力平家長.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text布地耐力平家長.Location = New System.Drawing.Point(136, 80)
        Me.Text布地耐力平家長.Name = "Text布地耐力平家長"
        Me.Text布地耐力平家長.Size = New System.Drawing.Size(55, 19)
        Me.Text布地耐力平家長.TabIndex = 51
        Me.Text布地耐力平家長.Tag = "328"
        Me.Text布地耐力平家長.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label285
        '
        Me.Label285.AutoSize = True
        Me.Label285.Location = New System.Drawing.Point(138, 12)
        Me.Label285.Name = "Label285"
        Me.Label285.Size = New System.Drawing.Size(53, 12)
        Me.Label285.TabIndex = 50
        Me.Label285.Text = "平家部分"
        '
        'Text布地耐力その他重
        '
        Me.Text布地耐力その他重.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text布地耐力その他重.Location = New System.Drawing.Point(229, 52)
        Me.Text布地耐力その他重.Name = "Text布地耐力その他重"
        Me.Text布地耐力その他重.Size = New System.Drawing.Size(55, 19)
        Me.Text布地耐力その他重.TabIndex = 48
        Me.Text布地耐力その他重.Tag = "327"
        Me.Text布地耐力その他重.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label286
        '
        Me.Label286.AutoSize = True
        Me.Label286.Location = New System.Drawing.Point(35, 55)
        Me.Label286.Name = "Label286"
        Me.Label286.Size = New System.Drawing.Size(77, 24)
        Me.Label286.TabIndex = 46
        Me.Label286.Text = "基礎含む" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "建物重量(kN)"
        '
        'Text布地耐力平家重
        '
        Me.Text布地耐力平家重.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text布地耐力平家重.Location = New System.Drawing.Point(136, 52)
        Me.Text布地耐力平家重.Name = "Text布地耐力平家重"
        Me.Text布地耐力平家重.Size = New System.Drawing.Size(55, 19)
        Me.Text布地耐力平家重.TabIndex = 45
        Me.Text布地耐力平家重.Tag = "326"
        Me.Text布地耐力平家重.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Check布基礎概算
        '
        Me.Check布基礎概算.Appearance = System.Windows.Forms.Appearance.Button
        Me.Check布基礎概算.AutoSize = True
        Me.Check布基礎概算.Location = New System.Drawing.Point(7, 0)
        Me.Check布基礎概算.Name = "Check布基礎概算"
        Me.Check布基礎概算.Size = New System.Drawing.Size(123, 22)
        Me.Check布基礎概算.TabIndex = 43
        Me.Check布基礎概算.Text = "布基礎　必要地耐力"
        Me.Check布基礎概算.UseVisualStyleBackColor = True
        '
        'Button布地耐力算定
        '
        Me.Button布地耐力算定.Location = New System.Drawing.Point(290, 99)
        Me.Button布地耐力算定.Name = "Button布地耐力算定"
        Me.Button布地耐力算定.Size = New System.Drawing.Size(90, 25)
        Me.Button布地耐力算定.TabIndex = 37
        Me.Button布地耐力算定.Text = "地耐力算定"
        Me.Button布地耐力算定.UseVisualStyleBackColor = True
        '
        'Text布地耐力その他均
        '
        Me.Text布地耐力その他均.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text布地耐力その他均.Location = New System.Drawing.Point(229, 27)
        Me.Text布地耐力その他均.Name = "Text布地耐力その他均"
        Me.Text布地耐力その他均.Size = New System.Drawing.Size(55, 19)
        Me.Text布地耐力その他均.TabIndex = 34
        Me.Text布地耐力その他均.Tag = "325"
        Me.Text布地耐力その他均.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label287
        '
        Me.Label287.AutoSize = True
        Me.Label287.Location = New System.Drawing.Point(220, 12)
        Me.Label287.Name = "Label287"
        Me.Label287.Size = New System.Drawing.Size(77, 12)
        Me.Label287.TabIndex = 32
        Me.Label287.Text = "その他階部分"
        '
        'Label288
        '
        Me.Label288.AutoSize = True
        Me.Label288.Location = New System.Drawing.Point(15, 25)
        Me.Label288.Name = "Label288"
        Me.Label288.Size = New System.Drawing.Size(119, 24)
        Me.Label288.TabIndex = 31
        Me.Label288.Text = "基礎以外" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "建物平均重量(kN/㎡)"
        '
        'Text布地耐力平家均
        '
        Me.Text布地耐力平家均.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text布地耐力平家均.Location = New System.Drawing.Point(136, 27)
        Me.Text布地耐力平家均.Name = "Text布地耐力平家均"
        Me.Text布地耐力平家均.Size = New System.Drawing.Size(55, 19)
        Me.Text布地耐力平家均.TabIndex = 9
        Me.Text布地耐力平家均.Tag = "324"
        Me.Text布地耐力平家均.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Groupベタ基礎概算
        '
        Me.Groupベタ基礎概算.BackColor = System.Drawing.SystemColors.Control
        Me.Groupベタ基礎概算.Controls.Add(Me.Button地耐力算定)
        Me.Groupベタ基礎概算.Controls.Add(Me.Text地耐力その他)
        Me.Groupベタ基礎概算.Controls.Add(Me.Label289)
        Me.Groupベタ基礎概算.Controls.Add(Me.Label290)
        Me.Groupベタ基礎概算.Controls.Add(Me.Text地耐力平家)
        Me.Groupベタ基礎概算.Location = New System.Drawing.Point(410, 17)
        Me.Groupベタ基礎概算.Name = "Groupベタ基礎概算"
        Me.Groupベタ基礎概算.Size = New System.Drawing.Size(385, 45)
        Me.Groupベタ基礎概算.TabIndex = 41
        Me.Groupベタ基礎概算.TabStop = False
        Me.Groupベタ基礎概算.Text = "ベタ基礎　必要地耐力  (kN/㎡)"
        '
        'Button地耐力算定
        '
        Me.Button地耐力算定.Location = New System.Drawing.Point(290, 14)
        Me.Button地耐力算定.Name = "Button地耐力算定"
        Me.Button地耐力算定.Size = New System.Drawing.Size(90, 25)
        Me.Button地耐力算定.TabIndex = 37
        Me.Button地耐力算定.Text = "地耐力算定"
        Me.Button地耐力算定.UseVisualStyleBackColor = True
        '
        'Text地耐力その他
        '
        Me.Text地耐力その他.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text地耐力その他.Location = New System.Drawing.Point(229, 17)
        Me.Text地耐力その他.Name = "Text地耐力その他"
        Me.Text地耐力その他.Size = New System.Drawing.Size(55, 19)
        Me.Text地耐力その他.TabIndex = 34
        Me.Text地耐力その他.Tag = "323"
        Me.Text地耐力その他.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label289
        '
        Me.Label289.AutoSize = True
        Me.Label289.Location = New System.Drawing.Point(149, 20)
        Me.Label289.Name = "Label289"
        Me.Label289.Size = New System.Drawing.Size(77, 12)
        Me.Label289.TabIndex = 32
        Me.Label289.Text = "その他階部分"
        '
        'Label290
        '
        Me.Label290.AutoSize = True
        Me.Label290.Location = New System.Drawing.Point(13, 20)
        Me.Label290.Name = "Label290"
        Me.Label290.Size = New System.Drawing.Size(53, 12)
        Me.Label290.TabIndex = 31
        Me.Label290.Text = "平家部分"
        '
        'Text地耐力平家
        '
        Me.Text地耐力平家.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text地耐力平家.Location = New System.Drawing.Point(70, 17)
        Me.Text地耐力平家.Name = "Text地耐力平家"
        Me.Text地耐力平家.Size = New System.Drawing.Size(55, 19)
        Me.Text地耐力平家.TabIndex = 9
        Me.Text地耐力平家.Tag = "322"
        Me.Text地耐力平家.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox66
        '
        Me.GroupBox66.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox66.Controls.Add(Me.Button地耐力床面積複写)
        Me.GroupBox66.Controls.Add(Me.Text地耐力床面3)
        Me.GroupBox66.Controls.Add(Me.Label291)
        Me.GroupBox66.Controls.Add(Me.Text地耐力床面2)
        Me.GroupBox66.Controls.Add(Me.Label292)
        Me.GroupBox66.Controls.Add(Me.Label293)
        Me.GroupBox66.Controls.Add(Me.Text地耐力床面1)
        Me.GroupBox66.Location = New System.Drawing.Point(7, 99)
        Me.GroupBox66.Name = "GroupBox66"
        Me.GroupBox66.Size = New System.Drawing.Size(385, 45)
        Me.GroupBox66.TabIndex = 40
        Me.GroupBox66.TabStop = False
        Me.GroupBox66.Text = "床面積  (㎡)"
        '
        'Button地耐力床面積複写
        '
        Me.Button地耐力床面積複写.Location = New System.Drawing.Point(290, 14)
        Me.Button地耐力床面積複写.Name = "Button地耐力床面積複写"
        Me.Button地耐力床面積複写.Size = New System.Drawing.Size(90, 25)
        Me.Button地耐力床面積複写.TabIndex = 37
        Me.Button地耐力床面積複写.Text = "床面積計算"
        Me.Button地耐力床面積複写.UseVisualStyleBackColor = True
        '
        'Text地耐力床面3
        '
        Me.Text地耐力床面3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text地耐力床面3.Location = New System.Drawing.Point(229, 17)
        Me.Text地耐力床面3.Name = "Text地耐力床面3"
        Me.Text地耐力床面3.Size = New System.Drawing.Size(55, 19)
        Me.Text地耐力床面3.TabIndex = 36
        Me.Text地耐力床面3.Tag = "318"
        Me.Text地耐力床面3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label291
        '
        Me.Label291.AutoSize = True
        Me.Label291.Location = New System.Drawing.Point(199, 20)
        Me.Label291.Name = "Label291"
        Me.Label291.Size = New System.Drawing.Size(29, 12)
        Me.Label291.TabIndex = 35
        Me.Label291.Text = "３階"
        '
        'Text地耐力床面2
        '
        Me.Text地耐力床面2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text地耐力床面2.Location = New System.Drawing.Point(136, 17)
        Me.Text地耐力床面2.Name = "Text地耐力床面2"
        Me.Text地耐力床面2.Size = New System.Drawing.Size(55, 19)
        Me.Text地耐力床面2.TabIndex = 34
        Me.Text地耐力床面2.Tag = "317"
        Me.Text地耐力床面2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label292
        '
        Me.Label292.AutoSize = True
        Me.Label292.Location = New System.Drawing.Point(106, 20)
        Me.Label292.Name = "Label292"
        Me.Label292.Size = New System.Drawing.Size(29, 12)
        Me.Label292.TabIndex = 32
        Me.Label292.Text = "２階"
        '
        'Label293
        '
        Me.Label293.AutoSize = True
        Me.Label293.Location = New System.Drawing.Point(13, 20)
        Me.Label293.Name = "Label293"
        Me.Label293.Size = New System.Drawing.Size(29, 12)
        Me.Label293.TabIndex = 31
        Me.Label293.Text = "１階"
        '
        'Text地耐力床面1
        '
        Me.Text地耐力床面1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text地耐力床面1.Location = New System.Drawing.Point(43, 17)
        Me.Text地耐力床面1.Name = "Text地耐力床面1"
        Me.Text地耐力床面1.Size = New System.Drawing.Size(55, 19)
        Me.Text地耐力床面1.TabIndex = 9
        Me.Text地耐力床面1.Tag = "316"
        Me.Text地耐力床面1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox67
        '
        Me.GroupBox67.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox67.Controls.Add(Me.Label294)
        Me.GroupBox67.Controls.Add(Me.Text地耐力重量計)
        Me.GroupBox67.Controls.Add(Me.Label295)
        Me.GroupBox67.Controls.Add(Me.Text地耐力重量0)
        Me.GroupBox67.Controls.Add(Me.Button地耐力重量複写)
        Me.GroupBox67.Controls.Add(Me.Text地耐力重量3)
        Me.GroupBox67.Controls.Add(Me.Label296)
        Me.GroupBox67.Controls.Add(Me.Text地耐力重量2)
        Me.GroupBox67.Controls.Add(Me.Label297)
        Me.GroupBox67.Controls.Add(Me.Label298)
        Me.GroupBox67.Controls.Add(Me.Text地耐力重量1)
        Me.GroupBox67.Location = New System.Drawing.Point(7, 20)
        Me.GroupBox67.Name = "GroupBox67"
        Me.GroupBox67.Size = New System.Drawing.Size(385, 73)
        Me.GroupBox67.TabIndex = 39
        Me.GroupBox67.TabStop = False
        Me.GroupBox67.Text = "重量  (kN)"
        '
        'Label294
        '
        Me.Label294.AutoSize = True
        Me.Label294.Location = New System.Drawing.Point(146, 48)
        Me.Label294.Name = "Label294"
        Me.Label294.Size = New System.Drawing.Size(77, 12)
        Me.Label294.TabIndex = 41
        Me.Label294.Text = "建物重量合計"
        '
        'Text地耐力重量計
        '
        Me.Text地耐力重量計.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text地耐力重量計.Location = New System.Drawing.Point(229, 45)
        Me.Text地耐力重量計.Name = "Text地耐力重量計"
        Me.Text地耐力重量計.Size = New System.Drawing.Size(55, 19)
        Me.Text地耐力重量計.TabIndex = 40
        Me.Text地耐力重量計.Tag = "315"
        Me.Text地耐力重量計.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label295
        '
        Me.Label295.AutoSize = True
        Me.Label295.Location = New System.Drawing.Point(13, 48)
        Me.Label295.Name = "Label295"
        Me.Label295.Size = New System.Drawing.Size(29, 12)
        Me.Label295.TabIndex = 39
        Me.Label295.Text = "基礎"
        '
        'Text地耐力重量0
        '
        Me.Text地耐力重量0.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text地耐力重量0.Location = New System.Drawing.Point(43, 45)
        Me.Text地耐力重量0.Name = "Text地耐力重量0"
        Me.Text地耐力重量0.Size = New System.Drawing.Size(55, 19)
        Me.Text地耐力重量0.TabIndex = 38
        Me.Text地耐力重量0.Tag = "314"
        Me.Text地耐力重量0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button地耐力重量複写
        '
        Me.Button地耐力重量複写.Location = New System.Drawing.Point(290, 14)
        Me.Button地耐力重量複写.Name = "Button地耐力重量複写"
        Me.Button地耐力重量複写.Size = New System.Drawing.Size(90, 25)
        Me.Button地耐力重量複写.TabIndex = 37
        Me.Button地耐力重量複写.Text = "重量計算"
        Me.Button地耐力重量複写.UseVisualStyleBackColor = True
        Me.Button地耐力重量複写.Visible = False
        '
        'Text地耐力重量3
        '
        Me.Text地耐力重量3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text地耐力重量3.Location = New System.Drawing.Point(229, 17)
        Me.Text地耐力重量3.Name = "Text地耐力重量3"
        Me.Text地耐力重量3.Size = New System.Drawing.Size(55, 19)
        Me.Text地耐力重量3.TabIndex = 36
        Me.Text地耐力重量3.Tag = "313"
        Me.Text地耐力重量3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label296
        '
        Me.Label296.AutoSize = True
        Me.Label296.Location = New System.Drawing.Point(199, 20)
        Me.Label296.Name = "Label296"
        Me.Label296.Size = New System.Drawing.Size(29, 12)
        Me.Label296.TabIndex = 35
        Me.Label296.Text = "３階"
        '
        'Text地耐力重量2
        '
        Me.Text地耐力重量2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text地耐力重量2.Location = New System.Drawing.Point(136, 17)
        Me.Text地耐力重量2.Name = "Text地耐力重量2"
        Me.Text地耐力重量2.Size = New System.Drawing.Size(55, 19)
        Me.Text地耐力重量2.TabIndex = 34
        Me.Text地耐力重量2.Tag = "312"
        Me.Text地耐力重量2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label297
        '
        Me.Label297.AutoSize = True
        Me.Label297.Location = New System.Drawing.Point(106, 20)
        Me.Label297.Name = "Label297"
        Me.Label297.Size = New System.Drawing.Size(29, 12)
        Me.Label297.TabIndex = 32
        Me.Label297.Text = "２階"
        '
        'Label298
        '
        Me.Label298.AutoSize = True
        Me.Label298.Location = New System.Drawing.Point(13, 20)
        Me.Label298.Name = "Label298"
        Me.Label298.Size = New System.Drawing.Size(29, 12)
        Me.Label298.TabIndex = 31
        Me.Label298.Text = "１階"
        '
        'Text地耐力重量1
        '
        Me.Text地耐力重量1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text地耐力重量1.Location = New System.Drawing.Point(43, 17)
        Me.Text地耐力重量1.Name = "Text地耐力重量1"
        Me.Text地耐力重量1.Size = New System.Drawing.Size(55, 19)
        Me.Text地耐力重量1.TabIndex = 9
        Me.Text地耐力重量1.Tag = "311"
        Me.Text地耐力重量1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Group布基礎重量
        '
        Me.Group布基礎重量.BackColor = System.Drawing.SystemColors.Control
        Me.Group布基礎重量.Controls.Add(Me.Button地耐力登録9)
        Me.Group布基礎重量.Controls.Add(Me.Label242)
        Me.Group布基礎重量.Controls.Add(Me.Button布基礎単位重量)
        Me.Group布基礎重量.Controls.Add(Me.Button布基礎壁長計算)
        Me.Group布基礎重量.Controls.Add(Me.Label257)
        Me.Group布基礎重量.Controls.Add(Me.Label256)
        Me.Group布基礎重量.Controls.Add(Me.Text布基礎合計重)
        Me.Group布基礎重量.Controls.Add(Me.Text布基礎無し重)
        Me.Group布基礎重量.Controls.Add(Me.Text布基礎２階重)
        Me.Group布基礎重量.Controls.Add(Me.Text布基礎平家重)
        Me.Group布基礎重量.Controls.Add(Me.Text布基礎無し長)
        Me.Group布基礎重量.Controls.Add(Me.Label248)
        Me.Group布基礎重量.Controls.Add(Me.Text布基礎単位重)
        Me.Group布基礎重量.Controls.Add(Me.Label259)
        Me.Group布基礎重量.Controls.Add(Me.Label249)
        Me.Group布基礎重量.Controls.Add(Me.Text布基礎２階長)
        Me.Group布基礎重量.Controls.Add(Me.Text布基礎平家長)
        Me.Group布基礎重量.Controls.Add(Me.Text布基礎ベース巾)
        Me.Group布基礎重量.Controls.Add(Me.Label250)
        Me.Group布基礎重量.Controls.Add(Me.Text布基礎立壁高2)
        Me.Group布基礎重量.Controls.Add(Me.Text布基礎立壁高1)
        Me.Group布基礎重量.Controls.Add(Me.Text布基礎立壁厚)
        Me.Group布基礎重量.Controls.Add(Me.Label251)
        Me.Group布基礎重量.Controls.Add(Me.Label252)
        Me.Group布基礎重量.Controls.Add(Me.Label253)
        Me.Group布基礎重量.Controls.Add(Me.Label254)
        Me.Group布基礎重量.Controls.Add(Me.Label255)
        Me.Group布基礎重量.Controls.Add(Me.Text布基礎土コン重)
        Me.Group布基礎重量.Controls.Add(Me.Text布基礎コン重)
        Me.Group布基礎重量.Controls.Add(Me.Button布基礎重量計算)
        Me.Group布基礎重量.Controls.Add(Me.Label258)
        Me.Group布基礎重量.Location = New System.Drawing.Point(6, 1574)
        Me.Group布基礎重量.Name = "Group布基礎重量"
        Me.Group布基礎重量.Size = New System.Drawing.Size(808, 135)
        Me.Group布基礎重量.TabIndex = 20
        Me.Group布基礎重量.TabStop = False
        Me.Group布基礎重量.Text = "布基礎重量"
        '
        'Label242
        '
        Me.Label242.AutoSize = True
        Me.Label242.Location = New System.Drawing.Point(600, 13)
        Me.Label242.Name = "Label242"
        Me.Label242.Size = New System.Drawing.Size(35, 12)
        Me.Label242.TabIndex = 97
        Me.Label242.Text = "長(m)"
        '
        'Label257
        '
        Me.Label257.AutoSize = True
        Me.Label257.Location = New System.Drawing.Point(665, 13)
        Me.Label257.Name = "Label257"
        Me.Label257.Size = New System.Drawing.Size(53, 12)
        Me.Label257.TabIndex = 94
        Me.Label257.Text = "重量(kN)"
    End Sub

End Class
