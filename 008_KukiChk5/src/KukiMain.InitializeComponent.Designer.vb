Partial Class KukiMain
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(KukiMain))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Text設計事務所名２ = New System.Windows.Forms.TextBox
        Me.Text設計住所２ = New System.Windows.Forms.TextBox
        Me.Button設計者選択 = New System.Windows.Forms.Button
        Me.Text設計電話番号 = New System.Windows.Forms.TextBox
        Me.Text設計氏名 = New System.Windows.Forms.TextBox
        Me.Text設計事務所名１ = New System.Windows.Forms.TextBox
        Me.Text設計事務所登録 = New System.Windows.Forms.TextBox
        Me.Text設計住所１ = New System.Windows.Forms.TextBox
        Me.Text設計資格 = New System.Windows.Forms.TextBox
        Me.Text設計郵便番号 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Text提出年月日 = New System.Windows.Forms.TextBox
        Me.Text工事場所 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Text工事名称 = New System.Windows.Forms.TextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Group部屋毎面積 = New System.Windows.Forms.GroupBox
        Me.Check内装材ハ = New System.Windows.Forms.CheckBox
        Me.Check内装材ロ = New System.Windows.Forms.CheckBox
        Me.Check内装材イ = New System.Windows.Forms.CheckBox
        Me.Group特定木質建材 = New System.Windows.Forms.GroupBox
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.Radio単板３ = New System.Windows.Forms.RadioButton
        Me.Radio単板２ = New System.Windows.Forms.RadioButton
        Me.Radio単板１ = New System.Windows.Forms.RadioButton
        Me.Check単板使用 = New System.Windows.Forms.CheckBox
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.Radio集成材３ = New System.Windows.Forms.RadioButton
        Me.Radio集成材２ = New System.Windows.Forms.RadioButton
        Me.Radio集成材１ = New System.Windows.Forms.RadioButton
        Me.Check集成材使用 = New System.Windows.Forms.CheckBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Radioフローリング３ = New System.Windows.Forms.RadioButton
        Me.Radioフローリング２ = New System.Windows.Forms.RadioButton
        Me.Radioフローリング１ = New System.Windows.Forms.RadioButton
        Me.Checkフローリング使用 = New System.Windows.Forms.CheckBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Radio構造用３ = New System.Windows.Forms.RadioButton
        Me.Radio構造用２ = New System.Windows.Forms.RadioButton
        Me.Radio構造用１ = New System.Windows.Forms.RadioButton
        Me.Check構造用パネル使用 = New System.Windows.Forms.CheckBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Radio合板３ = New System.Windows.Forms.RadioButton
        Me.Radio合板２ = New System.Windows.Forms.RadioButton
        Me.Radio合板１ = New System.Windows.Forms.RadioButton
        Me.Check合板使用 = New System.Windows.Forms.CheckBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.RadioＭＤＦ３ = New System.Windows.Forms.RadioButton
        Me.RadioＭＤＦ２ = New System.Windows.Forms.RadioButton
        Me.RadioＭＤＦ１ = New System.Windows.Forms.RadioButton
        Me.CheckＭＤＦ使用 = New System.Windows.Forms.CheckBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Radioパーティクル３ = New System.Windows.Forms.RadioButton
        Me.Radioパーティクル２ = New System.Windows.Forms.RadioButton
        Me.Radioパーティクル１ = New System.Windows.Forms.RadioButton
        Me.Checkパーティクル使用 = New System.Windows.Forms.CheckBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Text気密住宅床面積 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Radio気密住宅 = New System.Windows.Forms.RadioButton
        Me.Radio気密住宅以外 = New System.Windows.Forms.RadioButton
        Me.Group気密住宅 = New System.Windows.Forms.GroupBox
        Me.Group気密住機械 = New System.Windows.Forms.GroupBox
        Me.Button気密住機械排気計算 = New System.Windows.Forms.Button
        Me.Button自然給排気開口面積計算 = New System.Windows.Forms.Button
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label気密住機械排気換気量 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label気密住機械排気住宅気積 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Text気密住機械排気天井高 = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label自然給排気開口面積 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Radio気密住機械ダクト = New System.Windows.Forms.RadioButton
        Me.Radio気密住機械排気 = New System.Windows.Forms.RadioButton
        Me.Group気密住機械排気隙間 = New System.Windows.Forms.GroupBox
        Me.Radio気密住機械排気隙間２ = New System.Windows.Forms.RadioButton
        Me.Radio気密住機械排気隙間１ = New System.Windows.Forms.RadioButton
        Me.Radio気密住機械給機 = New System.Windows.Forms.RadioButton
        Me.Radio気密住その他 = New System.Windows.Forms.RadioButton
        Me.Radio気密住機械 = New System.Windows.Forms.RadioButton
        Me.Group気密住自然 = New System.Windows.Forms.GroupBox
        Me.Button気密住自然隙間計算 = New System.Windows.Forms.Button
        Me.Label16 = New System.Windows.Forms.Label
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.Radio気密住自然隙間２ = New System.Windows.Forms.RadioButton
        Me.Radio気密住自然隙間１ = New System.Windows.Forms.RadioButton
        Me.Label気密住自然隙間面積 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.Radio気密住自然地域２ = New System.Windows.Forms.RadioButton
        Me.Radio気密住自然地域１ = New System.Windows.Forms.RadioButton
        Me.Radio気密住自然 = New System.Windows.Forms.RadioButton
        Me.Group気密住宅以外 = New System.Windows.Forms.GroupBox
        Me.Radio気密住以外その他 = New System.Windows.Forms.RadioButton
        Me.Radio気密住以外自然 = New System.Windows.Forms.RadioButton
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.GroupBox22 = New System.Windows.Forms.GroupBox
        Me.Check便所換気３ = New System.Windows.Forms.CheckBox
        Me.Check便所換気２ = New System.Windows.Forms.CheckBox
        Me.Check便所換気１ = New System.Windows.Forms.CheckBox
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.Check浴室換気３ = New System.Windows.Forms.CheckBox
        Me.Check浴室換気２ = New System.Windows.Forms.CheckBox
        Me.Check浴室換気１ = New System.Windows.Forms.CheckBox
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.Check台所換気３ = New System.Windows.Forms.CheckBox
        Me.Check台所換気２ = New System.Windows.Forms.CheckBox
        Me.Check台所換気１ = New System.Windows.Forms.CheckBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStrip新規 = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip読込 = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip保存 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStrip印刷 = New System.Windows.Forms.ToolStripButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Group部屋毎面積.SuspendLayout()
        Me.Group特定木質建材.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Group気密住宅.SuspendLayout()
        Me.Group気密住機械.SuspendLayout()
        Me.Group気密住機械排気隙間.SuspendLayout()
        Me.Group気密住自然.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.Group気密住宅以外.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.ItemSize = New System.Drawing.Size(150, 17)
        Me.TabControl1.Location = New System.Drawing.Point(5, 28)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(642, 503)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(634, 478)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "概要"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Text設計事務所名２)
        Me.GroupBox2.Controls.Add(Me.Text設計住所２)
        Me.GroupBox2.Controls.Add(Me.Button設計者選択)
        Me.GroupBox2.Controls.Add(Me.Text設計電話番号)
        Me.GroupBox2.Controls.Add(Me.Text設計氏名)
        Me.GroupBox2.Controls.Add(Me.Text設計事務所名１)
        Me.GroupBox2.Controls.Add(Me.Text設計事務所登録)
        Me.GroupBox2.Controls.Add(Me.Text設計住所１)
        Me.GroupBox2.Controls.Add(Me.Text設計資格)
        Me.GroupBox2.Controls.Add(Me.Text設計郵便番号)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(11, 117)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(610, 149)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "設計者"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Location = New System.Drawing.Point(30, 121)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "事務所名２"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Location = New System.Drawing.Point(30, 71)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "住　所２"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text設計事務所名２
        '
        Me.Text設計事務所名２.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text設計事務所名２.Location = New System.Drawing.Point(107, 118)
        Me.Text設計事務所名２.Name = "Text設計事務所名２"
        Me.Text設計事務所名２.Size = New System.Drawing.Size(198, 19)
        Me.Text設計事務所名２.TabIndex = 18
        '
        'Text設計住所２
        '
        Me.Text設計住所２.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text設計住所２.Location = New System.Drawing.Point(107, 68)
        Me.Text設計住所２.Name = "Text設計住所２"
        Me.Text設計住所２.Size = New System.Drawing.Size(198, 19)
        Me.Text設計住所２.TabIndex = 17
        '
        'Button設計者選択
        '
        Me.Button設計者選択.Location = New System.Drawing.Point(395, 116)
        Me.Button設計者選択.Name = "Button設計者選択"
        Me.Button設計者選択.Size = New System.Drawing.Size(198, 23)
        Me.Button設計者選択.TabIndex = 16
        Me.Button設計者選択.Text = "設計者選択"
        Me.Button設計者選択.UseVisualStyleBackColor = True
        '
        'Text設計電話番号
        '
        Me.Text設計電話番号.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text設計電話番号.Location = New System.Drawing.Point(395, 93)
        Me.Text設計電話番号.Name = "Text設計電話番号"
        Me.Text設計電話番号.Size = New System.Drawing.Size(198, 19)
        Me.Text設計電話番号.TabIndex = 15
        '
        'Text設計氏名
        '
        Me.Text設計氏名.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text設計氏名.Location = New System.Drawing.Point(395, 68)
        Me.Text設計氏名.Name = "Text設計氏名"
        Me.Text設計氏名.Size = New System.Drawing.Size(198, 19)
        Me.Text設計氏名.TabIndex = 14
        '
        'Text設計事務所名１
        '
        Me.Text設計事務所名１.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text設計事務所名１.Location = New System.Drawing.Point(107, 93)
        Me.Text設計事務所名１.Name = "Text設計事務所名１"
        Me.Text設計事務所名１.Size = New System.Drawing.Size(198, 19)
        Me.Text設計事務所名１.TabIndex = 13
        '
        'Text設計事務所登録
        '
        Me.Text設計事務所登録.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text設計事務所登録.Location = New System.Drawing.Point(395, 18)
        Me.Text設計事務所登録.Name = "Text設計事務所登録"
        Me.Text設計事務所登録.Size = New System.Drawing.Size(198, 19)
        Me.Text設計事務所登録.TabIndex = 12
        '
        'Text設計住所１
        '
        Me.Text設計住所１.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text設計住所１.Location = New System.Drawing.Point(107, 43)
        Me.Text設計住所１.Name = "Text設計住所１"
        Me.Text設計住所１.Size = New System.Drawing.Size(198, 19)
        Me.Text設計住所１.TabIndex = 11
        '
        'Text設計資格
        '
        Me.Text設計資格.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text設計資格.Location = New System.Drawing.Point(395, 43)
        Me.Text設計資格.Name = "Text設計資格"
        Me.Text設計資格.Size = New System.Drawing.Size(198, 19)
        Me.Text設計資格.TabIndex = 10
        '
        'Text設計郵便番号
        '
        Me.Text設計郵便番号.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text設計郵便番号.Location = New System.Drawing.Point(107, 18)
        Me.Text設計郵便番号.Name = "Text設計郵便番号"
        Me.Text設計郵便番号.Size = New System.Drawing.Size(198, 19)
        Me.Text設計郵便番号.TabIndex = 9
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Location = New System.Drawing.Point(336, 96)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 12)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "電話番号"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Location = New System.Drawing.Point(336, 71)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 12)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "氏　　名"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Location = New System.Drawing.Point(336, 46)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "資　　格"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Location = New System.Drawing.Point(30, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 12)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "事務所名１"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Location = New System.Drawing.Point(324, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 12)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "事務所登録"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Location = New System.Drawing.Point(30, 46)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 12)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "住　所１"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Location = New System.Drawing.Point(30, 21)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(53, 12)
        Me.Label23.TabIndex = 2
        Me.Label23.Text = "郵便番号"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Location = New System.Drawing.Point(41, 440)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(335, 12)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "発行：(財)日本住宅・木材技術センター)を、お読み下さい。"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Location = New System.Drawing.Point(41, 425)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(281, 12)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "使用に関して、「木造住宅のための住宅性能表示」"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(41, 410)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 12)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "注意事項"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.Text提出年月日)
        Me.GroupBox1.Controls.Add(Me.Text工事場所)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Text工事名称)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(11, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(610, 106)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "工事名称"
        '
        'Text提出年月日
        '
        Me.Text提出年月日.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text提出年月日.Location = New System.Drawing.Point(107, 69)
        Me.Text提出年月日.Name = "Text提出年月日"
        Me.Text提出年月日.Size = New System.Drawing.Size(486, 19)
        Me.Text提出年月日.TabIndex = 5
        '
        'Text工事場所
        '
        Me.Text工事場所.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text工事場所.Location = New System.Drawing.Point(107, 44)
        Me.Text工事場所.Name = "Text工事場所"
        Me.Text工事場所.Size = New System.Drawing.Size(486, 19)
        Me.Text工事場所.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Location = New System.Drawing.Point(30, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "提出年月日"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Location = New System.Drawing.Point(30, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "工事場所"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Location = New System.Drawing.Point(30, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "工事名称"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text工事名称
        '
        Me.Text工事名称.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text工事名称.Location = New System.Drawing.Point(107, 19)
        Me.Text工事名称.Name = "Text工事名称"
        Me.Text工事名称.Size = New System.Drawing.Size(486, 19)
        Me.Text工事名称.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.Group部屋毎面積)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(634, 478)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "ホルムアルデヒド対策"
        '
        'Group部屋毎面積
        '
        Me.Group部屋毎面積.Controls.Add(Me.Check内装材ハ)
        Me.Group部屋毎面積.Controls.Add(Me.Check内装材ロ)
        Me.Group部屋毎面積.Controls.Add(Me.Check内装材イ)
        Me.Group部屋毎面積.Controls.Add(Me.Group特定木質建材)
        Me.Group部屋毎面積.ForeColor = System.Drawing.Color.Black
        Me.Group部屋毎面積.Location = New System.Drawing.Point(11, 6)
        Me.Group部屋毎面積.Name = "Group部屋毎面積"
        Me.Group部屋毎面積.Size = New System.Drawing.Size(610, 462)
        Me.Group部屋毎面積.TabIndex = 1
        Me.Group部屋毎面積.TabStop = False
        Me.Group部屋毎面積.Text = "居室の内装材"
        '
        'Check内装材ハ
        '
        Me.Check内装材ハ.AutoSize = True
        Me.Check内装材ハ.Location = New System.Drawing.Point(32, 62)
        Me.Check内装材ハ.Name = "Check内装材ハ"
        Me.Check内装材ハ.Size = New System.Drawing.Size(224, 16)
        Me.Check内装材ハ.TabIndex = 36
        Me.Check内装材ハ.Text = "ハ．その他建材（イ、ロ以外の全ての建材）"
        Me.Check内装材ハ.UseVisualStyleBackColor = True
        '
        'Check内装材ロ
        '
        Me.Check内装材ロ.AutoSize = True
        Me.Check内装材ロ.Location = New System.Drawing.Point(32, 40)
        Me.Check内装材ロ.Name = "Check内装材ロ"
        Me.Check内装材ロ.Size = New System.Drawing.Size(113, 16)
        Me.Check内装材ロ.TabIndex = 35
        Me.Check内装材ロ.Text = "ロ．特定木質建材"
        Me.Check内装材ロ.UseVisualStyleBackColor = True
        '
        'Check内装材イ
        '
        Me.Check内装材イ.AutoSize = True
        Me.Check内装材イ.Location = New System.Drawing.Point(32, 18)
        Me.Check内装材イ.Name = "Check内装材イ"
        Me.Check内装材イ.Size = New System.Drawing.Size(333, 16)
        Me.Check内装材イ.TabIndex = 34
        Me.Check内装材イ.Text = "イ．製材等（いわゆる無垢材である製材、丸太、単層フローリング）"
        Me.Check内装材イ.UseVisualStyleBackColor = True
        '
        'Group特定木質建材
        '
        Me.Group特定木質建材.Controls.Add(Me.GroupBox11)
        Me.Group特定木質建材.Controls.Add(Me.GroupBox10)
        Me.Group特定木質建材.Controls.Add(Me.GroupBox9)
        Me.Group特定木質建材.Controls.Add(Me.GroupBox8)
        Me.Group特定木質建材.Controls.Add(Me.GroupBox7)
        Me.Group特定木質建材.Controls.Add(Me.GroupBox6)
        Me.Group特定木質建材.Controls.Add(Me.GroupBox5)
        Me.Group特定木質建材.Controls.Add(Me.Label19)
        Me.Group特定木質建材.ForeColor = System.Drawing.Color.Black
        Me.Group特定木質建材.Location = New System.Drawing.Point(6, 84)
        Me.Group特定木質建材.Name = "Group特定木質建材"
        Me.Group特定木質建材.Size = New System.Drawing.Size(600, 370)
        Me.Group特定木質建材.TabIndex = 33
        Me.Group特定木質建材.TabStop = False
        Me.Group特定木質建材.Text = "特定木質建材"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Radio単板３)
        Me.GroupBox11.Controls.Add(Me.Radio単板２)
        Me.GroupBox11.Controls.Add(Me.Radio単板１)
        Me.GroupBox11.Controls.Add(Me.Check単板使用)
        Me.GroupBox11.ForeColor = System.Drawing.Color.Black
        Me.GroupBox11.Location = New System.Drawing.Point(6, 321)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(588, 42)
        Me.GroupBox11.TabIndex = 39
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "単板積層材"
        '
        'Radio単板３
        '
        Me.Radio単板３.AutoSize = True
        Me.Radio単板３.Location = New System.Drawing.Point(424, 17)
        Me.Radio単板３.Name = "Radio単板３"
        Me.Radio単板３.Size = New System.Drawing.Size(86, 16)
        Me.Radio単板３.TabIndex = 3
        Me.Radio単板３.TabStop = True
        Me.Radio単板３.Text = "等級４：ＦＣ０"
        Me.Radio単板３.UseVisualStyleBackColor = True
        '
        'Radio単板２
        '
        Me.Radio単板２.AutoSize = True
        Me.Radio単板２.Location = New System.Drawing.Point(291, 17)
        Me.Radio単板２.Name = "Radio単板２"
        Me.Radio単板２.Size = New System.Drawing.Size(86, 16)
        Me.Radio単板２.TabIndex = 2
        Me.Radio単板２.TabStop = True
        Me.Radio単板２.Text = "等級３：ＦＣ１"
        Me.Radio単板２.UseVisualStyleBackColor = True
        '
        'Radio単板１
        '
        Me.Radio単板１.AutoSize = True
        Me.Radio単板１.Location = New System.Drawing.Point(158, 18)
        Me.Radio単板１.Name = "Radio単板１"
        Me.Radio単板１.Size = New System.Drawing.Size(86, 16)
        Me.Radio単板１.TabIndex = 1
        Me.Radio単板１.TabStop = True
        Me.Radio単板１.Text = "等級２：ＦＣ２"
        Me.Radio単板１.UseVisualStyleBackColor = True
        '
        'Check単板使用
        '
        Me.Check単板使用.AutoSize = True
        Me.Check単板使用.Location = New System.Drawing.Point(20, 18)
        Me.Check単板使用.Name = "Check単板使用"
        Me.Check単板使用.Size = New System.Drawing.Size(48, 16)
        Me.Check単板使用.TabIndex = 0
        Me.Check単板使用.Text = "使用"
        Me.Check単板使用.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Radio集成材３)
        Me.GroupBox10.Controls.Add(Me.Radio集成材２)
        Me.GroupBox10.Controls.Add(Me.Radio集成材１)
        Me.GroupBox10.Controls.Add(Me.Check集成材使用)
        Me.GroupBox10.ForeColor = System.Drawing.Color.Black
        Me.GroupBox10.Location = New System.Drawing.Point(6, 273)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(588, 42)
        Me.GroupBox10.TabIndex = 38
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "集成材"
        '
        'Radio集成材３
        '
        Me.Radio集成材３.AutoSize = True
        Me.Radio集成材３.Location = New System.Drawing.Point(424, 17)
        Me.Radio集成材３.Name = "Radio集成材３"
        Me.Radio集成材３.Size = New System.Drawing.Size(86, 16)
        Me.Radio集成材３.TabIndex = 3
        Me.Radio集成材３.TabStop = True
        Me.Radio集成材３.Text = "等級４：ＦＣ０"
        Me.Radio集成材３.UseVisualStyleBackColor = True
        '
        'Radio集成材２
        '
        Me.Radio集成材２.AutoSize = True
        Me.Radio集成材２.Location = New System.Drawing.Point(291, 18)
        Me.Radio集成材２.Name = "Radio集成材２"
        Me.Radio集成材２.Size = New System.Drawing.Size(86, 16)
        Me.Radio集成材２.TabIndex = 2
        Me.Radio集成材２.TabStop = True
        Me.Radio集成材２.Text = "等級３：ＦＣ１"
        Me.Radio集成材２.UseVisualStyleBackColor = True
        '
        'Radio集成材１
        '
        Me.Radio集成材１.AutoSize = True
        Me.Radio集成材１.Location = New System.Drawing.Point(158, 18)
        Me.Radio集成材１.Name = "Radio集成材１"
        Me.Radio集成材１.Size = New System.Drawing.Size(86, 16)
        Me.Radio集成材１.TabIndex = 1
        Me.Radio集成材１.TabStop = True
        Me.Radio集成材１.Text = "等級２：ＦＣ２"
        Me.Radio集成材１.UseVisualStyleBackColor = True
        '
        'Check集成材使用
        '
        Me.Check集成材使用.AutoSize = True
        Me.Check集成材使用.Location = New System.Drawing.Point(20, 18)
        Me.Check集成材使用.Name = "Check集成材使用"
        Me.Check集成材使用.Size = New System.Drawing.Size(48, 16)
        Me.Check集成材使用.TabIndex = 0
        Me.Check集成材使用.Text = "使用"
        Me.Check集成材使用.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Radioフローリング３)
        Me.GroupBox9.Controls.Add(Me.Radioフローリング２)
        Me.GroupBox9.Controls.Add(Me.Radioフローリング１)
        Me.GroupBox9.Controls.Add(Me.Checkフローリング使用)
        Me.GroupBox9.ForeColor = System.Drawing.Color.Black
        Me.GroupBox9.Location = New System.Drawing.Point(6, 225)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(588, 42)
        Me.GroupBox9.TabIndex = 37
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "複合フローリング"
        '
        'Radioフローリング３
        '
        Me.Radioフローリング３.AutoSize = True
        Me.Radioフローリング３.Location = New System.Drawing.Point(424, 18)
        Me.Radioフローリング３.Name = "Radioフローリング３"
        Me.Radioフローリング３.Size = New System.Drawing.Size(86, 16)
        Me.Radioフローリング３.TabIndex = 3
        Me.Radioフローリング３.TabStop = True
        Me.Radioフローリング３.Text = "等級４：ＦＣ０"
        Me.Radioフローリング３.UseVisualStyleBackColor = True
        '
        'Radioフローリング２
        '
        Me.Radioフローリング２.AutoSize = True
        Me.Radioフローリング２.Location = New System.Drawing.Point(291, 18)
        Me.Radioフローリング２.Name = "Radioフローリング２"
        Me.Radioフローリング２.Size = New System.Drawing.Size(86, 16)
        Me.Radioフローリング２.TabIndex = 2
        Me.Radioフローリング２.TabStop = True
        Me.Radioフローリング２.Text = "等級３：ＦＣ１"
        Me.Radioフローリング２.UseVisualStyleBackColor = True
        '
        'Radioフローリング１
        '
        Me.Radioフローリング１.AutoSize = True
        Me.Radioフローリング１.Location = New System.Drawing.Point(158, 18)
        Me.Radioフローリング１.Name = "Radioフローリング１"
        Me.Radioフローリング１.Size = New System.Drawing.Size(86, 16)
        Me.Radioフローリング１.TabIndex = 1
        Me.Radioフローリング１.TabStop = True
        Me.Radioフローリング１.Text = "等級２：ＦＣ２"
        Me.Radioフローリング１.UseVisualStyleBackColor = True
        '
        'Checkフローリング使用
        '
        Me.Checkフローリング使用.AutoSize = True
        Me.Checkフローリング使用.Location = New System.Drawing.Point(20, 18)
        Me.Checkフローリング使用.Name = "Checkフローリング使用"
        Me.Checkフローリング使用.Size = New System.Drawing.Size(48, 16)
        Me.Checkフローリング使用.TabIndex = 0
        Me.Checkフローリング使用.Text = "使用"
        Me.Checkフローリング使用.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Radio構造用３)
        Me.GroupBox8.Controls.Add(Me.Radio構造用２)
        Me.GroupBox8.Controls.Add(Me.Radio構造用１)
        Me.GroupBox8.Controls.Add(Me.Check構造用パネル使用)
        Me.GroupBox8.ForeColor = System.Drawing.Color.Black
        Me.GroupBox8.Location = New System.Drawing.Point(6, 177)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(588, 42)
        Me.GroupBox8.TabIndex = 36
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "構造用パネル"
        '
        'Radio構造用３
        '
        Me.Radio構造用３.AutoSize = True
        Me.Radio構造用３.Location = New System.Drawing.Point(424, 18)
        Me.Radio構造用３.Name = "Radio構造用３"
        Me.Radio構造用３.Size = New System.Drawing.Size(86, 16)
        Me.Radio構造用３.TabIndex = 3
        Me.Radio構造用３.TabStop = True
        Me.Radio構造用３.Text = "等級４：ＦＣ０"
        Me.Radio構造用３.UseVisualStyleBackColor = True
        '
        'Radio構造用２
        '
        Me.Radio構造用２.AutoSize = True
        Me.Radio構造用２.Location = New System.Drawing.Point(291, 17)
        Me.Radio構造用２.Name = "Radio構造用２"
        Me.Radio構造用２.Size = New System.Drawing.Size(86, 16)
        Me.Radio構造用２.TabIndex = 2
        Me.Radio構造用２.TabStop = True
        Me.Radio構造用２.Text = "等級３：ＦＣ１"
        Me.Radio構造用２.UseVisualStyleBackColor = True
        '
        'Radio構造用１
        '
        Me.Radio構造用１.AutoSize = True
        Me.Radio構造用１.Location = New System.Drawing.Point(158, 18)
        Me.Radio構造用１.Name = "Radio構造用１"
        Me.Radio構造用１.Size = New System.Drawing.Size(86, 16)
        Me.Radio構造用１.TabIndex = 1
        Me.Radio構造用１.TabStop = True
        Me.Radio構造用１.Text = "等級２：ＦＣ２"
        Me.Radio構造用１.UseVisualStyleBackColor = True
        '
        'Check構造用パネル使用
        '
        Me.Check構造用パネル使用.AutoSize = True
        Me.Check構造用パネル使用.Location = New System.Drawing.Point(20, 18)
        Me.Check構造用パネル使用.Name = "Check構造用パネル使用"
        Me.Check構造用パネル使用.Size = New System.Drawing.Size(48, 16)
        Me.Check構造用パネル使用.TabIndex = 0
        Me.Check構造用パネル使用.Text = "使用"
        Me.Check構造用パネル使用.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Radio合板３)
        Me.GroupBox7.Controls.Add(Me.Radio合板２)
        Me.GroupBox7.Controls.Add(Me.Radio合板１)
        Me.GroupBox7.Controls.Add(Me.Check合板使用)
        Me.GroupBox7.ForeColor = System.Drawing.Color.Black
        Me.GroupBox7.Location = New System.Drawing.Point(6, 129)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(588, 42)
        Me.GroupBox7.TabIndex = 35
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "合板"
        '
        'Radio合板３
        '
        Me.Radio合板３.AutoSize = True
        Me.Radio合板３.Location = New System.Drawing.Point(424, 18)
        Me.Radio合板３.Name = "Radio合板３"
        Me.Radio合板３.Size = New System.Drawing.Size(86, 16)
        Me.Radio合板３.TabIndex = 3
        Me.Radio合板３.TabStop = True
        Me.Radio合板３.Text = "等級４：ＦＣ０"
        Me.Radio合板３.UseVisualStyleBackColor = True
        '
        'Radio合板２
        '
        Me.Radio合板２.AutoSize = True
        Me.Radio合板２.Location = New System.Drawing.Point(291, 18)
        Me.Radio合板２.Name = "Radio合板２"
        Me.Radio合板２.Size = New System.Drawing.Size(86, 16)
        Me.Radio合板２.TabIndex = 2
        Me.Radio合板２.TabStop = True
        Me.Radio合板２.Text = "等級３：ＦＣ１"
        Me.Radio合板２.UseVisualStyleBackColor = True
        '
        'Radio合板１
        '
        Me.Radio合板１.AutoSize = True
        Me.Radio合板１.Location = New System.Drawing.Point(158, 18)
        Me.Radio合板１.Name = "Radio合板１"
        Me.Radio合板１.Size = New System.Drawing.Size(86, 16)
        Me.Radio合板１.TabIndex = 1
        Me.Radio合板１.TabStop = True
        Me.Radio合板１.Text = "等級２：ＦＣ２"
        Me.Radio合板１.UseVisualStyleBackColor = True
        '
        'Check合板使用
        '
        Me.Check合板使用.AutoSize = True
        Me.Check合板使用.Location = New System.Drawing.Point(20, 18)
        Me.Check合板使用.Name = "Check合板使用"
        Me.Check合板使用.Size = New System.Drawing.Size(48, 16)
        Me.Check合板使用.TabIndex = 0
        Me.Check合板使用.Text = "使用"
        Me.Check合板使用.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.RadioＭＤＦ３)
        Me.GroupBox6.Controls.Add(Me.RadioＭＤＦ２)
        Me.GroupBox6.Controls.Add(Me.RadioＭＤＦ１)
        Me.GroupBox6.Controls.Add(Me.CheckＭＤＦ使用)
        Me.GroupBox6.ForeColor = System.Drawing.Color.Black
        Me.GroupBox6.Location = New System.Drawing.Point(6, 81)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(588, 42)
        Me.GroupBox6.TabIndex = 34
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "ＭＤＦ（ミディアムデンシティボード）"
        '
        'RadioＭＤＦ３
        '
        Me.RadioＭＤＦ３.AutoSize = True
        Me.RadioＭＤＦ３.Location = New System.Drawing.Point(424, 18)
        Me.RadioＭＤＦ３.Name = "RadioＭＤＦ３"
        Me.RadioＭＤＦ３.Size = New System.Drawing.Size(78, 16)
        Me.RadioＭＤＦ３.TabIndex = 3
        Me.RadioＭＤＦ３.TabStop = True
        Me.RadioＭＤＦ３.Text = "等級４：Ｅ０"
        Me.RadioＭＤＦ３.UseVisualStyleBackColor = True
        '
        'RadioＭＤＦ２
        '
        Me.RadioＭＤＦ２.AutoSize = True
        Me.RadioＭＤＦ２.Location = New System.Drawing.Point(291, 18)
        Me.RadioＭＤＦ２.Name = "RadioＭＤＦ２"
        Me.RadioＭＤＦ２.Size = New System.Drawing.Size(78, 16)
        Me.RadioＭＤＦ２.TabIndex = 2
        Me.RadioＭＤＦ２.TabStop = True
        Me.RadioＭＤＦ２.Text = "等級３：Ｅ１"
        Me.RadioＭＤＦ２.UseVisualStyleBackColor = True
        '
        'RadioＭＤＦ１
        '
        Me.RadioＭＤＦ１.AutoSize = True
        Me.RadioＭＤＦ１.Location = New System.Drawing.Point(158, 18)
        Me.RadioＭＤＦ１.Name = "RadioＭＤＦ１"
        Me.RadioＭＤＦ１.Size = New System.Drawing.Size(78, 16)
        Me.RadioＭＤＦ１.TabIndex = 1
        Me.RadioＭＤＦ１.TabStop = True
        Me.RadioＭＤＦ１.Text = "等級２：Ｅ２"
        Me.RadioＭＤＦ１.UseVisualStyleBackColor = True
        '
        'CheckＭＤＦ使用
        '
        Me.CheckＭＤＦ使用.AutoSize = True
        Me.CheckＭＤＦ使用.Location = New System.Drawing.Point(20, 18)
        Me.CheckＭＤＦ使用.Name = "CheckＭＤＦ使用"
        Me.CheckＭＤＦ使用.Size = New System.Drawing.Size(48, 16)
        Me.CheckＭＤＦ使用.TabIndex = 0
        Me.CheckＭＤＦ使用.Text = "使用"
        Me.CheckＭＤＦ使用.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Radioパーティクル３)
        Me.GroupBox5.Controls.Add(Me.Radioパーティクル２)
        Me.GroupBox5.Controls.Add(Me.Radioパーティクル１)
        Me.GroupBox5.Controls.Add(Me.Checkパーティクル使用)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Black
        Me.GroupBox5.Location = New System.Drawing.Point(6, 33)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(588, 42)
        Me.GroupBox5.TabIndex = 33
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "パーティクルボード"
        '
        'Radioパーティクル３
        '
        Me.Radioパーティクル３.AutoSize = True
        Me.Radioパーティクル３.Location = New System.Drawing.Point(424, 18)
        Me.Radioパーティクル３.Name = "Radioパーティクル３"
        Me.Radioパーティクル３.Size = New System.Drawing.Size(78, 16)
        Me.Radioパーティクル３.TabIndex = 3
        Me.Radioパーティクル３.TabStop = True
        Me.Radioパーティクル３.Text = "等級４：Ｅ０"
        Me.Radioパーティクル３.UseVisualStyleBackColor = True
        '
        'Radioパーティクル２
        '
        Me.Radioパーティクル２.AutoSize = True
        Me.Radioパーティクル２.Location = New System.Drawing.Point(291, 18)
        Me.Radioパーティクル２.Name = "Radioパーティクル２"
        Me.Radioパーティクル２.Size = New System.Drawing.Size(78, 16)
        Me.Radioパーティクル２.TabIndex = 2
        Me.Radioパーティクル２.TabStop = True
        Me.Radioパーティクル２.Text = "等級３：Ｅ１"
        Me.Radioパーティクル２.UseVisualStyleBackColor = True
        '
        'Radioパーティクル１
        '
        Me.Radioパーティクル１.AutoSize = True
        Me.Radioパーティクル１.Location = New System.Drawing.Point(158, 18)
        Me.Radioパーティクル１.Name = "Radioパーティクル１"
        Me.Radioパーティクル１.Size = New System.Drawing.Size(78, 16)
        Me.Radioパーティクル１.TabIndex = 1
        Me.Radioパーティクル１.TabStop = True
        Me.Radioパーティクル１.Text = "等級２：Ｅ２"
        Me.Radioパーティクル１.UseVisualStyleBackColor = True
        '
        'Checkパーティクル使用
        '
        Me.Checkパーティクル使用.AutoSize = True
        Me.Checkパーティクル使用.Location = New System.Drawing.Point(20, 18)
        Me.Checkパーティクル使用.Name = "Checkパーティクル使用"
        Me.Checkパーティクル使用.Size = New System.Drawing.Size(48, 16)
        Me.Checkパーティクル使用.TabIndex = 0
        Me.Checkパーティクル使用.Text = "使用"
        Me.Checkパーティクル使用.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(6, 15)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(588, 15)
        Me.Label19.TabIndex = 32
        Me.Label19.Text = "ホルムアルデヒド放散量　　５．０以下　　　　　　１．５以下　　　　　　０．５以下　　単位：mg/L"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.GroupBox4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 21)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(634, 478)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "住宅全体の換気"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.Text気密住宅床面積)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.Radio気密住宅)
        Me.GroupBox4.Controls.Add(Me.Radio気密住宅以外)
        Me.GroupBox4.Controls.Add(Me.Group気密住宅)
        Me.GroupBox4.Controls.Add(Me.Group気密住宅以外)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(11, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(610, 472)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(84, 160)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(17, 12)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "㎡"
        '
        'Text気密住宅床面積
        '
        Me.Text気密住宅床面積.Location = New System.Drawing.Point(7, 157)
        Me.Text気密住宅床面積.Name = "Text気密住宅床面積"
        Me.Text気密住宅床面積.Size = New System.Drawing.Size(71, 19)
        Me.Text気密住宅床面積.TabIndex = 5
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(5, 143)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(101, 12)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = "住宅床面積の合計"
        '
        'Radio気密住宅
        '
        Me.Radio気密住宅.AutoSize = True
        Me.Radio気密住宅.Location = New System.Drawing.Point(12, 110)
        Me.Radio気密住宅.Name = "Radio気密住宅"
        Me.Radio気密住宅.Size = New System.Drawing.Size(71, 16)
        Me.Radio気密住宅.TabIndex = 3
        Me.Radio気密住宅.TabStop = True
        Me.Radio気密住宅.Text = "気密住宅"
        Me.Radio気密住宅.UseVisualStyleBackColor = True
        '
        'Radio気密住宅以外
        '
        Me.Radio気密住宅以外.AutoSize = True
        Me.Radio気密住宅以外.Location = New System.Drawing.Point(12, 25)
        Me.Radio気密住宅以外.Name = "Radio気密住宅以外"
        Me.Radio気密住宅以外.Size = New System.Drawing.Size(95, 16)
        Me.Radio気密住宅以外.TabIndex = 2
        Me.Radio気密住宅以外.TabStop = True
        Me.Radio気密住宅以外.Text = "気密住宅以外"
        Me.Radio気密住宅以外.UseVisualStyleBackColor = True
        '
        'Group気密住宅
        '
        Me.Group気密住宅.Controls.Add(Me.Group気密住機械)
        Me.Group気密住宅.Controls.Add(Me.Radio気密住その他)
        Me.Group気密住宅.Controls.Add(Me.Radio気密住機械)
        Me.Group気密住宅.Controls.Add(Me.Group気密住自然)
        Me.Group気密住宅.Controls.Add(Me.Radio気密住自然)
        Me.Group気密住宅.ForeColor = System.Drawing.Color.Black
        Me.Group気密住宅.Location = New System.Drawing.Point(118, 58)
        Me.Group気密住宅.Name = "Group気密住宅"
        Me.Group気密住宅.Size = New System.Drawing.Size(486, 408)
        Me.Group気密住宅.TabIndex = 1
        Me.Group気密住宅.TabStop = False
        '
        'Group気密住機械
        '
        Me.Group気密住機械.Controls.Add(Me.Button気密住機械排気計算)
        Me.Group気密住機械.Controls.Add(Me.Button自然給排気開口面積計算)
        Me.Group気密住機械.Controls.Add(Me.Label33)
        Me.Group気密住機械.Controls.Add(Me.Label気密住機械排気換気量)
        Me.Group気密住機械.Controls.Add(Me.Label31)
        Me.Group気密住機械.Controls.Add(Me.Label30)
        Me.Group気密住機械.Controls.Add(Me.Label気密住機械排気住宅気積)
        Me.Group気密住機械.Controls.Add(Me.Label28)
        Me.Group気密住機械.Controls.Add(Me.Label27)
        Me.Group気密住機械.Controls.Add(Me.Label26)
        Me.Group気密住機械.Controls.Add(Me.Label25)
        Me.Group気密住機械.Controls.Add(Me.Text気密住機械排気天井高)
        Me.Group気密住機械.Controls.Add(Me.Label24)
        Me.Group気密住機械.Controls.Add(Me.Label自然給排気開口面積)
        Me.Group気密住機械.Controls.Add(Me.Label21)
        Me.Group気密住機械.Controls.Add(Me.Radio気密住機械ダクト)
        Me.Group気密住機械.Controls.Add(Me.Radio気密住機械排気)
        Me.Group気密住機械.Controls.Add(Me.Group気密住機械排気隙間)
        Me.Group気密住機械.Controls.Add(Me.Radio気密住機械給機)
        Me.Group気密住機械.ForeColor = System.Drawing.Color.Black
        Me.Group気密住機械.Location = New System.Drawing.Point(6, 183)
        Me.Group気密住機械.Name = "Group気密住機械"
        Me.Group気密住機械.Size = New System.Drawing.Size(474, 197)
        Me.Group気密住機械.TabIndex = 7
        Me.Group気密住機械.TabStop = False
        '
        'Button気密住機械排気計算
        '
        Me.Button気密住機械排気計算.Location = New System.Drawing.Point(401, 147)
        Me.Button気密住機械排気計算.Name = "Button気密住機械排気計算"
        Me.Button気密住機械排気計算.Size = New System.Drawing.Size(67, 22)
        Me.Button気密住機械排気計算.TabIndex = 24
        Me.Button気密住機械排気計算.Tag = "2"
        Me.Button気密住機械排気計算.Text = "計　算"
        Me.Button気密住機械排気計算.UseVisualStyleBackColor = True
        '
        'Button自然給排気開口面積計算
        '
        Me.Button自然給排気開口面積計算.Location = New System.Drawing.Point(401, 32)
        Me.Button自然給排気開口面積計算.Name = "Button自然給排気開口面積計算"
        Me.Button自然給排気開口面積計算.Size = New System.Drawing.Size(67, 22)
        Me.Button自然給排気開口面積計算.TabIndex = 23
        Me.Button自然給排気開口面積計算.Tag = "1"
        Me.Button自然給排気開口面積計算.Text = "計　算"
        Me.Button自然給排気開口面積計算.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(407, 128)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(35, 12)
        Me.Label33.TabIndex = 22
        Me.Label33.Text = "m3/時"
        '
        'Label気密住機械排気換気量
        '
        Me.Label気密住機械排気換気量.BackColor = System.Drawing.Color.White
        Me.Label気密住機械排気換気量.Location = New System.Drawing.Point(345, 128)
        Me.Label気密住機械排気換気量.Name = "Label気密住機械排気換気量"
        Me.Label気密住機械排気換気量.Size = New System.Drawing.Size(56, 12)
        Me.Label気密住機械排気換気量.TabIndex = 21
        Me.Label気密住機械排気換気量.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(180, 147)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(17, 12)
        Me.Label31.TabIndex = 20
        Me.Label31.Text = "m3"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(180, 128)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(17, 12)
        Me.Label30.TabIndex = 19
        Me.Label30.Text = "ｍ"
        '
        'Label気密住機械排気住宅気積
        '
        Me.Label気密住機械排気住宅気積.BackColor = System.Drawing.Color.White
        Me.Label気密住機械排気住宅気積.Location = New System.Drawing.Point(118, 147)
        Me.Label気密住機械排気住宅気積.Name = "Label気密住機械排気住宅気積"
        Me.Label気密住機械排気住宅気積.Size = New System.Drawing.Size(56, 12)
        Me.Label気密住機械排気住宅気積.TabIndex = 18
        Me.Label気密住機械排気住宅気積.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(214, 147)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(149, 12)
        Me.Label28.TabIndex = 17
        Me.Label28.Text = "（有効換気量＝１とする）"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(214, 128)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(125, 12)
        Me.Label27.TabIndex = 16
        Me.Label27.Text = "機械換気設備の換気量"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(47, 147)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(65, 12)
        Me.Label26.TabIndex = 15
        Me.Label26.Text = "住宅の気積"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(47, 128)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(65, 12)
        Me.Label25.TabIndex = 14
        Me.Label25.Text = "平均天井高"
        '
        'Text気密住機械排気天井高
        '
        Me.Text気密住機械排気天井高.Location = New System.Drawing.Point(118, 125)
        Me.Text気密住機械排気天井高.Name = "Text気密住機械排気天井高"
        Me.Text気密住機械排気天井高.Size = New System.Drawing.Size(56, 19)
        Me.Text気密住機械排気天井高.TabIndex = 13
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(293, 37)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(17, 12)
        Me.Label24.TabIndex = 12
        Me.Label24.Text = "㎡"
        '
        'Label自然給排気開口面積
        '
        Me.Label自然給排気開口面積.BackColor = System.Drawing.Color.White
        Me.Label自然給排気開口面積.Location = New System.Drawing.Point(214, 37)
        Me.Label自然給排気開口面積.Name = "Label自然給排気開口面積"
        Me.Label自然給排気開口面積.Size = New System.Drawing.Size(73, 12)
        Me.Label自然給排気開口面積.TabIndex = 11
        Me.Label自然給排気開口面積.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(47, 37)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(161, 12)
        Me.Label21.TabIndex = 10
        Me.Label21.Text = "自然給排気口の有効開口面積"
        '
        'Radio気密住機械ダクト
        '
        Me.Radio気密住機械ダクト.AutoSize = True
        Me.Radio気密住機械ダクト.Location = New System.Drawing.Point(15, 175)
        Me.Radio気密住機械ダクト.Name = "Radio気密住機械ダクト"
        Me.Radio気密住機械ダクト.Size = New System.Drawing.Size(194, 16)
        Me.Radio気密住機械ダクト.TabIndex = 9
        Me.Radio気密住機械ダクト.TabStop = True
        Me.Radio気密住機械ダクト.Text = "ダクトを用いた全体機械換気の場合"
        Me.Radio気密住機械ダクト.UseVisualStyleBackColor = True
        '
        'Radio気密住機械排気
        '
        Me.Radio気密住機械排気.AutoSize = True
        Me.Radio気密住機械排気.Location = New System.Drawing.Point(15, 64)
        Me.Radio気密住機械排気.Name = "Radio気密住機械排気"
        Me.Radio気密住機械排気.Size = New System.Drawing.Size(214, 16)
        Me.Radio気密住機械排気.TabIndex = 8
        Me.Radio気密住機械排気.TabStop = True
        Me.Radio気密住機械排気.Text = "自然給気を行い排気機を設置する場合"
        Me.Radio気密住機械排気.UseVisualStyleBackColor = True
        '
        'Group気密住機械排気隙間
        '
        Me.Group気密住機械排気隙間.Controls.Add(Me.Radio気密住機械排気隙間２)
        Me.Group気密住機械排気隙間.Controls.Add(Me.Radio気密住機械排気隙間１)
        Me.Group気密住機械排気隙間.ForeColor = System.Drawing.Color.Black
        Me.Group気密住機械排気隙間.Location = New System.Drawing.Point(49, 86)
        Me.Group気密住機械排気隙間.Name = "Group気密住機械排気隙間"
        Me.Group気密住機械排気隙間.Size = New System.Drawing.Size(419, 33)
        Me.Group気密住機械排気隙間.TabIndex = 7
        Me.Group気密住機械排気隙間.TabStop = False
        Me.Group気密住機械排気隙間.Text = "有効相当隙間面積"
        '
        'Radio気密住機械排気隙間２
        '
        Me.Radio気密住機械排気隙間２.AutoSize = True
        Me.Radio気密住機械排気隙間２.Location = New System.Drawing.Point(303, 10)
        Me.Radio気密住機械排気隙間２.Name = "Radio気密住機械排気隙間２"
        Me.Radio気密住機械排気隙間２.Size = New System.Drawing.Size(55, 16)
        Me.Radio気密住機械排気隙間２.TabIndex = 4
        Me.Radio気密住機械排気隙間２.TabStop = True
        Me.Radio気密住機械排気隙間２.Text = "２以下"
        Me.Radio気密住機械排気隙間２.UseVisualStyleBackColor = True
        '
        'Radio気密住機械排気隙間１
        '
        Me.Radio気密住機械排気隙間１.AutoSize = True
        Me.Radio気密住機械排気隙間１.Location = New System.Drawing.Point(143, 10)
        Me.Radio気密住機械排気隙間１.Name = "Radio気密住機械排気隙間１"
        Me.Radio気密住機械排気隙間１.Size = New System.Drawing.Size(93, 16)
        Me.Radio気密住機械排気隙間１.TabIndex = 3
        Me.Radio気密住機械排気隙間１.TabStop = True
        Me.Radio気密住機械排気隙間１.Text = "２を超え５以下"
        Me.Radio気密住機械排気隙間１.UseVisualStyleBackColor = True
        '
        'Radio気密住機械給機
        '
        Me.Radio気密住機械給機.AutoSize = True
        Me.Radio気密住機械給機.Location = New System.Drawing.Point(15, 15)
        Me.Radio気密住機械給機.Name = "Radio気密住機械給機"
        Me.Radio気密住機械給機.Size = New System.Drawing.Size(201, 16)
        Me.Radio気密住機械給機.TabIndex = 6
        Me.Radio気密住機械給機.TabStop = True
        Me.Radio気密住機械給機.Text = "給気機を設置し自然排気を行う場合"
        Me.Radio気密住機械給機.UseVisualStyleBackColor = True
        '
        'Radio気密住その他
        '
        Me.Radio気密住その他.BackColor = System.Drawing.Color.White
        Me.Radio気密住その他.Location = New System.Drawing.Point(12, 386)
        Me.Radio気密住その他.Name = "Radio気密住その他"
        Me.Radio気密住その他.Size = New System.Drawing.Size(468, 16)
        Me.Radio気密住その他.TabIndex = 6
        Me.Radio気密住その他.TabStop = True
        Me.Radio気密住その他.Text = "その他"
        Me.Radio気密住その他.UseVisualStyleBackColor = False
        '
        'Radio気密住機械
        '
        Me.Radio気密住機械.BackColor = System.Drawing.Color.White
        Me.Radio気密住機械.Location = New System.Drawing.Point(12, 164)
        Me.Radio気密住機械.Name = "Radio気密住機械"
        Me.Radio気密住機械.Size = New System.Drawing.Size(468, 16)
        Me.Radio気密住機械.TabIndex = 5
        Me.Radio気密住機械.TabStop = True
        Me.Radio気密住機械.Text = "機械換気"
        Me.Radio気密住機械.UseVisualStyleBackColor = False
        '
        'Group気密住自然
        '
        Me.Group気密住自然.Controls.Add(Me.Button気密住自然隙間計算)
        Me.Group気密住自然.Controls.Add(Me.Label16)
        Me.Group気密住自然.Controls.Add(Me.GroupBox16)
        Me.Group気密住自然.Controls.Add(Me.Label気密住自然隙間面積)
        Me.Group気密住自然.Controls.Add(Me.Label14)
        Me.Group気密住自然.Controls.Add(Me.GroupBox15)
        Me.Group気密住自然.ForeColor = System.Drawing.Color.Black
        Me.Group気密住自然.Location = New System.Drawing.Point(6, 35)
        Me.Group気密住自然.Name = "Group気密住自然"
        Me.Group気密住自然.Size = New System.Drawing.Size(474, 123)
        Me.Group気密住自然.TabIndex = 1
        Me.Group気密住自然.TabStop = False
        '
        'Button気密住自然隙間計算
        '
        Me.Button気密住自然隙間計算.Location = New System.Drawing.Point(401, 93)
        Me.Button気密住自然隙間計算.Name = "Button気密住自然隙間計算"
        Me.Button気密住自然隙間計算.Size = New System.Drawing.Size(67, 22)
        Me.Button気密住自然隙間計算.TabIndex = 6
        Me.Button気密住自然隙間計算.Tag = "0"
        Me.Button気密住自然隙間計算.Text = "計　算"
        Me.Button気密住自然隙間計算.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(259, 98)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(17, 12)
        Me.Label16.TabIndex = 5
        Me.Label16.Text = "㎡"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.Radio気密住自然隙間２)
        Me.GroupBox16.Controls.Add(Me.Radio気密住自然隙間１)
        Me.GroupBox16.ForeColor = System.Drawing.Color.Black
        Me.GroupBox16.Location = New System.Drawing.Point(6, 54)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(462, 33)
        Me.GroupBox16.TabIndex = 2
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "有効相当隙間面積"
        '
        'Radio気密住自然隙間２
        '
        Me.Radio気密住自然隙間２.AutoSize = True
        Me.Radio気密住自然隙間２.Location = New System.Drawing.Point(303, 10)
        Me.Radio気密住自然隙間２.Name = "Radio気密住自然隙間２"
        Me.Radio気密住自然隙間２.Size = New System.Drawing.Size(55, 16)
        Me.Radio気密住自然隙間２.TabIndex = 4
        Me.Radio気密住自然隙間２.TabStop = True
        Me.Radio気密住自然隙間２.Text = "２以下"
        Me.Radio気密住自然隙間２.UseVisualStyleBackColor = True
        '
        'Radio気密住自然隙間１
        '
        Me.Radio気密住自然隙間１.AutoSize = True
        Me.Radio気密住自然隙間１.Location = New System.Drawing.Point(143, 10)
        Me.Radio気密住自然隙間１.Name = "Radio気密住自然隙間１"
        Me.Radio気密住自然隙間１.Size = New System.Drawing.Size(93, 16)
        Me.Radio気密住自然隙間１.TabIndex = 3
        Me.Radio気密住自然隙間１.TabStop = True
        Me.Radio気密住自然隙間１.Text = "２を超え５以下"
        Me.Radio気密住自然隙間１.UseVisualStyleBackColor = True
        '
        'Label気密住自然隙間面積
        '
        Me.Label気密住自然隙間面積.BackColor = System.Drawing.Color.White
        Me.Label気密住自然隙間面積.Location = New System.Drawing.Point(180, 98)
        Me.Label気密住自然隙間面積.Name = "Label気密住自然隙間面積"
        Me.Label気密住自然隙間面積.Size = New System.Drawing.Size(73, 12)
        Me.Label気密住自然隙間面積.TabIndex = 4
        Me.Label気密住自然隙間面積.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(13, 98)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(161, 12)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "自然給排気口の有効開口面積"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Radio気密住自然地域２)
        Me.GroupBox15.Controls.Add(Me.Radio気密住自然地域１)
        Me.GroupBox15.ForeColor = System.Drawing.Color.Black
        Me.GroupBox15.Location = New System.Drawing.Point(6, 15)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(462, 33)
        Me.GroupBox15.TabIndex = 1
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "地域"
        '
        'Radio気密住自然地域２
        '
        Me.Radio気密住自然地域２.AutoSize = True
        Me.Radio気密住自然地域２.Location = New System.Drawing.Point(303, 10)
        Me.Radio気密住自然地域２.Name = "Radio気密住自然地域２"
        Me.Radio気密住自然地域２.Size = New System.Drawing.Size(113, 16)
        Me.Radio気密住自然地域２.TabIndex = 4
        Me.Radio気密住自然地域２.TabStop = True
        Me.Radio気密住自然地域２.Text = "Ⅲ・Ⅳ・Ⅴ・Ⅵ地域"
        Me.Radio気密住自然地域２.UseVisualStyleBackColor = True
        '
        'Radio気密住自然地域１
        '
        Me.Radio気密住自然地域１.AutoSize = True
        Me.Radio気密住自然地域１.Location = New System.Drawing.Point(143, 10)
        Me.Radio気密住自然地域１.Name = "Radio気密住自然地域１"
        Me.Radio気密住自然地域１.Size = New System.Drawing.Size(77, 16)
        Me.Radio気密住自然地域１.TabIndex = 3
        Me.Radio気密住自然地域１.TabStop = True
        Me.Radio気密住自然地域１.Text = "Ⅰ・Ⅱ地域"
        Me.Radio気密住自然地域１.UseVisualStyleBackColor = True
        '
        'Radio気密住自然
        '
        Me.Radio気密住自然.BackColor = System.Drawing.Color.White
        Me.Radio気密住自然.Location = New System.Drawing.Point(12, 15)
        Me.Radio気密住自然.Name = "Radio気密住自然"
        Me.Radio気密住自然.Size = New System.Drawing.Size(468, 16)
        Me.Radio気密住自然.TabIndex = 4
        Me.Radio気密住自然.TabStop = True
        Me.Radio気密住自然.Text = "自然換気"
        Me.Radio気密住自然.UseVisualStyleBackColor = False
        '
        'Group気密住宅以外
        '
        Me.Group気密住宅以外.Controls.Add(Me.Radio気密住以外その他)
        Me.Group気密住宅以外.Controls.Add(Me.Radio気密住以外自然)
        Me.Group気密住宅以外.ForeColor = System.Drawing.Color.Black
        Me.Group気密住宅以外.Location = New System.Drawing.Point(118, 10)
        Me.Group気密住宅以外.Name = "Group気密住宅以外"
        Me.Group気密住宅以外.Size = New System.Drawing.Size(486, 42)
        Me.Group気密住宅以外.TabIndex = 0
        Me.Group気密住宅以外.TabStop = False
        '
        'Radio気密住以外その他
        '
        Me.Radio気密住以外その他.AutoSize = True
        Me.Radio気密住以外その他.Location = New System.Drawing.Point(155, 15)
        Me.Radio気密住以外その他.Name = "Radio気密住以外その他"
        Me.Radio気密住以外その他.Size = New System.Drawing.Size(54, 16)
        Me.Radio気密住以外その他.TabIndex = 4
        Me.Radio気密住以外その他.TabStop = True
        Me.Radio気密住以外その他.Text = "その他"
        Me.Radio気密住以外その他.UseVisualStyleBackColor = True
        '
        'Radio気密住以外自然
        '
        Me.Radio気密住以外自然.AutoSize = True
        Me.Radio気密住以外自然.Location = New System.Drawing.Point(12, 15)
        Me.Radio気密住以外自然.Name = "Radio気密住以外自然"
        Me.Radio気密住以外自然.Size = New System.Drawing.Size(71, 16)
        Me.Radio気密住以外自然.TabIndex = 3
        Me.Radio気密住以外自然.TabStop = True
        Me.Radio気密住以外自然.Text = "自然換気"
        Me.Radio気密住以外自然.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.Controls.Add(Me.GroupBox19)
        Me.TabPage4.Location = New System.Drawing.Point(4, 21)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(634, 478)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "局所換気"
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.GroupBox22)
        Me.GroupBox19.Controls.Add(Me.GroupBox21)
        Me.GroupBox19.Controls.Add(Me.GroupBox20)
        Me.GroupBox19.ForeColor = System.Drawing.Color.Black
        Me.GroupBox19.Location = New System.Drawing.Point(11, 3)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(610, 472)
        Me.GroupBox19.TabIndex = 0
        Me.GroupBox19.TabStop = False
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.Check便所換気３)
        Me.GroupBox22.Controls.Add(Me.Check便所換気２)
        Me.GroupBox22.Controls.Add(Me.Check便所換気１)
        Me.GroupBox22.ForeColor = System.Drawing.Color.Black
        Me.GroupBox22.Location = New System.Drawing.Point(12, 160)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(587, 42)
        Me.GroupBox22.TabIndex = 2
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "便所の換気"
        '
        'Check便所換気３
        '
        Me.Check便所換気３.AutoSize = True
        Me.Check便所換気３.Location = New System.Drawing.Point(409, 18)
        Me.Check便所換気３.Name = "Check便所換気３"
        Me.Check便所換気３.Size = New System.Drawing.Size(88, 16)
        Me.Check便所換気３.TabIndex = 2
        Me.Check便所換気３.Text = "換気できる窓"
        Me.Check便所換気３.UseVisualStyleBackColor = True
        '
        'Check便所換気２
        '
        Me.Check便所換気２.AutoSize = True
        Me.Check便所換気２.Location = New System.Drawing.Point(250, 18)
        Me.Check便所換気２.Name = "Check便所換気２"
        Me.Check便所換気２.Size = New System.Drawing.Size(96, 16)
        Me.Check便所換気２.TabIndex = 1
        Me.Check便所換気２.Text = "機械換気設備"
        Me.Check便所換気２.UseVisualStyleBackColor = True
        '
        'Check便所換気１
        '
        Me.Check便所換気１.AutoSize = True
        Me.Check便所換気１.Location = New System.Drawing.Point(109, 15)
        Me.Check便所換気１.Name = "Check便所換気１"
        Me.Check便所換気１.Size = New System.Drawing.Size(36, 16)
        Me.Check便所換気１.TabIndex = 0
        Me.Check便所換気１.Text = "有"
        Me.Check便所換気１.UseVisualStyleBackColor = True
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.Check浴室換気３)
        Me.GroupBox21.Controls.Add(Me.Check浴室換気２)
        Me.GroupBox21.Controls.Add(Me.Check浴室換気１)
        Me.GroupBox21.ForeColor = System.Drawing.Color.Black
        Me.GroupBox21.Location = New System.Drawing.Point(12, 98)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(587, 42)
        Me.GroupBox21.TabIndex = 1
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "浴室の換気"
        '
        'Check浴室換気３
        '
        Me.Check浴室換気３.AutoSize = True
        Me.Check浴室換気３.Location = New System.Drawing.Point(409, 18)
        Me.Check浴室換気３.Name = "Check浴室換気３"
        Me.Check浴室換気３.Size = New System.Drawing.Size(88, 16)
        Me.Check浴室換気３.TabIndex = 2
        Me.Check浴室換気３.Text = "換気できる窓"
        Me.Check浴室換気３.UseVisualStyleBackColor = True
        '
        'Check浴室換気２
        '
        Me.Check浴室換気２.AutoSize = True
        Me.Check浴室換気２.Location = New System.Drawing.Point(250, 18)
        Me.Check浴室換気２.Name = "Check浴室換気２"
        Me.Check浴室換気２.Size = New System.Drawing.Size(96, 16)
        Me.Check浴室換気２.TabIndex = 1
        Me.Check浴室換気２.Text = "機械換気設備"
        Me.Check浴室換気２.UseVisualStyleBackColor = True
        '
        'Check浴室換気１
        '
        Me.Check浴室換気１.AutoSize = True
        Me.Check浴室換気１.Location = New System.Drawing.Point(109, 15)
        Me.Check浴室換気１.Name = "Check浴室換気１"
        Me.Check浴室換気１.Size = New System.Drawing.Size(36, 16)
        Me.Check浴室換気１.TabIndex = 0
        Me.Check浴室換気１.Text = "有"
        Me.Check浴室換気１.UseVisualStyleBackColor = True
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.Check台所換気３)
        Me.GroupBox20.Controls.Add(Me.Check台所換気２)
        Me.GroupBox20.Controls.Add(Me.Check台所換気１)
        Me.GroupBox20.ForeColor = System.Drawing.Color.Black
        Me.GroupBox20.Location = New System.Drawing.Point(12, 36)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(587, 42)
        Me.GroupBox20.TabIndex = 0
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "台所の換気"
        '
        'Check台所換気３
        '
        Me.Check台所換気３.AutoSize = True
        Me.Check台所換気３.Location = New System.Drawing.Point(409, 18)
        Me.Check台所換気３.Name = "Check台所換気３"
        Me.Check台所換気３.Size = New System.Drawing.Size(88, 16)
        Me.Check台所換気３.TabIndex = 2
        Me.Check台所換気３.Text = "換気できる窓"
        Me.Check台所換気３.UseVisualStyleBackColor = True
        '
        'Check台所換気２
        '
        Me.Check台所換気２.AutoSize = True
        Me.Check台所換気２.Location = New System.Drawing.Point(250, 18)
        Me.Check台所換気２.Name = "Check台所換気２"
        Me.Check台所換気２.Size = New System.Drawing.Size(96, 16)
        Me.Check台所換気２.TabIndex = 1
        Me.Check台所換気２.Text = "機械換気設備"
        Me.Check台所換気２.UseVisualStyleBackColor = True
        '
        'Check台所換気１
        '
        Me.Check台所換気１.AutoSize = True
        Me.Check台所換気１.Location = New System.Drawing.Point(109, 15)
        Me.Check台所換気１.Name = "Check台所換気１"
        Me.Check台所換気１.Size = New System.Drawing.Size(36, 16)
        Me.Check台所換気１.TabIndex = 0
        Me.Check台所換気１.Text = "有"
        Me.Check台所換気１.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStrip新規, Me.ToolStrip読込, Me.ToolStrip保存, Me.ToolStripSeparator1, Me.ToolStrip印刷})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(652, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStrip新規
        '
        Me.ToolStrip新規.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip新規.Image = CType(resources.GetObject("ToolStrip新規.Image"), System.Drawing.Image)
        Me.ToolStrip新規.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip新規.Name = "ToolStrip新規"
        Me.ToolStrip新規.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip新規.Text = "新規作成"
        '
        'ToolStrip読込
        '
        Me.ToolStrip読込.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip読込.Image = CType(resources.GetObject("ToolStrip読込.Image"), System.Drawing.Image)
        Me.ToolStrip読込.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip読込.Name = "ToolStrip読込"
        Me.ToolStrip読込.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip読込.Text = "読込"
        '
        'ToolStrip保存
        '
        Me.ToolStrip保存.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip保存.Image = CType(resources.GetObject("ToolStrip保存.Image"), System.Drawing.Image)
        Me.ToolStrip保存.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip保存.Name = "ToolStrip保存"
        Me.ToolStrip保存.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip保存.Text = "保存"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStrip印刷
        '
        Me.ToolStrip印刷.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip印刷.Image = CType(resources.GetObject("ToolStrip印刷.Image"), System.Drawing.Image)
        Me.ToolStrip印刷.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip印刷.Name = "ToolStrip印刷"
        Me.ToolStrip印刷.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip印刷.Text = "プレビュー印刷"
        '
        'KukiMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(652, 536)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "KukiMain"
        Me.Text = "空気Ｃｈｅｃｋ５"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.Group部屋毎面積.ResumeLayout(False)
        Me.Group部屋毎面積.PerformLayout()
        Me.Group特定木質建材.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Group気密住宅.ResumeLayout(False)
        Me.Group気密住機械.ResumeLayout(False)
        Me.Group気密住機械.PerformLayout()
        Me.Group気密住機械排気隙間.ResumeLayout(False)
        Me.Group気密住機械排気隙間.PerformLayout()
        Me.Group気密住自然.ResumeLayout(False)
        Me.Group気密住自然.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.Group気密住宅以外.ResumeLayout(False)
        Me.Group気密住宅以外.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
