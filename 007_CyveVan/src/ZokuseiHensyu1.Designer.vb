<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class zokuseihensyu1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Group基準点 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Text基準Ｙ = New System.Windows.Forms.TextBox()
        Me.Text基準Ｘ = New System.Windows.Forms.TextBox()
        Me.Group移動量 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Text移動Ｙ = New System.Windows.Forms.TextBox()
        Me.Text移動Ｘ = New System.Windows.Forms.TextBox()
        Me.Group耐力壁 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Text通り芯座標 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Text斜め軸番号２ = New System.Windows.Forms.TextBox()
        Me.Text斜め軸番号１ = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Text耐力壁起座標 = New System.Windows.Forms.TextBox()
        Me.Text耐力壁奥行長 = New System.Windows.Forms.TextBox()
        Me.Check外周設定 = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Text耐力壁通 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Buttonキャンセル = New System.Windows.Forms.Button()
        Me.ButtonＯＫ = New System.Windows.Forms.Button()
        Me.Button図示 = New System.Windows.Forms.Button()
        Me.Group計算 = New System.Windows.Forms.GroupBox()
        Me.Buttonクリア = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Text合計 = New System.Windows.Forms.TextBox()
        Me.Text計算5 = New System.Windows.Forms.TextBox()
        Me.Text計算4 = New System.Windows.Forms.TextBox()
        Me.Text計算3 = New System.Windows.Forms.TextBox()
        Me.Text計算2 = New System.Windows.Forms.TextBox()
        Me.Text計算1 = New System.Windows.Forms.TextBox()
        Me.Group火打ち計算 = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Button火打クリア = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Text火打計算3 = New System.Windows.Forms.TextBox()
        Me.Text火打計算2 = New System.Windows.Forms.TextBox()
        Me.Text火打計算1 = New System.Windows.Forms.TextBox()
        Me.Group基準点.SuspendLayout()
        Me.Group移動量.SuspendLayout()
        Me.Group耐力壁.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Group計算.SuspendLayout()
        Me.Group火打ち計算.SuspendLayout()
        Me.SuspendLayout()
        '
        'Group基準点
        '
        Me.Group基準点.BackColor = System.Drawing.SystemColors.Control
        Me.Group基準点.Controls.Add(Me.Label6)
        Me.Group基準点.Controls.Add(Me.Label5)
        Me.Group基準点.Controls.Add(Me.Text基準Ｙ)
        Me.Group基準点.Controls.Add(Me.Text基準Ｘ)
        Me.Group基準点.ForeColor = System.Drawing.Color.Black
        Me.Group基準点.Location = New System.Drawing.Point(8, 4)
        Me.Group基準点.Name = "Group基準点"
        Me.Group基準点.Size = New System.Drawing.Size(157, 81)
        Me.Group基準点.TabIndex = 10
        Me.Group基準点.TabStop = False
        Me.Group基準点.Text = "基準点座標 (mm)"
        Me.Group基準点.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(14, 45)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 12)
        Me.Label6.TabIndex = 86
        Me.Label6.Text = "Ｙ座標"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(14, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 85
        Me.Label5.Text = "Ｘ座標"
        '
        'Text基準Ｙ
        '
        Me.Text基準Ｙ.Location = New System.Drawing.Point(60, 42)
        Me.Text基準Ｙ.Name = "Text基準Ｙ"
        Me.Text基準Ｙ.Size = New System.Drawing.Size(61, 19)
        Me.Text基準Ｙ.TabIndex = 80
        Me.Text基準Ｙ.Tag = "2"
        '
        'Text基準Ｘ
        '
        Me.Text基準Ｘ.Location = New System.Drawing.Point(60, 18)
        Me.Text基準Ｘ.Name = "Text基準Ｘ"
        Me.Text基準Ｘ.Size = New System.Drawing.Size(61, 19)
        Me.Text基準Ｘ.TabIndex = 78
        Me.Text基準Ｘ.Tag = "1"
        '
        'Group移動量
        '
        Me.Group移動量.BackColor = System.Drawing.SystemColors.Control
        Me.Group移動量.Controls.Add(Me.Label1)
        Me.Group移動量.Controls.Add(Me.Label2)
        Me.Group移動量.Controls.Add(Me.Text移動Ｙ)
        Me.Group移動量.Controls.Add(Me.Text移動Ｘ)
        Me.Group移動量.ForeColor = System.Drawing.Color.Black
        Me.Group移動量.Location = New System.Drawing.Point(8, 91)
        Me.Group移動量.Name = "Group移動量"
        Me.Group移動量.Size = New System.Drawing.Size(157, 81)
        Me.Group移動量.TabIndex = 11
        Me.Group移動量.TabStop = False
        Me.Group移動量.Text = "移動量 (mm)"
        Me.Group移動量.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 86
        Me.Label1.Text = "Ｙ座標"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(14, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 85
        Me.Label2.Text = "Ｘ座標"
        '
        'Text移動Ｙ
        '
        Me.Text移動Ｙ.Location = New System.Drawing.Point(60, 42)
        Me.Text移動Ｙ.Name = "Text移動Ｙ"
        Me.Text移動Ｙ.Size = New System.Drawing.Size(61, 19)
        Me.Text移動Ｙ.TabIndex = 80
        Me.Text移動Ｙ.Tag = "4"
        '
        'Text移動Ｘ
        '
        Me.Text移動Ｘ.Location = New System.Drawing.Point(60, 18)
        Me.Text移動Ｘ.Name = "Text移動Ｘ"
        Me.Text移動Ｘ.Size = New System.Drawing.Size(61, 19)
        Me.Text移動Ｘ.TabIndex = 78
        Me.Text移動Ｘ.Tag = "3"
        '
        'Group耐力壁
        '
        Me.Group耐力壁.BackColor = System.Drawing.SystemColors.Control
        Me.Group耐力壁.Controls.Add(Me.GroupBox1)
        Me.Group耐力壁.Controls.Add(Me.GroupBox6)
        Me.Group耐力壁.Controls.Add(Me.GroupBox5)
        Me.Group耐力壁.Controls.Add(Me.GroupBox3)
        Me.Group耐力壁.ForeColor = System.Drawing.Color.Black
        Me.Group耐力壁.Location = New System.Drawing.Point(360, 12)
        Me.Group耐力壁.Name = "Group耐力壁"
        Me.Group耐力壁.Size = New System.Drawing.Size(245, 320)
        Me.Group耐力壁.TabIndex = 12
        Me.Group耐力壁.TabStop = False
        Me.Group耐力壁.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Text通り芯座標)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(3, 268)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(239, 50)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "通り芯の座標"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(183, 23)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(17, 12)
        Me.Label14.TabIndex = 86
        Me.Label14.Text = "mm"
        '
        'Text通り芯座標
        '
        Me.Text通り芯座標.Location = New System.Drawing.Point(88, 20)
        Me.Text通り芯座標.Name = "Text通り芯座標"
        Me.Text通り芯座標.Size = New System.Drawing.Size(93, 19)
        Me.Text通り芯座標.TabIndex = 79
        Me.Text通り芯座標.Tag = "10"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(30, 23)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(41, 12)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Ｘ座標"
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox6.Controls.Add(Me.Label13)
        Me.GroupBox6.Controls.Add(Me.Text斜め軸番号２)
        Me.GroupBox6.Controls.Add(Me.Text斜め軸番号１)
        Me.GroupBox6.Controls.Add(Me.Label12)
        Me.GroupBox6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.Black
        Me.GroupBox6.Location = New System.Drawing.Point(3, 182)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(239, 80)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "斜め軸加算"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(29, 52)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 12)
        Me.Label13.TabIndex = 89
        Me.Label13.Text = "斜め軸番号"
        '
        'Text斜め軸番号２
        '
        Me.Text斜め軸番号２.Location = New System.Drawing.Point(144, 49)
        Me.Text斜め軸番号２.Name = "Text斜め軸番号２"
        Me.Text斜め軸番号２.Size = New System.Drawing.Size(38, 19)
        Me.Text斜め軸番号２.TabIndex = 81
        Me.Text斜め軸番号２.Tag = "9"
        '
        'Text斜め軸番号１
        '
        Me.Text斜め軸番号１.Location = New System.Drawing.Point(100, 49)
        Me.Text斜め軸番号１.Name = "Text斜め軸番号１"
        Me.Text斜め軸番号１.Size = New System.Drawing.Size(38, 19)
        Me.Text斜め軸番号１.TabIndex = 80
        Me.Text斜め軸番号１.Tag = "8"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(13, 15)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(161, 24)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "外周の耐力線が斜め軸の場合" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "どの斜め軸を加算しますか？"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.Text耐力壁起座標)
        Me.GroupBox5.Controls.Add(Me.Text耐力壁奥行長)
        Me.GroupBox5.Controls.Add(Me.Check外周設定)
        Me.GroupBox5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.Color.Black
        Me.GroupBox5.Location = New System.Drawing.Point(3, 71)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(239, 106)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "耐力壁線"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(29, 78)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(185, 12)
        Me.Label11.TabIndex = 91
        Me.Label11.Text = "※両端起点の内、少ない値を入力"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(164, 59)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(17, 12)
        Me.Label10.TabIndex = 90
        Me.Label10.Text = "mm"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(164, 36)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(17, 12)
        Me.Label9.TabIndex = 89
        Me.Label9.Text = "mm"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(29, 59)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 12)
        Me.Label8.TabIndex = 88
        Me.Label8.Text = "起点の座標"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(29, 36)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 87
        Me.Label7.Text = "奥行長さ"
        '
        'Text耐力壁起座標
        '
        Me.Text耐力壁起座標.Location = New System.Drawing.Point(100, 56)
        Me.Text耐力壁起座標.Name = "Text耐力壁起座標"
        Me.Text耐力壁起座標.Size = New System.Drawing.Size(61, 19)
        Me.Text耐力壁起座標.TabIndex = 81
        Me.Text耐力壁起座標.Tag = "7"
        '
        'Text耐力壁奥行長
        '
        Me.Text耐力壁奥行長.Location = New System.Drawing.Point(100, 33)
        Me.Text耐力壁奥行長.Name = "Text耐力壁奥行長"
        Me.Text耐力壁奥行長.Size = New System.Drawing.Size(61, 19)
        Me.Text耐力壁奥行長.TabIndex = 80
        Me.Text耐力壁奥行長.Tag = "6"
        '
        'Check外周設定
        '
        Me.Check外周設定.AutoSize = True
        Me.Check外周設定.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check外周設定.Location = New System.Drawing.Point(31, 15)
        Me.Check外周設定.Name = "Check外周設定"
        Me.Check外周設定.Size = New System.Drawing.Size(132, 16)
        Me.Check外周設定.TabIndex = 0
        Me.Check外周設定.Text = "建物外周に設定する"
        Me.Check外周設定.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Text耐力壁通)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(3, 10)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(239, 57)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "耐力壁の加算"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(213, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 12)
        Me.Label4.TabIndex = 86
        Me.Label4.Text = "通"
        '
        'Text耐力壁通
        '
        Me.Text耐力壁通.Location = New System.Drawing.Point(172, 20)
        Me.Text耐力壁通.Name = "Text耐力壁通"
        Me.Text耐力壁通.Size = New System.Drawing.Size(38, 19)
        Me.Text耐力壁通.TabIndex = 79
        Me.Text耐力壁通.Tag = "5"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(13, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(161, 24)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "どの通りに、加算しますか？" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "数字のみ入力"
        '
        'Buttonキャンセル
        '
        Me.Buttonキャンセル.Location = New System.Drawing.Point(138, 278)
        Me.Buttonキャンセル.Name = "Buttonキャンセル"
        Me.Buttonキャンセル.Size = New System.Drawing.Size(83, 25)
        Me.Buttonキャンセル.TabIndex = 94
        Me.Buttonキャンセル.Tag = "1"
        Me.Buttonキャンセル.Text = "キャンセル"
        Me.Buttonキャンセル.UseVisualStyleBackColor = True
        '
        'ButtonＯＫ
        '
        Me.ButtonＯＫ.Location = New System.Drawing.Point(38, 278)
        Me.ButtonＯＫ.Name = "ButtonＯＫ"
        Me.ButtonＯＫ.Size = New System.Drawing.Size(83, 25)
        Me.ButtonＯＫ.TabIndex = 93
        Me.ButtonＯＫ.Tag = "0"
        Me.ButtonＯＫ.Text = "Ｏ　Ｋ"
        Me.ButtonＯＫ.UseVisualStyleBackColor = True
        '
        'Button図示
        '
        Me.Button図示.Location = New System.Drawing.Point(172, 60)
        Me.Button図示.Name = "Button図示"
        Me.Button図示.Size = New System.Drawing.Size(83, 25)
        Me.Button図示.TabIndex = 95
        Me.Button図示.Tag = "2"
        Me.Button図示.Text = "図　示"
        Me.Button図示.UseVisualStyleBackColor = True
        '
        'Group計算
        '
        Me.Group計算.BackColor = System.Drawing.SystemColors.Control
        Me.Group計算.Controls.Add(Me.Buttonクリア)
        Me.Group計算.Controls.Add(Me.Label16)
        Me.Group計算.Controls.Add(Me.Text合計)
        Me.Group計算.Controls.Add(Me.Text計算5)
        Me.Group計算.Controls.Add(Me.Text計算4)
        Me.Group計算.Controls.Add(Me.Text計算3)
        Me.Group計算.Controls.Add(Me.Text計算2)
        Me.Group計算.Controls.Add(Me.Text計算1)
        Me.Group計算.ForeColor = System.Drawing.Color.Black
        Me.Group計算.Location = New System.Drawing.Point(190, 102)
        Me.Group計算.Name = "Group計算"
        Me.Group計算.Size = New System.Drawing.Size(150, 140)
        Me.Group計算.TabIndex = 96
        Me.Group計算.TabStop = False
        Me.Group計算.Text = "計算 (mm)"
        Me.Group計算.Visible = False
        '
        'Buttonクリア
        '
        Me.Buttonクリア.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Buttonクリア.Location = New System.Drawing.Point(78, 17)
        Me.Buttonクリア.Name = "Buttonクリア"
        Me.Buttonクリア.Size = New System.Drawing.Size(61, 20)
        Me.Buttonクリア.TabIndex = 100
        Me.Buttonクリア.Tag = "1"
        Me.Buttonクリア.Text = "CL"
        Me.Buttonクリア.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(80, 98)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(29, 12)
        Me.Label16.TabIndex = 87
        Me.Label16.Text = "合計"
        '
        'Text合計
        '
        Me.Text合計.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Text合計.Location = New System.Drawing.Point(78, 113)
        Me.Text合計.Name = "Text合計"
        Me.Text合計.ReadOnly = True
        Me.Text合計.Size = New System.Drawing.Size(61, 19)
        Me.Text合計.TabIndex = 84
        Me.Text合計.Tag = "26"
        '
        'Text計算5
        '
        Me.Text計算5.Location = New System.Drawing.Point(12, 113)
        Me.Text計算5.Name = "Text計算5"
        Me.Text計算5.Size = New System.Drawing.Size(61, 19)
        Me.Text計算5.TabIndex = 83
        Me.Text計算5.Tag = "25"
        '
        'Text計算4
        '
        Me.Text計算4.Location = New System.Drawing.Point(12, 89)
        Me.Text計算4.Name = "Text計算4"
        Me.Text計算4.Size = New System.Drawing.Size(61, 19)
        Me.Text計算4.TabIndex = 82
        Me.Text計算4.Tag = "24"
        '
        'Text計算3
        '
        Me.Text計算3.Location = New System.Drawing.Point(12, 65)
        Me.Text計算3.Name = "Text計算3"
        Me.Text計算3.Size = New System.Drawing.Size(61, 19)
        Me.Text計算3.TabIndex = 81
        Me.Text計算3.Tag = "23"
        '
        'Text計算2
        '
        Me.Text計算2.Location = New System.Drawing.Point(12, 41)
        Me.Text計算2.Name = "Text計算2"
        Me.Text計算2.Size = New System.Drawing.Size(61, 19)
        Me.Text計算2.TabIndex = 80
        Me.Text計算2.Tag = "22"
        '
        'Text計算1
        '
        Me.Text計算1.Location = New System.Drawing.Point(12, 17)
        Me.Text計算1.Name = "Text計算1"
        Me.Text計算1.Size = New System.Drawing.Size(61, 19)
        Me.Text計算1.TabIndex = 78
        Me.Text計算1.Tag = "21"
        '
        'Group火打ち計算
        '
        Me.Group火打ち計算.BackColor = System.Drawing.SystemColors.Control
        Me.Group火打ち計算.Controls.Add(Me.Label20)
        Me.Group火打ち計算.Controls.Add(Me.Label19)
        Me.Group火打ち計算.Controls.Add(Me.Label18)
        Me.Group火打ち計算.Controls.Add(Me.Button火打クリア)
        Me.Group火打ち計算.Controls.Add(Me.Label17)
        Me.Group火打ち計算.Controls.Add(Me.Text火打計算3)
        Me.Group火打ち計算.Controls.Add(Me.Text火打計算2)
        Me.Group火打ち計算.Controls.Add(Me.Text火打計算1)
        Me.Group火打ち計算.ForeColor = System.Drawing.Color.Black
        Me.Group火打ち計算.Location = New System.Drawing.Point(8, 182)
        Me.Group火打ち計算.Name = "Group火打ち計算"
        Me.Group火打ち計算.Size = New System.Drawing.Size(259, 90)
        Me.Group火打ち計算.TabIndex = 97
        Me.Group火打ち計算.TabStop = False
        Me.Group火打ち計算.Text = "計算 (mm)"
        Me.Group火打ち計算.Visible = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(165, 37)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(17, 12)
        Me.Label20.TabIndex = 103
        Me.Label20.Text = "＝"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(90, 18)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(77, 12)
        Me.Label19.TabIndex = 102
        Me.Label19.Text = "面積又は本数"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(23, 18)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(29, 12)
        Me.Label18.TabIndex = 101
        Me.Label18.Text = "面積"
        '
        'Button火打クリア
        '
        Me.Button火打クリア.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button火打クリア.Location = New System.Drawing.Point(10, 61)
        Me.Button火打クリア.Name = "Button火打クリア"
        Me.Button火打クリア.Size = New System.Drawing.Size(61, 20)
        Me.Button火打クリア.TabIndex = 100
        Me.Button火打クリア.Tag = "1"
        Me.Button火打クリア.Text = "CL"
        Me.Button火打クリア.UseVisualStyleBackColor = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(72, 37)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(17, 12)
        Me.Label17.TabIndex = 87
        Me.Label17.Text = "／"
        '
        'Text火打計算3
        '
        Me.Text火打計算3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Text火打計算3.Location = New System.Drawing.Point(190, 33)
        Me.Text火打計算3.Name = "Text火打計算3"
        Me.Text火打計算3.ReadOnly = True
        Me.Text火打計算3.Size = New System.Drawing.Size(61, 19)
        Me.Text火打計算3.TabIndex = 84
        Me.Text火打計算3.Tag = "26"
        '
        'Text火打計算2
        '
        Me.Text火打計算2.Location = New System.Drawing.Point(92, 33)
        Me.Text火打計算2.Name = "Text火打計算2"
        Me.Text火打計算2.Size = New System.Drawing.Size(61, 19)
        Me.Text火打計算2.TabIndex = 80
        Me.Text火打計算2.Tag = "22"
        '
        'Text火打計算1
        '
        Me.Text火打計算1.Location = New System.Drawing.Point(10, 33)
        Me.Text火打計算1.Name = "Text火打計算1"
        Me.Text火打計算1.Size = New System.Drawing.Size(61, 19)
        Me.Text火打計算1.TabIndex = 78
        Me.Text火打計算1.Tag = "21"
        '
        'zokuseihensyu1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(640, 376)
        Me.Controls.Add(Me.Group火打ち計算)
        Me.Controls.Add(Me.Group計算)
        Me.Controls.Add(Me.Button図示)
        Me.Controls.Add(Me.Buttonキャンセル)
        Me.Controls.Add(Me.ButtonＯＫ)
        Me.Controls.Add(Me.Group耐力壁)
        Me.Controls.Add(Me.Group移動量)
        Me.Controls.Add(Me.Group基準点)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "zokuseihensyu1"
        Me.ShowInTaskbar = False
        Me.Text = "　属性編集"
        Me.Group基準点.ResumeLayout(False)
        Me.Group基準点.PerformLayout()
        Me.Group移動量.ResumeLayout(False)
        Me.Group移動量.PerformLayout()
        Me.Group耐力壁.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Group計算.ResumeLayout(False)
        Me.Group計算.PerformLayout()
        Me.Group火打ち計算.ResumeLayout(False)
        Me.Group火打ち計算.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Group基準点 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Text基準Ｙ As System.Windows.Forms.TextBox
    Friend WithEvents Text基準Ｘ As System.Windows.Forms.TextBox
    Friend WithEvents Group移動量 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Text移動Ｙ As System.Windows.Forms.TextBox
    Friend WithEvents Text移動Ｘ As System.Windows.Forms.TextBox
    Friend WithEvents Group耐力壁 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Text斜め軸番号２ As System.Windows.Forms.TextBox
    Friend WithEvents Text斜め軸番号１ As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Text耐力壁起座標 As System.Windows.Forms.TextBox
    Friend WithEvents Text耐力壁奥行長 As System.Windows.Forms.TextBox
    Friend WithEvents Check外周設定 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Text耐力壁通 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Buttonキャンセル As System.Windows.Forms.Button
    Friend WithEvents ButtonＯＫ As System.Windows.Forms.Button
    Friend WithEvents Button図示 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Text通り芯座標 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Group計算 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Text合計 As System.Windows.Forms.TextBox
    Friend WithEvents Text計算5 As System.Windows.Forms.TextBox
    Friend WithEvents Text計算4 As System.Windows.Forms.TextBox
    Friend WithEvents Text計算3 As System.Windows.Forms.TextBox
    Friend WithEvents Text計算2 As System.Windows.Forms.TextBox
    Friend WithEvents Text計算1 As System.Windows.Forms.TextBox
    Friend WithEvents Buttonクリア As System.Windows.Forms.Button
    Friend WithEvents Group火打ち計算 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Button火打クリア As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Text火打計算3 As System.Windows.Forms.TextBox
    Friend WithEvents Text火打計算2 As System.Windows.Forms.TextBox
    Friend WithEvents Text火打計算1 As System.Windows.Forms.TextBox
End Class
