Partial Class NetuMain
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム　デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NetuMain))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Radio等級４ = New System.Windows.Forms.RadioButton
        Me.Radio等級３ = New System.Windows.Forms.RadioButton
        Me.Radio等級２ = New System.Windows.Forms.RadioButton
        Me.Group等級４ = New System.Windows.Forms.GroupBox
        Me.Radio外張断熱工法 = New System.Windows.Forms.RadioButton
        Me.Radio充填断熱工法 = New System.Windows.Forms.RadioButton
        Me.Group等級３ = New System.Windows.Forms.GroupBox
        Me.Radio気密住宅以外 = New System.Windows.Forms.RadioButton
        Me.Radio気密住宅 = New System.Windows.Forms.RadioButton
        Me.Group等級２ = New System.Windows.Forms.GroupBox
        Me.Radio大壁造 = New System.Windows.Forms.RadioButton
        Me.Radio真壁造 = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Radio地域区分６ = New System.Windows.Forms.RadioButton
        Me.Radio地域区分５ = New System.Windows.Forms.RadioButton
        Me.Radio地域区分４ = New System.Windows.Forms.RadioButton
        Me.Radio地域区分３ = New System.Windows.Forms.RadioButton
        Me.Radio地域区分２ = New System.Windows.Forms.RadioButton
        Me.Radio地域区分１ = New System.Windows.Forms.RadioButton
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
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Panel土間他 = New System.Windows.Forms.Panel
        Me.Radio土間他６ = New System.Windows.Forms.RadioButton
        Me.Radio土間他５ = New System.Windows.Forms.RadioButton
        Me.Radio土間他４ = New System.Windows.Forms.RadioButton
        Me.Radio土間他３ = New System.Windows.Forms.RadioButton
        Me.Radio土間他２ = New System.Windows.Forms.RadioButton
        Me.Radio土間他１ = New System.Windows.Forms.RadioButton
        Me.ShapeContainer8 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape44 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape45 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape46 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape47 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape48 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Panel土間外気 = New System.Windows.Forms.Panel
        Me.Radio土間外気６ = New System.Windows.Forms.RadioButton
        Me.Radio土間外気５ = New System.Windows.Forms.RadioButton
        Me.Radio土間外気４ = New System.Windows.Forms.RadioButton
        Me.Radio土間外気３ = New System.Windows.Forms.RadioButton
        Me.Radio土間外気２ = New System.Windows.Forms.RadioButton
        Me.Radio土間外気１ = New System.Windows.Forms.RadioButton
        Me.ShapeContainer7 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape39 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape40 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape41 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape42 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape43 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Panel床他 = New System.Windows.Forms.Panel
        Me.Radio床他６ = New System.Windows.Forms.RadioButton
        Me.Radio床他５ = New System.Windows.Forms.RadioButton
        Me.Radio床他４ = New System.Windows.Forms.RadioButton
        Me.Radio床他３ = New System.Windows.Forms.RadioButton
        Me.Radio床他２ = New System.Windows.Forms.RadioButton
        Me.Radio床他１ = New System.Windows.Forms.RadioButton
        Me.ShapeContainer6 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape34 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape35 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape36 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape37 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape38 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Panel床外気 = New System.Windows.Forms.Panel
        Me.Radio床外気６ = New System.Windows.Forms.RadioButton
        Me.Radio床外気５ = New System.Windows.Forms.RadioButton
        Me.Radio床外気４ = New System.Windows.Forms.RadioButton
        Me.Radio床外気３ = New System.Windows.Forms.RadioButton
        Me.Radio床外気２ = New System.Windows.Forms.RadioButton
        Me.Radio床外気１ = New System.Windows.Forms.RadioButton
        Me.ShapeContainer5 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape29 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape30 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape31 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape32 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape33 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Panel壁 = New System.Windows.Forms.Panel
        Me.Radio壁６ = New System.Windows.Forms.RadioButton
        Me.Radio壁５ = New System.Windows.Forms.RadioButton
        Me.Radio壁４ = New System.Windows.Forms.RadioButton
        Me.Radio壁３ = New System.Windows.Forms.RadioButton
        Me.Radio壁２ = New System.Windows.Forms.RadioButton
        Me.Radio壁１ = New System.Windows.Forms.RadioButton
        Me.ShapeContainer4 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape24 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape25 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape26 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape27 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape28 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Panel天井 = New System.Windows.Forms.Panel
        Me.Radio天井６ = New System.Windows.Forms.RadioButton
        Me.Radio天井５ = New System.Windows.Forms.RadioButton
        Me.Radio天井４ = New System.Windows.Forms.RadioButton
        Me.Radio天井３ = New System.Windows.Forms.RadioButton
        Me.Radio天井２ = New System.Windows.Forms.RadioButton
        Me.Radio天井１ = New System.Windows.Forms.RadioButton
        Me.ShapeContainer3 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape19 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape20 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape21 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape22 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape23 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Panel屋根 = New System.Windows.Forms.Panel
        Me.Radio屋根６ = New System.Windows.Forms.RadioButton
        Me.Radio屋根５ = New System.Windows.Forms.RadioButton
        Me.Radio屋根４ = New System.Windows.Forms.RadioButton
        Me.Radio屋根３ = New System.Windows.Forms.RadioButton
        Me.Radio屋根２ = New System.Windows.Forms.RadioButton
        Me.Radio屋根１ = New System.Windows.Forms.RadioButton
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape18 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape17 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape16 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape15 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape14 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape51 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape50 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape49 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape13 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape12 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape11 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape10 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape9 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape8 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape7 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape6 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape5 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape4 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape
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
        Me.GroupBox4.SuspendLayout()
        Me.Group等級４.SuspendLayout()
        Me.Group等級３.SuspendLayout()
        Me.Group等級２.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel土間他.SuspendLayout()
        Me.Panel土間外気.SuspendLayout()
        Me.Panel床他.SuspendLayout()
        Me.Panel床外気.SuspendLayout()
        Me.Panel壁.SuspendLayout()
        Me.Panel天井.SuspendLayout()
        Me.Panel屋根.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.ItemSize = New System.Drawing.Size(150, 17)
        Me.TabControl1.Location = New System.Drawing.Point(5, 28)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(685, 503)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(677, 478)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "概要"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Radio等級４)
        Me.GroupBox4.Controls.Add(Me.Radio等級３)
        Me.GroupBox4.Controls.Add(Me.Radio等級２)
        Me.GroupBox4.Controls.Add(Me.Group等級４)
        Me.GroupBox4.Controls.Add(Me.Group等級３)
        Me.GroupBox4.Controls.Add(Me.Group等級２)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(184, 272)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(437, 106)
        Me.GroupBox4.TabIndex = 10
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "等級区分"
        '
        'Radio等級４
        '
        Me.Radio等級４.AutoSize = True
        Me.Radio等級４.Location = New System.Drawing.Point(319, 24)
        Me.Radio等級４.Name = "Radio等級４"
        Me.Radio等級４.Size = New System.Drawing.Size(55, 16)
        Me.Radio等級４.TabIndex = 15
        Me.Radio等級４.TabStop = True
        Me.Radio等級４.Text = "等級４"
        Me.Radio等級４.UseVisualStyleBackColor = True
        '
        'Radio等級３
        '
        Me.Radio等級３.AutoSize = True
        Me.Radio等級３.Location = New System.Drawing.Point(173, 24)
        Me.Radio等級３.Name = "Radio等級３"
        Me.Radio等級３.Size = New System.Drawing.Size(55, 16)
        Me.Radio等級３.TabIndex = 14
        Me.Radio等級３.TabStop = True
        Me.Radio等級３.Text = "等級３"
        Me.Radio等級３.UseVisualStyleBackColor = True
        '
        'Radio等級２
        '
        Me.Radio等級２.AutoSize = True
        Me.Radio等級２.Location = New System.Drawing.Point(26, 24)
        Me.Radio等級２.Name = "Radio等級２"
        Me.Radio等級２.Size = New System.Drawing.Size(55, 16)
        Me.Radio等級２.TabIndex = 13
        Me.Radio等級２.TabStop = True
        Me.Radio等級２.Text = "等級２"
        Me.Radio等級２.UseVisualStyleBackColor = True
        '
        'Group等級４
        '
        Me.Group等級４.Controls.Add(Me.Radio外張断熱工法)
        Me.Group等級４.Controls.Add(Me.Radio充填断熱工法)
        Me.Group等級４.ForeColor = System.Drawing.Color.Black
        Me.Group等級４.Location = New System.Drawing.Point(301, 46)
        Me.Group等級４.Name = "Group等級４"
        Me.Group等級４.Size = New System.Drawing.Size(130, 55)
        Me.Group等級４.TabIndex = 12
        Me.Group等級４.TabStop = False
        '
        'Radio外張断熱工法
        '
        Me.Radio外張断熱工法.AutoSize = True
        Me.Radio外張断熱工法.Location = New System.Drawing.Point(18, 32)
        Me.Radio外張断熱工法.Name = "Radio外張断熱工法"
        Me.Radio外張断熱工法.Size = New System.Drawing.Size(95, 16)
        Me.Radio外張断熱工法.TabIndex = 5
        Me.Radio外張断熱工法.TabStop = True
        Me.Radio外張断熱工法.Text = "外張断熱工法"
        Me.Radio外張断熱工法.UseVisualStyleBackColor = True
        '
        'Radio充填断熱工法
        '
        Me.Radio充填断熱工法.AutoSize = True
        Me.Radio充填断熱工法.Location = New System.Drawing.Point(18, 10)
        Me.Radio充填断熱工法.Name = "Radio充填断熱工法"
        Me.Radio充填断熱工法.Size = New System.Drawing.Size(95, 16)
        Me.Radio充填断熱工法.TabIndex = 4
        Me.Radio充填断熱工法.TabStop = True
        Me.Radio充填断熱工法.Text = "充填断熱工法"
        Me.Radio充填断熱工法.UseVisualStyleBackColor = True
        '
        'Group等級３
        '
        Me.Group等級３.Controls.Add(Me.Radio気密住宅以外)
        Me.Group等級３.Controls.Add(Me.Radio気密住宅)
        Me.Group等級３.ForeColor = System.Drawing.Color.Black
        Me.Group等級３.Location = New System.Drawing.Point(155, 45)
        Me.Group等級３.Name = "Group等級３"
        Me.Group等級３.Size = New System.Drawing.Size(130, 55)
        Me.Group等級３.TabIndex = 11
        Me.Group等級３.TabStop = False
        '
        'Radio気密住宅以外
        '
        Me.Radio気密住宅以外.AutoSize = True
        Me.Radio気密住宅以外.Location = New System.Drawing.Point(18, 32)
        Me.Radio気密住宅以外.Name = "Radio気密住宅以外"
        Me.Radio気密住宅以外.Size = New System.Drawing.Size(95, 16)
        Me.Radio気密住宅以外.TabIndex = 5
        Me.Radio気密住宅以外.TabStop = True
        Me.Radio気密住宅以外.Text = "気密住宅以外"
        Me.Radio気密住宅以外.UseVisualStyleBackColor = True
        '
        'Radio気密住宅
        '
        Me.Radio気密住宅.AutoSize = True
        Me.Radio気密住宅.Location = New System.Drawing.Point(18, 10)
        Me.Radio気密住宅.Name = "Radio気密住宅"
        Me.Radio気密住宅.Size = New System.Drawing.Size(71, 16)
        Me.Radio気密住宅.TabIndex = 4
        Me.Radio気密住宅.TabStop = True
        Me.Radio気密住宅.Text = "気密住宅"
        Me.Radio気密住宅.UseVisualStyleBackColor = True
        '
        'Group等級２
        '
        Me.Group等級２.Controls.Add(Me.Radio大壁造)
        Me.Group等級２.Controls.Add(Me.Radio真壁造)
        Me.Group等級２.ForeColor = System.Drawing.Color.Black
        Me.Group等級２.Location = New System.Drawing.Point(8, 46)
        Me.Group等級２.Name = "Group等級２"
        Me.Group等級２.Size = New System.Drawing.Size(130, 55)
        Me.Group等級２.TabIndex = 10
        Me.Group等級２.TabStop = False
        '
        'Radio大壁造
        '
        Me.Radio大壁造.AutoSize = True
        Me.Radio大壁造.Location = New System.Drawing.Point(18, 32)
        Me.Radio大壁造.Name = "Radio大壁造"
        Me.Radio大壁造.Size = New System.Drawing.Size(59, 16)
        Me.Radio大壁造.TabIndex = 5
        Me.Radio大壁造.TabStop = True
        Me.Radio大壁造.Text = "大壁造"
        Me.Radio大壁造.UseVisualStyleBackColor = True
        '
        'Radio真壁造
        '
        Me.Radio真壁造.AutoSize = True
        Me.Radio真壁造.Location = New System.Drawing.Point(18, 10)
        Me.Radio真壁造.Name = "Radio真壁造"
        Me.Radio真壁造.Size = New System.Drawing.Size(59, 16)
        Me.Radio真壁造.TabIndex = 4
        Me.Radio真壁造.TabStop = True
        Me.Radio真壁造.Text = "真壁造"
        Me.Radio真壁造.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Radio地域区分６)
        Me.GroupBox3.Controls.Add(Me.Radio地域区分５)
        Me.GroupBox3.Controls.Add(Me.Radio地域区分４)
        Me.GroupBox3.Controls.Add(Me.Radio地域区分３)
        Me.GroupBox3.Controls.Add(Me.Radio地域区分２)
        Me.GroupBox3.Controls.Add(Me.Radio地域区分１)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(11, 272)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(167, 106)
        Me.GroupBox3.TabIndex = 9
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "地域区分"
        '
        'Radio地域区分６
        '
        Me.Radio地域区分６.AutoSize = True
        Me.Radio地域区分６.Location = New System.Drawing.Point(91, 68)
        Me.Radio地域区分６.Name = "Radio地域区分６"
        Me.Radio地域区分６.Size = New System.Drawing.Size(59, 16)
        Me.Radio地域区分６.TabIndex = 5
        Me.Radio地域区分６.TabStop = True
        Me.Radio地域区分６.Text = "Ⅵ地域"
        Me.Radio地域区分６.UseVisualStyleBackColor = True
        '
        'Radio地域区分５
        '
        Me.Radio地域区分５.AutoSize = True
        Me.Radio地域区分５.Location = New System.Drawing.Point(91, 46)
        Me.Radio地域区分５.Name = "Radio地域区分５"
        Me.Radio地域区分５.Size = New System.Drawing.Size(59, 16)
        Me.Radio地域区分５.TabIndex = 4
        Me.Radio地域区分５.TabStop = True
        Me.Radio地域区分５.Text = "Ⅴ地域"
        Me.Radio地域区分５.UseVisualStyleBackColor = True
        '
        'Radio地域区分４
        '
        Me.Radio地域区分４.AutoSize = True
        Me.Radio地域区分４.Location = New System.Drawing.Point(91, 24)
        Me.Radio地域区分４.Name = "Radio地域区分４"
        Me.Radio地域区分４.Size = New System.Drawing.Size(59, 16)
        Me.Radio地域区分４.TabIndex = 3
        Me.Radio地域区分４.TabStop = True
        Me.Radio地域区分４.Text = "Ⅳ地域"
        Me.Radio地域区分４.UseVisualStyleBackColor = True
        '
        'Radio地域区分３
        '
        Me.Radio地域区分３.AutoSize = True
        Me.Radio地域区分３.Location = New System.Drawing.Point(22, 68)
        Me.Radio地域区分３.Name = "Radio地域区分３"
        Me.Radio地域区分３.Size = New System.Drawing.Size(59, 16)
        Me.Radio地域区分３.TabIndex = 2
        Me.Radio地域区分３.TabStop = True
        Me.Radio地域区分３.Text = "Ⅲ地域"
        Me.Radio地域区分３.UseVisualStyleBackColor = True
        '
        'Radio地域区分２
        '
        Me.Radio地域区分２.AutoSize = True
        Me.Radio地域区分２.Location = New System.Drawing.Point(22, 46)
        Me.Radio地域区分２.Name = "Radio地域区分２"
        Me.Radio地域区分２.Size = New System.Drawing.Size(59, 16)
        Me.Radio地域区分２.TabIndex = 1
        Me.Radio地域区分２.TabStop = True
        Me.Radio地域区分２.Text = "Ⅱ地域"
        Me.Radio地域区分２.UseVisualStyleBackColor = True
        '
        'Radio地域区分１
        '
        Me.Radio地域区分１.AutoSize = True
        Me.Radio地域区分１.Location = New System.Drawing.Point(22, 24)
        Me.Radio地域区分１.Name = "Radio地域区分１"
        Me.Radio地域区分１.Size = New System.Drawing.Size(59, 16)
        Me.Radio地域区分１.TabIndex = 0
        Me.Radio地域区分１.TabStop = True
        Me.Radio地域区分１.Text = "Ⅰ地域"
        Me.Radio地域区分１.UseVisualStyleBackColor = True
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
        Me.TabPage2.Controls.Add(Me.Label43)
        Me.TabPage2.Controls.Add(Me.Label42)
        Me.TabPage2.Controls.Add(Me.Label41)
        Me.TabPage2.Controls.Add(Me.Label40)
        Me.TabPage2.Controls.Add(Me.Label39)
        Me.TabPage2.Controls.Add(Me.Label38)
        Me.TabPage2.Controls.Add(Me.Label37)
        Me.TabPage2.Controls.Add(Me.Label36)
        Me.TabPage2.Controls.Add(Me.Label35)
        Me.TabPage2.Controls.Add(Me.Label34)
        Me.TabPage2.Controls.Add(Me.Label33)
        Me.TabPage2.Controls.Add(Me.Label32)
        Me.TabPage2.Controls.Add(Me.Label31)
        Me.TabPage2.Controls.Add(Me.Panel土間他)
        Me.TabPage2.Controls.Add(Me.Panel土間外気)
        Me.TabPage2.Controls.Add(Me.Panel床他)
        Me.TabPage2.Controls.Add(Me.Panel床外気)
        Me.TabPage2.Controls.Add(Me.Panel壁)
        Me.TabPage2.Controls.Add(Me.Panel天井)
        Me.TabPage2.Controls.Add(Me.Label30)
        Me.TabPage2.Controls.Add(Me.Label29)
        Me.TabPage2.Controls.Add(Me.Label28)
        Me.TabPage2.Controls.Add(Me.Label27)
        Me.TabPage2.Controls.Add(Me.Label26)
        Me.TabPage2.Controls.Add(Me.Label25)
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.Panel屋根)
        Me.TabPage2.Controls.Add(Me.ShapeContainer1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(677, 478)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "断熱材の区分"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(610, 29)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(53, 12)
        Me.Label43.TabIndex = 35
        Me.Label43.Text = "外気　他"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(622, 12)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(29, 12)
        Me.Label42.TabIndex = 34
        Me.Label42.Text = "土間"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(548, 29)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(53, 12)
        Me.Label41.TabIndex = 33
        Me.Label41.Text = "外気　他"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(563, 12)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(17, 12)
        Me.Label40.TabIndex = 32
        Me.Label40.Text = "床"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(520, 15)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(17, 12)
        Me.Label39.TabIndex = 31
        Me.Label39.Text = "壁"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(486, 15)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(17, 24)
        Me.Label38.TabIndex = 30
        Me.Label38.Text = "天" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "井"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(460, 15)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(17, 24)
        Me.Label37.TabIndex = 29
        Me.Label37.Text = "屋" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "根"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(55, 423)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(59, 12)
        Me.Label36.TabIndex = 28
        Me.Label36.Text = "0.028以下"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(55, 360)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(77, 12)
        Me.Label35.TabIndex = 27
        Me.Label35.Text = "0.034～0.029"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(55, 233)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(77, 12)
        Me.Label34.TabIndex = 26
        Me.Label34.Text = "0.040～0.035"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(55, 163)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(77, 12)
        Me.Label33.TabIndex = 25
        Me.Label33.Text = "0.045～0.041"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(55, 108)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(77, 12)
        Me.Label32.TabIndex = 24
        Me.Label32.Text = "0.050～0.046"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(55, 48)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(77, 12)
        Me.Label31.TabIndex = 23
        Me.Label31.Text = "0.052～0.051"
        '
        'Panel土間他
        '
        Me.Panel土間他.BackColor = System.Drawing.SystemColors.Control
        Me.Panel土間他.Controls.Add(Me.Radio土間他６)
        Me.Panel土間他.Controls.Add(Me.Radio土間他５)
        Me.Panel土間他.Controls.Add(Me.Radio土間他４)
        Me.Panel土間他.Controls.Add(Me.Radio土間他３)
        Me.Panel土間他.Controls.Add(Me.Radio土間他２)
        Me.Panel土間他.Controls.Add(Me.Radio土間他１)
        Me.Panel土間他.Controls.Add(Me.ShapeContainer8)
        Me.Panel土間他.Location = New System.Drawing.Point(643, 48)
        Me.Panel土間他.Name = "Panel土間他"
        Me.Panel土間他.Size = New System.Drawing.Size(20, 414)
        Me.Panel土間他.TabIndex = 22
        '
        'Radio土間他６
        '
        Me.Radio土間他６.AutoSize = True
        Me.Radio土間他６.Location = New System.Drawing.Point(3, 388)
        Me.Radio土間他６.Name = "Radio土間他６"
        Me.Radio土間他６.Size = New System.Drawing.Size(14, 13)
        Me.Radio土間他６.TabIndex = 5
        Me.Radio土間他６.TabStop = True
        Me.Radio土間他６.UseVisualStyleBackColor = True
        '
        'Radio土間他５
        '
        Me.Radio土間他５.AutoSize = True
        Me.Radio土間他５.Location = New System.Drawing.Point(3, 325)
        Me.Radio土間他５.Name = "Radio土間他５"
        Me.Radio土間他５.Size = New System.Drawing.Size(14, 13)
        Me.Radio土間他５.TabIndex = 4
        Me.Radio土間他５.TabStop = True
        Me.Radio土間他５.UseVisualStyleBackColor = True
        '
        'Radio土間他４
        '
        Me.Radio土間他４.AutoSize = True
        Me.Radio土間他４.Location = New System.Drawing.Point(3, 233)
        Me.Radio土間他４.Name = "Radio土間他４"
        Me.Radio土間他４.Size = New System.Drawing.Size(14, 13)
        Me.Radio土間他４.TabIndex = 3
        Me.Radio土間他４.TabStop = True
        Me.Radio土間他４.UseVisualStyleBackColor = True
        '
        'Radio土間他３
        '
        Me.Radio土間他３.AutoSize = True
        Me.Radio土間他３.Location = New System.Drawing.Point(3, 132)
        Me.Radio土間他３.Name = "Radio土間他３"
        Me.Radio土間他３.Size = New System.Drawing.Size(14, 13)
        Me.Radio土間他３.TabIndex = 2
        Me.Radio土間他３.TabStop = True
        Me.Radio土間他３.UseVisualStyleBackColor = True
        '
        'Radio土間他２
        '
        Me.Radio土間他２.AutoSize = True
        Me.Radio土間他２.Location = New System.Drawing.Point(3, 72)
        Me.Radio土間他２.Name = "Radio土間他２"
        Me.Radio土間他２.Size = New System.Drawing.Size(14, 13)
        Me.Radio土間他２.TabIndex = 1
        Me.Radio土間他２.TabStop = True
        Me.Radio土間他２.UseVisualStyleBackColor = True
        '
        'Radio土間他１
        '
        Me.Radio土間他１.AutoSize = True
        Me.Radio土間他１.Location = New System.Drawing.Point(3, 12)
        Me.Radio土間他１.Name = "Radio土間他１"
        Me.Radio土間他１.Size = New System.Drawing.Size(14, 13)
        Me.Radio土間他１.TabIndex = 0
        Me.Radio土間他１.TabStop = True
        Me.Radio土間他１.UseVisualStyleBackColor = True
        '
        'ShapeContainer8
        '
        Me.ShapeContainer8.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer8.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer8.Name = "ShapeContainer8"
        Me.ShapeContainer8.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape44, Me.LineShape45, Me.LineShape46, Me.LineShape47, Me.LineShape48})
        Me.ShapeContainer8.Size = New System.Drawing.Size(20, 414)
        Me.ShapeContainer8.TabIndex = 6
        Me.ShapeContainer8.TabStop = False
        '
        'LineShape44
        '
        Me.LineShape44.Name = "LineShape18"
        Me.LineShape44.X1 = 0
        Me.LineShape44.X2 = 22
        Me.LineShape44.Y1 = 370
        Me.LineShape44.Y2 = 370
        '
        'LineShape45
        '
        Me.LineShape45.Name = "LineShape17"
        Me.LineShape45.X1 = 0
        Me.LineShape45.X2 = 22
        Me.LineShape45.Y1 = 307
        Me.LineShape45.Y2 = 307
        '
        'LineShape46
        '
        Me.LineShape46.Name = "LineShape16"
        Me.LineShape46.X1 = 0
        Me.LineShape46.X2 = 22
        Me.LineShape46.Y1 = 180
        Me.LineShape46.Y2 = 180
        '
        'LineShape47
        '
        Me.LineShape47.Name = "LineShape15"
        Me.LineShape47.X1 = 0
        Me.LineShape47.X2 = 22
        Me.LineShape47.Y1 = 110
        Me.LineShape47.Y2 = 110
        '
        'LineShape48
        '
        Me.LineShape48.Name = "LineShape14"
        Me.LineShape48.X1 = 0
        Me.LineShape48.X2 = 20
        Me.LineShape48.Y1 = 55
        Me.LineShape48.Y2 = 55
        '
        'Panel土間外気
        '
        Me.Panel土間外気.BackColor = System.Drawing.SystemColors.Control
        Me.Panel土間外気.Controls.Add(Me.Radio土間外気６)
        Me.Panel土間外気.Controls.Add(Me.Radio土間外気５)
        Me.Panel土間外気.Controls.Add(Me.Radio土間外気４)
        Me.Panel土間外気.Controls.Add(Me.Radio土間外気３)
        Me.Panel土間外気.Controls.Add(Me.Radio土間外気２)
        Me.Panel土間外気.Controls.Add(Me.Radio土間外気１)
        Me.Panel土間外気.Controls.Add(Me.ShapeContainer7)
        Me.Panel土間外気.Location = New System.Drawing.Point(617, 48)
        Me.Panel土間外気.Name = "Panel土間外気"
        Me.Panel土間外気.Size = New System.Drawing.Size(20, 414)
        Me.Panel土間外気.TabIndex = 21
        '
        'Radio土間外気６
        '
        Me.Radio土間外気６.AutoSize = True
        Me.Radio土間外気６.Location = New System.Drawing.Point(3, 388)
        Me.Radio土間外気６.Name = "Radio土間外気６"
        Me.Radio土間外気６.Size = New System.Drawing.Size(14, 13)
        Me.Radio土間外気６.TabIndex = 5
        Me.Radio土間外気６.TabStop = True
        Me.Radio土間外気６.UseVisualStyleBackColor = True
        '
        'Radio土間外気５
        '
        Me.Radio土間外気５.AutoSize = True
        Me.Radio土間外気５.Location = New System.Drawing.Point(3, 325)
        Me.Radio土間外気５.Name = "Radio土間外気５"
        Me.Radio土間外気５.Size = New System.Drawing.Size(14, 13)
        Me.Radio土間外気５.TabIndex = 4
        Me.Radio土間外気５.TabStop = True
        Me.Radio土間外気５.UseVisualStyleBackColor = True
        '
        'Radio土間外気４
        '
        Me.Radio土間外気４.AutoSize = True
        Me.Radio土間外気４.Location = New System.Drawing.Point(3, 233)
        Me.Radio土間外気４.Name = "Radio土間外気４"
        Me.Radio土間外気４.Size = New System.Drawing.Size(14, 13)
        Me.Radio土間外気４.TabIndex = 3
        Me.Radio土間外気４.TabStop = True
        Me.Radio土間外気４.UseVisualStyleBackColor = True
        '
        'Radio土間外気３
        '
        Me.Radio土間外気３.AutoSize = True
        Me.Radio土間外気３.Location = New System.Drawing.Point(3, 132)
        Me.Radio土間外気３.Name = "Radio土間外気３"
        Me.Radio土間外気３.Size = New System.Drawing.Size(14, 13)
        Me.Radio土間外気３.TabIndex = 2
        Me.Radio土間外気３.TabStop = True
        Me.Radio土間外気３.UseVisualStyleBackColor = True
        '
        'Radio土間外気２
        '
        Me.Radio土間外気２.AutoSize = True
        Me.Radio土間外気２.Location = New System.Drawing.Point(3, 72)
        Me.Radio土間外気２.Name = "Radio土間外気２"
        Me.Radio土間外気２.Size = New System.Drawing.Size(14, 13)
        Me.Radio土間外気２.TabIndex = 1
        Me.Radio土間外気２.TabStop = True
        Me.Radio土間外気２.UseVisualStyleBackColor = True
        '
        'Radio土間外気１
        '
        Me.Radio土間外気１.AutoSize = True
        Me.Radio土間外気１.Location = New System.Drawing.Point(3, 12)
        Me.Radio土間外気１.Name = "Radio土間外気１"
        Me.Radio土間外気１.Size = New System.Drawing.Size(14, 13)
        Me.Radio土間外気１.TabIndex = 0
        Me.Radio土間外気１.TabStop = True
        Me.Radio土間外気１.UseVisualStyleBackColor = True
        '
        'ShapeContainer7
        '
        Me.ShapeContainer7.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer7.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer7.Name = "ShapeContainer7"
        Me.ShapeContainer7.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape39, Me.LineShape40, Me.LineShape41, Me.LineShape42, Me.LineShape43})
        Me.ShapeContainer7.Size = New System.Drawing.Size(20, 414)
        Me.ShapeContainer7.TabIndex = 6
        Me.ShapeContainer7.TabStop = False
        '
        'LineShape39
        '
        Me.LineShape39.Name = "LineShape18"
        Me.LineShape39.X1 = 0
        Me.LineShape39.X2 = 22
        Me.LineShape39.Y1 = 370
        Me.LineShape39.Y2 = 370
        '
        'LineShape40
        '
        Me.LineShape40.Name = "LineShape17"
        Me.LineShape40.X1 = 0
        Me.LineShape40.X2 = 22
        Me.LineShape40.Y1 = 307
        Me.LineShape40.Y2 = 307
        '
        'LineShape41
        '
        Me.LineShape41.Name = "LineShape16"
        Me.LineShape41.X1 = 0
        Me.LineShape41.X2 = 22
        Me.LineShape41.Y1 = 180
        Me.LineShape41.Y2 = 180
        '
        'LineShape42
        '
        Me.LineShape42.Name = "LineShape15"
        Me.LineShape42.X1 = 0
        Me.LineShape42.X2 = 22
        Me.LineShape42.Y1 = 110
        Me.LineShape42.Y2 = 110
        '
        'LineShape43
        '
        Me.LineShape43.Name = "LineShape14"
        Me.LineShape43.X1 = 0
        Me.LineShape43.X2 = 20
        Me.LineShape43.Y1 = 55
        Me.LineShape43.Y2 = 55
        '
        'Panel床他
        '
        Me.Panel床他.BackColor = System.Drawing.SystemColors.Control
        Me.Panel床他.Controls.Add(Me.Radio床他６)
        Me.Panel床他.Controls.Add(Me.Radio床他５)
        Me.Panel床他.Controls.Add(Me.Radio床他４)
        Me.Panel床他.Controls.Add(Me.Radio床他３)
        Me.Panel床他.Controls.Add(Me.Radio床他２)
        Me.Panel床他.Controls.Add(Me.Radio床他１)
        Me.Panel床他.Controls.Add(Me.ShapeContainer6)
        Me.Panel床他.Location = New System.Drawing.Point(581, 48)
        Me.Panel床他.Name = "Panel床他"
        Me.Panel床他.Size = New System.Drawing.Size(20, 414)
        Me.Panel床他.TabIndex = 20
        '
        'Radio床他６
        '
        Me.Radio床他６.AutoSize = True
        Me.Radio床他６.Location = New System.Drawing.Point(3, 388)
        Me.Radio床他６.Name = "Radio床他６"
        Me.Radio床他６.Size = New System.Drawing.Size(14, 13)
        Me.Radio床他６.TabIndex = 5
        Me.Radio床他６.TabStop = True
        Me.Radio床他６.UseVisualStyleBackColor = True
        '
        'Radio床他５
        '
        Me.Radio床他５.AutoSize = True
        Me.Radio床他５.Location = New System.Drawing.Point(3, 325)
        Me.Radio床他５.Name = "Radio床他５"
        Me.Radio床他５.Size = New System.Drawing.Size(14, 13)
        Me.Radio床他５.TabIndex = 4
        Me.Radio床他５.TabStop = True
        Me.Radio床他５.UseVisualStyleBackColor = True
        '
        'Radio床他４
        '
        Me.Radio床他４.AutoSize = True
        Me.Radio床他４.Location = New System.Drawing.Point(3, 233)
        Me.Radio床他４.Name = "Radio床他４"
        Me.Radio床他４.Size = New System.Drawing.Size(14, 13)
        Me.Radio床他４.TabIndex = 3
        Me.Radio床他４.TabStop = True
        Me.Radio床他４.UseVisualStyleBackColor = True
        '
        'Radio床他３
        '
        Me.Radio床他３.AutoSize = True
        Me.Radio床他３.Location = New System.Drawing.Point(3, 132)
        Me.Radio床他３.Name = "Radio床他３"
        Me.Radio床他３.Size = New System.Drawing.Size(14, 13)
        Me.Radio床他３.TabIndex = 2
        Me.Radio床他３.TabStop = True
        Me.Radio床他３.UseVisualStyleBackColor = True
        '
        'Radio床他２
        '
        Me.Radio床他２.AutoSize = True
        Me.Radio床他２.Location = New System.Drawing.Point(3, 72)
        Me.Radio床他２.Name = "Radio床他２"
        Me.Radio床他２.Size = New System.Drawing.Size(14, 13)
        Me.Radio床他２.TabIndex = 1
        Me.Radio床他２.TabStop = True
        Me.Radio床他２.UseVisualStyleBackColor = True
        '
        'Radio床他１
        '
        Me.Radio床他１.AutoSize = True
        Me.Radio床他１.Location = New System.Drawing.Point(3, 12)
        Me.Radio床他１.Name = "Radio床他１"
        Me.Radio床他１.Size = New System.Drawing.Size(14, 13)
        Me.Radio床他１.TabIndex = 0
        Me.Radio床他１.TabStop = True
        Me.Radio床他１.UseVisualStyleBackColor = True
        '
        'ShapeContainer6
        '
        Me.ShapeContainer6.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer6.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer6.Name = "ShapeContainer6"
        Me.ShapeContainer6.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape34, Me.LineShape35, Me.LineShape36, Me.LineShape37, Me.LineShape38})
        Me.ShapeContainer6.Size = New System.Drawing.Size(20, 414)
        Me.ShapeContainer6.TabIndex = 6
        Me.ShapeContainer6.TabStop = False
        '
        'LineShape34
        '
        Me.LineShape34.Name = "LineShape18"
        Me.LineShape34.X1 = 0
        Me.LineShape34.X2 = 22
        Me.LineShape34.Y1 = 370
        Me.LineShape34.Y2 = 370
        '
        'LineShape35
        '
        Me.LineShape35.Name = "LineShape17"
        Me.LineShape35.X1 = 0
        Me.LineShape35.X2 = 22
        Me.LineShape35.Y1 = 307
        Me.LineShape35.Y2 = 307
        '
        'LineShape36
        '
        Me.LineShape36.Name = "LineShape16"
        Me.LineShape36.X1 = 0
        Me.LineShape36.X2 = 22
        Me.LineShape36.Y1 = 180
        Me.LineShape36.Y2 = 180
        '
        'LineShape37
        '
        Me.LineShape37.Name = "LineShape15"
        Me.LineShape37.X1 = 0
        Me.LineShape37.X2 = 22
        Me.LineShape37.Y1 = 110
        Me.LineShape37.Y2 = 110
        '
        'LineShape38
        '
        Me.LineShape38.Name = "LineShape14"
        Me.LineShape38.X1 = 0
        Me.LineShape38.X2 = 20
        Me.LineShape38.Y1 = 55
        Me.LineShape38.Y2 = 55
        '
        'Panel床外気
        '
        Me.Panel床外気.BackColor = System.Drawing.SystemColors.Control
        Me.Panel床外気.Controls.Add(Me.Radio床外気６)
        Me.Panel床外気.Controls.Add(Me.Radio床外気５)
        Me.Panel床外気.Controls.Add(Me.Radio床外気４)
        Me.Panel床外気.Controls.Add(Me.Radio床外気３)
        Me.Panel床外気.Controls.Add(Me.Radio床外気２)
        Me.Panel床外気.Controls.Add(Me.Radio床外気１)
        Me.Panel床外気.Controls.Add(Me.ShapeContainer5)
        Me.Panel床外気.Location = New System.Drawing.Point(555, 48)
        Me.Panel床外気.Name = "Panel床外気"
        Me.Panel床外気.Size = New System.Drawing.Size(20, 414)
        Me.Panel床外気.TabIndex = 19
        '
        'Radio床外気６
        '
        Me.Radio床外気６.AutoSize = True
        Me.Radio床外気６.Location = New System.Drawing.Point(3, 388)
        Me.Radio床外気６.Name = "Radio床外気６"
        Me.Radio床外気６.Size = New System.Drawing.Size(14, 13)
        Me.Radio床外気６.TabIndex = 5
        Me.Radio床外気６.TabStop = True
        Me.Radio床外気６.UseVisualStyleBackColor = True
        '
        'Radio床外気５
        '
        Me.Radio床外気５.AutoSize = True
        Me.Radio床外気５.Location = New System.Drawing.Point(3, 325)
        Me.Radio床外気５.Name = "Radio床外気５"
        Me.Radio床外気５.Size = New System.Drawing.Size(14, 13)
        Me.Radio床外気５.TabIndex = 4
        Me.Radio床外気５.TabStop = True
        Me.Radio床外気５.UseVisualStyleBackColor = True
        '
        'Radio床外気４
        '
        Me.Radio床外気４.AutoSize = True
        Me.Radio床外気４.Location = New System.Drawing.Point(3, 233)
        Me.Radio床外気４.Name = "Radio床外気４"
        Me.Radio床外気４.Size = New System.Drawing.Size(14, 13)
        Me.Radio床外気４.TabIndex = 3
        Me.Radio床外気４.TabStop = True
        Me.Radio床外気４.UseVisualStyleBackColor = True
        '
        'Radio床外気３
        '
        Me.Radio床外気３.AutoSize = True
        Me.Radio床外気３.Location = New System.Drawing.Point(3, 132)
        Me.Radio床外気３.Name = "Radio床外気３"
        Me.Radio床外気３.Size = New System.Drawing.Size(14, 13)
        Me.Radio床外気３.TabIndex = 2
        Me.Radio床外気３.TabStop = True
        Me.Radio床外気３.UseVisualStyleBackColor = True
        '
        'Radio床外気２
        '
        Me.Radio床外気２.AutoSize = True
        Me.Radio床外気２.Location = New System.Drawing.Point(3, 72)
        Me.Radio床外気２.Name = "Radio床外気２"
        Me.Radio床外気２.Size = New System.Drawing.Size(14, 13)
        Me.Radio床外気２.TabIndex = 1
        Me.Radio床外気２.TabStop = True
        Me.Radio床外気２.UseVisualStyleBackColor = True
        '
        'Radio床外気１
        '
        Me.Radio床外気１.AutoSize = True
        Me.Radio床外気１.Location = New System.Drawing.Point(3, 12)
        Me.Radio床外気１.Name = "Radio床外気１"
        Me.Radio床外気１.Size = New System.Drawing.Size(14, 13)
        Me.Radio床外気１.TabIndex = 0
        Me.Radio床外気１.TabStop = True
        Me.Radio床外気１.UseVisualStyleBackColor = True
        '
        'ShapeContainer5
        '
        Me.ShapeContainer5.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer5.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer5.Name = "ShapeContainer5"
        Me.ShapeContainer5.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape29, Me.LineShape30, Me.LineShape31, Me.LineShape32, Me.LineShape33})
        Me.ShapeContainer5.Size = New System.Drawing.Size(20, 414)
        Me.ShapeContainer5.TabIndex = 6
        Me.ShapeContainer5.TabStop = False
        '
        'LineShape29
        '
        Me.LineShape29.Name = "LineShape18"
        Me.LineShape29.X1 = 0
        Me.LineShape29.X2 = 22
        Me.LineShape29.Y1 = 370
        Me.LineShape29.Y2 = 370
        '
        'LineShape30
        '
        Me.LineShape30.Name = "LineShape17"
        Me.LineShape30.X1 = 0
        Me.LineShape30.X2 = 22
        Me.LineShape30.Y1 = 307
        Me.LineShape30.Y2 = 307
        '
        'LineShape31
        '
        Me.LineShape31.Name = "LineShape16"
        Me.LineShape31.X1 = 0
        Me.LineShape31.X2 = 22
        Me.LineShape31.Y1 = 180
        Me.LineShape31.Y2 = 180
        '
        'LineShape32
        '
        Me.LineShape32.Name = "LineShape15"
        Me.LineShape32.X1 = 0
        Me.LineShape32.X2 = 22
        Me.LineShape32.Y1 = 110
        Me.LineShape32.Y2 = 110
        '
        'LineShape33
        '
        Me.LineShape33.Name = "LineShape14"
        Me.LineShape33.X1 = 0
        Me.LineShape33.X2 = 20
        Me.LineShape33.Y1 = 55
        Me.LineShape33.Y2 = 55
        '
        'Panel壁
        '
        Me.Panel壁.BackColor = System.Drawing.SystemColors.Control
        Me.Panel壁.Controls.Add(Me.Radio壁６)
        Me.Panel壁.Controls.Add(Me.Radio壁５)
        Me.Panel壁.Controls.Add(Me.Radio壁４)
        Me.Panel壁.Controls.Add(Me.Radio壁３)
        Me.Panel壁.Controls.Add(Me.Radio壁２)
        Me.Panel壁.Controls.Add(Me.Radio壁１)
        Me.Panel壁.Controls.Add(Me.ShapeContainer4)
        Me.Panel壁.Location = New System.Drawing.Point(518, 48)
        Me.Panel壁.Name = "Panel壁"
        Me.Panel壁.Size = New System.Drawing.Size(20, 414)
        Me.Panel壁.TabIndex = 18
        '
        'Radio壁６
        '
        Me.Radio壁６.AutoSize = True
        Me.Radio壁６.Location = New System.Drawing.Point(3, 388)
        Me.Radio壁６.Name = "Radio壁６"
        Me.Radio壁６.Size = New System.Drawing.Size(14, 13)
        Me.Radio壁６.TabIndex = 5
        Me.Radio壁６.TabStop = True
        Me.Radio壁６.UseVisualStyleBackColor = True
        '
        'Radio壁５
        '
        Me.Radio壁５.AutoSize = True
        Me.Radio壁５.Location = New System.Drawing.Point(3, 325)
        Me.Radio壁５.Name = "Radio壁５"
        Me.Radio壁５.Size = New System.Drawing.Size(14, 13)
        Me.Radio壁５.TabIndex = 4
        Me.Radio壁５.TabStop = True
        Me.Radio壁５.UseVisualStyleBackColor = True
        '
        'Radio壁４
        '
        Me.Radio壁４.AutoSize = True
        Me.Radio壁４.Location = New System.Drawing.Point(3, 233)
        Me.Radio壁４.Name = "Radio壁４"
        Me.Radio壁４.Size = New System.Drawing.Size(14, 13)
        Me.Radio壁４.TabIndex = 3
        Me.Radio壁４.TabStop = True
        Me.Radio壁４.UseVisualStyleBackColor = True
        '
        'Radio壁３
        '
        Me.Radio壁３.AutoSize = True
        Me.Radio壁３.Location = New System.Drawing.Point(3, 132)
        Me.Radio壁３.Name = "Radio壁３"
        Me.Radio壁３.Size = New System.Drawing.Size(14, 13)
        Me.Radio壁３.TabIndex = 2
        Me.Radio壁３.TabStop = True
        Me.Radio壁３.UseVisualStyleBackColor = True
        '
        'Radio壁２
        '
        Me.Radio壁２.AutoSize = True
        Me.Radio壁２.Location = New System.Drawing.Point(3, 72)
        Me.Radio壁２.Name = "Radio壁２"
        Me.Radio壁２.Size = New System.Drawing.Size(14, 13)
        Me.Radio壁２.TabIndex = 1
        Me.Radio壁２.TabStop = True
        Me.Radio壁２.UseVisualStyleBackColor = True
        '
        'Radio壁１
        '
        Me.Radio壁１.AutoSize = True
        Me.Radio壁１.Location = New System.Drawing.Point(3, 12)
        Me.Radio壁１.Name = "Radio壁１"
        Me.Radio壁１.Size = New System.Drawing.Size(14, 13)
        Me.Radio壁１.TabIndex = 0
        Me.Radio壁１.TabStop = True
        Me.Radio壁１.UseVisualStyleBackColor = True
        '
        'ShapeContainer4
        '
        Me.ShapeContainer4.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer4.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer4.Name = "ShapeContainer4"
        Me.ShapeContainer4.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape24, Me.LineShape25, Me.LineShape26, Me.LineShape27, Me.LineShape28})
        Me.ShapeContainer4.Size = New System.Drawing.Size(20, 414)
        Me.ShapeContainer4.TabIndex = 6
        Me.ShapeContainer4.TabStop = False
        '
        'LineShape24
        '
        Me.LineShape24.Name = "LineShape18"
        Me.LineShape24.X1 = 0
        Me.LineShape24.X2 = 22
        Me.LineShape24.Y1 = 370
        Me.LineShape24.Y2 = 370
        '
        'LineShape25
        '
        Me.LineShape25.Name = "LineShape17"
        Me.LineShape25.X1 = 0
        Me.LineShape25.X2 = 22
        Me.LineShape25.Y1 = 307
        Me.LineShape25.Y2 = 307
        '
        'LineShape26
        '
        Me.LineShape26.Name = "LineShape16"
        Me.LineShape26.X1 = 0
        Me.LineShape26.X2 = 22
        Me.LineShape26.Y1 = 180
        Me.LineShape26.Y2 = 180
        '
        'LineShape27
        '
        Me.LineShape27.Name = "LineShape15"
        Me.LineShape27.X1 = 0
        Me.LineShape27.X2 = 22
        Me.LineShape27.Y1 = 110
        Me.LineShape27.Y2 = 110
        '
        'LineShape28
        '
        Me.LineShape28.Name = "LineShape14"
        Me.LineShape28.X1 = 0
        Me.LineShape28.X2 = 20
        Me.LineShape28.Y1 = 55
        Me.LineShape28.Y2 = 55
        '
        'Panel天井
        '
        Me.Panel天井.BackColor = System.Drawing.SystemColors.Control
        Me.Panel天井.Controls.Add(Me.Radio天井６)
        Me.Panel天井.Controls.Add(Me.Radio天井５)
        Me.Panel天井.Controls.Add(Me.Radio天井４)
        Me.Panel天井.Controls.Add(Me.Radio天井３)
        Me.Panel天井.Controls.Add(Me.Radio天井２)
        Me.Panel天井.Controls.Add(Me.Radio天井１)
        Me.Panel天井.Controls.Add(Me.ShapeContainer3)
        Me.Panel天井.Location = New System.Drawing.Point(485, 48)
        Me.Panel天井.Name = "Panel天井"
        Me.Panel天井.Size = New System.Drawing.Size(20, 414)
        Me.Panel天井.TabIndex = 17
        '
        'Radio天井６
        '
        Me.Radio天井６.AutoSize = True
        Me.Radio天井６.Location = New System.Drawing.Point(3, 388)
        Me.Radio天井６.Name = "Radio天井６"
        Me.Radio天井６.Size = New System.Drawing.Size(14, 13)
        Me.Radio天井６.TabIndex = 5
        Me.Radio天井６.TabStop = True
        Me.Radio天井６.UseVisualStyleBackColor = True
        '
        'Radio天井５
        '
        Me.Radio天井５.AutoSize = True
        Me.Radio天井５.Location = New System.Drawing.Point(3, 325)
        Me.Radio天井５.Name = "Radio天井５"
        Me.Radio天井５.Size = New System.Drawing.Size(14, 13)
        Me.Radio天井５.TabIndex = 4
        Me.Radio天井５.TabStop = True
        Me.Radio天井５.UseVisualStyleBackColor = True
        '
        'Radio天井４
        '
        Me.Radio天井４.AutoSize = True
        Me.Radio天井４.Location = New System.Drawing.Point(3, 233)
        Me.Radio天井４.Name = "Radio天井４"
        Me.Radio天井４.Size = New System.Drawing.Size(14, 13)
        Me.Radio天井４.TabIndex = 3
        Me.Radio天井４.TabStop = True
        Me.Radio天井４.UseVisualStyleBackColor = True
        '
        'Radio天井３
        '
        Me.Radio天井３.AutoSize = True
        Me.Radio天井３.Location = New System.Drawing.Point(3, 132)
        Me.Radio天井３.Name = "Radio天井３"
        Me.Radio天井３.Size = New System.Drawing.Size(14, 13)
        Me.Radio天井３.TabIndex = 2
        Me.Radio天井３.TabStop = True
        Me.Radio天井３.UseVisualStyleBackColor = True
        '
        'Radio天井２
        '
        Me.Radio天井２.AutoSize = True
        Me.Radio天井２.Location = New System.Drawing.Point(3, 72)
        Me.Radio天井２.Name = "Radio天井２"
        Me.Radio天井２.Size = New System.Drawing.Size(14, 13)
        Me.Radio天井２.TabIndex = 1
        Me.Radio天井２.TabStop = True
        Me.Radio天井２.UseVisualStyleBackColor = True
        '
        'Radio天井１
        '
        Me.Radio天井１.AutoSize = True
        Me.Radio天井１.Location = New System.Drawing.Point(3, 12)
        Me.Radio天井１.Name = "Radio天井１"
        Me.Radio天井１.Size = New System.Drawing.Size(14, 13)
        Me.Radio天井１.TabIndex = 0
        Me.Radio天井１.TabStop = True
        Me.Radio天井１.UseVisualStyleBackColor = True
        '
        'ShapeContainer3
        '
        Me.ShapeContainer3.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer3.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer3.Name = "ShapeContainer3"
        Me.ShapeContainer3.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape19, Me.LineShape20, Me.LineShape21, Me.LineShape22, Me.LineShape23})
        Me.ShapeContainer3.Size = New System.Drawing.Size(20, 414)
        Me.ShapeContainer3.TabIndex = 6
        Me.ShapeContainer3.TabStop = False
        '
        'LineShape19
        '
        Me.LineShape19.Name = "LineShape18"
        Me.LineShape19.X1 = 0
        Me.LineShape19.X2 = 22
        Me.LineShape19.Y1 = 370
        Me.LineShape19.Y2 = 370
        '
        'LineShape20
        '
        Me.LineShape20.Name = "LineShape17"
        Me.LineShape20.X1 = 0
        Me.LineShape20.X2 = 22
        Me.LineShape20.Y1 = 307
        Me.LineShape20.Y2 = 307
        '
        'LineShape21
        '
        Me.LineShape21.Name = "LineShape16"
        Me.LineShape21.X1 = 0
        Me.LineShape21.X2 = 22
        Me.LineShape21.Y1 = 180
        Me.LineShape21.Y2 = 180
        '
        'LineShape22
        '
        Me.LineShape22.Name = "LineShape15"
        Me.LineShape22.X1 = 0
        Me.LineShape22.X2 = 22
        Me.LineShape22.Y1 = 110
        Me.LineShape22.Y2 = 110
        '
        'LineShape23
        '
        Me.LineShape23.Name = "LineShape14"
        Me.LineShape23.X1 = 0
        Me.LineShape23.X2 = 20
        Me.LineShape23.Y1 = 55
        Me.LineShape23.Y2 = 55
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.Location = New System.Drawing.Point(142, 423)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(233, 36)
        Me.Label30.TabIndex = 16
        Me.Label30.Text = "・押出法ポリスチレンフォーム　３種" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "・硬質ウレタンフォーム" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "・吹付硬質ウレタンフォーム(現場発泡品)"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Location = New System.Drawing.Point(142, 360)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(239, 36)
        Me.Label29.TabIndex = 15
        Me.Label29.Text = "・ビーズ法ポリスチレンフォーム　特号" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "・押出法ポリスチレンフォーム　２種" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "・フェノールフォーム保温板　1種1号・2号"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Location = New System.Drawing.Point(142, 233)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(311, 108)
        Me.Label28.TabIndex = 14
        Me.Label28.Text = resources.GetString("Label28.Text")
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Location = New System.Drawing.Point(142, 163)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(221, 48)
        Me.Label27.TabIndex = 13
        Me.Label27.Text = "・住宅用グラスウール　16K相当" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "・ビーズ法ポリスチレンフォーム　４号" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "・ポリエチレンフォーム　Ｂ号" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "・タタミボード"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Location = New System.Drawing.Point(142, 108)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(185, 36)
        Me.Label26.TabIndex = 12
        Me.Label26.Text = "・住宅用グラスウール　10K相当" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "・吹込み用ロックウール　25K" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "・Ａ級インシュレーションボード"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Location = New System.Drawing.Point(142, 48)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(209, 36)
        Me.Label25.TabIndex = 11
        Me.Label25.Text = "・吹込み用グラスウール　GW-1、GW-2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "・吹込み用ロックウール　35K" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "・シージングボード"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(154, 15)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(77, 12)
        Me.Label24.TabIndex = 10
        Me.Label24.Text = "断熱材の種類"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Location = New System.Drawing.Point(51, 15)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(83, 24)
        Me.Label22.TabIndex = 9
        Me.Label22.Text = "熱伝導率　λ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(単位　W/m･K)"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(16, 423)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(11, 12)
        Me.Label21.TabIndex = 8
        Me.Label21.Text = "E"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(16, 360)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(11, 12)
        Me.Label19.TabIndex = 7
        Me.Label19.Text = "D"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(16, 233)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(11, 12)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "C"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(16, 163)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(11, 12)
        Me.Label17.TabIndex = 5
        Me.Label17.Text = "B"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(13, 108)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(23, 12)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "A-2"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(13, 48)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(23, 12)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "A-1"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(13, 15)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 12)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "区分"
        '
        'Panel屋根
        '
        Me.Panel屋根.BackColor = System.Drawing.SystemColors.Control
        Me.Panel屋根.Controls.Add(Me.Radio屋根６)
        Me.Panel屋根.Controls.Add(Me.Radio屋根５)
        Me.Panel屋根.Controls.Add(Me.Radio屋根４)
        Me.Panel屋根.Controls.Add(Me.Radio屋根３)
        Me.Panel屋根.Controls.Add(Me.Radio屋根２)
        Me.Panel屋根.Controls.Add(Me.Radio屋根１)
        Me.Panel屋根.Controls.Add(Me.ShapeContainer2)
        Me.Panel屋根.Location = New System.Drawing.Point(459, 48)
        Me.Panel屋根.Name = "Panel屋根"
        Me.Panel屋根.Size = New System.Drawing.Size(20, 414)
        Me.Panel屋根.TabIndex = 1
        '
        'Radio屋根６
        '
        Me.Radio屋根６.AutoSize = True
        Me.Radio屋根６.Location = New System.Drawing.Point(3, 388)
        Me.Radio屋根６.Name = "Radio屋根６"
        Me.Radio屋根６.Size = New System.Drawing.Size(14, 13)
        Me.Radio屋根６.TabIndex = 5
        Me.Radio屋根６.TabStop = True
        Me.Radio屋根６.UseVisualStyleBackColor = True
        '
        'Radio屋根５
        '
        Me.Radio屋根５.AutoSize = True
        Me.Radio屋根５.Location = New System.Drawing.Point(3, 325)
        Me.Radio屋根５.Name = "Radio屋根５"
        Me.Radio屋根５.Size = New System.Drawing.Size(14, 13)
        Me.Radio屋根５.TabIndex = 4
        Me.Radio屋根５.TabStop = True
        Me.Radio屋根５.UseVisualStyleBackColor = True
        '
        'Radio屋根４
        '
        Me.Radio屋根４.AutoSize = True
        Me.Radio屋根４.Location = New System.Drawing.Point(3, 233)
        Me.Radio屋根４.Name = "Radio屋根４"
        Me.Radio屋根４.Size = New System.Drawing.Size(14, 13)
        Me.Radio屋根４.TabIndex = 3
        Me.Radio屋根４.TabStop = True
        Me.Radio屋根４.UseVisualStyleBackColor = True
        '
        'Radio屋根３
        '
        Me.Radio屋根３.AutoSize = True
        Me.Radio屋根３.Location = New System.Drawing.Point(3, 132)
        Me.Radio屋根３.Name = "Radio屋根３"
        Me.Radio屋根３.Size = New System.Drawing.Size(14, 13)
        Me.Radio屋根３.TabIndex = 2
        Me.Radio屋根３.TabStop = True
        Me.Radio屋根３.UseVisualStyleBackColor = True
        '
        'Radio屋根２
        '
        Me.Radio屋根２.AutoSize = True
        Me.Radio屋根２.Location = New System.Drawing.Point(3, 72)
        Me.Radio屋根２.Name = "Radio屋根２"
        Me.Radio屋根２.Size = New System.Drawing.Size(14, 13)
        Me.Radio屋根２.TabIndex = 1
        Me.Radio屋根２.TabStop = True
        Me.Radio屋根２.UseVisualStyleBackColor = True
        '
        'Radio屋根１
        '
        Me.Radio屋根１.AutoSize = True
        Me.Radio屋根１.Location = New System.Drawing.Point(3, 12)
        Me.Radio屋根１.Name = "Radio屋根１"
        Me.Radio屋根１.Size = New System.Drawing.Size(14, 13)
        Me.Radio屋根１.TabIndex = 0
        Me.Radio屋根１.TabStop = True
        Me.Radio屋根１.UseVisualStyleBackColor = True
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape18, Me.LineShape17, Me.LineShape16, Me.LineShape15, Me.LineShape14})
        Me.ShapeContainer2.Size = New System.Drawing.Size(20, 414)
        Me.ShapeContainer2.TabIndex = 6
        Me.ShapeContainer2.TabStop = False
        '
        'LineShape18
        '
        Me.LineShape18.Name = "LineShape18"
        Me.LineShape18.X1 = 0
        Me.LineShape18.X2 = 22
        Me.LineShape18.Y1 = 370
        Me.LineShape18.Y2 = 370
        '
        'LineShape17
        '
        Me.LineShape17.Name = "LineShape17"
        Me.LineShape17.X1 = 0
        Me.LineShape17.X2 = 22
        Me.LineShape17.Y1 = 307
        Me.LineShape17.Y2 = 307
        '
        'LineShape16
        '
        Me.LineShape16.Name = "LineShape16"
        Me.LineShape16.X1 = 0
        Me.LineShape16.X2 = 22
        Me.LineShape16.Y1 = 180
        Me.LineShape16.Y2 = 180
        '
        'LineShape15
        '
        Me.LineShape15.Name = "LineShape15"
        Me.LineShape15.X1 = 0
        Me.LineShape15.X2 = 22
        Me.LineShape15.Y1 = 110
        Me.LineShape15.Y2 = 110
        '
        'LineShape14
        '
        Me.LineShape14.Name = "LineShape14"
        Me.LineShape14.X1 = 0
        Me.LineShape14.X2 = 20
        Me.LineShape14.Y1 = 55
        Me.LineShape14.Y2 = 55
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 3)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape51, Me.LineShape50, Me.LineShape49, Me.LineShape13, Me.LineShape12, Me.LineShape11, Me.LineShape10, Me.LineShape9, Me.LineShape8, Me.LineShape7, Me.LineShape6, Me.LineShape5, Me.LineShape4, Me.LineShape3, Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(671, 472)
        Me.ShapeContainer1.TabIndex = 0
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape51
        '
        Me.LineShape51.Name = "LineShape51"
        Me.LineShape51.X1 = 605
        Me.LineShape51.X2 = 605
        Me.LineShape51.Y1 = 5
        Me.LineShape51.Y2 = 465
        '
        'LineShape50
        '
        Me.LineShape50.Name = "LineShape50"
        Me.LineShape50.X1 = 543
        Me.LineShape50.X2 = 543
        Me.LineShape50.Y1 = 5
        Me.LineShape50.Y2 = 465
        '
        'LineShape49
        '
        Me.LineShape49.Name = "LineShape49"
        Me.LineShape49.X1 = 507
        Me.LineShape49.X2 = 507
        Me.LineShape49.Y1 = 5
        Me.LineShape49.Y2 = 465
        '
        'LineShape13
        '
        Me.LineShape13.Name = "LineShape13"
        Me.LineShape13.X1 = 4
        Me.LineShape13.X2 = 668
        Me.LineShape13.Y1 = 415
        Me.LineShape13.Y2 = 415
        '
        'LineShape12
        '
        Me.LineShape12.Name = "LineShape12"
        Me.LineShape12.X1 = 5
        Me.LineShape12.X2 = 668
        Me.LineShape12.Y1 = 352
        Me.LineShape12.Y2 = 352
        '
        'LineShape11
        '
        Me.LineShape11.Name = "LineShape11"
        Me.LineShape11.X1 = 4
        Me.LineShape11.X2 = 668
        Me.LineShape11.Y1 = 225
        Me.LineShape11.Y2 = 225
        '
        'LineShape10
        '
        Me.LineShape10.Name = "LineShape10"
        Me.LineShape10.X1 = 4
        Me.LineShape10.X2 = 668
        Me.LineShape10.Y1 = 155
        Me.LineShape10.Y2 = 155
        '
        'LineShape9
        '
        Me.LineShape9.Name = "LineShape9"
        Me.LineShape9.X1 = 5
        Me.LineShape9.X2 = 668
        Me.LineShape9.Y1 = 100
        Me.LineShape9.Y2 = 100
        '
        'LineShape8
        '
        Me.LineShape8.Name = "LineShape8"
        Me.LineShape8.X1 = 4
        Me.LineShape8.X2 = 668
        Me.LineShape8.Y1 = 40
        Me.LineShape8.Y2 = 40
        '
        'LineShape7
        '
        Me.LineShape7.Name = "LineShape7"
        Me.LineShape7.X1 = 451
        Me.LineShape7.X2 = 451
        Me.LineShape7.Y1 = 5
        Me.LineShape7.Y2 = 465
        '
        'LineShape6
        '
        Me.LineShape6.Name = "LineShape6"
        Me.LineShape6.X1 = 134
        Me.LineShape6.X2 = 134
        Me.LineShape6.Y1 = 5
        Me.LineShape6.Y2 = 465
        '
        'LineShape5
        '
        Me.LineShape5.Name = "LineShape5"
        Me.LineShape5.X1 = 43
        Me.LineShape5.X2 = 43
        Me.LineShape5.Y1 = 5
        Me.LineShape5.Y2 = 465
        '
        'LineShape4
        '
        Me.LineShape4.Name = "LineShape4"
        Me.LineShape4.X1 = 4
        Me.LineShape4.X2 = 668
        Me.LineShape4.Y1 = 465
        Me.LineShape4.Y2 = 465
        '
        'LineShape3
        '
        Me.LineShape3.Name = "LineShape3"
        Me.LineShape3.X1 = 668
        Me.LineShape3.X2 = 668
        Me.LineShape3.Y1 = 5
        Me.LineShape3.Y2 = 465
        '
        'LineShape2
        '
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 4
        Me.LineShape2.X2 = 4
        Me.LineShape2.Y1 = 5
        Me.LineShape2.Y2 = 465
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 4
        Me.LineShape1.X2 = 668
        Me.LineShape1.Y1 = 5
        Me.LineShape1.Y2 = 5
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
        Me.ToolStrip1.Size = New System.Drawing.Size(692, 25)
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
        'NetuMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(692, 536)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NetuMain"
        Me.Text = "温熱Ｃｈｅｃｋ５"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Group等級４.ResumeLayout(False)
        Me.Group等級４.PerformLayout()
        Me.Group等級３.ResumeLayout(False)
        Me.Group等級３.PerformLayout()
        Me.Group等級２.ResumeLayout(False)
        Me.Group等級２.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.Panel土間他.ResumeLayout(False)
        Me.Panel土間他.PerformLayout()
        Me.Panel土間外気.ResumeLayout(False)
        Me.Panel土間外気.PerformLayout()
        Me.Panel床他.ResumeLayout(False)
        Me.Panel床他.PerformLayout()
        Me.Panel床外気.ResumeLayout(False)
        Me.Panel床外気.PerformLayout()
        Me.Panel壁.ResumeLayout(False)
        Me.Panel壁.PerformLayout()
        Me.Panel天井.ResumeLayout(False)
        Me.Panel天井.PerformLayout()
        Me.Panel屋根.ResumeLayout(False)
        Me.Panel屋根.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
