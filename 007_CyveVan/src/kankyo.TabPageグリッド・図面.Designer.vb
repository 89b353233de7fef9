Partial Class kankyo
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Location = New System.Drawing.Point(15, 110)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "分 割 数"
        Me.Label8.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Location = New System.Drawing.Point(15, 80)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "記 号 幅"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Location = New System.Drawing.Point(15, 50)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "記号高さ"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Location = New System.Drawing.Point(15, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "記号基点"
        '
        'Text制震分割
        '
        Me.Text制震分割.Location = New System.Drawing.Point(74, 107)
        Me.Text制震分割.Name = "Text制震分割"
        Me.Text制震分割.Size = New System.Drawing.Size(35, 19)
        Me.Text制震分割.TabIndex = 9
        Me.Text制震分割.Tag = "7"
        Me.Text制震分割.Visible = False
        '
        'Text制震幅
        '
        Me.Text制震幅.Location = New System.Drawing.Point(74, 77)
        Me.Text制震幅.Name = "Text制震幅"
        Me.Text制震幅.Size = New System.Drawing.Size(35, 19)
        Me.Text制震幅.TabIndex = 8
        Me.Text制震幅.Tag = "6"
        '
        'Text制震高
        '
        Me.Text制震高.Location = New System.Drawing.Point(74, 47)
        Me.Text制震高.Name = "Text制震高"
        Me.Text制震高.Size = New System.Drawing.Size(35, 19)
        Me.Text制震高.TabIndex = 7
        Me.Text制震高.Tag = "5"
        '
        'Text制震基点
        '
        Me.Text制震基点.Location = New System.Drawing.Point(74, 18)
        Me.Text制震基点.Name = "Text制震基点"
        Me.Text制震基点.Size = New System.Drawing.Size(35, 19)
        Me.Text制震基点.TabIndex = 6
        Me.Text制震基点.Tag = "4"
        '
        'GroupBox10
        '
        Me.GroupBox10.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox10.Controls.Add(Me.GroupBox12)
        Me.GroupBox10.Controls.Add(Me.GroupBox13)
        Me.GroupBox10.Controls.Add(Me.GroupBox11)
        Me.GroupBox10.ForeColor = System.Drawing.Color.Black
        Me.GroupBox10.Location = New System.Drawing.Point(406, 3)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(157, 280)
        Me.GroupBox10.TabIndex = 9
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "通り芯"
        '
        'GroupBox12
        '
        Me.GroupBox12.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox12.Controls.Add(Me.Radio通り芯Ｙ7)
        Me.GroupBox12.Controls.Add(Me.Radio通り芯Ｙ6)
        Me.GroupBox12.Controls.Add(Me.Radio通り芯Ｙ5)
        Me.GroupBox12.Controls.Add(Me.Radio通り芯Ｙ4)
        Me.GroupBox12.Controls.Add(Me.Radio通り芯Ｙ3)
        Me.GroupBox12.Controls.Add(Me.Radio通り芯Ｙ2)
        Me.GroupBox12.Controls.Add(Me.Radio通り芯Ｙ1)
        Me.GroupBox12.ForeColor = System.Drawing.Color.Black
        Me.GroupBox12.Location = New System.Drawing.Point(3, 115)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(151, 95)
        Me.GroupBox12.TabIndex = 11
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Ｙ軸名変更"
        '
        'Radio通り芯Ｙ7
        '
        Me.Radio通り芯Ｙ7.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio通り芯Ｙ7.BackColor = System.Drawing.SystemColors.Control
        Me.Radio通り芯Ｙ7.Location = New System.Drawing.Point(77, 71)
        Me.Radio通り芯Ｙ7.Name = "Radio通り芯Ｙ7"
        Me.Radio通り芯Ｙ7.Size = New System.Drawing.Size(60, 20)
        Me.Radio通り芯Ｙ7.TabIndex = 6
        Me.Radio通り芯Ｙ7.TabStop = True
        Me.Radio通り芯Ｙ7.Tag = "7"
        Me.Radio通り芯Ｙ7.Text = "ａｂｃ"
        Me.Radio通り芯Ｙ7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio通り芯Ｙ7.UseVisualStyleBackColor = False
        '
        'Radio通り芯Ｙ6
        '
        Me.Radio通り芯Ｙ6.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio通り芯Ｙ6.BackColor = System.Drawing.SystemColors.Control
        Me.Radio通り芯Ｙ6.Location = New System.Drawing.Point(12, 71)
        Me.Radio通り芯Ｙ6.Name = "Radio通り芯Ｙ6"
        Me.Radio通り芯Ｙ6.Size = New System.Drawing.Size(60, 20)
        Me.Radio通り芯Ｙ6.TabIndex = 5
        Me.Radio通り芯Ｙ6.TabStop = True
        Me.Radio通り芯Ｙ6.Tag = "6"
        Me.Radio通り芯Ｙ6.Text = "ＡＢＣ"
        Me.Radio通り芯Ｙ6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio通り芯Ｙ6.UseVisualStyleBackColor = False
        '
        'Radio通り芯Ｙ5
        '
        Me.Radio通り芯Ｙ5.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio通り芯Ｙ5.BackColor = System.Drawing.SystemColors.Control
        Me.Radio通り芯Ｙ5.Location = New System.Drawing.Point(77, 52)
        Me.Radio通り芯Ｙ5.Name = "Radio通り芯Ｙ5"
        Me.Radio通り芯Ｙ5.Size = New System.Drawing.Size(60, 20)
        Me.Radio通り芯Ｙ5.TabIndex = 4
        Me.Radio通り芯Ｙ5.TabStop = True
        Me.Radio通り芯Ｙ5.Tag = "5"
        Me.Radio通り芯Ｙ5.Text = "①②③"
        Me.Radio通り芯Ｙ5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio通り芯Ｙ5.UseVisualStyleBackColor = False
        '
        'Radio通り芯Ｙ4
        '
        Me.Radio通り芯Ｙ4.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio通り芯Ｙ4.BackColor = System.Drawing.SystemColors.Control
        Me.Radio通り芯Ｙ4.Location = New System.Drawing.Point(12, 52)
        Me.Radio通り芯Ｙ4.Name = "Radio通り芯Ｙ4"
        Me.Radio通り芯Ｙ4.Size = New System.Drawing.Size(60, 20)
        Me.Radio通り芯Ｙ4.TabIndex = 3
        Me.Radio通り芯Ｙ4.TabStop = True
        Me.Radio通り芯Ｙ4.Tag = "4"
        Me.Radio通り芯Ｙ4.Text = "１２３"
        Me.Radio通り芯Ｙ4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio通り芯Ｙ4.UseVisualStyleBackColor = False
        '
        'Radio通り芯Ｙ3
        '
        Me.Radio通り芯Ｙ3.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio通り芯Ｙ3.BackColor = System.Drawing.SystemColors.Control
        Me.Radio通り芯Ｙ3.Location = New System.Drawing.Point(77, 33)
        Me.Radio通り芯Ｙ3.Name = "Radio通り芯Ｙ3"
        Me.Radio通り芯Ｙ3.Size = New System.Drawing.Size(60, 20)
        Me.Radio通り芯Ｙ3.TabIndex = 2
        Me.Radio通り芯Ｙ3.TabStop = True
        Me.Radio通り芯Ｙ3.Tag = "3"
        Me.Radio通り芯Ｙ3.Text = "イロハ"
        Me.Radio通り芯Ｙ3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio通り芯Ｙ3.UseVisualStyleBackColor = False
        '
        'Radio通り芯Ｙ2
        '
        Me.Radio通り芯Ｙ2.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio通り芯Ｙ2.BackColor = System.Drawing.SystemColors.Control
        Me.Radio通り芯Ｙ2.Location = New System.Drawing.Point(12, 33)
        Me.Radio通り芯Ｙ2.Name = "Radio通り芯Ｙ2"
        Me.Radio通り芯Ｙ2.Size = New System.Drawing.Size(60, 20)
        Me.Radio通り芯Ｙ2.TabIndex = 1
        Me.Radio通り芯Ｙ2.TabStop = True
        Me.Radio通り芯Ｙ2.Tag = "2"
        Me.Radio通り芯Ｙ2.Text = "いろは"
        Me.Radio通り芯Ｙ2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio通り芯Ｙ2.UseVisualStyleBackColor = False
        '
        'Radio通り芯Ｙ1
        '
        Me.Radio通り芯Ｙ1.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio通り芯Ｙ1.BackColor = System.Drawing.SystemColors.Control
        Me.Radio通り芯Ｙ1.Location = New System.Drawing.Point(12, 14)
        Me.Radio通り芯Ｙ1.Name = "Radio通り芯Ｙ1"
        Me.Radio通り芯Ｙ1.Size = New System.Drawing.Size(125, 20)
        Me.Radio通り芯Ｙ1.TabIndex = 0
        Me.Radio通り芯Ｙ1.TabStop = True
        Me.Radio通り芯Ｙ1.Tag = "1"
        Me.Radio通り芯Ｙ1.Text = "デフォルト"
        Me.Radio通り芯Ｙ1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio通り芯Ｙ1.UseVisualStyleBackColor = False
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Radio原点右下)
        Me.GroupBox13.Controls.Add(Me.Radio原点左下)
        Me.GroupBox13.Controls.Add(Me.Radio原点右上)
        Me.GroupBox13.Controls.Add(Me.Radio原点左上)
        Me.GroupBox13.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox13.ForeColor = System.Drawing.Color.Black
        Me.GroupBox13.Location = New System.Drawing.Point(3, 216)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(151, 61)
        Me.GroupBox13.TabIndex = 10
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "原点位置"
        '
        'Radio原点右下
        '
        Me.Radio原点右下.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio原点右下.AutoSize = True
        Me.Radio原点右下.BackColor = System.Drawing.SystemColors.Control
        Me.Radio原点右下.Location = New System.Drawing.Point(98, 35)
        Me.Radio原点右下.Name = "Radio原点右下"
        Me.Radio原点右下.Size = New System.Drawing.Size(39, 22)
        Me.Radio原点右下.TabIndex = 10
        Me.Radio原点右下.TabStop = True
        Me.Radio原点右下.Tag = "4"
        Me.Radio原点右下.Text = "右下"
        Me.Radio原点右下.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio原点右下.UseVisualStyleBackColor = False
        '
        'Radio原点左下
        '
        Me.Radio原点左下.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio原点左下.AutoSize = True
        Me.Radio原点左下.BackColor = System.Drawing.SystemColors.Control
        Me.Radio原点左下.Location = New System.Drawing.Point(56, 35)
        Me.Radio原点左下.Name = "Radio原点左下"
        Me.Radio原点左下.Size = New System.Drawing.Size(39, 22)
        Me.Radio原点左下.TabIndex = 9
        Me.Radio原点左下.TabStop = True
        Me.Radio原点左下.Tag = "1"
        Me.Radio原点左下.Text = "左下"
        Me.Radio原点左下.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio原点左下.UseVisualStyleBackColor = False
        '
        'Radio原点右上
        '
        Me.Radio原点右上.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio原点右上.AutoSize = True
        Me.Radio原点右上.BackColor = System.Drawing.SystemColors.Control
        Me.Radio原点右上.Location = New System.Drawing.Point(98, 13)
        Me.Radio原点右上.Name = "Radio原点右上"
        Me.Radio原点右上.Size = New System.Drawing.Size(39, 22)
        Me.Radio原点右上.TabIndex = 8
        Me.Radio原点右上.TabStop = True
        Me.Radio原点右上.Tag = "3"
        Me.Radio原点右上.Text = "右上"
        Me.Radio原点右上.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio原点右上.UseVisualStyleBackColor = False
        '
        'Radio原点左上
        '
        Me.Radio原点左上.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio原点左上.AutoSize = True
        Me.Radio原点左上.BackColor = System.Drawing.SystemColors.Control
        Me.Radio原点左上.Location = New System.Drawing.Point(56, 13)
        Me.Radio原点左上.Name = "Radio原点左上"
        Me.Radio原点左上.Size = New System.Drawing.Size(39, 22)
        Me.Radio原点左上.TabIndex = 7
        Me.Radio原点左上.TabStop = True
        Me.Radio原点左上.Tag = "2"
        Me.Radio原点左上.Text = "左上"
        Me.Radio原点左上.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio原点左上.UseVisualStyleBackColor = False
        '
        'GroupBox11
        '
        Me.GroupBox11.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox11.Controls.Add(Me.Radio通り芯Ｘ7)
        Me.GroupBox11.Controls.Add(Me.Radio通り芯Ｘ6)
        Me.GroupBox11.Controls.Add(Me.Radio通り芯Ｘ5)
        Me.GroupBox11.Controls.Add(Me.Radio通り芯Ｘ4)
        Me.GroupBox11.Controls.Add(Me.Radio通り芯Ｘ3)
        Me.GroupBox11.Controls.Add(Me.Radio通り芯Ｘ2)
        Me.GroupBox11.Controls.Add(Me.Radio通り芯Ｘ1)
        Me.GroupBox11.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox11.ForeColor = System.Drawing.Color.Black
        Me.GroupBox11.Location = New System.Drawing.Point(3, 15)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(151, 95)
        Me.GroupBox11.TabIndex = 8
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Ｘ軸名変更"
        '
        'Radio通り芯Ｘ7
        '
        Me.Radio通り芯Ｘ7.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio通り芯Ｘ7.BackColor = System.Drawing.SystemColors.Control
        Me.Radio通り芯Ｘ7.Location = New System.Drawing.Point(77, 71)
        Me.Radio通り芯Ｘ7.Name = "Radio通り芯Ｘ7"
        Me.Radio通り芯Ｘ7.Size = New System.Drawing.Size(60, 20)
        Me.Radio通り芯Ｘ7.TabIndex = 6
        Me.Radio通り芯Ｘ7.TabStop = True
        Me.Radio通り芯Ｘ7.Tag = "7"
        Me.Radio通り芯Ｘ7.Text = "ａｂｃ"
        Me.Radio通り芯Ｘ7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio通り芯Ｘ7.UseVisualStyleBackColor = False
        '
        'Radio通り芯Ｘ6
        '
        Me.Radio通り芯Ｘ6.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio通り芯Ｘ6.BackColor = System.Drawing.SystemColors.Control
        Me.Radio通り芯Ｘ6.Location = New System.Drawing.Point(12, 71)
        Me.Radio通り芯Ｘ6.Name = "Radio通り芯Ｘ6"
        Me.Radio通り芯Ｘ6.Size = New System.Drawing.Size(60, 20)
        Me.Radio通り芯Ｘ6.TabIndex = 5
        Me.Radio通り芯Ｘ6.TabStop = True
        Me.Radio通り芯Ｘ6.Tag = "6"
        Me.Radio通り芯Ｘ6.Text = "ＡＢＣ"
        Me.Radio通り芯Ｘ6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio通り芯Ｘ6.UseVisualStyleBackColor = False
        '
        'Radio通り芯Ｘ5
        '
        Me.Radio通り芯Ｘ5.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio通り芯Ｘ5.BackColor = System.Drawing.SystemColors.Control
        Me.Radio通り芯Ｘ5.Location = New System.Drawing.Point(77, 52)
        Me.Radio通り芯Ｘ5.Name = "Radio通り芯Ｘ5"
        Me.Radio通り芯Ｘ5.Size = New System.Drawing.Size(60, 20)
        Me.Radio通り芯Ｘ5.TabIndex = 4
        Me.Radio通り芯Ｘ5.TabStop = True
        Me.Radio通り芯Ｘ5.Tag = "5"
        Me.Radio通り芯Ｘ5.Text = "①②③"
        Me.Radio通り芯Ｘ5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio通り芯Ｘ5.UseVisualStyleBackColor = False
        '
        'Radio通り芯Ｘ4
        '
        Me.Radio通り芯Ｘ4.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio通り芯Ｘ4.BackColor = System.Drawing.SystemColors.Control
        Me.Radio通り芯Ｘ4.Location = New System.Drawing.Point(12, 52)
        Me.Radio通り芯Ｘ4.Name = "Radio通り芯Ｘ4"
        Me.Radio通り芯Ｘ4.Size = New System.Drawing.Size(60, 20)
        Me.Radio通り芯Ｘ4.TabIndex = 3
        Me.Radio通り芯Ｘ4.TabStop = True
        Me.Radio通り芯Ｘ4.Tag = "4"
        Me.Radio通り芯Ｘ4.Text = "１２３"
        Me.Radio通り芯Ｘ4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio通り芯Ｘ4.UseVisualStyleBackColor = False
        '
        'Radio通り芯Ｘ3
        '
        Me.Radio通り芯Ｘ3.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio通り芯Ｘ3.BackColor = System.Drawing.SystemColors.Control
        Me.Radio通り芯Ｘ3.Location = New System.Drawing.Point(77, 33)
        Me.Radio通り芯Ｘ3.Name = "Radio通り芯Ｘ3"
        Me.Radio通り芯Ｘ3.Size = New System.Drawing.Size(60, 20)
        Me.Radio通り芯Ｘ3.TabIndex = 2
        Me.Radio通り芯Ｘ3.TabStop = True
        Me.Radio通り芯Ｘ3.Tag = "3"
        Me.Radio通り芯Ｘ3.Text = "イロハ"
        Me.Radio通り芯Ｘ3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio通り芯Ｘ3.UseVisualStyleBackColor = False
        '
        'Radio通り芯Ｘ2
        '
        Me.Radio通り芯Ｘ2.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio通り芯Ｘ2.BackColor = System.Drawing.SystemColors.Control
        Me.Radio通り芯Ｘ2.Location = New System.Drawing.Point(12, 33)
        Me.Radio通り芯Ｘ2.Name = "Radio通り芯Ｘ2"
        Me.Radio通り芯Ｘ2.Size = New System.Drawing.Size(60, 20)
        Me.Radio通り芯Ｘ2.TabIndex = 1
        Me.Radio通り芯Ｘ2.TabStop = True
        Me.Radio通り芯Ｘ2.Tag = "2"
        Me.Radio通り芯Ｘ2.Text = "いろは"
        Me.Radio通り芯Ｘ2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio通り芯Ｘ2.UseVisualStyleBackColor = False
        '
        'Radio通り芯Ｘ1
        '
        Me.Radio通り芯Ｘ1.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio通り芯Ｘ1.BackColor = System.Drawing.SystemColors.Control
        Me.Radio通り芯Ｘ1.Location = New System.Drawing.Point(12, 14)
        Me.Radio通り芯Ｘ1.Name = "Radio通り芯Ｘ1"
        Me.Radio通り芯Ｘ1.Size = New System.Drawing.Size(125, 20)
        Me.Radio通り芯Ｘ1.TabIndex = 0
        Me.Radio通り芯Ｘ1.TabStop = True
        Me.Radio通り芯Ｘ1.Tag = "1"
        Me.Radio通り芯Ｘ1.Text = "デフォルト"
        Me.Radio通り芯Ｘ1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio通り芯Ｘ1.UseVisualStyleBackColor = False
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox6.Controls.Add(Me.Label2)
        Me.GroupBox6.Controls.Add(Me.Text作図誤差)
        Me.GroupBox6.ForeColor = System.Drawing.Color.Black
        Me.GroupBox6.Location = New System.Drawing.Point(89, 133)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(82, 49)
        Me.GroupBox6.TabIndex = 5
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "作図誤差"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(52, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "mm"
        '
        'Text作図誤差
        '
        Me.Text作図誤差.Location = New System.Drawing.Point(11, 20)
        Me.Text作図誤差.Name = "Text作図誤差"
        Me.Text作図誤差.Size = New System.Drawing.Size(39, 19)
        Me.Text作図誤差.TabIndex = 1
        Me.Text作図誤差.Tag = "3"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Controls.Add(Me.Text吸着距離)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Black
        Me.GroupBox5.Location = New System.Drawing.Point(3, 133)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(82, 49)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "吸着距離"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(52, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "mm"
        '
        'Text吸着距離
        '
        Me.Text吸着距離.Location = New System.Drawing.Point(11, 20)
        Me.Text吸着距離.Name = "Text吸着距離"
        Me.Text吸着距離.Size = New System.Drawing.Size(39, 19)
        Me.Text吸着距離.TabIndex = 0
        Me.Text吸着距離.Tag = "2"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox4.Controls.Add(Me.Radioスケール４)
        Me.GroupBox4.Controls.Add(Me.Radioスケール３)
        Me.GroupBox4.Controls.Add(Me.Radioスケール２)
        Me.GroupBox4.Controls.Add(Me.Radioスケール１)
        Me.GroupBox4.Controls.Add(Me.Radioスケール０)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(291, 83)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(110, 45)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "スケール表示"
        '
        'Radioスケール４
        '
        Me.Radioスケール４.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radioスケール４.BackColor = System.Drawing.SystemColors.Control
        Me.Radioスケール４.Location = New System.Drawing.Point(83, 18)
        Me.Radioスケール４.Name = "Radioスケール４"
        Me.Radioスケール４.Size = New System.Drawing.Size(20, 20)
        Me.Radioスケール４.TabIndex = 12
        Me.Radioスケール４.TabStop = True
        Me.Radioスケール４.Tag = "4"
        Me.Radioスケール４.Text = "4"
        Me.Radioスケール４.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radioスケール４.UseVisualStyleBackColor = False
        '
        'Radioスケール３
        '
        Me.Radioスケール３.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radioスケール３.BackColor = System.Drawing.SystemColors.Control
        Me.Radioスケール３.Location = New System.Drawing.Point(64, 18)
        Me.Radioスケール３.Name = "Radioスケール３"
        Me.Radioスケール３.Size = New System.Drawing.Size(20, 20)
        Me.Radioスケール３.TabIndex = 11
        Me.Radioスケール３.TabStop = True
        Me.Radioスケール３.Text = "3"
        Me.Radioスケール３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radioスケール３.UseVisualStyleBackColor = False
        '
        'Radioスケール２
        '
        Me.Radioスケール２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radioスケール２.BackColor = System.Drawing.SystemColors.Control
        Me.Radioスケール２.Location = New System.Drawing.Point(45, 18)
        Me.Radioスケール２.Name = "Radioスケール２"
        Me.Radioスケール２.Size = New System.Drawing.Size(20, 20)
        Me.Radioスケール２.TabIndex = 10
        Me.Radioスケール２.TabStop = True
        Me.Radioスケール２.Tag = "2"
        Me.Radioスケール２.Text = "2"
        Me.Radioスケール２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radioスケール２.UseVisualStyleBackColor = False
        '
        'Radioスケール１
        '
        Me.Radioスケール１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radioスケール１.BackColor = System.Drawing.SystemColors.Control
        Me.Radioスケール１.Location = New System.Drawing.Point(26, 18)
        Me.Radioスケール１.Name = "Radioスケール１"
        Me.Radioスケール１.Size = New System.Drawing.Size(20, 20)
        Me.Radioスケール１.TabIndex = 9
        Me.Radioスケール１.TabStop = True
        Me.Radioスケール１.Tag = "1"
        Me.Radioスケール１.Text = "1"
        Me.Radioスケール１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radioスケール１.UseVisualStyleBackColor = False
        '
        'Radioスケール０
        '
        Me.Radioスケール０.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radioスケール０.BackColor = System.Drawing.SystemColors.Control
        Me.Radioスケール０.Location = New System.Drawing.Point(7, 18)
        Me.Radioスケール０.Name = "Radioスケール０"
        Me.Radioスケール０.Size = New System.Drawing.Size(20, 20)
        Me.Radioスケール０.TabIndex = 8
        Me.Radioスケール０.TabStop = True
        Me.Radioスケール０.Tag = "0"
        Me.Radioスケール０.Text = "0"
        Me.Radioスケール０.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radioスケール０.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox3.Controls.Add(Me.Check許容偏心距離表示)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(194, 83)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(92, 45)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "許容偏心距離"
        '
        'Check許容偏心距離表示
        '
        Me.Check許容偏心距離表示.Location = New System.Drawing.Point(10, 20)
        Me.Check許容偏心距離表示.Name = "Check許容偏心距離表示"
        Me.Check許容偏心距離表示.Size = New System.Drawing.Size(72, 16)
        Me.Check許容偏心距離表示.TabIndex = 1
        Me.Check許容偏心距離表示.Text = "表示する"
        Me.Check許容偏心距離表示.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.Check矢印操作)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(3, 83)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(187, 45)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "矢印キー・PageUp Down の操作"
        '
        'Check矢印操作
        '
        Me.Check矢印操作.Location = New System.Drawing.Point(54, 20)
        Me.Check矢印操作.Name = "Check矢印操作"
        Me.Check矢印操作.Size = New System.Drawing.Size(84, 16)
        Me.Check矢印操作.TabIndex = 0
        Me.Check矢印操作.Text = "デフォルト"
        Me.Check矢印操作.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.Check視認性向上)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Check部屋中グリッド印刷)
        Me.GroupBox1.Controls.Add(Me.Checkグリッド表示)
        Me.GroupBox1.Controls.Add(Me.Textグリッド寸法)
        Me.GroupBox1.Controls.Add(Me.Radioグリッド濃)
        Me.GroupBox1.Controls.Add(Me.Radioグリッドやや濃)
        Me.GroupBox1.Controls.Add(Me.Radioグリッドやや淡)
        Me.GroupBox1.Controls.Add(Me.Radioグリッド淡)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(398, 74)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "グリッド"
        '
        'Check視認性向上
        '
        Me.Check視認性向上.Appearance = System.Windows.Forms.Appearance.Button
        Me.Check視認性向上.Location = New System.Drawing.Point(253, 50)
        Me.Check視認性向上.Name = "Check視認性向上"
        Me.Check視認性向上.Size = New System.Drawing.Size(141, 20)
        Me.Check視認性向上.TabIndex = 10
        Me.Check視認性向上.Text = "視認性向上"
        Me.Check視認性向上.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Check視認性向上.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 29)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "通常の柱間隔の1/2"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(121, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "mm"
        '
        'Check部屋中グリッド印刷
        '
        Me.Check部屋中グリッド印刷.AutoSize = True
        Me.Check部屋中グリッド印刷.Location = New System.Drawing.Point(70, 48)
        Me.Check部屋中グリッド印刷.Name = "Check部屋中グリッド印刷"
        Me.Check部屋中グリッド印刷.Size = New System.Drawing.Size(168, 16)
        Me.Check部屋中グリッド印刷.TabIndex = 7
        Me.Check部屋中グリッド印刷.Text = "部屋の中のグリッドを印刷"
        Me.Check部屋中グリッド印刷.UseVisualStyleBackColor = True
        '
        'Checkグリッド表示
        '
        Me.Checkグリッド表示.Location = New System.Drawing.Point(166, 20)
        Me.Checkグリッド表示.Name = "Checkグリッド表示"
        Me.Checkグリッド表示.Size = New System.Drawing.Size(72, 16)
        Me.Checkグリッド表示.TabIndex = 6
        Me.Checkグリッド表示.Text = "表示する"
        Me.Checkグリッド表示.UseVisualStyleBackColor = True
        '
        'Textグリッド寸法
        '
        Me.Textグリッド寸法.Location = New System.Drawing.Point(70, 18)
        Me.Textグリッド寸法.Name = "Textグリッド寸法"
        Me.Textグリッド寸法.Size = New System.Drawing.Size(49, 19)
        Me.Textグリッド寸法.TabIndex = 5
        Me.Textグリッド寸法.Tag = "1"
        '
        'Radioグリッド濃
        '
        Me.Radioグリッド濃.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radioグリッド濃.BackColor = System.Drawing.SystemColors.Control
        Me.Radioグリッド濃.Location = New System.Drawing.Point(335, 30)
        Me.Radioグリッド濃.Name = "Radioグリッド濃"
        Me.Radioグリッド濃.Size = New System.Drawing.Size(59, 20)
        Me.Radioグリッド濃.TabIndex = 4
        Me.Radioグリッド濃.TabStop = True
        Me.Radioグリッド濃.Tag = "4"
        Me.Radioグリッド濃.Text = "濃い色"
        Me.Radioグリッド濃.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radioグリッド濃.UseVisualStyleBackColor = False
        '
        'Radioグリッドやや濃
        '
        Me.Radioグリッドやや濃.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radioグリッドやや濃.BackColor = System.Drawing.SystemColors.Control
        Me.Radioグリッドやや濃.Location = New System.Drawing.Point(253, 30)
        Me.Radioグリッドやや濃.Name = "Radioグリッドやや濃"
        Me.Radioグリッドやや濃.Size = New System.Drawing.Size(83, 20)
        Me.Radioグリッドやや濃.TabIndex = 3
        Me.Radioグリッドやや濃.TabStop = True
        Me.Radioグリッドやや濃.Tag = "3"
        Me.Radioグリッドやや濃.Text = "やや濃い色"
        Me.Radioグリッドやや濃.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radioグリッドやや濃.UseVisualStyleBackColor = False
        '
        'Radioグリッドやや淡
        '
        Me.Radioグリッドやや淡.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radioグリッドやや淡.BackColor = System.Drawing.SystemColors.Control
        Me.Radioグリッドやや淡.Location = New System.Drawing.Point(311, 10)
        Me.Radioグリッドやや淡.Name = "Radioグリッドやや淡"
        Me.Radioグリッドやや淡.Size = New System.Drawing.Size(83, 20)
        Me.Radioグリッドやや淡.TabIndex = 2
        Me.Radioグリッドやや淡.TabStop = True
        Me.Radioグリッドやや淡.Tag = "2"
        Me.Radioグリッドやや淡.Text = "やや淡い色"
        Me.Radioグリッドやや淡.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radioグリッドやや淡.UseVisualStyleBackColor = False
        '
        'Radioグリッド淡
        '
        Me.Radioグリッド淡.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radioグリッド淡.BackColor = System.Drawing.SystemColors.Control
        Me.Radioグリッド淡.Location = New System.Drawing.Point(253, 10)
        Me.Radioグリッド淡.Name = "Radioグリッド淡"
        Me.Radioグリッド淡.Size = New System.Drawing.Size(59, 20)
        Me.Radioグリッド淡.TabIndex = 1
        Me.Radioグリッド淡.TabStop = True
        Me.Radioグリッド淡.Tag = "1"
        Me.Radioグリッド淡.Text = "淡い色"
        Me.Radioグリッド淡.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radioグリッド淡.UseVisualStyleBackColor = False
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.GroupBox80)
        Me.TabPage2.Controls.Add(Me.GroupBox34)
        Me.TabPage2.Controls.Add(Me.GroupBox21)
        Me.TabPage2.Controls.Add(Me.GroupBox24)
        Me.TabPage2.Controls.Add(Me.GroupBox23)
        Me.TabPage2.Controls.Add(Me.GroupBox22)
        Me.TabPage2.Controls.Add(Me.GroupBox20)
        Me.TabPage2.Controls.Add(Me.GroupBox19)
        Me.TabPage2.Controls.Add(Me.GroupBox16)
        Me.TabPage2.Controls.Add(Me.GroupBox15)
        Me.TabPage2.Controls.Add(Me.GroupBox14)
        Me.TabPage2.Controls.Add(Me.GroupBox17)
        Me.TabPage2.Controls.Add(Me.GroupBox18)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(566, 355)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "DATA・Printer"
        '
        'GroupBox80
        '
        Me.GroupBox80.Controls.Add(Me.Radio文字6)
        Me.GroupBox80.Controls.Add(Me.Radio文字4)
        Me.GroupBox80.Controls.Add(Me.Radio文字5)
        Me.GroupBox80.Controls.Add(Me.Radio文字3)
        Me.GroupBox80.Controls.Add(Me.Check室名リスト行間)
        Me.GroupBox80.Location = New System.Drawing.Point(277, 77)
        Me.GroupBox80.Name = "GroupBox80"
        Me.GroupBox80.Size = New System.Drawing.Size(140, 73)
        Me.GroupBox80.TabIndex = 16
        Me.GroupBox80.TabStop = False
        Me.GroupBox80.Text = "床入力図　室名リスト"
        '
        'Radio文字6
        '
        Me.Radio文字6.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio文字6.BackColor = System.Drawing.SystemColors.Control
        Me.Radio文字6.Location = New System.Drawing.Point(93, 42)
        Me.Radio文字6.Name = "Radio文字6"
        Me.Radio文字6.Size = New System.Drawing.Size(20, 20)
        Me.Radio文字6.TabIndex = 18
        Me.Radio文字6.TabStop = True
        Me.Radio文字6.Tag = "6"
        Me.Radio文字6.Text = "6"
        Me.Radio文字6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio文字6.UseVisualStyleBackColor = False
        '
        'Radio文字4
        '
        Me.Radio文字4.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio文字4.BackColor = System.Drawing.SystemColors.Control
        Me.Radio文字4.Location = New System.Drawing.Point(41, 42)
        Me.Radio文字4.Name = "Radio文字4"
        Me.Radio文字4.Size = New System.Drawing.Size(20, 20)
        Me.Radio文字4.TabIndex = 17
        Me.Radio文字4.TabStop = True
        Me.Radio文字4.Tag = "4"
        Me.Radio文字4.Text = "4"
        Me.Radio文字4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio文字4.UseVisualStyleBackColor = False
        '
        'Radio文字5
        '
        Me.Radio文字5.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio文字5.BackColor = System.Drawing.SystemColors.Control
        Me.Radio文字5.Location = New System.Drawing.Point(67, 42)
        Me.Radio文字5.Name = "Radio文字5"
        Me.Radio文字5.Size = New System.Drawing.Size(20, 20)
        Me.Radio文字5.TabIndex = 16
        Me.Radio文字5.TabStop = True
        Me.Radio文字5.Tag = "5"
        Me.Radio文字5.Text = "5"
        Me.Radio文字5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio文字5.UseVisualStyleBackColor = False
        '
        'Radio文字3
        '
        Me.Radio文字3.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio文字3.BackColor = System.Drawing.SystemColors.Control
        Me.Radio文字3.Location = New System.Drawing.Point(15, 42)
        Me.Radio文字3.Name = "Radio文字3"
        Me.Radio文字3.Size = New System.Drawing.Size(20, 20)
        Me.Radio文字3.TabIndex = 15
        Me.Radio文字3.TabStop = True
        Me.Radio文字3.Tag = "3"
        Me.Radio文字3.Text = "3"
        Me.Radio文字3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio文字3.UseVisualStyleBackColor = False
        '
        'Check室名リスト行間
        '
        Me.Check室名リスト行間.AutoSize = True
        Me.Check室名リスト行間.Location = New System.Drawing.Point(15, 18)
        Me.Check室名リスト行間.Name = "Check室名リスト行間"
        Me.Check室名リスト行間.Size = New System.Drawing.Size(108, 16)
        Me.Check室名リスト行間.TabIndex = 14
        Me.Check室名リスト行間.Text = "行間を広くする"
        Me.Check室名リスト行間.UseVisualStyleBackColor = True
        '
        'GroupBox34
        '
        Me.GroupBox34.Controls.Add(Me.Check保存方式変更)
        Me.GroupBox34.Controls.Add(Me.Label23)
        Me.GroupBox34.Controls.Add(Me.Check保存方法変更)
        Me.GroupBox34.Location = New System.Drawing.Point(228, 231)
        Me.GroupBox34.Name = "GroupBox34"
        Me.GroupBox34.Size = New System.Drawing.Size(335, 76)
        Me.GroupBox34.TabIndex = 15
        Me.GroupBox34.TabStop = False
        Me.GroupBox34.Text = "ＤＡＴＡ保存関連変更"
        '
        'Check保存方式変更
        '
        Me.Check保存方式変更.AutoSize = True
        Me.Check保存方式変更.BackColor = System.Drawing.Color.White
        Me.Check保存方式変更.Location = New System.Drawing.Point(33, 18)
        Me.Check保存方式変更.Name = "Check保存方式変更"
        Me.Check保存方式変更.Size = New System.Drawing.Size(96, 16)
        Me.Check保存方式変更.TabIndex = 13
        Me.Check保存方式変更.Text = "保存方式変更"
        Me.Check保存方式変更.UseVisualStyleBackColor = False
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(31, 43)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(290, 30)
        Me.Label23.TabIndex = 12
        Me.Label23.Text = "ネットワークドライブのフォルダに保存する場合、非常に時間が掛かりますので、注意が必要です。"
        '
        'Check保存方法変更
        '
        Me.Check保存方法変更.AutoSize = True
        Me.Check保存方法変更.Location = New System.Drawing.Point(210, 18)
        Me.Check保存方法変更.Name = "Check保存方法変更"
        Me.Check保存方法変更.Size = New System.Drawing.Size(96, 16)
        Me.Check保存方法変更.TabIndex = 3
        Me.Check保存方法変更.Text = "保存方法変更"
        Me.Check保存方法変更.UseVisualStyleBackColor = True
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.Label19)
        Me.GroupBox21.Controls.Add(Me.Check壁色黒)
        Me.GroupBox21.Controls.Add(Me.Check壁厚太く)
        Me.GroupBox21.ForeColor = System.Drawing.Color.Black
        Me.GroupBox21.Location = New System.Drawing.Point(228, 156)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(189, 69)
        Me.GroupBox21.TabIndex = 7
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "壁印刷"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(31, 54)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(125, 12)
        Me.Label19.TabIndex = 11
        Me.Label19.Text = "（カラー印刷を除く）"
        '
        'Check壁色黒
        '
        Me.Check壁色黒.Location = New System.Drawing.Point(27, 37)
        Me.Check壁色黒.Name = "Check壁色黒"
        Me.Check壁色黒.Size = New System.Drawing.Size(114, 16)
        Me.Check壁色黒.TabIndex = 3
        Me.Check壁色黒.Text = "壁色を黒にする"
        Me.Check壁色黒.UseVisualStyleBackColor = True
        '
        'Check壁厚太く
        '
        Me.Check壁厚太く.Location = New System.Drawing.Point(27, 15)
        Me.Check壁厚太く.Name = "Check壁厚太く"
        Me.Check壁厚太く.Size = New System.Drawing.Size(114, 16)
        Me.Check壁厚太く.TabIndex = 2
        Me.Check壁厚太く.Text = "壁厚を太くする"
        Me.Check壁厚太く.UseVisualStyleBackColor = True
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.Label22)
        Me.GroupBox24.Controls.Add(Me.Label21)
        Me.GroupBox24.Controls.Add(Me.Label20)
        Me.GroupBox24.Controls.Add(Me.Text表示座標)
        Me.GroupBox24.ForeColor = System.Drawing.Color.Black
        Me.GroupBox24.Location = New System.Drawing.Point(423, 54)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(140, 96)
        Me.GroupBox24.TabIndex = 10
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "表示座標範囲の設定"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(13, 38)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(113, 12)
        Me.Label22.TabIndex = 12
        Me.Label22.Text = "（両方向とも考慮）"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(15, 20)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(113, 12)
        Me.Label21.TabIndex = 11
        Me.Label21.Text = "座標の絶対値を入力"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(94, 69)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(17, 12)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "mm"
        '
        'Text表示座標
        '
        Me.Text表示座標.Location = New System.Drawing.Point(27, 66)
        Me.Text表示座標.Name = "Text表示座標"
        Me.Text表示座標.Size = New System.Drawing.Size(65, 19)
        Me.Text表示座標.TabIndex = 3
        Me.Text表示座標.Tag = "12"
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.RadioＭＳ明朝)
        Me.GroupBox23.Controls.Add(Me.RadioＭＳゴシック)
        Me.GroupBox23.ForeColor = System.Drawing.Color.Black
        Me.GroupBox23.Location = New System.Drawing.Point(423, 156)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(140, 69)
        Me.GroupBox23.TabIndex = 9
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "出力フォント"
        '
        'RadioＭＳ明朝
        '
        Me.RadioＭＳ明朝.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioＭＳ明朝.BackColor = System.Drawing.SystemColors.Control
        Me.RadioＭＳ明朝.Location = New System.Drawing.Point(15, 43)
        Me.RadioＭＳ明朝.Name = "RadioＭＳ明朝"
        Me.RadioＭＳ明朝.Size = New System.Drawing.Size(116, 20)
        Me.RadioＭＳ明朝.TabIndex = 3
        Me.RadioＭＳ明朝.TabStop = True
        Me.RadioＭＳ明朝.Tag = "2"
        Me.RadioＭＳ明朝.Text = "ＭＳ 明朝"
        Me.RadioＭＳ明朝.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioＭＳ明朝.UseVisualStyleBackColor = False
        '
        'RadioＭＳゴシック
        '
        Me.RadioＭＳゴシック.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioＭＳゴシック.BackColor = System.Drawing.SystemColors.Control
        Me.RadioＭＳゴシック.Location = New System.Drawing.Point(15, 22)
        Me.RadioＭＳゴシック.Name = "RadioＭＳゴシック"
        Me.RadioＭＳゴシック.Size = New System.Drawing.Size(116, 20)
        Me.RadioＭＳゴシック.TabIndex = 2
        Me.RadioＭＳゴシック.TabStop = True
        Me.RadioＭＳゴシック.Tag = "1"
        Me.RadioＭＳゴシック.Text = "ＭＳ ゴシック"
        Me.RadioＭＳゴシック.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioＭＳゴシック.UseVisualStyleBackColor = False
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.Button関連付解除)
        Me.GroupBox22.Controls.Add(Me.Button関連付設定)
        Me.GroupBox22.ForeColor = System.Drawing.Color.Black
        Me.GroupBox22.Location = New System.Drawing.Point(3, 231)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(219, 76)
        Me.GroupBox22.TabIndex = 8
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "壁Check5ファイルに関連付け"
        '
        'Button関連付解除
        '
        Me.Button関連付解除.Location = New System.Drawing.Point(40, 46)
        Me.Button関連付解除.Name = "Button関連付解除"
        Me.Button関連付解除.Size = New System.Drawing.Size(130, 23)
        Me.Button関連付解除.TabIndex = 15
        Me.Button関連付解除.Text = "解除"
        Me.Button関連付解除.UseVisualStyleBackColor = True
        '
        'Button関連付設定
        '
        Me.Button関連付設定.Location = New System.Drawing.Point(40, 18)
        Me.Button関連付設定.Name = "Button関連付設定"
        Me.Button関連付設定.Size = New System.Drawing.Size(130, 23)
        Me.Button関連付設定.TabIndex = 14
        Me.Button関連付設定.Text = "設定"
        Me.Button関連付設定.UseVisualStyleBackColor = True
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.CheckＢａｌ印刷方法)
        Me.GroupBox20.ForeColor = System.Drawing.Color.Black
        Me.GroupBox20.Location = New System.Drawing.Point(3, 156)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(219, 69)
        Me.GroupBox20.TabIndex = 6
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "バルコニー印刷"
        '
        'CheckＢａｌ印刷方法
        '
        Me.CheckＢａｌ印刷方法.Location = New System.Drawing.Point(15, 32)
        Me.CheckＢａｌ印刷方法.Name = "CheckＢａｌ印刷方法"
        Me.CheckＢａｌ印刷方法.Size = New System.Drawing.Size(187, 16)
        Me.CheckＢａｌ印刷方法.TabIndex = 14
        Me.CheckＢａｌ印刷方法.Text = "斜線を除き一般床と同様印刷"
        Me.CheckＢａｌ印刷方法.UseVisualStyleBackColor = True
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.Check日時印刷)
        Me.GroupBox19.Controls.Add(Me.GroupBox25)
        Me.GroupBox19.ForeColor = System.Drawing.Color.Black
        Me.GroupBox19.Location = New System.Drawing.Point(3, 77)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(268, 73)
        Me.GroupBox19.TabIndex = 5
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "日付・時間の印刷"
        '
        'Check日時印刷
        '
        Me.Check日時印刷.Location = New System.Drawing.Point(15, 31)
        Me.Check日時印刷.Name = "Check日時印刷"
        Me.Check日時印刷.Size = New System.Drawing.Size(73, 16)
        Me.Check日時印刷.TabIndex = 13
        Me.Check日時印刷.Text = "印刷する"
        Me.Check日時印刷.UseVisualStyleBackColor = True
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.Radio日付印刷)
        Me.GroupBox25.Controls.Add(Me.Radio日時印刷)
        Me.GroupBox25.ForeColor = System.Drawing.Color.Black
        Me.GroupBox25.Location = New System.Drawing.Point(90, 8)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(170, 55)
        Me.GroupBox25.TabIndex = 7
        Me.GroupBox25.TabStop = False
        '
        'Radio日付印刷
        '
        Me.Radio日付印刷.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio日付印刷.BackColor = System.Drawing.SystemColors.Control
        Me.Radio日付印刷.Location = New System.Drawing.Point(6, 31)
        Me.Radio日付印刷.Name = "Radio日付印刷"
        Me.Radio日付印刷.Size = New System.Drawing.Size(160, 20)
        Me.Radio日付印刷.TabIndex = 2
        Me.Radio日付印刷.TabStop = True
        Me.Radio日付印刷.Tag = "2"
        Me.Radio日付印刷.Text = "日付を印刷する"
        Me.Radio日付印刷.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio日付印刷.UseVisualStyleBackColor = False
        '
        'Radio日時印刷
        '
        Me.Radio日時印刷.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio日時印刷.BackColor = System.Drawing.SystemColors.Control
        Me.Radio日時印刷.Location = New System.Drawing.Point(6, 12)
        Me.Radio日時印刷.Name = "Radio日時印刷"
        Me.Radio日時印刷.Size = New System.Drawing.Size(160, 20)
        Me.Radio日時印刷.TabIndex = 1
        Me.Radio日時印刷.TabStop = True
        Me.Radio日時印刷.Tag = "1"
        Me.Radio日時印刷.Text = "日付・時間を印刷する"
        Me.Radio日時印刷.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio日時印刷.UseVisualStyleBackColor = False
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.Check床重複)
        Me.GroupBox16.ForeColor = System.Drawing.Color.Black
        Me.GroupBox16.Location = New System.Drawing.Point(423, 3)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(140, 45)
        Me.GroupBox16.TabIndex = 2
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "入力時の床重複"
        '
        'Check床重複
        '
        Me.Check床重複.Location = New System.Drawing.Point(15, 18)
        Me.Check床重複.Name = "Check床重複"
        Me.Check床重複.Size = New System.Drawing.Size(96, 16)
        Me.Check床重複.TabIndex = 1
        Me.Check床重複.Text = "チェックする"
        Me.Check床重複.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox15.Controls.Add(Me.Label17)
        Me.GroupBox15.Controls.Add(Me.Label16)
        Me.GroupBox15.Controls.Add(Me.Text自動保存時間)
        Me.GroupBox15.Controls.Add(Me.Check自動保存)
        Me.GroupBox15.ForeColor = System.Drawing.Color.Black
        Me.GroupBox15.Location = New System.Drawing.Point(212, 3)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(205, 68)
        Me.GroupBox15.TabIndex = 1
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "自動保存の設定"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(110, 39)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(71, 12)
        Me.Label17.TabIndex = 11
        Me.Label17.Text = "分（1～10）"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(30, 39)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(29, 12)
        Me.Label16.TabIndex = 10
        Me.Label16.Text = "間隔"
        '
        'Text自動保存時間
        '
        Me.Text自動保存時間.Location = New System.Drawing.Point(65, 36)
        Me.Text自動保存時間.Name = "Text自動保存時間"
        Me.Text自動保存時間.Size = New System.Drawing.Size(39, 19)
        Me.Text自動保存時間.TabIndex = 2
        Me.Text自動保存時間.Tag = "11"
        '
        'Check自動保存
        '
        Me.Check自動保存.Location = New System.Drawing.Point(15, 18)
        Me.Check自動保存.Name = "Check自動保存"
    End Sub

End Class
