Partial Class maincad
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart15()
        '
        'Label256
        '
        Me.Label256.AutoSize = True
        Me.Label256.Location = New System.Drawing.Point(620, 106)
        Me.Label256.Name = "Label256"
        Me.Label256.Size = New System.Drawing.Size(29, 12)
        Me.Label256.TabIndex = 93
        Me.Label256.Text = "合計"
        '
        'Text布基礎合計重
        '
        Me.Text布基礎合計重.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Text布基礎合計重.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text布基礎合計重.Location = New System.Drawing.Point(664, 103)
        Me.Text布基礎合計重.Name = "Text布基礎合計重"
        Me.Text布基礎合計重.Size = New System.Drawing.Size(55, 19)
        Me.Text布基礎合計重.TabIndex = 92
        Me.Text布基礎合計重.Tag = "304"
        Me.Text布基礎合計重.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text布基礎無し重
        '
        Me.Text布基礎無し重.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text布基礎無し重.Location = New System.Drawing.Point(664, 78)
        Me.Text布基礎無し重.Name = "Text布基礎無し重"
        Me.Text布基礎無し重.Size = New System.Drawing.Size(55, 19)
        Me.Text布基礎無し重.TabIndex = 91
        Me.Text布基礎無し重.Tag = "303"
        Me.Text布基礎無し重.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text布基礎２階重
        '
        Me.Text布基礎２階重.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text布基礎２階重.Location = New System.Drawing.Point(664, 53)
        Me.Text布基礎２階重.Name = "Text布基礎２階重"
        Me.Text布基礎２階重.Size = New System.Drawing.Size(55, 19)
        Me.Text布基礎２階重.TabIndex = 90
        Me.Text布基礎２階重.Tag = "302"
        Me.Text布基礎２階重.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text布基礎平家重
        '
        Me.Text布基礎平家重.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text布基礎平家重.Location = New System.Drawing.Point(664, 28)
        Me.Text布基礎平家重.Name = "Text布基礎平家重"
        Me.Text布基礎平家重.Size = New System.Drawing.Size(55, 19)
        Me.Text布基礎平家重.TabIndex = 89
        Me.Text布基礎平家重.Tag = "301"
        Me.Text布基礎平家重.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text布基礎無し長
        '
        Me.Text布基礎無し長.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text布基礎無し長.Location = New System.Drawing.Point(590, 78)
        Me.Text布基礎無し長.Name = "Text布基礎無し長"
        Me.Text布基礎無し長.Size = New System.Drawing.Size(55, 19)
        Me.Text布基礎無し長.TabIndex = 88
        Me.Text布基礎無し長.Tag = "300"
        Me.Text布基礎無し長.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label248
        '
        Me.Label248.AutoSize = True
        Me.Label248.Location = New System.Drawing.Point(505, 81)
        Me.Label248.Name = "Label248"
        Me.Label248.Size = New System.Drawing.Size(77, 12)
        Me.Label248.TabIndex = 87
        Me.Label248.Text = "指定無し基礎"
        '
        'Text布基礎単位重
        '
        Me.Text布基礎単位重.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text布基礎単位重.Location = New System.Drawing.Point(340, 103)
        Me.Text布基礎単位重.Name = "Text布基礎単位重"
        Me.Text布基礎単位重.Size = New System.Drawing.Size(55, 19)
        Me.Text布基礎単位重.TabIndex = 86
        Me.Text布基礎単位重.Tag = "297"
        Me.Text布基礎単位重.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label259
        '
        Me.Label259.AutoSize = True
        Me.Label259.Location = New System.Drawing.Point(209, 31)
        Me.Label259.Name = "Label259"
        Me.Label259.Size = New System.Drawing.Size(167, 12)
        Me.Label259.TabIndex = 85
        Me.Label259.Text = "コンクリート単位荷重(kN/m3)"
        '
        'Label249
        '
        Me.Label249.AutoSize = True
        Me.Label249.Location = New System.Drawing.Point(505, 31)
        Me.Label249.Name = "Label249"
        Me.Label249.Size = New System.Drawing.Size(65, 12)
        Me.Label249.TabIndex = 82
        Me.Label249.Text = "平家部基礎"
        '
        'Text布基礎２階長
        '
        Me.Text布基礎２階長.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text布基礎２階長.Location = New System.Drawing.Point(590, 53)
        Me.Text布基礎２階長.Name = "Text布基礎２階長"
        Me.Text布基礎２階長.Size = New System.Drawing.Size(55, 19)
        Me.Text布基礎２階長.TabIndex = 81
        Me.Text布基礎２階長.Tag = "299"
        Me.Text布基礎２階長.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text布基礎平家長
        '
        Me.Text布基礎平家長.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text布基礎平家長.Location = New System.Drawing.Point(590, 28)
        Me.Text布基礎平家長.Name = "Text布基礎平家長"
        Me.Text布基礎平家長.Size = New System.Drawing.Size(55, 19)
        Me.Text布基礎平家長.TabIndex = 80
        Me.Text布基礎平家長.Tag = "298"
        Me.Text布基礎平家長.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text布基礎ベース巾
        '
        Me.Text布基礎ベース巾.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text布基礎ベース巾.Location = New System.Drawing.Point(140, 103)
        Me.Text布基礎ベース巾.Name = "Text布基礎ベース巾"
        Me.Text布基礎ベース巾.Size = New System.Drawing.Size(55, 19)
        Me.Text布基礎ベース巾.TabIndex = 78
        Me.Text布基礎ベース巾.Tag = "294"
        Me.Text布基礎ベース巾.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label250
        '
        Me.Label250.AutoSize = True
        Me.Label250.Location = New System.Drawing.Point(209, 106)
        Me.Label250.Name = "Label250"
        Me.Label250.Size = New System.Drawing.Size(125, 12)
        Me.Label250.TabIndex = 77
        Me.Label250.Text = "布基礎単位荷重(kN/m)"
        '
        'Text布基礎立壁高2
        '
        Me.Text布基礎立壁高2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text布基礎立壁高2.Location = New System.Drawing.Point(140, 78)
        Me.Text布基礎立壁高2.Name = "Text布基礎立壁高2"
        Me.Text布基礎立壁高2.Size = New System.Drawing.Size(55, 19)
        Me.Text布基礎立壁高2.TabIndex = 76
        Me.Text布基礎立壁高2.Tag = "293"
        Me.Text布基礎立壁高2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text布基礎立壁高1
        '
        Me.Text布基礎立壁高1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text布基礎立壁高1.Location = New System.Drawing.Point(140, 53)
        Me.Text布基礎立壁高1.Name = "Text布基礎立壁高1"
        Me.Text布基礎立壁高1.Size = New System.Drawing.Size(55, 19)
        Me.Text布基礎立壁高1.TabIndex = 75
        Me.Text布基礎立壁高1.Tag = "292"
        Me.Text布基礎立壁高1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text布基礎立壁厚
        '
        Me.Text布基礎立壁厚.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text布基礎立壁厚.Location = New System.Drawing.Point(140, 28)
        Me.Text布基礎立壁厚.Name = "Text布基礎立壁厚"
        Me.Text布基礎立壁厚.Size = New System.Drawing.Size(55, 19)
        Me.Text布基礎立壁厚.TabIndex = 74
        Me.Text布基礎立壁厚.Tag = "291"
        Me.Text布基礎立壁厚.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label251
        '
        Me.Label251.AutoSize = True
        Me.Label251.Location = New System.Drawing.Point(209, 56)
        Me.Label251.Name = "Label251"
        Me.Label251.Size = New System.Drawing.Size(191, 12)
        Me.Label251.TabIndex = 73
        Me.Label251.Text = "土＋コンクリート単位荷重(kN/m3)"
        '
        'Label252
        '
        Me.Label252.AutoSize = True
        Me.Label252.Location = New System.Drawing.Point(505, 56)
        Me.Label252.Name = "Label252"
        Me.Label252.Size = New System.Drawing.Size(77, 12)
        Me.Label252.TabIndex = 72
        Me.Label252.Text = "２階建部基礎"
        '
        'Label253
        '
        Me.Label253.AutoSize = True
        Me.Label253.Location = New System.Drawing.Point(10, 81)
        Me.Label253.Name = "Label253"
        Me.Label253.Size = New System.Drawing.Size(71, 12)
        Me.Label253.TabIndex = 71
        Me.Label253.Text = "根入深さ(m)"
        '
        'Label254
        '
        Me.Label254.AutoSize = True
        Me.Label254.Location = New System.Drawing.Point(10, 56)
        Me.Label254.Name = "Label254"
        Me.Label254.Size = New System.Drawing.Size(119, 12)
        Me.Label254.TabIndex = 70
        Me.Label254.Text = "立上り壁高ＧＬ上(m)"
        '
        'Label255
        '
        Me.Label255.AutoSize = True
        Me.Label255.Location = New System.Drawing.Point(10, 31)
        Me.Label255.Name = "Label255"
        Me.Label255.Size = New System.Drawing.Size(83, 12)
        Me.Label255.TabIndex = 69
        Me.Label255.Text = "立上り壁厚(m)"
        '
        'Text布基礎土コン重
        '
        Me.Text布基礎土コン重.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text布基礎土コン重.Location = New System.Drawing.Point(402, 53)
        Me.Text布基礎土コン重.Name = "Text布基礎土コン重"
        Me.Text布基礎土コン重.Size = New System.Drawing.Size(55, 19)
        Me.Text布基礎土コン重.TabIndex = 68
        Me.Text布基礎土コン重.Tag = "296"
        Me.Text布基礎土コン重.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text布基礎コン重
        '
        Me.Text布基礎コン重.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text布基礎コン重.Location = New System.Drawing.Point(402, 28)
        Me.Text布基礎コン重.Name = "Text布基礎コン重"
        Me.Text布基礎コン重.Size = New System.Drawing.Size(55, 19)
        Me.Text布基礎コン重.TabIndex = 37
        Me.Text布基礎コン重.Tag = "295"
        Me.Text布基礎コン重.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button布基礎重量計算
        '
        Me.Button布基礎重量計算.Location = New System.Drawing.Point(728, 101)
        Me.Button布基礎重量計算.Name = "Button布基礎重量計算"
        Me.Button布基礎重量計算.Size = New System.Drawing.Size(75, 25)
        Me.Button布基礎重量計算.TabIndex = 50
        Me.Button布基礎重量計算.Text = "重量計算"
        Me.Button布基礎重量計算.UseVisualStyleBackColor = True
        '
        'Label258
        '
        Me.Label258.AutoSize = True
        Me.Label258.Location = New System.Drawing.Point(10, 106)
        Me.Label258.Name = "Label258"
        Me.Label258.Size = New System.Drawing.Size(71, 12)
        Me.Label258.TabIndex = 38
        Me.Label258.Text = "ベース巾(m)"
        '
        'Groupベタ基礎
        '
        Me.Groupベタ基礎.BackColor = System.Drawing.SystemColors.Control
        Me.Groupベタ基礎.Controls.Add(Me.Button地耐力登録8)
        Me.Groupベタ基礎.Controls.Add(Me.Textベタ基礎合計重量)
        Me.Groupベタ基礎.Controls.Add(Me.Label233)
        Me.Groupベタ基礎.Controls.Add(Me.Label222)
        Me.Groupベタ基礎.Controls.Add(Me.Textベタ基礎内立高)
        Me.Groupベタ基礎.Controls.Add(Me.Textベタ基礎外立高)
        Me.Groupベタ基礎.Controls.Add(Me.Textベタ基礎内立重)
        Me.Groupベタ基礎.Controls.Add(Me.Textベタ基礎面)
        Me.Groupベタ基礎.Controls.Add(Me.Label212)
        Me.Groupベタ基礎.Controls.Add(Me.Textベタ基礎厚)
        Me.Groupベタ基礎.Controls.Add(Me.Textベタ基礎内立厚)
        Me.Groupベタ基礎.Controls.Add(Me.Textベタ基礎外立厚)
        Me.Groupベタ基礎.Controls.Add(Me.Label211)
        Me.Groupベタ基礎.Controls.Add(Me.Label185)
        Me.Groupベタ基礎.Controls.Add(Me.Label194)
        Me.Groupベタ基礎.Controls.Add(Me.Label205)
        Me.Groupベタ基礎.Controls.Add(Me.Label206)
        Me.Groupベタ基礎.Controls.Add(Me.Textベタ基礎コン重)
        Me.Groupベタ基礎.Controls.Add(Me.Textベタ基礎内立長)
        Me.Groupベタ基礎.Controls.Add(Me.Textベタ基礎外立長)
        Me.Groupベタ基礎.Controls.Add(Me.Label207)
        Me.Groupベタ基礎.Controls.Add(Me.Textベタ基礎採用重量)
        Me.Groupベタ基礎.Controls.Add(Me.Textベタ基礎重)
        Me.Groupベタ基礎.Controls.Add(Me.Buttonベタ基礎重量計算)
        Me.Groupベタ基礎.Controls.Add(Me.Textベタ基礎外立重)
        Me.Groupベタ基礎.Controls.Add(Me.Label209)
        Me.Groupベタ基礎.Controls.Add(Me.Label210)
        Me.Groupベタ基礎.Location = New System.Drawing.Point(414, 1434)
        Me.Groupベタ基礎.Name = "Groupベタ基礎"
        Me.Groupベタ基礎.Size = New System.Drawing.Size(400, 135)
        Me.Groupベタ基礎.TabIndex = 19
        Me.Groupベタ基礎.TabStop = False
        Me.Groupベタ基礎.Text = "ベタ基礎重量"
        '
        'Textベタ基礎合計重量
        '
        Me.Textベタ基礎合計重量.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Textベタ基礎合計重量.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Textベタ基礎合計重量.Location = New System.Drawing.Point(333, 28)
        Me.Textベタ基礎合計重量.Name = "Textベタ基礎合計重量"
        Me.Textベタ基礎合計重量.ReadOnly = True
        Me.Textベタ基礎合計重量.Size = New System.Drawing.Size(55, 19)
        Me.Textベタ基礎合計重量.TabIndex = 84
        Me.Textベタ基礎合計重量.Tag = "275"
        Me.Textベタ基礎合計重量.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label233
        '
        Me.Label233.AutoSize = True
        Me.Label233.Location = New System.Drawing.Point(318, 13)
        Me.Label233.Name = "Label233"
        Me.Label233.Size = New System.Drawing.Size(77, 12)
        Me.Label233.TabIndex = 83
        Me.Label233.Text = "合計重量(kN)"
        '
        'Label222
        '
        Me.Label222.AutoSize = True
        Me.Label222.Location = New System.Drawing.Point(140, 13)
        Me.Label222.Name = "Label222"
        Me.Label222.Size = New System.Drawing.Size(35, 12)
        Me.Label222.TabIndex = 82
        Me.Label222.Text = "高(m)"
        '
        'Textベタ基礎内立高
        '
        Me.Textベタ基礎内立高.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Textベタ基礎内立高.Location = New System.Drawing.Point(133, 53)
        Me.Textベタ基礎内立高.Name = "Textベタ基礎内立高"
        Me.Textベタ基礎内立高.Size = New System.Drawing.Size(55, 19)
        Me.Textベタ基礎内立高.TabIndex = 81
        Me.Textベタ基礎内立高.Tag = "277"
        Me.Textベタ基礎内立高.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Textベタ基礎外立高
        '
        Me.Textベタ基礎外立高.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Textベタ基礎外立高.Location = New System.Drawing.Point(133, 28)
        Me.Textベタ基礎外立高.Name = "Textベタ基礎外立高"
        Me.Textベタ基礎外立高.Size = New System.Drawing.Size(55, 19)
        Me.Textベタ基礎外立高.TabIndex = 80
        Me.Textベタ基礎外立高.Tag = "272"
        Me.Textベタ基礎外立高.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Textベタ基礎内立重
        '
        Me.Textベタ基礎内立重.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Textベタ基礎内立重.Location = New System.Drawing.Point(255, 53)
        Me.Textベタ基礎内立重.Name = "Textベタ基礎内立重"
        Me.Textベタ基礎内立重.Size = New System.Drawing.Size(55, 19)
        Me.Textベタ基礎内立重.TabIndex = 79
        Me.Textベタ基礎内立重.Tag = "279"
        Me.Textベタ基礎内立重.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Textベタ基礎面
        '
        Me.Textベタ基礎面.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Textベタ基礎面.Location = New System.Drawing.Point(194, 78)
        Me.Textベタ基礎面.Name = "Textベタ基礎面"
        Me.Textベタ基礎面.Size = New System.Drawing.Size(55, 19)
        Me.Textベタ基礎面.TabIndex = 78
        Me.Textベタ基礎面.Tag = "281"
        Me.Textベタ基礎面.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label212
        '
        Me.Label212.AutoSize = True
        Me.Label212.Location = New System.Drawing.Point(82, 13)
        Me.Label212.Name = "Label212"
        Me.Label212.Size = New System.Drawing.Size(35, 12)
        Me.Label212.TabIndex = 77
        Me.Label212.Text = "厚(m)"
        '
        'Textベタ基礎厚
        '
        Me.Textベタ基礎厚.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Textベタ基礎厚.Location = New System.Drawing.Point(72, 78)
        Me.Textベタ基礎厚.Name = "Textベタ基礎厚"
        Me.Textベタ基礎厚.Size = New System.Drawing.Size(55, 19)
        Me.Textベタ基礎厚.TabIndex = 76
        Me.Textベタ基礎厚.Tag = "280"
        Me.Textベタ基礎厚.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Textベタ基礎内立厚
        '
        Me.Textベタ基礎内立厚.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Textベタ基礎内立厚.Location = New System.Drawing.Point(72, 53)
        Me.Textベタ基礎内立厚.Name = "Textベタ基礎内立厚"
        Me.Textベタ基礎内立厚.Size = New System.Drawing.Size(55, 19)
        Me.Textベタ基礎内立厚.TabIndex = 75
        Me.Textベタ基礎内立厚.Tag = "276"
        Me.Textベタ基礎内立厚.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Textベタ基礎外立厚
        '
        Me.Textベタ基礎外立厚.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Textベタ基礎外立厚.Location = New System.Drawing.Point(72, 28)
        Me.Textベタ基礎外立厚.Name = "Textベタ基礎外立厚"
        Me.Textベタ基礎外立厚.Size = New System.Drawing.Size(55, 19)
        Me.Textベタ基礎外立厚.TabIndex = 74
        Me.Textベタ基礎外立厚.Tag = "271"
        Me.Textベタ基礎外立厚.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label211
        '
        Me.Label211.AutoSize = True
        Me.Label211.Location = New System.Drawing.Point(6, 106)
        Me.Label211.Name = "Label211"
        Me.Label211.Size = New System.Drawing.Size(167, 12)
        Me.Label211.TabIndex = 73
        Me.Label211.Text = "コンクリート単位荷重(kN/m3)"
        '
        'Label185
        '
        Me.Label185.AutoSize = True
        Me.Label185.Location = New System.Drawing.Point(204, 13)
        Me.Label185.Name = "Label185"
        Me.Label185.Size = New System.Drawing.Size(35, 12)
        Me.Label185.TabIndex = 72
        Me.Label185.Text = "長(m)"
        '
        'Label194
        '
        Me.Label194.AutoSize = True
        Me.Label194.Location = New System.Drawing.Point(6, 81)
        Me.Label194.Name = "Label194"
        Me.Label194.Size = New System.Drawing.Size(53, 12)
        Me.Label194.TabIndex = 71
        Me.Label194.Text = "ベタ基礎"
        '
        'Label205
        '
        Me.Label205.AutoSize = True
        Me.Label205.Location = New System.Drawing.Point(6, 56)
        Me.Label205.Name = "Label205"
        Me.Label205.Size = New System.Drawing.Size(65, 12)
        Me.Label205.TabIndex = 70
        Me.Label205.Text = "内部立上り"
        '
        'Label206
        '
        Me.Label206.AutoSize = True
        Me.Label206.Location = New System.Drawing.Point(6, 31)
        Me.Label206.Name = "Label206"
        Me.Label206.Size = New System.Drawing.Size(65, 12)
        Me.Label206.TabIndex = 69
        Me.Label206.Text = "外周立上り"
        '
        'Textベタ基礎コン重
        '
        Me.Textベタ基礎コン重.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Textベタ基礎コン重.Location = New System.Drawing.Point(194, 103)
        Me.Textベタ基礎コン重.Name = "Textベタ基礎コン重"
        Me.Textベタ基礎コン重.Size = New System.Drawing.Size(55, 19)
        Me.Textベタ基礎コン重.TabIndex = 68
        Me.Textベタ基礎コン重.Tag = "284"
        Me.Textベタ基礎コン重.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Textベタ基礎内立長
        '
        Me.Textベタ基礎内立長.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Textベタ基礎内立長.Location = New System.Drawing.Point(194, 53)
        Me.Textベタ基礎内立長.Name = "Textベタ基礎内立長"
        Me.Textベタ基礎内立長.Size = New System.Drawing.Size(55, 19)
        Me.Textベタ基礎内立長.TabIndex = 67
        Me.Textベタ基礎内立長.Tag = "278"
        Me.Textベタ基礎内立長.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Textベタ基礎外立長
        '
        Me.Textベタ基礎外立長.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Textベタ基礎外立長.Location = New System.Drawing.Point(194, 28)
        Me.Textベタ基礎外立長.Name = "Textベタ基礎外立長"
        Me.Textベタ基礎外立長.Size = New System.Drawing.Size(55, 19)
        Me.Textベタ基礎外立長.TabIndex = 66
        Me.Textベタ基礎外立長.Tag = "273"
        Me.Textベタ基礎外立長.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label207
        '
        Me.Label207.AutoSize = True
        Me.Label207.Location = New System.Drawing.Point(320, 63)
        Me.Label207.Name = "Label207"
        Me.Label207.Size = New System.Drawing.Size(77, 12)
        Me.Label207.TabIndex = 57
        Me.Label207.Text = "採用重量(kN)"
        '
        'Textベタ基礎採用重量
        '
        Me.Textベタ基礎採用重量.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Textベタ基礎採用重量.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Textベタ基礎採用重量.Location = New System.Drawing.Point(333, 78)
        Me.Textベタ基礎採用重量.Name = "Textベタ基礎採用重量"
        Me.Textベタ基礎採用重量.Size = New System.Drawing.Size(55, 19)
        Me.Textベタ基礎採用重量.TabIndex = 56
        Me.Textベタ基礎採用重量.Tag = "283"
        Me.Textベタ基礎採用重量.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Textベタ基礎重
        '
        Me.Textベタ基礎重.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Textベタ基礎重.Location = New System.Drawing.Point(255, 78)
        Me.Textベタ基礎重.Name = "Textベタ基礎重"
        Me.Textベタ基礎重.Size = New System.Drawing.Size(55, 19)
        Me.Textベタ基礎重.TabIndex = 37
        Me.Textベタ基礎重.Tag = "282"
        Me.Textベタ基礎重.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Buttonベタ基礎重量計算
        '
        Me.Buttonベタ基礎重量計算.Location = New System.Drawing.Point(322, 103)
        Me.Buttonベタ基礎重量計算.Name = "Buttonベタ基礎重量計算"
        Me.Buttonベタ基礎重量計算.Size = New System.Drawing.Size(70, 25)
        Me.Buttonベタ基礎重量計算.TabIndex = 50
        Me.Buttonベタ基礎重量計算.Text = "重量計算"
        Me.Buttonベタ基礎重量計算.UseVisualStyleBackColor = True
        '
        'Textベタ基礎外立重
        '
        Me.Textベタ基礎外立重.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Textベタ基礎外立重.Location = New System.Drawing.Point(255, 28)
        Me.Textベタ基礎外立重.Name = "Textベタ基礎外立重"
        Me.Textベタ基礎外立重.Size = New System.Drawing.Size(55, 19)
        Me.Textベタ基礎外立重.TabIndex = 46
        Me.Textベタ基礎外立重.Tag = "274"
        Me.Textベタ基礎外立重.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label209
        '
        Me.Label209.AutoSize = True
        Me.Label209.Location = New System.Drawing.Point(256, 13)
        Me.Label209.Name = "Label209"
        Me.Label209.Size = New System.Drawing.Size(53, 12)
        Me.Label209.TabIndex = 39
        Me.Label209.Text = "重量(kN)"
        '
        'Label210
        '
        Me.Label210.AutoSize = True
        Me.Label210.Location = New System.Drawing.Point(161, 81)
        Me.Label210.Name = "Label210"
        Me.Label210.Size = New System.Drawing.Size(29, 12)
        Me.Label210.TabIndex = 38
        Me.Label210.Text = "面積"
        '
        'Group床重量3
        '
        Me.Group床重量3.BackColor = System.Drawing.SystemColors.Control
        Me.Group床重量3.Controls.Add(Me.GroupBox23)
        Me.Group床重量3.Controls.Add(Me.Label197)
        Me.Group床重量3.Controls.Add(Me.Label198)
        Me.Group床重量3.Controls.Add(Me.Label199)
        Me.Group床重量3.Controls.Add(Me.Label200)
        Me.Group床重量3.Controls.Add(Me.Text床仕上重量33)
        Me.Group床重量3.Controls.Add(Me.Text床仕上重量32)
        Me.Group床重量3.Controls.Add(Me.Text床仕上重量31)
        Me.Group床重量3.Controls.Add(Me.Label18)
        Me.Group床重量3.Controls.Add(Me.Text床採用重量3)
        Me.Group床重量3.Controls.Add(Me.Label24)
        Me.Group床重量3.Controls.Add(Me.Text床積載荷重3)
        Me.Group床重量3.Controls.Add(Me.Button床重量計算3)
        Me.Group床重量3.Controls.Add(Me.Button床面積計算3)
        Me.Group床重量3.Controls.Add(Me.Text床重量3)
        Me.Group床重量3.Controls.Add(Me.Text床面積3)
        Me.Group床重量3.Controls.Add(Me.Label25)
        Me.Group床重量3.Controls.Add(Me.Label204)
        Me.Group床重量3.Location = New System.Drawing.Point(6, 1434)
        Me.Group床重量3.Name = "Group床重量3"
        Me.Group床重量3.Size = New System.Drawing.Size(400, 135)
        Me.Group床重量3.TabIndex = 18
        Me.Group床重量3.TabStop = False
        Me.Group床重量3.Text = "床重量"
        Me.Group床重量3.Visible = False
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.Radio床仕上30)
        Me.GroupBox23.Controls.Add(Me.Radio床仕上32)
        Me.GroupBox23.Controls.Add(Me.Radio床仕上31)
        Me.GroupBox23.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(130, 80)
        Me.GroupBox23.TabIndex = 73
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "床荷重kN/㎡"
        '
        'Radio床仕上30
        '
        Me.Radio床仕上30.AutoSize = True
        Me.Radio床仕上30.Location = New System.Drawing.Point(7, 15)
        Me.Radio床仕上30.Name = "Radio床仕上30"
        Me.Radio床仕上30.Size = New System.Drawing.Size(71, 16)
        Me.Radio床仕上30.TabIndex = 51
        Me.Radio床仕上30.TabStop = True
        Me.Radio床仕上30.Text = "指定なし"
        Me.Radio床仕上30.UseVisualStyleBackColor = True
        '
        'Radio床仕上32
        '
        Me.Radio床仕上32.AutoSize = True
        Me.Radio床仕上32.Location = New System.Drawing.Point(7, 47)
        Me.Radio床仕上32.Name = "Radio床仕上32"
        Me.Radio床仕上32.Size = New System.Drawing.Size(119, 16)
        Me.Radio床仕上32.TabIndex = 45
        Me.Radio床仕上32.TabStop = True
        Me.Radio床仕上32.Text = "畳敷(床板・根太)"
        Me.Radio床仕上32.UseVisualStyleBackColor = True
        '
        'Radio床仕上31
        '
        Me.Radio床仕上31.AutoSize = True
        Me.Radio床仕上31.Location = New System.Drawing.Point(7, 31)
        Me.Radio床仕上31.Name = "Radio床仕上31"
        Me.Radio床仕上31.Size = New System.Drawing.Size(83, 16)
        Me.Radio床仕上31.TabIndex = 44
        Me.Radio床仕上31.TabStop = True
        Me.Radio床仕上31.Text = "板張(根太)"
        Me.Radio床仕上31.UseVisualStyleBackColor = True
        '
        'Label197
        '
        Me.Label197.AutoSize = True
        Me.Label197.Location = New System.Drawing.Point(190, 13)
        Me.Label197.Name = "Label197"
        Me.Label197.Size = New System.Drawing.Size(47, 12)
        Me.Label197.TabIndex = 72
        Me.Label197.Text = "(kN/㎡)"
        '
        'Label198
        '
        Me.Label198.AutoSize = True
        Me.Label198.Location = New System.Drawing.Point(140, 81)
        Me.Label198.Name = "Label198"
        Me.Label198.Size = New System.Drawing.Size(29, 12)
        Me.Label198.TabIndex = 71
        Me.Label198.Text = "天井"
        '
        'Label199
        '
        Me.Label199.AutoSize = True
        Me.Label199.Location = New System.Drawing.Point(140, 56)
        Me.Label199.Name = "Label199"
        Me.Label199.Size = New System.Drawing.Size(41, 12)
        Me.Label199.TabIndex = 70
        Me.Label199.Text = "床ばり"
        '
        'Label200
        '
        Me.Label200.AutoSize = True
        Me.Label200.Location = New System.Drawing.Point(140, 31)
        Me.Label200.Name = "Label200"
        Me.Label200.Size = New System.Drawing.Size(41, 12)
        Me.Label200.TabIndex = 69
        Me.Label200.Text = "床仕上"
        '
        'Text床仕上重量33
        '
        Me.Text床仕上重量33.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床仕上重量33.Location = New System.Drawing.Point(185, 78)
        Me.Text床仕上重量33.Name = "Text床仕上重量33"
        Me.Text床仕上重量33.Size = New System.Drawing.Size(55, 19)
        Me.Text床仕上重量33.TabIndex = 68
        Me.Text床仕上重量33.Tag = "263"
        Me.Text床仕上重量33.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text床仕上重量32
        '
        Me.Text床仕上重量32.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床仕上重量32.Location = New System.Drawing.Point(185, 53)
        Me.Text床仕上重量32.Name = "Text床仕上重量32"
        Me.Text床仕上重量32.Size = New System.Drawing.Size(55, 19)
        Me.Text床仕上重量32.TabIndex = 67
        Me.Text床仕上重量32.Tag = "262"
        Me.Text床仕上重量32.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text床仕上重量31
        '
        Me.Text床仕上重量31.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床仕上重量31.Location = New System.Drawing.Point(185, 28)
        Me.Text床仕上重量31.Name = "Text床仕上重量31"
        Me.Text床仕上重量31.Size = New System.Drawing.Size(55, 19)
        Me.Text床仕上重量31.TabIndex = 66
        Me.Text床仕上重量31.Tag = "261"
        Me.Text床仕上重量31.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(320, 63)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(77, 12)
        Me.Label18.TabIndex = 57
        Me.Label18.Text = "採用重量(kN)"
        '
        'Text床採用重量3
        '
        Me.Text床採用重量3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Text床採用重量3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床採用重量3.Location = New System.Drawing.Point(333, 78)
        Me.Text床採用重量3.Name = "Text床採用重量3"
        Me.Text床採用重量3.Size = New System.Drawing.Size(55, 19)
        Me.Text床採用重量3.TabIndex = 56
        Me.Text床採用重量3.Tag = "267"
        Me.Text床採用重量3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(260, 63)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(53, 12)
        Me.Label24.TabIndex = 54
        Me.Label24.Text = "積載荷重"
        '
        'Text床積載荷重3
        '
        Me.Text床積載荷重3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床積載荷重3.Location = New System.Drawing.Point(260, 78)
        Me.Text床積載荷重3.Name = "Text床積載荷重3"
        Me.Text床積載荷重3.Size = New System.Drawing.Size(55, 19)
        Me.Text床積載荷重3.TabIndex = 37
        Me.Text床積載荷重3.Tag = "266"
        Me.Text床積載荷重3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button床重量計算3
        '
        Me.Button床重量計算3.Location = New System.Drawing.Point(322, 103)
        Me.Button床重量計算3.Name = "Button床重量計算3"
        Me.Button床重量計算3.Size = New System.Drawing.Size(70, 25)
        Me.Button床重量計算3.TabIndex = 50
        Me.Button床重量計算3.Text = "重量計算"
        Me.Button床重量計算3.UseVisualStyleBackColor = True
        '
        'Text床重量3
        '
        Me.Text床重量3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text床重量3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床重量3.Location = New System.Drawing.Point(333, 28)
        Me.Text床重量3.Name = "Text床重量3"
        Me.Text床重量3.ReadOnly = True
        Me.Text床重量3.Size = New System.Drawing.Size(55, 19)
        Me.Text床重量3.TabIndex = 47
        Me.Text床重量3.Tag = "265"
        Me.Text床重量3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text床面積3
        '
        Me.Text床面積3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床面積3.Location = New System.Drawing.Point(260, 28)
        Me.Text床面積3.Name = "Text床面積3"
        Me.Text床面積3.Size = New System.Drawing.Size(55, 19)
        Me.Text床面積3.TabIndex = 46
        Me.Text床面積3.Tag = "264"
        Me.Text床面積3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(335, 13)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(53, 12)
        Me.Label25.TabIndex = 39
        Me.Label25.Text = "重量(kN)"
        '
        'Label204
        '
        Me.Label204.AutoSize = True
        Me.Label204.Location = New System.Drawing.Point(260, 13)
        Me.Label204.Name = "Label204"
        Me.Label204.Size = New System.Drawing.Size(53, 12)
        Me.Label204.TabIndex = 38
        Me.Label204.Text = "面積(㎡)"
        '
        'Group内壁重量3
        '
        Me.Group内壁重量3.BackColor = System.Drawing.SystemColors.Control
        Me.Group内壁重量3.Controls.Add(Me.Text内壁開口面積3)
        Me.Group内壁重量3.Controls.Add(Me.Button内壁長計算3)
        Me.Group内壁重量3.Controls.Add(Me.Text内壁採用重量3)
        Me.Group内壁重量3.Controls.Add(Me.Label188)
        Me.Group内壁重量3.Controls.Add(Me.Label189)
        Me.Group内壁重量3.Controls.Add(Me.Label190)
        Me.Group内壁重量3.Controls.Add(Me.Label191)
        Me.Group内壁重量3.Controls.Add(Me.Label192)
        Me.Group内壁重量3.Controls.Add(Me.Text内壁仕上重量33)
        Me.Group内壁重量3.Controls.Add(Me.Text内壁仕上重量32)
        Me.Group内壁重量3.Controls.Add(Me.Label193)
        Me.Group内壁重量3.Controls.Add(Me.Text内壁仕上重量31)
        Me.Group内壁重量3.Controls.Add(Me.Text内壁開口率3)
        Me.Group内壁重量3.Controls.Add(Me.Text内壁長3)
        Me.Group内壁重量3.Controls.Add(Me.Button内壁重量計算3)
        Me.Group内壁重量3.Controls.Add(Me.Button内壁面積計算3)
        Me.Group内壁重量3.Controls.Add(Me.Text内壁重量3)
        Me.Group内壁重量3.Controls.Add(Me.Text内壁面積3)
        Me.Group内壁重量3.Controls.Add(Me.GroupBox24)
        Me.Group内壁重量3.Controls.Add(Me.Label195)
        Me.Group内壁重量3.Controls.Add(Me.Label196)
        Me.Group内壁重量3.Controls.Add(Me.Check内壁開口面積率3)
        Me.Group内壁重量3.Location = New System.Drawing.Point(414, 1293)
        Me.Group内壁重量3.Name = "Group内壁重量3"
        Me.Group内壁重量3.Size = New System.Drawing.Size(400, 135)
        Me.Group内壁重量3.TabIndex = 17
        Me.Group内壁重量3.TabStop = False
        Me.Group内壁重量3.Text = "内壁重量"
        '
        'Text内壁採用重量3
        '
        Me.Text内壁採用重量3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Text内壁採用重量3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁採用重量3.Location = New System.Drawing.Point(333, 78)
        Me.Text内壁採用重量3.Name = "Text内壁採用重量3"
        Me.Text内壁採用重量3.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁採用重量3.TabIndex = 70
        Me.Text内壁採用重量3.Tag = "259"
        Me.Text内壁採用重量3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label188
        '
        Me.Label188.AutoSize = True
        Me.Label188.Location = New System.Drawing.Point(320, 63)
        Me.Label188.Name = "Label188"
        Me.Label188.Size = New System.Drawing.Size(77, 12)
        Me.Label188.TabIndex = 69
        Me.Label188.Text = "採用重量(kN)"
        '
        'Label189
        '
        Me.Label189.AutoSize = True
        Me.Label189.Location = New System.Drawing.Point(155, 13)
        Me.Label189.Name = "Label189"
        Me.Label189.Size = New System.Drawing.Size(47, 12)
        Me.Label189.TabIndex = 66
        Me.Label189.Text = "(kN/㎡)"
        '
        'Label190
        '
        Me.Label190.AutoSize = True
        Me.Label190.Location = New System.Drawing.Point(120, 81)
        Me.Label190.Name = "Label190"
        Me.Label190.Size = New System.Drawing.Size(29, 12)
        Me.Label190.TabIndex = 63
        Me.Label190.Text = "軸組"
        '
        'Label191
        '
        Me.Label191.AutoSize = True
        Me.Label191.Location = New System.Drawing.Point(120, 56)
        Me.Label191.Name = "Label191"
        Me.Label191.Size = New System.Drawing.Size(29, 12)
        Me.Label191.TabIndex = 62
        Me.Label191.Text = "内部"
        '
        'Label192
        '
        Me.Label192.AutoSize = True
        Me.Label192.Location = New System.Drawing.Point(120, 31)
        Me.Label192.Name = "Label192"
        Me.Label192.Size = New System.Drawing.Size(29, 12)
        Me.Label192.TabIndex = 61
        Me.Label192.Text = "内部"
        '
        'Text内壁仕上重量33
        '
        Me.Text内壁仕上重量33.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁仕上重量33.Location = New System.Drawing.Point(150, 78)
        Me.Text内壁仕上重量33.Name = "Text内壁仕上重量33"
        Me.Text内壁仕上重量33.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁仕上重量33.TabIndex = 57
        Me.Text内壁仕上重量33.Tag = "253"
        Me.Text内壁仕上重量33.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text内壁仕上重量32
        '
        Me.Text内壁仕上重量32.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁仕上重量32.Location = New System.Drawing.Point(150, 53)
        Me.Text内壁仕上重量32.Name = "Text内壁仕上重量32"
        Me.Text内壁仕上重量32.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁仕上重量32.TabIndex = 56
        Me.Text内壁仕上重量32.Tag = "252"
        Me.Text内壁仕上重量32.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label193
        '
        Me.Label193.AutoSize = True
        Me.Label193.Location = New System.Drawing.Point(211, 13)
        Me.Label193.Name = "Label193"
        Me.Label193.Size = New System.Drawing.Size(47, 12)
        Me.Label193.TabIndex = 55
        Me.Label193.Text = "長さ(m)"
        '
        'Text内壁仕上重量31
        '
        Me.Text内壁仕上重量31.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁仕上重量31.Location = New System.Drawing.Point(150, 28)
        Me.Text内壁仕上重量31.Name = "Text内壁仕上重量31"
        Me.Text内壁仕上重量31.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁仕上重量31.TabIndex = 42
        Me.Text内壁仕上重量31.Tag = "251"
        Me.Text内壁仕上重量31.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text内壁長3
        '
        Me.Text内壁長3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁長3.Location = New System.Drawing.Point(211, 28)
        Me.Text内壁長3.Name = "Text内壁長3"
        Me.Text内壁長3.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁長3.TabIndex = 40
        Me.Text内壁長3.Tag = "254"
        Me.Text内壁長3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button内壁重量計算3
        '
        Me.Button内壁重量計算3.Location = New System.Drawing.Point(322, 103)
        Me.Button内壁重量計算3.Name = "Button内壁重量計算3"
        Me.Button内壁重量計算3.Size = New System.Drawing.Size(70, 25)
        Me.Button内壁重量計算3.TabIndex = 50
        Me.Button内壁重量計算3.Text = "重量計算"
        Me.Button内壁重量計算3.UseVisualStyleBackColor = True
        '
        'Text内壁重量3
        '
        Me.Text内壁重量3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text内壁重量3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁重量3.Location = New System.Drawing.Point(333, 28)
        Me.Text内壁重量3.Name = "Text内壁重量3"
        Me.Text内壁重量3.ReadOnly = True
        Me.Text内壁重量3.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁重量3.TabIndex = 47
        Me.Text内壁重量3.Tag = "256"
        Me.Text内壁重量3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.Radio内壁仕上30)
        Me.GroupBox24.Controls.Add(Me.Radio内壁仕上32)
        Me.GroupBox24.Controls.Add(Me.Radio内壁仕上31)
        Me.GroupBox24.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(110, 80)
        Me.GroupBox24.TabIndex = 43
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "内壁荷重  kN/㎡"
        '
        'Radio内壁仕上30
        '
        Me.Radio内壁仕上30.AutoSize = True
        Me.Radio内壁仕上30.Location = New System.Drawing.Point(7, 15)
        Me.Radio内壁仕上30.Name = "Radio内壁仕上30"
        Me.Radio内壁仕上30.Size = New System.Drawing.Size(71, 16)
        Me.Radio内壁仕上30.TabIndex = 49
        Me.Radio内壁仕上30.TabStop = True
        Me.Radio内壁仕上30.Text = "指定なし"
        Me.Radio内壁仕上30.UseVisualStyleBackColor = True
        '
        'Radio内壁仕上32
        '
        Me.Radio内壁仕上32.AutoSize = True
        Me.Radio内壁仕上32.Location = New System.Drawing.Point(7, 47)
        Me.Radio内壁仕上32.Name = "Radio内壁仕上32"
        Me.Radio内壁仕上32.Size = New System.Drawing.Size(71, 16)
        Me.Radio内壁仕上32.TabIndex = 45
        Me.Radio内壁仕上32.TabStop = True
        Me.Radio内壁仕上32.Text = "重い内壁"
        Me.Radio内壁仕上32.UseVisualStyleBackColor = True
        '
        'Radio内壁仕上31
        '
        Me.Radio内壁仕上31.AutoSize = True
        Me.Radio内壁仕上31.Location = New System.Drawing.Point(7, 31)
        Me.Radio内壁仕上31.Name = "Radio内壁仕上31"
        Me.Radio内壁仕上31.Size = New System.Drawing.Size(71, 16)
        Me.Radio内壁仕上31.TabIndex = 44
        Me.Radio内壁仕上31.TabStop = True
        Me.Radio内壁仕上31.Text = "軽い内壁"
        Me.Radio内壁仕上31.UseVisualStyleBackColor = True
        '
        'Label195
        '
        Me.Label195.AutoSize = True
        Me.Label195.Location = New System.Drawing.Point(335, 13)
        Me.Label195.Name = "Label195"
        Me.Label195.Size = New System.Drawing.Size(53, 12)
        Me.Label195.TabIndex = 39
        Me.Label195.Text = "重量(kN)"
        '
        'Label196
        '
        Me.Label196.AutoSize = True
        Me.Label196.Location = New System.Drawing.Point(272, 13)
        Me.Label196.Name = "Label196"
        Me.Label196.Size = New System.Drawing.Size(53, 12)
        Me.Label196.TabIndex = 38
        Me.Label196.Text = "面積(㎡)"
        '
        'Group外壁重量3
        '
        Me.Group外壁重量3.BackColor = System.Drawing.SystemColors.Control
        Me.Group外壁重量3.Controls.Add(Me.Text外壁開口面積3)
        Me.Group外壁重量3.Controls.Add(Me.Button外壁長計算3)
        Me.Group外壁重量3.Controls.Add(Me.Text外壁採用重量3)
        Me.Group外壁重量3.Controls.Add(Me.Label179)
        Me.Group外壁重量3.Controls.Add(Me.Label180)
        Me.Group外壁重量3.Controls.Add(Me.Label181)
        Me.Group外壁重量3.Controls.Add(Me.Label182)
        Me.Group外壁重量3.Controls.Add(Me.Label183)
        Me.Group外壁重量3.Controls.Add(Me.Text外壁仕上重量33)
        Me.Group外壁重量3.Controls.Add(Me.Text外壁仕上重量32)
        Me.Group外壁重量3.Controls.Add(Me.Label184)
        Me.Group外壁重量3.Controls.Add(Me.Text外壁仕上重量31)
        Me.Group外壁重量3.Controls.Add(Me.Text外壁開口率3)
        Me.Group外壁重量3.Controls.Add(Me.Text外壁長3)
        Me.Group外壁重量3.Controls.Add(Me.Button外壁重量計算3)
        Me.Group外壁重量3.Controls.Add(Me.Button外壁面積計算3)
        Me.Group外壁重量3.Controls.Add(Me.Text外壁重量3)
        Me.Group外壁重量3.Controls.Add(Me.Text外壁面積3)
        Me.Group外壁重量3.Controls.Add(Me.GroupBox25)
        Me.Group外壁重量3.Controls.Add(Me.Label186)
        Me.Group外壁重量3.Controls.Add(Me.Label187)
        Me.Group外壁重量3.Controls.Add(Me.Check外壁開口面積率3)
        Me.Group外壁重量3.Location = New System.Drawing.Point(6, 1293)
        Me.Group外壁重量3.Name = "Group外壁重量3"
        Me.Group外壁重量3.Size = New System.Drawing.Size(400, 135)
        Me.Group外壁重量3.TabIndex = 16
        Me.Group外壁重量3.TabStop = False
        Me.Group外壁重量3.Text = "外壁重量"
        '
        'Text外壁採用重量3
        '
        Me.Text外壁採用重量3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Text外壁採用重量3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁採用重量3.Location = New System.Drawing.Point(333, 78)
        Me.Text外壁採用重量3.Name = "Text外壁採用重量3"
        Me.Text外壁採用重量3.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁採用重量3.TabIndex = 68
        Me.Text外壁採用重量3.Tag = "249"
        Me.Text外壁採用重量3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label179
        '
        Me.Label179.AutoSize = True
        Me.Label179.Location = New System.Drawing.Point(320, 63)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(77, 12)
        Me.Label179.TabIndex = 67
        Me.Label179.Text = "採用重量(kN)"
        '
        'Label180
        '
        Me.Label180.AutoSize = True
        Me.Label180.Location = New System.Drawing.Point(155, 13)
        Me.Label180.Name = "Label180"
        Me.Label180.Size = New System.Drawing.Size(47, 12)
        Me.Label180.TabIndex = 65
        Me.Label180.Text = "(kN/㎡)"
        '
        'Label181
        '
        Me.Label181.AutoSize = True
        Me.Label181.Location = New System.Drawing.Point(120, 81)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(29, 12)
        Me.Label181.TabIndex = 60
        Me.Label181.Text = "軸組"
        '
        'Label182
        '
        Me.Label182.AutoSize = True
        Me.Label182.Location = New System.Drawing.Point(120, 56)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(29, 12)
        Me.Label182.TabIndex = 59
        Me.Label182.Text = "内部"
        '
        'Label183
        '
        Me.Label183.AutoSize = True
        Me.Label183.Location = New System.Drawing.Point(120, 31)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(29, 12)
        Me.Label183.TabIndex = 58
        Me.Label183.Text = "外部"
        '
        'Text外壁仕上重量33
        '
        Me.Text外壁仕上重量33.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁仕上重量33.Location = New System.Drawing.Point(150, 78)
        Me.Text外壁仕上重量33.Name = "Text外壁仕上重量33"
        Me.Text外壁仕上重量33.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁仕上重量33.TabIndex = 57
        Me.Text外壁仕上重量33.Tag = "243"
        Me.Text外壁仕上重量33.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text外壁仕上重量32
        '
        Me.Text外壁仕上重量32.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁仕上重量32.Location = New System.Drawing.Point(150, 53)
        Me.Text外壁仕上重量32.Name = "Text外壁仕上重量32"
        Me.Text外壁仕上重量32.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁仕上重量32.TabIndex = 56
        Me.Text外壁仕上重量32.Tag = "242"
        Me.Text外壁仕上重量32.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label184
        '
        Me.Label184.AutoSize = True
        Me.Label184.Location = New System.Drawing.Point(211, 13)
        Me.Label184.Name = "Label184"
        Me.Label184.Size = New System.Drawing.Size(47, 12)
        Me.Label184.TabIndex = 55
        Me.Label184.Text = "長さ(m)"
        '
        'Text外壁仕上重量31
        '
        Me.Text外壁仕上重量31.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁仕上重量31.Location = New System.Drawing.Point(150, 28)
        Me.Text外壁仕上重量31.Name = "Text外壁仕上重量31"
        Me.Text外壁仕上重量31.Size = New System.Drawing.Size(55, 19)
    End Sub
End Class
