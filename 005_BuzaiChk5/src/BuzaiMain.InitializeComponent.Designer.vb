Partial Class BuzaiMain
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BuzaiMain))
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
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Check全頁表示 = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Radio木材算定多雪地区 = New System.Windows.Forms.RadioButton()
        Me.Radio木材算定一般地区 = New System.Windows.Forms.RadioButton()
        Me.Group木材算定用等級 = New System.Windows.Forms.GroupBox()
        Me.Radio木材算定等級２ = New System.Windows.Forms.RadioButton()
        Me.Radio木材算定等級１ = New System.Windows.Forms.RadioButton()
        Me.Group最深積雪量 = New System.Windows.Forms.GroupBox()
        Me.Radio木材算定雪２０ = New System.Windows.Forms.RadioButton()
        Me.Radio木材算定雪１０ = New System.Windows.Forms.RadioButton()
        Me.Radio木材算定雪１５ = New System.Windows.Forms.RadioButton()
        Me.Radio木材算定雪０５ = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Radio瓦葺 = New System.Windows.Forms.RadioButton()
        Me.Radioスレート葺 = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RadioＭ１００ = New System.Windows.Forms.RadioButton()
        Me.RadioＭ９１ = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Text提出年月日 = New System.Windows.Forms.TextBox()
        Me.Text工事場所 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Text工事名称 = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Group地耐力 = New System.Windows.Forms.GroupBox()
        Me.Radio地耐力７０ = New System.Windows.Forms.RadioButton()
        Me.Radio地耐力５０ = New System.Windows.Forms.RadioButton()
        Me.Radio地耐力３０ = New System.Windows.Forms.RadioButton()
        Me.Check表示基礎 = New System.Windows.Forms.CheckBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Group基礎間隔 = New System.Windows.Forms.GroupBox()
        Me.Radio基礎間隔４５５ = New System.Windows.Forms.RadioButton()
        Me.Radio基礎間隔３６４ = New System.Windows.Forms.RadioButton()
        Me.Radio基礎間隔２７３ = New System.Windows.Forms.RadioButton()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.Radio基礎根入４５ = New System.Windows.Forms.RadioButton()
        Me.Radio基礎根入２４ = New System.Windows.Forms.RadioButton()
        Me.Radio基礎根入１２ = New System.Windows.Forms.RadioButton()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.Radio基礎立上４０ = New System.Windows.Forms.RadioButton()
        Me.Radio基礎立上３０ = New System.Windows.Forms.RadioButton()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Radioベタ基礎 = New System.Windows.Forms.RadioButton()
        Me.Radio布基礎 = New System.Windows.Forms.RadioButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Radio建物立地２階 = New System.Windows.Forms.RadioButton()
        Me.Radio建物立地平家 = New System.Windows.Forms.RadioButton()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Radio建物立地多雪 = New System.Windows.Forms.RadioButton()
        Me.Radio建物立地一般 = New System.Windows.Forms.RadioButton()
        Me.Group建物立地等級 = New System.Windows.Forms.GroupBox()
        Me.Radio建物立地等級２ = New System.Windows.Forms.RadioButton()
        Me.Radio建物立地等級１ = New System.Windows.Forms.RadioButton()
        Me.Group建物立地最深積雪 = New System.Windows.Forms.GroupBox()
        Me.Radio建物立地雪２０ = New System.Windows.Forms.RadioButton()
        Me.Radio建物立地雪１０ = New System.Windows.Forms.RadioButton()
        Me.Group建物重量 = New System.Windows.Forms.GroupBox()
        Me.Radio建物立地軽建物 = New System.Windows.Forms.RadioButton()
        Me.Radio建物立地重建物 = New System.Windows.Forms.RadioButton()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.GroupBox26 = New System.Windows.Forms.GroupBox()
        Me.Check床小梁断１２０ = New System.Windows.Forms.CheckBox()
        Me.Check床小梁断１０５ = New System.Windows.Forms.CheckBox()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.Check床小梁１８２０ = New System.Windows.Forms.CheckBox()
        Me.Check床小梁１３６５ = New System.Windows.Forms.CheckBox()
        Me.Check床小梁９１０ = New System.Windows.Forms.CheckBox()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.Radio床小梁無等級 = New System.Windows.Forms.RadioButton()
        Me.Radio床小梁ＪＡＳ = New System.Windows.Forms.RadioButton()
        Me.Check表示根太小梁 = New System.Windows.Forms.CheckBox()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.Check根太断１２０ = New System.Windows.Forms.CheckBox()
        Me.Check根太断１０５ = New System.Windows.Forms.CheckBox()
        Me.Check根太断９０ = New System.Windows.Forms.CheckBox()
        Me.Check根太断７５ = New System.Windows.Forms.CheckBox()
        Me.Check根太断６０ = New System.Windows.Forms.CheckBox()
        Me.Check根太断４５ = New System.Windows.Forms.CheckBox()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.Check根太４５５ = New System.Windows.Forms.CheckBox()
        Me.Check根太３０３ = New System.Windows.Forms.CheckBox()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.Radio根太無等級 = New System.Windows.Forms.RadioButton()
        Me.Radio根太ＪＡＳ = New System.Windows.Forms.RadioButton()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox31 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox32 = New System.Windows.Forms.GroupBox()
        Me.Check垂木断１２０ = New System.Windows.Forms.CheckBox()
        Me.Check垂木断１０５ = New System.Windows.Forms.CheckBox()
        Me.Check垂木断９０ = New System.Windows.Forms.CheckBox()
        Me.Check垂木断７５ = New System.Windows.Forms.CheckBox()
        Me.Check垂木断６０ = New System.Windows.Forms.CheckBox()
        Me.Check垂木断４５ = New System.Windows.Forms.CheckBox()
        Me.GroupBox34 = New System.Windows.Forms.GroupBox()
        Me.Radio垂木無等級 = New System.Windows.Forms.RadioButton()
        Me.Radio垂木ＪＡＳ = New System.Windows.Forms.RadioButton()
        Me.Check表示大梁垂木 = New System.Windows.Forms.CheckBox()
        Me.GroupBox27 = New System.Windows.Forms.GroupBox()
        Me.GroupBox28 = New System.Windows.Forms.GroupBox()
        Me.Check床大梁断１２０ = New System.Windows.Forms.CheckBox()
        Me.Check床大梁断１０５ = New System.Windows.Forms.CheckBox()
        Me.GroupBox29 = New System.Windows.Forms.GroupBox()
        Me.Check床大梁４５５０ = New System.Windows.Forms.CheckBox()
        Me.Check床大梁３６４０ = New System.Windows.Forms.CheckBox()
        Me.Check床大梁２７３０ = New System.Windows.Forms.CheckBox()
        Me.GroupBox30 = New System.Windows.Forms.GroupBox()
        Me.Radio床大梁無等級 = New System.Windows.Forms.RadioButton()
        Me.Radio床大梁ＪＡＳ = New System.Windows.Forms.RadioButton()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Check表示母屋小屋梁 = New System.Windows.Forms.CheckBox()
        Me.GroupBox36 = New System.Windows.Forms.GroupBox()
        Me.GroupBox39 = New System.Windows.Forms.GroupBox()
        Me.Radio母屋棟無等級 = New System.Windows.Forms.RadioButton()
        Me.Radio母屋棟ＪＡＳ = New System.Windows.Forms.RadioButton()
        Me.GroupBox33 = New System.Windows.Forms.GroupBox()
        Me.GroupBox35 = New System.Windows.Forms.GroupBox()
        Me.Check小屋梁断１２０ = New System.Windows.Forms.CheckBox()
        Me.Check小屋梁断１０５ = New System.Windows.Forms.CheckBox()
        Me.GroupBox37 = New System.Windows.Forms.GroupBox()
        Me.Radio小屋梁無等級 = New System.Windows.Forms.RadioButton()
        Me.Radio小屋梁ＪＡＳ = New System.Windows.Forms.RadioButton()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Check表示胴差 = New System.Windows.Forms.CheckBox()
        Me.Check表示軒桁 = New System.Windows.Forms.CheckBox()
        Me.Group胴差 = New System.Windows.Forms.GroupBox()
        Me.GroupBox43 = New System.Windows.Forms.GroupBox()
        Me.Check胴差断１２０ = New System.Windows.Forms.CheckBox()
        Me.Check胴差断１０５ = New System.Windows.Forms.CheckBox()
        Me.GroupBox44 = New System.Windows.Forms.GroupBox()
        Me.Radio胴差無等級 = New System.Windows.Forms.RadioButton()
        Me.Radio胴差ＪＡＳ = New System.Windows.Forms.RadioButton()
        Me.GroupBox38 = New System.Windows.Forms.GroupBox()
        Me.GroupBox40 = New System.Windows.Forms.GroupBox()
        Me.Check軒桁断１２０ = New System.Windows.Forms.CheckBox()
        Me.Check軒桁断１０５ = New System.Windows.Forms.CheckBox()
        Me.GroupBox41 = New System.Windows.Forms.GroupBox()
        Me.Radio軒桁無等級 = New System.Windows.Forms.RadioButton()
        Me.Radio軒桁ＪＡＳ = New System.Windows.Forms.RadioButton()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStrip新規 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip読込 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip保存 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip印刷 = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Group木材算定用等級.SuspendLayout()
        Me.Group最深積雪量.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Group地耐力.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.Group基礎間隔.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.Group建物立地等級.SuspendLayout()
        Me.Group建物立地最深積雪.SuspendLayout()
        Me.Group建物重量.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox31.SuspendLayout()
        Me.GroupBox32.SuspendLayout()
        Me.GroupBox34.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        Me.GroupBox29.SuspendLayout()
        Me.GroupBox30.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox36.SuspendLayout()
        Me.GroupBox39.SuspendLayout()
        Me.GroupBox33.SuspendLayout()
        Me.GroupBox35.SuspendLayout()
        Me.GroupBox37.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.Group胴差.SuspendLayout()
        Me.GroupBox43.SuspendLayout()
        Me.GroupBox44.SuspendLayout()
        Me.GroupBox38.SuspendLayout()
        Me.GroupBox40.SuspendLayout()
        Me.GroupBox41.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.ItemSize = New System.Drawing.Size(100, 17)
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
        Me.TabPage1.Controls.Add(Me.GroupBox8)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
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
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(11, 117)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(610, 149)
        Me.GroupBox2.TabIndex = 9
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
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Location = New System.Drawing.Point(30, 46)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(53, 12)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "住　所１"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Location = New System.Drawing.Point(30, 21)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(53, 12)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "郵便番号"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Check全頁表示)
        Me.GroupBox8.ForeColor = System.Drawing.Color.Black
        Me.GroupBox8.Location = New System.Drawing.Point(453, 272)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(168, 44)
        Me.GroupBox8.TabIndex = 8
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "全頁表示"
        '
        'Check全頁表示
        '
        Me.Check全頁表示.AutoSize = True
        Me.Check全頁表示.Location = New System.Drawing.Point(37, 17)
        Me.Check全頁表示.Name = "Check全頁表示"
        Me.Check全頁表示.Size = New System.Drawing.Size(67, 16)
        Me.Check全頁表示.TabIndex = 0
        Me.Check全頁表示.Text = "表示する"
        Me.Check全頁表示.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Check全頁表示.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Location = New System.Drawing.Point(41, 457)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(353, 12)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "（発行：(財)日本住宅・木材技術センター）を、お読み下さい。"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Location = New System.Drawing.Point(41, 442)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(533, 12)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "使用に関して、「木造住宅のための構造の安定に関する基準に基づく横架材及び基礎の" & _
            "スパン表」"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(41, 427)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 12)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "注意事項"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Radio木材算定多雪地区)
        Me.GroupBox5.Controls.Add(Me.Radio木材算定一般地区)
        Me.GroupBox5.Controls.Add(Me.Group木材算定用等級)
        Me.GroupBox5.Controls.Add(Me.Group最深積雪量)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Black
        Me.GroupBox5.Location = New System.Drawing.Point(11, 322)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(436, 101)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "木材算定用　立地条件"
        '
        'Radio木材算定多雪地区
        '
        Me.Radio木材算定多雪地区.AutoSize = True
        Me.Radio木材算定多雪地区.Location = New System.Drawing.Point(32, 62)
        Me.Radio木材算定多雪地区.Name = "Radio木材算定多雪地区"
        Me.Radio木材算定多雪地区.Size = New System.Drawing.Size(71, 16)
        Me.Radio木材算定多雪地区.TabIndex = 3
        Me.Radio木材算定多雪地区.TabStop = True
        Me.Radio木材算定多雪地区.Tag = "1"
        Me.Radio木材算定多雪地区.Text = "多雪地区"
        Me.Radio木材算定多雪地区.UseVisualStyleBackColor = True
        '
        'Radio木材算定一般地区
        '
        Me.Radio木材算定一般地区.AutoSize = True
        Me.Radio木材算定一般地区.Location = New System.Drawing.Point(32, 40)
        Me.Radio木材算定一般地区.Name = "Radio木材算定一般地区"
        Me.Radio木材算定一般地区.Size = New System.Drawing.Size(71, 16)
        Me.Radio木材算定一般地区.TabIndex = 2
        Me.Radio木材算定一般地区.TabStop = True
        Me.Radio木材算定一般地区.Tag = "0"
        Me.Radio木材算定一般地区.Text = "一般地区"
        Me.Radio木材算定一般地区.UseVisualStyleBackColor = True
        '
        'Group木材算定用等級
        '
        Me.Group木材算定用等級.BackColor = System.Drawing.SystemColors.Control
        Me.Group木材算定用等級.Controls.Add(Me.Radio木材算定等級２)
        Me.Group木材算定用等級.Controls.Add(Me.Radio木材算定等級１)
        Me.Group木材算定用等級.ForeColor = System.Drawing.Color.Black
        Me.Group木材算定用等級.Location = New System.Drawing.Point(328, 18)
        Me.Group木材算定用等級.Name = "Group木材算定用等級"
        Me.Group木材算定用等級.Size = New System.Drawing.Size(90, 74)
        Me.Group木材算定用等級.TabIndex = 1
        Me.Group木材算定用等級.TabStop = False
        Me.Group木材算定用等級.Text = "等級"
        '
        'Radio木材算定等級２
        '
        Me.Radio木材算定等級２.AutoSize = True
        Me.Radio木材算定等級２.Location = New System.Drawing.Point(15, 44)
        Me.Radio木材算定等級２.Name = "Radio木材算定等級２"
        Me.Radio木材算定等級２.Size = New System.Drawing.Size(59, 16)
        Me.Radio木材算定等級２.TabIndex = 5
        Me.Radio木材算定等級２.TabStop = True
        Me.Radio木材算定等級２.Text = "等級 ２"
        Me.Radio木材算定等級２.UseVisualStyleBackColor = True
        '
        'Radio木材算定等級１
        '
        Me.Radio木材算定等級１.AutoSize = True
        Me.Radio木材算定等級１.Location = New System.Drawing.Point(15, 22)
        Me.Radio木材算定等級１.Name = "Radio木材算定等級１"
        Me.Radio木材算定等級１.Size = New System.Drawing.Size(59, 16)
        Me.Radio木材算定等級１.TabIndex = 4
        Me.Radio木材算定等級１.TabStop = True
        Me.Radio木材算定等級１.Text = "等級 １"
        Me.Radio木材算定等級１.UseVisualStyleBackColor = True
        '
        'Group最深積雪量
        '
        Me.Group最深積雪量.BackColor = System.Drawing.SystemColors.Control
        Me.Group最深積雪量.Controls.Add(Me.Radio木材算定雪２０)
        Me.Group最深積雪量.Controls.Add(Me.Radio木材算定雪１０)
        Me.Group最深積雪量.Controls.Add(Me.Radio木材算定雪１５)
        Me.Group最深積雪量.Controls.Add(Me.Radio木材算定雪０５)
        Me.Group最深積雪量.ForeColor = System.Drawing.Color.Black
        Me.Group最深積雪量.Location = New System.Drawing.Point(142, 18)
        Me.Group最深積雪量.Name = "Group最深積雪量"
        Me.Group最深積雪量.Size = New System.Drawing.Size(180, 74)
        Me.Group最深積雪量.TabIndex = 0
        Me.Group最深積雪量.TabStop = False
        Me.Group最深積雪量.Text = "最深積雪量"
        '
        'Radio木材算定雪２０
        '
        Me.Radio木材算定雪２０.AutoSize = True
        Me.Radio木材算定雪２０.BackColor = System.Drawing.SystemColors.Control
        Me.Radio木材算定雪２０.Location = New System.Drawing.Point(97, 44)
        Me.Radio木材算定雪２０.Name = "Radio木材算定雪２０"
        Me.Radio木材算定雪２０.Size = New System.Drawing.Size(58, 16)
        Me.Radio木材算定雪２０.TabIndex = 6
        Me.Radio木材算定雪２０.TabStop = True
        Me.Radio木材算定雪２０.Text = "２．０ｍ"
        Me.Radio木材算定雪２０.UseVisualStyleBackColor = False
        '
        'Radio木材算定雪１０
        '
        Me.Radio木材算定雪１０.AutoSize = True
        Me.Radio木材算定雪１０.BackColor = System.Drawing.SystemColors.Control
        Me.Radio木材算定雪１０.Location = New System.Drawing.Point(15, 44)
        Me.Radio木材算定雪１０.Name = "Radio木材算定雪１０"
        Me.Radio木材算定雪１０.Size = New System.Drawing.Size(58, 16)
        Me.Radio木材算定雪１０.TabIndex = 5
        Me.Radio木材算定雪１０.TabStop = True
        Me.Radio木材算定雪１０.Text = "１．０ｍ"
        Me.Radio木材算定雪１０.UseVisualStyleBackColor = False
        '
        'Radio木材算定雪１５
        '
        Me.Radio木材算定雪１５.AutoSize = True
        Me.Radio木材算定雪１５.BackColor = System.Drawing.SystemColors.Control
        Me.Radio木材算定雪１５.Location = New System.Drawing.Point(97, 22)
        Me.Radio木材算定雪１５.Name = "Radio木材算定雪１５"
        Me.Radio木材算定雪１５.Size = New System.Drawing.Size(58, 16)
        Me.Radio木材算定雪１５.TabIndex = 4
        Me.Radio木材算定雪１５.TabStop = True
        Me.Radio木材算定雪１５.Text = "１．５ｍ"
        Me.Radio木材算定雪１５.UseVisualStyleBackColor = False
        '
        'Radio木材算定雪０５
        '
        Me.Radio木材算定雪０５.AutoSize = True
        Me.Radio木材算定雪０５.BackColor = System.Drawing.SystemColors.Control
        Me.Radio木材算定雪０５.Location = New System.Drawing.Point(15, 22)
        Me.Radio木材算定雪０５.Name = "Radio木材算定雪０５"
        Me.Radio木材算定雪０５.Size = New System.Drawing.Size(58, 16)
        Me.Radio木材算定雪０５.TabIndex = 3
        Me.Radio木材算定雪０５.TabStop = True
        Me.Radio木材算定雪０５.Text = "０．５ｍ"
        Me.Radio木材算定雪０５.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Radio瓦葺)
        Me.GroupBox4.Controls.Add(Me.Radioスレート葺)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(216, 272)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(231, 44)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "屋根葺材料"
        '
        'Radio瓦葺
        '
        Me.Radio瓦葺.AutoSize = True
        Me.Radio瓦葺.Location = New System.Drawing.Point(154, 17)
        Me.Radio瓦葺.Name = "Radio瓦葺"
        Me.Radio瓦葺.Size = New System.Drawing.Size(55, 16)
        Me.Radio瓦葺.TabIndex = 3
        Me.Radio瓦葺.TabStop = True
        Me.Radio瓦葺.Tag = "1"
        Me.Radio瓦葺.Text = "瓦　葺"
        Me.Radio瓦葺.UseVisualStyleBackColor = True
        '
        'Radioスレート葺
        '
        Me.Radioスレート葺.AutoSize = True
        Me.Radioスレート葺.Location = New System.Drawing.Point(22, 17)
        Me.Radioスレート葺.Name = "Radioスレート葺"
        Me.Radioスレート葺.Size = New System.Drawing.Size(95, 16)
        Me.Radioスレート葺.TabIndex = 2
        Me.Radioスレート葺.TabStop = True
        Me.Radioスレート葺.Tag = "0"
        Me.Radioスレート葺.Text = "石綿スレート葺"
        Me.Radioスレート葺.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RadioＭ１００)
        Me.GroupBox3.Controls.Add(Me.RadioＭ９１)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(11, 272)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(199, 44)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "モジュール"
        '
        'RadioＭ１００
        '
        Me.RadioＭ１００.AutoSize = True
        Me.RadioＭ１００.Location = New System.Drawing.Point(107, 17)
        Me.RadioＭ１００.Name = "RadioＭ１００"
        Me.RadioＭ１００.Size = New System.Drawing.Size(62, 16)
        Me.RadioＭ１００.TabIndex = 1
        Me.RadioＭ１００.TabStop = True
        Me.RadioＭ１００.Tag = "1"
        Me.RadioＭ１００.Text = "１００cm"
        Me.RadioＭ１００.UseVisualStyleBackColor = True
        '
        'RadioＭ９１
        '
        Me.RadioＭ９１.AutoSize = True
        Me.RadioＭ９１.Location = New System.Drawing.Point(32, 17)
        Me.RadioＭ９１.Name = "RadioＭ９１"
        Me.RadioＭ９１.Size = New System.Drawing.Size(54, 16)
        Me.RadioＭ９１.TabIndex = 0
        Me.RadioＭ９１.TabStop = True
        Me.RadioＭ９１.Tag = "0"
        Me.RadioＭ９１.Text = "９１cm"
        Me.RadioＭ９１.UseVisualStyleBackColor = True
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
        Me.TabPage2.Controls.Add(Me.Group地耐力)
        Me.TabPage2.Controls.Add(Me.Check表示基礎)
        Me.TabPage2.Controls.Add(Me.GroupBox7)
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(634, 478)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "基礎"
        '
        'Group地耐力
        '
        Me.Group地耐力.Controls.Add(Me.Radio地耐力７０)
        Me.Group地耐力.Controls.Add(Me.Radio地耐力５０)
        Me.Group地耐力.Controls.Add(Me.Radio地耐力３０)
        Me.Group地耐力.ForeColor = System.Drawing.Color.Black
        Me.Group地耐力.Location = New System.Drawing.Point(11, 331)
        Me.Group地耐力.Name = "Group地耐力"
        Me.Group地耐力.Size = New System.Drawing.Size(400, 47)
        Me.Group地耐力.TabIndex = 4
        Me.Group地耐力.TabStop = False
        Me.Group地耐力.Text = "地耐力"
        '
        'Radio地耐力７０
        '
        Me.Radio地耐力７０.AutoSize = True
        Me.Radio地耐力７０.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio地耐力７０.Location = New System.Drawing.Point(283, 21)
        Me.Radio地耐力７０.Name = "Radio地耐力７０"
        Me.Radio地耐力７０.Size = New System.Drawing.Size(98, 16)
        Me.Radio地耐力７０.TabIndex = 2
        Me.Radio地耐力７０.TabStop = True
        Me.Radio地耐力７０.Text = "７０kN/m2以上"
        Me.Radio地耐力７０.UseVisualStyleBackColor = True
        '
        'Radio地耐力５０
        '
        Me.Radio地耐力５０.AutoSize = True
        Me.Radio地耐力５０.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio地耐力５０.Location = New System.Drawing.Point(156, 21)
        Me.Radio地耐力５０.Name = "Radio地耐力５０"
        Me.Radio地耐力５０.Size = New System.Drawing.Size(98, 16)
        Me.Radio地耐力５０.TabIndex = 1
        Me.Radio地耐力５０.TabStop = True
        Me.Radio地耐力５０.Text = "５０kN/m2以上"
        Me.Radio地耐力５０.UseVisualStyleBackColor = True
        '
        'Radio地耐力３０
        '
        Me.Radio地耐力３０.AutoSize = True
        Me.Radio地耐力３０.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio地耐力３０.Location = New System.Drawing.Point(28, 21)
        Me.Radio地耐力３０.Name = "Radio地耐力３０"
        Me.Radio地耐力３０.Size = New System.Drawing.Size(98, 16)
        Me.Radio地耐力３０.TabIndex = 0
        Me.Radio地耐力３０.TabStop = True
        Me.Radio地耐力３０.Text = "３０kN/m2以上"
        Me.Radio地耐力３０.UseVisualStyleBackColor = True
        '
        'Check表示基礎
        '
        Me.Check表示基礎.AutoSize = True
        Me.Check表示基礎.Location = New System.Drawing.Point(541, 16)
        Me.Check表示基礎.Name = "Check表示基礎"
        Me.Check表示基礎.Size = New System.Drawing.Size(56, 16)
        Me.Check表示基礎.TabIndex = 2
        Me.Check表示基礎.Text = "表　示"
        Me.Check表示基礎.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Group基礎間隔)
        Me.GroupBox7.Controls.Add(Me.GroupBox16)
        Me.GroupBox7.Controls.Add(Me.GroupBox15)
        Me.GroupBox7.Controls.Add(Me.GroupBox14)
        Me.GroupBox7.ForeColor = System.Drawing.Color.Black
        Me.GroupBox7.Location = New System.Drawing.Point(11, 202)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(610, 123)
        Me.GroupBox7.TabIndex = 1
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "基　礎"
        '
        'Group基礎間隔
        '
        Me.Group基礎間隔.Controls.Add(Me.Radio基礎間隔４５５)
        Me.Group基礎間隔.Controls.Add(Me.Radio基礎間隔３６４)
        Me.Group基礎間隔.Controls.Add(Me.Radio基礎間隔２７３)
        Me.Group基礎間隔.ForeColor = System.Drawing.Color.Black
        Me.Group基礎間隔.Location = New System.Drawing.Point(461, 18)
        Me.Group基礎間隔.Name = "Group基礎間隔"
        Me.Group基礎間隔.Size = New System.Drawing.Size(120, 90)
        Me.Group基礎間隔.TabIndex = 6
        Me.Group基礎間隔.TabStop = False
        Me.Group基礎間隔.Text = "基礎間隔"
        '
        'Radio基礎間隔４５５
        '
        Me.Radio基礎間隔４５５.AutoSize = True
        Me.Radio基礎間隔４５５.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio基礎間隔４５５.Location = New System.Drawing.Point(14, 65)
        Me.Radio基礎間隔４５５.Name = "Radio基礎間隔４５５"
        Me.Radio基礎間隔４５５.Size = New System.Drawing.Size(90, 16)
        Me.Radio基礎間隔４５５.TabIndex = 2
        Me.Radio基礎間隔４５５.TabStop = True
        Me.Radio基礎間隔４５５.Text = "４．５５ｍ以内"
        Me.Radio基礎間隔４５５.UseVisualStyleBackColor = True
        '
        'Radio基礎間隔３６４
        '
        Me.Radio基礎間隔３６４.AutoSize = True
        Me.Radio基礎間隔３６４.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio基礎間隔３６４.Location = New System.Drawing.Point(14, 43)
        Me.Radio基礎間隔３６４.Name = "Radio基礎間隔３６４"
        Me.Radio基礎間隔３６４.Size = New System.Drawing.Size(90, 16)
        Me.Radio基礎間隔３６４.TabIndex = 1
        Me.Radio基礎間隔３６４.TabStop = True
        Me.Radio基礎間隔３６４.Text = "３．６４ｍ以内"
        Me.Radio基礎間隔３６４.UseVisualStyleBackColor = True
        '
        'Radio基礎間隔２７３
        '
        Me.Radio基礎間隔２７３.AutoSize = True
        Me.Radio基礎間隔２７３.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio基礎間隔２７３.Location = New System.Drawing.Point(14, 21)
        Me.Radio基礎間隔２７３.Name = "Radio基礎間隔２７３"
        Me.Radio基礎間隔２７３.Size = New System.Drawing.Size(90, 16)
        Me.Radio基礎間隔２７３.TabIndex = 0
        Me.Radio基礎間隔２７３.TabStop = True
        Me.Radio基礎間隔２７３.Text = "２．７３ｍ以内"
        Me.Radio基礎間隔２７３.UseVisualStyleBackColor = True
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.Radio基礎根入４５)
        Me.GroupBox16.Controls.Add(Me.Radio基礎根入２４)
        Me.GroupBox16.Controls.Add(Me.Radio基礎根入１２)
        Me.GroupBox16.ForeColor = System.Drawing.Color.Black
        Me.GroupBox16.Location = New System.Drawing.Point(308, 18)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(120, 90)
        Me.GroupBox16.TabIndex = 5
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "根入れ深さ"
        '
        'Radio基礎根入４５
        '
        Me.Radio基礎根入４５.AutoSize = True
        Me.Radio基礎根入４５.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio基礎根入４５.Location = New System.Drawing.Point(14, 65)
        Me.Radio基礎根入４５.Name = "Radio基礎根入４５"
        Me.Radio基礎根入４５.Size = New System.Drawing.Size(81, 16)
        Me.Radio基礎根入４５.TabIndex = 2
        Me.Radio基礎根入４５.TabStop = True
        Me.Radio基礎根入４５.Text = "４５ｃｍ以上"
        Me.Radio基礎根入４５.UseVisualStyleBackColor = True
        '
        'Radio基礎根入２４
        '
        Me.Radio基礎根入２４.AutoSize = True
        Me.Radio基礎根入２４.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio基礎根入２４.Location = New System.Drawing.Point(14, 43)
        Me.Radio基礎根入２４.Name = "Radio基礎根入２４"
        Me.Radio基礎根入２４.Size = New System.Drawing.Size(81, 16)
        Me.Radio基礎根入２４.TabIndex = 1
        Me.Radio基礎根入２４.TabStop = True
        Me.Radio基礎根入２４.Text = "２４ｃｍ以上"
        Me.Radio基礎根入２４.UseVisualStyleBackColor = True
        '
        'Radio基礎根入１２
        '
        Me.Radio基礎根入１２.AutoSize = True
        Me.Radio基礎根入１２.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio基礎根入１２.Location = New System.Drawing.Point(14, 21)
        Me.Radio基礎根入１２.Name = "Radio基礎根入１２"
        Me.Radio基礎根入１２.Size = New System.Drawing.Size(81, 16)
        Me.Radio基礎根入１２.TabIndex = 0
        Me.Radio基礎根入１２.TabStop = True
        Me.Radio基礎根入１２.Text = "１２ｃｍ以上"
        Me.Radio基礎根入１２.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Radio基礎立上４０)
        Me.GroupBox15.Controls.Add(Me.Radio基礎立上３０)
        Me.GroupBox15.ForeColor = System.Drawing.Color.Black
        Me.GroupBox15.Location = New System.Drawing.Point(159, 18)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(120, 69)
        Me.GroupBox15.TabIndex = 4
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "立上り高さ"
        '
        'Radio基礎立上４０
        '
        Me.Radio基礎立上４０.AutoSize = True
        Me.Radio基礎立上４０.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio基礎立上４０.Location = New System.Drawing.Point(14, 43)
        Me.Radio基礎立上４０.Name = "Radio基礎立上４０"
        Me.Radio基礎立上４０.Size = New System.Drawing.Size(81, 16)
        Me.Radio基礎立上４０.TabIndex = 1
        Me.Radio基礎立上４０.TabStop = True
        Me.Radio基礎立上４０.Text = "４０ｃｍ以上"
        Me.Radio基礎立上４０.UseVisualStyleBackColor = True
        '
        'Radio基礎立上３０
        '
        Me.Radio基礎立上３０.AutoSize = True
        Me.Radio基礎立上３０.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio基礎立上３０.Location = New System.Drawing.Point(14, 21)
        Me.Radio基礎立上３０.Name = "Radio基礎立上３０"
        Me.Radio基礎立上３０.Size = New System.Drawing.Size(81, 16)
        Me.Radio基礎立上３０.TabIndex = 0
        Me.Radio基礎立上３０.TabStop = True
        Me.Radio基礎立上３０.Text = "３０ｃｍ以上"
        Me.Radio基礎立上３０.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Radioベタ基礎)
        Me.GroupBox14.Controls.Add(Me.Radio布基礎)
        Me.GroupBox14.ForeColor = System.Drawing.Color.Black
        Me.GroupBox14.Location = New System.Drawing.Point(14, 18)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(120, 69)
        Me.GroupBox14.TabIndex = 3
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "基礎形式"
        '
        'Radioベタ基礎
        '
        Me.Radioベタ基礎.AutoSize = True
        Me.Radioベタ基礎.Location = New System.Drawing.Point(14, 43)
        Me.Radioベタ基礎.Name = "Radioベタ基礎"
        Me.Radioベタ基礎.Size = New System.Drawing.Size(65, 16)
        Me.Radioベタ基礎.TabIndex = 1
        Me.Radioベタ基礎.TabStop = True
        Me.Radioベタ基礎.Text = "ベタ基礎"
        Me.Radioベタ基礎.UseVisualStyleBackColor = True
        '
        'Radio布基礎
        '
        Me.Radio布基礎.AutoSize = True
        Me.Radio布基礎.Location = New System.Drawing.Point(14, 21)
        Me.Radio布基礎.Name = "Radio布基礎"
        Me.Radio布基礎.Size = New System.Drawing.Size(59, 16)
        Me.Radio布基礎.TabIndex = 0
        Me.Radio布基礎.TabStop = True
        Me.Radio布基礎.Text = "布基礎"
        Me.Radio布基礎.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.GroupBox10)
        Me.GroupBox6.Controls.Add(Me.GroupBox9)
        Me.GroupBox6.ForeColor = System.Drawing.Color.Black
        Me.GroupBox6.Location = New System.Drawing.Point(11, 38)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(610, 158)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "建　物"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Radio建物立地２階)
        Me.GroupBox10.Controls.Add(Me.Radio建物立地平家)
        Me.GroupBox10.ForeColor = System.Drawing.Color.Black
        Me.GroupBox10.Location = New System.Drawing.Point(479, 18)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(125, 70)
        Me.GroupBox10.TabIndex = 1
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "階数"
        '
        'Radio建物立地２階
        '
        Me.Radio建物立地２階.AutoSize = True
        Me.Radio建物立地２階.Location = New System.Drawing.Point(19, 43)
        Me.Radio建物立地２階.Name = "Radio建物立地２階"
        Me.Radio建物立地２階.Size = New System.Drawing.Size(55, 16)
        Me.Radio建物立地２階.TabIndex = 8
        Me.Radio建物立地２階.TabStop = True
        Me.Radio建物立地２階.Text = "２階建"
        Me.Radio建物立地２階.UseVisualStyleBackColor = True
        '
        'Radio建物立地平家
        '
        Me.Radio建物立地平家.AutoSize = True
        Me.Radio建物立地平家.Location = New System.Drawing.Point(19, 21)
        Me.Radio建物立地平家.Name = "Radio建物立地平家"
        Me.Radio建物立地平家.Size = New System.Drawing.Size(59, 16)
        Me.Radio建物立地平家.TabIndex = 7
        Me.Radio建物立地平家.TabStop = True
        Me.Radio建物立地平家.Text = "平家建"
        Me.Radio建物立地平家.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Radio建物立地多雪)
        Me.GroupBox9.Controls.Add(Me.Radio建物立地一般)
        Me.GroupBox9.Controls.Add(Me.Group建物立地等級)
        Me.GroupBox9.Controls.Add(Me.Group建物立地最深積雪)
        Me.GroupBox9.Controls.Add(Me.Group建物重量)
        Me.GroupBox9.ForeColor = System.Drawing.Color.Black
        Me.GroupBox9.Location = New System.Drawing.Point(9, 18)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(464, 130)
        Me.GroupBox9.TabIndex = 0
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "立地条件"
        '
        'Radio建物立地多雪
        '
        Me.Radio建物立地多雪.AutoSize = True
        Me.Radio建物立地多雪.Location = New System.Drawing.Point(19, 71)
        Me.Radio建物立地多雪.Name = "Radio建物立地多雪"
        Me.Radio建物立地多雪.Size = New System.Drawing.Size(71, 16)
        Me.Radio建物立地多雪.TabIndex = 5
        Me.Radio建物立地多雪.TabStop = True
        Me.Radio建物立地多雪.Text = "多雪地区"
        Me.Radio建物立地多雪.UseVisualStyleBackColor = True
        '
        'Radio建物立地一般
        '
        Me.Radio建物立地一般.AutoSize = True
        Me.Radio建物立地一般.Location = New System.Drawing.Point(19, 39)
        Me.Radio建物立地一般.Name = "Radio建物立地一般"
        Me.Radio建物立地一般.Size = New System.Drawing.Size(71, 16)
        Me.Radio建物立地一般.TabIndex = 4
        Me.Radio建物立地一般.TabStop = True
        Me.Radio建物立地一般.Text = "一般地区"
        Me.Radio建物立地一般.UseVisualStyleBackColor = True
        '
        'Group建物立地等級
        '
        Me.Group建物立地等級.Controls.Add(Me.Radio建物立地等級２)
        Me.Group建物立地等級.Controls.Add(Me.Radio建物立地等級１)
        Me.Group建物立地等級.ForeColor = System.Drawing.Color.Black
        Me.Group建物立地等級.Location = New System.Drawing.Point(299, 71)
        Me.Group建物立地等級.Name = "Group建物立地等級"
        Me.Group建物立地等級.Size = New System.Drawing.Size(158, 47)
        Me.Group建物立地等級.TabIndex = 3
        Me.Group建物立地等級.TabStop = False
        Me.Group建物立地等級.Text = "等級"
        '
        'Radio建物立地等級２
        '
        Me.Radio建物立地等級２.AutoSize = True
        Me.Radio建物立地等級２.Location = New System.Drawing.Point(84, 21)
        Me.Radio建物立地等級２.Name = "Radio建物立地等級２"
        Me.Radio建物立地等級２.Size = New System.Drawing.Size(55, 16)
        Me.Radio建物立地等級２.TabIndex = 7
        Me.Radio建物立地等級２.TabStop = True
        Me.Radio建物立地等級２.Text = "等級２"
        Me.Radio建物立地等級２.UseVisualStyleBackColor = True
        '
        'Radio建物立地等級１
        '
        Me.Radio建物立地等級１.AutoSize = True
        Me.Radio建物立地等級１.Location = New System.Drawing.Point(14, 21)
        Me.Radio建物立地等級１.Name = "Radio建物立地等級１"
        Me.Radio建物立地等級１.Size = New System.Drawing.Size(55, 16)
        Me.Radio建物立地等級１.TabIndex = 6
        Me.Radio建物立地等級１.TabStop = True
        Me.Radio建物立地等級１.Text = "等級１"
        Me.Radio建物立地等級１.UseVisualStyleBackColor = True
        '
        'Group建物立地最深積雪
        '
        Me.Group建物立地最深積雪.Controls.Add(Me.Radio建物立地雪２０)
        Me.Group建物立地最深積雪.Controls.Add(Me.Radio建物立地雪１０)
        Me.Group建物立地最深積雪.ForeColor = System.Drawing.Color.Black
        Me.Group建物立地最深積雪.Location = New System.Drawing.Point(109, 71)
        Me.Group建物立地最深積雪.Name = "Group建物立地最深積雪"
        Me.Group建物立地最深積雪.Size = New System.Drawing.Size(184, 47)
        Me.Group建物立地最深積雪.TabIndex = 2
        Me.Group建物立地最深積雪.TabStop = False
        Me.Group建物立地最深積雪.Text = "最深積雪量"
        '
        'Radio建物立地雪２０
        '
        Me.Radio建物立地雪２０.AutoSize = True
        Me.Radio建物立地雪２０.BackColor = System.Drawing.SystemColors.Control
        Me.Radio建物立地雪２０.Location = New System.Drawing.Point(107, 21)
        Me.Radio建物立地雪２０.Name = "Radio建物立地雪２０"
        Me.Radio建物立地雪２０.Size = New System.Drawing.Size(58, 16)
        Me.Radio建物立地雪２０.TabIndex = 8
        Me.Radio建物立地雪２０.TabStop = True
        Me.Radio建物立地雪２０.Text = "２．０ｍ"
        Me.Radio建物立地雪２０.UseVisualStyleBackColor = False
        '
        'Radio建物立地雪１０
        '
        Me.Radio建物立地雪１０.AutoSize = True
        Me.Radio建物立地雪１０.BackColor = System.Drawing.SystemColors.Control
        Me.Radio建物立地雪１０.Location = New System.Drawing.Point(14, 21)
        Me.Radio建物立地雪１０.Name = "Radio建物立地雪１０"
        Me.Radio建物立地雪１０.Size = New System.Drawing.Size(58, 16)
        Me.Radio建物立地雪１０.TabIndex = 7
        Me.Radio建物立地雪１０.TabStop = True
        Me.Radio建物立地雪１０.Text = "１．０ｍ"
        Me.Radio建物立地雪１０.UseVisualStyleBackColor = False
        '
        'Group建物重量
        '
        Me.Group建物重量.Controls.Add(Me.Radio建物立地軽建物)
        Me.Group建物重量.Controls.Add(Me.Radio建物立地重建物)
        Me.Group建物重量.ForeColor = System.Drawing.Color.Black
        Me.Group建物重量.Location = New System.Drawing.Point(109, 18)
        Me.Group建物重量.Name = "Group建物重量"
        Me.Group建物重量.Size = New System.Drawing.Size(349, 47)
        Me.Group建物重量.TabIndex = 1
        Me.Group建物重量.TabStop = False
        Me.Group建物重量.Text = "建物重量"
        '
        'Radio建物立地軽建物
        '
        Me.Radio建物立地軽建物.AutoSize = True
        Me.Radio建物立地軽建物.Location = New System.Drawing.Point(205, 21)
        Me.Radio建物立地軽建物.Name = "Radio建物立地軽建物"
        Me.Radio建物立地軽建物.Size = New System.Drawing.Size(69, 16)
        Me.Radio建物立地軽建物.TabIndex = 6
        Me.Radio建物立地軽建物.TabStop = True
        Me.Radio建物立地軽建物.Text = "軽い建物"
        Me.Radio建物立地軽建物.UseVisualStyleBackColor = True
        '
        'Radio建物立地重建物
        '
        Me.Radio建物立地重建物.AutoSize = True
        Me.Radio建物立地重建物.Location = New System.Drawing.Point(53, 21)
        Me.Radio建物立地重建物.Name = "Radio建物立地重建物"
        Me.Radio建物立地重建物.Size = New System.Drawing.Size(69, 16)
        Me.Radio建物立地重建物.TabIndex = 5
        Me.Radio建物立地重建物.TabStop = True
        Me.Radio建物立地重建物.Text = "重い建物"
        Me.Radio建物立地重建物.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.GroupBox23)
        Me.TabPage3.Controls.Add(Me.Check表示根太小梁)
        Me.TabPage3.Controls.Add(Me.GroupBox19)
        Me.TabPage3.Location = New System.Drawing.Point(4, 21)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(634, 478)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "根太・床小梁"
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.GroupBox26)
        Me.GroupBox23.Controls.Add(Me.GroupBox25)
        Me.GroupBox23.Controls.Add(Me.GroupBox24)
        Me.GroupBox23.ForeColor = System.Drawing.Color.Black
        Me.GroupBox23.Location = New System.Drawing.Point(11, 184)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(610, 140)
        Me.GroupBox23.TabIndex = 4
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "床小梁"
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.Check床小梁断１２０)
        Me.GroupBox26.Controls.Add(Me.Check床小梁断１０５)
        Me.GroupBox26.ForeColor = System.Drawing.Color.Black
        Me.GroupBox26.Location = New System.Drawing.Point(331, 27)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(120, 95)
        Me.GroupBox26.TabIndex = 7
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "小梁断面巾"
        '
        'Check床小梁断１２０
        '
        Me.Check床小梁断１２０.AutoSize = True
        Me.Check床小梁断１２０.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check床小梁断１２０.Location = New System.Drawing.Point(20, 40)
        Me.Check床小梁断１２０.Name = "Check床小梁断１２０"
        Me.Check床小梁断１２０.Size = New System.Drawing.Size(64, 16)
        Me.Check床小梁断１２０.TabIndex = 1
        Me.Check床小梁断１２０.Text = "120 mm"
        Me.Check床小梁断１２０.UseVisualStyleBackColor = True
        '
        'Check床小梁断１０５
        '
        Me.Check床小梁断１０５.AutoSize = True
        Me.Check床小梁断１０５.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check床小梁断１０５.Location = New System.Drawing.Point(20, 18)
        Me.Check床小梁断１０５.Name = "Check床小梁断１０５"
        Me.Check床小梁断１０５.Size = New System.Drawing.Size(64, 16)
        Me.Check床小梁断１０５.TabIndex = 0
        Me.Check床小梁断１０５.Text = "105 mm"
        Me.Check床小梁断１０５.UseVisualStyleBackColor = True
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.Check床小梁１８２０)
        Me.GroupBox25.Controls.Add(Me.Check床小梁１３６５)
        Me.GroupBox25.Controls.Add(Me.Check床小梁９１０)
        Me.GroupBox25.ForeColor = System.Drawing.Color.Black
        Me.GroupBox25.Location = New System.Drawing.Point(180, 27)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(120, 95)
        Me.GroupBox25.TabIndex = 6
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "小梁間隔"
        '
        'Check床小梁１８２０
        '
        Me.Check床小梁１８２０.AutoSize = True
        Me.Check床小梁１８２０.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check床小梁１８２０.Location = New System.Drawing.Point(20, 66)
        Me.Check床小梁１８２０.Name = "Check床小梁１８２０"
        Me.Check床小梁１８２０.Size = New System.Drawing.Size(63, 16)
        Me.Check床小梁１８２０.TabIndex = 2
        Me.Check床小梁１８２０.Text = "1.820 m"
        Me.Check床小梁１８２０.UseVisualStyleBackColor = True
        '
        'Check床小梁１３６５
        '
        Me.Check床小梁１３６５.AutoSize = True
        Me.Check床小梁１３６５.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check床小梁１３６５.Location = New System.Drawing.Point(20, 44)
        Me.Check床小梁１３６５.Name = "Check床小梁１３６５"
        Me.Check床小梁１３６５.Size = New System.Drawing.Size(63, 16)
        Me.Check床小梁１３６５.TabIndex = 1
        Me.Check床小梁１３６５.Text = "1.365 m"
        Me.Check床小梁１３６５.UseVisualStyleBackColor = True
        '
        'Check床小梁９１０
        '
        Me.Check床小梁９１０.AutoSize = True
        Me.Check床小梁９１０.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check床小梁９１０.Location = New System.Drawing.Point(20, 22)
        Me.Check床小梁９１０.Name = "Check床小梁９１０"
        Me.Check床小梁９１０.Size = New System.Drawing.Size(63, 16)
        Me.Check床小梁９１０.TabIndex = 0
        Me.Check床小梁９１０.Text = "0.910 m"
        Me.Check床小梁９１０.UseVisualStyleBackColor = True
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.Radio床小梁無等級)
        Me.GroupBox24.Controls.Add(Me.Radio床小梁ＪＡＳ)
        Me.GroupBox24.ForeColor = System.Drawing.Color.Black
        Me.GroupBox24.Location = New System.Drawing.Point(29, 27)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(120, 95)
        Me.GroupBox24.TabIndex = 5
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "規格"
        '
        'Radio床小梁無等級
        '
        Me.Radio床小梁無等級.AutoSize = True
        Me.Radio床小梁無等級.Location = New System.Drawing.Point(14, 43)
        Me.Radio床小梁無等級.Name = "Radio床小梁無等級"
        Me.Radio床小梁無等級.Size = New System.Drawing.Size(71, 16)
        Me.Radio床小梁無等級.TabIndex = 1
        Me.Radio床小梁無等級.TabStop = True
        Me.Radio床小梁無等級.Text = "無等級材"
        Me.Radio床小梁無等級.UseVisualStyleBackColor = True
        '
        'Radio床小梁ＪＡＳ
        '
        Me.Radio床小梁ＪＡＳ.AutoSize = True
        Me.Radio床小梁ＪＡＳ.Location = New System.Drawing.Point(14, 21)
        Me.Radio床小梁ＪＡＳ.Name = "Radio床小梁ＪＡＳ"
        Me.Radio床小梁ＪＡＳ.Size = New System.Drawing.Size(84, 16)
        Me.Radio床小梁ＪＡＳ.TabIndex = 0
        Me.Radio床小梁ＪＡＳ.TabStop = True
        Me.Radio床小梁ＪＡＳ.Text = "ＪＡＳ規格材"
        Me.Radio床小梁ＪＡＳ.UseVisualStyleBackColor = True
        '
        'Check表示根太小梁
        '
        Me.Check表示根太小梁.AutoSize = True
        Me.Check表示根太小梁.Location = New System.Drawing.Point(541, 16)
        Me.Check表示根太小梁.Name = "Check表示根太小梁"
        Me.Check表示根太小梁.Size = New System.Drawing.Size(56, 16)
        Me.Check表示根太小梁.TabIndex = 3
        Me.Check表示根太小梁.Text = "表　示"
        Me.Check表示根太小梁.UseVisualStyleBackColor = True
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.Label14)
        Me.GroupBox19.Controls.Add(Me.GroupBox22)
        Me.GroupBox19.Controls.Add(Me.GroupBox21)
        Me.GroupBox19.Controls.Add(Me.GroupBox20)
        Me.GroupBox19.ForeColor = System.Drawing.Color.Black
        Me.GroupBox19.Location = New System.Drawing.Point(11, 38)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(610, 140)
        Me.GroupBox19.TabIndex = 0
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "根　太"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(27, 102)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(122, 20)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = "材種：　杉"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.Check根太断１２０)
        Me.GroupBox22.Controls.Add(Me.Check根太断１０５)
        Me.GroupBox22.Controls.Add(Me.Check根太断９０)
        Me.GroupBox22.Controls.Add(Me.Check根太断７５)
        Me.GroupBox22.Controls.Add(Me.Check根太断６０)
        Me.GroupBox22.Controls.Add(Me.Check根太断４５)
        Me.GroupBox22.ForeColor = System.Drawing.Color.Black
        Me.GroupBox22.Location = New System.Drawing.Point(331, 27)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(254, 95)
        Me.GroupBox22.TabIndex = 6
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "根太断面　b x h mm"
        '
        'Check根太断１２０
        '
        Me.Check根太断１２０.AutoSize = True
        Me.Check根太断１２０.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check根太断１２０.Location = New System.Drawing.Point(146, 65)
        Me.Check根太断１２０.Name = "Check根太断１２０"
        Me.Check根太断１２０.Size = New System.Drawing.Size(68, 16)
        Me.Check根太断１２０.TabIndex = 6
        Me.Check根太断１２０.Text = "45 x 120"
        Me.Check根太断１２０.UseVisualStyleBackColor = True
        '
        'Check根太断１０５
        '
        Me.Check根太断１０５.AutoSize = True
        Me.Check根太断１０５.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check根太断１０５.Location = New System.Drawing.Point(146, 43)
        Me.Check根太断１０５.Name = "Check根太断１０５"
        Me.Check根太断１０５.Size = New System.Drawing.Size(68, 16)
        Me.Check根太断１０５.TabIndex = 5
        Me.Check根太断１０５.Text = "45 x 105"
        Me.Check根太断１０５.UseVisualStyleBackColor = True
        '
        'Check根太断９０
        '
        Me.Check根太断９０.AutoSize = True
        Me.Check根太断９０.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check根太断９０.Location = New System.Drawing.Point(146, 21)
        Me.Check根太断９０.Name = "Check根太断９０"
        Me.Check根太断９０.Size = New System.Drawing.Size(62, 16)
        Me.Check根太断９０.TabIndex = 4
        Me.Check根太断９０.Text = "45 x 90"
        Me.Check根太断９０.UseVisualStyleBackColor = True
        '
        'Check根太断７５
        '
        Me.Check根太断７５.AutoSize = True
        Me.Check根太断７５.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check根太断７５.Location = New System.Drawing.Point(32, 65)
        Me.Check根太断７５.Name = "Check根太断７５"
        Me.Check根太断７５.Size = New System.Drawing.Size(62, 16)
        Me.Check根太断７５.TabIndex = 2
        Me.Check根太断７５.Text = "45 x 75"
        Me.Check根太断７５.UseVisualStyleBackColor = True
        '
        'Check根太断６０
        '
        Me.Check根太断６０.AutoSize = True
        Me.Check根太断６０.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check根太断６０.Location = New System.Drawing.Point(32, 43)
        Me.Check根太断６０.Name = "Check根太断６０"
        Me.Check根太断６０.Size = New System.Drawing.Size(62, 16)
        Me.Check根太断６０.TabIndex = 1
        Me.Check根太断６０.Text = "45 x 60"
        Me.Check根太断６０.UseVisualStyleBackColor = True
        '
        'Check根太断４５
        '
        Me.Check根太断４５.AutoSize = True
        Me.Check根太断４５.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check根太断４５.Location = New System.Drawing.Point(32, 22)
        Me.Check根太断４５.Name = "Check根太断４５"
        Me.Check根太断４５.Size = New System.Drawing.Size(62, 16)
        Me.Check根太断４５.TabIndex = 0
        Me.Check根太断４５.Text = "45 x 45"
        Me.Check根太断４５.UseVisualStyleBackColor = True
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.Check根太４５５)
        Me.GroupBox21.Controls.Add(Me.Check根太３０３)
        Me.GroupBox21.ForeColor = System.Drawing.Color.Black
        Me.GroupBox21.Location = New System.Drawing.Point(180, 27)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(120, 95)
        Me.GroupBox21.TabIndex = 5
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "根太間隔"
        '
        'Check根太４５５
        '
        Me.Check根太４５５.AutoSize = True
        Me.Check根太４５５.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check根太４５５.Location = New System.Drawing.Point(20, 44)
        Me.Check根太４５５.Name = "Check根太４５５"
        Me.Check根太４５５.Size = New System.Drawing.Size(63, 16)
        Me.Check根太４５５.TabIndex = 1
        Me.Check根太４５５.Text = "0.455 m"
        Me.Check根太４５５.UseVisualStyleBackColor = True
        '
        'Check根太３０３
        '
        Me.Check根太３０３.AutoSize = True
        Me.Check根太３０３.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check根太３０３.Location = New System.Drawing.Point(20, 21)
        Me.Check根太３０３.Name = "Check根太３０３"
        Me.Check根太３０３.Size = New System.Drawing.Size(63, 16)
        Me.Check根太３０３.TabIndex = 0
        Me.Check根太３０３.Text = "0.303 m"
        Me.Check根太３０３.UseVisualStyleBackColor = True
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.Radio根太無等級)
        Me.GroupBox20.Controls.Add(Me.Radio根太ＪＡＳ)
        Me.GroupBox20.ForeColor = System.Drawing.Color.Black
        Me.GroupBox20.Location = New System.Drawing.Point(29, 27)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(120, 69)
        Me.GroupBox20.TabIndex = 4
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "規格"
        '
        'Radio根太無等級
        '
        Me.Radio根太無等級.AutoSize = True
        Me.Radio根太無等級.Location = New System.Drawing.Point(14, 43)
        Me.Radio根太無等級.Name = "Radio根太無等級"
        Me.Radio根太無等級.Size = New System.Drawing.Size(71, 16)
        Me.Radio根太無等級.TabIndex = 1
        Me.Radio根太無等級.TabStop = True
        Me.Radio根太無等級.Text = "無等級材"
        Me.Radio根太無等級.UseVisualStyleBackColor = True
        '
        'Radio根太ＪＡＳ
        '
        Me.Radio根太ＪＡＳ.AutoSize = True
        Me.Radio根太ＪＡＳ.Location = New System.Drawing.Point(14, 21)
        Me.Radio根太ＪＡＳ.Name = "Radio根太ＪＡＳ"
        Me.Radio根太ＪＡＳ.Size = New System.Drawing.Size(84, 16)
        Me.Radio根太ＪＡＳ.TabIndex = 0
        Me.Radio根太ＪＡＳ.TabStop = True
        Me.Radio根太ＪＡＳ.Text = "ＪＡＳ規格材"
        Me.Radio根太ＪＡＳ.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.Controls.Add(Me.GroupBox31)
        Me.TabPage4.Controls.Add(Me.Check表示大梁垂木)
        Me.TabPage4.Controls.Add(Me.GroupBox27)
        Me.TabPage4.Location = New System.Drawing.Point(4, 21)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(634, 478)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "床大梁・垂木"
        '
        'GroupBox31
        '
        Me.GroupBox31.Controls.Add(Me.Label15)
        Me.GroupBox31.Controls.Add(Me.GroupBox32)
        Me.GroupBox31.Controls.Add(Me.GroupBox34)
        Me.GroupBox31.ForeColor = System.Drawing.Color.Black
        Me.GroupBox31.Location = New System.Drawing.Point(11, 184)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Size = New System.Drawing.Size(610, 140)
        Me.GroupBox31.TabIndex = 7
        Me.GroupBox31.TabStop = False
        Me.GroupBox31.Text = "垂　木"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(449, 45)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(132, 41)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "　材種　　： 杉　" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　垂木間隔：455mm"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox32
        '
        Me.GroupBox32.Controls.Add(Me.Check垂木断１２０)
        Me.GroupBox32.Controls.Add(Me.Check垂木断１０５)
        Me.GroupBox32.Controls.Add(Me.Check垂木断９０)
        Me.GroupBox32.Controls.Add(Me.Check垂木断７５)
        Me.GroupBox32.Controls.Add(Me.Check垂木断６０)
        Me.GroupBox32.Controls.Add(Me.Check垂木断４５)
        Me.GroupBox32.ForeColor = System.Drawing.Color.Black
        Me.GroupBox32.Location = New System.Drawing.Point(180, 27)
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Size = New System.Drawing.Size(254, 95)
        Me.GroupBox32.TabIndex = 6
        Me.GroupBox32.TabStop = False
        Me.GroupBox32.Text = "垂木断面　b x h mm"
        '
        'Check垂木断１２０
        '
        Me.Check垂木断１２０.AutoSize = True
        Me.Check垂木断１２０.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check垂木断１２０.Location = New System.Drawing.Point(146, 65)
        Me.Check垂木断１２０.Name = "Check垂木断１２０"
        Me.Check垂木断１２０.Size = New System.Drawing.Size(68, 16)
        Me.Check垂木断１２０.TabIndex = 6
        Me.Check垂木断１２０.Text = "45 x 120"
        Me.Check垂木断１２０.UseVisualStyleBackColor = True
        '
        'Check垂木断１０５
        '
        Me.Check垂木断１０５.AutoSize = True
        Me.Check垂木断１０５.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check垂木断１０５.Location = New System.Drawing.Point(146, 43)
        Me.Check垂木断１０５.Name = "Check垂木断１０５"
        Me.Check垂木断１０５.Size = New System.Drawing.Size(68, 16)
        Me.Check垂木断１０５.TabIndex = 5
        Me.Check垂木断１０５.Text = "45 x 105"
        Me.Check垂木断１０５.UseVisualStyleBackColor = True
        '
        'Check垂木断９０
        '
        Me.Check垂木断９０.AutoSize = True
        Me.Check垂木断９０.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check垂木断９０.Location = New System.Drawing.Point(146, 21)
        Me.Check垂木断９０.Name = "Check垂木断９０"
        Me.Check垂木断９０.Size = New System.Drawing.Size(62, 16)
        Me.Check垂木断９０.TabIndex = 4
        Me.Check垂木断９０.Text = "45 x 90"
        Me.Check垂木断９０.UseVisualStyleBackColor = True
        '
        'Check垂木断７５
        '
        Me.Check垂木断７５.AutoSize = True
        Me.Check垂木断７５.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check垂木断７５.Location = New System.Drawing.Point(32, 65)
        Me.Check垂木断７５.Name = "Check垂木断７５"
        Me.Check垂木断７５.Size = New System.Drawing.Size(62, 16)
        Me.Check垂木断７５.TabIndex = 2
        Me.Check垂木断７５.Text = "45 x 75"
        Me.Check垂木断７５.UseVisualStyleBackColor = True
        '
        'Check垂木断６０
        '
        Me.Check垂木断６０.AutoSize = True
        Me.Check垂木断６０.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check垂木断６０.Location = New System.Drawing.Point(32, 43)
        Me.Check垂木断６０.Name = "Check垂木断６０"
        Me.Check垂木断６０.Size = New System.Drawing.Size(62, 16)
        Me.Check垂木断６０.TabIndex = 1
        Me.Check垂木断６０.Text = "45 x 60"
        Me.Check垂木断６０.UseVisualStyleBackColor = True
        '
        'Check垂木断４５
        '
        Me.Check垂木断４５.AutoSize = True
        Me.Check垂木断４５.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check垂木断４５.Location = New System.Drawing.Point(32, 22)
        Me.Check垂木断４５.Name = "Check垂木断４５"
        Me.Check垂木断４５.Size = New System.Drawing.Size(62, 16)
        Me.Check垂木断４５.TabIndex = 0
        Me.Check垂木断４５.Text = "45 x 45"
        Me.Check垂木断４５.UseVisualStyleBackColor = True
        '
        'GroupBox34
        '
        Me.GroupBox34.Controls.Add(Me.Radio垂木無等級)
        Me.GroupBox34.Controls.Add(Me.Radio垂木ＪＡＳ)
        Me.GroupBox34.ForeColor = System.Drawing.Color.Black
        Me.GroupBox34.Location = New System.Drawing.Point(29, 27)
        Me.GroupBox34.Name = "GroupBox34"
        Me.GroupBox34.Size = New System.Drawing.Size(120, 69)
        Me.GroupBox34.TabIndex = 4
        Me.GroupBox34.TabStop = False
        Me.GroupBox34.Text = "規格"
        '
        'Radio垂木無等級
        '
        Me.Radio垂木無等級.AutoSize = True
        Me.Radio垂木無等級.Location = New System.Drawing.Point(14, 43)
        Me.Radio垂木無等級.Name = "Radio垂木無等級"
        Me.Radio垂木無等級.Size = New System.Drawing.Size(71, 16)
        Me.Radio垂木無等級.TabIndex = 1
        Me.Radio垂木無等級.TabStop = True
        Me.Radio垂木無等級.Text = "無等級材"
        Me.Radio垂木無等級.UseVisualStyleBackColor = True
        '
        'Radio垂木ＪＡＳ
        '
        Me.Radio垂木ＪＡＳ.AutoSize = True
        Me.Radio垂木ＪＡＳ.Location = New System.Drawing.Point(14, 21)
        Me.Radio垂木ＪＡＳ.Name = "Radio垂木ＪＡＳ"
        Me.Radio垂木ＪＡＳ.Size = New System.Drawing.Size(84, 16)
        Me.Radio垂木ＪＡＳ.TabIndex = 0
        Me.Radio垂木ＪＡＳ.TabStop = True
        Me.Radio垂木ＪＡＳ.Text = "ＪＡＳ規格材"
        Me.Radio垂木ＪＡＳ.UseVisualStyleBackColor = True
        '
        'Check表示大梁垂木
        '
        Me.Check表示大梁垂木.AutoSize = True
        Me.Check表示大梁垂木.Location = New System.Drawing.Point(541, 16)
        Me.Check表示大梁垂木.Name = "Check表示大梁垂木"
        Me.Check表示大梁垂木.Size = New System.Drawing.Size(56, 16)
        Me.Check表示大梁垂木.TabIndex = 6
        Me.Check表示大梁垂木.Text = "表　示"
        Me.Check表示大梁垂木.UseVisualStyleBackColor = True
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.GroupBox28)
        Me.GroupBox27.Controls.Add(Me.GroupBox29)
        Me.GroupBox27.Controls.Add(Me.GroupBox30)
        Me.GroupBox27.ForeColor = System.Drawing.Color.Black
        Me.GroupBox27.Location = New System.Drawing.Point(11, 38)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(610, 140)
        Me.GroupBox27.TabIndex = 5
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "床大梁"
        '
        'GroupBox28
        '
        Me.GroupBox28.Controls.Add(Me.Check床大梁断１２０)
        Me.GroupBox28.Controls.Add(Me.Check床大梁断１０５)
        Me.GroupBox28.ForeColor = System.Drawing.Color.Black
        Me.GroupBox28.Location = New System.Drawing.Point(331, 27)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(120, 95)
        Me.GroupBox28.TabIndex = 7
        Me.GroupBox28.TabStop = False
        Me.GroupBox28.Text = "大梁断面巾"
        '
        'Check床大梁断１２０
        '
        Me.Check床大梁断１２０.AutoSize = True
        Me.Check床大梁断１２０.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check床大梁断１２０.Location = New System.Drawing.Point(20, 40)
        Me.Check床大梁断１２０.Name = "Check床大梁断１２０"
        Me.Check床大梁断１２０.Size = New System.Drawing.Size(64, 16)
        Me.Check床大梁断１２０.TabIndex = 1
        Me.Check床大梁断１２０.Text = "120 mm"
        Me.Check床大梁断１２０.UseVisualStyleBackColor = True
        '
        'Check床大梁断１０５
        '
        Me.Check床大梁断１０５.AutoSize = True
        Me.Check床大梁断１０５.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check床大梁断１０５.Location = New System.Drawing.Point(20, 18)
        Me.Check床大梁断１０５.Name = "Check床大梁断１０５"
        Me.Check床大梁断１０５.Size = New System.Drawing.Size(64, 16)
        Me.Check床大梁断１０５.TabIndex = 0
        Me.Check床大梁断１０５.Text = "105 mm"
        Me.Check床大梁断１０５.UseVisualStyleBackColor = True
        '
        'GroupBox29
        '
        Me.GroupBox29.Controls.Add(Me.Check床大梁４５５０)
        Me.GroupBox29.Controls.Add(Me.Check床大梁３６４０)
        Me.GroupBox29.Controls.Add(Me.Check床大梁２７３０)
        Me.GroupBox29.ForeColor = System.Drawing.Color.Black
        Me.GroupBox29.Location = New System.Drawing.Point(180, 27)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(120, 95)
        Me.GroupBox29.TabIndex = 6
        Me.GroupBox29.TabStop = False
        Me.GroupBox29.Text = "大梁間隔"
        '
        'Check床大梁４５５０
        '
        Me.Check床大梁４５５０.AutoSize = True
        Me.Check床大梁４５５０.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check床大梁４５５０.Location = New System.Drawing.Point(20, 66)
        Me.Check床大梁４５５０.Name = "Check床大梁４５５０"
        Me.Check床大梁４５５０.Size = New System.Drawing.Size(63, 16)
        Me.Check床大梁４５５０.TabIndex = 2
        Me.Check床大梁４５５０.Text = "4.550 m"
        Me.Check床大梁４５５０.UseVisualStyleBackColor = True
        '
        'Check床大梁３６４０
        '
        Me.Check床大梁３６４０.AutoSize = True
        Me.Check床大梁３６４０.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check床大梁３６４０.Location = New System.Drawing.Point(20, 44)
        Me.Check床大梁３６４０.Name = "Check床大梁３６４０"
        Me.Check床大梁３６４０.Size = New System.Drawing.Size(63, 16)
        Me.Check床大梁３６４０.TabIndex = 1
        Me.Check床大梁３６４０.Text = "3.640 m"
        Me.Check床大梁３６４０.UseVisualStyleBackColor = True
        '
        'Check床大梁２７３０
        '
        Me.Check床大梁２７３０.AutoSize = True
        Me.Check床大梁２７３０.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check床大梁２７３０.Location = New System.Drawing.Point(20, 22)
        Me.Check床大梁２７３０.Name = "Check床大梁２７３０"
        Me.Check床大梁２７３０.Size = New System.Drawing.Size(63, 16)
        Me.Check床大梁２７３０.TabIndex = 0
        Me.Check床大梁２７３０.Text = "2.730 m"
        Me.Check床大梁２７３０.UseVisualStyleBackColor = True
        '
        'GroupBox30
        '
        Me.GroupBox30.Controls.Add(Me.Radio床大梁無等級)
        Me.GroupBox30.Controls.Add(Me.Radio床大梁ＪＡＳ)
        Me.GroupBox30.ForeColor = System.Drawing.Color.Black
        Me.GroupBox30.Location = New System.Drawing.Point(29, 27)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Size = New System.Drawing.Size(120, 95)
        Me.GroupBox30.TabIndex = 5
        Me.GroupBox30.TabStop = False
        Me.GroupBox30.Text = "規格"
        '
        'Radio床大梁無等級
        '
        Me.Radio床大梁無等級.AutoSize = True
        Me.Radio床大梁無等級.Location = New System.Drawing.Point(14, 43)
        Me.Radio床大梁無等級.Name = "Radio床大梁無等級"
        Me.Radio床大梁無等級.Size = New System.Drawing.Size(71, 16)
        Me.Radio床大梁無等級.TabIndex = 1
        Me.Radio床大梁無等級.TabStop = True
        Me.Radio床大梁無等級.Text = "無等級材"
        Me.Radio床大梁無等級.UseVisualStyleBackColor = True
        '
        'Radio床大梁ＪＡＳ
        '
        Me.Radio床大梁ＪＡＳ.AutoSize = True
        Me.Radio床大梁ＪＡＳ.Location = New System.Drawing.Point(14, 21)
        Me.Radio床大梁ＪＡＳ.Name = "Radio床大梁ＪＡＳ"
        Me.Radio床大梁ＪＡＳ.Size = New System.Drawing.Size(84, 16)
        Me.Radio床大梁ＪＡＳ.TabIndex = 0
        Me.Radio床大梁ＪＡＳ.TabStop = True
        Me.Radio床大梁ＪＡＳ.Text = "ＪＡＳ規格材"
        Me.Radio床大梁ＪＡＳ.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage5.Controls.Add(Me.Check表示母屋小屋梁)
        Me.TabPage5.Controls.Add(Me.GroupBox36)
        Me.TabPage5.Controls.Add(Me.GroupBox33)
        Me.TabPage5.Location = New System.Drawing.Point(4, 21)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(634, 478)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "母屋・小屋梁"
        '
        'Check表示母屋小屋梁
        '
        Me.Check表示母屋小屋梁.AutoSize = True
        Me.Check表示母屋小屋梁.Location = New System.Drawing.Point(541, 16)
        Me.Check表示母屋小屋梁.Name = "Check表示母屋小屋梁"
        Me.Check表示母屋小屋梁.Size = New System.Drawing.Size(56, 16)
        Me.Check表示母屋小屋梁.TabIndex = 7
        Me.Check表示母屋小屋梁.Text = "表　示"
        Me.Check表示母屋小屋梁.UseVisualStyleBackColor = True
        '
        'GroupBox36
        '
        Me.GroupBox36.Controls.Add(Me.GroupBox39)
        Me.GroupBox36.ForeColor = System.Drawing.Color.Black
        Me.GroupBox36.Location = New System.Drawing.Point(11, 38)
        Me.GroupBox36.Name = "GroupBox36"
        Me.GroupBox36.Size = New System.Drawing.Size(610, 140)
        Me.GroupBox36.TabIndex = 6
        Me.GroupBox36.TabStop = False
        Me.GroupBox36.Text = "母屋・棟木"
        '
        'GroupBox39
        '
        Me.GroupBox39.Controls.Add(Me.Radio母屋棟無等級)
        Me.GroupBox39.Controls.Add(Me.Radio母屋棟ＪＡＳ)
        Me.GroupBox39.ForeColor = System.Drawing.Color.Black
        Me.GroupBox39.Location = New System.Drawing.Point(29, 27)
        Me.GroupBox39.Name = "GroupBox39"
        Me.GroupBox39.Size = New System.Drawing.Size(120, 95)
        Me.GroupBox39.TabIndex = 5
        Me.GroupBox39.TabStop = False
        Me.GroupBox39.Text = "規格"
        '
        'Radio母屋棟無等級
        '
        Me.Radio母屋棟無等級.AutoSize = True
        Me.Radio母屋棟無等級.Location = New System.Drawing.Point(14, 43)
        Me.Radio母屋棟無等級.Name = "Radio母屋棟無等級"
        Me.Radio母屋棟無等級.Size = New System.Drawing.Size(71, 16)
        Me.Radio母屋棟無等級.TabIndex = 1
        Me.Radio母屋棟無等級.TabStop = True
        Me.Radio母屋棟無等級.Text = "無等級材"
        Me.Radio母屋棟無等級.UseVisualStyleBackColor = True
        '
        'Radio母屋棟ＪＡＳ
        '
        Me.Radio母屋棟ＪＡＳ.AutoSize = True
        Me.Radio母屋棟ＪＡＳ.Location = New System.Drawing.Point(14, 21)
        Me.Radio母屋棟ＪＡＳ.Name = "Radio母屋棟ＪＡＳ"
        Me.Radio母屋棟ＪＡＳ.Size = New System.Drawing.Size(84, 16)
        Me.Radio母屋棟ＪＡＳ.TabIndex = 0
        Me.Radio母屋棟ＪＡＳ.TabStop = True
        Me.Radio母屋棟ＪＡＳ.Text = "ＪＡＳ規格材"
        Me.Radio母屋棟ＪＡＳ.UseVisualStyleBackColor = True
        '
        'GroupBox33
        '
        Me.GroupBox33.Controls.Add(Me.GroupBox35)
        Me.GroupBox33.Controls.Add(Me.GroupBox37)
        Me.GroupBox33.ForeColor = System.Drawing.Color.Black
        Me.GroupBox33.Location = New System.Drawing.Point(11, 184)
        Me.GroupBox33.Name = "GroupBox33"
        Me.GroupBox33.Size = New System.Drawing.Size(610, 140)
        Me.GroupBox33.TabIndex = 5
        Me.GroupBox33.TabStop = False
        Me.GroupBox33.Text = "小屋梁"
        '
        'GroupBox35
        '
        Me.GroupBox35.Controls.Add(Me.Check小屋梁断１２０)
        Me.GroupBox35.Controls.Add(Me.Check小屋梁断１０５)
        Me.GroupBox35.ForeColor = System.Drawing.Color.Black
        Me.GroupBox35.Location = New System.Drawing.Point(180, 27)
        Me.GroupBox35.Name = "GroupBox35"
        Me.GroupBox35.Size = New System.Drawing.Size(120, 95)
        Me.GroupBox35.TabIndex = 7
        Me.GroupBox35.TabStop = False
        Me.GroupBox35.Text = "小屋梁断面巾"
        '
        'Check小屋梁断１２０
        '
        Me.Check小屋梁断１２０.AutoSize = True
        Me.Check小屋梁断１２０.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check小屋梁断１２０.Location = New System.Drawing.Point(20, 40)
        Me.Check小屋梁断１２０.Name = "Check小屋梁断１２０"
        Me.Check小屋梁断１２０.Size = New System.Drawing.Size(64, 16)
        Me.Check小屋梁断１２０.TabIndex = 1
        Me.Check小屋梁断１２０.Text = "120 mm"
        Me.Check小屋梁断１２０.UseVisualStyleBackColor = True
        '
        'Check小屋梁断１０５
        '
        Me.Check小屋梁断１０５.AutoSize = True
        Me.Check小屋梁断１０５.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check小屋梁断１０５.Location = New System.Drawing.Point(20, 18)
        Me.Check小屋梁断１０５.Name = "Check小屋梁断１０５"
        Me.Check小屋梁断１０５.Size = New System.Drawing.Size(64, 16)
        Me.Check小屋梁断１０５.TabIndex = 0
        Me.Check小屋梁断１０５.Text = "105 mm"
        Me.Check小屋梁断１０５.UseVisualStyleBackColor = True
        '
        'GroupBox37
        '
        Me.GroupBox37.Controls.Add(Me.Radio小屋梁無等級)
        Me.GroupBox37.Controls.Add(Me.Radio小屋梁ＪＡＳ)
        Me.GroupBox37.ForeColor = System.Drawing.Color.Black
        Me.GroupBox37.Location = New System.Drawing.Point(29, 27)
        Me.GroupBox37.Name = "GroupBox37"
        Me.GroupBox37.Size = New System.Drawing.Size(120, 95)
        Me.GroupBox37.TabIndex = 5
        Me.GroupBox37.TabStop = False
        Me.GroupBox37.Text = "規格"
        '
        'Radio小屋梁無等級
        '
        Me.Radio小屋梁無等級.AutoSize = True
        Me.Radio小屋梁無等級.Location = New System.Drawing.Point(14, 43)
        Me.Radio小屋梁無等級.Name = "Radio小屋梁無等級"
        Me.Radio小屋梁無等級.Size = New System.Drawing.Size(71, 16)
        Me.Radio小屋梁無等級.TabIndex = 1
        Me.Radio小屋梁無等級.TabStop = True
        Me.Radio小屋梁無等級.Text = "無等級材"
        Me.Radio小屋梁無等級.UseVisualStyleBackColor = True
        '
        'Radio小屋梁ＪＡＳ
        '
        Me.Radio小屋梁ＪＡＳ.AutoSize = True
        Me.Radio小屋梁ＪＡＳ.Location = New System.Drawing.Point(14, 21)
        Me.Radio小屋梁ＪＡＳ.Name = "Radio小屋梁ＪＡＳ"
        Me.Radio小屋梁ＪＡＳ.Size = New System.Drawing.Size(84, 16)
        Me.Radio小屋梁ＪＡＳ.TabIndex = 0
        Me.Radio小屋梁ＪＡＳ.TabStop = True
        Me.Radio小屋梁ＪＡＳ.Text = "ＪＡＳ規格材"
        Me.Radio小屋梁ＪＡＳ.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage6.Controls.Add(Me.Check表示胴差)
        Me.TabPage6.Controls.Add(Me.Check表示軒桁)
        Me.TabPage6.Controls.Add(Me.Group胴差)
        Me.TabPage6.Controls.Add(Me.GroupBox38)
        Me.TabPage6.Location = New System.Drawing.Point(4, 21)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(634, 478)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "軒桁・胴差"
        '
        'Check表示胴差
        '
        Me.Check表示胴差.AutoSize = True
        Me.Check表示胴差.Location = New System.Drawing.Point(541, 210)
        Me.Check表示胴差.Name = "Check表示胴差"
        Me.Check表示胴差.Size = New System.Drawing.Size(56, 16)
        Me.Check表示胴差.TabIndex = 9
        Me.Check表示胴差.Text = "表　示"
        Me.Check表示胴差.UseVisualStyleBackColor = True
        '
        'Check表示軒桁
        '
        Me.Check表示軒桁.AutoSize = True
        Me.Check表示軒桁.Location = New System.Drawing.Point(541, 16)
        Me.Check表示軒桁.Name = "Check表示軒桁"
        Me.Check表示軒桁.Size = New System.Drawing.Size(56, 16)
        Me.Check表示軒桁.TabIndex = 8
        Me.Check表示軒桁.Text = "表　示"
        Me.Check表示軒桁.UseVisualStyleBackColor = True
        '
        'Group胴差
        '
        Me.Group胴差.Controls.Add(Me.GroupBox43)
        Me.Group胴差.Controls.Add(Me.GroupBox44)
        Me.Group胴差.ForeColor = System.Drawing.Color.Black
        Me.Group胴差.Location = New System.Drawing.Point(11, 232)
        Me.Group胴差.Name = "Group胴差"
        Me.Group胴差.Size = New System.Drawing.Size(610, 140)
        Me.Group胴差.TabIndex = 7
        Me.Group胴差.TabStop = False
        Me.Group胴差.Text = "胴差"
        '
        'GroupBox43
        '
        Me.GroupBox43.Controls.Add(Me.Check胴差断１２０)
        Me.GroupBox43.Controls.Add(Me.Check胴差断１０５)
        Me.GroupBox43.ForeColor = System.Drawing.Color.Black
        Me.GroupBox43.Location = New System.Drawing.Point(180, 27)
        Me.GroupBox43.Name = "GroupBox43"
        Me.GroupBox43.Size = New System.Drawing.Size(120, 95)
        Me.GroupBox43.TabIndex = 7
        Me.GroupBox43.TabStop = False
        Me.GroupBox43.Text = "胴差断面巾"
        '
        'Check胴差断１２０
        '
        Me.Check胴差断１２０.AutoSize = True
        Me.Check胴差断１２０.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check胴差断１２０.Location = New System.Drawing.Point(20, 40)
        Me.Check胴差断１２０.Name = "Check胴差断１２０"
        Me.Check胴差断１２０.Size = New System.Drawing.Size(64, 16)
        Me.Check胴差断１２０.TabIndex = 1
        Me.Check胴差断１２０.Text = "120 mm"
        Me.Check胴差断１２０.UseVisualStyleBackColor = True
        '
        'Check胴差断１０５
        '
        Me.Check胴差断１０５.AutoSize = True
        Me.Check胴差断１０５.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check胴差断１０５.Location = New System.Drawing.Point(20, 18)
        Me.Check胴差断１０５.Name = "Check胴差断１０５"
        Me.Check胴差断１０５.Size = New System.Drawing.Size(64, 16)
        Me.Check胴差断１０５.TabIndex = 0
        Me.Check胴差断１０５.Text = "105 mm"
        Me.Check胴差断１０５.UseVisualStyleBackColor = True
        '
        'GroupBox44
        '
        Me.GroupBox44.Controls.Add(Me.Radio胴差無等級)
        Me.GroupBox44.Controls.Add(Me.Radio胴差ＪＡＳ)
        Me.GroupBox44.ForeColor = System.Drawing.Color.Black
        Me.GroupBox44.Location = New System.Drawing.Point(29, 27)
        Me.GroupBox44.Name = "GroupBox44"
        Me.GroupBox44.Size = New System.Drawing.Size(120, 95)
        Me.GroupBox44.TabIndex = 5
        Me.GroupBox44.TabStop = False
        Me.GroupBox44.Text = "規格"
        '
        'Radio胴差無等級
        '
        Me.Radio胴差無等級.AutoSize = True
        Me.Radio胴差無等級.Location = New System.Drawing.Point(14, 43)
        Me.Radio胴差無等級.Name = "Radio胴差無等級"
        Me.Radio胴差無等級.Size = New System.Drawing.Size(71, 16)
        Me.Radio胴差無等級.TabIndex = 1
        Me.Radio胴差無等級.TabStop = True
        Me.Radio胴差無等級.Text = "無等級材"
        Me.Radio胴差無等級.UseVisualStyleBackColor = True
        '
        'Radio胴差ＪＡＳ
        '
        Me.Radio胴差ＪＡＳ.AutoSize = True
        Me.Radio胴差ＪＡＳ.Location = New System.Drawing.Point(14, 21)
        Me.Radio胴差ＪＡＳ.Name = "Radio胴差ＪＡＳ"
        Me.Radio胴差ＪＡＳ.Size = New System.Drawing.Size(84, 16)
        Me.Radio胴差ＪＡＳ.TabIndex = 0
        Me.Radio胴差ＪＡＳ.TabStop = True
        Me.Radio胴差ＪＡＳ.Text = "ＪＡＳ規格材"
        Me.Radio胴差ＪＡＳ.UseVisualStyleBackColor = True
        '
        'GroupBox38
        '
        Me.GroupBox38.Controls.Add(Me.GroupBox40)
        Me.GroupBox38.Controls.Add(Me.GroupBox41)
        Me.GroupBox38.ForeColor = System.Drawing.Color.Black
        Me.GroupBox38.Location = New System.Drawing.Point(11, 38)
        Me.GroupBox38.Name = "GroupBox38"
        Me.GroupBox38.Size = New System.Drawing.Size(610, 140)
        Me.GroupBox38.TabIndex = 6
        Me.GroupBox38.TabStop = False
        Me.GroupBox38.Text = "軒桁"
        '
        'GroupBox40
        '
        Me.GroupBox40.Controls.Add(Me.Check軒桁断１２０)
        Me.GroupBox40.Controls.Add(Me.Check軒桁断１０５)
        Me.GroupBox40.ForeColor = System.Drawing.Color.Black
        Me.GroupBox40.Location = New System.Drawing.Point(180, 27)
        Me.GroupBox40.Name = "GroupBox40"
        Me.GroupBox40.Size = New System.Drawing.Size(120, 95)
        Me.GroupBox40.TabIndex = 7
        Me.GroupBox40.TabStop = False
        Me.GroupBox40.Text = "軒桁断面巾"
        '
        'Check軒桁断１２０
        '
        Me.Check軒桁断１２０.AutoSize = True
        Me.Check軒桁断１２０.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check軒桁断１２０.Location = New System.Drawing.Point(20, 40)
        Me.Check軒桁断１２０.Name = "Check軒桁断１２０"
        Me.Check軒桁断１２０.Size = New System.Drawing.Size(64, 16)
        Me.Check軒桁断１２０.TabIndex = 1
        Me.Check軒桁断１２０.Text = "120 mm"
        Me.Check軒桁断１２０.UseVisualStyleBackColor = True
        '
        'Check軒桁断１０５
        '
        Me.Check軒桁断１０５.AutoSize = True
        Me.Check軒桁断１０５.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check軒桁断１０５.Location = New System.Drawing.Point(20, 18)
        Me.Check軒桁断１０５.Name = "Check軒桁断１０５"
        Me.Check軒桁断１０５.Size = New System.Drawing.Size(64, 16)
        Me.Check軒桁断１０５.TabIndex = 0
        Me.Check軒桁断１０５.Text = "105 mm"
        Me.Check軒桁断１０５.UseVisualStyleBackColor = True
        '
        'GroupBox41
        '
        Me.GroupBox41.Controls.Add(Me.Radio軒桁無等級)
        Me.GroupBox41.Controls.Add(Me.Radio軒桁ＪＡＳ)
        Me.GroupBox41.ForeColor = System.Drawing.Color.Black
        Me.GroupBox41.Location = New System.Drawing.Point(29, 27)
        Me.GroupBox41.Name = "GroupBox41"
        Me.GroupBox41.Size = New System.Drawing.Size(120, 95)
        Me.GroupBox41.TabIndex = 5
        Me.GroupBox41.TabStop = False
        Me.GroupBox41.Text = "規格"
        '
        'Radio軒桁無等級
        '
        Me.Radio軒桁無等級.AutoSize = True
        Me.Radio軒桁無等級.Location = New System.Drawing.Point(14, 43)
        Me.Radio軒桁無等級.Name = "Radio軒桁無等級"
        Me.Radio軒桁無等級.Size = New System.Drawing.Size(71, 16)
        Me.Radio軒桁無等級.TabIndex = 1
        Me.Radio軒桁無等級.TabStop = True
        Me.Radio軒桁無等級.Text = "無等級材"
        Me.Radio軒桁無等級.UseVisualStyleBackColor = True
        '
        'Radio軒桁ＪＡＳ
        '
        Me.Radio軒桁ＪＡＳ.AutoSize = True
        Me.Radio軒桁ＪＡＳ.Location = New System.Drawing.Point(14, 21)
        Me.Radio軒桁ＪＡＳ.Name = "Radio軒桁ＪＡＳ"
        Me.Radio軒桁ＪＡＳ.Size = New System.Drawing.Size(84, 16)
        Me.Radio軒桁ＪＡＳ.TabIndex = 0
        Me.Radio軒桁ＪＡＳ.TabStop = True
        Me.Radio軒桁ＪＡＳ.Text = "ＪＡＳ規格材"
        Me.Radio軒桁ＪＡＳ.UseVisualStyleBackColor = True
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
        'BuzaiMain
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
        Me.Name = "BuzaiMain"
        Me.Text = "部材Ｃｈｅｃｋ５"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.Group木材算定用等級.ResumeLayout(False)
        Me.Group木材算定用等級.PerformLayout()
        Me.Group最深積雪量.ResumeLayout(False)
        Me.Group最深積雪量.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.Group地耐力.ResumeLayout(False)
        Me.Group地耐力.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.Group基礎間隔.ResumeLayout(False)
        Me.Group基礎間隔.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.Group建物立地等級.ResumeLayout(False)
        Me.Group建物立地等級.PerformLayout()
        Me.Group建物立地最深積雪.ResumeLayout(False)
        Me.Group建物立地最深積雪.PerformLayout()
        Me.Group建物重量.ResumeLayout(False)
        Me.Group建物重量.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox31.ResumeLayout(False)
        Me.GroupBox32.ResumeLayout(False)
        Me.GroupBox32.PerformLayout()
        Me.GroupBox34.ResumeLayout(False)
        Me.GroupBox34.PerformLayout()
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox28.PerformLayout()
        Me.GroupBox29.ResumeLayout(False)
        Me.GroupBox29.PerformLayout()
        Me.GroupBox30.ResumeLayout(False)
        Me.GroupBox30.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.GroupBox36.ResumeLayout(False)
        Me.GroupBox39.ResumeLayout(False)
        Me.GroupBox39.PerformLayout()
        Me.GroupBox33.ResumeLayout(False)
        Me.GroupBox35.ResumeLayout(False)
        Me.GroupBox35.PerformLayout()
        Me.GroupBox37.ResumeLayout(False)
        Me.GroupBox37.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.Group胴差.ResumeLayout(False)
        Me.GroupBox43.ResumeLayout(False)
        Me.GroupBox43.PerformLayout()
        Me.GroupBox44.ResumeLayout(False)
        Me.GroupBox44.PerformLayout()
        Me.GroupBox38.ResumeLayout(False)
        Me.GroupBox40.ResumeLayout(False)
        Me.GroupBox40.PerformLayout()
        Me.GroupBox41.ResumeLayout(False)
        Me.GroupBox41.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
