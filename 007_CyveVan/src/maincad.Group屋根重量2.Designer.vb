Partial Class maincad
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart17()

        '
        'Text床重量2
        '
        Me.Text床重量2.Size = New System.Drawing.Size(55, 19)
        Me.Text床重量2.TabIndex = 47
        Me.Text床重量2.Tag = "205"
        Me.Text床重量2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text床面積2
        '
        Me.Text床面積2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text床面積2.Location = New System.Drawing.Point(260, 28)
        Me.Text床面積2.Name = "Text床面積2"
        Me.Text床面積2.Size = New System.Drawing.Size(55, 19)
        Me.Text床面積2.TabIndex = 46
        Me.Text床面積2.Tag = "204"
        Me.Text床面積2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label156
        '
        Me.Label156.AutoSize = True
        Me.Label156.Location = New System.Drawing.Point(335, 13)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(53, 12)
        Me.Label156.TabIndex = 39
        Me.Label156.Text = "重量(kN)"
        '
        'Label157
        '
        Me.Label157.AutoSize = True
        Me.Label157.Location = New System.Drawing.Point(260, 13)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(53, 12)
        Me.Label157.TabIndex = 38
        Me.Label157.Text = "面積(㎡)"
        '
        'Group内壁重量2
        '
        Me.Group内壁重量2.BackColor = System.Drawing.SystemColors.Control
        Me.Group内壁重量2.Controls.Add(Me.Text内壁開口面積2)
        Me.Group内壁重量2.Controls.Add(Me.Button内壁長計算2)
        Me.Group内壁重量2.Controls.Add(Me.Text内壁採用重量2)
        Me.Group内壁重量2.Controls.Add(Me.Label40)
        Me.Group内壁重量2.Controls.Add(Me.Label41)
        Me.Group内壁重量2.Controls.Add(Me.Label78)
        Me.Group内壁重量2.Controls.Add(Me.Label79)
        Me.Group内壁重量2.Controls.Add(Me.Label88)
        Me.Group内壁重量2.Controls.Add(Me.Text内壁仕上重量23)
        Me.Group内壁重量2.Controls.Add(Me.Text内壁仕上重量22)
        Me.Group内壁重量2.Controls.Add(Me.Label110)
        Me.Group内壁重量2.Controls.Add(Me.Text内壁仕上重量21)
        Me.Group内壁重量2.Controls.Add(Me.Text内壁開口率2)
        Me.Group内壁重量2.Controls.Add(Me.Text内壁長2)
        Me.Group内壁重量2.Controls.Add(Me.Button内壁重量計算2)
        Me.Group内壁重量2.Controls.Add(Me.Button内壁面積計算2)
        Me.Group内壁重量2.Controls.Add(Me.Text内壁重量2)
        Me.Group内壁重量2.Controls.Add(Me.Text内壁面積2)
        Me.Group内壁重量2.Controls.Add(Me.GroupBox31)
        Me.Group内壁重量2.Controls.Add(Me.Label89)
        Me.Group内壁重量2.Controls.Add(Me.Label111)
        Me.Group内壁重量2.Controls.Add(Me.Check内壁開口面積率2)
        Me.Group内壁重量2.Location = New System.Drawing.Point(414, 770)
        Me.Group内壁重量2.Name = "Group内壁重量2"
        Me.Group内壁重量2.Size = New System.Drawing.Size(400, 135)
        Me.Group内壁重量2.TabIndex = 12
        Me.Group内壁重量2.TabStop = False
        Me.Group内壁重量2.Text = "内壁重量"
        '
        'Text内壁採用重量2
        '
        Me.Text内壁採用重量2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Text内壁採用重量2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁採用重量2.Location = New System.Drawing.Point(333, 78)
        Me.Text内壁採用重量2.Name = "Text内壁採用重量2"
        Me.Text内壁採用重量2.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁採用重量2.TabIndex = 70
        Me.Text内壁採用重量2.Tag = "199"
        Me.Text内壁採用重量2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(320, 63)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(77, 12)
        Me.Label40.TabIndex = 69
        Me.Label40.Text = "採用重量(kN)"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(155, 13)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(47, 12)
        Me.Label41.TabIndex = 66
        Me.Label41.Text = "(kN/㎡)"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(120, 81)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(29, 12)
        Me.Label78.TabIndex = 63
        Me.Label78.Text = "軸組"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(120, 56)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(29, 12)
        Me.Label79.TabIndex = 62
        Me.Label79.Text = "内部"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(120, 31)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(29, 12)
        Me.Label88.TabIndex = 61
        Me.Label88.Text = "内部"
        '
        'Text内壁仕上重量23
        '
        Me.Text内壁仕上重量23.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁仕上重量23.Location = New System.Drawing.Point(150, 78)
        Me.Text内壁仕上重量23.Name = "Text内壁仕上重量23"
        Me.Text内壁仕上重量23.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁仕上重量23.TabIndex = 57
        Me.Text内壁仕上重量23.Tag = "193"
        Me.Text内壁仕上重量23.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text内壁仕上重量22
        '
        Me.Text内壁仕上重量22.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁仕上重量22.Location = New System.Drawing.Point(150, 53)
        Me.Text内壁仕上重量22.Name = "Text内壁仕上重量22"
        Me.Text内壁仕上重量22.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁仕上重量22.TabIndex = 56
        Me.Text内壁仕上重量22.Tag = "192"
        Me.Text内壁仕上重量22.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Location = New System.Drawing.Point(211, 13)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(47, 12)
        Me.Label110.TabIndex = 55
        Me.Label110.Text = "長さ(m)"
        '
        'Text内壁仕上重量21
        '
        Me.Text内壁仕上重量21.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁仕上重量21.Location = New System.Drawing.Point(150, 28)
        Me.Text内壁仕上重量21.Name = "Text内壁仕上重量21"
        Me.Text内壁仕上重量21.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁仕上重量21.TabIndex = 42
        Me.Text内壁仕上重量21.Tag = "191"
        Me.Text内壁仕上重量21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text内壁長2
        '
        Me.Text内壁長2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁長2.Location = New System.Drawing.Point(211, 28)
        Me.Text内壁長2.Name = "Text内壁長2"
        Me.Text内壁長2.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁長2.TabIndex = 40
        Me.Text内壁長2.Tag = "194"
        Me.Text内壁長2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button内壁重量計算2
        '
        Me.Button内壁重量計算2.Location = New System.Drawing.Point(322, 103)
        Me.Button内壁重量計算2.Name = "Button内壁重量計算2"
        Me.Button内壁重量計算2.Size = New System.Drawing.Size(70, 25)
        Me.Button内壁重量計算2.TabIndex = 50
        Me.Button内壁重量計算2.Text = "重量計算"
        Me.Button内壁重量計算2.UseVisualStyleBackColor = True
        '
        'Text内壁重量2
        '
        Me.Text内壁重量2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text内壁重量2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁重量2.Location = New System.Drawing.Point(333, 28)
        Me.Text内壁重量2.Name = "Text内壁重量2"
        Me.Text内壁重量2.ReadOnly = True
        Me.Text内壁重量2.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁重量2.TabIndex = 47
        Me.Text内壁重量2.Tag = "196"
        Me.Text内壁重量2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox31
        '
        Me.GroupBox31.Controls.Add(Me.Radio内壁仕上20)
        Me.GroupBox31.Controls.Add(Me.Radio内壁仕上22)
        Me.GroupBox31.Controls.Add(Me.Radio内壁仕上21)
        Me.GroupBox31.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Size = New System.Drawing.Size(110, 80)
        Me.GroupBox31.TabIndex = 43
        Me.GroupBox31.TabStop = False
        Me.GroupBox31.Text = "内壁荷重  kN/㎡"
        '
        'Radio内壁仕上20
        '
        Me.Radio内壁仕上20.AutoSize = True
        Me.Radio内壁仕上20.Location = New System.Drawing.Point(7, 15)
        Me.Radio内壁仕上20.Name = "Radio内壁仕上20"
        Me.Radio内壁仕上20.Size = New System.Drawing.Size(71, 16)
        Me.Radio内壁仕上20.TabIndex = 49
        Me.Radio内壁仕上20.TabStop = True
        Me.Radio内壁仕上20.Text = "指定なし"
        Me.Radio内壁仕上20.UseVisualStyleBackColor = True
        '
        'Radio内壁仕上22
        '
        Me.Radio内壁仕上22.AutoSize = True
        Me.Radio内壁仕上22.Location = New System.Drawing.Point(7, 47)
        Me.Radio内壁仕上22.Name = "Radio内壁仕上22"
        Me.Radio内壁仕上22.Size = New System.Drawing.Size(71, 16)
        Me.Radio内壁仕上22.TabIndex = 45
        Me.Radio内壁仕上22.TabStop = True
        Me.Radio内壁仕上22.Text = "重い内壁"
        Me.Radio内壁仕上22.UseVisualStyleBackColor = True
        '
        'Radio内壁仕上21
        '
        Me.Radio内壁仕上21.AutoSize = True
        Me.Radio内壁仕上21.Location = New System.Drawing.Point(7, 31)
        Me.Radio内壁仕上21.Name = "Radio内壁仕上21"
        Me.Radio内壁仕上21.Size = New System.Drawing.Size(71, 16)
        Me.Radio内壁仕上21.TabIndex = 44
        Me.Radio内壁仕上21.TabStop = True
        Me.Radio内壁仕上21.Text = "軽い内壁"
        Me.Radio内壁仕上21.UseVisualStyleBackColor = True
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(335, 13)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(53, 12)
        Me.Label89.TabIndex = 39
        Me.Label89.Text = "重量(kN)"
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Location = New System.Drawing.Point(272, 13)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(53, 12)
        Me.Label111.TabIndex = 38
        Me.Label111.Text = "面積(㎡)"
        '
        'Group外壁重量2
        '
        Me.Group外壁重量2.BackColor = System.Drawing.SystemColors.Control
        Me.Group外壁重量2.Controls.Add(Me.Text外壁開口面積2)
        Me.Group外壁重量2.Controls.Add(Me.Button外壁長計算2)
        Me.Group外壁重量2.Controls.Add(Me.Text外壁採用重量2)
        Me.Group外壁重量2.Controls.Add(Me.Label115)
        Me.Group外壁重量2.Controls.Add(Me.Label116)
        Me.Group外壁重量2.Controls.Add(Me.Label118)
        Me.Group外壁重量2.Controls.Add(Me.Label121)
        Me.Group外壁重量2.Controls.Add(Me.Label122)
        Me.Group外壁重量2.Controls.Add(Me.Text外壁仕上重量23)
        Me.Group外壁重量2.Controls.Add(Me.Text外壁仕上重量22)
        Me.Group外壁重量2.Controls.Add(Me.Label123)
        Me.Group外壁重量2.Controls.Add(Me.Text外壁仕上重量21)
        Me.Group外壁重量2.Controls.Add(Me.Text外壁開口率2)
        Me.Group外壁重量2.Controls.Add(Me.Text外壁長2)
        Me.Group外壁重量2.Controls.Add(Me.Button外壁重量計算2)
        Me.Group外壁重量2.Controls.Add(Me.Button外壁面積計算2)
        Me.Group外壁重量2.Controls.Add(Me.Text外壁重量2)
        Me.Group外壁重量2.Controls.Add(Me.Text外壁面積2)
        Me.Group外壁重量2.Controls.Add(Me.GroupBox32)
        Me.Group外壁重量2.Controls.Add(Me.Label124)
        Me.Group外壁重量2.Controls.Add(Me.Label125)
        Me.Group外壁重量2.Controls.Add(Me.Check外壁開口面積率2)
        Me.Group外壁重量2.Location = New System.Drawing.Point(6, 770)
        Me.Group外壁重量2.Name = "Group外壁重量2"
        Me.Group外壁重量2.Size = New System.Drawing.Size(400, 135)
        Me.Group外壁重量2.TabIndex = 11
        Me.Group外壁重量2.TabStop = False
        Me.Group外壁重量2.Text = "外壁重量"
        '
        'Text外壁採用重量2
        '
        Me.Text外壁採用重量2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Text外壁採用重量2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁採用重量2.Location = New System.Drawing.Point(333, 78)
        Me.Text外壁採用重量2.Name = "Text外壁採用重量2"
        Me.Text外壁採用重量2.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁採用重量2.TabIndex = 68
        Me.Text外壁採用重量2.Tag = "189"
        Me.Text外壁採用重量2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Location = New System.Drawing.Point(320, 63)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(77, 12)
        Me.Label115.TabIndex = 67
        Me.Label115.Text = "採用重量(kN)"
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Location = New System.Drawing.Point(155, 13)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(47, 12)
        Me.Label116.TabIndex = 65
        Me.Label116.Text = "(kN/㎡)"
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Location = New System.Drawing.Point(120, 81)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(29, 12)
        Me.Label118.TabIndex = 60
        Me.Label118.Text = "軸組"
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Location = New System.Drawing.Point(120, 56)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(29, 12)
        Me.Label121.TabIndex = 59
        Me.Label121.Text = "内部"
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Location = New System.Drawing.Point(120, 31)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(29, 12)
        Me.Label122.TabIndex = 58
        Me.Label122.Text = "外部"
        '
        'Text外壁仕上重量23
        '
        Me.Text外壁仕上重量23.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁仕上重量23.Location = New System.Drawing.Point(150, 78)
        Me.Text外壁仕上重量23.Name = "Text外壁仕上重量23"
        Me.Text外壁仕上重量23.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁仕上重量23.TabIndex = 57
        Me.Text外壁仕上重量23.Tag = "183"
        Me.Text外壁仕上重量23.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text外壁仕上重量22
        '
        Me.Text外壁仕上重量22.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁仕上重量22.Location = New System.Drawing.Point(150, 53)
        Me.Text外壁仕上重量22.Name = "Text外壁仕上重量22"
        Me.Text外壁仕上重量22.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁仕上重量22.TabIndex = 56
        Me.Text外壁仕上重量22.Tag = "182"
        Me.Text外壁仕上重量22.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Location = New System.Drawing.Point(211, 13)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(47, 12)
        Me.Label123.TabIndex = 55
        Me.Label123.Text = "長さ(m)"
        '
        'Text外壁仕上重量21
        '
        Me.Text外壁仕上重量21.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁仕上重量21.Location = New System.Drawing.Point(150, 28)
        Me.Text外壁仕上重量21.Name = "Text外壁仕上重量21"
        Me.Text外壁仕上重量21.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁仕上重量21.TabIndex = 42
        Me.Text外壁仕上重量21.Tag = "181"
        Me.Text外壁仕上重量21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text外壁長2
        '
        Me.Text外壁長2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁長2.Location = New System.Drawing.Point(211, 28)
        Me.Text外壁長2.Name = "Text外壁長2"
        Me.Text外壁長2.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁長2.TabIndex = 40
        Me.Text外壁長2.Tag = "184"
        Me.Text外壁長2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button外壁重量計算2
        '
        Me.Button外壁重量計算2.Location = New System.Drawing.Point(322, 103)
        Me.Button外壁重量計算2.Name = "Button外壁重量計算2"
        Me.Button外壁重量計算2.Size = New System.Drawing.Size(70, 25)
        Me.Button外壁重量計算2.TabIndex = 50
        Me.Button外壁重量計算2.Text = "重量計算"
        Me.Button外壁重量計算2.UseVisualStyleBackColor = True
        '
        'Text外壁重量2
        '
        Me.Text外壁重量2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text外壁重量2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁重量2.Location = New System.Drawing.Point(333, 28)
        Me.Text外壁重量2.Name = "Text外壁重量2"
        Me.Text外壁重量2.ReadOnly = True
        Me.Text外壁重量2.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁重量2.TabIndex = 47
        Me.Text外壁重量2.Tag = "186"
        Me.Text外壁重量2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox32
        '
        Me.GroupBox32.Controls.Add(Me.Radio外壁仕上20)
        Me.GroupBox32.Controls.Add(Me.Radio外壁仕上23)
        Me.GroupBox32.Controls.Add(Me.Radio外壁仕上22)
        Me.GroupBox32.Controls.Add(Me.Radio外壁仕上21)
        Me.GroupBox32.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Size = New System.Drawing.Size(110, 96)
        Me.GroupBox32.TabIndex = 43
        Me.GroupBox32.TabStop = False
        Me.GroupBox32.Text = "外壁荷重  kN/㎡"
        '
        'Radio外壁仕上20
        '
        Me.Radio外壁仕上20.AutoSize = True
        Me.Radio外壁仕上20.Location = New System.Drawing.Point(7, 15)
        Me.Radio外壁仕上20.Name = "Radio外壁仕上20"
        Me.Radio外壁仕上20.Size = New System.Drawing.Size(71, 16)
        Me.Radio外壁仕上20.TabIndex = 49
        Me.Radio外壁仕上20.TabStop = True
        Me.Radio外壁仕上20.Text = "指定なし"
        Me.Radio外壁仕上20.UseVisualStyleBackColor = True
        '
        'Radio外壁仕上23
        '
        Me.Radio外壁仕上23.AutoSize = True
        Me.Radio外壁仕上23.Location = New System.Drawing.Point(7, 63)
        Me.Radio外壁仕上23.Name = "Radio外壁仕上23"
        Me.Radio外壁仕上23.Size = New System.Drawing.Size(71, 28)
        Me.Radio外壁仕上23.TabIndex = 46
        Me.Radio外壁仕上23.TabStop = True
        Me.Radio外壁仕上23.Text = "非常に" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "重い外壁"
        Me.Radio外壁仕上23.UseVisualStyleBackColor = True
        '
        'Radio外壁仕上22
        '
        Me.Radio外壁仕上22.AutoSize = True
        Me.Radio外壁仕上22.Location = New System.Drawing.Point(7, 47)
        Me.Radio外壁仕上22.Name = "Radio外壁仕上22"
        Me.Radio外壁仕上22.Size = New System.Drawing.Size(71, 16)
        Me.Radio外壁仕上22.TabIndex = 45
        Me.Radio外壁仕上22.TabStop = True
        Me.Radio外壁仕上22.Text = "重い外壁"
        Me.Radio外壁仕上22.UseVisualStyleBackColor = True
        '
        'Radio外壁仕上21
        '
        Me.Radio外壁仕上21.AutoSize = True
        Me.Radio外壁仕上21.Location = New System.Drawing.Point(7, 31)
        Me.Radio外壁仕上21.Name = "Radio外壁仕上21"
        Me.Radio外壁仕上21.Size = New System.Drawing.Size(71, 16)
        Me.Radio外壁仕上21.TabIndex = 44
        Me.Radio外壁仕上21.TabStop = True
        Me.Radio外壁仕上21.Text = "軽い外壁"
        Me.Radio外壁仕上21.UseVisualStyleBackColor = True
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Location = New System.Drawing.Point(335, 13)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(53, 12)
        Me.Label124.TabIndex = 39
        Me.Label124.Text = "重量(kN)"
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.Location = New System.Drawing.Point(272, 13)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(53, 12)
        Me.Label125.TabIndex = 38
        Me.Label125.Text = "面積(㎡)"
        '
        'Group屋根重量2
        '
        Me.Group屋根重量2.BackColor = System.Drawing.SystemColors.Control
        Me.Group屋根重量2.Controls.Add(Me.Label屋根重量2)
        Me.Group屋根重量2.Controls.Add(Me.Label338)
        Me.Group屋根重量2.Controls.Add(Me.GroupBox71)
        Me.Group屋根重量2.Controls.Add(Me.Label225)
        Me.Group屋根重量2.Controls.Add(Me.Label213)
        Me.Group屋根重量2.Controls.Add(Me.Text屋根積載2)
        Me.Group屋根重量2.Controls.Add(Me.Label135)
        Me.Group屋根重量2.Controls.Add(Me.GroupBox53)
        Me.Group屋根重量2.Controls.Add(Me.Label140)
        Me.Group屋根重量2.Controls.Add(Me.Text屋根採用重量2)
        Me.Group屋根重量2.Controls.Add(Me.Text屋根仕上重量21)
        Me.Group屋根重量2.Controls.Add(Me.Text屋根勾配係数2)
        Me.Group屋根重量2.Controls.Add(Me.Label141)
        Me.Group屋根重量2.Controls.Add(Me.Label142)
        Me.Group屋根重量2.Controls.Add(Me.Label143)
        Me.Group屋根重量2.Controls.Add(Me.Label144)
        Me.Group屋根重量2.Controls.Add(Me.Text屋根仕上重量23)
        Me.Group屋根重量2.Controls.Add(Me.Text屋根仕上重量22)
        Me.Group屋根重量2.Controls.Add(Me.Label145)
        Me.Group屋根重量2.Controls.Add(Me.Label146)
        Me.Group屋根重量2.Controls.Add(Me.Label147)
        Me.Group屋根重量2.Controls.Add(Me.Label148)
        Me.Group屋根重量2.Controls.Add(Me.Text軒の出係数2)
        Me.Group屋根重量2.Controls.Add(Me.Text屋根単位重量2)
        Me.Group屋根重量2.Controls.Add(Me.Button屋根単位重量計算2)
        Me.Group屋根重量2.Controls.Add(Me.Button屋根重量計算2)
        Me.Group屋根重量2.Controls.Add(Me.Button屋根面積計算2)
        Me.Group屋根重量2.Controls.Add(Me.Text屋根重量2)
        Me.Group屋根重量2.Controls.Add(Me.Text屋根面積2)
        Me.Group屋根重量2.Controls.Add(Me.GroupBox56)
        Me.Group屋根重量2.Controls.Add(Me.GroupBox57)
        Me.Group屋根重量2.Controls.Add(Me.GroupBox58)
        Me.Group屋根重量2.Controls.Add(Me.Label149)
        Me.Group屋根重量2.Controls.Add(Me.Label150)
        Me.Group屋根重量2.Location = New System.Drawing.Point(6, 529)
        Me.Group屋根重量2.Name = "Group屋根重量2"
        Me.Group屋根重量2.Size = New System.Drawing.Size(808, 235)
        Me.Group屋根重量2.TabIndex = 10
        Me.Group屋根重量2.TabStop = False
        Me.Group屋根重量2.Text = "２階屋根重量"
        '
        'Label屋根重量2
        '
        Me.Label屋根重量2.BackColor = System.Drawing.SystemColors.Window
        Me.Label屋根重量2.Location = New System.Drawing.Point(627, 112)
        Me.Label屋根重量2.Name = "Label屋根重量2"
        Me.Label屋根重量2.Size = New System.Drawing.Size(55, 19)
        Me.Label屋根重量2.TabIndex = 77
        Me.Label屋根重量2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label338
        '
        Me.Label338.AutoSize = True
        Me.Label338.Location = New System.Drawing.Point(629, 97)
        Me.Label338.Name = "Label338"
        Me.Label338.Size = New System.Drawing.Size(77, 12)
        Me.Label338.TabIndex = 76
        Me.Label338.Text = "屋根重量(kN)"
        '
        'GroupBox71
        '
        Me.GroupBox71.Controls.Add(Me.Button太陽Ｐ面積計算2)
        Me.GroupBox71.Controls.Add(Me.Button太陽Ｐ重量計算2)
        Me.GroupBox71.Controls.Add(Me.Text太陽Ｐ面積2)
        Me.GroupBox71.Controls.Add(Me.Label316)
        Me.GroupBox71.Controls.Add(Me.Text太陽Ｐ荷重2)
        Me.GroupBox71.Controls.Add(Me.Text太陽Ｐ重量2)
        Me.GroupBox71.Controls.Add(Me.Label323)
        Me.GroupBox71.Controls.Add(Me.Label327)
        Me.GroupBox71.Location = New System.Drawing.Point(6, 183)
        Me.GroupBox71.Name = "GroupBox71"
        Me.GroupBox71.Size = New System.Drawing.Size(518, 45)
        Me.GroupBox71.TabIndex = 75
        Me.GroupBox71.TabStop = False
        '
        'Button太陽Ｐ重量計算2
        '
        Me.Button太陽Ｐ重量計算2.Location = New System.Drawing.Point(440, 14)
        Me.Button太陽Ｐ重量計算2.Name = "Button太陽Ｐ重量計算2"
        Me.Button太陽Ｐ重量計算2.Size = New System.Drawing.Size(70, 25)
        Me.Button太陽Ｐ重量計算2.TabIndex = 73
        Me.Button太陽Ｐ重量計算2.Text = "重量計算"
        Me.Button太陽Ｐ重量計算2.UseVisualStyleBackColor = True
        '
        'Text太陽Ｐ面積2
        '
        Me.Text太陽Ｐ面積2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text太陽Ｐ面積2.Location = New System.Drawing.Point(254, 16)
        Me.Text太陽Ｐ面積2.Name = "Text太陽Ｐ面積2"
        Me.Text太陽Ｐ面積2.Size = New System.Drawing.Size(55, 19)
        Me.Text太陽Ｐ面積2.TabIndex = 72
        Me.Text太陽Ｐ面積2.Tag = "113"
        Me.Text太陽Ｐ面積2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label316
        '
        Me.Label316.AutoSize = True
        Me.Label316.Location = New System.Drawing.Point(242, 0)
        Me.Label316.Name = "Label316"
        Me.Label316.Size = New System.Drawing.Size(107, 12)
        Me.Label316.TabIndex = 71
        Me.Label316.Text = "太陽光Ｐ面積 (㎡)"
        '
        'Text太陽Ｐ荷重2
        '
        Me.Text太陽Ｐ荷重2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text太陽Ｐ荷重2.Location = New System.Drawing.Point(20, 16)
        Me.Text太陽Ｐ荷重2.Name = "Text太陽Ｐ荷重2"
        Me.Text太陽Ｐ荷重2.Size = New System.Drawing.Size(55, 19)
        Me.Text太陽Ｐ荷重2.TabIndex = 68
        Me.Text太陽Ｐ荷重2.Tag = "111"
        Me.Text太陽Ｐ荷重2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text太陽Ｐ重量2
        '
        Me.Text太陽Ｐ重量2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text太陽Ｐ重量2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text太陽Ｐ重量2.Location = New System.Drawing.Point(381, 16)
        Me.Text太陽Ｐ重量2.Name = "Text太陽Ｐ重量2"
        Me.Text太陽Ｐ重量2.ReadOnly = True
        Me.Text太陽Ｐ重量2.Size = New System.Drawing.Size(55, 19)
        Me.Text太陽Ｐ重量2.TabIndex = 54
        Me.Text太陽Ｐ重量2.Tag = "114"
        Me.Text太陽Ｐ重量2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label323
        '
        Me.Label323.AutoSize = True
        Me.Label323.Location = New System.Drawing.Point(369, 0)
        Me.Label323.Name = "Label323"
        Me.Label323.Size = New System.Drawing.Size(107, 12)
        Me.Label323.TabIndex = 67
        Me.Label323.Text = "太陽光Ｐ重量 (kN)"
        '
        'Label327
        '
        Me.Label327.AutoSize = True
        Me.Label327.Location = New System.Drawing.Point(8, 0)
        Me.Label327.Name = "Label327"
        Me.Label327.Size = New System.Drawing.Size(125, 12)
        Me.Label327.TabIndex = 55
        Me.Label327.Text = "太陽光Ｐ荷重 (kN/㎡)"
        '
        'Label225
        '
        Me.Label225.AutoSize = True
        Me.Label225.Location = New System.Drawing.Point(470, 31)
        Me.Label225.Name = "Label225"
        Me.Label225.Size = New System.Drawing.Size(11, 12)
        Me.Label225.TabIndex = 74
        Me.Label225.Text = "+"
        '
        'Label213
        '
        Me.Label213.AutoSize = True
        Me.Label213.Location = New System.Drawing.Point(483, 13)
        Me.Label213.Name = "Label213"
        Me.Label213.Size = New System.Drawing.Size(53, 12)
        Me.Label213.TabIndex = 73
        Me.Label213.Text = "積載荷重"
        '
        'Text屋根積載2
        '
        Me.Text屋根積載2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根積載2.Location = New System.Drawing.Point(483, 28)
        Me.Text屋根積載2.Name = "Text屋根積載2"
        Me.Text屋根積載2.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根積載2.TabIndex = 72
        Me.Text屋根積載2.Tag = "164"
        Me.Text屋根積載2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.Location = New System.Drawing.Point(570, 150)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(53, 24)
        Me.Label135.TabIndex = 70
        Me.Label135.Text = "小屋裏" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "重量含む"
        '
        'GroupBox53
        '
        Me.GroupBox53.Controls.Add(Me.Button小屋裏面積計算2)
        Me.GroupBox53.Controls.Add(Me.Button小屋裏重量計算2)
        Me.GroupBox53.Controls.Add(Me.Text小屋裏面積2)
        Me.GroupBox53.Controls.Add(Me.Label136)
        Me.GroupBox53.Controls.Add(Me.Text小屋裏積載2)
        Me.GroupBox53.Controls.Add(Me.Label137)
        Me.GroupBox53.Controls.Add(Me.Text小屋裏荷重2)
        Me.GroupBox53.Controls.Add(Me.Text小屋裏重量2)
        Me.GroupBox53.Controls.Add(Me.Label138)
        Me.GroupBox53.Controls.Add(Me.Label139)
        Me.GroupBox53.Location = New System.Drawing.Point(6, 128)
        Me.GroupBox53.Name = "GroupBox53"
        Me.GroupBox53.Size = New System.Drawing.Size(518, 45)
        Me.GroupBox53.TabIndex = 68
        Me.GroupBox53.TabStop = False
        '
        'Button小屋裏重量計算2
        '
        Me.Button小屋裏重量計算2.Location = New System.Drawing.Point(440, 14)
        Me.Button小屋裏重量計算2.Name = "Button小屋裏重量計算2"
        Me.Button小屋裏重量計算2.Size = New System.Drawing.Size(70, 25)
        Me.Button小屋裏重量計算2.TabIndex = 73
        Me.Button小屋裏重量計算2.Text = "重量計算"
        Me.Button小屋裏重量計算2.UseVisualStyleBackColor = True
        '
        'Text小屋裏面積2
        '
        Me.Text小屋裏面積2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text小屋裏面積2.Location = New System.Drawing.Point(254, 16)
        Me.Text小屋裏面積2.Name = "Text小屋裏面積2"
        Me.Text小屋裏面積2.Size = New System.Drawing.Size(55, 19)
        Me.Text小屋裏面積2.TabIndex = 72
        Me.Text小屋裏面積2.Tag = "173"
        Me.Text小屋裏面積2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.Location = New System.Drawing.Point(242, 0)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(95, 12)
        Me.Label136.TabIndex = 71
        Me.Label136.Text = "小屋裏面積 (㎡)"
        '
        'Text小屋裏積載2
        '
        Me.Text小屋裏積載2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text小屋裏積載2.Location = New System.Drawing.Point(137, 16)
        Me.Text小屋裏積載2.Name = "Text小屋裏積載2"
        Me.Text小屋裏積載2.Size = New System.Drawing.Size(55, 19)
        Me.Text小屋裏積載2.TabIndex = 70
        Me.Text小屋裏積載2.Tag = "172"
        Me.Text小屋裏積載2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.Location = New System.Drawing.Point(125, 0)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(113, 12)
        Me.Label137.TabIndex = 69
        Me.Label137.Text = "小屋裏積載 (kN/㎡)"
        '
        'Text小屋裏荷重2
        '
        Me.Text小屋裏荷重2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text小屋裏荷重2.Location = New System.Drawing.Point(20, 16)
        Me.Text小屋裏荷重2.Name = "Text小屋裏荷重2"
        Me.Text小屋裏荷重2.Size = New System.Drawing.Size(55, 19)
        Me.Text小屋裏荷重2.TabIndex = 68
        Me.Text小屋裏荷重2.Tag = "171"
        Me.Text小屋裏荷重2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text小屋裏重量2
        '
        Me.Text小屋裏重量2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text小屋裏重量2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text小屋裏重量2.Location = New System.Drawing.Point(381, 16)
        Me.Text小屋裏重量2.Name = "Text小屋裏重量2"
        Me.Text小屋裏重量2.ReadOnly = True
        Me.Text小屋裏重量2.Size = New System.Drawing.Size(55, 19)
        Me.Text小屋裏重量2.TabIndex = 54
        Me.Text小屋裏重量2.Tag = "174"
        Me.Text小屋裏重量2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.Location = New System.Drawing.Point(369, 0)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(95, 12)
        Me.Label138.TabIndex = 67
        Me.Label138.Text = "小屋裏重量 (kN)"
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.Location = New System.Drawing.Point(8, 0)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(113, 12)
        Me.Label139.TabIndex = 55
        Me.Label139.Text = "小屋裏荷重 (kN/㎡)"
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.Location = New System.Drawing.Point(620, 181)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(83, 12)
        Me.Label140.TabIndex = 66
        Me.Label140.Text = "採用重量 (kN)"
        '
        'Text屋根採用重量2
        '
        Me.Text屋根採用重量2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Text屋根採用重量2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根採用重量2.Location = New System.Drawing.Point(627, 196)
        Me.Text屋根採用重量2.Name = "Text屋根採用重量2"
        Me.Text屋根採用重量2.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根採用重量2.TabIndex = 65
        Me.Text屋根採用重量2.Tag = "170"
        Me.Text屋根採用重量2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text屋根仕上重量21
        '
        Me.Text屋根仕上重量21.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根仕上重量21.Location = New System.Drawing.Point(414, 28)
        Me.Text屋根仕上重量21.Name = "Text屋根仕上重量21"
        Me.Text屋根仕上重量21.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根仕上重量21.TabIndex = 42
        Me.Text屋根仕上重量21.Tag = "161"
        Me.Text屋根仕上重量21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text屋根勾配係数2
        '
        Me.Text屋根勾配係数2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根勾配係数2.Location = New System.Drawing.Point(555, 28)
        Me.Text屋根勾配係数2.Name = "Text屋根勾配係数2"
        Me.Text屋根勾配係数2.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根勾配係数2.TabIndex = 37
        Me.Text屋根勾配係数2.Tag = "165"
        Me.Text屋根勾配係数2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.Location = New System.Drawing.Point(420, 13)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(47, 12)
        Me.Label141.TabIndex = 64
        Me.Label141.Text = "(kN/㎡)"
        '
        'Label142
        '
        Me.Label142.AutoSize = True
        Me.Label142.Location = New System.Drawing.Point(550, 55)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(65, 12)
        Me.Label142.TabIndex = 63
        Me.Label142.Text = "軒の出係数"
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.Location = New System.Drawing.Point(558, 13)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(53, 12)
        Me.Label143.TabIndex = 62
        Me.Label143.Text = "勾配係数"
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.Location = New System.Drawing.Point(540, 31)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(17, 12)
        Me.Label144.TabIndex = 61
        Me.Label144.Text = ")x"
        '
        'Text屋根仕上重量23
        '
        Me.Text屋根仕上重量23.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根仕上重量23.Location = New System.Drawing.Point(414, 78)
        Me.Text屋根仕上重量23.Name = "Text屋根仕上重量23"
        Me.Text屋根仕上重量23.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根仕上重量23.TabIndex = 60
        Me.Text屋根仕上重量23.Tag = "163"
        Me.Text屋根仕上重量23.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Text屋根仕上重量22
        '
        Me.Text屋根仕上重量22.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根仕上重量22.Location = New System.Drawing.Point(414, 53)
        Me.Text屋根仕上重量22.Name = "Text屋根仕上重量22"
        Me.Text屋根仕上重量22.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根仕上重量22.TabIndex = 59
        Me.Text屋根仕上重量22.Tag = "162"
        Me.Text屋根仕上重量22.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.Location = New System.Drawing.Point(359, 81)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(53, 12)
        Me.Label145.TabIndex = 58
        Me.Label145.Text = "天井仕上"
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.Location = New System.Drawing.Point(360, 56)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(41, 12)
        Me.Label146.TabIndex = 57
        Me.Label146.Text = "小屋組"
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.Location = New System.Drawing.Point(359, 31)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(59, 12)
        Me.Label147.TabIndex = 56
        Me.Label147.Text = "屋根葺材("
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.Location = New System.Drawing.Point(620, 13)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(95, 12)
        Me.Label148.TabIndex = 53
        Me.Label148.Text = "単位荷重(kN/㎡)"
        '
        'Text軒の出係数2
        '
        Me.Text軒の出係数2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text軒の出係数2.Location = New System.Drawing.Point(555, 70)
        Me.Text軒の出係数2.Name = "Text軒の出係数2"
        Me.Text軒の出係数2.Size = New System.Drawing.Size(55, 19)
        Me.Text軒の出係数2.TabIndex = 40
        Me.Text軒の出係数2.Tag = "167"
        Me.Text軒の出係数2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Button屋根単位重量計算2
        '
        Me.Button屋根単位重量計算2.Location = New System.Drawing.Point(712, 26)
        Me.Button屋根単位重量計算2.Name = "Button屋根単位重量計算2"
        Me.Button屋根単位重量計算2.Size = New System.Drawing.Size(90, 25)
        Me.Button屋根単位重量計算2.TabIndex = 51
        Me.Button屋根単位重量計算2.Text = "単位荷重計算"
        Me.Button屋根単位重量計算2.UseVisualStyleBackColor = True
        '
        'Button屋根重量計算2
        '
        Me.Button屋根重量計算2.Location = New System.Drawing.Point(712, 152)
        Me.Button屋根重量計算2.Name = "Button屋根重量計算2"
        Me.Button屋根重量計算2.Size = New System.Drawing.Size(90, 25)
        Me.Button屋根重量計算2.TabIndex = 50
        Me.Button屋根重量計算2.Text = "重量計算"
        Me.Button屋根重量計算2.UseVisualStyleBackColor = True
        '
        'Text屋根面積2
        '
        Me.Text屋根面積2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根面積2.Location = New System.Drawing.Point(627, 70)
        Me.Text屋根面積2.Name = "Text屋根面積2"
        Me.Text屋根面積2.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根面積2.TabIndex = 46
        Me.Text屋根面積2.Tag = "168"
        Me.Text屋根面積2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox56
        '
        Me.GroupBox56.Controls.Add(Me.Radio屋根勾配20)
        Me.GroupBox56.Controls.Add(Me.Radio屋根勾配24)
        Me.GroupBox56.Controls.Add(Me.Radio屋根勾配23)
        Me.GroupBox56.Controls.Add(Me.Radio屋根勾配22)
        Me.GroupBox56.Controls.Add(Me.Radio屋根勾配21)
        Me.GroupBox56.Location = New System.Drawing.Point(167, 18)
        Me.GroupBox56.Name = "GroupBox56"
        Me.GroupBox56.Size = New System.Drawing.Size(91, 100)
        Me.GroupBox56.TabIndex = 45
        Me.GroupBox56.TabStop = False
        Me.GroupBox56.Text = "屋根勾配係数"
        '
        'Radio屋根勾配20
        '
        Me.Radio屋根勾配20.AutoSize = True
        Me.Radio屋根勾配20.Location = New System.Drawing.Point(7, 15)
        Me.Radio屋根勾配20.Name = "Radio屋根勾配20"
        Me.Radio屋根勾配20.Size = New System.Drawing.Size(71, 16)
        Me.Radio屋根勾配20.TabIndex = 49
        Me.Radio屋根勾配20.TabStop = True
        Me.Radio屋根勾配20.Text = "指定なし"
        Me.Radio屋根勾配20.UseVisualStyleBackColor = True
        '
        'Radio屋根勾配24
        '
        Me.Radio屋根勾配24.AutoSize = True
        Me.Radio屋根勾配24.Location = New System.Drawing.Point(7, 79)
        Me.Radio屋根勾配24.Name = "Radio屋根勾配24"
        Me.Radio屋根勾配24.Size = New System.Drawing.Size(59, 16)
        Me.Radio屋根勾配24.TabIndex = 47
        Me.Radio屋根勾配24.TabStop = True
        Me.Radio屋根勾配24.Text = "５寸超"
        Me.Radio屋根勾配24.UseVisualStyleBackColor = True
        '
        'Radio屋根勾配23
        '
        Me.Radio屋根勾配23.AutoSize = True
        Me.Radio屋根勾配23.Location = New System.Drawing.Point(7, 63)
        Me.Radio屋根勾配23.Name = "Radio屋根勾配23"
        Me.Radio屋根勾配23.Size = New System.Drawing.Size(47, 16)
        Me.Radio屋根勾配23.TabIndex = 46
        Me.Radio屋根勾配23.TabStop = True
        Me.Radio屋根勾配23.Text = "５寸"
        Me.Radio屋根勾配23.UseVisualStyleBackColor = True
        '
        'Radio屋根勾配22
        '
        Me.Radio屋根勾配22.AutoSize = True
        Me.Radio屋根勾配22.Location = New System.Drawing.Point(7, 47)
        Me.Radio屋根勾配22.Name = "Radio屋根勾配22"
        Me.Radio屋根勾配22.Size = New System.Drawing.Size(47, 16)
        Me.Radio屋根勾配22.TabIndex = 45
        Me.Radio屋根勾配22.TabStop = True
        Me.Radio屋根勾配22.Text = "４寸"
        Me.Radio屋根勾配22.UseVisualStyleBackColor = True
        '
        'Radio屋根勾配21
        '
        Me.Radio屋根勾配21.AutoSize = True
        Me.Radio屋根勾配21.Location = New System.Drawing.Point(7, 31)
        Me.Radio屋根勾配21.Name = "Radio屋根勾配21"
        Me.Radio屋根勾配21.Size = New System.Drawing.Size(71, 16)
        Me.Radio屋根勾配21.TabIndex = 44
        Me.Radio屋根勾配21.TabStop = True
        Me.Radio屋根勾配21.Text = "３寸以下"
        Me.Radio屋根勾配21.UseVisualStyleBackColor = True
        '
        'GroupBox57
        '
        Me.GroupBox57.Controls.Add(Me.Radio軒の出20)
        Me.GroupBox57.Controls.Add(Me.Radio軒の出24)
        Me.GroupBox57.Controls.Add(Me.Radio軒の出23)
        Me.GroupBox57.Controls.Add(Me.Radio軒の出22)
        Me.GroupBox57.Controls.Add(Me.Radio軒の出21)
        Me.GroupBox57.Location = New System.Drawing.Point(264, 18)
        Me.GroupBox57.Name = "GroupBox57"
        Me.GroupBox57.Size = New System.Drawing.Size(90, 100)
        Me.GroupBox57.TabIndex = 44
        Me.GroupBox57.TabStop = False
        Me.GroupBox57.Text = "軒の出係数"
        '
        'Radio軒の出20
        '
        Me.Radio軒の出20.AutoSize = True
        Me.Radio軒の出20.Location = New System.Drawing.Point(7, 15)
        Me.Radio軒の出20.Name = "Radio軒の出20"
        Me.Radio軒の出20.Size = New System.Drawing.Size(71, 16)
        Me.Radio軒の出20.TabIndex = 49
        Me.Radio軒の出20.TabStop = True
        Me.Radio軒の出20.Text = "直接入力"
        Me.Radio軒の出20.UseVisualStyleBackColor = True
        '
        'Radio軒の出24
        '
        Me.Radio軒の出24.AutoSize = True
        Me.Radio軒の出24.Location = New System.Drawing.Point(7, 79)
        Me.Radio軒の出24.Name = "Radio軒の出24"
        Me.Radio軒の出24.Size = New System.Drawing.Size(65, 16)
        Me.Radio軒の出24.TabIndex = 47
        Me.Radio軒の出24.TabStop = True
        Me.Radio軒の出24.Text = "900mm超"
        Me.Radio軒の出24.UseVisualStyleBackColor = True
        '
        'Radio軒の出23
        '
        Me.Radio軒の出23.AutoSize = True
        Me.Radio軒の出23.Location = New System.Drawing.Point(7, 63)
        Me.Radio軒の出23.Name = "Radio軒の出23"
        Me.Radio軒の出23.Size = New System.Drawing.Size(77, 16)
        Me.Radio軒の出23.TabIndex = 46
        Me.Radio軒の出23.TabStop = True
        Me.Radio軒の出23.Text = "900mm以下"
        Me.Radio軒の出23.UseVisualStyleBackColor = True
        '
        'Radio軒の出22
        '
        Me.Radio軒の出22.AutoSize = True
        Me.Radio軒の出22.Location = New System.Drawing.Point(7, 47)
        Me.Radio軒の出22.Name = "Radio軒の出22"
        Me.Radio軒の出22.Size = New System.Drawing.Size(77, 16)
        Me.Radio軒の出22.TabIndex = 45
        Me.Radio軒の出22.TabStop = True
        Me.Radio軒の出22.Text = "600mm以下"
        Me.Radio軒の出22.UseVisualStyleBackColor = True
        '
        'Radio軒の出21
        '
        Me.Radio軒の出21.AutoSize = True
        Me.Radio軒の出21.Location = New System.Drawing.Point(7, 31)
        Me.Radio軒の出21.Name = "Radio軒の出21"
        Me.Radio軒の出21.Size = New System.Drawing.Size(77, 16)
        Me.Radio軒の出21.TabIndex = 44
        Me.Radio軒の出21.TabStop = True
        Me.Radio軒の出21.Text = "450mm以下"
        Me.Radio軒の出21.UseVisualStyleBackColor = True
        '
        'GroupBox58
        '
        Me.GroupBox58.Controls.Add(Me.Radio屋根仕上20)
        Me.GroupBox58.Controls.Add(Me.Radio屋根仕上24)
        Me.GroupBox58.Controls.Add(Me.Radio屋根仕上23)
        Me.GroupBox58.Controls.Add(Me.Radio屋根仕上22)
        Me.GroupBox58.Controls.Add(Me.Radio屋根仕上21)
        Me.GroupBox58.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox58.Name = "GroupBox58"
        Me.GroupBox58.Size = New System.Drawing.Size(155, 100)
        Me.GroupBox58.TabIndex = 43
        Me.GroupBox58.TabStop = False
        Me.GroupBox58.Text = "屋根仕上荷重  kN/㎡"
        '
        'Radio屋根仕上20
        '
        Me.Radio屋根仕上20.AutoSize = True
        Me.Radio屋根仕上20.Location = New System.Drawing.Point(7, 15)
        Me.Radio屋根仕上20.Name = "Radio屋根仕上20"
        Me.Radio屋根仕上20.Size = New System.Drawing.Size(71, 16)
        Me.Radio屋根仕上20.TabIndex = 49
        Me.Radio屋根仕上20.TabStop = True
        Me.Radio屋根仕上20.Text = "指定なし"
        Me.Radio屋根仕上20.UseVisualStyleBackColor = True
        '
        'Radio屋根仕上24
        '
        Me.Radio屋根仕上24.AutoSize = True
    End Sub

End Class
