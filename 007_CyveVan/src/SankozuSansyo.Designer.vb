<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SankozuSansyo
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SankozuSansyo))
        Me.Group計算 = New System.Windows.Forms.GroupBox
        Me.Radio性能表示計算 = New System.Windows.Forms.RadioButton
        Me.Radio一般計算 = New System.Windows.Forms.RadioButton
        Me.Group階数 = New System.Windows.Forms.GroupBox
        Me.Radio３階 = New System.Windows.Forms.RadioButton
        Me.Radio２階 = New System.Windows.Forms.RadioButton
        Me.Radio１階 = New System.Windows.Forms.RadioButton
        Me.Group直下率 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Group隅部両方向 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Group隅部片方向 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel隅部判定表 = New System.Windows.Forms.Panel
        Me.Label柱直下率判定 = New System.Windows.Forms.Label
        Me.Label柱直下率 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label隅片率判定 = New System.Windows.Forms.Label
        Me.Label隅両率判定 = New System.Windows.Forms.Label
        Me.Label隅片率 = New System.Windows.Forms.Label
        Me.Label隅両率 = New System.Windows.Forms.Label
        Me.LabelＹ直下率判定 = New System.Windows.Forms.Label
        Me.LabelＹ直下率 = New System.Windows.Forms.Label
        Me.LabelＸ直下率判定 = New System.Windows.Forms.Label
        Me.LabelＸ直下率 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape25 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape14 = New Microsoft.VisualBasic.PowerPacks.LineShape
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
        Me.Label隅部注意書 = New System.Windows.Forms.Label
        Me.Panel制震金具表 = New System.Windows.Forms.Panel
        Me.Label制震Ｙ２箇所 = New System.Windows.Forms.Label
        Me.Label制震Ｘ２箇所 = New System.Windows.Forms.Label
        Me.Label制震Ｙ１箇所 = New System.Windows.Forms.Label
        Me.Label制震Ｘ１箇所 = New System.Windows.Forms.Label
        Me.Label制震２倍率 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label制震１倍率 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape24 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape23 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape22 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape21 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape20 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape19 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape18 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape17 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape16 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape15 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Group重心剛心 = New System.Windows.Forms.GroupBox
        Me.Label重剛心差Ｙ方向 = New System.Windows.Forms.Label
        Me.Label重剛心差Ｘ方向 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.Group任意文字Ｘ = New System.Windows.Forms.GroupBox
        Me.DataGridView任意Ｘ = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Button設定 = New System.Windows.Forms.Button
        Me.Button戻る = New System.Windows.Forms.Button
        Me.Group任意文字Ｙ = New System.Windows.Forms.GroupBox
        Me.DataGridView任意Ｙ = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.ListBox2 = New System.Windows.Forms.ListBox
        Me.Group水平構面仕様 = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Check最前面 = New System.Windows.Forms.CheckBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label仕様番号 = New System.Windows.Forms.Label
        Me.ListView3 = New System.Windows.Forms.ListView
        Me.Label13 = New System.Windows.Forms.Label
        Me.Group計算.SuspendLayout()
        Me.Group階数.SuspendLayout()
        Me.Group直下率.SuspendLayout()
        Me.Group隅部両方向.SuspendLayout()
        Me.Group隅部片方向.SuspendLayout()
        Me.Panel隅部判定表.SuspendLayout()
        Me.Panel制震金具表.SuspendLayout()
        Me.Group重心剛心.SuspendLayout()
        Me.Group任意文字Ｘ.SuspendLayout()
        CType(Me.DataGridView任意Ｘ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Group任意文字Ｙ.SuspendLayout()
        CType(Me.DataGridView任意Ｙ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Group水平構面仕様.SuspendLayout()
        Me.SuspendLayout()
        '
        'Group計算
        '
        Me.Group計算.BackColor = System.Drawing.SystemColors.Control
        Me.Group計算.Controls.Add(Me.Radio性能表示計算)
        Me.Group計算.Controls.Add(Me.Radio一般計算)
        Me.Group計算.ForeColor = System.Drawing.Color.Black
        Me.Group計算.Location = New System.Drawing.Point(323, 43)
        Me.Group計算.Name = "Group計算"
        Me.Group計算.Size = New System.Drawing.Size(51, 34)
        Me.Group計算.TabIndex = 9
        Me.Group計算.TabStop = False
        Me.Group計算.Visible = False
        '
        'Radio性能表示計算
        '
        Me.Radio性能表示計算.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio性能表示計算.BackColor = System.Drawing.Color.Lime
        Me.Radio性能表示計算.Image = CType(resources.GetObject("Radio性能表示計算.Image"), System.Drawing.Image)
        Me.Radio性能表示計算.Location = New System.Drawing.Point(25, 9)
        Me.Radio性能表示計算.Name = "Radio性能表示計算"
        Me.Radio性能表示計算.Size = New System.Drawing.Size(24, 24)
        Me.Radio性能表示計算.TabIndex = 68
        Me.Radio性能表示計算.TabStop = True
        Me.Radio性能表示計算.Tag = "1"
        Me.Radio性能表示計算.UseVisualStyleBackColor = False
        '
        'Radio一般計算
        '
        Me.Radio一般計算.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio一般計算.BackColor = System.Drawing.Color.Lime
        Me.Radio一般計算.Image = CType(resources.GetObject("Radio一般計算.Image"), System.Drawing.Image)
        Me.Radio一般計算.Location = New System.Drawing.Point(2, 9)
        Me.Radio一般計算.Name = "Radio一般計算"
        Me.Radio一般計算.Size = New System.Drawing.Size(24, 24)
        Me.Radio一般計算.TabIndex = 67
        Me.Radio一般計算.TabStop = True
        Me.Radio一般計算.Tag = "0"
        Me.Radio一般計算.UseVisualStyleBackColor = False
        '
        'Group階数
        '
        Me.Group階数.BackColor = System.Drawing.SystemColors.Control
        Me.Group階数.Controls.Add(Me.Radio３階)
        Me.Group階数.Controls.Add(Me.Radio２階)
        Me.Group階数.Controls.Add(Me.Radio１階)
        Me.Group階数.ForeColor = System.Drawing.Color.Black
        Me.Group階数.Location = New System.Drawing.Point(312, 3)
        Me.Group階数.Name = "Group階数"
        Me.Group階数.Size = New System.Drawing.Size(74, 34)
        Me.Group階数.TabIndex = 10
        Me.Group階数.TabStop = False
        Me.Group階数.Visible = False
        '
        'Radio３階
        '
        Me.Radio３階.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio３階.BackColor = System.Drawing.Color.Lime
        Me.Radio３階.Image = CType(resources.GetObject("Radio３階.Image"), System.Drawing.Image)
        Me.Radio３階.Location = New System.Drawing.Point(48, 9)
        Me.Radio３階.Name = "Radio３階"
        Me.Radio３階.Size = New System.Drawing.Size(24, 24)
        Me.Radio３階.TabIndex = 70
        Me.Radio３階.TabStop = True
        Me.Radio３階.Tag = "2"
        Me.Radio３階.UseVisualStyleBackColor = False
        '
        'Radio２階
        '
        Me.Radio２階.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio２階.BackColor = System.Drawing.Color.Lime
        Me.Radio２階.Image = CType(resources.GetObject("Radio２階.Image"), System.Drawing.Image)
        Me.Radio２階.Location = New System.Drawing.Point(25, 9)
        Me.Radio２階.Name = "Radio２階"
        Me.Radio２階.Size = New System.Drawing.Size(24, 24)
        Me.Radio２階.TabIndex = 69
        Me.Radio２階.TabStop = True
        Me.Radio２階.Tag = "1"
        Me.Radio２階.UseVisualStyleBackColor = False
        '
        'Radio１階
        '
        Me.Radio１階.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio１階.BackColor = System.Drawing.Color.Lime
        Me.Radio１階.Image = CType(resources.GetObject("Radio１階.Image"), System.Drawing.Image)
        Me.Radio１階.Location = New System.Drawing.Point(2, 9)
        Me.Radio１階.Name = "Radio１階"
        Me.Radio１階.Size = New System.Drawing.Size(24, 24)
        Me.Radio１階.TabIndex = 68
        Me.Radio１階.TabStop = True
        Me.Radio１階.Tag = "0"
        Me.Radio１階.UseVisualStyleBackColor = False
        '
        'Group直下率
        '
        Me.Group直下率.BackColor = System.Drawing.SystemColors.Control
        Me.Group直下率.Controls.Add(Me.Label1)
        Me.Group直下率.ForeColor = System.Drawing.Color.Black
        Me.Group直下率.Location = New System.Drawing.Point(8, 342)
        Me.Group直下率.Name = "Group直下率"
        Me.Group直下率.Size = New System.Drawing.Size(95, 71)
        Me.Group直下率.TabIndex = 11
        Me.Group直下率.TabStop = False
        Me.Group直下率.Text = "壁・柱直下率"
        Me.Group直下率.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 48)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "0.60≦ ： ◎" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0.50≦ ： ○" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0.40≦ ： △" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0.40＞ ： ×"
        '
        'Group隅部両方向
        '
        Me.Group隅部両方向.BackColor = System.Drawing.SystemColors.Control
        Me.Group隅部両方向.Controls.Add(Me.Label2)
        Me.Group隅部両方向.ForeColor = System.Drawing.Color.Black
        Me.Group隅部両方向.Location = New System.Drawing.Point(100, 3)
        Me.Group隅部両方向.Name = "Group隅部両方向"
        Me.Group隅部両方向.Size = New System.Drawing.Size(103, 71)
        Me.Group隅部両方向.TabIndex = 12
        Me.Group隅部両方向.TabStop = False
        Me.Group隅部両方向.Text = "隅角部両方壁無"
        Me.Group隅部両方向.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(15, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 48)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "  0 ： ◎" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  1 ： ○" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  2 ： △" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3≦ ： ×"
        '
        'Group隅部片方向
        '
        Me.Group隅部片方向.BackColor = System.Drawing.SystemColors.Control
        Me.Group隅部片方向.Controls.Add(Me.Label3)
        Me.Group隅部片方向.ForeColor = System.Drawing.Color.Black
        Me.Group隅部片方向.Location = New System.Drawing.Point(209, 3)
        Me.Group隅部片方向.Name = "Group隅部片方向"
        Me.Group隅部片方向.Size = New System.Drawing.Size(103, 71)
        Me.Group隅部片方向.TabIndex = 13
        Me.Group隅部片方向.TabStop = False
        Me.Group隅部片方向.Text = "隅角部片方壁無"
        Me.Group隅部片方向.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(15, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 48)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "  0 ： ◎" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  2 ： ○" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  3 ： △" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4≦ ： ×"
        '
        'Panel隅部判定表
        '
        Me.Panel隅部判定表.BackColor = System.Drawing.SystemColors.Control
        Me.Panel隅部判定表.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel隅部判定表.Controls.Add(Me.Label柱直下率判定)
        Me.Panel隅部判定表.Controls.Add(Me.Label柱直下率)
        Me.Panel隅部判定表.Controls.Add(Me.Label10)
        Me.Panel隅部判定表.Controls.Add(Me.Label隅片率判定)
        Me.Panel隅部判定表.Controls.Add(Me.Label隅両率判定)
        Me.Panel隅部判定表.Controls.Add(Me.Label隅片率)
        Me.Panel隅部判定表.Controls.Add(Me.Label隅両率)
        Me.Panel隅部判定表.Controls.Add(Me.LabelＹ直下率判定)
        Me.Panel隅部判定表.Controls.Add(Me.LabelＹ直下率)
        Me.Panel隅部判定表.Controls.Add(Me.LabelＸ直下率判定)
        Me.Panel隅部判定表.Controls.Add(Me.LabelＸ直下率)
        Me.Panel隅部判定表.Controls.Add(Me.Label9)
        Me.Panel隅部判定表.Controls.Add(Me.Label8)
        Me.Panel隅部判定表.Controls.Add(Me.Label7)
        Me.Panel隅部判定表.Controls.Add(Me.Label6)
        Me.Panel隅部判定表.Controls.Add(Me.Label5)
        Me.Panel隅部判定表.Controls.Add(Me.Label4)
        Me.Panel隅部判定表.Controls.Add(Me.ShapeContainer1)
        Me.Panel隅部判定表.Location = New System.Drawing.Point(0, 85)
        Me.Panel隅部判定表.Name = "Panel隅部判定表"
        Me.Panel隅部判定表.Size = New System.Drawing.Size(384, 142)
        Me.Panel隅部判定表.TabIndex = 14
        Me.Panel隅部判定表.Visible = False
        '
        'Label柱直下率判定
        '
        Me.Label柱直下率判定.AutoSize = True
        Me.Label柱直下率判定.BackColor = System.Drawing.SystemColors.Control
        Me.Label柱直下率判定.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label柱直下率判定.Location = New System.Drawing.Point(265, 48)
        Me.Label柱直下率判定.Name = "Label柱直下率判定"
        Me.Label柱直下率判定.Size = New System.Drawing.Size(29, 12)
        Me.Label柱直下率判定.TabIndex = 18
        Me.Label柱直下率判定.Text = "判定"
        '
        'Label柱直下率
        '
        Me.Label柱直下率.AutoSize = True
        Me.Label柱直下率.BackColor = System.Drawing.SystemColors.Control
        Me.Label柱直下率.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label柱直下率.Location = New System.Drawing.Point(230, 48)
        Me.Label柱直下率.Name = "Label柱直下率"
        Me.Label柱直下率.Size = New System.Drawing.Size(17, 12)
        Me.Label柱直下率.TabIndex = 16
        Me.Label柱直下率.Text = "率"
        Me.Label柱直下率.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(19, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(71, 12)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "柱 直 下 率"
        '
        'Label隅片率判定
        '
        Me.Label隅片率判定.AutoSize = True
        Me.Label隅片率判定.BackColor = System.Drawing.SystemColors.Control
        Me.Label隅片率判定.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label隅片率判定.Location = New System.Drawing.Point(258, 116)
        Me.Label隅片率判定.Name = "Label隅片率判定"
        Me.Label隅片率判定.Size = New System.Drawing.Size(29, 12)
        Me.Label隅片率判定.TabIndex = 14
        Me.Label隅片率判定.Text = "判定"
        '
        'Label隅両率判定
        '
        Me.Label隅両率判定.AutoSize = True
        Me.Label隅両率判定.BackColor = System.Drawing.SystemColors.Control
        Me.Label隅両率判定.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label隅両率判定.Location = New System.Drawing.Point(258, 96)
        Me.Label隅両率判定.Name = "Label隅両率判定"
        Me.Label隅両率判定.Size = New System.Drawing.Size(29, 12)
        Me.Label隅両率判定.TabIndex = 13
        Me.Label隅両率判定.Text = "判定"
        '
        'Label隅片率
        '
        Me.Label隅片率.AutoSize = True
        Me.Label隅片率.BackColor = System.Drawing.SystemColors.Control
        Me.Label隅片率.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label隅片率.Location = New System.Drawing.Point(226, 116)
        Me.Label隅片率.Name = "Label隅片率"
        Me.Label隅片率.Size = New System.Drawing.Size(17, 12)
        Me.Label隅片率.TabIndex = 12
        Me.Label隅片率.Text = "率"
        Me.Label隅片率.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label隅両率
        '
        Me.Label隅両率.AutoSize = True
        Me.Label隅両率.BackColor = System.Drawing.SystemColors.Control
        Me.Label隅両率.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label隅両率.Location = New System.Drawing.Point(226, 96)
        Me.Label隅両率.Name = "Label隅両率"
        Me.Label隅両率.Size = New System.Drawing.Size(17, 12)
        Me.Label隅両率.TabIndex = 11
        Me.Label隅両率.Text = "率"
        Me.Label隅両率.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelＹ直下率判定
        '
        Me.LabelＹ直下率判定.AutoSize = True
        Me.LabelＹ直下率判定.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＹ直下率判定.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＹ直下率判定.Location = New System.Drawing.Point(325, 28)
        Me.LabelＹ直下率判定.Name = "LabelＹ直下率判定"
        Me.LabelＹ直下率判定.Size = New System.Drawing.Size(29, 12)
        Me.LabelＹ直下率判定.TabIndex = 10
        Me.LabelＹ直下率判定.Text = "判定"
        '
        'LabelＹ直下率
        '
        Me.LabelＹ直下率.AutoSize = True
        Me.LabelＹ直下率.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＹ直下率.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＹ直下率.Location = New System.Drawing.Point(300, 28)
        Me.LabelＹ直下率.Name = "LabelＹ直下率"
        Me.LabelＹ直下率.Size = New System.Drawing.Size(17, 12)
        Me.LabelＹ直下率.TabIndex = 9
        Me.LabelＹ直下率.Text = "率"
        Me.LabelＹ直下率.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelＸ直下率判定
        '
        Me.LabelＸ直下率判定.AutoSize = True
        Me.LabelＸ直下率判定.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＸ直下率判定.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＸ直下率判定.Location = New System.Drawing.Point(205, 28)
        Me.LabelＸ直下率判定.Name = "LabelＸ直下率判定"
        Me.LabelＸ直下率判定.Size = New System.Drawing.Size(29, 12)
        Me.LabelＸ直下率判定.TabIndex = 8
        Me.LabelＸ直下率判定.Text = "判定"
        '
        'LabelＸ直下率
        '
        Me.LabelＸ直下率.AutoSize = True
        Me.LabelＸ直下率.BackColor = System.Drawing.SystemColors.Control
        Me.LabelＸ直下率.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelＸ直下率.Location = New System.Drawing.Point(180, 28)
        Me.LabelＸ直下率.Name = "LabelＸ直下率"
        Me.LabelＸ直下率.Size = New System.Drawing.Size(17, 12)
        Me.LabelＸ直下率.TabIndex = 7
        Me.LabelＸ直下率.Text = "率"
        Me.LabelＸ直下率.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(19, 116)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(89, 12)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "隅角部片方壁無"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(19, 96)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(89, 12)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "隅角部両方壁無"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(239, 76)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 12)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "箇所数"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(19, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 12)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "耐力壁直下率"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(300, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Ｙ方向"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(180, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 12)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Ｘ方向"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape25, Me.LineShape14, Me.LineShape13, Me.LineShape12, Me.LineShape11, Me.LineShape10, Me.LineShape9, Me.LineShape8, Me.LineShape7, Me.LineShape6, Me.LineShape5, Me.LineShape4, Me.LineShape3, Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(380, 138)
        Me.ShapeContainer1.TabIndex = 0
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape25
        '
        Me.LineShape25.Name = "LineShape25"
        Me.LineShape25.X1 = 4
        Me.LineShape25.X2 = 375
        Me.LineShape25.Y1 = 64
        Me.LineShape25.Y2 = 64
        '
        'LineShape14
        '
        Me.LineShape14.Name = "LineShape14"
        Me.LineShape14.X1 = 376
        Me.LineShape14.X2 = 376
        Me.LineShape14.Y1 = 72
        Me.LineShape14.Y2 = 132
        '
        'LineShape13
        '
        Me.LineShape13.Name = "LineShape13"
        Me.LineShape13.X1 = 140
        Me.LineShape13.X2 = 140
        Me.LineShape13.Y1 = 72
        Me.LineShape13.Y2 = 132
        '
        'LineShape12
        '
        Me.LineShape12.Name = "LineShape12"
        Me.LineShape12.X1 = 4
        Me.LineShape12.X2 = 4
        Me.LineShape12.Y1 = 72
        Me.LineShape12.Y2 = 132
        '
        'LineShape11
        '
        Me.LineShape11.Name = "LineShape11"
        Me.LineShape11.X1 = 260
        Me.LineShape11.X2 = 260
        Me.LineShape11.Y1 = 4
        Me.LineShape11.Y2 = 44
        '
        'LineShape10
        '
        Me.LineShape10.Name = "LineShape10"
        Me.LineShape10.X1 = 140
        Me.LineShape10.X2 = 140
        Me.LineShape10.Y1 = 4
        Me.LineShape10.Y2 = 64
        '
        'LineShape9
        '
        Me.LineShape9.Name = "LineShape9"
        Me.LineShape9.X1 = 4
        Me.LineShape9.X2 = 376
        Me.LineShape9.Y1 = 132
        Me.LineShape9.Y2 = 132
        '
        'LineShape8
        '
        Me.LineShape8.Name = "LineShape8"
        Me.LineShape8.X1 = 4
        Me.LineShape8.X2 = 376
        Me.LineShape8.Y1 = 44
        Me.LineShape8.Y2 = 44
        '
        'LineShape7
        '
        Me.LineShape7.Name = "LineShape7"
        Me.LineShape7.X1 = 4
        Me.LineShape7.X2 = 376
        Me.LineShape7.Y1 = 112
        Me.LineShape7.Y2 = 112
        '
        'LineShape6
        '
        Me.LineShape6.Name = "LineShape6"
        Me.LineShape6.X1 = 4
        Me.LineShape6.X2 = 376
        Me.LineShape6.Y1 = 92
        Me.LineShape6.Y2 = 92
        '
        'LineShape5
        '
        Me.LineShape5.Name = "LineShape5"
        Me.LineShape5.X1 = 4
        Me.LineShape5.X2 = 376
        Me.LineShape5.Y1 = 72
        Me.LineShape5.Y2 = 72
        '
        'LineShape4
        '
        Me.LineShape4.Name = "LineShape4"
        Me.LineShape4.X1 = 376
        Me.LineShape4.X2 = 376
        Me.LineShape4.Y1 = 4
        Me.LineShape4.Y2 = 64
        '
        'LineShape3
        '
        Me.LineShape3.Name = "LineShape3"
        Me.LineShape3.X1 = 4
        Me.LineShape3.X2 = 4
        Me.LineShape3.Y1 = 4
        Me.LineShape3.Y2 = 64
        '
        'LineShape2
        '
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 4
        Me.LineShape2.X2 = 376
        Me.LineShape2.Y1 = 24
        Me.LineShape2.Y2 = 24
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 4
        Me.LineShape1.X2 = 376
        Me.LineShape1.Y1 = 4
        Me.LineShape1.Y2 = 4
        '
        'Label隅部注意書
        '
        Me.Label隅部注意書.AutoSize = True
        Me.Label隅部注意書.BackColor = System.Drawing.Color.White
        Me.Label隅部注意書.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label隅部注意書.ForeColor = System.Drawing.Color.Red
        Me.Label隅部注意書.Location = New System.Drawing.Point(189, 230)
        Me.Label隅部注意書.Name = "Label隅部注意書"
        Me.Label隅部注意書.Size = New System.Drawing.Size(197, 12)
        Me.Label隅部注意書.TabIndex = 15
        Me.Label隅部注意書.Text = "斜め壁の直下率は算定していません"
        Me.Label隅部注意書.Visible = False
        '
        'Panel制震金具表
        '
        Me.Panel制震金具表.BackColor = System.Drawing.SystemColors.Control
        Me.Panel制震金具表.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel制震金具表.Controls.Add(Me.Label制震Ｙ２箇所)
        Me.Panel制震金具表.Controls.Add(Me.Label制震Ｘ２箇所)
        Me.Panel制震金具表.Controls.Add(Me.Label制震Ｙ１箇所)
        Me.Panel制震金具表.Controls.Add(Me.Label制震Ｘ１箇所)
        Me.Panel制震金具表.Controls.Add(Me.Label制震２倍率)
        Me.Panel制震金具表.Controls.Add(Me.Label28)
        Me.Panel制震金具表.Controls.Add(Me.Label27)
        Me.Panel制震金具表.Controls.Add(Me.Label26)
        Me.Panel制震金具表.Controls.Add(Me.Label制震１倍率)
        Me.Panel制震金具表.Controls.Add(Me.Label24)
        Me.Panel制震金具表.Controls.Add(Me.Label23)
        Me.Panel制震金具表.Controls.Add(Me.Label22)
        Me.Panel制震金具表.Controls.Add(Me.Label21)
        Me.Panel制震金具表.Controls.Add(Me.Label20)
        Me.Panel制震金具表.Controls.Add(Me.Label19)
        Me.Panel制震金具表.Controls.Add(Me.ShapeContainer2)
        Me.Panel制震金具表.Location = New System.Drawing.Point(12, 261)
        Me.Panel制震金具表.Name = "Panel制震金具表"
        Me.Panel制震金具表.Size = New System.Drawing.Size(384, 75)
        Me.Panel制震金具表.TabIndex = 16
        Me.Panel制震金具表.Visible = False
        '
        'Label制震Ｙ２箇所
        '
        Me.Label制震Ｙ２箇所.BackColor = System.Drawing.Color.White
        Me.Label制震Ｙ２箇所.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label制震Ｙ２箇所.Location = New System.Drawing.Point(279, 48)
        Me.Label制震Ｙ２箇所.Name = "Label制震Ｙ２箇所"
        Me.Label制震Ｙ２箇所.Size = New System.Drawing.Size(89, 12)
        Me.Label制震Ｙ２箇所.TabIndex = 17
        Me.Label制震Ｙ２箇所.Text = "Ｘ方向設置箇所"
        Me.Label制震Ｙ２箇所.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label制震Ｘ２箇所
        '
        Me.Label制震Ｘ２箇所.BackColor = System.Drawing.Color.White
        Me.Label制震Ｘ２箇所.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label制震Ｘ２箇所.Location = New System.Drawing.Point(176, 48)
        Me.Label制震Ｘ２箇所.Name = "Label制震Ｘ２箇所"
        Me.Label制震Ｘ２箇所.Size = New System.Drawing.Size(89, 12)
        Me.Label制震Ｘ２箇所.TabIndex = 16
        Me.Label制震Ｘ２箇所.Text = "Ｘ方向設置箇所"
        Me.Label制震Ｘ２箇所.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label制震Ｙ１箇所
        '
        Me.Label制震Ｙ１箇所.BackColor = System.Drawing.Color.White
        Me.Label制震Ｙ１箇所.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label制震Ｙ１箇所.Location = New System.Drawing.Point(279, 28)
        Me.Label制震Ｙ１箇所.Name = "Label制震Ｙ１箇所"
        Me.Label制震Ｙ１箇所.Size = New System.Drawing.Size(89, 12)
        Me.Label制震Ｙ１箇所.TabIndex = 15
        Me.Label制震Ｙ１箇所.Text = "Ｘ方向設置箇所"
        Me.Label制震Ｙ１箇所.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label制震Ｘ１箇所
        '
        Me.Label制震Ｘ１箇所.BackColor = System.Drawing.Color.White
        Me.Label制震Ｘ１箇所.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label制震Ｘ１箇所.Location = New System.Drawing.Point(176, 28)
        Me.Label制震Ｘ１箇所.Name = "Label制震Ｘ１箇所"
        Me.Label制震Ｘ１箇所.Size = New System.Drawing.Size(89, 12)
        Me.Label制震Ｘ１箇所.TabIndex = 14
        Me.Label制震Ｘ１箇所.Text = "Ｘ方向設置箇所"
        Me.Label制震Ｘ１箇所.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label制震２倍率
        '
        Me.Label制震２倍率.AutoSize = True
        Me.Label制震２倍率.BackColor = System.Drawing.SystemColors.Control
        Me.Label制震２倍率.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label制震２倍率.Location = New System.Drawing.Point(134, 48)
        Me.Label制震２倍率.Name = "Label制震２倍率"
        Me.Label制震２倍率.Size = New System.Drawing.Size(29, 12)
        Me.Label制震２倍率.TabIndex = 13
        Me.Label制震２倍率.Text = "0.50"
        Me.Label制震２倍率.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label28.Location = New System.Drawing.Point(67, 48)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(41, 12)
        Me.Label28.TabIndex = 12
        Me.Label28.Text = "上下２"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Yellow
        Me.Label27.Location = New System.Drawing.Point(20, 48)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(17, 12)
        Me.Label27.TabIndex = 11
        Me.Label27.Text = "▲"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Lime
        Me.Label26.Location = New System.Drawing.Point(20, 28)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(17, 12)
        Me.Label26.TabIndex = 10
        Me.Label26.Text = "▲"
        '
        'Label制震１倍率
        '
        Me.Label制震１倍率.AutoSize = True
        Me.Label制震１倍率.BackColor = System.Drawing.SystemColors.Control
        Me.Label制震１倍率.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label制震１倍率.Location = New System.Drawing.Point(134, 28)
        Me.Label制震１倍率.Name = "Label制震１倍率"
        Me.Label制震１倍率.Size = New System.Drawing.Size(29, 12)
        Me.Label制震１倍率.TabIndex = 9
        Me.Label制震１倍率.Text = "0.25"
        Me.Label制震１倍率.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.Location = New System.Drawing.Point(91, 28)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(17, 12)
        Me.Label24.TabIndex = 8
        Me.Label24.Text = "１"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.Location = New System.Drawing.Point(122, 8)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(41, 12)
        Me.Label23.TabIndex = 7
        Me.Label23.Text = "壁倍率"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.Location = New System.Drawing.Point(71, 8)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(29, 12)
        Me.Label22.TabIndex = 6
        Me.Label22.Text = "個数"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.Location = New System.Drawing.Point(176, 8)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(89, 12)
        Me.Label21.TabIndex = 5
        Me.Label21.Text = "Ｘ方向設置箇所"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(16, 8)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(29, 12)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "記号"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(279, 8)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(89, 12)
        Me.Label19.TabIndex = 3
        Me.Label19.Text = "Ｙ方向設置箇所"
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape24, Me.LineShape23, Me.LineShape22, Me.LineShape21, Me.LineShape20, Me.LineShape19, Me.LineShape18, Me.LineShape17, Me.LineShape16, Me.LineShape15})
        Me.ShapeContainer2.Size = New System.Drawing.Size(380, 71)
        Me.ShapeContainer2.TabIndex = 0
        Me.ShapeContainer2.TabStop = False
        '
        'LineShape24
        '
        Me.LineShape24.Name = "LineShape24"
        Me.LineShape24.X1 = 376
        Me.LineShape24.X2 = 376
        Me.LineShape24.Y1 = 4
        Me.LineShape24.Y2 = 64
        '
        'LineShape23
        '
        Me.LineShape23.Name = "LineShape23"
        Me.LineShape23.X1 = 272
        Me.LineShape23.X2 = 272
        Me.LineShape23.Y1 = 4
        Me.LineShape23.Y2 = 64
        '
        'LineShape22
        '
        Me.LineShape22.Name = "LineShape22"
        Me.LineShape22.X1 = 169
        Me.LineShape22.X2 = 169
        Me.LineShape22.Y1 = 4
        Me.LineShape22.Y2 = 64
        '
        'LineShape21
        '
        Me.LineShape21.Name = "LineShape21"
        Me.LineShape21.X1 = 114
        Me.LineShape21.X2 = 114
        Me.LineShape21.Y1 = 4
        Me.LineShape21.Y2 = 64
        '
        'LineShape20
        '
        Me.LineShape20.Name = "LineShape20"
        Me.LineShape20.X1 = 59
        Me.LineShape20.X2 = 59
        Me.LineShape20.Y1 = 4
        Me.LineShape20.Y2 = 64
        '
        'LineShape19
        '
        Me.LineShape19.Name = "LineShape19"
        Me.LineShape19.X1 = 4
        Me.LineShape19.X2 = 4
        Me.LineShape19.Y1 = 4
        Me.LineShape19.Y2 = 64
        '
        'LineShape18
        '
        Me.LineShape18.Name = "LineShape18"
        Me.LineShape18.X1 = 4
        Me.LineShape18.X2 = 376
        Me.LineShape18.Y1 = 64
        Me.LineShape18.Y2 = 64
        '
        'LineShape17
        '
        Me.LineShape17.Name = "LineShape17"
        Me.LineShape17.X1 = 4
        Me.LineShape17.X2 = 376
        Me.LineShape17.Y1 = 44
        Me.LineShape17.Y2 = 44
        '
        'LineShape16
        '
        Me.LineShape16.Name = "LineShape16"
        Me.LineShape16.X1 = 4
        Me.LineShape16.X2 = 376
        Me.LineShape16.Y1 = 24
        Me.LineShape16.Y2 = 24
        '
        'LineShape15
        '
        Me.LineShape15.Name = "LineShape15"
        Me.LineShape15.X1 = 4
        Me.LineShape15.X2 = 376
        Me.LineShape15.Y1 = 4
        Me.LineShape15.Y2 = 4
        '
        'Group重心剛心
        '
        Me.Group重心剛心.BackColor = System.Drawing.SystemColors.Control
        Me.Group重心剛心.Controls.Add(Me.Label重剛心差Ｙ方向)
        Me.Group重心剛心.Controls.Add(Me.Label重剛心差Ｘ方向)
        Me.Group重心剛心.Controls.Add(Me.Label39)
        Me.Group重心剛心.Controls.Add(Me.Label38)
        Me.Group重心剛心.Controls.Add(Me.Label37)
        Me.Group重心剛心.Controls.Add(Me.Label36)
        Me.Group重心剛心.Controls.Add(Me.Label35)
        Me.Group重心剛心.Controls.Add(Me.Label34)
        Me.Group重心剛心.Controls.Add(Me.ListView1)
        Me.Group重心剛心.ForeColor = System.Drawing.Color.Black
        Me.Group重心剛心.Location = New System.Drawing.Point(404, 8)
        Me.Group重心剛心.Name = "Group重心剛心"
        Me.Group重心剛心.Size = New System.Drawing.Size(384, 187)
        Me.Group重心剛心.TabIndex = 17
        Me.Group重心剛心.TabStop = False
        Me.Group重心剛心.Text = "基点からの距離"
        Me.Group重心剛心.Visible = False
        '
        'Label重剛心差Ｙ方向
        '
        Me.Label重剛心差Ｙ方向.BackColor = System.Drawing.Color.White
        Me.Label重剛心差Ｙ方向.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label重剛心差Ｙ方向.Location = New System.Drawing.Point(183, 165)
        Me.Label重剛心差Ｙ方向.Name = "Label重剛心差Ｙ方向"
        Me.Label重剛心差Ｙ方向.Size = New System.Drawing.Size(71, 12)
        Me.Label重剛心差Ｙ方向.TabIndex = 20
        Me.Label重剛心差Ｙ方向.Text = "Ｙ方向設"
        Me.Label重剛心差Ｙ方向.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label重剛心差Ｘ方向
        '
        Me.Label重剛心差Ｘ方向.BackColor = System.Drawing.Color.White
        Me.Label重剛心差Ｘ方向.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label重剛心差Ｘ方向.Location = New System.Drawing.Point(182, 147)
        Me.Label重剛心差Ｘ方向.Name = "Label重剛心差Ｘ方向"
        Me.Label重剛心差Ｘ方向.Size = New System.Drawing.Size(72, 12)
        Me.Label重剛心差Ｘ方向.TabIndex = 19
        Me.Label重剛心差Ｘ方向.Text = "Ｘ方向設"
        Me.Label重剛心差Ｘ方向.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.SystemColors.Control
        Me.Label39.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label39.Location = New System.Drawing.Point(136, 165)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(41, 12)
        Me.Label39.TabIndex = 18
        Me.Label39.Text = "Ｙ方向"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.SystemColors.Control
        Me.Label38.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label38.Location = New System.Drawing.Point(136, 147)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(41, 12)
        Me.Label38.TabIndex = 17
        Me.Label38.Text = "Ｘ方向"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.SystemColors.Control
        Me.Label37.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label37.Location = New System.Drawing.Point(28, 147)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(89, 12)
        Me.Label37.TabIndex = 16
        Me.Label37.Text = "重心・剛心の差"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.SystemColors.Control
        Me.Label36.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label36.Location = New System.Drawing.Point(21, 21)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(53, 12)
        Me.Label36.TabIndex = 15
        Me.Label36.Text = "単位：mm"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.SystemColors.Control
        Me.Label35.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label35.Location = New System.Drawing.Point(283, 37)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(29, 12)
        Me.Label35.TabIndex = 14
        Me.Label35.Text = "剛心"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.SystemColors.Control
        Me.Label34.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label34.Location = New System.Drawing.Point(123, 37)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(29, 12)
        Me.Label34.TabIndex = 13
        Me.Label34.Text = "重心"
        '
        'ListView1
        '
        Me.ListView1.GridLines = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.Location = New System.Drawing.Point(5, 52)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Scrollable = False
        Me.ListView1.Size = New System.Drawing.Size(373, 92)
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'Group任意文字Ｘ
        '
        Me.Group任意文字Ｘ.BackColor = System.Drawing.SystemColors.Control
        Me.Group任意文字Ｘ.Controls.Add(Me.DataGridView任意Ｘ)
        Me.Group任意文字Ｘ.ForeColor = System.Drawing.Color.Black
        Me.Group任意文字Ｘ.Location = New System.Drawing.Point(494, 357)
        Me.Group任意文字Ｘ.Name = "Group任意文字Ｘ"
        Me.Group任意文字Ｘ.Size = New System.Drawing.Size(294, 150)
        Me.Group任意文字Ｘ.TabIndex = 18
        Me.Group任意文字Ｘ.TabStop = False
        Me.Group任意文字Ｘ.Text = "Ｘ通り任意文字に変更"
        Me.Group任意文字Ｘ.Visible = False
        '
        'DataGridView任意Ｘ
        '
        Me.DataGridView任意Ｘ.AllowUserToAddRows = False
        Me.DataGridView任意Ｘ.AllowUserToDeleteRows = False
        Me.DataGridView任意Ｘ.AllowUserToResizeColumns = False
        Me.DataGridView任意Ｘ.AllowUserToResizeRows = False
        Me.DataGridView任意Ｘ.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView任意Ｘ.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        Me.DataGridView任意Ｘ.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView任意Ｘ.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.DataGridView任意Ｘ.Location = New System.Drawing.Point(10, 18)
        Me.DataGridView任意Ｘ.MultiSelect = False
        Me.DataGridView任意Ｘ.Name = "DataGridView任意Ｘ"
        Me.DataGridView任意Ｘ.RowTemplate.Height = 21
        Me.DataGridView任意Ｘ.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView任意Ｘ.Size = New System.Drawing.Size(275, 125)
        Me.DataGridView任意Ｘ.TabIndex = 0
        '
        'Column1
        '
        Me.Column1.HeaderText = "ＤＦ通芯名"
        Me.Column1.Name = "Column1"
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.ToolTipText = "デフォルトを示す"
        Me.Column1.Width = 107
        '
        'Column2
        '
        Me.Column2.HeaderText = "任意通芯名"
        Me.Column2.Name = "Column2"
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 107
        '
        'Button設定
        '
        Me.Button設定.Location = New System.Drawing.Point(295, 413)
        Me.Button設定.Name = "Button設定"
        Me.Button設定.Size = New System.Drawing.Size(79, 21)
        Me.Button設定.TabIndex = 19
        Me.Button設定.Tag = "1"
        Me.Button設定.Text = "設　定"
        Me.Button設定.UseVisualStyleBackColor = True
        Me.Button設定.Visible = False
        '
        'Button戻る
        '
        Me.Button戻る.Location = New System.Drawing.Point(390, 413)
        Me.Button戻る.Name = "Button戻る"
        Me.Button戻る.Size = New System.Drawing.Size(79, 21)
        Me.Button戻る.TabIndex = 20
        Me.Button戻る.Tag = "2"
        Me.Button戻る.Text = "戻　る"
        Me.Button戻る.UseVisualStyleBackColor = True
        Me.Button戻る.Visible = False
        '
        'Group任意文字Ｙ
        '
        Me.Group任意文字Ｙ.BackColor = System.Drawing.SystemColors.Control
        Me.Group任意文字Ｙ.Controls.Add(Me.DataGridView任意Ｙ)
        Me.Group任意文字Ｙ.ForeColor = System.Drawing.Color.Black
        Me.Group任意文字Ｙ.Location = New System.Drawing.Point(614, 201)
        Me.Group任意文字Ｙ.Name = "Group任意文字Ｙ"
        Me.Group任意文字Ｙ.Size = New System.Drawing.Size(294, 150)
        Me.Group任意文字Ｙ.TabIndex = 21
        Me.Group任意文字Ｙ.TabStop = False
        Me.Group任意文字Ｙ.Text = "Ｙ通り任意文字に変更"
        Me.Group任意文字Ｙ.Visible = False
        '
        'DataGridView任意Ｙ
        '
        Me.DataGridView任意Ｙ.AllowUserToAddRows = False
        Me.DataGridView任意Ｙ.AllowUserToDeleteRows = False
        Me.DataGridView任意Ｙ.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView任意Ｙ.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        Me.DataGridView任意Ｙ.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView任意Ｙ.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.DataGridView任意Ｙ.Location = New System.Drawing.Point(10, 18)
        Me.DataGridView任意Ｙ.MultiSelect = False
        Me.DataGridView任意Ｙ.Name = "DataGridView任意Ｙ"
        Me.DataGridView任意Ｙ.RowTemplate.Height = 21
        Me.DataGridView任意Ｙ.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView任意Ｙ.Size = New System.Drawing.Size(275, 125)
        Me.DataGridView任意Ｙ.TabIndex = 0
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "ＤＦ通芯名"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.ToolTipText = "デフォルトを示す"
        Me.DataGridViewTextBoxColumn1.Width = 107
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "任意通芯名"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 107
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 12
        Me.ListBox1.Location = New System.Drawing.Point(442, 312)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(78, 16)
        Me.ListBox1.TabIndex = 22
        Me.ListBox1.Visible = False
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 12
        Me.ListBox2.Location = New System.Drawing.Point(442, 334)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(121, 16)
        Me.ListBox2.TabIndex = 23
        Me.ListBox2.Visible = False
        '
        'Group水平構面仕様
        '
        Me.Group水平構面仕様.BackColor = System.Drawing.SystemColors.Control
        Me.Group水平構面仕様.Controls.Add(Me.Label13)
        Me.Group水平構面仕様.Controls.Add(Me.Label12)
        Me.Group水平構面仕様.Controls.Add(Me.Check最前面)
        Me.Group水平構面仕様.Controls.Add(Me.Label仕様番号)
        Me.Group水平構面仕様.Controls.Add(Me.ListView3)
        Me.Group水平構面仕様.Controls.Add(Me.Label11)
        Me.Group水平構面仕様.ForeColor = System.Drawing.Color.Black
        Me.Group水平構面仕様.Location = New System.Drawing.Point(404, 203)
        Me.Group水平構面仕様.Name = "Group水平構面仕様"
        Me.Group水平構面仕様.Size = New System.Drawing.Size(768, 250)
        Me.Group水平構面仕様.TabIndex = 24
        Me.Group水平構面仕様.TabStop = False
        Me.Group水平構面仕様.Visible = False
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(260, 221)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 20)
        Me.Label12.TabIndex = 6
        Me.Label12.Tag = ""
        Me.Label12.Text = "番号"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Check最前面
        '
        Me.Check最前面.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Check最前面.AutoSize = True
        Me.Check最前面.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check最前面.Location = New System.Drawing.Point(600, 221)
        Me.Check最前面.Name = "Check最前面"
        Me.Check最前面.Size = New System.Drawing.Size(142, 19)
        Me.Check最前面.TabIndex = 5
        Me.Check最前面.Text = "表示位置を最前面"
        Me.Check最前面.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(35, 221)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(120, 20)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "水平構面仕様番号"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label仕様番号
        '
        Me.Label仕様番号.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label仕様番号.BackColor = System.Drawing.Color.White
        Me.Label仕様番号.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label仕様番号.ForeColor = System.Drawing.Color.Red
        Me.Label仕様番号.Location = New System.Drawing.Point(155, 221)
        Me.Label仕様番号.Name = "Label仕様番号"
        Me.Label仕様番号.Size = New System.Drawing.Size(40, 20)
        Me.Label仕様番号.TabIndex = 2
        Me.Label仕様番号.Tag = ""
        Me.Label仕様番号.Text = "番号"
        Me.Label仕様番号.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ListView3
        '
        Me.ListView3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ListView3.AutoArrange = False
        Me.ListView3.BackColor = System.Drawing.Color.White
        Me.ListView3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListView3.FullRowSelect = True
        Me.ListView3.GridLines = True
        Me.ListView3.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView3.Location = New System.Drawing.Point(4, 12)
        Me.ListView3.MultiSelect = False
        Me.ListView3.Name = "ListView3"
        Me.ListView3.Size = New System.Drawing.Size(760, 200)
        Me.ListView3.TabIndex = 1
        Me.ListView3.UseCompatibleStateImageBehavior = False
        Me.ListView3.View = System.Windows.Forms.View.Details
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label13.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(210, 221)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(50, 20)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "床倍率"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SankozuSansyo
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(779, 453)
        Me.Controls.Add(Me.Group水平構面仕様)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Group任意文字Ｙ)
        Me.Controls.Add(Me.Button戻る)
        Me.Controls.Add(Me.Button設定)
        Me.Controls.Add(Me.Group任意文字Ｘ)
        Me.Controls.Add(Me.Group計算)
        Me.Controls.Add(Me.Group階数)
        Me.Controls.Add(Me.Group重心剛心)
        Me.Controls.Add(Me.Panel制震金具表)
        Me.Controls.Add(Me.Label隅部注意書)
        Me.Controls.Add(Me.Panel隅部判定表)
        Me.Controls.Add(Me.Group隅部片方向)
        Me.Controls.Add(Me.Group隅部両方向)
        Me.Controls.Add(Me.Group直下率)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SankozuSansyo"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "　参考図"
        Me.Group計算.ResumeLayout(False)
        Me.Group階数.ResumeLayout(False)
        Me.Group直下率.ResumeLayout(False)
        Me.Group直下率.PerformLayout()
        Me.Group隅部両方向.ResumeLayout(False)
        Me.Group隅部両方向.PerformLayout()
        Me.Group隅部片方向.ResumeLayout(False)
        Me.Group隅部片方向.PerformLayout()
        Me.Panel隅部判定表.ResumeLayout(False)
        Me.Panel隅部判定表.PerformLayout()
        Me.Panel制震金具表.ResumeLayout(False)
        Me.Panel制震金具表.PerformLayout()
        Me.Group重心剛心.ResumeLayout(False)
        Me.Group重心剛心.PerformLayout()
        Me.Group任意文字Ｘ.ResumeLayout(False)
        CType(Me.DataGridView任意Ｘ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Group任意文字Ｙ.ResumeLayout(False)
        CType(Me.DataGridView任意Ｙ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Group水平構面仕様.ResumeLayout(False)
        Me.Group水平構面仕様.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Group計算 As System.Windows.Forms.GroupBox
    Friend WithEvents Group階数 As System.Windows.Forms.GroupBox
    Friend WithEvents Group直下率 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Group隅部両方向 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Group隅部片方向 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel隅部判定表 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape25 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape14 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape13 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape12 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape11 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape10 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape9 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape8 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape7 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape6 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape5 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape4 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Label隅部注意書 As System.Windows.Forms.Label
    Friend WithEvents Panel制震金具表 As System.Windows.Forms.Panel
    Friend WithEvents Label制震Ｙ２箇所 As System.Windows.Forms.Label
    Friend WithEvents Label制震Ｘ２箇所 As System.Windows.Forms.Label
    Friend WithEvents Label制震Ｙ１箇所 As System.Windows.Forms.Label
    Friend WithEvents Label制震Ｘ１箇所 As System.Windows.Forms.Label
    Friend WithEvents Label制震２倍率 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label制震１倍率 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape24 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape23 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape22 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape21 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape20 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape19 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape18 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape17 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape16 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape15 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Group重心剛心 As System.Windows.Forms.GroupBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Group任意文字Ｘ As System.Windows.Forms.GroupBox
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button設定 As System.Windows.Forms.Button
    Friend WithEvents Button戻る As System.Windows.Forms.Button
    Friend WithEvents Group任意文字Ｙ As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
