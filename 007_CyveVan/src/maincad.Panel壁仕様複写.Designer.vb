Partial Class maincad
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(maincad))
        Me.RadioButton６分割.Tag = "93"
        Me.RadioButton６分割.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.RadioButton６分割, "グリッド６分割")
        Me.RadioButton６分割.UseVisualStyleBackColor = False
        '
        'Radio原点右下
        '
        Me.Radio原点右下.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio原点右下.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio原点右下.Location = New System.Drawing.Point(32, 35)
        Me.Radio原点右下.Name = "Radio原点右下"
        Me.Radio原点右下.Size = New System.Drawing.Size(29, 22)
        Me.Radio原点右下.TabIndex = 5
        Me.Radio原点右下.TabStop = True
        Me.Radio原点右下.Text = "RB"
        Me.Radio原点右下.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio原点右下, "右下")
        Me.Radio原点右下.UseVisualStyleBackColor = True
        '
        'Radio原点左下
        '
        Me.Radio原点左下.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio原点左下.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio原点左下.Location = New System.Drawing.Point(4, 35)
        Me.Radio原点左下.Name = "Radio原点左下"
        Me.Radio原点左下.Size = New System.Drawing.Size(29, 22)
        Me.Radio原点左下.TabIndex = 4
        Me.Radio原点左下.TabStop = True
        Me.Radio原点左下.Text = "LB"
        Me.Radio原点左下.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio原点左下, "左下")
        Me.Radio原点左下.UseVisualStyleBackColor = True
        '
        'Radio原点右上
        '
        Me.Radio原点右上.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio原点右上.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio原点右上.Location = New System.Drawing.Point(32, 14)
        Me.Radio原点右上.Name = "Radio原点右上"
        Me.Radio原点右上.Size = New System.Drawing.Size(29, 22)
        Me.Radio原点右上.TabIndex = 3
        Me.Radio原点右上.TabStop = True
        Me.Radio原点右上.Text = "RT"
        Me.Radio原点右上.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio原点右上, "右上")
        Me.Radio原点右上.UseVisualStyleBackColor = True
        '
        'Radio原点左上
        '
        Me.Radio原点左上.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio原点左上.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio原点左上.Location = New System.Drawing.Point(4, 14)
        Me.Radio原点左上.Name = "Radio原点左上"
        Me.Radio原点左上.Size = New System.Drawing.Size(29, 22)
        Me.Radio原点左上.TabIndex = 2
        Me.Radio原点左上.TabStop = True
        Me.Radio原点左上.Text = "LT"
        Me.Radio原点左上.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio原点左上, "左上")
        Me.Radio原点左上.UseVisualStyleBackColor = True
        '
        'Radio性能重い屋根
        '
        Me.Radio性能重い屋根.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio性能重い屋根.Location = New System.Drawing.Point(10, 32)
        Me.Radio性能重い屋根.Name = "Radio性能重い屋根"
        Me.Radio性能重い屋根.Size = New System.Drawing.Size(63, 20)
        Me.Radio性能重い屋根.TabIndex = 4
        Me.Radio性能重い屋根.TabStop = True
        Me.Radio性能重い屋根.Text = "重い屋根"
        Me.Radio性能重い屋根.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio性能重い屋根, "多雪地区で土蔵造又は瓦葺などの重い屋根")
        Me.Radio性能重い屋根.UseVisualStyleBackColor = True
        '
        'Radio性能軽い屋根
        '
        Me.Radio性能軽い屋根.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio性能軽い屋根.Location = New System.Drawing.Point(10, 12)
        Me.Radio性能軽い屋根.Name = "Radio性能軽い屋根"
        Me.Radio性能軽い屋根.Size = New System.Drawing.Size(63, 20)
        Me.Radio性能軽い屋根.TabIndex = 3
        Me.Radio性能軽い屋根.TabStop = True
        Me.Radio性能軽い屋根.Text = "軽い屋根"
        Me.Radio性能軽い屋根.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio性能軽い屋根, "多雪地区で金属板・スレート葺などの軽い屋根")
        Me.Radio性能軽い屋根.UseVisualStyleBackColor = True
        '
        'サブパネルButton
        '
        Me.サブパネルButton.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.サブパネルButton.Location = New System.Drawing.Point(4, 40)
        Me.サブパネルButton.Name = "サブパネルButton"
        Me.サブパネルButton.Size = New System.Drawing.Size(60, 20)
        Me.サブパネルButton.TabIndex = 2
        Me.サブパネルButton.Text = "ｻﾌﾞﾊﾟﾈﾙ"
        Me.ToolTip1.SetToolTip(Me.サブパネルButton, "サブパネル表示")
        Me.サブパネルButton.UseVisualStyleBackColor = True
        '
        'Panel筋かい表
        '
        Me.Panel筋かい表.BackColor = System.Drawing.Color.Teal
        Me.Panel筋かい表.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel筋かい表.Controls.Add(Me.GroupBox54)
        Me.Panel筋かい表.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel筋かい表.Location = New System.Drawing.Point(8, 377)
        Me.Panel筋かい表.Name = "Panel筋かい表"
        Me.Panel筋かい表.Size = New System.Drawing.Size(93, 90)
        Me.Panel筋かい表.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.Panel筋かい表, "ダブルクリックで非表示")
        Me.Panel筋かい表.Visible = False
        '
        'GroupBox54
        '
        Me.GroupBox54.BackColor = System.Drawing.Color.Teal
        Me.GroupBox54.Controls.Add(Me.Label筋かい階４)
        Me.GroupBox54.Controls.Add(Me.Label筋かい階３)
        Me.GroupBox54.Controls.Add(Me.Label筋かい階１)
        Me.GroupBox54.Controls.Add(Me.Label筋かい階２)
        Me.GroupBox54.Controls.Add(Me.Label筋かい数４)
        Me.GroupBox54.Controls.Add(Me.Label筋かい数３)
        Me.GroupBox54.Controls.Add(Me.Label筋かい数２)
        Me.GroupBox54.Controls.Add(Me.Label筋かい数１)
        Me.GroupBox54.Controls.Add(Me.ShapeContainer3)
        Me.GroupBox54.ForeColor = System.Drawing.Color.White
        Me.GroupBox54.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox54.Name = "GroupBox54"
        Me.GroupBox54.Size = New System.Drawing.Size(83, 79)
        Me.GroupBox54.TabIndex = 0
        Me.GroupBox54.TabStop = False
        Me.GroupBox54.Text = "片筋かい数"
        Me.ToolTip1.SetToolTip(Me.GroupBox54, "ダブルクリックで非表示")
        '
        'Label筋かい階４
        '
        Me.Label筋かい階４.AutoSize = True
        Me.Label筋かい階４.BackColor = System.Drawing.Color.Teal
        Me.Label筋かい階４.Location = New System.Drawing.Point(6, 61)
        Me.Label筋かい階４.Name = "Label筋かい階４"
        Me.Label筋かい階４.Size = New System.Drawing.Size(11, 12)
        Me.Label筋かい階４.TabIndex = 9
        Me.Label筋かい階４.Text = "1"
        Me.Label筋かい階４.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label筋かい階４, "ダブルクリックで非表示")
        '
        'Label筋かい階３
        '
        Me.Label筋かい階３.AutoSize = True
        Me.Label筋かい階３.BackColor = System.Drawing.Color.Teal
        Me.Label筋かい階３.Location = New System.Drawing.Point(6, 46)
        Me.Label筋かい階３.Name = "Label筋かい階３"
        Me.Label筋かい階３.Size = New System.Drawing.Size(11, 12)
        Me.Label筋かい階３.TabIndex = 8
        Me.Label筋かい階３.Text = "1"
        Me.Label筋かい階３.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label筋かい階３, "ダブルクリックで非表示")
        '
        'Label筋かい階１
        '
        Me.Label筋かい階１.AutoSize = True
        Me.Label筋かい階１.BackColor = System.Drawing.Color.Teal
        Me.Label筋かい階１.Location = New System.Drawing.Point(6, 16)
        Me.Label筋かい階１.Name = "Label筋かい階１"
        Me.Label筋かい階１.Size = New System.Drawing.Size(11, 12)
        Me.Label筋かい階１.TabIndex = 7
        Me.Label筋かい階１.Text = "2"
        Me.Label筋かい階１.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label筋かい階１, "ダブルクリックで非表示")
        '
        'Label筋かい階２
        '
        Me.Label筋かい階２.AutoSize = True
        Me.Label筋かい階２.BackColor = System.Drawing.Color.Teal
        Me.Label筋かい階２.Location = New System.Drawing.Point(6, 31)
        Me.Label筋かい階２.Name = "Label筋かい階２"
        Me.Label筋かい階２.Size = New System.Drawing.Size(11, 12)
        Me.Label筋かい階２.TabIndex = 6
        Me.Label筋かい階２.Text = "2"
        Me.Label筋かい階２.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label筋かい階２, "ダブルクリックで非表示")
        '
        'Label筋かい数４
        '
        Me.Label筋かい数４.BackColor = System.Drawing.Color.White
        Me.Label筋かい数４.ForeColor = System.Drawing.Color.Black
        Me.Label筋かい数４.Location = New System.Drawing.Point(46, 61)
        Me.Label筋かい数４.Name = "Label筋かい数４"
        Me.Label筋かい数４.Size = New System.Drawing.Size(32, 12)
        Me.Label筋かい数４.TabIndex = 4
        Me.Label筋かい数４.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label筋かい数３
        '
        Me.Label筋かい数３.BackColor = System.Drawing.Color.White
        Me.Label筋かい数３.ForeColor = System.Drawing.Color.Black
        Me.Label筋かい数３.Location = New System.Drawing.Point(46, 46)
        Me.Label筋かい数３.Name = "Label筋かい数３"
        Me.Label筋かい数３.Size = New System.Drawing.Size(32, 12)
        Me.Label筋かい数３.TabIndex = 3
        Me.Label筋かい数３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label筋かい数２
        '
        Me.Label筋かい数２.BackColor = System.Drawing.Color.White
        Me.Label筋かい数２.ForeColor = System.Drawing.Color.Black
        Me.Label筋かい数２.Location = New System.Drawing.Point(46, 31)
        Me.Label筋かい数２.Name = "Label筋かい数２"
        Me.Label筋かい数２.Size = New System.Drawing.Size(32, 12)
        Me.Label筋かい数２.TabIndex = 2
        Me.Label筋かい数２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label筋かい数１
        '
        Me.Label筋かい数１.BackColor = System.Drawing.Color.White
        Me.Label筋かい数１.ForeColor = System.Drawing.Color.Black
        Me.Label筋かい数１.Location = New System.Drawing.Point(46, 16)
        Me.Label筋かい数１.Name = "Label筋かい数１"
        Me.Label筋かい数１.Size = New System.Drawing.Size(32, 12)
        Me.Label筋かい数１.TabIndex = 1
        Me.Label筋かい数１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ShapeContainer3
        '
        Me.ShapeContainer3.Location = New System.Drawing.Point(3, 15)
        Me.ShapeContainer3.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer3.Name = "ShapeContainer3"
        Me.ShapeContainer3.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape14, Me.LineShape13, Me.LineShape12, Me.LineShape11, Me.LineShape10, Me.LineShape9, Me.LineShape8, Me.LineShape7, Me.LineShape6, Me.LineShape5, Me.LineShape4, Me.LineShape3})
        Me.ShapeContainer3.Size = New System.Drawing.Size(77, 61)
        Me.ShapeContainer3.TabIndex = 5
        Me.ShapeContainer3.TabStop = False
        '
        'LineShape14
        '
        Me.LineShape14.BorderColor = System.Drawing.Color.White
        Me.LineShape14.Name = "LineShape14"
        Me.LineShape14.X1 = 33
        Me.LineShape14.X2 = 27
        Me.LineShape14.Y1 = 47
        Me.LineShape14.Y2 = 58
        '
        'LineShape13
        '
        Me.LineShape13.BorderColor = System.Drawing.Color.White
        Me.LineShape13.Name = "LineShape13"
        Me.LineShape13.X1 = 21
        Me.LineShape13.X2 = 27
        Me.LineShape13.Y1 = 47
        Me.LineShape13.Y2 = 58
        '
        'LineShape12
        '
        Me.LineShape12.BorderColor = System.Drawing.Color.White
        Me.LineShape12.Name = "LineShape12"
        Me.LineShape12.X1 = 21
        Me.LineShape12.X2 = 33
        Me.LineShape12.Y1 = 47
        Me.LineShape12.Y2 = 47
        '
        'LineShape11
        '
        Me.LineShape11.BorderColor = System.Drawing.Color.White
        Me.LineShape11.Name = "LineShape11"
        Me.LineShape11.X1 = 27
        Me.LineShape11.X2 = 33
        Me.LineShape11.Y1 = 31
        Me.LineShape11.Y2 = 42
        '
        'LineShape10
        '
        Me.LineShape10.BorderColor = System.Drawing.Color.White
        Me.LineShape10.Name = "LineShape10"
        Me.LineShape10.X1 = 21
        Me.LineShape10.X2 = 33
        Me.LineShape10.Y1 = 42
        Me.LineShape10.Y2 = 42
        '
        'LineShape9
        '
        Me.LineShape9.BorderColor = System.Drawing.Color.White
        Me.LineShape9.Name = "LineShape9"
        Me.LineShape9.X1 = 21
        Me.LineShape9.X2 = 27
        Me.LineShape9.Y1 = 42
        Me.LineShape9.Y2 = 31
        '
        'LineShape8
        '
        Me.LineShape8.BorderColor = System.Drawing.Color.White
        Me.LineShape8.Name = "LineShape8"
        Me.LineShape8.X1 = 21
        Me.LineShape8.X2 = 33
        Me.LineShape8.Y1 = 21
        Me.LineShape8.Y2 = 27
        '
        'LineShape7
        '
        Me.LineShape7.BorderColor = System.Drawing.Color.White
        Me.LineShape7.Name = "LineShape7"
        Me.LineShape7.X1 = 21
        Me.LineShape7.X2 = 33
        Me.LineShape7.Y1 = 21
        Me.LineShape7.Y2 = 15
        '
        'LineShape6
        '
        Me.LineShape6.BorderColor = System.Drawing.Color.White
        Me.LineShape6.Name = "LineShape6"
        Me.LineShape6.X1 = 33
        Me.LineShape6.X2 = 33
        Me.LineShape6.Y1 = 15
        Me.LineShape6.Y2 = 27
        '
        'LineShape5
        '
        Me.LineShape5.BorderColor = System.Drawing.Color.White
        Me.LineShape5.Name = "LineShape5"
        Me.LineShape5.X1 = 21
        Me.LineShape5.X2 = 33
        Me.LineShape5.Y1 = 13
        Me.LineShape5.Y2 = 7
        '
        'LineShape4
        '
        Me.LineShape4.BorderColor = System.Drawing.Color.White
        Me.LineShape4.Name = "LineShape4"
        Me.LineShape4.X1 = 21
        Me.LineShape4.X2 = 33
        Me.LineShape4.Y1 = 1
        Me.LineShape4.Y2 = 7
        '
        'LineShape3
        '
        Me.LineShape3.BorderColor = System.Drawing.Color.White
        Me.LineShape3.Name = "LineShape3"
        Me.LineShape3.X1 = 21
        Me.LineShape3.X2 = 21
        Me.LineShape3.Y1 = 1
        Me.LineShape3.Y2 = 13
        '
        'Radio性能壁小窓
        '
        Me.Radio性能壁小窓.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio性能壁小窓.BackColor = System.Drawing.SystemColors.Control
        Me.Radio性能壁小窓.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio性能壁小窓.Location = New System.Drawing.Point(8, 97)
        Me.Radio性能壁小窓.Name = "Radio性能壁小窓"
        Me.Radio性能壁小窓.Size = New System.Drawing.Size(40, 22)
        Me.Radio性能壁小窓.TabIndex = 21
        Me.Radio性能壁小窓.TabStop = True
        Me.Radio性能壁小窓.Tag = "4"
        Me.Radio性能壁小窓.Text = "窓小"
        Me.Radio性能壁小窓.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio性能壁小窓, "小窓")
        Me.Radio性能壁小窓.UseVisualStyleBackColor = False
        '
        'Radio性能壁腰中
        '
        Me.Radio性能壁腰中.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio性能壁腰中.BackColor = System.Drawing.SystemColors.Control
        Me.Radio性能壁腰中.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio性能壁腰中.Location = New System.Drawing.Point(8, 76)
        Me.Radio性能壁腰中.Name = "Radio性能壁腰中"
        Me.Radio性能壁腰中.Size = New System.Drawing.Size(40, 22)
        Me.Radio性能壁腰中.TabIndex = 20
        Me.Radio性能壁腰中.TabStop = True
        Me.Radio性能壁腰中.Tag = "3"
        Me.Radio性能壁腰中.Text = "窓中"
        Me.Radio性能壁腰中.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio性能壁腰中, "腰壁窓中")
        Me.Radio性能壁腰中.UseVisualStyleBackColor = False
        '
        'Radio性能壁腰大
        '
        Me.Radio性能壁腰大.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio性能壁腰大.BackColor = System.Drawing.SystemColors.Control
        Me.Radio性能壁腰大.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio性能壁腰大.Location = New System.Drawing.Point(8, 55)
        Me.Radio性能壁腰大.Name = "Radio性能壁腰大"
        Me.Radio性能壁腰大.Size = New System.Drawing.Size(40, 22)
        Me.Radio性能壁腰大.TabIndex = 19
        Me.Radio性能壁腰大.TabStop = True
        Me.Radio性能壁腰大.Tag = "2"
        Me.Radio性能壁腰大.Text = "窓大"
        Me.Radio性能壁腰大.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio性能壁腰大, "腰壁窓大")
        Me.Radio性能壁腰大.UseVisualStyleBackColor = False
        '
        'Radio性能壁掃出
        '
        Me.Radio性能壁掃出.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio性能壁掃出.BackColor = System.Drawing.SystemColors.Control
        Me.Radio性能壁掃出.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio性能壁掃出.Location = New System.Drawing.Point(8, 34)
        Me.Radio性能壁掃出.Name = "Radio性能壁掃出"
        Me.Radio性能壁掃出.Size = New System.Drawing.Size(40, 22)
        Me.Radio性能壁掃出.TabIndex = 18
        Me.Radio性能壁掃出.TabStop = True
        Me.Radio性能壁掃出.Tag = "1"
        Me.Radio性能壁掃出.Text = "掃出"
        Me.Radio性能壁掃出.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio性能壁掃出, "掃出窓・戸")
        Me.Radio性能壁掃出.UseVisualStyleBackColor = False
        '
        'Radio性能壁準耐
        '
        Me.Radio性能壁準耐.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio性能壁準耐.BackColor = System.Drawing.SystemColors.Control
        Me.Radio性能壁準耐.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio性能壁準耐.Location = New System.Drawing.Point(8, 13)
        Me.Radio性能壁準耐.Name = "Radio性能壁準耐"
        Me.Radio性能壁準耐.Size = New System.Drawing.Size(40, 22)
        Me.Radio性能壁準耐.TabIndex = 17
        Me.Radio性能壁準耐.TabStop = True
        Me.Radio性能壁準耐.Tag = "0"
        Me.Radio性能壁準耐.Text = "準壁"
        Me.Radio性能壁準耐.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Radio性能壁準耐, "面材：床～天井")
        Me.Radio性能壁準耐.UseVisualStyleBackColor = False
        '
        'Panelドラッグドロップ
        '
        Me.Panelドラッグドロップ.AllowDrop = True
        Me.Panelドラッグドロップ.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panelドラッグドロップ.BackColor = System.Drawing.Color.Silver
        Me.Panelドラッグドロップ.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panelドラッグドロップ.Controls.Add(Me.Label15)
        Me.Panelドラッグドロップ.Controls.Add(Me.Label14)
        Me.Panelドラッグドロップ.Controls.Add(Me.ButtonDragDrop)
        Me.Panelドラッグドロップ.Location = New System.Drawing.Point(70, 592)
        Me.Panelドラッグドロップ.Name = "Panelドラッグドロップ"
        Me.Panelドラッグドロップ.Size = New System.Drawing.Size(300, 200)
        Me.Panelドラッグドロップ.TabIndex = 52
        Me.ToolTip1.SetToolTip(Me.Panelドラッグドロップ, "Drag&Dropエリア")
        Me.Panelドラッグドロップ.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(3, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(233, 12)
        Me.Label15.TabIndex = 55
        Me.Label15.Text = "キャンセルまたはダブルクリックで閉じる"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(3, 3)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(101, 12)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "Drag＆Dropエリア"
        '
        'ButtonDragDrop
        '
        Me.ButtonDragDrop.Location = New System.Drawing.Point(3, 44)
        Me.ButtonDragDrop.Name = "ButtonDragDrop"
        Me.ButtonDragDrop.Size = New System.Drawing.Size(80, 25)
        Me.ButtonDragDrop.TabIndex = 0
        Me.ButtonDragDrop.Text = "キャンセル"
        Me.ButtonDragDrop.UseVisualStyleBackColor = True
        '
        'RadioButton上階
        '
        Me.RadioButton上階.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton上階.BackColor = System.Drawing.Color.Lime
        Me.RadioButton上階.Image = CType(resources.GetObject("RadioButton上階.Image"), System.Drawing.Image)
        Me.RadioButton上階.Location = New System.Drawing.Point(46, 0)
        Me.RadioButton上階.Name = "RadioButton上階"
        Me.RadioButton上階.Size = New System.Drawing.Size(23, 23)
        Me.RadioButton上階.TabIndex = 79
        Me.RadioButton上階.TabStop = True
        Me.RadioButton上階.Tag = "97"
        Me.ToolTip1.SetToolTip(Me.RadioButton上階, "当階＋上階表示" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　↓　　↑" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "上階のみ表示")
        Me.RadioButton上階.UseVisualStyleBackColor = False
        '
        'RadioButton当階
        '
        Me.RadioButton当階.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton当階.BackColor = System.Drawing.Color.Lime
        Me.RadioButton当階.Image = CType(resources.GetObject("RadioButton当階.Image"), System.Drawing.Image)
        Me.RadioButton当階.Location = New System.Drawing.Point(24, 0)
        Me.RadioButton当階.Name = "RadioButton当階"
        Me.RadioButton当階.Size = New System.Drawing.Size(23, 23)
        Me.RadioButton当階.TabIndex = 78
        Me.RadioButton当階.TabStop = True
        Me.RadioButton当階.Tag = "96"
        Me.ToolTip1.SetToolTip(Me.RadioButton当階, "当階表示")
        Me.RadioButton当階.UseVisualStyleBackColor = False
        '
        'RadioButton下階
        '
        Me.RadioButton下階.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton下階.BackColor = System.Drawing.Color.Lime
        Me.RadioButton下階.Image = CType(resources.GetObject("RadioButton下階.Image"), System.Drawing.Image)
        Me.RadioButton下階.Location = New System.Drawing.Point(2, 0)
        Me.RadioButton下階.Name = "RadioButton下階"
        Me.RadioButton下階.Size = New System.Drawing.Size(23, 23)
        Me.RadioButton下階.TabIndex = 77
        Me.RadioButton下階.TabStop = True
        Me.RadioButton下階.Tag = "95"
        Me.ToolTip1.SetToolTip(Me.RadioButton下階, "当階＋下階表示" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　↓　　↑" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "下階のみ表示")
        Me.RadioButton下階.UseVisualStyleBackColor = False
        '
        'RadioButton線上点
        '
        Me.RadioButton線上点.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton線上点.BackColor = System.Drawing.Color.Lime
        Me.RadioButton線上点.Image = CType(resources.GetObject("RadioButton線上点.Image"), System.Drawing.Image)
        Me.RadioButton線上点.Location = New System.Drawing.Point(89, 0)
        Me.RadioButton線上点.Name = "RadioButton線上点"
        Me.RadioButton線上点.Size = New System.Drawing.Size(23, 23)
        Me.RadioButton線上点.TabIndex = 82
        Me.RadioButton線上点.TabStop = True
        Me.RadioButton線上点.Tag = "84"
        Me.ToolTip1.SetToolTip(Me.RadioButton線上点, "線上点")
        Me.RadioButton線上点.UseVisualStyleBackColor = False
        '
        'RadioButton直角点
        '
        Me.RadioButton直角点.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton直角点.BackColor = System.Drawing.Color.Lime
        Me.RadioButton直角点.Image = CType(resources.GetObject("RadioButton直角点.Image"), System.Drawing.Image)
        Me.RadioButton直角点.Location = New System.Drawing.Point(111, 0)
        Me.RadioButton直角点.Name = "RadioButton直角点"
        Me.RadioButton直角点.Size = New System.Drawing.Size(23, 23)
        Me.RadioButton直角点.TabIndex = 81
        Me.RadioButton直角点.TabStop = True
        Me.RadioButton直角点.Tag = "85"
        Me.ToolTip1.SetToolTip(Me.RadioButton直角点, "垂直点")
        Me.RadioButton直角点.UseVisualStyleBackColor = False
        '
        'RadioButton中点
        '
        Me.RadioButton中点.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton中点.BackColor = System.Drawing.Color.Lime
        Me.RadioButton中点.Image = CType(resources.GetObject("RadioButton中点.Image"), System.Drawing.Image)
        Me.RadioButton中点.Location = New System.Drawing.Point(133, 0)
        Me.RadioButton中点.Name = "RadioButton中点"
        Me.RadioButton中点.Size = New System.Drawing.Size(23, 23)
        Me.RadioButton中点.TabIndex = 80
        Me.RadioButton中点.TabStop = True
        Me.RadioButton中点.Tag = "86"
        Me.ToolTip1.SetToolTip(Me.RadioButton中点, "中点")
        Me.RadioButton中点.UseVisualStyleBackColor = False
        '
        'RadioButton交点
        '
        Me.RadioButton交点.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton交点.BackColor = System.Drawing.Color.Lime
        Me.RadioButton交点.Image = CType(resources.GetObject("RadioButton交点.Image"), System.Drawing.Image)
        Me.RadioButton交点.Location = New System.Drawing.Point(67, 0)
        Me.RadioButton交点.Name = "RadioButton交点"
        Me.RadioButton交点.Size = New System.Drawing.Size(23, 23)
        Me.RadioButton交点.TabIndex = 79
        Me.RadioButton交点.TabStop = True
        Me.RadioButton交点.Tag = "83"
        Me.ToolTip1.SetToolTip(Me.RadioButton交点, "交点")
        Me.RadioButton交点.UseVisualStyleBackColor = False
        '
        'RadioButton端点
        '
        Me.RadioButton端点.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton端点.BackColor = System.Drawing.Color.Lime
        Me.RadioButton端点.Image = CType(resources.GetObject("RadioButton端点.Image"), System.Drawing.Image)
        Me.RadioButton端点.Location = New System.Drawing.Point(45, 0)
        Me.RadioButton端点.Name = "RadioButton端点"
        Me.RadioButton端点.Size = New System.Drawing.Size(23, 23)
        Me.RadioButton端点.TabIndex = 78
        Me.RadioButton端点.TabStop = True
        Me.RadioButton端点.Tag = "82"
        Me.ToolTip1.SetToolTip(Me.RadioButton端点, "端点")
        Me.RadioButton端点.UseVisualStyleBackColor = False
        '
        'RadioButtonフリー
        '
        Me.RadioButtonフリー.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonフリー.BackColor = System.Drawing.Color.Lime
        Me.RadioButtonフリー.Image = CType(resources.GetObject("RadioButtonフリー.Image"), System.Drawing.Image)
        Me.RadioButtonフリー.Location = New System.Drawing.Point(23, 0)
        Me.RadioButtonフリー.Name = "RadioButtonフリー"
        Me.RadioButtonフリー.Size = New System.Drawing.Size(23, 23)
        Me.RadioButtonフリー.TabIndex = 77
        Me.RadioButtonフリー.TabStop = True
        Me.RadioButtonフリー.Tag = "81"
        Me.ToolTip1.SetToolTip(Me.RadioButtonフリー, "フリー")
        Me.RadioButtonフリー.UseVisualStyleBackColor = False
        '
        'RadioButtonグリッド
        '
        Me.RadioButtonグリッド.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonグリッド.BackColor = System.Drawing.Color.Lime
        Me.RadioButtonグリッド.Image = CType(resources.GetObject("RadioButtonグリッド.Image"), System.Drawing.Image)
        Me.RadioButtonグリッド.Location = New System.Drawing.Point(1, 0)
        Me.RadioButtonグリッド.Name = "RadioButtonグリッド"
        Me.RadioButtonグリッド.Size = New System.Drawing.Size(23, 23)
        Me.RadioButtonグリッド.TabIndex = 76
        Me.RadioButtonグリッド.TabStop = True
        Me.RadioButtonグリッド.Tag = "80"
        Me.ToolTip1.SetToolTip(Me.RadioButtonグリッド, "グリッド")
        Me.RadioButtonグリッド.UseVisualStyleBackColor = False
        '
        'Radio仕様特壁T
        '
        Me.Radio仕様特壁T.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様特壁T.BackColor = System.Drawing.Color.Lime
        Me.Radio仕様特壁T.Image = CType(resources.GetObject("Radio仕様特壁T.Image"), System.Drawing.Image)
        Me.Radio仕様特壁T.Location = New System.Drawing.Point(213, 37)
        Me.Radio仕様特壁T.Name = "Radio仕様特壁T"
        Me.Radio仕様特壁T.Size = New System.Drawing.Size(24, 24)
        Me.Radio仕様特壁T.TabIndex = 76
        Me.Radio仕様特壁T.TabStop = True
        Me.Radio仕様特壁T.Tag = "19"
        Me.ToolTip1.SetToolTip(Me.Radio仕様特壁T, "特殊壁T")
        Me.Radio仕様特壁T.UseVisualStyleBackColor = False
        '
        'Radio仕様特壁S
        '
        Me.Radio仕様特壁S.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様特壁S.BackColor = System.Drawing.Color.Lime
        Me.Radio仕様特壁S.Image = CType(resources.GetObject("Radio仕様特壁S.Image"), System.Drawing.Image)
        Me.Radio仕様特壁S.Location = New System.Drawing.Point(190, 37)
        Me.Radio仕様特壁S.Name = "Radio仕様特壁S"
        Me.Radio仕様特壁S.Size = New System.Drawing.Size(24, 24)
        Me.Radio仕様特壁S.TabIndex = 75
        Me.Radio仕様特壁S.TabStop = True
        Me.Radio仕様特壁S.Tag = "18"
        Me.ToolTip1.SetToolTip(Me.Radio仕様特壁S, "特殊壁S")
        Me.Radio仕様特壁S.UseVisualStyleBackColor = False
        '
        'Radio仕様特壁R
        '
        Me.Radio仕様特壁R.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様特壁R.BackColor = System.Drawing.Color.Lime
        Me.Radio仕様特壁R.Image = CType(resources.GetObject("Radio仕様特壁R.Image"), System.Drawing.Image)
        Me.Radio仕様特壁R.Location = New System.Drawing.Point(167, 37)
        Me.Radio仕様特壁R.Name = "Radio仕様特壁R"
        Me.Radio仕様特壁R.Size = New System.Drawing.Size(24, 24)
        Me.Radio仕様特壁R.TabIndex = 74
        Me.Radio仕様特壁R.TabStop = True
        Me.Radio仕様特壁R.Tag = "17"
        Me.ToolTip1.SetToolTip(Me.Radio仕様特壁R, "特殊壁R")
        Me.Radio仕様特壁R.UseVisualStyleBackColor = False
        '
        'Radio仕様特壁Q
        '
        Me.Radio仕様特壁Q.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様特壁Q.BackColor = System.Drawing.Color.Lime
        Me.Radio仕様特壁Q.Image = CType(resources.GetObject("Radio仕様特壁Q.Image"), System.Drawing.Image)
        Me.Radio仕様特壁Q.Location = New System.Drawing.Point(144, 37)
        Me.Radio仕様特壁Q.Name = "Radio仕様特壁Q"
        Me.Radio仕様特壁Q.Size = New System.Drawing.Size(24, 24)
        Me.Radio仕様特壁Q.TabIndex = 73
        Me.Radio仕様特壁Q.TabStop = True
        Me.Radio仕様特壁Q.Tag = "16"
        Me.ToolTip1.SetToolTip(Me.Radio仕様特壁Q, "特殊壁Q")
        Me.Radio仕様特壁Q.UseVisualStyleBackColor = False
        '
        'Radio仕様特壁P
        '
        Me.Radio仕様特壁P.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様特壁P.BackColor = System.Drawing.Color.Lime
        Me.Radio仕様特壁P.Image = CType(resources.GetObject("Radio仕様特壁P.Image"), System.Drawing.Image)
        Me.Radio仕様特壁P.Location = New System.Drawing.Point(121, 37)
        Me.Radio仕様特壁P.Name = "Radio仕様特壁P"
        Me.Radio仕様特壁P.Size = New System.Drawing.Size(24, 24)
        Me.Radio仕様特壁P.TabIndex = 72
        Me.Radio仕様特壁P.TabStop = True
        Me.Radio仕様特壁P.Tag = "15"
        Me.ToolTip1.SetToolTip(Me.Radio仕様特壁P, "特殊壁P")
        Me.Radio仕様特壁P.UseVisualStyleBackColor = False
        '
        'Radio仕様特壁O
        '
        Me.Radio仕様特壁O.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様特壁O.BackColor = System.Drawing.Color.Lime
        Me.Radio仕様特壁O.Image = CType(resources.GetObject("Radio仕様特壁O.Image"), System.Drawing.Image)
        Me.Radio仕様特壁O.Location = New System.Drawing.Point(98, 37)
        Me.Radio仕様特壁O.Name = "Radio仕様特壁O"
        Me.Radio仕様特壁O.Size = New System.Drawing.Size(24, 24)
        Me.Radio仕様特壁O.TabIndex = 71
        Me.Radio仕様特壁O.TabStop = True
        Me.Radio仕様特壁O.Tag = "14"
        Me.ToolTip1.SetToolTip(Me.Radio仕様特壁O, "特殊壁O")
        Me.Radio仕様特壁O.UseVisualStyleBackColor = False
        '
        'Radio仕様特壁N
        '
        Me.Radio仕様特壁N.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様特壁N.BackColor = System.Drawing.Color.Lime
        Me.Radio仕様特壁N.Image = CType(resources.GetObject("Radio仕様特壁N.Image"), System.Drawing.Image)
        Me.Radio仕様特壁N.Location = New System.Drawing.Point(75, 37)
        Me.Radio仕様特壁N.Name = "Radio仕様特壁N"
        Me.Radio仕様特壁N.Size = New System.Drawing.Size(24, 24)
        Me.Radio仕様特壁N.TabIndex = 70
        Me.Radio仕様特壁N.TabStop = True
        Me.Radio仕様特壁N.Tag = "13"
        Me.ToolTip1.SetToolTip(Me.Radio仕様特壁N, "特殊壁N")
        Me.Radio仕様特壁N.UseVisualStyleBackColor = False
        '
        'Radio仕様特壁M
        '
        Me.Radio仕様特壁M.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様特壁M.BackColor = System.Drawing.Color.Lime
        Me.Radio仕様特壁M.Image = CType(resources.GetObject("Radio仕様特壁M.Image"), System.Drawing.Image)
        Me.Radio仕様特壁M.Location = New System.Drawing.Point(52, 37)
        Me.Radio仕様特壁M.Name = "Radio仕様特壁M"
        Me.Radio仕様特壁M.Size = New System.Drawing.Size(24, 24)
        Me.Radio仕様特壁M.TabIndex = 69
        Me.Radio仕様特壁M.TabStop = True
        Me.Radio仕様特壁M.Tag = "12"
        Me.ToolTip1.SetToolTip(Me.Radio仕様特壁M, "特殊壁M")
        Me.Radio仕様特壁M.UseVisualStyleBackColor = False
        '
        'Radio仕様特壁L
        '
        Me.Radio仕様特壁L.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様特壁L.BackColor = System.Drawing.Color.Lime
        Me.Radio仕様特壁L.Image = CType(resources.GetObject("Radio仕様特壁L.Image"), System.Drawing.Image)
        Me.Radio仕様特壁L.Location = New System.Drawing.Point(29, 37)
        Me.Radio仕様特壁L.Name = "Radio仕様特壁L"
        Me.Radio仕様特壁L.Size = New System.Drawing.Size(24, 24)
        Me.Radio仕様特壁L.TabIndex = 68
        Me.Radio仕様特壁L.TabStop = True
        Me.Radio仕様特壁L.Tag = "11"
        Me.ToolTip1.SetToolTip(Me.Radio仕様特壁L, "特殊壁L")
        Me.Radio仕様特壁L.UseVisualStyleBackColor = False
        '
        'Radio仕様特壁K
        '
        Me.Radio仕様特壁K.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様特壁K.BackColor = System.Drawing.Color.Lime
        Me.Radio仕様特壁K.Image = CType(resources.GetObject("Radio仕様特壁K.Image"), System.Drawing.Image)
        Me.Radio仕様特壁K.Location = New System.Drawing.Point(6, 37)
        Me.Radio仕様特壁K.Name = "Radio仕様特壁K"
        Me.Radio仕様特壁K.Size = New System.Drawing.Size(24, 24)
        Me.Radio仕様特壁K.TabIndex = 67
        Me.Radio仕様特壁K.TabStop = True
        Me.Radio仕様特壁K.Tag = "10"
        Me.ToolTip1.SetToolTip(Me.Radio仕様特壁K, "特殊壁K")
        Me.Radio仕様特壁K.UseVisualStyleBackColor = False
        '
        'Radio仕様特壁J
        '
        Me.Radio仕様特壁J.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様特壁J.BackColor = System.Drawing.Color.Lime
        Me.Radio仕様特壁J.Image = CType(resources.GetObject("Radio仕様特壁J.Image"), System.Drawing.Image)
        Me.Radio仕様特壁J.Location = New System.Drawing.Point(213, 14)
        Me.Radio仕様特壁J.Name = "Radio仕様特壁J"
        Me.Radio仕様特壁J.Size = New System.Drawing.Size(24, 24)
        Me.Radio仕様特壁J.TabIndex = 66
        Me.Radio仕様特壁J.TabStop = True
        Me.Radio仕様特壁J.Tag = "9"
        Me.ToolTip1.SetToolTip(Me.Radio仕様特壁J, "特殊壁J")
        Me.Radio仕様特壁J.UseVisualStyleBackColor = False
        '
        'Radio仕様特壁I
        '
        Me.Radio仕様特壁I.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様特壁I.BackColor = System.Drawing.Color.Lime
        Me.Radio仕様特壁I.Image = CType(resources.GetObject("Radio仕様特壁I.Image"), System.Drawing.Image)
        Me.Radio仕様特壁I.Location = New System.Drawing.Point(190, 14)
        Me.Radio仕様特壁I.Name = "Radio仕様特壁I"
        Me.Radio仕様特壁I.Size = New System.Drawing.Size(24, 24)
        Me.Radio仕様特壁I.TabIndex = 65
        Me.Radio仕様特壁I.TabStop = True
        Me.Radio仕様特壁I.Tag = "8"
        Me.ToolTip1.SetToolTip(Me.Radio仕様特壁I, "特殊壁I")
        Me.Radio仕様特壁I.UseVisualStyleBackColor = False
        '
        'Radio仕様特壁H
        '
        Me.Radio仕様特壁H.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様特壁H.BackColor = System.Drawing.Color.Lime
        Me.Radio仕様特壁H.Image = CType(resources.GetObject("Radio仕様特壁H.Image"), System.Drawing.Image)
        Me.Radio仕様特壁H.Location = New System.Drawing.Point(167, 14)
        Me.Radio仕様特壁H.Name = "Radio仕様特壁H"
        Me.Radio仕様特壁H.Size = New System.Drawing.Size(24, 24)
        Me.Radio仕様特壁H.TabIndex = 64
        Me.Radio仕様特壁H.TabStop = True
        Me.Radio仕様特壁H.Tag = "7"
        Me.ToolTip1.SetToolTip(Me.Radio仕様特壁H, "特殊壁H")
        Me.Radio仕様特壁H.UseVisualStyleBackColor = False
        '
        'Radio仕様特壁G
        '
        Me.Radio仕様特壁G.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様特壁G.BackColor = System.Drawing.Color.Lime
        Me.Radio仕様特壁G.Image = CType(resources.GetObject("Radio仕様特壁G.Image"), System.Drawing.Image)
        Me.Radio仕様特壁G.Location = New System.Drawing.Point(144, 14)
        Me.Radio仕様特壁G.Name = "Radio仕様特壁G"
        Me.Radio仕様特壁G.Size = New System.Drawing.Size(24, 24)
        Me.Radio仕様特壁G.TabIndex = 63
        Me.Radio仕様特壁G.TabStop = True
        Me.Radio仕様特壁G.Tag = "6"
        Me.ToolTip1.SetToolTip(Me.Radio仕様特壁G, "特殊壁G")
        Me.Radio仕様特壁G.UseVisualStyleBackColor = False
        '
        'Radio仕様特壁F
        '
        Me.Radio仕様特壁F.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様特壁F.BackColor = System.Drawing.Color.Lime
        Me.Radio仕様特壁F.Image = CType(resources.GetObject("Radio仕様特壁F.Image"), System.Drawing.Image)
        Me.Radio仕様特壁F.Location = New System.Drawing.Point(121, 14)
        Me.Radio仕様特壁F.Name = "Radio仕様特壁F"
        Me.Radio仕様特壁F.Size = New System.Drawing.Size(24, 24)
        Me.Radio仕様特壁F.TabIndex = 62
        Me.Radio仕様特壁F.TabStop = True
        Me.Radio仕様特壁F.Tag = "5"
        Me.ToolTip1.SetToolTip(Me.Radio仕様特壁F, "特殊壁F")
        Me.Radio仕様特壁F.UseVisualStyleBackColor = False
        '
        'Radio仕様特壁E
        '
        Me.Radio仕様特壁E.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様特壁E.BackColor = System.Drawing.Color.Lime
        Me.Radio仕様特壁E.Image = CType(resources.GetObject("Radio仕様特壁E.Image"), System.Drawing.Image)
        Me.Radio仕様特壁E.Location = New System.Drawing.Point(98, 14)
        Me.Radio仕様特壁E.Name = "Radio仕様特壁E"
        Me.Radio仕様特壁E.Size = New System.Drawing.Size(24, 24)
        Me.Radio仕様特壁E.TabIndex = 61
        Me.Radio仕様特壁E.TabStop = True
        Me.Radio仕様特壁E.Tag = "4"
        Me.ToolTip1.SetToolTip(Me.Radio仕様特壁E, "特殊壁E")
        Me.Radio仕様特壁E.UseVisualStyleBackColor = False
        '
        'Radio仕様特壁D
        '
        Me.Radio仕様特壁D.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様特壁D.BackColor = System.Drawing.Color.Lime
        Me.Radio仕様特壁D.Image = CType(resources.GetObject("Radio仕様特壁D.Image"), System.Drawing.Image)
        Me.Radio仕様特壁D.Location = New System.Drawing.Point(75, 14)
        Me.Radio仕様特壁D.Name = "Radio仕様特壁D"
        Me.Radio仕様特壁D.Size = New System.Drawing.Size(24, 24)
        Me.Radio仕様特壁D.TabIndex = 60
        Me.Radio仕様特壁D.TabStop = True
        Me.Radio仕様特壁D.Tag = "3"
        Me.ToolTip1.SetToolTip(Me.Radio仕様特壁D, "特殊壁D")
        Me.Radio仕様特壁D.UseVisualStyleBackColor = False
        '
        'Radio仕様特壁C
        '
        Me.Radio仕様特壁C.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様特壁C.BackColor = System.Drawing.Color.Lime
        Me.Radio仕様特壁C.Image = CType(resources.GetObject("Radio仕様特壁C.Image"), System.Drawing.Image)
        Me.Radio仕様特壁C.Location = New System.Drawing.Point(52, 14)
        Me.Radio仕様特壁C.Name = "Radio仕様特壁C"
        Me.Radio仕様特壁C.Size = New System.Drawing.Size(24, 24)
        Me.Radio仕様特壁C.TabIndex = 59
        Me.Radio仕様特壁C.TabStop = True
        Me.Radio仕様特壁C.Tag = "2"
        Me.ToolTip1.SetToolTip(Me.Radio仕様特壁C, "特殊壁C")
        Me.Radio仕様特壁C.UseVisualStyleBackColor = False
        '
        'Radio仕様特壁B
        '
        Me.Radio仕様特壁B.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様特壁B.BackColor = System.Drawing.Color.Lime
        Me.Radio仕様特壁B.Image = CType(resources.GetObject("Radio仕様特壁B.Image"), System.Drawing.Image)
        Me.Radio仕様特壁B.Location = New System.Drawing.Point(29, 14)
        Me.Radio仕様特壁B.Name = "Radio仕様特壁B"
        Me.Radio仕様特壁B.Size = New System.Drawing.Size(24, 24)
        Me.Radio仕様特壁B.TabIndex = 58
        Me.Radio仕様特壁B.TabStop = True
        Me.Radio仕様特壁B.Tag = "1"
        Me.ToolTip1.SetToolTip(Me.Radio仕様特壁B, "特殊壁B")
        Me.Radio仕様特壁B.UseVisualStyleBackColor = False
        '
        'Radio仕様特壁A
        '
        Me.Radio仕様特壁A.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio仕様特壁A.BackColor = System.Drawing.Color.Lime
        Me.Radio仕様特壁A.Image = CType(resources.GetObject("Radio仕様特壁A.Image"), System.Drawing.Image)
        Me.Radio仕様特壁A.Location = New System.Drawing.Point(6, 14)
        Me.Radio仕様特壁A.Name = "Radio仕様特壁A"
        Me.Radio仕様特壁A.Size = New System.Drawing.Size(24, 24)
        Me.Radio仕様特壁A.TabIndex = 57
        Me.Radio仕様特壁A.TabStop = True
        Me.Radio仕様特壁A.Tag = "0"
        Me.ToolTip1.SetToolTip(Me.Radio仕様特壁A, "特殊壁A")
        Me.Radio仕様特壁A.UseVisualStyleBackColor = False
        '
        'Button軸組次
        '
        Me.Button軸組次.Image = CType(resources.GetObject("Button軸組次.Image"), System.Drawing.Image)
        Me.Button軸組次.Location = New System.Drawing.Point(35, 10)
        Me.Button軸組次.Name = "Button軸組次"
        Me.Button軸組次.Size = New System.Drawing.Size(28, 28)
        Me.Button軸組次.TabIndex = 1
        Me.Button軸組次.Tag = "1"
        Me.ToolTip1.SetToolTip(Me.Button軸組次, "次の通り表示")
        Me.Button軸組次.UseVisualStyleBackColor = True
        '
        'Button軸組前
        '
        Me.Button軸組前.Image = CType(resources.GetObject("Button軸組前.Image"), System.Drawing.Image)
        Me.Button軸組前.Location = New System.Drawing.Point(4, 10)
        Me.Button軸組前.Name = "Button軸組前"
        Me.Button軸組前.Size = New System.Drawing.Size(28, 28)
        Me.Button軸組前.TabIndex = 0
        Me.Button軸組前.Tag = "0"
        Me.ToolTip1.SetToolTip(Me.Button軸組前, "前の通り表示")
        Me.Button軸組前.UseVisualStyleBackColor = True
        '
        'Button布基礎単位重量
        '
        Me.Button布基礎単位重量.Location = New System.Drawing.Point(400, 101)
        Me.Button布基礎単位重量.Name = "Button布基礎単位重量"
        Me.Button布基礎単位重量.Size = New System.Drawing.Size(70, 25)
        Me.Button布基礎単位重量.TabIndex = 96
        Me.Button布基礎単位重量.Text = "単位荷重"
        Me.ToolTip1.SetToolTip(Me.Button布基礎単位重量, "内壁長ラインより")
        Me.Button布基礎単位重量.UseVisualStyleBackColor = True
        '
        'Button布基礎壁長計算
        '
        Me.Button布基礎壁長計算.Location = New System.Drawing.Point(728, 75)
        Me.Button布基礎壁長計算.Name = "Button布基礎壁長計算"
        Me.Button布基礎壁長計算.Size = New System.Drawing.Size(75, 25)
        Me.Button布基礎壁長計算.TabIndex = 95
        Me.Button布基礎壁長計算.Text = "基礎長計算"
        Me.ToolTip1.SetToolTip(Me.Button布基礎壁長計算, "内壁長ラインより")
        Me.Button布基礎壁長計算.UseVisualStyleBackColor = True
        '
        'Button床面積計算3
        '
        Me.Button床面積計算3.Location = New System.Drawing.Point(228, 103)
        Me.Button床面積計算3.Name = "Button床面積計算3"
        Me.Button床面積計算3.Size = New System.Drawing.Size(90, 25)
        Me.Button床面積計算3.TabIndex = 49
        Me.Button床面積計算3.Text = "床面積計算"
        Me.ToolTip1.SetToolTip(Me.Button床面積計算3, "床面積ラインより")
        Me.Button床面積計算3.UseVisualStyleBackColor = True
        '
        'Text内壁開口面積3
        '
        Me.Text内壁開口面積3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁開口面積3.Location = New System.Drawing.Point(272, 78)
        Me.Text内壁開口面積3.Name = "Text内壁開口面積3"
        Me.Text内壁開口面積3.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁開口面積3.TabIndex = 75
        Me.Text内壁開口面積3.Tag = "258"
        Me.Text内壁開口面積3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Text内壁開口面積3, "開口面積㎡")
        '
        'Button内壁長計算3
        '
        Me.Button内壁長計算3.Location = New System.Drawing.Point(134, 103)
        Me.Button内壁長計算3.Name = "Button内壁長計算3"
        Me.Button内壁長計算3.Size = New System.Drawing.Size(90, 25)
        Me.Button内壁長計算3.TabIndex = 72
        Me.Button内壁長計算3.Text = "内壁長計算"
        Me.ToolTip1.SetToolTip(Me.Button内壁長計算3, "内壁長ラインより")
        Me.Button内壁長計算3.UseVisualStyleBackColor = True
        '
        'Text内壁開口率3
        '
        Me.Text内壁開口率3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁開口率3.Location = New System.Drawing.Point(211, 78)
        Me.Text内壁開口率3.Name = "Text内壁開口率3"
        Me.Text内壁開口率3.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁開口率3.TabIndex = 37
        Me.Text内壁開口率3.Tag = "257"
        Me.Text内壁開口率3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Text内壁開口率3, "開口面積率")
        '
        'Button内壁面積計算3
        '
        Me.Button内壁面積計算3.Location = New System.Drawing.Point(228, 103)
        Me.Button内壁面積計算3.Name = "Button内壁面積計算3"
        Me.Button内壁面積計算3.Size = New System.Drawing.Size(90, 25)
        Me.Button内壁面積計算3.TabIndex = 49
        Me.Button内壁面積計算3.Text = "内壁面積計算"
        Me.ToolTip1.SetToolTip(Me.Button内壁面積計算3, "開口部を考慮した計算")
        Me.Button内壁面積計算3.UseVisualStyleBackColor = True
        '
        'Text内壁面積3
        '
        Me.Text内壁面積3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁面積3.Location = New System.Drawing.Point(272, 28)
        Me.Text内壁面積3.Name = "Text内壁面積3"
        Me.Text内壁面積3.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁面積3.TabIndex = 46
        Me.Text内壁面積3.Tag = "255"
        Me.Text内壁面積3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Text内壁面積3, "開口部を考慮した面積")
        '
        'Check内壁開口面積率3
        '
        Me.Check内壁開口面積率3.AutoSize = True
        Me.Check内壁開口面積率3.Location = New System.Drawing.Point(211, 62)
        Me.Check内壁開口面積率3.Name = "Check内壁開口面積率3"
        Me.Check内壁開口面積率3.Size = New System.Drawing.Size(84, 16)
        Me.Check内壁開口面積率3.TabIndex = 74
        Me.Check内壁開口面積率3.Text = "開口面積率"
        Me.ToolTip1.SetToolTip(Me.Check内壁開口面積率3, "開口面積率と開口面積の切替")
        Me.Check内壁開口面積率3.UseVisualStyleBackColor = True
        '
        'Text外壁開口面積3
        '
        Me.Text外壁開口面積3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁開口面積3.Location = New System.Drawing.Point(272, 78)
        Me.Text外壁開口面積3.Name = "Text外壁開口面積3"
        Me.Text外壁開口面積3.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁開口面積3.TabIndex = 74
        Me.Text外壁開口面積3.Tag = "248"
        Me.Text外壁開口面積3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Text外壁開口面積3, "開口面積㎡")
        '
        'Button外壁長計算3
        '
        Me.Button外壁長計算3.Location = New System.Drawing.Point(134, 103)
        Me.Button外壁長計算3.Name = "Button外壁長計算3"
        Me.Button外壁長計算3.Size = New System.Drawing.Size(90, 25)
        Me.Button外壁長計算3.TabIndex = 71
        Me.Button外壁長計算3.Text = "外壁長計算"
        Me.ToolTip1.SetToolTip(Me.Button外壁長計算3, "外壁長ラインより")
        Me.Button外壁長計算3.UseVisualStyleBackColor = True
        '
        'Text外壁開口率3
        '
        Me.Text外壁開口率3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁開口率3.Location = New System.Drawing.Point(211, 78)
        Me.Text外壁開口率3.Name = "Text外壁開口率3"
        Me.Text外壁開口率3.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁開口率3.TabIndex = 37
        Me.Text外壁開口率3.Tag = "247"
        Me.Text外壁開口率3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Text外壁開口率3, "開口面積率")
        '
        'Button外壁面積計算3
        '
        Me.Button外壁面積計算3.Location = New System.Drawing.Point(228, 103)
        Me.Button外壁面積計算3.Name = "Button外壁面積計算3"
        Me.Button外壁面積計算3.Size = New System.Drawing.Size(90, 25)
        Me.Button外壁面積計算3.TabIndex = 49
        Me.Button外壁面積計算3.Text = "外壁面積計算"
        Me.ToolTip1.SetToolTip(Me.Button外壁面積計算3, "開口部を考慮した計算")
        Me.Button外壁面積計算3.UseVisualStyleBackColor = True
        '
        'Text外壁面積3
        '
        Me.Text外壁面積3.ImeMode = System.Windows.Forms.ImeMode.Off
    End Sub

End Class
