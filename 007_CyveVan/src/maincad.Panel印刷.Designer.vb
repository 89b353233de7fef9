Partial Class maincad
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart20()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(maincad))
        Me.sub_bord.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.sub_bord.Location = New System.Drawing.Point(78, 617)
        Me.sub_bord.Name = "sub_bord"
        Me.sub_bord.Size = New System.Drawing.Size(269, 180)
        Me.sub_bord.TabIndex = 32
        Me.sub_bord.TabStop = False
        Me.sub_bord.Visible = False
        '
        'Panel印刷
        '
        Me.Panel印刷.BackColor = System.Drawing.Color.Gray
        Me.Panel印刷.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel印刷.Controls.Add(Me.Numeric部数)
        Me.Panel印刷.Controls.Add(Me.Check両面印刷)
        Me.Panel印刷.Controls.Add(Me.GroupBox103)
        Me.Panel印刷.Controls.Add(Me.GroupBox69)
        Me.Panel印刷.Controls.Add(Me.給紙SUBList)
        Me.Panel印刷.Controls.Add(Me.Label215)
        Me.Panel印刷.Controls.Add(Me.Label218)
        Me.Panel印刷.Controls.Add(Me.Label219)
        Me.Panel印刷.Controls.Add(Me.プリンター列挙List)
        Me.Panel印刷.Controls.Add(Me.Text部数)
        Me.Panel印刷.Controls.Add(Me.給紙選択Combo)
        Me.Panel印刷.Controls.Add(Me.用紙選択List)
        Me.Panel印刷.Controls.Add(Me.Button戻る)
        Me.Panel印刷.Controls.Add(Me.Button印刷)
        Me.Panel印刷.Controls.Add(Me.Label220)
        Me.Panel印刷.Controls.Add(Me.プリンター選択Combo)
        Me.Panel印刷.Location = New System.Drawing.Point(700, 500)
        Me.Panel印刷.Name = "Panel印刷"
        Me.Panel印刷.Size = New System.Drawing.Size(378, 200)
        Me.Panel印刷.TabIndex = 56
        Me.Panel印刷.Visible = False
        '
        'Numeric部数
        '
        Me.Numeric部数.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Numeric部数.Location = New System.Drawing.Point(235, 71)
        Me.Numeric部数.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Numeric部数.Name = "Numeric部数"
        Me.Numeric部数.Size = New System.Drawing.Size(45, 19)
        Me.Numeric部数.TabIndex = 43
        Me.Numeric部数.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GroupBox103
        '
        Me.GroupBox103.Controls.Add(Me.Radio単頁印刷)
        Me.GroupBox103.Controls.Add(Me.RadioＡ３版印刷)
        Me.GroupBox103.Controls.Add(Me.Radio連続印刷)
        Me.GroupBox103.ForeColor = System.Drawing.Color.White
        Me.GroupBox103.Location = New System.Drawing.Point(350, 110)
        Me.GroupBox103.Name = "GroupBox103"
        Me.GroupBox103.Size = New System.Drawing.Size(110, 80)
        Me.GroupBox103.TabIndex = 41
        Me.GroupBox103.TabStop = False
        '
        'Radio単頁印刷
        '
        Me.Radio単頁印刷.AutoSize = True
        Me.Radio単頁印刷.Location = New System.Drawing.Point(13, 14)
        Me.Radio単頁印刷.Name = "Radio単頁印刷"
        Me.Radio単頁印刷.Size = New System.Drawing.Size(71, 16)
        Me.Radio単頁印刷.TabIndex = 31
        Me.Radio単頁印刷.TabStop = True
        Me.Radio単頁印刷.Tag = "1"
        Me.Radio単頁印刷.Text = "単頁印刷"
        Me.Radio単頁印刷.UseVisualStyleBackColor = True
        '
        'RadioＡ３版印刷
        '
        Me.RadioＡ３版印刷.AutoSize = True
        Me.RadioＡ３版印刷.Location = New System.Drawing.Point(13, 56)
        Me.RadioＡ３版印刷.Name = "RadioＡ３版印刷"
        Me.RadioＡ３版印刷.Size = New System.Drawing.Size(83, 16)
        Me.RadioＡ３版印刷.TabIndex = 30
        Me.RadioＡ３版印刷.TabStop = True
        Me.RadioＡ３版印刷.Tag = "3"
        Me.RadioＡ３版印刷.Text = "Ａ３版印刷"
        Me.RadioＡ３版印刷.UseVisualStyleBackColor = True
        '
        'Radio連続印刷
        '
        Me.Radio連続印刷.AutoSize = True
        Me.Radio連続印刷.Location = New System.Drawing.Point(13, 35)
        Me.Radio連続印刷.Name = "Radio連続印刷"
        Me.Radio連続印刷.Size = New System.Drawing.Size(71, 16)
        Me.Radio連続印刷.TabIndex = 29
        Me.Radio連続印刷.TabStop = True
        Me.Radio連続印刷.Tag = "2"
        Me.Radio連続印刷.Text = "連続印刷"
        Me.Radio連続印刷.UseVisualStyleBackColor = True
        '
        'GroupBox69
        '
        Me.GroupBox69.Controls.Add(Me.Radio表示プレビュー)
        Me.GroupBox69.Controls.Add(Me.Radio表示印刷)
        Me.GroupBox69.ForeColor = System.Drawing.Color.White
        Me.GroupBox69.Location = New System.Drawing.Point(52, 65)
        Me.GroupBox69.Name = "GroupBox69"
        Me.GroupBox69.Size = New System.Drawing.Size(128, 70)
        Me.GroupBox69.TabIndex = 40
        Me.GroupBox69.TabStop = False
        Me.GroupBox69.Text = "表示"
        '
        'Radio表示プレビュー
        '
        Me.Radio表示プレビュー.AutoSize = True
        Me.Radio表示プレビュー.Location = New System.Drawing.Point(15, 38)
        Me.Radio表示プレビュー.Name = "Radio表示プレビュー"
        Me.Radio表示プレビュー.Size = New System.Drawing.Size(83, 16)
        Me.Radio表示プレビュー.TabIndex = 30
        Me.Radio表示プレビュー.TabStop = True
        Me.Radio表示プレビュー.Tag = "2"
        Me.Radio表示プレビュー.Text = "プレビュー"
        Me.Radio表示プレビュー.UseVisualStyleBackColor = True
        '
        'Radio表示印刷
        '
        Me.Radio表示印刷.AutoSize = True
        Me.Radio表示印刷.Location = New System.Drawing.Point(15, 17)
        Me.Radio表示印刷.Name = "Radio表示印刷"
        Me.Radio表示印刷.Size = New System.Drawing.Size(59, 16)
        Me.Radio表示印刷.TabIndex = 29
        Me.Radio表示印刷.TabStop = True
        Me.Radio表示印刷.Tag = "1"
        Me.Radio表示印刷.Text = "印　刷"
        Me.Radio表示印刷.UseVisualStyleBackColor = True
        '
        '給紙SUBList
        '
        Me.給紙SUBList.FormattingEnabled = True
        Me.給紙SUBList.ItemHeight = 12
        Me.給紙SUBList.Location = New System.Drawing.Point(354, 8)
        Me.給紙SUBList.Name = "給紙SUBList"
        Me.給紙SUBList.Size = New System.Drawing.Size(98, 4)
        Me.給紙SUBList.TabIndex = 38
        Me.給紙SUBList.Visible = False
        '
        'Label215
        '
        Me.Label215.AutoSize = True
        Me.Label215.ForeColor = System.Drawing.Color.White
        Me.Label215.Location = New System.Drawing.Point(203, 74)
        Me.Label215.Name = "Label215"
        Me.Label215.Size = New System.Drawing.Size(29, 12)
        Me.Label215.TabIndex = 7
        Me.Label215.Text = "部数"
        '
        'Label218
        '
        Me.Label218.AutoSize = True
        Me.Label218.ForeColor = System.Drawing.Color.White
        Me.Label218.Location = New System.Drawing.Point(286, 74)
        Me.Label218.Name = "Label218"
        Me.Label218.Size = New System.Drawing.Size(17, 12)
        Me.Label218.TabIndex = 5
        Me.Label218.Text = "部"
        '
        'Label219
        '
        Me.Label219.AutoSize = True
        Me.Label219.ForeColor = System.Drawing.Color.White
        Me.Label219.Location = New System.Drawing.Point(21, 38)
        Me.Label219.Name = "Label219"
        Me.Label219.Size = New System.Drawing.Size(53, 12)
        Me.Label219.TabIndex = 36
        Me.Label219.Text = "給紙方法"
        '
        'プリンター列挙List
        '
        Me.プリンター列挙List.FormattingEnabled = True
        Me.プリンター列挙List.ItemHeight = 12
        Me.プリンター列挙List.Location = New System.Drawing.Point(355, 46)
        Me.プリンター列挙List.Name = "プリンター列挙List"
        Me.プリンター列挙List.Size = New System.Drawing.Size(105, 4)
        Me.プリンター列挙List.TabIndex = 25
        Me.プリンター列挙List.Visible = False
        '
        'Text部数
        '
        Me.Text部数.Location = New System.Drawing.Point(294, 90)
        Me.Text部数.Name = "Text部数"
        Me.Text部数.Size = New System.Drawing.Size(45, 19)
        Me.Text部数.TabIndex = 3
        Me.Text部数.Visible = False
        '
        '給紙選択Combo
        '
        Me.給紙選択Combo.FormattingEnabled = True
        Me.給紙選択Combo.Location = New System.Drawing.Point(125, 34)
        Me.給紙選択Combo.Name = "給紙選択Combo"
        Me.給紙選択Combo.Size = New System.Drawing.Size(226, 20)
        Me.給紙選択Combo.TabIndex = 35
        '
        '用紙選択List
        '
        Me.用紙選択List.FormattingEnabled = True
        Me.用紙選択List.ItemHeight = 12
        Me.用紙選択List.Location = New System.Drawing.Point(355, 27)
        Me.用紙選択List.Name = "用紙選択List"
        Me.用紙選択List.Size = New System.Drawing.Size(98, 4)
        Me.用紙選択List.TabIndex = 33
        Me.用紙選択List.Visible = False
        '
        'Button戻る
        '
        Me.Button戻る.Location = New System.Drawing.Point(193, 140)
        Me.Button戻る.Name = "Button戻る"
        Me.Button戻る.Size = New System.Drawing.Size(128, 40)
        Me.Button戻る.TabIndex = 32
        Me.Button戻る.Text = "戻　る"
        Me.Button戻る.UseVisualStyleBackColor = True
        '
        'Button印刷
        '
        Me.Button印刷.Location = New System.Drawing.Point(52, 140)
        Me.Button印刷.Name = "Button印刷"
        Me.Button印刷.Size = New System.Drawing.Size(128, 40)
        Me.Button印刷.TabIndex = 31
        Me.Button印刷.Text = "印　刷"
        Me.Button印刷.UseVisualStyleBackColor = True
        '
        'Label220
        '
        Me.Label220.AutoSize = True
        Me.Label220.ForeColor = System.Drawing.Color.White
        Me.Label220.Location = New System.Drawing.Point(21, 13)
        Me.Label220.Name = "Label220"
        Me.Label220.Size = New System.Drawing.Size(89, 12)
        Me.Label220.TabIndex = 28
        Me.Label220.Text = "使用プリンター"
        '
        'プリンター選択Combo
        '
        Me.プリンター選択Combo.FormattingEnabled = True
        Me.プリンター選択Combo.Location = New System.Drawing.Point(125, 8)
        Me.プリンター選択Combo.Name = "プリンター選択Combo"
        Me.プリンター選択Combo.Size = New System.Drawing.Size(226, 20)
        Me.プリンター選択Combo.Sorted = True
        Me.プリンター選択Combo.TabIndex = 26
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'Group壁仕様
        '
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
        Me.Group壁仕様.Location = New System.Drawing.Point(11, 471)
        Me.Group壁仕様.Name = "Group壁仕様"
        Me.Group壁仕様.Size = New System.Drawing.Size(55, 186)
        Me.Group壁仕様.TabIndex = 57
        Me.Group壁仕様.TabStop = False
        Me.Group壁仕様.Text = "壁仕様"
        Me.Group壁仕様.Visible = False
        '
        'Radio壁仕様8
        '
        Me.Radio壁仕様8.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁仕様8.BackColor = System.Drawing.SystemColors.Control
        Me.Radio壁仕様8.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio壁仕様8.Location = New System.Drawing.Point(8, 160)
        Me.Radio壁仕様8.Name = "Radio壁仕様8"
        Me.Radio壁仕様8.Size = New System.Drawing.Size(40, 22)
        Me.Radio壁仕様8.TabIndex = 24
        Me.Radio壁仕様8.TabStop = True
        Me.Radio壁仕様8.Tag = "4"
        Me.Radio壁仕様8.Text = "⑧"
        Me.Radio壁仕様8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio壁仕様8.UseVisualStyleBackColor = False
        '
        'Radio壁仕様7
        '
        Me.Radio壁仕様7.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁仕様7.BackColor = System.Drawing.SystemColors.Control
        Me.Radio壁仕様7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio壁仕様7.Location = New System.Drawing.Point(8, 139)
        Me.Radio壁仕様7.Name = "Radio壁仕様7"
        Me.Radio壁仕様7.Size = New System.Drawing.Size(40, 22)
        Me.Radio壁仕様7.TabIndex = 23
        Me.Radio壁仕様7.TabStop = True
        Me.Radio壁仕様7.Tag = "4"
        Me.Radio壁仕様7.Text = "⑦"
        Me.Radio壁仕様7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio壁仕様7.UseVisualStyleBackColor = False
        '
        'Radio壁仕様6
        '
        Me.Radio壁仕様6.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁仕様6.BackColor = System.Drawing.SystemColors.Control
        Me.Radio壁仕様6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio壁仕様6.Location = New System.Drawing.Point(8, 118)
        Me.Radio壁仕様6.Name = "Radio壁仕様6"
        Me.Radio壁仕様6.Size = New System.Drawing.Size(40, 22)
        Me.Radio壁仕様6.TabIndex = 22
        Me.Radio壁仕様6.TabStop = True
        Me.Radio壁仕様6.Tag = "4"
        Me.Radio壁仕様6.Text = "⑥"
        Me.Radio壁仕様6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio壁仕様6.UseVisualStyleBackColor = False
        '
        'Radio壁仕様5
        '
        Me.Radio壁仕様5.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁仕様5.BackColor = System.Drawing.SystemColors.Control
        Me.Radio壁仕様5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio壁仕様5.Location = New System.Drawing.Point(8, 97)
        Me.Radio壁仕様5.Name = "Radio壁仕様5"
        Me.Radio壁仕様5.Size = New System.Drawing.Size(40, 22)
        Me.Radio壁仕様5.TabIndex = 21
        Me.Radio壁仕様5.TabStop = True
        Me.Radio壁仕様5.Tag = "4"
        Me.Radio壁仕様5.Text = "⑤"
        Me.Radio壁仕様5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio壁仕様5.UseVisualStyleBackColor = False
        '
        'Radio壁仕様4
        '
        Me.Radio壁仕様4.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁仕様4.BackColor = System.Drawing.SystemColors.Control
        Me.Radio壁仕様4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio壁仕様4.Location = New System.Drawing.Point(8, 76)
        Me.Radio壁仕様4.Name = "Radio壁仕様4"
        Me.Radio壁仕様4.Size = New System.Drawing.Size(40, 22)
        Me.Radio壁仕様4.TabIndex = 20
        Me.Radio壁仕様4.TabStop = True
        Me.Radio壁仕様4.Tag = "3"
        Me.Radio壁仕様4.Text = "④"
        Me.Radio壁仕様4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio壁仕様4.UseVisualStyleBackColor = False
        '
        'Radio壁仕様3
        '
        Me.Radio壁仕様3.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁仕様3.BackColor = System.Drawing.SystemColors.Control
        Me.Radio壁仕様3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio壁仕様3.Location = New System.Drawing.Point(8, 55)
        Me.Radio壁仕様3.Name = "Radio壁仕様3"
        Me.Radio壁仕様3.Size = New System.Drawing.Size(40, 22)
        Me.Radio壁仕様3.TabIndex = 19
        Me.Radio壁仕様3.TabStop = True
        Me.Radio壁仕様3.Tag = "2"
        Me.Radio壁仕様3.Text = "③"
        Me.Radio壁仕様3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio壁仕様3.UseVisualStyleBackColor = False
        '
        'Radio壁仕様2
        '
        Me.Radio壁仕様2.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁仕様2.BackColor = System.Drawing.SystemColors.Control
        Me.Radio壁仕様2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio壁仕様2.Location = New System.Drawing.Point(8, 34)
        Me.Radio壁仕様2.Name = "Radio壁仕様2"
        Me.Radio壁仕様2.Size = New System.Drawing.Size(40, 22)
        Me.Radio壁仕様2.TabIndex = 18
        Me.Radio壁仕様2.TabStop = True
        Me.Radio壁仕様2.Tag = "1"
        Me.Radio壁仕様2.Text = "②"
        Me.Radio壁仕様2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio壁仕様2.UseVisualStyleBackColor = False
        '
        'Radio壁仕様1
        '
        Me.Radio壁仕様1.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio壁仕様1.BackColor = System.Drawing.SystemColors.Control
        Me.Radio壁仕様1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio壁仕様1.Location = New System.Drawing.Point(8, 13)
        Me.Radio壁仕様1.Name = "Radio壁仕様1"
        Me.Radio壁仕様1.Size = New System.Drawing.Size(40, 22)
        Me.Radio壁仕様1.TabIndex = 17
        Me.Radio壁仕様1.TabStop = True
        Me.Radio壁仕様1.Tag = "0"
        Me.Radio壁仕様1.Text = "①"
        Me.Radio壁仕様1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio壁仕様1.UseVisualStyleBackColor = False
        '
        'ListBox8
        '
        Me.ListBox8.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.ListBox8.FormattingEnabled = True
        Me.ListBox8.ItemHeight = 12
        Me.ListBox8.Location = New System.Drawing.Point(246, 362)
        Me.ListBox8.Name = "ListBox8"
        Me.ListBox8.Size = New System.Drawing.Size(200, 52)
        Me.ListBox8.TabIndex = 58
        Me.ListBox8.Visible = False
        '
        'Group小屋太陽Ｐ
        '
        Me.Group小屋太陽Ｐ.BackColor = System.Drawing.SystemColors.Control
        Me.Group小屋太陽Ｐ.Controls.Add(Me.Radio太陽Ｐ)
        Me.Group小屋太陽Ｐ.Controls.Add(Me.Radio小屋裏)
        Me.Group小屋太陽Ｐ.Controls.Add(Me.Radio両方)
        Me.Group小屋太陽Ｐ.ForeColor = System.Drawing.Color.Black
        Me.Group小屋太陽Ｐ.Location = New System.Drawing.Point(82, 90)
        Me.Group小屋太陽Ｐ.Name = "Group小屋太陽Ｐ"
        Me.Group小屋太陽Ｐ.Size = New System.Drawing.Size(55, 85)
        Me.Group小屋太陽Ｐ.TabIndex = 59
        Me.Group小屋太陽Ｐ.TabStop = False
        Me.Group小屋太陽Ｐ.Visible = False
        '
        'Radio太陽Ｐ
        '
        Me.Radio太陽Ｐ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio太陽Ｐ.BackColor = System.Drawing.SystemColors.Control
        Me.Radio太陽Ｐ.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio太陽Ｐ.Location = New System.Drawing.Point(8, 55)
        Me.Radio太陽Ｐ.Name = "Radio太陽Ｐ"
        Me.Radio太陽Ｐ.Size = New System.Drawing.Size(40, 22)
        Me.Radio太陽Ｐ.TabIndex = 19
        Me.Radio太陽Ｐ.TabStop = True
        Me.Radio太陽Ｐ.Tag = "2"
        Me.Radio太陽Ｐ.Text = "太陽"
        Me.Radio太陽Ｐ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio太陽Ｐ.UseVisualStyleBackColor = False
        '
        'Radio小屋裏
        '
        Me.Radio小屋裏.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio小屋裏.BackColor = System.Drawing.SystemColors.Control
        Me.Radio小屋裏.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio小屋裏.Location = New System.Drawing.Point(8, 34)
        Me.Radio小屋裏.Name = "Radio小屋裏"
        Me.Radio小屋裏.Size = New System.Drawing.Size(40, 22)
        Me.Radio小屋裏.TabIndex = 18
        Me.Radio小屋裏.TabStop = True
        Me.Radio小屋裏.Tag = "1"
        Me.Radio小屋裏.Text = "小屋"
        Me.Radio小屋裏.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio小屋裏.UseVisualStyleBackColor = False
        '
        'Radio両方
        '
        Me.Radio両方.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio両方.BackColor = System.Drawing.SystemColors.Control
        Me.Radio両方.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio両方.Location = New System.Drawing.Point(8, 13)
        Me.Radio両方.Name = "Radio両方"
        Me.Radio両方.Size = New System.Drawing.Size(40, 22)
        Me.Radio両方.TabIndex = 17
        Me.Radio両方.TabStop = True
        Me.Radio両方.Tag = "0"
        Me.Radio両方.Text = "両方"
        Me.Radio両方.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio両方.UseVisualStyleBackColor = False
        '
        'maincad
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(990, 750)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panelドラッグドロップ)
        Me.Controls.Add(Me.Panel壁仕様複写)
        Me.Controls.Add(Me.Panel壁仕様設定)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Group小屋太陽Ｐ)
        Me.Controls.Add(Me.ListBox8)
        Me.Controls.Add(Me.Panel進捗)
        Me.Controls.Add(Me.Group壁仕様)
        Me.Controls.Add(Me.Panel部屋名編集)
        Me.Controls.Add(Me.Panel印刷)
        Me.Controls.Add(Me.Panel計算内容変更)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Group壁種類)
        Me.Controls.Add(Me.Group特筋かい)
        Me.Controls.Add(Me.ShigutiMainBord)
        Me.Controls.Add(Me.Panel計測)
        Me.Controls.Add(Me.Panel上下階枠)
        Me.Controls.Add(Me.Panelグリッド分割)
        Me.Controls.Add(Me.Panel入力状態)
        Me.Controls.Add(Me.ritumen_bord)
        Me.Controls.Add(Me.ListBox6)
        Me.Controls.Add(Me.ListBox5)
        Me.Controls.Add(Me.List室名一覧)
        Me.Controls.Add(Me.ListBox4)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.ListBox3)
        Me.Controls.Add(Me.Group特壁倍率)
        Me.Controls.Add(Me.Panel属性移動)
        Me.Controls.Add(Me.Panel筋かい表)
        Me.Controls.Add(Me.Group原点)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Button接合金物一覧)
        Me.Controls.Add(Me.Panel座標面積)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.sub_bord)
        Me.Controls.Add(Me.main_bord)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "maincad"
        Me.Text = "壁Ｃｈｅｃｋ５"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel部屋名編集.ResumeLayout(False)
        Me.Panel部屋名編集.PerformLayout()
        Me.Panel壁仕様設定.ResumeLayout(False)
        Me.Panel壁仕様設定.PerformLayout()
        Me.GroupBox55.ResumeLayout(False)
        Me.GroupBox55.PerformLayout()
        Me.Panel座標面積.ResumeLayout(False)
        Me.Panel座標面積.PerformLayout()
        Me.Panel筋かい表.ResumeLayout(False)
        Me.GroupBox54.ResumeLayout(False)
        Me.GroupBox54.PerformLayout()
        Me.Panelドラッグドロップ.ResumeLayout(False)
        Me.Panelドラッグドロップ.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.main_bord, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel入力状態.ResumeLayout(False)
        Me.ShigutiMainBord.ResumeLayout(False)
        CType(Me.ShigutiSubBord, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panelグリッド分割.ResumeLayout(False)
        Me.Panel上下階枠.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel設計概要.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.Panel精算見付面積.ResumeLayout(False)
        Me.Panel精算見付面積.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.Panel簡易見付面積.ResumeLayout(False)
        Me.Panel簡易見付面積.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.Panel性能表示.ResumeLayout(False)
        Me.Panel性能表示.PerformLayout()
        Me.Group特殊床倍率.ResumeLayout(False)
        Me.Group特殊床倍率.PerformLayout()
        Me.Group準耐力壁等.ResumeLayout(False)
        Me.GroupBox43.ResumeLayout(False)
        Me.GroupBox45.ResumeLayout(False)
        Me.GroupBox45.PerformLayout()
        Me.GroupBox44.ResumeLayout(False)
        Me.GroupBox44.PerformLayout()
        Me.GroupBox46.ResumeLayout(False)
        Me.GroupBox46.PerformLayout()
        Me.GroupBox48.ResumeLayout(False)
        Me.GroupBox47.ResumeLayout(False)
        Me.GroupBox42.ResumeLayout(False)
        Me.GroupBox42.PerformLayout()
        Me.GroupBox39.ResumeLayout(False)
        Me.GroupBox40.ResumeLayout(False)
        Me.GroupBox40.PerformLayout()
        Me.GroupBox41.ResumeLayout(False)
        Me.GroupBox41.PerformLayout()
        Me.GroupBox36.ResumeLayout(False)
        Me.GroupBox37.ResumeLayout(False)
        Me.GroupBox37.PerformLayout()
        Me.GroupBox38.ResumeLayout(False)
        Me.GroupBox38.PerformLayout()
        Me.GroupBox33.ResumeLayout(False)
        Me.GroupBox34.ResumeLayout(False)
        Me.GroupBox34.PerformLayout()
        Me.GroupBox35.ResumeLayout(False)
        Me.GroupBox35.PerformLayout()
        Me.Group耐風屋根勾配.ResumeLayout(False)
        Me.Group耐風屋根勾配.PerformLayout()
        Me.Group耐風等級.ResumeLayout(False)
        Me.Group風圧力係数.ResumeLayout(False)
        Me.Group風圧力係数.PerformLayout()
        Me.Group耐風基準風速.ResumeLayout(False)
        Me.Group耐風壁量係数.ResumeLayout(False)
        Me.Group耐震等級.ResumeLayout(False)
        Me.Group耐震壁量係数.ResumeLayout(False)
        Me.Group耐震壁量係数.PerformLayout()
        Me.Group耐震積雪.ResumeLayout(False)
        Me.Group性能屋根.ResumeLayout(False)
        Me.Group耐震最深積雪.ResumeLayout(False)
        Me.Group耐震地域係数.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.Panel床面積.ResumeLayout(False)
        Me.Group壁率比面積.ResumeLayout(False)
        Me.Group壁率比面積３階.ResumeLayout(False)
        Me.Group壁率比面積３階.PerformLayout()
        CType(Me.Numeric３階壁率面積右, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric３階壁率面積左, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric３階壁率面積下, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric３階壁率面積上, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Group壁率比面積２階.ResumeLayout(False)
        Me.Group壁率比面積２階.PerformLayout()
        CType(Me.Numeric２階壁率面積右, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric２階壁率面積左, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric２階壁率面積下, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric２階壁率面積上, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Group壁率比面積１階.ResumeLayout(False)
        Me.Group壁率比面積１階.PerformLayout()
        CType(Me.Numeric１階壁率面積右, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric１階壁率面積左, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric１階壁率面積下, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric１階壁率面積上, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox49.ResumeLayout(False)
        Me.GroupBox49.PerformLayout()
        CType(Me.Numeric３階考無床, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric３階吹抜, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric３階小屋裏, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric３階床面積, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric２階考無置換床, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric２階考無床, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric２階吹抜, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric２階ＯＨ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric２階ＢＡＬ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric２階小屋裏, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric２階床面積, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric１階考無置換床, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric１階ポーチ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric１階ＯＨ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric１階ＢＡＬ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric１階小屋裏, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric１階床面積, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.Panel特殊壁.ResumeLayout(False)
        CType(Me.Picture特殊壁, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox50.ResumeLayout(False)
        Me.GroupBox50.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.Panel制震太陽.ResumeLayout(False)
        Me.Group太陽光パネル.ResumeLayout(False)
        Me.Group太陽光パネル.PerformLayout()
        Me.GroupBox51.ResumeLayout(False)
        Me.GroupBox51.PerformLayout()
        Me.Group軽い屋根.ResumeLayout(False)
        Me.Group軽い屋根.PerformLayout()
        Me.Group制震金具.ResumeLayout(False)
        Me.Group制震金具.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.Panel詳細建物重量.ResumeLayout(False)
        Me.Groupベタ基礎概算必要地耐力.ResumeLayout(False)
        Me.GroupBox68.ResumeLayout(False)
        Me.GroupBox68.PerformLayout()
        Me.Group布基礎概算.ResumeLayout(False)
        Me.Group布基礎概算.PerformLayout()
        Me.Groupベタ基礎概算.ResumeLayout(False)
        Me.Groupベタ基礎概算.PerformLayout()
        Me.GroupBox66.ResumeLayout(False)
        Me.GroupBox66.PerformLayout()
        Me.GroupBox67.ResumeLayout(False)
        Me.GroupBox67.PerformLayout()
        Me.Group布基礎重量.ResumeLayout(False)
        Me.Group布基礎重量.PerformLayout()
        Me.Groupベタ基礎.ResumeLayout(False)
        Me.Groupベタ基礎.PerformLayout()
        Me.Group床重量3.ResumeLayout(False)
        Me.Group床重量3.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.Group内壁重量3.ResumeLayout(False)
        Me.Group内壁重量3.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.Group外壁重量3.ResumeLayout(False)
        Me.Group外壁重量3.PerformLayout()
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.Group屋根重量3.ResumeLayout(False)
        Me.Group屋根重量3.PerformLayout()
        Me.GroupBox72.ResumeLayout(False)
        Me.GroupBox72.PerformLayout()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox28.PerformLayout()
        Me.GroupBox29.ResumeLayout(False)
        Me.GroupBox29.PerformLayout()
        Me.Groupバルコニー重量2.ResumeLayout(False)
        Me.Groupバルコニー重量2.PerformLayout()
        Me.Group床重量2.ResumeLayout(False)
        Me.Group床重量2.PerformLayout()
        Me.GroupBox30.ResumeLayout(False)
        Me.GroupBox30.PerformLayout()
        Me.Group内壁重量2.ResumeLayout(False)
        Me.Group内壁重量2.PerformLayout()
        Me.GroupBox31.ResumeLayout(False)
        Me.GroupBox31.PerformLayout()
        Me.Group外壁重量2.ResumeLayout(False)
        Me.Group外壁重量2.PerformLayout()
        Me.GroupBox32.ResumeLayout(False)
        Me.GroupBox32.PerformLayout()
        Me.Group屋根重量2.ResumeLayout(False)
        Me.Group屋根重量2.PerformLayout()
        Me.GroupBox71.ResumeLayout(False)
        Me.GroupBox71.PerformLayout()
        Me.GroupBox53.ResumeLayout(False)
        Me.GroupBox53.PerformLayout()
        Me.GroupBox56.ResumeLayout(False)
        Me.GroupBox56.PerformLayout()
        Me.GroupBox57.ResumeLayout(False)
        Me.GroupBox57.PerformLayout()
        Me.GroupBox58.ResumeLayout(False)
        Me.GroupBox58.PerformLayout()
        Me.Groupバルコニー重量1.ResumeLayout(False)
        Me.Groupバルコニー重量1.PerformLayout()
        Me.Group床重量1.ResumeLayout(False)
        Me.Group床重量1.PerformLayout()
        Me.GroupBox59.ResumeLayout(False)
        Me.GroupBox59.PerformLayout()
        Me.Group内壁重量1.ResumeLayout(False)
        Me.Group内壁重量1.PerformLayout()
        Me.GroupBox60.ResumeLayout(False)
        Me.GroupBox60.PerformLayout()
        Me.Group外壁重量1.ResumeLayout(False)
        Me.Group外壁重量1.PerformLayout()
        Me.GroupBox61.ResumeLayout(False)
        Me.GroupBox61.PerformLayout()
        Me.Group屋根重量1.ResumeLayout(False)
        Me.Group屋根重量1.PerformLayout()
        Me.GroupBox70.ResumeLayout(False)
        Me.GroupBox70.PerformLayout()
        Me.GroupBox62.ResumeLayout(False)
        Me.GroupBox62.PerformLayout()
        Me.GroupBox63.ResumeLayout(False)
        Me.GroupBox63.PerformLayout()
        Me.GroupBox64.ResumeLayout(False)
        Me.GroupBox64.PerformLayout()
        Me.GroupBox65.ResumeLayout(False)
        Me.GroupBox65.PerformLayout()
        Me.Panel壁仕様複写.ResumeLayout(False)
        Me.GroupBox52.ResumeLayout(False)
        Me.Group原点.ResumeLayout(False)
        Me.Panel属性移動.ResumeLayout(False)
        Me.Panel属性移動.PerformLayout()
        Me.Panel進捗.ResumeLayout(False)
        Me.Panel進捗.PerformLayout()
        Me.Group特壁倍率.ResumeLayout(False)
        Me.Group特壁倍率.PerformLayout()
        Me.Group特筋かい.ResumeLayout(False)
        Me.Group特筋かい.PerformLayout()
        Me.Panel計測.ResumeLayout(False)
        Me.Panel計測.PerformLayout()
        Me.Group壁種類.ResumeLayout(False)
        Me.Panel計算内容変更.ResumeLayout(False)
        Me.Panel計算内容変更.PerformLayout()
        CType(Me.ritumen_bord, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sub_bord, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel印刷.ResumeLayout(False)
        Me.Panel印刷.PerformLayout()
        CType(Me.Numeric部数, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox103.ResumeLayout(False)
        Me.GroupBox103.PerformLayout()
        Me.GroupBox69.ResumeLayout(False)
        Me.GroupBox69.PerformLayout()
        Me.Group壁仕様.ResumeLayout(False)
        Me.Group小屋太陽Ｐ.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
