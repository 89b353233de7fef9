Partial Class insatu
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用しないでください。
    'コード エディターを使って変更してください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(insatu))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Check平面図金物 = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Check室名表示 = New System.Windows.Forms.CheckBox()
        Me.CheckＮ値表示 = New System.Windows.Forms.CheckBox()
        Me.Check壁倍率表示 = New System.Windows.Forms.CheckBox()
        Me.Check金物数量 = New System.Windows.Forms.CheckBox()
        Me.Check金物一覧表 = New System.Windows.Forms.CheckBox()
        Me.Text軸組斜め軸 = New System.Windows.Forms.TextBox()
        Me.Text軸組Ｙ方向Ｘ名 = New System.Windows.Forms.TextBox()
        Me.Text軸組Ｘ方向Ｙ名 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Check壁率比 = New System.Windows.Forms.CheckBox()
        Me.Check偏心率 = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Radio原点右下 = New System.Windows.Forms.RadioButton()
        Me.Radio原点左下 = New System.Windows.Forms.RadioButton()
        Me.Radio原点右上 = New System.Windows.Forms.RadioButton()
        Me.Radio原点左上 = New System.Windows.Forms.RadioButton()
        Me.Radio原点ＤＦ = New System.Windows.Forms.RadioButton()
        Me.Check壁直下率 = New System.Windows.Forms.CheckBox()
        Me.Check隅角部 = New System.Windows.Forms.CheckBox()
        Me.Check筋かい表示 = New System.Windows.Forms.CheckBox()
        Me.Check14床面積 = New System.Windows.Forms.CheckBox()
        Me.Check特殊壁仕様一覧 = New System.Windows.Forms.CheckBox()
        Me.Check耐力壁仕様一覧 = New System.Windows.Forms.CheckBox()
        Me.Check床面積内訳 = New System.Windows.Forms.CheckBox()
        Me.Check補足説明 = New System.Windows.Forms.CheckBox()
        Me.CheckＮ値一覧 = New System.Windows.Forms.CheckBox()
        Me.Check軸組斜め方向 = New System.Windows.Forms.CheckBox()
        Me.Check軸組Ｙ方向 = New System.Windows.Forms.CheckBox()
        Me.Check軸組Ｘ方向 = New System.Windows.Forms.CheckBox()
        Me.Check壁量計算 = New System.Windows.Forms.CheckBox()
        Me.Check立面図 = New System.Windows.Forms.CheckBox()
        Me.Check平面図 = New System.Windows.Forms.CheckBox()
        Me.Check設計概要 = New System.Windows.Forms.CheckBox()
        Me.Check表紙 = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Check性能胴差通し柱 = New System.Windows.Forms.CheckBox()
        Me.Check性能室名表示 = New System.Windows.Forms.CheckBox()
        Me.Check性能階高表示 = New System.Windows.Forms.CheckBox()
        Me.Check性能床倍率 = New System.Windows.Forms.CheckBox()
        Me.Check性能火打構面 = New System.Windows.Forms.CheckBox()
        Me.Check性能耐力壁線 = New System.Windows.Forms.CheckBox()
        Me.Check性能水平構面仕様 = New System.Windows.Forms.CheckBox()
        Me.Check性能壁量計算 = New System.Windows.Forms.CheckBox()
        Me.Check性能壁仕様 = New System.Windows.Forms.CheckBox()
        Me.Check性能床区画 = New System.Windows.Forms.CheckBox()
        Me.Check性能水平構面 = New System.Windows.Forms.CheckBox()
        Me.Check性能平面図 = New System.Windows.Forms.CheckBox()
        Me.Check性能概要 = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Checkズレ修正 = New System.Windows.Forms.CheckBox()
        Me.Combo給紙 = New System.Windows.Forms.ComboBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Radio全頁印刷無 = New System.Windows.Forms.RadioButton()
        Me.Radio全頁印刷有 = New System.Windows.Forms.RadioButton()
        Me.Text印刷開始番号 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Text印刷部数 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label印刷方法 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Check建築士名印刷 = New System.Windows.Forms.CheckBox()
        Me.Checkページ印刷 = New System.Windows.Forms.CheckBox()
        Me.Check頁印刷中央下 = New System.Windows.Forms.CheckBox()
        Me.Check平面図Ａ３ = New System.Windows.Forms.CheckBox()
        Me.Check床倍率印刷 = New System.Windows.Forms.CheckBox()
        Me.Check縮小印刷 = New System.Windows.Forms.CheckBox()
        Me.Check目次印刷 = New System.Windows.Forms.CheckBox()
        Me.Checkグリッド印刷 = New System.Windows.Forms.CheckBox()
        Me.Checkカラー印刷 = New System.Windows.Forms.CheckBox()
        Me.Check日付印刷 = New System.Windows.Forms.CheckBox()
        Me.Check給紙方法 = New System.Windows.Forms.CheckBox()
        Me.Comboプリンター = New System.Windows.Forms.ComboBox()
        Me.Button印刷 = New System.Windows.Forms.Button()
        Me.Buttonキャンセル = New System.Windows.Forms.Button()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.プリンター列挙List = New System.Windows.Forms.ListBox()
        Me.給紙SUBList = New System.Windows.Forms.ListBox()
        Me.用紙選択List = New System.Windows.Forms.ListBox()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.Buttonプレビュー = New System.Windows.Forms.Button()
        Me.PrintDocument2 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDocument3 = New System.Drawing.Printing.PrintDocument()
        Me.Buttonプレビュー床 = New System.Windows.Forms.Button()
        Me.ButtonプレビューＡ３ = New System.Windows.Forms.Button()
        Me.ListBox4 = New System.Windows.Forms.ListBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Check直下率 = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.Check平面図金物)
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.Check金物一覧表)
        Me.GroupBox1.Controls.Add(Me.Text軸組斜め軸)
        Me.GroupBox1.Controls.Add(Me.Text軸組Ｙ方向Ｘ名)
        Me.GroupBox1.Controls.Add(Me.Text軸組Ｘ方向Ｙ名)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Check壁率比)
        Me.GroupBox1.Controls.Add(Me.Check偏心率)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.Check壁直下率)
        Me.GroupBox1.Controls.Add(Me.Check隅角部)
        Me.GroupBox1.Controls.Add(Me.Check筋かい表示)
        Me.GroupBox1.Controls.Add(Me.Check14床面積)
        Me.GroupBox1.Controls.Add(Me.Check特殊壁仕様一覧)
        Me.GroupBox1.Controls.Add(Me.Check耐力壁仕様一覧)
        Me.GroupBox1.Controls.Add(Me.Check床面積内訳)
        Me.GroupBox1.Controls.Add(Me.Check補足説明)
        Me.GroupBox1.Controls.Add(Me.CheckＮ値一覧)
        Me.GroupBox1.Controls.Add(Me.Check軸組斜め方向)
        Me.GroupBox1.Controls.Add(Me.Check軸組Ｙ方向)
        Me.GroupBox1.Controls.Add(Me.Check軸組Ｘ方向)
        Me.GroupBox1.Controls.Add(Me.Check壁量計算)
        Me.GroupBox1.Controls.Add(Me.Check立面図)
        Me.GroupBox1.Controls.Add(Me.Check平面図)
        Me.GroupBox1.Controls.Add(Me.Check設計概要)
        Me.GroupBox1.Controls.Add(Me.Check表紙)
        Me.GroupBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(6, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(273, 465)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "一般計算"
        '
        'Check平面図金物
        '
        Me.Check平面図金物.BackColor = System.Drawing.SystemColors.Control
        Me.Check平面図金物.Location = New System.Drawing.Point(30, 377)
        Me.Check平面図金物.Name = "Check平面図金物"
        Me.Check平面図金物.Size = New System.Drawing.Size(110, 16)
        Me.Check平面図金物.TabIndex = 30
        Me.Check平面図金物.Tag = "0"
        Me.Check平面図金物.Text = "平面図金物印刷"
        Me.Check平面図金物.UseVisualStyleBackColor = False
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox5.Controls.Add(Me.Check室名表示)
        Me.GroupBox5.Controls.Add(Me.CheckＮ値表示)
        Me.GroupBox5.Controls.Add(Me.Check壁倍率表示)
        Me.GroupBox5.Controls.Add(Me.Check金物数量)
        Me.GroupBox5.Location = New System.Drawing.Point(56, 390)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(203, 46)
        Me.GroupBox5.TabIndex = 31
        Me.GroupBox5.TabStop = False
        '
        'Check室名表示
        '
        Me.Check室名表示.BackColor = System.Drawing.SystemColors.Control
        Me.Check室名表示.Location = New System.Drawing.Point(122, 10)
        Me.Check室名表示.Name = "Check室名表示"
        Me.Check室名表示.Size = New System.Drawing.Size(73, 16)
        Me.Check室名表示.TabIndex = 33
        Me.Check室名表示.Tag = "3"
        Me.Check室名表示.Text = "室名表示"
        Me.Check室名表示.UseVisualStyleBackColor = False
        '
        'CheckＮ値表示
        '
        Me.CheckＮ値表示.BackColor = System.Drawing.SystemColors.Control
        Me.CheckＮ値表示.Location = New System.Drawing.Point(122, 27)
        Me.CheckＮ値表示.Name = "CheckＮ値表示"
        Me.CheckＮ値表示.Size = New System.Drawing.Size(73, 16)
        Me.CheckＮ値表示.TabIndex = 32
        Me.CheckＮ値表示.Tag = "3"
        Me.CheckＮ値表示.Text = "Ｎ値表示"
        Me.CheckＮ値表示.UseVisualStyleBackColor = False
        '
        'Check壁倍率表示
        '
        Me.Check壁倍率表示.BackColor = System.Drawing.SystemColors.Control
        Me.Check壁倍率表示.Location = New System.Drawing.Point(6, 27)
        Me.Check壁倍率表示.Name = "Check壁倍率表示"
        Me.Check壁倍率表示.Size = New System.Drawing.Size(110, 16)
        Me.Check壁倍率表示.TabIndex = 31
        Me.Check壁倍率表示.Tag = "1"
        Me.Check壁倍率表示.Text = "壁倍率表示"
        Me.Check壁倍率表示.UseVisualStyleBackColor = False
        '
        'Check金物数量
        '
        Me.Check金物数量.BackColor = System.Drawing.SystemColors.Control
        Me.Check金物数量.Location = New System.Drawing.Point(6, 10)
        Me.Check金物数量.Name = "Check金物数量"
        Me.Check金物数量.Size = New System.Drawing.Size(110, 16)
        Me.Check金物数量.TabIndex = 30
        Me.Check金物数量.Tag = "4"
        Me.Check金物数量.Text = "金物数量非表示"
        Me.Check金物数量.UseVisualStyleBackColor = False
        '
        'Check金物一覧表
        '
        Me.Check金物一覧表.BackColor = System.Drawing.SystemColors.Control
        Me.Check金物一覧表.Location = New System.Drawing.Point(30, 358)
        Me.Check金物一覧表.Name = "Check金物一覧表"
        Me.Check金物一覧表.Size = New System.Drawing.Size(110, 16)
        Me.Check金物一覧表.TabIndex = 29
        Me.Check金物一覧表.Tag = "2"
        Me.Check金物一覧表.Text = "金物一覧表印刷"
        Me.Check金物一覧表.UseVisualStyleBackColor = False
        '
        'Text軸組斜め軸
        '
        Me.Text軸組斜め軸.Location = New System.Drawing.Point(233, 315)
        Me.Text軸組斜め軸.Name = "Text軸組斜め軸"
        Me.Text軸組斜め軸.Size = New System.Drawing.Size(20, 19)
        Me.Text軸組斜め軸.TabIndex = 26
        '
        'Text軸組Ｙ方向Ｘ名
        '
        Me.Text軸組Ｙ方向Ｘ名.Location = New System.Drawing.Point(233, 293)
        Me.Text軸組Ｙ方向Ｘ名.Name = "Text軸組Ｙ方向Ｘ名"
        Me.Text軸組Ｙ方向Ｘ名.Size = New System.Drawing.Size(20, 19)
        Me.Text軸組Ｙ方向Ｘ名.TabIndex = 25
        '
        'Text軸組Ｘ方向Ｙ名
        '
        Me.Text軸組Ｘ方向Ｙ名.Location = New System.Drawing.Point(233, 271)
        Me.Text軸組Ｘ方向Ｙ名.Name = "Text軸組Ｘ方向Ｙ名"
        Me.Text軸組Ｘ方向Ｙ名.Size = New System.Drawing.Size(20, 19)
        Me.Text軸組Ｘ方向Ｙ名.TabIndex = 20
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Location = New System.Drawing.Point(218, 318)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 12)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "斜"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Location = New System.Drawing.Point(218, 296)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 12)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "Ｘ"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Location = New System.Drawing.Point(252, 318)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 12)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "通"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Location = New System.Drawing.Point(252, 296)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "通"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Location = New System.Drawing.Point(252, 274)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 12)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "通"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Location = New System.Drawing.Point(218, 274)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 12)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Ｙ"
        '
        'Check壁率比
        '
        Me.Check壁率比.BackColor = System.Drawing.SystemColors.Control
        Me.Check壁率比.Location = New System.Drawing.Point(30, 251)
        Me.Check壁率比.Name = "Check壁率比"
        Me.Check壁率比.Size = New System.Drawing.Size(189, 16)
        Me.Check壁率比.TabIndex = 19
        Me.Check壁率比.Tag = "0"
        Me.Check壁率比.Text = "建告1352号 壁率比計算書"
        Me.Check壁率比.UseVisualStyleBackColor = False
        '
        'Check偏心率
        '
        Me.Check偏心率.BackColor = System.Drawing.SystemColors.Control
        Me.Check偏心率.Location = New System.Drawing.Point(30, 232)
        Me.Check偏心率.Name = "Check偏心率"
        Me.Check偏心率.Size = New System.Drawing.Size(189, 16)
        Me.Check偏心率.TabIndex = 18
        Me.Check偏心率.Tag = "1"
        Me.Check偏心率.Text = "施行令82条の6 偏心率計算書"
        Me.Check偏心率.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox4.Controls.Add(Me.Radio原点右下)
        Me.GroupBox4.Controls.Add(Me.Radio原点左下)
        Me.GroupBox4.Controls.Add(Me.Radio原点右上)
        Me.GroupBox4.Controls.Add(Me.Radio原点左上)
        Me.GroupBox4.Controls.Add(Me.Radio原点ＤＦ)
        Me.GroupBox4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(30, 135)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(145, 46)
        Me.GroupBox4.TabIndex = 17
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "基点"
        '
        'Radio原点右下
        '
        Me.Radio原点右下.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio原点右下.BackColor = System.Drawing.SystemColors.Control
        Me.Radio原点右下.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio原点右下.Location = New System.Drawing.Point(100, 26)
        Me.Radio原点右下.Name = "Radio原点右下"
        Me.Radio原点右下.Size = New System.Drawing.Size(39, 18)
        Me.Radio原点右下.TabIndex = 12
        Me.Radio原点右下.TabStop = True
        Me.Radio原点右下.Tag = "4"
        Me.Radio原点右下.Text = "右下"
        Me.Radio原点右下.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio原点右下.UseVisualStyleBackColor = False
        '
        'Radio原点左下
        '
        Me.Radio原点左下.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio原点左下.BackColor = System.Drawing.SystemColors.Control
        Me.Radio原点左下.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio原点左下.Location = New System.Drawing.Point(55, 26)
        Me.Radio原点左下.Name = "Radio原点左下"
        Me.Radio原点左下.Size = New System.Drawing.Size(39, 18)
        Me.Radio原点左下.TabIndex = 11
        Me.Radio原点左下.TabStop = True
        Me.Radio原点左下.Tag = "1"
        Me.Radio原点左下.Text = "左下"
        Me.Radio原点左下.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio原点左下.UseVisualStyleBackColor = False
        '
        'Radio原点右上
        '
        Me.Radio原点右上.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio原点右上.BackColor = System.Drawing.SystemColors.Control
        Me.Radio原点右上.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio原点右上.Location = New System.Drawing.Point(100, 8)
        Me.Radio原点右上.Name = "Radio原点右上"
        Me.Radio原点右上.Size = New System.Drawing.Size(39, 18)
        Me.Radio原点右上.TabIndex = 10
        Me.Radio原点右上.TabStop = True
        Me.Radio原点右上.Tag = "3"
        Me.Radio原点右上.Text = "右上"
        Me.Radio原点右上.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio原点右上.UseVisualStyleBackColor = False
        '
        'Radio原点左上
        '
        Me.Radio原点左上.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio原点左上.BackColor = System.Drawing.SystemColors.Control
        Me.Radio原点左上.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio原点左上.Location = New System.Drawing.Point(55, 8)
        Me.Radio原点左上.Name = "Radio原点左上"
        Me.Radio原点左上.Size = New System.Drawing.Size(39, 18)
        Me.Radio原点左上.TabIndex = 9
        Me.Radio原点左上.TabStop = True
        Me.Radio原点左上.Tag = "2"
        Me.Radio原点左上.Text = "左上"
        Me.Radio原点左上.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio原点左上.UseVisualStyleBackColor = False
        '
        'Radio原点ＤＦ
        '
        Me.Radio原点ＤＦ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio原点ＤＦ.BackColor = System.Drawing.SystemColors.Control
        Me.Radio原点ＤＦ.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio原点ＤＦ.Location = New System.Drawing.Point(10, 18)
        Me.Radio原点ＤＦ.Name = "Radio原点ＤＦ"
        Me.Radio原点ＤＦ.Size = New System.Drawing.Size(39, 18)
        Me.Radio原点ＤＦ.TabIndex = 8
        Me.Radio原点ＤＦ.TabStop = True
        Me.Radio原点ＤＦ.Tag = "0"
        Me.Radio原点ＤＦ.Text = "ＤＦ"
        Me.Radio原点ＤＦ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio原点ＤＦ.UseVisualStyleBackColor = False
        '
        'Check壁直下率
        '
        Me.Check壁直下率.BackColor = System.Drawing.SystemColors.Control
        Me.Check壁直下率.Location = New System.Drawing.Point(187, 162)
        Me.Check壁直下率.Name = "Check壁直下率"
        Me.Check壁直下率.Size = New System.Drawing.Size(72, 16)
        Me.Check壁直下率.TabIndex = 16
        Me.Check壁直下率.Tag = "2"
        Me.Check壁直下率.Text = "壁直下率"
        Me.Check壁直下率.UseVisualStyleBackColor = False
        '
        'Check隅角部
        '
        Me.Check隅角部.BackColor = System.Drawing.SystemColors.Control
        Me.Check隅角部.Location = New System.Drawing.Point(187, 143)
        Me.Check隅角部.Name = "Check隅角部"
        Me.Check隅角部.Size = New System.Drawing.Size(63, 16)
        Me.Check隅角部.TabIndex = 15
        Me.Check隅角部.Tag = "1"
        Me.Check隅角部.Text = "隅角部"
        Me.Check隅角部.UseVisualStyleBackColor = False
        '
        'Check筋かい表示
        '
        Me.Check筋かい表示.BackColor = System.Drawing.SystemColors.Control
        Me.Check筋かい表示.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check筋かい表示.Location = New System.Drawing.Point(167, 116)
        Me.Check筋かい表示.Name = "Check筋かい表示"
        Me.Check筋かい表示.Size = New System.Drawing.Size(92, 16)
        Me.Check筋かい表示.TabIndex = 14
        Me.Check筋かい表示.Tag = "0"
        Me.Check筋かい表示.Text = "筋かい△表示"
        Me.Check筋かい表示.UseVisualStyleBackColor = False
        '
        'Check14床面積
        '
        Me.Check14床面積.BackColor = System.Drawing.SystemColors.Control
        Me.Check14床面積.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check14床面積.Location = New System.Drawing.Point(30, 116)
        Me.Check14床面積.Name = "Check14床面積"
        Me.Check14床面積.Size = New System.Drawing.Size(136, 16)
        Me.Check14床面積.TabIndex = 13
        Me.Check14床面積.Text = "1/4床面積の範囲印刷"
        Me.Check14床面積.UseVisualStyleBackColor = False
        '
        'Check特殊壁仕様一覧
        '
        Me.Check特殊壁仕様一覧.BackColor = System.Drawing.SystemColors.Control
        Me.Check特殊壁仕様一覧.Location = New System.Drawing.Point(151, 75)
        Me.Check特殊壁仕様一覧.Name = "Check特殊壁仕様一覧"
        Me.Check特殊壁仕様一覧.Size = New System.Drawing.Size(108, 16)
        Me.Check特殊壁仕様一覧.TabIndex = 12
        Me.Check特殊壁仕様一覧.Text = "特殊壁仕様一覧"
        Me.Check特殊壁仕様一覧.UseVisualStyleBackColor = False
        '
        'Check耐力壁仕様一覧
        '
        Me.Check耐力壁仕様一覧.BackColor = System.Drawing.SystemColors.Control
        Me.Check耐力壁仕様一覧.Location = New System.Drawing.Point(151, 56)
        Me.Check耐力壁仕様一覧.Name = "Check耐力壁仕様一覧"
        Me.Check耐力壁仕様一覧.Size = New System.Drawing.Size(108, 16)
        Me.Check耐力壁仕様一覧.TabIndex = 11
        Me.Check耐力壁仕様一覧.Text = "耐力壁仕様一覧"
        Me.Check耐力壁仕様一覧.UseVisualStyleBackColor = False
        '
        'Check床面積内訳
        '
        Me.Check床面積内訳.BackColor = System.Drawing.SystemColors.Control
        Me.Check床面積内訳.Location = New System.Drawing.Point(30, 56)
        Me.Check床面積内訳.Name = "Check床面積内訳"
        Me.Check床面積内訳.Size = New System.Drawing.Size(85, 16)
        Me.Check床面積内訳.TabIndex = 10
        Me.Check床面積内訳.Text = "床面積内訳"
        Me.Check床面積内訳.UseVisualStyleBackColor = False
        '
        'Check補足説明
        '
        Me.Check補足説明.BackColor = System.Drawing.Color.White
        Me.Check補足説明.Location = New System.Drawing.Point(14, 443)
        Me.Check補足説明.Name = "Check補足説明"
        Me.Check補足説明.Size = New System.Drawing.Size(245, 16)
        Me.Check補足説明.TabIndex = 9
        Me.Check補足説明.Text = "接合部の仕様 Ｎ値算定補足説明"
        Me.Check補足説明.UseVisualStyleBackColor = False
        '
        'CheckＮ値一覧
        '
        Me.CheckＮ値一覧.BackColor = System.Drawing.Color.White
        Me.CheckＮ値一覧.Location = New System.Drawing.Point(14, 339)
        Me.CheckＮ値一覧.Name = "CheckＮ値一覧"
        Me.CheckＮ値一覧.Size = New System.Drawing.Size(245, 16)
        Me.CheckＮ値一覧.TabIndex = 8
        Me.CheckＮ値一覧.Text = "建告1460号 表三符号・柱Ｎ値一覧"
        Me.CheckＮ値一覧.UseVisualStyleBackColor = False
        '
        'Check軸組斜め方向
        '
        Me.Check軸組斜め方向.BackColor = System.Drawing.Color.White
        Me.Check軸組斜め方向.Location = New System.Drawing.Point(14, 317)
        Me.Check軸組斜め方向.Name = "Check軸組斜め方向"
        Me.Check軸組斜め方向.Size = New System.Drawing.Size(204, 16)
        Me.Check軸組斜め方向.TabIndex = 7
        Me.Check軸組斜め方向.Text = "建告1460号 柱Ｎ値計算書 斜め軸"
        Me.Check軸組斜め方向.UseVisualStyleBackColor = False
        '
        'Check軸組Ｙ方向
        '
        Me.Check軸組Ｙ方向.BackColor = System.Drawing.Color.White
        Me.Check軸組Ｙ方向.Location = New System.Drawing.Point(14, 295)
        Me.Check軸組Ｙ方向.Name = "Check軸組Ｙ方向"
        Me.Check軸組Ｙ方向.Size = New System.Drawing.Size(204, 16)
        Me.Check軸組Ｙ方向.TabIndex = 6
        Me.Check軸組Ｙ方向.Text = "建告1460号 柱Ｎ値計算書 Ｙ方向"
        Me.Check軸組Ｙ方向.UseVisualStyleBackColor = False
        '
        'Check軸組Ｘ方向
        '
        Me.Check軸組Ｘ方向.BackColor = System.Drawing.Color.White
        Me.Check軸組Ｘ方向.Location = New System.Drawing.Point(14, 273)
        Me.Check軸組Ｘ方向.Name = "Check軸組Ｘ方向"
        Me.Check軸組Ｘ方向.Size = New System.Drawing.Size(204, 16)
        Me.Check軸組Ｘ方向.TabIndex = 5
        Me.Check軸組Ｘ方向.Text = "建告1460号 柱Ｎ値計算書 Ｘ方向"
        Me.Check軸組Ｘ方向.UseVisualStyleBackColor = False
        '
        'Check壁量計算
        '
        Me.Check壁量計算.BackColor = System.Drawing.Color.White
        Me.Check壁量計算.Location = New System.Drawing.Point(14, 213)
        Me.Check壁量計算.Name = "Check壁量計算"
        Me.Check壁量計算.Size = New System.Drawing.Size(245, 16)
        Me.Check壁量計算.TabIndex = 4
        Me.Check壁量計算.Text = "壁　量　計　算　書"
        Me.Check壁量計算.UseVisualStyleBackColor = False
        '
        'Check立面図
        '
        Me.Check立面図.BackColor = System.Drawing.Color.White
        Me.Check立面図.Location = New System.Drawing.Point(14, 191)
        Me.Check立面図.Name = "Check立面図"
        Me.Check立面図.Size = New System.Drawing.Size(245, 16)
        Me.Check立面図.TabIndex = 3
        Me.Check立面図.Text = "立　面　図"
        Me.Check立面図.UseVisualStyleBackColor = False
        '
        'Check平面図
        '
        Me.Check平面図.BackColor = System.Drawing.Color.White
        Me.Check平面図.Location = New System.Drawing.Point(14, 97)
        Me.Check平面図.Name = "Check平面図"
        Me.Check平面図.Size = New System.Drawing.Size(245, 16)
        Me.Check平面図.TabIndex = 2
        Me.Check平面図.Text = "耐力壁配置平面図"
        Me.Check平面図.UseVisualStyleBackColor = False
        '
        'Check設計概要
        '
        Me.Check設計概要.BackColor = System.Drawing.Color.White
        Me.Check設計概要.Location = New System.Drawing.Point(14, 37)
        Me.Check設計概要.Name = "Check設計概要"
        Me.Check設計概要.Size = New System.Drawing.Size(245, 16)
        Me.Check設計概要.TabIndex = 1
        Me.Check設計概要.Text = "設　計　概　要"
        Me.Check設計概要.UseVisualStyleBackColor = False
        '
        'Check表紙
        '
        Me.Check表紙.BackColor = System.Drawing.Color.White
        Me.Check表紙.Location = New System.Drawing.Point(14, 15)
        Me.Check表紙.Name = "Check表紙"
        Me.Check表紙.Size = New System.Drawing.Size(245, 16)
        Me.Check表紙.TabIndex = 0
        Me.Check表紙.Text = "表　紙"
        Me.Check表紙.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.Check性能胴差通し柱)
        Me.GroupBox2.Controls.Add(Me.Check性能室名表示)
        Me.GroupBox2.Controls.Add(Me.Check性能階高表示)
        Me.GroupBox2.Controls.Add(Me.Check性能床倍率)
        Me.GroupBox2.Controls.Add(Me.Check性能火打構面)
        Me.GroupBox2.Controls.Add(Me.Check性能耐力壁線)
        Me.GroupBox2.Controls.Add(Me.Check性能水平構面仕様)
        Me.GroupBox2.Controls.Add(Me.Check性能壁量計算)
        Me.GroupBox2.Controls.Add(Me.Check性能壁仕様)
        Me.GroupBox2.Controls.Add(Me.Check性能床区画)
        Me.GroupBox2.Controls.Add(Me.Check性能水平構面)
        Me.GroupBox2.Controls.Add(Me.Check性能平面図)
        Me.GroupBox2.Controls.Add(Me.Check性能概要)
        Me.GroupBox2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(285, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(273, 261)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "性能表示"
        '
        'Check性能胴差通し柱
        '
        Me.Check性能胴差通し柱.BackColor = System.Drawing.Color.White
        Me.Check性能胴差通し柱.Location = New System.Drawing.Point(14, 213)
        Me.Check性能胴差通し柱.Name = "Check性能胴差通し柱"
        Me.Check性能胴差通し柱.Size = New System.Drawing.Size(245, 16)
        Me.Check性能胴差通し柱.TabIndex = 17
        Me.Check性能胴差通し柱.Tag = "10"
        Me.Check性能胴差通し柱.Text = "胴差と通し柱の接合部"
        Me.Check性能胴差通し柱.UseVisualStyleBackColor = False
        '
        'Check性能室名表示
        '
        Me.Check性能室名表示.BackColor = System.Drawing.SystemColors.Control
        Me.Check性能室名表示.Location = New System.Drawing.Point(190, 37)
        Me.Check性能室名表示.Name = "Check性能室名表示"
        Me.Check性能室名表示.Size = New System.Drawing.Size(78, 16)
        Me.Check性能室名表示.TabIndex = 16
        Me.Check性能室名表示.Tag = "6"
        Me.Check性能室名表示.Text = "室名表示"
        Me.Check性能室名表示.UseVisualStyleBackColor = False
        '
        'Check性能階高表示
        '
        Me.Check性能階高表示.BackColor = System.Drawing.SystemColors.Control
        Me.Check性能階高表示.Location = New System.Drawing.Point(190, 15)
        Me.Check性能階高表示.Name = "Check性能階高表示"
        Me.Check性能階高表示.Size = New System.Drawing.Size(72, 16)
        Me.Check性能階高表示.TabIndex = 15
        Me.Check性能階高表示.Tag = "5"
        Me.Check性能階高表示.Text = "階高表示"
        Me.Check性能階高表示.UseVisualStyleBackColor = False
        '
        'Check性能床倍率
        '
        Me.Check性能床倍率.BackColor = System.Drawing.Color.White
        Me.Check性能床倍率.Location = New System.Drawing.Point(14, 235)
        Me.Check性能床倍率.Name = "Check性能床倍率"
        Me.Check性能床倍率.Size = New System.Drawing.Size(245, 16)
        Me.Check性能床倍率.TabIndex = 14
        Me.Check性能床倍率.Tag = "9"
        Me.Check性能床倍率.Text = "床倍率及び床梁小屋梁接合部の計算"
        Me.Check性能床倍率.UseVisualStyleBackColor = False
        '
        'Check性能火打構面
        '
        Me.Check性能火打構面.BackColor = System.Drawing.Color.White
        Me.Check性能火打構面.Location = New System.Drawing.Point(14, 191)
        Me.Check性能火打構面.Name = "Check性能火打構面"
        Me.Check性能火打構面.Size = New System.Drawing.Size(245, 16)
        Me.Check性能火打構面.TabIndex = 13
        Me.Check性能火打構面.Tag = "8"
        Me.Check性能火打構面.Text = "火打構面の計算"
        Me.Check性能火打構面.UseVisualStyleBackColor = False
        '
        'Check性能耐力壁線
        '
        Me.Check性能耐力壁線.BackColor = System.Drawing.Color.White
        Me.Check性能耐力壁線.Location = New System.Drawing.Point(14, 169)
        Me.Check性能耐力壁線.Name = "Check性能耐力壁線"
        Me.Check性能耐力壁線.Size = New System.Drawing.Size(245, 16)
        Me.Check性能耐力壁線.TabIndex = 12
        Me.Check性能耐力壁線.Tag = "7"
        Me.Check性能耐力壁線.Text = "耐力壁線の計算"
        Me.Check性能耐力壁線.UseVisualStyleBackColor = False
        '
        'Check性能水平構面仕様
        '
        Me.Check性能水平構面仕様.BackColor = System.Drawing.Color.White
        Me.Check性能水平構面仕様.Location = New System.Drawing.Point(14, 147)
        Me.Check性能水平構面仕様.Name = "Check性能水平構面仕様"
        Me.Check性能水平構面仕様.Size = New System.Drawing.Size(245, 16)
        Me.Check性能水平構面仕様.TabIndex = 11
        Me.Check性能水平構面仕様.Tag = "6"
        Me.Check性能水平構面仕様.Text = "水平構面の仕様"
        Me.Check性能水平構面仕様.UseVisualStyleBackColor = False
        '
        'Check性能壁量計算
        '
        Me.Check性能壁量計算.BackColor = System.Drawing.Color.White
        Me.Check性能壁量計算.Location = New System.Drawing.Point(14, 125)
        Me.Check性能壁量計算.Name = "Check性能壁量計算"
        Me.Check性能壁量計算.Size = New System.Drawing.Size(245, 16)
        Me.Check性能壁量計算.TabIndex = 10
        Me.Check性能壁量計算.Tag = "5"
        Me.Check性能壁量計算.Text = "性能表示壁量計算"
        Me.Check性能壁量計算.UseVisualStyleBackColor = False
        '
        'Check性能壁仕様
        '
        Me.Check性能壁仕様.BackColor = System.Drawing.Color.White
        Me.Check性能壁仕様.Location = New System.Drawing.Point(14, 103)
        Me.Check性能壁仕様.Name = "Check性能壁仕様"
        Me.Check性能壁仕様.Size = New System.Drawing.Size(245, 16)
        Me.Check性能壁仕様.TabIndex = 9
        Me.Check性能壁仕様.Tag = "4"
        Me.Check性能壁仕様.Text = "準耐力壁等の仕様"
        Me.Check性能壁仕様.UseVisualStyleBackColor = False
        '
        'Check性能床区画
        '
        Me.Check性能床区画.BackColor = System.Drawing.Color.White
        Me.Check性能床区画.Location = New System.Drawing.Point(14, 81)
        Me.Check性能床区画.Name = "Check性能床区画"
        Me.Check性能床区画.Size = New System.Drawing.Size(245, 16)
        Me.Check性能床区画.TabIndex = 8
        Me.Check性能床区画.Tag = "3"
        Me.Check性能床区画.Text = "床区画平面図"
        Me.Check性能床区画.UseVisualStyleBackColor = False
        '
        'Check性能水平構面
        '
        Me.Check性能水平構面.BackColor = System.Drawing.Color.White
        Me.Check性能水平構面.Location = New System.Drawing.Point(14, 59)
        Me.Check性能水平構面.Name = "Check性能水平構面"
        Me.Check性能水平構面.Size = New System.Drawing.Size(245, 16)
        Me.Check性能水平構面.TabIndex = 7
        Me.Check性能水平構面.Tag = "2"
        Me.Check性能水平構面.Text = "水平構面平面図"
        Me.Check性能水平構面.UseVisualStyleBackColor = False
        '
        'Check性能平面図
        '
        Me.Check性能平面図.BackColor = System.Drawing.Color.White
        Me.Check性能平面図.Location = New System.Drawing.Point(14, 37)
        Me.Check性能平面図.Name = "Check性能平面図"
        Me.Check性能平面図.Size = New System.Drawing.Size(168, 16)
        Me.Check性能平面図.TabIndex = 6
        Me.Check性能平面図.Tag = "1"
        Me.Check性能平面図.Text = "準耐力壁等配置平面図"
        Me.Check性能平面図.UseVisualStyleBackColor = False
        '
        'Check性能概要
        '
        Me.Check性能概要.BackColor = System.Drawing.Color.White
        Me.Check性能概要.Location = New System.Drawing.Point(14, 15)
        Me.Check性能概要.Name = "Check性能概要"
        Me.Check性能概要.Size = New System.Drawing.Size(168, 16)
        Me.Check性能概要.TabIndex = 5
        Me.Check性能概要.Tag = "0"
        Me.Check性能概要.Text = "性能表示の概要"
        Me.Check性能概要.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox3.Controls.Add(Me.Checkズレ修正)
        Me.GroupBox3.Controls.Add(Me.Combo給紙)
        Me.GroupBox3.Controls.Add(Me.GroupBox6)
        Me.GroupBox3.Controls.Add(Me.Text印刷開始番号)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Text印刷部数)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label印刷方法)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Check建築士名印刷)
        Me.GroupBox3.Controls.Add(Me.Checkページ印刷)
        Me.GroupBox3.Controls.Add(Me.Check頁印刷中央下)
        Me.GroupBox3.Controls.Add(Me.Check平面図Ａ３)
        Me.GroupBox3.Controls.Add(Me.Check床倍率印刷)
        Me.GroupBox3.Controls.Add(Me.Check縮小印刷)
        Me.GroupBox3.Controls.Add(Me.Check目次印刷)
        Me.GroupBox3.Controls.Add(Me.Checkグリッド印刷)
        Me.GroupBox3.Controls.Add(Me.Checkカラー印刷)
        Me.GroupBox3.Controls.Add(Me.Check日付印刷)
        Me.GroupBox3.Controls.Add(Me.Check給紙方法)
        Me.GroupBox3.Controls.Add(Me.Comboプリンター)
        Me.GroupBox3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(285, 271)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(273, 200)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "プリンター"
        '
        'Checkズレ修正
        '
        Me.Checkズレ修正.AutoSize = True
        Me.Checkズレ修正.BackColor = System.Drawing.SystemColors.Control
        Me.Checkズレ修正.Location = New System.Drawing.Point(196, 43)
        Me.Checkズレ修正.Name = "Checkズレ修正"
        Me.Checkズレ修正.Size = New System.Drawing.Size(72, 16)
        Me.Checkズレ修正.TabIndex = 52
        Me.Checkズレ修正.Text = "ズレ修正"
        Me.ToolTip1.SetToolTip(Me.Checkズレ修正, "平面図・軸組図で、印刷位置がズレて" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "表示される場合、チェックを入れる")
        Me.Checkズレ修正.UseVisualStyleBackColor = False
        '
        'Combo給紙
        '
        Me.Combo給紙.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo給紙.FormattingEnabled = True
        Me.Combo給紙.Location = New System.Drawing.Point(80, 40)
        Me.Combo給紙.Name = "Combo給紙"
        Me.Combo給紙.Size = New System.Drawing.Size(110, 20)
        Me.Combo給紙.TabIndex = 1
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox6.Controls.Add(Me.Radio全頁印刷無)
        Me.GroupBox6.Controls.Add(Me.Radio全頁印刷有)
        Me.GroupBox6.ForeColor = System.Drawing.Color.Black
        Me.GroupBox6.Location = New System.Drawing.Point(196, 155)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(71, 40)
        Me.GroupBox6.TabIndex = 51
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "全頁印刷"
        '
        'Radio全頁印刷無
        '
        Me.Radio全頁印刷無.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio全頁印刷無.AutoSize = True
        Me.Radio全頁印刷無.BackColor = System.Drawing.SystemColors.Control
        Me.Radio全頁印刷無.Location = New System.Drawing.Point(36, 14)
        Me.Radio全頁印刷無.Name = "Radio全頁印刷無"
        Me.Radio全頁印刷無.Size = New System.Drawing.Size(27, 22)
        Me.Radio全頁印刷無.TabIndex = 13
        Me.Radio全頁印刷無.TabStop = True
        Me.Radio全頁印刷無.Tag = "1"
        Me.Radio全頁印刷無.Text = "×"
        Me.Radio全頁印刷無.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio全頁印刷無.UseVisualStyleBackColor = False
        '
        'Radio全頁印刷有
        '
        Me.Radio全頁印刷有.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio全頁印刷有.AutoSize = True
        Me.Radio全頁印刷有.BackColor = System.Drawing.SystemColors.Control
        Me.Radio全頁印刷有.Location = New System.Drawing.Point(8, 14)
        Me.Radio全頁印刷有.Name = "Radio全頁印刷有"
        Me.Radio全頁印刷有.Size = New System.Drawing.Size(27, 22)
        Me.Radio全頁印刷有.TabIndex = 12
        Me.Radio全頁印刷有.TabStop = True
        Me.Radio全頁印刷有.Tag = "0"
        Me.Radio全頁印刷有.Text = "○"
        Me.Radio全頁印刷有.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio全頁印刷有.UseVisualStyleBackColor = False
        '
        'Text印刷開始番号
        '
        Me.Text印刷開始番号.BackColor = System.Drawing.SystemColors.Window
        Me.Text印刷開始番号.Location = New System.Drawing.Point(157, 152)
        Me.Text印刷開始番号.Name = "Text印刷開始番号"
        Me.Text印刷開始番号.Size = New System.Drawing.Size(33, 19)
        Me.Text印刷開始番号.TabIndex = 50
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Location = New System.Drawing.Point(93, 155)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 12)
        Me.Label11.TabIndex = 49
        Me.Label11.Text = "開始頁番号"
        '
        'Text印刷部数
        '
        Me.Text印刷部数.Location = New System.Drawing.Point(215, 67)
        Me.Text印刷部数.Name = "Text印刷部数"
        Me.Text印刷部数.Size = New System.Drawing.Size(33, 19)
        Me.Text印刷部数.TabIndex = 48
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Location = New System.Drawing.Point(249, 70)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(17, 12)
        Me.Label10.TabIndex = 47
        Me.Label10.Text = "部"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Location = New System.Drawing.Point(186, 70)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 12)
        Me.Label9.TabIndex = 46
        Me.Label9.Text = "部数"
        '
        'Label印刷方法
        '
        Me.Label印刷方法.BackColor = System.Drawing.Color.White
        Me.Label印刷方法.Location = New System.Drawing.Point(12, 79)
        Me.Label印刷方法.Name = "Label印刷方法"
        Me.Label印刷方法.Size = New System.Drawing.Size(170, 13)
        Me.Label印刷方法.TabIndex = 45
        Me.Label印刷方法.Text = "床倍率のみ A4 横方向で印刷"
        Me.Label印刷方法.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(12, 66)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(170, 13)
        Me.Label7.TabIndex = 44
        Me.Label7.Text = "A4 縦方向で印刷"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Check建築士名印刷
        '
        Me.Check建築士名印刷.BackColor = System.Drawing.SystemColors.Control
        Me.Check建築士名印刷.Location = New System.Drawing.Point(10, 173)
        Me.Check建築士名印刷.Name = "Check建築士名印刷"
        Me.Check建築士名印刷.Size = New System.Drawing.Size(184, 16)
        Me.Check建築士名印刷.TabIndex = 43
        Me.Check建築士名印刷.Text = "頁毎に資格・建築士名を印刷"
        Me.Check建築士名印刷.UseVisualStyleBackColor = False
        '
        'Checkページ印刷
        '
        Me.Checkページ印刷.BackColor = System.Drawing.SystemColors.Control
        Me.Checkページ印刷.Location = New System.Drawing.Point(10, 154)
        Me.Checkページ印刷.Name = "Checkページ印刷"
        Me.Checkページ印刷.Size = New System.Drawing.Size(89, 16)
        Me.Checkページ印刷.TabIndex = 42
        Me.Checkページ印刷.Text = "ページ印刷"
        Me.Checkページ印刷.UseVisualStyleBackColor = False
        '
        'Check頁印刷中央下
        '
        Me.Check頁印刷中央下.BackColor = System.Drawing.SystemColors.Control
        Me.Check頁印刷中央下.Location = New System.Drawing.Point(168, 135)
        Me.Check頁印刷中央下.Name = "Check頁印刷中央下"
        Me.Check頁印刷中央下.Size = New System.Drawing.Size(100, 16)
        Me.Check頁印刷中央下.TabIndex = 41
        Me.Check頁印刷中央下.Text = "印刷位置中央"
        Me.Check頁印刷中央下.UseVisualStyleBackColor = False
        '
        'Check平面図Ａ３
        '
        Me.Check平面図Ａ３.BackColor = System.Drawing.SystemColors.Control
        Me.Check平面図Ａ３.Location = New System.Drawing.Point(10, 135)
        Me.Check平面図Ａ３.Name = "Check平面図Ａ３"
        Me.Check平面図Ａ３.Size = New System.Drawing.Size(148, 16)
        Me.Check平面図Ａ３.TabIndex = 40
        Me.Check平面図Ａ３.Text = "平面図関連をＡ３印刷"
        Me.Check平面図Ａ３.UseVisualStyleBackColor = False
        '
        'Check床倍率印刷
        '
        Me.Check床倍率印刷.BackColor = System.Drawing.SystemColors.Control
        Me.Check床倍率印刷.Location = New System.Drawing.Point(168, 116)
        Me.Check床倍率印刷.Name = "Check床倍率印刷"
        Me.Check床倍率印刷.Size = New System.Drawing.Size(95, 16)
        Me.Check床倍率印刷.TabIndex = 39
        Me.Check床倍率印刷.Text = "床倍率印刷"
        Me.Check床倍率印刷.UseVisualStyleBackColor = False
        '
        'Check縮小印刷
        '
        Me.Check縮小印刷.BackColor = System.Drawing.SystemColors.Control
        Me.Check縮小印刷.Location = New System.Drawing.Point(83, 116)
        Me.Check縮小印刷.Name = "Check縮小印刷"
        Me.Check縮小印刷.Size = New System.Drawing.Size(73, 16)
        Me.Check縮小印刷.TabIndex = 38
        Me.Check縮小印刷.Text = "縮小印刷"
        Me.Check縮小印刷.UseVisualStyleBackColor = False
        '
        'Check目次印刷
        '
        Me.Check目次印刷.BackColor = System.Drawing.SystemColors.Control
        Me.Check目次印刷.Location = New System.Drawing.Point(10, 116)
        Me.Check目次印刷.Name = "Check目次印刷"
        Me.Check目次印刷.Size = New System.Drawing.Size(73, 16)
        Me.Check目次印刷.TabIndex = 37
        Me.Check目次印刷.Text = "目次印刷"
        Me.Check目次印刷.UseVisualStyleBackColor = False
        '
        'Checkグリッド印刷
        '
        Me.Checkグリッド印刷.BackColor = System.Drawing.SystemColors.Control
        Me.Checkグリッド印刷.Location = New System.Drawing.Point(168, 97)
        Me.Checkグリッド印刷.Name = "Checkグリッド印刷"
        Me.Checkグリッド印刷.Size = New System.Drawing.Size(98, 16)
        Me.Checkグリッド印刷.TabIndex = 36
        Me.Checkグリッド印刷.Text = "グリッド印刷"
        Me.Checkグリッド印刷.UseVisualStyleBackColor = False
        '
        'Checkカラー印刷
        '
        Me.Checkカラー印刷.BackColor = System.Drawing.SystemColors.Control
        Me.Checkカラー印刷.Location = New System.Drawing.Point(83, 97)
        Me.Checkカラー印刷.Name = "Checkカラー印刷"
        Me.Checkカラー印刷.Size = New System.Drawing.Size(84, 16)
        Me.Checkカラー印刷.TabIndex = 35
        Me.Checkカラー印刷.Text = "カラー印刷"
        Me.Checkカラー印刷.UseVisualStyleBackColor = False
        '
        'Check日付印刷
        '
        Me.Check日付印刷.BackColor = System.Drawing.SystemColors.Control
        Me.Check日付印刷.Location = New System.Drawing.Point(10, 97)
        Me.Check日付印刷.Name = "Check日付印刷"
        Me.Check日付印刷.Size = New System.Drawing.Size(73, 16)
        Me.Check日付印刷.TabIndex = 34
        Me.Check日付印刷.Text = "日付印刷"
        Me.Check日付印刷.UseVisualStyleBackColor = False
        '
        'Check給紙方法
        '
        Me.Check給紙方法.BackColor = System.Drawing.SystemColors.Control
        Me.Check給紙方法.Location = New System.Drawing.Point(10, 43)
        Me.Check給紙方法.Name = "Check給紙方法"
        Me.Check給紙方法.Size = New System.Drawing.Size(73, 16)
        Me.Check給紙方法.TabIndex = 33
        Me.Check給紙方法.Text = "給紙方法"
        Me.Check給紙方法.UseVisualStyleBackColor = False
        '
        'Comboプリンター
        '
        Me.Comboプリンター.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comboプリンター.FormattingEnabled = True
        Me.Comboプリンター.Location = New System.Drawing.Point(10, 15)
        Me.Comboプリンター.Name = "Comboプリンター"
        Me.Comboプリンター.Size = New System.Drawing.Size(253, 20)
        Me.Comboプリンター.Sorted = True
        Me.Comboプリンター.TabIndex = 0
        '
        'Button印刷
        '
        Me.Button印刷.Enabled = False
        Me.Button印刷.Location = New System.Drawing.Point(425, 477)
        Me.Button印刷.Name = "Button印刷"
        Me.Button印刷.Size = New System.Drawing.Size(120, 34)
        Me.Button印刷.TabIndex = 3
        Me.Button印刷.Tag = "0"
        Me.Button印刷.Text = "印　刷"
        Me.Button印刷.UseVisualStyleBackColor = True
        '
        'Buttonキャンセル
        '
        Me.Buttonキャンセル.Location = New System.Drawing.Point(425, 514)
        Me.Buttonキャンセル.Name = "Buttonキャンセル"
        Me.Buttonキャンセル.Size = New System.Drawing.Size(120, 34)
        Me.Buttonキャンセル.TabIndex = 4
        Me.Buttonキャンセル.Tag = "10"
        Me.Buttonキャンセル.Text = "戻　る"
        Me.Buttonキャンセル.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 12
        Me.ListBox1.Location = New System.Drawing.Point(25, 533)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(105, 16)
        Me.ListBox1.Sorted = True
        Me.ListBox1.TabIndex = 5
        Me.ListBox1.Visible = False
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 12
        Me.ListBox2.Location = New System.Drawing.Point(25, 555)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(105, 16)
        Me.ListBox2.Sorted = True
        Me.ListBox2.TabIndex = 6
        Me.ListBox2.Visible = False
        '
        'ListBox3
        '
        Me.ListBox3.FormattingEnabled = True
        Me.ListBox3.ItemHeight = 12
        Me.ListBox3.Location = New System.Drawing.Point(136, 533)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(105, 16)
        Me.ListBox3.Sorted = True
        Me.ListBox3.TabIndex = 7
        Me.ListBox3.Visible = False
        '
        'プリンター列挙List
        '
        Me.プリンター列挙List.FormattingEnabled = True
        Me.プリンター列挙List.ItemHeight = 12
        Me.プリンター列挙List.Location = New System.Drawing.Point(279, 555)
        Me.プリンター列挙List.Name = "プリンター列挙List"
        Me.プリンター列挙List.Size = New System.Drawing.Size(105, 16)
        Me.プリンター列挙List.TabIndex = 8
        Me.プリンター列挙List.Visible = False
        '
        '給紙SUBList
        '
        Me.給紙SUBList.FormattingEnabled = True
        Me.給紙SUBList.ItemHeight = 12
        Me.給紙SUBList.Location = New System.Drawing.Point(281, 533)
        Me.給紙SUBList.Name = "給紙SUBList"
        Me.給紙SUBList.Size = New System.Drawing.Size(105, 16)
        Me.給紙SUBList.TabIndex = 9
        Me.給紙SUBList.Visible = False
        '
        '用紙選択List
        '
        Me.用紙選択List.FormattingEnabled = True
        Me.用紙選択List.ItemHeight = 12
        Me.用紙選択List.Location = New System.Drawing.Point(390, 555)
        Me.用紙選択List.Name = "用紙選択List"
        Me.用紙選択List.Size = New System.Drawing.Size(166, 16)
        Me.用紙選択List.TabIndex = 10
        Me.用紙選択List.Visible = False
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
        'Buttonプレビュー
        '
        Me.Buttonプレビュー.Location = New System.Drawing.Point(299, 477)
        Me.Buttonプレビュー.Name = "Buttonプレビュー"
        Me.Buttonプレビュー.Size = New System.Drawing.Size(114, 22)
        Me.Buttonプレビュー.TabIndex = 11
        Me.Buttonプレビュー.Tag = "1"
        Me.Buttonプレビュー.Text = "プレビュー(一般)"
        Me.Buttonプレビュー.UseVisualStyleBackColor = True
        '
        'Buttonプレビュー床
        '
        Me.Buttonプレビュー床.Location = New System.Drawing.Point(299, 502)
        Me.Buttonプレビュー床.Name = "Buttonプレビュー床"
        Me.Buttonプレビュー床.Size = New System.Drawing.Size(114, 22)
        Me.Buttonプレビュー床.TabIndex = 12
        Me.Buttonプレビュー床.Tag = "2"
        Me.Buttonプレビュー床.Text = "プレビュー(床倍率)"
        Me.Buttonプレビュー床.UseVisualStyleBackColor = True
        '
        'ButtonプレビューＡ３
        '
        Me.ButtonプレビューＡ３.Enabled = False
        Me.ButtonプレビューＡ３.Location = New System.Drawing.Point(299, 526)
        Me.ButtonプレビューＡ３.Name = "ButtonプレビューＡ３"
        Me.ButtonプレビューＡ３.Size = New System.Drawing.Size(114, 22)
        Me.ButtonプレビューＡ３.TabIndex = 13
        Me.ButtonプレビューＡ３.Tag = "3"
        Me.ButtonプレビューＡ３.Text = "プレビュー(Ａ３版)"
        Me.ButtonプレビューＡ３.UseVisualStyleBackColor = True
        '
        'ListBox4
        '
        Me.ListBox4.FormattingEnabled = True
        Me.ListBox4.ItemHeight = 12
        Me.ListBox4.Location = New System.Drawing.Point(136, 555)
        Me.ListBox4.Name = "ListBox4"
        Me.ListBox4.Size = New System.Drawing.Size(105, 16)
        Me.ListBox4.Sorted = True
        Me.ListBox4.TabIndex = 14
        Me.ListBox4.Visible = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Check直下率)
        Me.GroupBox7.Location = New System.Drawing.Point(6, 475)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(273, 48)
        Me.GroupBox7.TabIndex = 15
        Me.GroupBox7.TabStop = False
        '
        'Check直下率
        '
        Me.Check直下率.BackColor = System.Drawing.Color.White
        Me.Check直下率.Location = New System.Drawing.Point(14, 18)
        Me.Check直下率.Name = "Check直下率"
        Me.Check直下率.Size = New System.Drawing.Size(245, 16)
        Me.Check直下率.TabIndex = 10
        Me.Check直下率.Text = "直下率（直下壁・柱の有無）"
        Me.Check直下率.UseVisualStyleBackColor = False
        '
        'insatu
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(563, 565)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.ListBox4)
        Me.Controls.Add(Me.ButtonプレビューＡ３)
        Me.Controls.Add(Me.Buttonプレビュー床)
        Me.Controls.Add(Me.Buttonプレビュー)
        Me.Controls.Add(Me.用紙選択List)
        Me.Controls.Add(Me.給紙SUBList)
        Me.Controls.Add(Me.プリンター列挙List)
        Me.Controls.Add(Me.ListBox3)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Buttonキャンセル)
        Me.Controls.Add(Me.Button印刷)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "insatu"
        Me.Text = "　印刷"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
