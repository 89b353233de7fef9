Partial Class HikariMain
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HikariMain))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Text設計事務所名２ = New System.Windows.Forms.TextBox()
        Me.Text設計住所２ = New System.Windows.Forms.TextBox()
        Me.Button設計者選択 = New System.Windows.Forms.Button()
        Me.Text設計電話番号 = New System.Windows.Forms.TextBox()
        Me.Text設計氏名 = New System.Windows.Forms.TextBox()
        Me.Text設計事務所名１ = New System.Windows.Forms.TextBox()
        Me.Text設計事務所登録 = New System.Windows.Forms.TextBox()
        Me.Text設計住所１ = New System.Windows.Forms.TextBox()
        Me.Text設計資格 = New System.Windows.Forms.TextBox()
        Me.Text設計郵便番号 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Text提出年月日 = New System.Windows.Forms.TextBox()
        Me.Text工事場所 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Text工事名称 = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Radio合計面積 = New System.Windows.Forms.RadioButton()
        Me.Radio部屋毎面積 = New System.Windows.Forms.RadioButton()
        Me.Group合計床面積 = New System.Windows.Forms.GroupBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Text床面積合計 = New System.Windows.Forms.TextBox()
        Me.Group部屋毎面積 = New System.Windows.Forms.GroupBox()
        Me.Button床面積削除 = New System.Windows.Forms.Button()
        Me.Button床面積更新 = New System.Windows.Forms.Button()
        Me.Button床面積追加 = New System.Windows.Forms.Button()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label床面積合計 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Combo面積居室名 = New System.Windows.Forms.ComboBox()
        Me.Combo階数 = New System.Windows.Forms.ComboBox()
        Me.Label床面積 = New System.Windows.Forms.Label()
        Me.Label登録数 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Text部屋寸法２ = New System.Windows.Forms.TextBox()
        Me.Text部屋寸法１ = New System.Windows.Forms.TextBox()
        Me.Button床面積次 = New System.Windows.Forms.Button()
        Me.Button床面積前 = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label窓真上割合 = New System.Windows.Forms.Label()
        Me.Label窓北割合 = New System.Windows.Forms.Label()
        Me.Label窓西割合 = New System.Windows.Forms.Label()
        Me.Label窓南割合 = New System.Windows.Forms.Label()
        Me.Label窓東割合 = New System.Windows.Forms.Label()
        Me.Label窓合計面積 = New System.Windows.Forms.Label()
        Me.Label窓真上面積 = New System.Windows.Forms.Label()
        Me.Label窓北面積 = New System.Windows.Forms.Label()
        Me.Label窓西面積 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Text窓箇所 = New System.Windows.Forms.TextBox()
        Me.Button窓面積削除 = New System.Windows.Forms.Button()
        Me.Button窓面積更新 = New System.Windows.Forms.Button()
        Me.Button窓面積追加 = New System.Windows.Forms.Button()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label窓南面積 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Combo窓居室名 = New System.Windows.Forms.ComboBox()
        Me.Combo窓位置 = New System.Windows.Forms.ComboBox()
        Me.Label窓東面積 = New System.Windows.Forms.Label()
        Me.Label窓登録数 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Text窓寸法２ = New System.Windows.Forms.TextBox()
        Me.Text窓寸法１ = New System.Windows.Forms.TextBox()
        Me.Button窓面積次 = New System.Windows.Forms.Button()
        Me.Button窓面積前 = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStrip新規 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip読込 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip保存 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip印刷 = New System.Windows.Forms.ToolStripButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Group合計床面積.SuspendLayout()
        Me.Group部屋毎面積.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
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
        Me.TabPage2.Controls.Add(Me.Radio合計面積)
        Me.TabPage2.Controls.Add(Me.Radio部屋毎面積)
        Me.TabPage2.Controls.Add(Me.Group合計床面積)
        Me.TabPage2.Controls.Add(Me.Group部屋毎面積)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(634, 478)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "居室の床面積"
        '
        'Radio合計面積
        '
        Me.Radio合計面積.AutoSize = True
        Me.Radio合計面積.Location = New System.Drawing.Point(11, 272)
        Me.Radio合計面積.Name = "Radio合計面積"
        Me.Radio合計面積.Size = New System.Drawing.Size(133, 16)
        Me.Radio合計面積.TabIndex = 7
        Me.Radio合計面積.Text = "面積の合計を入力する"
        Me.Radio合計面積.UseVisualStyleBackColor = True
        '
        'Radio部屋毎面積
        '
        Me.Radio部屋毎面積.AutoSize = True
        Me.Radio部屋毎面積.Checked = True
        Me.Radio部屋毎面積.Location = New System.Drawing.Point(11, 16)
        Me.Radio部屋毎面積.Name = "Radio部屋毎面積"
        Me.Radio部屋毎面積.Size = New System.Drawing.Size(144, 16)
        Me.Radio部屋毎面積.TabIndex = 6
        Me.Radio部屋毎面積.TabStop = True
        Me.Radio部屋毎面積.Text = "部屋毎に面積を入力する"
        Me.Radio部屋毎面積.UseVisualStyleBackColor = True
        '
        'Group合計床面積
        '
        Me.Group合計床面積.Controls.Add(Me.Label40)
        Me.Group合計床面積.Controls.Add(Me.Label39)
        Me.Group合計床面積.Controls.Add(Me.Text床面積合計)
        Me.Group合計床面積.ForeColor = System.Drawing.Color.Black
        Me.Group合計床面積.Location = New System.Drawing.Point(11, 294)
        Me.Group合計床面積.Name = "Group合計床面積"
        Me.Group合計床面積.Size = New System.Drawing.Size(610, 70)
        Me.Group合計床面積.TabIndex = 5
        Me.Group合計床面積.TabStop = False
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.SystemColors.Control
        Me.Label40.Location = New System.Drawing.Point(267, 30)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(17, 12)
        Me.Label40.TabIndex = 42
        Me.Label40.Text = "㎡"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.SystemColors.Control
        Me.Label39.Location = New System.Drawing.Point(42, 30)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(65, 12)
        Me.Label39.TabIndex = 31
        Me.Label39.Text = "合計床面積"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text床面積合計
        '
        Me.Text床面積合計.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text床面積合計.Location = New System.Drawing.Point(116, 27)
        Me.Text床面積合計.Name = "Text床面積合計"
        Me.Text床面積合計.Size = New System.Drawing.Size(145, 19)
        Me.Text床面積合計.TabIndex = 27
        '
        'Group部屋毎面積
        '
        Me.Group部屋毎面積.Controls.Add(Me.Button床面積削除)
        Me.Group部屋毎面積.Controls.Add(Me.Button床面積更新)
        Me.Group部屋毎面積.Controls.Add(Me.Button床面積追加)
        Me.Group部屋毎面積.Controls.Add(Me.Label25)
        Me.Group部屋毎面積.Controls.Add(Me.Label24)
        Me.Group部屋毎面積.Controls.Add(Me.Label床面積合計)
        Me.Group部屋毎面積.Controls.Add(Me.Label22)
        Me.Group部屋毎面積.Controls.Add(Me.Label21)
        Me.Group部屋毎面積.Controls.Add(Me.Combo面積居室名)
        Me.Group部屋毎面積.Controls.Add(Me.Combo階数)
        Me.Group部屋毎面積.Controls.Add(Me.Label床面積)
        Me.Group部屋毎面積.Controls.Add(Me.Label登録数)
        Me.Group部屋毎面積.Controls.Add(Me.Label19)
        Me.Group部屋毎面積.Controls.Add(Me.Label18)
        Me.Group部屋毎面積.Controls.Add(Me.Label17)
        Me.Group部屋毎面積.Controls.Add(Me.Label16)
        Me.Group部屋毎面積.Controls.Add(Me.Label15)
        Me.Group部屋毎面積.Controls.Add(Me.Label14)
        Me.Group部屋毎面積.Controls.Add(Me.Text部屋寸法２)
        Me.Group部屋毎面積.Controls.Add(Me.Text部屋寸法１)
        Me.Group部屋毎面積.Controls.Add(Me.Button床面積次)
        Me.Group部屋毎面積.Controls.Add(Me.Button床面積前)
        Me.Group部屋毎面積.ForeColor = System.Drawing.Color.Black
        Me.Group部屋毎面積.Location = New System.Drawing.Point(11, 38)
        Me.Group部屋毎面積.Name = "Group部屋毎面積"
        Me.Group部屋毎面積.Size = New System.Drawing.Size(610, 206)
        Me.Group部屋毎面積.TabIndex = 1
        Me.Group部屋毎面積.TabStop = False
        '
        'Button床面積削除
        '
        Me.Button床面積削除.Location = New System.Drawing.Point(514, 15)
        Me.Button床面積削除.Name = "Button床面積削除"
        Me.Button床面積削除.Size = New System.Drawing.Size(69, 46)
        Me.Button床面積削除.TabIndex = 44
        Me.Button床面積削除.Tag = "2"
        Me.Button床面積削除.Text = "削　除"
        Me.Button床面積削除.UseVisualStyleBackColor = True
        '
        'Button床面積更新
        '
        Me.Button床面積更新.Location = New System.Drawing.Point(439, 15)
        Me.Button床面積更新.Name = "Button床面積更新"
        Me.Button床面積更新.Size = New System.Drawing.Size(69, 46)
        Me.Button床面積更新.TabIndex = 43
        Me.Button床面積更新.Tag = "1"
        Me.Button床面積更新.Text = "更　新"
        Me.Button床面積更新.UseVisualStyleBackColor = True
        '
        'Button床面積追加
        '
        Me.Button床面積追加.Location = New System.Drawing.Point(364, 15)
        Me.Button床面積追加.Name = "Button床面積追加"
        Me.Button床面積追加.Size = New System.Drawing.Size(69, 46)
        Me.Button床面積追加.TabIndex = 42
        Me.Button床面積追加.Tag = "0"
        Me.Button床面積追加.Text = "追加登録"
        Me.Button床面積追加.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Location = New System.Drawing.Point(267, 159)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(17, 12)
        Me.Label25.TabIndex = 41
        Me.Label25.Text = "㎡"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Location = New System.Drawing.Point(267, 131)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(17, 12)
        Me.Label24.TabIndex = 40
        Me.Label24.Text = "㎡"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label床面積合計
        '
        Me.Label床面積合計.BackColor = System.Drawing.Color.White
        Me.Label床面積合計.ForeColor = System.Drawing.Color.Black
        Me.Label床面積合計.Location = New System.Drawing.Point(116, 156)
        Me.Label床面積合計.Name = "Label床面積合計"
        Me.Label床面積合計.Size = New System.Drawing.Size(145, 19)
        Me.Label床面積合計.TabIndex = 39
        Me.Label床面積合計.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Location = New System.Drawing.Point(267, 95)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(17, 12)
        Me.Label22.TabIndex = 38
        Me.Label22.Text = "ｍ"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Location = New System.Drawing.Point(267, 70)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(17, 12)
        Me.Label21.TabIndex = 37
        Me.Label21.Text = "ｍ"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Combo面積居室名
        '
        Me.Combo面積居室名.FormattingEnabled = True
        Me.Combo面積居室名.Location = New System.Drawing.Point(116, 41)
        Me.Combo面積居室名.Name = "Combo面積居室名"
        Me.Combo面積居室名.Size = New System.Drawing.Size(171, 20)
        Me.Combo面積居室名.TabIndex = 36
        '
        'Combo階数
        '
        Me.Combo階数.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo階数.FormattingEnabled = True
        Me.Combo階数.Location = New System.Drawing.Point(116, 15)
        Me.Combo階数.Name = "Combo階数"
        Me.Combo階数.Size = New System.Drawing.Size(171, 20)
        Me.Combo階数.TabIndex = 35
        '
        'Label床面積
        '
        Me.Label床面積.BackColor = System.Drawing.Color.White
        Me.Label床面積.ForeColor = System.Drawing.Color.Black
        Me.Label床面積.Location = New System.Drawing.Point(116, 128)
        Me.Label床面積.Name = "Label床面積"
        Me.Label床面積.Size = New System.Drawing.Size(145, 19)
        Me.Label床面積.TabIndex = 34
        Me.Label床面積.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label登録数
        '
        Me.Label登録数.BackColor = System.Drawing.Color.White
        Me.Label登録数.ForeColor = System.Drawing.Color.Black
        Me.Label登録数.Location = New System.Drawing.Point(439, 67)
        Me.Label登録数.Name = "Label登録数"
        Me.Label登録数.Size = New System.Drawing.Size(69, 12)
        Me.Label登録数.TabIndex = 33
        Me.Label登録数.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Location = New System.Drawing.Point(42, 159)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(53, 12)
        Me.Label19.TabIndex = 32
        Me.Label19.Text = "合計面積"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Location = New System.Drawing.Point(42, 131)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(41, 12)
        Me.Label18.TabIndex = 31
        Me.Label18.Text = "面　積"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Location = New System.Drawing.Point(42, 95)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(71, 12)
        Me.Label17.TabIndex = 30
        Me.Label17.Text = "部屋寸法(2)"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Location = New System.Drawing.Point(42, 70)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(71, 12)
        Me.Label16.TabIndex = 29
        Me.Label16.Text = "部屋寸法(1)"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Location = New System.Drawing.Point(42, 44)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(65, 12)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "居室　室名"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Location = New System.Drawing.Point(42, 18)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(53, 12)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "階　　数"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text部屋寸法２
        '
        Me.Text部屋寸法２.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text部屋寸法２.Location = New System.Drawing.Point(116, 92)
        Me.Text部屋寸法２.Name = "Text部屋寸法２"
        Me.Text部屋寸法２.Size = New System.Drawing.Size(145, 19)
        Me.Text部屋寸法２.TabIndex = 25
        '
        'Text部屋寸法１
        '
        Me.Text部屋寸法１.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text部屋寸法１.Location = New System.Drawing.Point(116, 67)
        Me.Text部屋寸法１.Name = "Text部屋寸法１"
        Me.Text部屋寸法１.Size = New System.Drawing.Size(145, 19)
        Me.Text部屋寸法１.TabIndex = 24
        '
        'Button床面積次
        '
        Me.Button床面積次.BackColor = System.Drawing.SystemColors.Control
        Me.Button床面積次.Image = CType(resources.GetObject("Button床面積次.Image"), System.Drawing.Image)
        Me.Button床面積次.Location = New System.Drawing.Point(478, 86)
        Me.Button床面積次.Name = "Button床面積次"
        Me.Button床面積次.Size = New System.Drawing.Size(30, 30)
        Me.Button床面積次.TabIndex = 23
        Me.Button床面積次.Tag = "0"
        Me.ToolTip1.SetToolTip(Me.Button床面積次, "次のデータ")
        Me.Button床面積次.UseVisualStyleBackColor = False
        '
        'Button床面積前
        '
        Me.Button床面積前.BackColor = System.Drawing.SystemColors.Control
        Me.Button床面積前.Image = CType(resources.GetObject("Button床面積前.Image"), System.Drawing.Image)
        Me.Button床面積前.Location = New System.Drawing.Point(439, 86)
        Me.Button床面積前.Name = "Button床面積前"
        Me.Button床面積前.Size = New System.Drawing.Size(30, 30)
        Me.Button床面積前.TabIndex = 22
        Me.Button床面積前.Tag = "1"
        Me.ToolTip1.SetToolTip(Me.Button床面積前, "前のデータ")
        Me.Button床面積前.UseVisualStyleBackColor = False
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.GroupBox4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 21)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(634, 478)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "開口部の面積"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label窓真上割合)
        Me.GroupBox4.Controls.Add(Me.Label窓北割合)
        Me.GroupBox4.Controls.Add(Me.Label窓西割合)
        Me.GroupBox4.Controls.Add(Me.Label窓南割合)
        Me.GroupBox4.Controls.Add(Me.Label窓東割合)
        Me.GroupBox4.Controls.Add(Me.Label窓合計面積)
        Me.GroupBox4.Controls.Add(Me.Label窓真上面積)
        Me.GroupBox4.Controls.Add(Me.Label窓北面積)
        Me.GroupBox4.Controls.Add(Me.Label窓西面積)
        Me.GroupBox4.Controls.Add(Me.Label45)
        Me.GroupBox4.Controls.Add(Me.Label44)
        Me.GroupBox4.Controls.Add(Me.Label43)
        Me.GroupBox4.Controls.Add(Me.Label42)
        Me.GroupBox4.Controls.Add(Me.Label41)
        Me.GroupBox4.Controls.Add(Me.Text窓箇所)
        Me.GroupBox4.Controls.Add(Me.Button窓面積削除)
        Me.GroupBox4.Controls.Add(Me.Button窓面積更新)
        Me.GroupBox4.Controls.Add(Me.Button窓面積追加)
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Controls.Add(Me.Label窓南面積)
        Me.GroupBox4.Controls.Add(Me.Label29)
        Me.GroupBox4.Controls.Add(Me.Label30)
        Me.GroupBox4.Controls.Add(Me.Combo窓居室名)
        Me.GroupBox4.Controls.Add(Me.Combo窓位置)
        Me.GroupBox4.Controls.Add(Me.Label窓東面積)
        Me.GroupBox4.Controls.Add(Me.Label窓登録数)
        Me.GroupBox4.Controls.Add(Me.Label33)
        Me.GroupBox4.Controls.Add(Me.Label34)
        Me.GroupBox4.Controls.Add(Me.Label35)
        Me.GroupBox4.Controls.Add(Me.Label36)
        Me.GroupBox4.Controls.Add(Me.Label37)
        Me.GroupBox4.Controls.Add(Me.Label38)
        Me.GroupBox4.Controls.Add(Me.Text窓寸法２)
        Me.GroupBox4.Controls.Add(Me.Text窓寸法１)
        Me.GroupBox4.Controls.Add(Me.Button窓面積次)
        Me.GroupBox4.Controls.Add(Me.Button窓面積前)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(11, 38)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(610, 323)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        '
        'Label窓真上割合
        '
        Me.Label窓真上割合.BackColor = System.Drawing.Color.White
        Me.Label窓真上割合.ForeColor = System.Drawing.Color.Black
        Me.Label窓真上割合.Location = New System.Drawing.Point(212, 254)
        Me.Label窓真上割合.Name = "Label窓真上割合"
        Me.Label窓真上割合.Size = New System.Drawing.Size(49, 19)
        Me.Label窓真上割合.TabIndex = 59
        Me.Label窓真上割合.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label窓北割合
        '
        Me.Label窓北割合.BackColor = System.Drawing.Color.White
        Me.Label窓北割合.ForeColor = System.Drawing.Color.Black
        Me.Label窓北割合.Location = New System.Drawing.Point(212, 229)
        Me.Label窓北割合.Name = "Label窓北割合"
        Me.Label窓北割合.Size = New System.Drawing.Size(49, 19)
        Me.Label窓北割合.TabIndex = 58
        Me.Label窓北割合.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label窓西割合
        '
        Me.Label窓西割合.BackColor = System.Drawing.Color.White
        Me.Label窓西割合.ForeColor = System.Drawing.Color.Black
        Me.Label窓西割合.Location = New System.Drawing.Point(212, 204)
        Me.Label窓西割合.Name = "Label窓西割合"
        Me.Label窓西割合.Size = New System.Drawing.Size(49, 19)
        Me.Label窓西割合.TabIndex = 57
        Me.Label窓西割合.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label窓南割合
        '
        Me.Label窓南割合.BackColor = System.Drawing.Color.White
        Me.Label窓南割合.ForeColor = System.Drawing.Color.Black
        Me.Label窓南割合.Location = New System.Drawing.Point(212, 179)
        Me.Label窓南割合.Name = "Label窓南割合"
        Me.Label窓南割合.Size = New System.Drawing.Size(49, 19)
        Me.Label窓南割合.TabIndex = 56
        Me.Label窓南割合.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label窓東割合
        '
        Me.Label窓東割合.BackColor = System.Drawing.Color.White
        Me.Label窓東割合.ForeColor = System.Drawing.Color.Black
        Me.Label窓東割合.Location = New System.Drawing.Point(212, 154)
        Me.Label窓東割合.Name = "Label窓東割合"
        Me.Label窓東割合.Size = New System.Drawing.Size(49, 19)
        Me.Label窓東割合.TabIndex = 55
        Me.Label窓東割合.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label窓合計面積
        '
        Me.Label窓合計面積.BackColor = System.Drawing.Color.White
        Me.Label窓合計面積.ForeColor = System.Drawing.Color.Black
        Me.Label窓合計面積.Location = New System.Drawing.Point(116, 279)
        Me.Label窓合計面積.Name = "Label窓合計面積"
        Me.Label窓合計面積.Size = New System.Drawing.Size(70, 19)
        Me.Label窓合計面積.TabIndex = 54
        Me.Label窓合計面積.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label窓真上面積
        '
        Me.Label窓真上面積.BackColor = System.Drawing.Color.White
        Me.Label窓真上面積.ForeColor = System.Drawing.Color.Black
        Me.Label窓真上面積.Location = New System.Drawing.Point(116, 254)
        Me.Label窓真上面積.Name = "Label窓真上面積"
        Me.Label窓真上面積.Size = New System.Drawing.Size(70, 19)
        Me.Label窓真上面積.TabIndex = 53
        Me.Label窓真上面積.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label窓北面積
        '
        Me.Label窓北面積.BackColor = System.Drawing.Color.White
        Me.Label窓北面積.ForeColor = System.Drawing.Color.Black
        Me.Label窓北面積.Location = New System.Drawing.Point(116, 229)
        Me.Label窓北面積.Name = "Label窓北面積"
        Me.Label窓北面積.Size = New System.Drawing.Size(70, 19)
        Me.Label窓北面積.TabIndex = 52
        Me.Label窓北面積.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label窓西面積
        '
        Me.Label窓西面積.BackColor = System.Drawing.Color.White
        Me.Label窓西面積.ForeColor = System.Drawing.Color.Black
        Me.Label窓西面積.Location = New System.Drawing.Point(116, 204)
        Me.Label窓西面積.Name = "Label窓西面積"
        Me.Label窓西面積.Size = New System.Drawing.Size(70, 19)
        Me.Label窓西面積.TabIndex = 51
        Me.Label窓西面積.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.SystemColors.Control
        Me.Label45.Location = New System.Drawing.Point(78, 282)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(29, 12)
        Me.Label45.TabIndex = 50
        Me.Label45.Text = "合計"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.SystemColors.Control
        Me.Label44.Location = New System.Drawing.Point(78, 257)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(29, 12)
        Me.Label44.TabIndex = 49
        Me.Label44.Text = "真上"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.SystemColors.Control
        Me.Label43.Location = New System.Drawing.Point(78, 232)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(29, 12)
        Me.Label43.TabIndex = 48
        Me.Label43.Text = "北側"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.SystemColors.Control
        Me.Label42.Location = New System.Drawing.Point(78, 207)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(29, 12)
        Me.Label42.TabIndex = 47
        Me.Label42.Text = "西側"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.SystemColors.Control
        Me.Label41.Location = New System.Drawing.Point(42, 120)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(65, 12)
        Me.Label41.TabIndex = 46
        Me.Label41.Text = "窓の箇所数"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text窓箇所
        '
        Me.Text窓箇所.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text窓箇所.Location = New System.Drawing.Point(116, 117)
        Me.Text窓箇所.Name = "Text窓箇所"
        Me.Text窓箇所.Size = New System.Drawing.Size(145, 19)
        Me.Text窓箇所.TabIndex = 45
        '
        'Button窓面積削除
        '
        Me.Button窓面積削除.Location = New System.Drawing.Point(514, 15)
        Me.Button窓面積削除.Name = "Button窓面積削除"
        Me.Button窓面積削除.Size = New System.Drawing.Size(69, 46)
        Me.Button窓面積削除.TabIndex = 44
        Me.Button窓面積削除.Tag = "2"
        Me.Button窓面積削除.Text = "削　除"
        Me.Button窓面積削除.UseVisualStyleBackColor = True
        '
        'Button窓面積更新
        '
        Me.Button窓面積更新.Location = New System.Drawing.Point(439, 15)
        Me.Button窓面積更新.Name = "Button窓面積更新"
        Me.Button窓面積更新.Size = New System.Drawing.Size(69, 46)
        Me.Button窓面積更新.TabIndex = 43
        Me.Button窓面積更新.Tag = "1"
        Me.Button窓面積更新.Text = "更　新"
        Me.Button窓面積更新.UseVisualStyleBackColor = True
        '
        'Button窓面積追加
        '
        Me.Button窓面積追加.Location = New System.Drawing.Point(364, 15)
        Me.Button窓面積追加.Name = "Button窓面積追加"
        Me.Button窓面積追加.Size = New System.Drawing.Size(69, 46)
        Me.Button窓面積追加.TabIndex = 42
        Me.Button窓面積追加.Tag = "0"
        Me.Button窓面積追加.Text = "追加登録"
        Me.Button窓面積追加.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Location = New System.Drawing.Point(267, 157)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(17, 12)
        Me.Label26.TabIndex = 41
        Me.Label26.Text = "％"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Location = New System.Drawing.Point(192, 157)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(17, 12)
        Me.Label27.TabIndex = 40
        Me.Label27.Text = "㎡"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label窓南面積
        '
        Me.Label窓南面積.BackColor = System.Drawing.Color.White
        Me.Label窓南面積.ForeColor = System.Drawing.Color.Black
        Me.Label窓南面積.Location = New System.Drawing.Point(116, 179)
        Me.Label窓南面積.Name = "Label窓南面積"
        Me.Label窓南面積.Size = New System.Drawing.Size(70, 19)
        Me.Label窓南面積.TabIndex = 39
        Me.Label窓南面積.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Location = New System.Drawing.Point(267, 95)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(17, 12)
        Me.Label29.TabIndex = 38
        Me.Label29.Text = "ｍ"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.Location = New System.Drawing.Point(267, 70)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(17, 12)
        Me.Label30.TabIndex = 37
        Me.Label30.Text = "ｍ"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Combo窓居室名
        '
        Me.Combo窓居室名.FormattingEnabled = True
        Me.Combo窓居室名.Location = New System.Drawing.Point(116, 41)
        Me.Combo窓居室名.Name = "Combo窓居室名"
        Me.Combo窓居室名.Size = New System.Drawing.Size(171, 20)
        Me.Combo窓居室名.TabIndex = 36
        '
        'Combo窓位置
        '
        Me.Combo窓位置.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo窓位置.FormattingEnabled = True
        Me.Combo窓位置.Location = New System.Drawing.Point(116, 15)
        Me.Combo窓位置.Name = "Combo窓位置"
        Me.Combo窓位置.Size = New System.Drawing.Size(171, 20)
        Me.Combo窓位置.TabIndex = 35
        '
        'Label窓東面積
        '
        Me.Label窓東面積.BackColor = System.Drawing.Color.White
        Me.Label窓東面積.ForeColor = System.Drawing.Color.Black
        Me.Label窓東面積.Location = New System.Drawing.Point(116, 154)
        Me.Label窓東面積.Name = "Label窓東面積"
        Me.Label窓東面積.Size = New System.Drawing.Size(70, 19)
        Me.Label窓東面積.TabIndex = 34
        Me.Label窓東面積.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label窓登録数
        '
        Me.Label窓登録数.BackColor = System.Drawing.Color.White
        Me.Label窓登録数.ForeColor = System.Drawing.Color.Black
        Me.Label窓登録数.Location = New System.Drawing.Point(439, 67)
        Me.Label窓登録数.Name = "Label窓登録数"
        Me.Label窓登録数.Size = New System.Drawing.Size(69, 12)
        Me.Label窓登録数.TabIndex = 33
        Me.Label窓登録数.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.SystemColors.Control
        Me.Label33.Location = New System.Drawing.Point(78, 182)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(29, 12)
        Me.Label33.TabIndex = 32
        Me.Label33.Text = "南側"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.SystemColors.Control
        Me.Label34.Location = New System.Drawing.Point(78, 157)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(29, 12)
        Me.Label34.TabIndex = 31
        Me.Label34.Text = "東側"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.SystemColors.Control
        Me.Label35.Location = New System.Drawing.Point(42, 95)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(65, 12)
        Me.Label35.TabIndex = 30
        Me.Label35.Text = "窓寸法　縦"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.SystemColors.Control
        Me.Label36.Location = New System.Drawing.Point(42, 70)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(65, 12)
        Me.Label36.TabIndex = 29
        Me.Label36.Text = "窓寸法　横"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.SystemColors.Control
        Me.Label37.Location = New System.Drawing.Point(42, 44)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(65, 12)
        Me.Label37.TabIndex = 28
        Me.Label37.Text = "居室　室名"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.SystemColors.Control
        Me.Label38.Location = New System.Drawing.Point(42, 18)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(53, 12)
        Me.Label38.TabIndex = 27
        Me.Label38.Text = "窓の位置"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text窓寸法２
        '
        Me.Text窓寸法２.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text窓寸法２.Location = New System.Drawing.Point(116, 92)
        Me.Text窓寸法２.Name = "Text窓寸法２"
        Me.Text窓寸法２.Size = New System.Drawing.Size(145, 19)
        Me.Text窓寸法２.TabIndex = 25
        '
        'Text窓寸法１
        '
        Me.Text窓寸法１.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Text窓寸法１.Location = New System.Drawing.Point(116, 67)
        Me.Text窓寸法１.Name = "Text窓寸法１"
        Me.Text窓寸法１.Size = New System.Drawing.Size(145, 19)
        Me.Text窓寸法１.TabIndex = 24
        '
        'Button窓面積次
        '
        Me.Button窓面積次.BackColor = System.Drawing.SystemColors.Control
        Me.Button窓面積次.Image = CType(resources.GetObject("Button窓面積次.Image"), System.Drawing.Image)
        Me.Button窓面積次.Location = New System.Drawing.Point(478, 86)
        Me.Button窓面積次.Name = "Button窓面積次"
        Me.Button窓面積次.Size = New System.Drawing.Size(30, 30)
        Me.Button窓面積次.TabIndex = 23
        Me.Button窓面積次.Tag = "0"
        Me.ToolTip1.SetToolTip(Me.Button窓面積次, "次のデータ")
        Me.Button窓面積次.UseVisualStyleBackColor = False
        '
        'Button窓面積前
        '
        Me.Button窓面積前.BackColor = System.Drawing.SystemColors.Control
        Me.Button窓面積前.Image = CType(resources.GetObject("Button窓面積前.Image"), System.Drawing.Image)
        Me.Button窓面積前.Location = New System.Drawing.Point(441, 86)
        Me.Button窓面積前.Name = "Button窓面積前"
        Me.Button窓面積前.Size = New System.Drawing.Size(30, 30)
        Me.Button窓面積前.TabIndex = 22
        Me.Button窓面積前.Tag = "1"
        Me.ToolTip1.SetToolTip(Me.Button窓面積前, "前のデータ")
        Me.Button窓面積前.UseVisualStyleBackColor = False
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
        'HikariMain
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
        Me.Name = "HikariMain"
        Me.Text = "光視Ｃｈｅｃｋ５"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.Group合計床面積.ResumeLayout(False)
        Me.Group合計床面積.PerformLayout()
        Me.Group部屋毎面積.ResumeLayout(False)
        Me.Group部屋毎面積.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
