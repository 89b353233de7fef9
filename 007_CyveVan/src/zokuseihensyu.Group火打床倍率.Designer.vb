Partial Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()

        '
        'Radio壁仕様8
        '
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
        Me.Radio壁仕様7.Location = New System.Drawing.Point(4, 61)
        Me.Radio壁仕様7.Name = "Radio壁仕様7"
        Me.Radio壁仕様7.Size = New System.Drawing.Size(24, 24)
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
        Me.Radio壁仕様6.Location = New System.Drawing.Point(50, 38)
        Me.Radio壁仕様6.Name = "Radio壁仕様6"
        Me.Radio壁仕様6.Size = New System.Drawing.Size(24, 24)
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
        Me.Radio壁仕様5.Location = New System.Drawing.Point(27, 38)
        Me.Radio壁仕様5.Name = "Radio壁仕様5"
        Me.Radio壁仕様5.Size = New System.Drawing.Size(24, 24)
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
        Me.Radio壁仕様4.Location = New System.Drawing.Point(4, 38)
        Me.Radio壁仕様4.Name = "Radio壁仕様4"
        Me.Radio壁仕様4.Size = New System.Drawing.Size(24, 24)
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
        Me.Radio壁仕様3.Location = New System.Drawing.Point(50, 15)
        Me.Radio壁仕様3.Name = "Radio壁仕様3"
        Me.Radio壁仕様3.Size = New System.Drawing.Size(24, 24)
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
        Me.Radio壁仕様2.Location = New System.Drawing.Point(27, 15)
        Me.Radio壁仕様2.Name = "Radio壁仕様2"
        Me.Radio壁仕様2.Size = New System.Drawing.Size(24, 24)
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
        Me.Radio壁仕様1.Location = New System.Drawing.Point(4, 15)
        Me.Radio壁仕様1.Name = "Radio壁仕様1"
        Me.Radio壁仕様1.Size = New System.Drawing.Size(24, 24)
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
        Me.ListBox8.Location = New System.Drawing.Point(28, 337)
        Me.ListBox8.Name = "ListBox8"
        Me.ListBox8.Size = New System.Drawing.Size(320, 52)
        Me.ListBox8.TabIndex = 113
        Me.ListBox8.Visible = False
        '
        'Group火打床倍率
        '
        Me.Group火打床倍率.Controls.Add(Me.Button数値計算変更)
        Me.Group火打床倍率.Controls.Add(Me.Label情報)
        Me.Group火打床倍率.Controls.Add(Me.Label床倍率)
        Me.Group火打床倍率.Controls.Add(Me.Label負担面積)
        Me.Group火打床倍率.Controls.Add(Me.Label本数)
        Me.Group火打床倍率.Controls.Add(Me.Label仕様番号)
        Me.Group火打床倍率.Controls.Add(Me.Label区画面積)
        Me.Group火打床倍率.Controls.Add(Me.Label22)
        Me.Group火打床倍率.Controls.Add(Me.Label21)
        Me.Group火打床倍率.Controls.Add(Me.Label20)
        Me.Group火打床倍率.Controls.Add(Me.Label17)
        Me.Group火打床倍率.Controls.Add(Me.Label10)
        Me.Group火打床倍率.Location = New System.Drawing.Point(863, 5)
        Me.Group火打床倍率.Name = "Group火打床倍率"
        Me.Group火打床倍率.Size = New System.Drawing.Size(149, 241)
        Me.Group火打床倍率.TabIndex = 114
        Me.Group火打床倍率.TabStop = False
        Me.Group火打床倍率.Text = "火打床倍率"
        Me.Group火打床倍率.Visible = False
        '
        'Label情報
        '
        Me.Label情報.BackColor = System.Drawing.Color.White
        Me.Label情報.ForeColor = System.Drawing.Color.Black
        Me.Label情報.Location = New System.Drawing.Point(10, 130)
        Me.Label情報.Name = "Label情報"
        Me.Label情報.Size = New System.Drawing.Size(130, 80)
        Me.Label情報.TabIndex = 123
        Me.Label情報.Text = "梁背 240 以上" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "１本当り負担面積" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(12288) & "≦ 2.5㎡" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(12288) & "≦ 3.3㎡" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(12288) & "≦ 5.0㎡" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(12288) & "＞" & _
                         " 5.0㎡　床倍率=0"
        Me.Label情報.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label床倍率
        '
        Me.Label床倍率.BackColor = System.Drawing.Color.White
        Me.Label床倍率.Location = New System.Drawing.Point(70, 110)
        Me.Label床倍率.Name = "Label床倍率"
        Me.Label床倍率.Size = New System.Drawing.Size(70, 14)
        Me.Label床倍率.TabIndex = 122
        Me.Label床倍率.Text = "床倍率"
        Me.Label床倍率.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label負担面積
        '
        Me.Label負担面積.BackColor = System.Drawing.Color.White
        Me.Label負担面積.Location = New System.Drawing.Point(70, 85)
        Me.Label負担面積.Name = "Label負担面積"
        Me.Label負担面積.Size = New System.Drawing.Size(70, 14)
        Me.Label負担面積.TabIndex = 121
        Me.Label負担面積.Text = "負担面積"
        Me.Label負担面積.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label本数
        '
        Me.Label本数.BackColor = System.Drawing.Color.White
        Me.Label本数.Location = New System.Drawing.Point(70, 60)
        Me.Label本数.Name = "Label本数"
        Me.Label本数.Size = New System.Drawing.Size(70, 14)
        Me.Label本数.TabIndex = 120
        Me.Label本数.Text = "本　数"
        Me.Label本数.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label仕様番号
        '
        Me.Label仕様番号.BackColor = System.Drawing.Color.White
        Me.Label仕様番号.Location = New System.Drawing.Point(70, 40)
        Me.Label仕様番号.Name = "Label仕様番号"
        Me.Label仕様番号.Size = New System.Drawing.Size(70, 14)
        Me.Label仕様番号.TabIndex = 119
        Me.Label仕様番号.Text = "仕様番号"
        Me.Label仕様番号.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label区画面積
        '
        Me.Label区画面積.BackColor = System.Drawing.Color.White
        Me.Label区画面積.Location = New System.Drawing.Point(70, 20)
        Me.Label区画面積.Name = "Label区画面積"
        Me.Label区画面積.Size = New System.Drawing.Size(70, 14)
        Me.Label区画面積.TabIndex = 118
        Me.Label区画面積.Text = "区画面積"
        Me.Label区画面積.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(10, 110)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(41, 12)
        Me.Label22.TabIndex = 117
        Me.Label22.Text = "床倍率"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(10, 80)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(53, 24)
        Me.Label21.TabIndex = 116
        Me.Label21.Text = "１本当り" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "負担面積"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(10, 60)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(41, 12)
        Me.Label20.TabIndex = 115
        Me.Label20.Text = "本　数"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 40)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(53, 12)
        Me.Label17.TabIndex = 114
        Me.Label17.Text = "仕様番号"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 12)
        Me.Label10.TabIndex = 113
        Me.Label10.Text = "区画面積"
        '
        'Group小屋太陽
        '
        Me.Group小屋太陽.BackColor = System.Drawing.SystemColors.Control
        Me.Group小屋太陽.Controls.Add(Me.Radio小屋太陽２)
        Me.Group小屋太陽.Controls.Add(Me.Radio小屋太陽１)
        Me.Group小屋太陽.ForeColor = System.Drawing.Color.Black
        Me.Group小屋太陽.Location = New System.Drawing.Point(429, 503)
        Me.Group小屋太陽.Name = "Group小屋太陽"
        Me.Group小屋太陽.Size = New System.Drawing.Size(342, 41)
        Me.Group小屋太陽.TabIndex = 116
        Me.Group小屋太陽.TabStop = False
        Me.Group小屋太陽.Text = "用途"
        Me.Group小屋太陽.Visible = False
        '
        'Radio小屋太陽２
        '
        Me.Radio小屋太陽２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio小屋太陽２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio小屋太陽２.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio小屋太陽２.Location = New System.Drawing.Point(175, 15)
        Me.Radio小屋太陽２.Name = "Radio小屋太陽２"
        Me.Radio小屋太陽２.Size = New System.Drawing.Size(150, 20)
        Me.Radio小屋太陽２.TabIndex = 17
        Me.Radio小屋太陽２.TabStop = True
        Me.Radio小屋太陽２.Tag = "1"
        Me.Radio小屋太陽２.Text = "太陽光パネル"
        Me.Radio小屋太陽２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio小屋太陽２.UseVisualStyleBackColor = False
        '
        'Radio小屋太陽１
        '
        Me.Radio小屋太陽１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio小屋太陽１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio小屋太陽１.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio小屋太陽１.Location = New System.Drawing.Point(15, 15)
        Me.Radio小屋太陽１.Name = "Radio小屋太陽１"
        Me.Radio小屋太陽１.Size = New System.Drawing.Size(150, 20)
        Me.Radio小屋太陽１.TabIndex = 16
        Me.Radio小屋太陽１.TabStop = True
        Me.Radio小屋太陽１.Tag = "0"
        Me.Radio小屋太陽１.Text = "小屋裏物置"
        Me.Radio小屋太陽１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio小屋太陽１.UseVisualStyleBackColor = False
        '
        'zokuseihensyu
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1052, 747)
        Me.Controls.Add(Me.Group小屋太陽)
        Me.Controls.Add(Me.Group物置高)
        Me.Controls.Add(Me.Button床剛性表示)
        Me.Controls.Add(Me.Group火打床倍率)
        Me.Controls.Add(Me.ListBox8)
        Me.Controls.Add(Me.Check仕様読込)
        Me.Controls.Add(Me.Group壁仕様)
        Me.Controls.Add(Me.Button初期)
        Me.Controls.Add(Me.Button呼出2)
        Me.Controls.Add(Me.Group壁線方向距離)
        Me.Controls.Add(Me.Button計算)
        Me.Controls.Add(Me.Group布基礎仕様)
        Me.Controls.Add(Me.Group胴差し柱接合)
        Me.Controls.Add(Me.Group接合金物)
        Me.Controls.Add(Me.Button転写)
        Me.Controls.Add(Me.Button合成)
        Me.Controls.Add(Me.Button呼出)
        Me.Controls.Add(Me.Button終了)
        Me.Controls.Add(Me.Button設定)
        Me.Controls.Add(Me.Group床倍率合成)
        Me.Controls.Add(Me.Group面材種類)
        Me.Controls.Add(Me.Group床区画)
        Me.Controls.Add(Me.Group火打梁)
        Me.Controls.Add(Me.Group水平構面)
        Me.Controls.Add(Me.Group用途)
        Me.Controls.Add(Me.Group性能壁倍率)
        Me.Controls.Add(Me.Group壁種類)
        Me.Controls.Add(Me.Group床属性)
        Me.Controls.Add(Me.Group回転)
        Me.Controls.Add(Me.Group通芯名)
        Me.Controls.Add(Me.Group帖数)
        Me.Controls.Add(Me.Group筋かい)
        Me.Controls.Add(Me.Group筋かい方向)
        Me.Controls.Add(Me.Group部屋名)
        Me.Controls.Add(Me.Group部屋種類)
        Me.Controls.Add(Me.Group基準座標)
        Me.Controls.Add(Me.Group大きさ)
        Me.Controls.Add(Me.Group基準点)
        Me.Controls.Add(Me.Group壁倍率)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "zokuseihensyu"
        Me.ShowInTaskbar = False
        Me.Text = "　属性編集"
        Me.Group壁倍率.ResumeLayout(False)
        Me.Group壁倍率.PerformLayout()
        Me.Group基準点.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Group大きさ.ResumeLayout(False)
        Me.Group大きさ.PerformLayout()
        Me.Group基準座標.ResumeLayout(False)
        Me.Group基準座標.PerformLayout()
        Me.Group部屋種類.ResumeLayout(False)
        Me.Group物置高.ResumeLayout(False)
        Me.Group物置高.PerformLayout()
        Me.Group部屋名.ResumeLayout(False)
        Me.Group部屋名.PerformLayout()
        Me.Group筋かい方向.ResumeLayout(False)
        Me.Group筋かい.ResumeLayout(False)
        Me.Group筋かい.PerformLayout()
        Me.Group帖数.ResumeLayout(False)
        Me.Group帖数.PerformLayout()
        Me.Group通芯名.ResumeLayout(False)
        Me.Group通芯名.PerformLayout()
        Me.Group回転.ResumeLayout(False)
        Me.Group回転.PerformLayout()
        Me.Group床属性.ResumeLayout(False)
        Me.Group床属性.PerformLayout()
        Me.Group接合金物.ResumeLayout(False)
        Me.Group接合金物.PerformLayout()
        Me.Group壁種類.ResumeLayout(False)
        Me.Group性能壁倍率.ResumeLayout(False)
        Me.Group用途.ResumeLayout(False)
        Me.Group水平構面.ResumeLayout(False)
        Me.Group水平構面.PerformLayout()
        Me.Group火打梁.ResumeLayout(False)
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.Group床区画.ResumeLayout(False)
        Me.Group床区画.PerformLayout()
        Me.GroupBox31.ResumeLayout(False)
        Me.GroupBox31.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.Group床倍率合成.ResumeLayout(False)
        Me.GroupBox30.ResumeLayout(False)
        Me.GroupBox30.PerformLayout()
        Me.GroupBox29.ResumeLayout(False)
        Me.GroupBox29.PerformLayout()
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox28.PerformLayout()
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.Group面材種類.ResumeLayout(False)
        Me.Group胴差し柱接合.ResumeLayout(False)
        Me.Group胴差し柱接合.PerformLayout()
        Me.Group布基礎仕様.ResumeLayout(False)
        Me.Group壁線方向距離.ResumeLayout(False)
        Me.Group壁線方向距離.PerformLayout()
        Me.Group壁仕様.ResumeLayout(False)
        Me.Group火打床倍率.ResumeLayout(False)
        Me.Group火打床倍率.PerformLayout()
        Me.Group小屋太陽.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
