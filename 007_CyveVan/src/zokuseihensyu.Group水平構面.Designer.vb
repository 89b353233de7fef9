Partial Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.Label金符00.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(141, 105)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(41, 12)
        Me.Label92.TabIndex = 74
        Me.Label92.Tag = ""
        Me.Label92.Text = "5.6 超"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(14, 32)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(53, 12)
        Me.Label104.TabIndex = 32
        Me.Label104.Tag = ""
        Me.Label104.Text = "0.0 以下"
        '
        'Radio接金56
        '
        Me.Radio接金56.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio接金56.BackColor = System.Drawing.SystemColors.Control
        Me.Radio接金56.Location = New System.Drawing.Point(130, 84)
        Me.Radio接金56.Name = "Radio接金56"
        Me.Radio接金56.Size = New System.Drawing.Size(62, 18)
        Me.Radio接金56.TabIndex = 22
        Me.Radio接金56.TabStop = True
        Me.Radio接金56.Tag = "9"
        Me.Radio接金56.Text = "5.6 以下"
        Me.Radio接金56.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio接金56.UseVisualStyleBackColor = False
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(27, 15)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(29, 12)
        Me.Label108.TabIndex = 31
        Me.Label108.Text = "Ｎ値"
        '
        'Radio接金065
        '
        Me.Radio接金065.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio接金065.BackColor = System.Drawing.SystemColors.Control
        Me.Radio接金065.Location = New System.Drawing.Point(10, 47)
        Me.Radio接金065.Name = "Radio接金065"
        Me.Radio接金065.Size = New System.Drawing.Size(62, 18)
        Me.Radio接金065.TabIndex = 14
        Me.Radio接金065.TabStop = True
        Me.Radio接金065.Tag = "1"
        Me.Radio接金065.Text = "0.65以下"
        Me.Radio接金065.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio接金065.UseVisualStyleBackColor = False
        '
        'Radio接金47
        '
        Me.Radio接金47.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio接金47.BackColor = System.Drawing.SystemColors.Control
        Me.Radio接金47.Location = New System.Drawing.Point(130, 66)
        Me.Radio接金47.Name = "Radio接金47"
        Me.Radio接金47.Size = New System.Drawing.Size(62, 18)
        Me.Radio接金47.TabIndex = 21
        Me.Radio接金47.TabStop = True
        Me.Radio接金47.Tag = "8"
        Me.Radio接金47.Text = "4.7 以下"
        Me.Radio接金47.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio接金47.UseVisualStyleBackColor = False
        '
        'Radio接金10
        '
        Me.Radio接金10.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio接金10.BackColor = System.Drawing.SystemColors.Control
        Me.Radio接金10.Location = New System.Drawing.Point(10, 66)
        Me.Radio接金10.Name = "Radio接金10"
        Me.Radio接金10.Size = New System.Drawing.Size(62, 18)
        Me.Radio接金10.TabIndex = 15
        Me.Radio接金10.TabStop = True
        Me.Radio接金10.Tag = "2"
        Me.Radio接金10.Text = "1.0 以下"
        Me.Radio接金10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio接金10.UseVisualStyleBackColor = False
        '
        'Radio接金37
        '
        Me.Radio接金37.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio接金37.BackColor = System.Drawing.SystemColors.Control
        Me.Radio接金37.Location = New System.Drawing.Point(130, 47)
        Me.Radio接金37.Name = "Radio接金37"
        Me.Radio接金37.Size = New System.Drawing.Size(62, 18)
        Me.Radio接金37.TabIndex = 20
        Me.Radio接金37.TabStop = True
        Me.Radio接金37.Tag = "7"
        Me.Radio接金37.Text = "3.7 以下"
        Me.Radio接金37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio接金37.UseVisualStyleBackColor = False
        '
        'Radio接金14
        '
        Me.Radio接金14.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio接金14.BackColor = System.Drawing.SystemColors.Control
        Me.Radio接金14.Location = New System.Drawing.Point(10, 84)
        Me.Radio接金14.Name = "Radio接金14"
        Me.Radio接金14.Size = New System.Drawing.Size(62, 18)
        Me.Radio接金14.TabIndex = 16
        Me.Radio接金14.TabStop = True
        Me.Radio接金14.Tag = "3"
        Me.Radio接金14.Text = "1.4 以下"
        Me.Radio接金14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio接金14.UseVisualStyleBackColor = False
        '
        'Radio接金28
        '
        Me.Radio接金28.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio接金28.BackColor = System.Drawing.SystemColors.Control
        Me.Radio接金28.Location = New System.Drawing.Point(130, 30)
        Me.Radio接金28.Name = "Radio接金28"
        Me.Radio接金28.Size = New System.Drawing.Size(62, 18)
        Me.Radio接金28.TabIndex = 19
        Me.Radio接金28.TabStop = True
        Me.Radio接金28.Tag = "6"
        Me.Radio接金28.Text = "2.8 以下"
        Me.Radio接金28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio接金28.UseVisualStyleBackColor = False
        '
        'Radio接金16
        '
        Me.Radio接金16.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio接金16.BackColor = System.Drawing.SystemColors.Control
        Me.Radio接金16.Location = New System.Drawing.Point(10, 102)
        Me.Radio接金16.Name = "Radio接金16"
        Me.Radio接金16.Size = New System.Drawing.Size(62, 18)
        Me.Radio接金16.TabIndex = 17
        Me.Radio接金16.TabStop = True
        Me.Radio接金16.Tag = "4"
        Me.Radio接金16.Text = "1.6 以下"
        Me.Radio接金16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio接金16.UseVisualStyleBackColor = False
        '
        'Radio接金18
        '
        Me.Radio接金18.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio接金18.BackColor = System.Drawing.SystemColors.Control
        Me.Radio接金18.Location = New System.Drawing.Point(10, 121)
        Me.Radio接金18.Name = "Radio接金18"
        Me.Radio接金18.Size = New System.Drawing.Size(62, 18)
        Me.Radio接金18.TabIndex = 18
        Me.Radio接金18.TabStop = True
        Me.Radio接金18.Tag = "5"
        Me.Radio接金18.Text = "1.8 以下"
        Me.Radio接金18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio接金18.UseVisualStyleBackColor = False
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(73, 15)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(53, 12)
        Me.Label107.TabIndex = 73
        Me.Label107.Text = "金物符号"
        '
        'Group壁種類
        '
        Me.Group壁種類.BackColor = System.Drawing.SystemColors.Control
        Me.Group壁種類.Controls.Add(Me.Radio性能壁小窓)
        Me.Group壁種類.Controls.Add(Me.Radio性能壁腰中)
        Me.Group壁種類.Controls.Add(Me.Radio性能壁腰大)
        Me.Group壁種類.Controls.Add(Me.Radio性能壁掃出)
        Me.Group壁種類.Controls.Add(Me.Radio性能壁準耐)
        Me.Group壁種類.ForeColor = System.Drawing.Color.Black
        Me.Group壁種類.Location = New System.Drawing.Point(367, 366)
        Me.Group壁種類.Name = "Group壁種類"
        Me.Group壁種類.Size = New System.Drawing.Size(131, 121)
        Me.Group壁種類.TabIndex = 20
        Me.Group壁種類.TabStop = False
        Me.Group壁種類.Text = "壁の種類"
        Me.Group壁種類.Visible = False
        '
        'Radio性能壁小窓
        '
        Me.Radio性能壁小窓.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio性能壁小窓.BackColor = System.Drawing.SystemColors.Control
        Me.Radio性能壁小窓.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio性能壁小窓.Location = New System.Drawing.Point(14, 97)
        Me.Radio性能壁小窓.Name = "Radio性能壁小窓"
        Me.Radio性能壁小窓.Size = New System.Drawing.Size(100, 22)
        Me.Radio性能壁小窓.TabIndex = 21
        Me.Radio性能壁小窓.TabStop = True
        Me.Radio性能壁小窓.Tag = "4"
        Me.Radio性能壁小窓.Text = "小　　窓"
        Me.Radio性能壁小窓.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio性能壁小窓.UseVisualStyleBackColor = False
        '
        'Radio性能壁腰中
        '
        Me.Radio性能壁腰中.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio性能壁腰中.BackColor = System.Drawing.SystemColors.Control
        Me.Radio性能壁腰中.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio性能壁腰中.Location = New System.Drawing.Point(14, 76)
        Me.Radio性能壁腰中.Name = "Radio性能壁腰中"
        Me.Radio性能壁腰中.Size = New System.Drawing.Size(100, 22)
        Me.Radio性能壁腰中.TabIndex = 20
        Me.Radio性能壁腰中.TabStop = True
        Me.Radio性能壁腰中.Tag = "3"
        Me.Radio性能壁腰中.Text = "腰壁窓中"
        Me.Radio性能壁腰中.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio性能壁腰中.UseVisualStyleBackColor = False
        '
        'Radio性能壁腰大
        '
        Me.Radio性能壁腰大.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio性能壁腰大.BackColor = System.Drawing.SystemColors.Control
        Me.Radio性能壁腰大.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio性能壁腰大.Location = New System.Drawing.Point(14, 55)
        Me.Radio性能壁腰大.Name = "Radio性能壁腰大"
        Me.Radio性能壁腰大.Size = New System.Drawing.Size(100, 22)
        Me.Radio性能壁腰大.TabIndex = 19
        Me.Radio性能壁腰大.TabStop = True
        Me.Radio性能壁腰大.Tag = "2"
        Me.Radio性能壁腰大.Text = "腰壁窓大"
        Me.Radio性能壁腰大.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio性能壁腰大.UseVisualStyleBackColor = False
        '
        'Radio性能壁掃出
        '
        Me.Radio性能壁掃出.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio性能壁掃出.BackColor = System.Drawing.SystemColors.Control
        Me.Radio性能壁掃出.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio性能壁掃出.Location = New System.Drawing.Point(14, 34)
        Me.Radio性能壁掃出.Name = "Radio性能壁掃出"
        Me.Radio性能壁掃出.Size = New System.Drawing.Size(100, 22)
        Me.Radio性能壁掃出.TabIndex = 18
        Me.Radio性能壁掃出.TabStop = True
        Me.Radio性能壁掃出.Tag = "1"
        Me.Radio性能壁掃出.Text = "掃出・戸"
        Me.Radio性能壁掃出.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio性能壁掃出.UseVisualStyleBackColor = False
        '
        'Radio性能壁準耐
        '
        Me.Radio性能壁準耐.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio性能壁準耐.BackColor = System.Drawing.SystemColors.Control
        Me.Radio性能壁準耐.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio性能壁準耐.Location = New System.Drawing.Point(14, 13)
        Me.Radio性能壁準耐.Name = "Radio性能壁準耐"
        Me.Radio性能壁準耐.Size = New System.Drawing.Size(100, 22)
        Me.Radio性能壁準耐.TabIndex = 17
        Me.Radio性能壁準耐.TabStop = True
        Me.Radio性能壁準耐.Tag = "0"
        Me.Radio性能壁準耐.Text = "準耐力壁"
        Me.Radio性能壁準耐.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio性能壁準耐.UseVisualStyleBackColor = False
        '
        'Group性能壁倍率
        '
        Me.Group性能壁倍率.BackColor = System.Drawing.SystemColors.Control
        Me.Group性能壁倍率.Controls.Add(Me.Label性能壁倍率)
        Me.Group性能壁倍率.ForeColor = System.Drawing.Color.Black
        Me.Group性能壁倍率.Location = New System.Drawing.Point(932, 229)
        Me.Group性能壁倍率.Name = "Group性能壁倍率"
        Me.Group性能壁倍率.Size = New System.Drawing.Size(131, 43)
        Me.Group性能壁倍率.TabIndex = 21
        Me.Group性能壁倍率.TabStop = False
        Me.Group性能壁倍率.Text = "壁倍率"
        Me.Group性能壁倍率.Visible = False
        '
        'Label性能壁倍率
        '
        Me.Label性能壁倍率.BackColor = System.Drawing.Color.White
        Me.Label性能壁倍率.Location = New System.Drawing.Point(37, 18)
        Me.Label性能壁倍率.Name = "Label性能壁倍率"
        Me.Label性能壁倍率.Size = New System.Drawing.Size(54, 14)
        Me.Label性能壁倍率.TabIndex = 93
        Me.Label性能壁倍率.Text = "Label18"
        Me.Label性能壁倍率.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Group用途
        '
        Me.Group用途.BackColor = System.Drawing.SystemColors.Control
        Me.Group用途.Controls.Add(Me.Radio用途その他)
        Me.Group用途.Controls.Add(Me.Radio用途バルコニー)
        Me.Group用途.ForeColor = System.Drawing.Color.Black
        Me.Group用途.Location = New System.Drawing.Point(792, 235)
        Me.Group用途.Name = "Group用途"
        Me.Group用途.Size = New System.Drawing.Size(124, 81)
        Me.Group用途.TabIndex = 22
        Me.Group用途.TabStop = False
        Me.Group用途.Text = "用途"
        Me.Group用途.Visible = False
        '
        'Radio用途その他
        '
        Me.Radio用途その他.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio用途その他.BackColor = System.Drawing.SystemColors.Control
        Me.Radio用途その他.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio用途その他.Location = New System.Drawing.Point(12, 45)
        Me.Radio用途その他.Name = "Radio用途その他"
        Me.Radio用途その他.Size = New System.Drawing.Size(100, 22)
        Me.Radio用途その他.TabIndex = 17
        Me.Radio用途その他.TabStop = True
        Me.Radio用途その他.Tag = "1"
        Me.Radio用途その他.Text = "その他"
        Me.Radio用途その他.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio用途その他.UseVisualStyleBackColor = False
        '
        'Radio用途バルコニー
        '
        Me.Radio用途バルコニー.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio用途バルコニー.BackColor = System.Drawing.SystemColors.Control
        Me.Radio用途バルコニー.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio用途バルコニー.Location = New System.Drawing.Point(12, 20)
        Me.Radio用途バルコニー.Name = "Radio用途バルコニー"
        Me.Radio用途バルコニー.Size = New System.Drawing.Size(100, 22)
        Me.Radio用途バルコニー.TabIndex = 16
        Me.Radio用途バルコニー.TabStop = True
        Me.Radio用途バルコニー.Tag = "0"
        Me.Radio用途バルコニー.Text = "バルコニー"
        Me.Radio用途バルコニー.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio用途バルコニー.UseVisualStyleBackColor = False
        '
        'Group水平構面
        '
        Me.Group水平構面.BackColor = System.Drawing.SystemColors.Control
        Me.Group水平構面.Controls.Add(Me.Radio面材４５)
        Me.Group水平構面.Controls.Add(Me.Radio面材４４)
        Me.Group水平構面.Controls.Add(Me.Radio面材４３)
        Me.Group水平構面.Controls.Add(Me.Radio面材４２)
        Me.Group水平構面.Controls.Add(Me.Radio面材４１)
        Me.Group水平構面.Controls.Add(Me.Label7)
        Me.Group水平構面.Controls.Add(Me.Radio面材０)
        Me.Group水平構面.Controls.Add(Me.Radio面材２０)
        Me.Group水平構面.Controls.Add(Me.Radio面材１９)
        Me.Group水平構面.Controls.Add(Me.Radio面材１８)
        Me.Group水平構面.Controls.Add(Me.Radio面材１７)
        Me.Group水平構面.Controls.Add(Me.Radio面材１６)
        Me.Group水平構面.Controls.Add(Me.Radio面材１５)
        Me.Group水平構面.Controls.Add(Me.Radio面材１４)
        Me.Group水平構面.Controls.Add(Me.Radio面材１３)
        Me.Group水平構面.Controls.Add(Me.Radio面材１２)
        Me.Group水平構面.Controls.Add(Me.Radio面材１１)
        Me.Group水平構面.Controls.Add(Me.Radio面材１０)
        Me.Group水平構面.Controls.Add(Me.Radio面材９)
        Me.Group水平構面.Controls.Add(Me.Label31)
        Me.Group水平構面.Controls.Add(Me.Label30)
        Me.Group水平構面.Controls.Add(Me.Radio面材７)
        Me.Group水平構面.Controls.Add(Me.Radio面材６)
        Me.Group水平構面.Controls.Add(Me.Radio面材５)
        Me.Group水平構面.Controls.Add(Me.Radio面材４)
        Me.Group水平構面.Controls.Add(Me.Radio面材３)
        Me.Group水平構面.Controls.Add(Me.Radio面材２)
        Me.Group水平構面.Controls.Add(Me.Radio面材８)
        Me.Group水平構面.Controls.Add(Me.Radio面材１)
        Me.Group水平構面.ForeColor = System.Drawing.Color.Black
        Me.Group水平構面.Location = New System.Drawing.Point(421, 5)
        Me.Group水平構面.Name = "Group水平構面"
        Me.Group水平構面.Size = New System.Drawing.Size(177, 167)
        Me.Group水平構面.TabIndex = 23
        Me.Group水平構面.TabStop = False
        Me.Group水平構面.Text = "水平構面の仕様と床倍率"
        Me.Group水平構面.Visible = False
        '
        'Radio面材４５
        '
        Me.Radio面材４５.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材４５.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材４５.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材４５.Location = New System.Drawing.Point(100, 138)
        Me.Radio面材４５.Name = "Radio面材４５"
        Me.Radio面材４５.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材４５.TabIndex = 114
        Me.Radio面材４５.TabStop = True
        Me.Radio面材４５.Tag = "25"
        Me.Radio面材４５.Text = "45"
        Me.Radio面材４５.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材４５.UseVisualStyleBackColor = False
        '
        'Radio面材４４
        '
        Me.Radio面材４４.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材４４.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材４４.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材４４.Location = New System.Drawing.Point(76, 138)
        Me.Radio面材４４.Name = "Radio面材４４"
        Me.Radio面材４４.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材４４.TabIndex = 113
        Me.Radio面材４４.TabStop = True
        Me.Radio面材４４.Tag = "24"
        Me.Radio面材４４.Text = "44"
        Me.Radio面材４４.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材４４.UseVisualStyleBackColor = False
        '
        'Radio面材４３
        '
        Me.Radio面材４３.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材４３.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材４３.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材４３.Location = New System.Drawing.Point(52, 138)
        Me.Radio面材４３.Name = "Radio面材４３"
        Me.Radio面材４３.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材４３.TabIndex = 112
        Me.Radio面材４３.TabStop = True
        Me.Radio面材４３.Tag = "23"
        Me.Radio面材４３.Text = "43"
        Me.Radio面材４３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材４３.UseVisualStyleBackColor = False
        '
        'Radio面材４２
        '
        Me.Radio面材４２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材４２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材４２.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材４２.Location = New System.Drawing.Point(28, 138)
        Me.Radio面材４２.Name = "Radio面材４２"
        Me.Radio面材４２.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材４２.TabIndex = 111
        Me.Radio面材４２.TabStop = True
        Me.Radio面材４２.Tag = "22"
        Me.Radio面材４２.Text = "42"
        Me.Radio面材４２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材４２.UseVisualStyleBackColor = False
        '
        'Radio面材４１
        '
        Me.Radio面材４１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材４１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材４１.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材４１.Location = New System.Drawing.Point(4, 138)
        Me.Radio面材４１.Name = "Radio面材４１"
        Me.Radio面材４１.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材４１.TabIndex = 110
        Me.Radio面材４１.TabStop = True
        Me.Radio面材４１.Tag = "21"
        Me.Radio面材４１.Text = "41"
        Me.Radio面材４１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材４１.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(6, 123)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 12)
        Me.Label7.TabIndex = 109
        Me.Label7.Text = "特殊水平構面"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio面材０
        '
        Me.Radio面材０.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材０.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材０.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材０.Location = New System.Drawing.Point(148, 95)
        Me.Radio面材０.Name = "Radio面材０"
        Me.Radio面材０.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材０.TabIndex = 108
        Me.Radio面材０.TabStop = True
        Me.Radio面材０.Tag = "20"
        Me.Radio面材０.Text = "0"
        Me.Radio面材０.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材０.UseVisualStyleBackColor = False
        '
        'Radio面材２０
        '
        Me.Radio面材２０.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材２０.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材２０.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材２０.Location = New System.Drawing.Point(124, 95)
        Me.Radio面材２０.Name = "Radio面材２０"
        Me.Radio面材２０.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材２０.TabIndex = 107
        Me.Radio面材２０.TabStop = True
        Me.Radio面材２０.Tag = "19"
        Me.Radio面材２０.Text = "20"
        Me.Radio面材２０.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材２０.UseVisualStyleBackColor = False
        '
        'Radio面材１９
        '
        Me.Radio面材１９.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材１９.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材１９.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材１９.Location = New System.Drawing.Point(100, 95)
        Me.Radio面材１９.Name = "Radio面材１９"
        Me.Radio面材１９.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材１９.TabIndex = 106
        Me.Radio面材１９.TabStop = True
        Me.Radio面材１９.Tag = "18"
        Me.Radio面材１９.Text = "19"
        Me.Radio面材１９.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材１９.UseVisualStyleBackColor = False
        '
        'Radio面材１８
        '
        Me.Radio面材１８.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材１８.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材１８.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材１８.Location = New System.Drawing.Point(76, 95)
        Me.Radio面材１８.Name = "Radio面材１８"
        Me.Radio面材１８.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材１８.TabIndex = 105
        Me.Radio面材１８.TabStop = True
        Me.Radio面材１８.Tag = "17"
        Me.Radio面材１８.Text = "18"
        Me.Radio面材１８.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材１８.UseVisualStyleBackColor = False
        '
        'Radio面材１７
        '
        Me.Radio面材１７.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材１７.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材１７.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材１７.Location = New System.Drawing.Point(52, 95)
        Me.Radio面材１７.Name = "Radio面材１７"
        Me.Radio面材１７.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材１７.TabIndex = 104
        Me.Radio面材１７.TabStop = True
        Me.Radio面材１７.Tag = "16"
        Me.Radio面材１７.Text = "17"
        Me.Radio面材１７.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材１７.UseVisualStyleBackColor = False
        '
        'Radio面材１６
        '
        Me.Radio面材１６.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材１６.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材１６.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材１６.Location = New System.Drawing.Point(28, 95)
        Me.Radio面材１６.Name = "Radio面材１６"
        Me.Radio面材１６.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材１６.TabIndex = 103
        Me.Radio面材１６.TabStop = True
        Me.Radio面材１６.Tag = "15"
        Me.Radio面材１６.Text = "16"
        Me.Radio面材１６.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材１６.UseVisualStyleBackColor = False
        '
        'Radio面材１５
        '
        Me.Radio面材１５.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材１５.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材１５.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材１５.Location = New System.Drawing.Point(4, 95)
        Me.Radio面材１５.Name = "Radio面材１５"
        Me.Radio面材１５.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材１５.TabIndex = 102
        Me.Radio面材１５.TabStop = True
        Me.Radio面材１５.Tag = "14"
        Me.Radio面材１５.Text = "15"
        Me.Radio面材１５.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材１５.UseVisualStyleBackColor = False
        '
        'Radio面材１４
        '
        Me.Radio面材１４.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材１４.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材１４.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材１４.Location = New System.Drawing.Point(148, 52)
        Me.Radio面材１４.Name = "Radio面材１４"
        Me.Radio面材１４.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材１４.TabIndex = 101
        Me.Radio面材１４.TabStop = True
        Me.Radio面材１４.Tag = "13"
        Me.Radio面材１４.Text = "14"
        Me.Radio面材１４.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材１４.UseVisualStyleBackColor = False
        '
        'Radio面材１３
        '
        Me.Radio面材１３.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材１３.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材１３.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材１３.Location = New System.Drawing.Point(124, 52)
        Me.Radio面材１３.Name = "Radio面材１３"
        Me.Radio面材１３.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材１３.TabIndex = 100
        Me.Radio面材１３.TabStop = True
        Me.Radio面材１３.Tag = "12"
        Me.Radio面材１３.Text = "13"
        Me.Radio面材１３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材１３.UseVisualStyleBackColor = False
        '
        'Radio面材１２
        '
        Me.Radio面材１２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材１２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材１２.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材１２.Location = New System.Drawing.Point(100, 52)
        Me.Radio面材１２.Name = "Radio面材１２"
        Me.Radio面材１２.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材１２.TabIndex = 99
        Me.Radio面材１２.TabStop = True
        Me.Radio面材１２.Tag = "11"
        Me.Radio面材１２.Text = "12"
        Me.Radio面材１２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材１２.UseVisualStyleBackColor = False
        '
        'Radio面材１１
        '
        Me.Radio面材１１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材１１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材１１.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材１１.Location = New System.Drawing.Point(76, 52)
        Me.Radio面材１１.Name = "Radio面材１１"
        Me.Radio面材１１.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材１１.TabIndex = 98
        Me.Radio面材１１.TabStop = True
        Me.Radio面材１１.Tag = "10"
        Me.Radio面材１１.Text = "11"
        Me.Radio面材１１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材１１.UseVisualStyleBackColor = False
        '
        'Radio面材１０
        '
        Me.Radio面材１０.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材１０.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材１０.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材１０.Location = New System.Drawing.Point(52, 52)
        Me.Radio面材１０.Name = "Radio面材１０"
        Me.Radio面材１０.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材１０.TabIndex = 97
        Me.Radio面材１０.TabStop = True
        Me.Radio面材１０.Tag = "9"
        Me.Radio面材１０.Text = "10"
        Me.Radio面材１０.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材１０.UseVisualStyleBackColor = False
        '
        'Radio面材９
        '
        Me.Radio面材９.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材９.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材９.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材９.Location = New System.Drawing.Point(28, 52)
        Me.Radio面材９.Name = "Radio面材９"
        Me.Radio面材９.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材９.TabIndex = 96
        Me.Radio面材９.TabStop = True
        Me.Radio面材９.Tag = "8"
        Me.Radio面材９.Text = "9"
        Me.Radio面材９.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材９.UseVisualStyleBackColor = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.White
        Me.Label31.Location = New System.Drawing.Point(6, 80)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(89, 12)
        Me.Label31.TabIndex = 95
        Me.Label31.Text = "面材張り屋根面"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.White
        Me.Label30.Location = New System.Drawing.Point(6, 15)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(77, 12)
        Me.Label30.TabIndex = 94
        Me.Label30.Text = "面材張り床面"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Radio面材７
        '
        Me.Radio面材７.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材７.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材７.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材７.Location = New System.Drawing.Point(148, 30)
        Me.Radio面材７.Name = "Radio面材７"
        Me.Radio面材７.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材７.TabIndex = 16
        Me.Radio面材７.TabStop = True
        Me.Radio面材７.Tag = "6"
        Me.Radio面材７.Text = "7"
        Me.Radio面材７.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材７.UseVisualStyleBackColor = False
        '
        'Radio面材６
        '
        Me.Radio面材６.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材６.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材６.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材６.Location = New System.Drawing.Point(124, 30)
        Me.Radio面材６.Name = "Radio面材６"
        Me.Radio面材６.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材６.TabIndex = 15
        Me.Radio面材６.TabStop = True
        Me.Radio面材６.Tag = "5"
        Me.Radio面材６.Text = "6"
        Me.Radio面材６.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材６.UseVisualStyleBackColor = False
        '
        'Radio面材５
        '
        Me.Radio面材５.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材５.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材５.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材５.Location = New System.Drawing.Point(100, 30)
        Me.Radio面材５.Name = "Radio面材５"
        Me.Radio面材５.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材５.TabIndex = 14
        Me.Radio面材５.TabStop = True
        Me.Radio面材５.Tag = "4"
        Me.Radio面材５.Text = "5"
        Me.Radio面材５.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材５.UseVisualStyleBackColor = False
        '
        'Radio面材４
        '
        Me.Radio面材４.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材４.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材４.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材４.Location = New System.Drawing.Point(76, 30)
        Me.Radio面材４.Name = "Radio面材４"
        Me.Radio面材４.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材４.TabIndex = 13
        Me.Radio面材４.TabStop = True
        Me.Radio面材４.Tag = "3"
        Me.Radio面材４.Text = "4"
        Me.Radio面材４.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材４.UseVisualStyleBackColor = False
        '
        'Radio面材３
        '
        Me.Radio面材３.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材３.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材３.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材３.Location = New System.Drawing.Point(52, 30)
        Me.Radio面材３.Name = "Radio面材３"
        Me.Radio面材３.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材３.TabIndex = 12
        Me.Radio面材３.TabStop = True
        Me.Radio面材３.Tag = "2"
        Me.Radio面材３.Text = "3"
        Me.Radio面材３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材３.UseVisualStyleBackColor = False
        '
        'Radio面材２
        '
        Me.Radio面材２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材２.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材２.Location = New System.Drawing.Point(28, 30)
        Me.Radio面材２.Name = "Radio面材２"
        Me.Radio面材２.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材２.TabIndex = 11
        Me.Radio面材２.TabStop = True
        Me.Radio面材２.Tag = "1"
        Me.Radio面材２.Text = "2"
        Me.Radio面材２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材２.UseVisualStyleBackColor = False
        '
        'Radio面材８
        '
        Me.Radio面材８.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材８.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材８.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材８.Location = New System.Drawing.Point(4, 52)
        Me.Radio面材８.Name = "Radio面材８"
        Me.Radio面材８.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材８.TabIndex = 10
        Me.Radio面材８.TabStop = True
        Me.Radio面材８.Tag = "7"
        Me.Radio面材８.Text = "8"
        Me.Radio面材８.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材８.UseVisualStyleBackColor = False
        '
        'Radio面材１
        '
        Me.Radio面材１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio面材１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio面材１.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio面材１.Location = New System.Drawing.Point(4, 30)
        Me.Radio面材１.Name = "Radio面材１"
        Me.Radio面材１.Size = New System.Drawing.Size(25, 22)
        Me.Radio面材１.TabIndex = 9
        Me.Radio面材１.TabStop = True
        Me.Radio面材１.Tag = "0"
        Me.Radio面材１.Text = "1"
        Me.Radio面材１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio面材１.UseVisualStyleBackColor = False
        '
        'Group火打梁
        '
        Me.Group火打梁.BackColor = System.Drawing.SystemColors.Control
        Me.Group火打梁.Controls.Add(Me.GroupBox25)
        Me.Group火打梁.Controls.Add(Me.Radio火打木３)
        Me.Group火打梁.Controls.Add(Me.Radio火打金１)
        Me.Group火打梁.Controls.Add(Me.Radio火打木２)
        Me.Group火打梁.Controls.Add(Me.Radio火打金２)
        Me.Group火打梁.Controls.Add(Me.Radio火打木１)
        Me.Group火打梁.Controls.Add(Me.Radio火打金３)
        Me.Group火打梁.ForeColor = System.Drawing.Color.Black
        Me.Group火打梁.Location = New System.Drawing.Point(607, 6)
        Me.Group火打梁.Name = "Group火打梁"
        Me.Group火打梁.Size = New System.Drawing.Size(101, 167)
        Me.Group火打梁.TabIndex = 24
        Me.Group火打梁.TabStop = False
        Me.Group火打梁.Text = "火打梁の種類"
        Me.Group火打梁.Visible = False
        '
        'GroupBox25
        '
        Me.GroupBox25.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox25.Controls.Add(Me.Label32)
        Me.GroupBox25.Controls.Add(Me.Label33)
        Me.GroupBox25.Controls.Add(Me.Text火打Ｙオフセット)
        Me.GroupBox25.Controls.Add(Me.Text火打Ｘオフセット)
        Me.GroupBox25.ForeColor = System.Drawing.Color.Black
        Me.GroupBox25.Location = New System.Drawing.Point(3, 90)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(95, 57)
        Me.GroupBox25.TabIndex = 30
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "ｵﾌｾｯﾄ mm"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(4, 38)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(29, 12)
        Me.Label32.TabIndex = 7
        Me.Label32.Text = "Ｙ ="
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(4, 16)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(29, 12)
        Me.Label33.TabIndex = 6
        Me.Label33.Text = "Ｘ ="
        '
        'Text火打Ｙオフセット
        '
        Me.Text火打Ｙオフセット.Location = New System.Drawing.Point(39, 35)
        Me.Text火打Ｙオフセット.Name = "Text火打Ｙオフセット"
        Me.Text火打Ｙオフセット.Size = New System.Drawing.Size(51, 19)
        Me.Text火打Ｙオフセット.TabIndex = 4
        Me.Text火打Ｙオフセット.Tag = "44"
        '
        'Text火打Ｘオフセット
        '
        Me.Text火打Ｘオフセット.Location = New System.Drawing.Point(39, 13)
        Me.Text火打Ｘオフセット.Name = "Text火打Ｘオフセット"
        Me.Text火打Ｘオフセット.Size = New System.Drawing.Size(51, 19)
        Me.Text火打Ｘオフセット.TabIndex = 3
        Me.Text火打Ｘオフセット.Tag = "43"
        '
        'Radio火打木３
        '
        Me.Radio火打木３.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio火打木３.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Radio火打木３.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio火打木３.Location = New System.Drawing.Point(64, 56)
        Me.Radio火打木３.Name = "Radio火打木３"
        Me.Radio火打木３.Size = New System.Drawing.Size(31, 22)
        Me.Radio火打木３.TabIndex = 13
        Me.Radio火打木３.TabStop = True
        Me.Radio火打木３.Tag = "5"
        Me.Radio火打木３.Text = "木3"
        Me.Radio火打木３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio火打木３.UseVisualStyleBackColor = False
        '
        'Radio火打金１
        '
        Me.Radio火打金１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio火打金１.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Radio火打金１.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio火打金１.ForeColor = System.Drawing.Color.Black
        Me.Radio火打金１.Location = New System.Drawing.Point(4, 30)
        Me.Radio火打金１.Name = "Radio火打金１"
        Me.Radio火打金１.Size = New System.Drawing.Size(31, 22)
        Me.Radio火打金１.TabIndex = 8
        Me.Radio火打金１.TabStop = True
        Me.Radio火打金１.Tag = "0"
        Me.Radio火打金１.Text = "金1"
        Me.Radio火打金１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio火打金１.UseVisualStyleBackColor = False
        '
        'Radio火打木２
        '
        Me.Radio火打木２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio火打木２.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Radio火打木２.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio火打木２.Location = New System.Drawing.Point(34, 56)
        Me.Radio火打木２.Name = "Radio火打木２"
        Me.Radio火打木２.Size = New System.Drawing.Size(31, 22)
        Me.Radio火打木２.TabIndex = 12
        Me.Radio火打木２.TabStop = True
        Me.Radio火打木２.Tag = "4"
        Me.Radio火打木２.Text = "木2"
        Me.Radio火打木２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio火打木２.UseVisualStyleBackColor = False
        '
        'Radio火打金２
        '
        Me.Radio火打金２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio火打金２.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Radio火打金２.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio火打金２.ForeColor = System.Drawing.Color.Black
        Me.Radio火打金２.Location = New System.Drawing.Point(34, 30)
        Me.Radio火打金２.Name = "Radio火打金２"
        Me.Radio火打金２.Size = New System.Drawing.Size(31, 22)
        Me.Radio火打金２.TabIndex = 9
        Me.Radio火打金２.TabStop = True
        Me.Radio火打金２.Tag = "1"
        Me.Radio火打金２.Text = "金2"
        Me.Radio火打金２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio火打金２.UseVisualStyleBackColor = False
        '
        'Radio火打木１
        '
        Me.Radio火打木１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio火打木１.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Radio火打木１.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio火打木１.Location = New System.Drawing.Point(4, 56)
        Me.Radio火打木１.Name = "Radio火打木１"
        Me.Radio火打木１.Size = New System.Drawing.Size(31, 22)
        Me.Radio火打木１.TabIndex = 11
        Me.Radio火打木１.TabStop = True
        Me.Radio火打木１.Tag = "3"
        Me.Radio火打木１.Text = "木1"
        Me.Radio火打木１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio火打木１.UseVisualStyleBackColor = False
        '
        'Radio火打金３
        '
        Me.Radio火打金３.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio火打金３.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Radio火打金３.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio火打金３.ForeColor = System.Drawing.Color.Black
        Me.Radio火打金３.Location = New System.Drawing.Point(64, 30)
        Me.Radio火打金３.Name = "Radio火打金３"
        Me.Radio火打金３.Size = New System.Drawing.Size(31, 22)
        Me.Radio火打金３.TabIndex = 10
        Me.Radio火打金３.TabStop = True
        Me.Radio火打金３.Tag = "2"
        Me.Radio火打金３.Text = "金3"
        Me.Radio火打金３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio火打金３.UseVisualStyleBackColor = False
        '
        'Group床区画
        '
        Me.Group床区画.BackColor = System.Drawing.SystemColors.Control
        Me.Group床区画.Controls.Add(Me.Text区画名称)
        Me.Group床区画.Controls.Add(Me.GroupBox31)
        Me.Group床区画.Controls.Add(Me.Label最短距離)
        Me.Group床区画.Controls.Add(Me.Label区画線間距離)
        Me.Group床区画.Controls.Add(Me.Label63)
        Me.Group床区画.Controls.Add(Me.Label62)
        Me.Group床区画.Controls.Add(Me.Label61)
        Me.Group床区画.Controls.Add(Me.Label60)
        Me.Group床区画.Controls.Add(Me.Label59)
        Me.Group床区画.Controls.Add(Me.Label58)
        Me.Group床区画.Controls.Add(Me.Text最短距離２)
        Me.Group床区画.Controls.Add(Me.Text最短距離１)
        Me.Group床区画.Controls.Add(Me.Text区画面積)
        Me.Group床区画.Controls.Add(Me.GroupBox23)
        Me.Group床区画.ForeColor = System.Drawing.Color.Black
        Me.Group床区画.Location = New System.Drawing.Point(517, 358)
        Me.Group床区画.Name = "Group床区画"
        Me.Group床区画.Size = New System.Drawing.Size(271, 323)
        Me.Group床区画.TabIndex = 25
        Me.Group床区画.TabStop = False
        Me.Group床区画.Text = "床区画"
        Me.Group床区画.Visible = False
        '
        'Text区画名称
        '
        Me.Text区画名称.Location = New System.Drawing.Point(179, 15)
        Me.Text区画名称.Name = "Text区画名称"
        Me.Text区画名称.Size = New System.Drawing.Size(82, 19)
        Me.Text区画名称.TabIndex = 100
        Me.Text区画名称.Tag = "50"
        '
        'GroupBox31
        '
        Me.GroupBox31.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox31.Controls.Add(Me.CheckBox3)
        Me.GroupBox31.Controls.Add(Me.Label67)
        Me.GroupBox31.Controls.Add(Me.Label71)
        Me.GroupBox31.Controls.Add(Me.Label72)
        Me.GroupBox31.Controls.Add(Me.Textゾーン２補正距離)
        Me.GroupBox31.Controls.Add(Me.Textゾーン２補正床倍)
        Me.GroupBox31.Controls.Add(Me.Textゾーン２補正種類)
        Me.GroupBox31.ForeColor = System.Drawing.Color.Black
        Me.GroupBox31.Location = New System.Drawing.Point(3, 234)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Size = New System.Drawing.Size(263, 82)
        Me.GroupBox31.TabIndex = 99
        Me.GroupBox31.TabStop = False
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(7, 0)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox3.TabIndex = 99
        Me.CheckBox3.Text = "ゾーン２"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'Label67
        '
        Me.Label67.BackColor = System.Drawing.Color.White
        Me.Label67.Location = New System.Drawing.Point(6, 60)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(164, 14)
        Me.Label67.TabIndex = 98
        Me.Label67.Text = "Ｘ方向(20)補正壁方向距離mm"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label71
        '
        Me.Label71.BackColor = System.Drawing.Color.White
        Me.Label71.Location = New System.Drawing.Point(6, 39)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(164, 14)
        Me.Label71.TabIndex = 97
        Me.Label71.Text = "Ｘ方向(19)補正床倍率"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label72
        '
        Me.Label72.BackColor = System.Drawing.Color.White
        Me.Label72.Location = New System.Drawing.Point(6, 18)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(164, 14)
        Me.Label72.TabIndex = 96
        Me.Label72.Text = "Ｘ方向(18)補正種類"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Textゾーン２補正距離
        '
        Me.Textゾーン２補正距離.Location = New System.Drawing.Point(176, 58)
        Me.Textゾーン２補正距離.Name = "Textゾーン２補正距離"
        Me.Textゾーン２補正距離.Size = New System.Drawing.Size(82, 19)
        Me.Textゾーン２補正距離.TabIndex = 88
        Me.Textゾーン２補正距離.Tag = "59"
        '
        'Textゾーン２補正床倍
        '
        Me.Textゾーン２補正床倍.Location = New System.Drawing.Point(176, 37)
        Me.Textゾーン２補正床倍.Name = "Textゾーン２補正床倍"
        Me.Textゾーン２補正床倍.Size = New System.Drawing.Size(82, 19)
        Me.Textゾーン２補正床倍.TabIndex = 87
        Me.Textゾーン２補正床倍.Tag = "58"
        '
        'Textゾーン２補正種類
        '
        Me.Textゾーン２補正種類.Location = New System.Drawing.Point(176, 16)
        Me.Textゾーン２補正種類.Name = "Textゾーン２補正種類"
        Me.Textゾーン２補正種類.Size = New System.Drawing.Size(82, 19)
        Me.Textゾーン２補正種類.TabIndex = 86
        Me.Textゾーン２補正種類.Tag = "57"
        '
        'Label最短距離
        '
        Me.Label最短距離.BackColor = System.Drawing.Color.White
        Me.Label最短距離.Location = New System.Drawing.Point(179, 102)
        Me.Label最短距離.Name = "Label最短距離"
    End Sub

End Class
