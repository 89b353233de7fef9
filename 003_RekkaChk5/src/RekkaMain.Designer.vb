<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RekkaMain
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RekkaMain))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStrip新規 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip読込 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip保存 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip印刷 = New System.Windows.Forms.ToolStripButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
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
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Group劣化軽減等級 = New System.Windows.Forms.GroupBox()
        Me.Radio劣化軽減等級３ = New System.Windows.Forms.RadioButton()
        Me.Radio劣化軽減等級２ = New System.Windows.Forms.RadioButton()
        Me.Radio劣化軽減等級１ = New System.Windows.Forms.RadioButton()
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
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Group劣化軽減等級.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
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
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GroupBox2)
        Me.GroupBox3.Controls.Add(Me.Group劣化軽減等級)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.GroupBox1)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(9, 28)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(634, 452)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label14)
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
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(12, 130)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(610, 149)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "設計者"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Location = New System.Drawing.Point(30, 121)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(65, 12)
        Me.Label15.TabIndex = 20
        Me.Label15.Text = "事務所名２"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Location = New System.Drawing.Point(30, 71)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(53, 12)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "住　所２"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Location = New System.Drawing.Point(30, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "住　所１"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Location = New System.Drawing.Point(30, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "郵便番号"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Group劣化軽減等級
        '
        Me.Group劣化軽減等級.BackColor = System.Drawing.SystemColors.Control
        Me.Group劣化軽減等級.Controls.Add(Me.Radio劣化軽減等級３)
        Me.Group劣化軽減等級.Controls.Add(Me.Radio劣化軽減等級２)
        Me.Group劣化軽減等級.Controls.Add(Me.Radio劣化軽減等級１)
        Me.Group劣化軽減等級.ForeColor = System.Drawing.Color.Black
        Me.Group劣化軽減等級.Location = New System.Drawing.Point(12, 285)
        Me.Group劣化軽減等級.Name = "Group劣化軽減等級"
        Me.Group劣化軽減等級.Size = New System.Drawing.Size(610, 92)
        Me.Group劣化軽減等級.TabIndex = 11
        Me.Group劣化軽減等級.TabStop = False
        Me.Group劣化軽減等級.Text = "劣化軽減等級"
        '
        '
        '
        'Radio劣化軽減等級３
        '
        Me.Radio劣化軽減等級３.AutoSize = True
        Me.Radio劣化軽減等級３.Location = New System.Drawing.Point(32, 66)
        Me.Radio劣化軽減等級３.Name = "Radio劣化軽減等級３"
        Me.Radio劣化軽減等級３.Size = New System.Drawing.Size(288, 16)
        Me.Radio劣化軽減等級３.TabIndex = 6
        Me.Radio劣化軽減等級３.TabStop = True
        Me.Radio劣化軽減等級３.Text = "等級３：構造躯体が３世代（７５年～９０年）もつ対策"
        Me.Radio劣化軽減等級３.UseVisualStyleBackColor = True
        '
        'Radio劣化軽減等級２
        '
        Me.Radio劣化軽減等級２.AutoSize = True
        Me.Radio劣化軽減等級２.Location = New System.Drawing.Point(32, 44)
        Me.Radio劣化軽減等級２.Name = "Radio劣化軽減等級２"
        Me.Radio劣化軽減等級２.Size = New System.Drawing.Size(268, 16)
        Me.Radio劣化軽減等級２.TabIndex = 5
        Me.Radio劣化軽減等級２.TabStop = True
        Me.Radio劣化軽減等級２.Text = "等級２：構造躯体が２世代（５０年～６０年）もつ対策"
        Me.Radio劣化軽減等級２.UseVisualStyleBackColor = True
        '
        'Radio劣化軽減等級１
        '
        Me.Radio劣化軽減等級１.AutoSize = True
        Me.Radio劣化軽減等級１.Location = New System.Drawing.Point(32, 22)
        Me.Radio劣化軽減等級１.Name = "Radio劣化軽減等級１"
        Me.Radio劣化軽減等級１.Size = New System.Drawing.Size(188, 16)
        Me.Radio劣化軽減等級１.TabIndex = 4
        Me.Radio劣化軽減等級１.TabStop = True
        Me.Radio劣化軽減等級１.Text = "等級１：建築基準法に定める対策"
        Me.Radio劣化軽減等級１.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Location = New System.Drawing.Point(42, 428)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(335, 12)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "発行：(財)日本住宅・木材技術センター)を、お読み下さい。"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Location = New System.Drawing.Point(42, 413)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(281, 12)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "使用に関して、「木造住宅のための住宅性能表示」"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(42, 398)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 12)
        Me.Label11.TabIndex = 8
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
        Me.GroupBox1.Location = New System.Drawing.Point(12, 18)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(610, 106)
        Me.GroupBox1.TabIndex = 1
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
        'RekkaMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(652, 492)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RekkaMain"
        Me.Text = "劣化Ｃｈｅｃｋ５"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Group劣化軽減等級.ResumeLayout(False)
        Me.Group劣化軽減等級.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStrip新規 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip読込 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip保存 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip印刷 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Text提出年月日 As System.Windows.Forms.TextBox
    Friend WithEvents Text工事場所 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Text工事名称 As System.Windows.Forms.TextBox
    Friend WithEvents Group劣化軽減等級 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio劣化軽減等級２ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio劣化軽減等級１ As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Text設計事務所名２ As System.Windows.Forms.TextBox
    Friend WithEvents Text設計住所２ As System.Windows.Forms.TextBox
    Friend WithEvents Button設計者選択 As System.Windows.Forms.Button
    Friend WithEvents Text設計電話番号 As System.Windows.Forms.TextBox
    Friend WithEvents Text設計氏名 As System.Windows.Forms.TextBox
    Friend WithEvents Text設計事務所名１ As System.Windows.Forms.TextBox
    Friend WithEvents Text設計事務所登録 As System.Windows.Forms.TextBox
    Friend WithEvents Text設計住所１ As System.Windows.Forms.TextBox
    Friend WithEvents Text設計資格 As System.Windows.Forms.TextBox
    Friend WithEvents Text設計郵便番号 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Radio劣化軽減等級３ As System.Windows.Forms.RadioButton

End Class
