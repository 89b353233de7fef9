Imports Microsoft.VisualBasic.PowerPacks
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OffsetBord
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OffsetBord))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Text平行距離 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button平行キャンセル = New System.Windows.Forms.Button()
        Me.Button平行ＯＫ = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Radio移動 = New System.Windows.Forms.RadioButton()
        Me.Radio複写 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Radio火打３ = New System.Windows.Forms.RadioButton()
        Me.Radio火打２ = New System.Windows.Forms.RadioButton()
        Me.Radio火打１ = New System.Windows.Forms.RadioButton()
        Me.Button火打キャンセル = New System.Windows.Forms.Button()
        Me.Button火打ＯＫ = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Radio火打左下 = New System.Windows.Forms.RadioButton()
        Me.Radio火打右下 = New System.Windows.Forms.RadioButton()
        Me.Radio火打右上 = New System.Windows.Forms.RadioButton()
        Me.Radio火打左上 = New System.Windows.Forms.RadioButton()
        Me.ShapeContainer4 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.OvalShape3 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.LineShape7 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape6 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Radio火打木３ = New System.Windows.Forms.RadioButton()
        Me.Radio火打木２ = New System.Windows.Forms.RadioButton()
        Me.Radio火打木１ = New System.Windows.Forms.RadioButton()
        Me.Radio火打金３ = New System.Windows.Forms.RadioButton()
        Me.Radio火打金２ = New System.Windows.Forms.RadioButton()
        Me.Radio火打金１ = New System.Windows.Forms.RadioButton()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Text火打Ｙ距離 = New System.Windows.Forms.TextBox()
        Me.Text火打Ｘ距離 = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Radio制震１左 = New System.Windows.Forms.RadioButton()
        Me.Radio制震１下 = New System.Windows.Forms.RadioButton()
        Me.Radio制震１上 = New System.Windows.Forms.RadioButton()
        Me.Radio制震１右 = New System.Windows.Forms.RadioButton()
        Me.Radio制震２左 = New System.Windows.Forms.RadioButton()
        Me.Radio制震２下 = New System.Windows.Forms.RadioButton()
        Me.Radio制震２上 = New System.Windows.Forms.RadioButton()
        Me.Radio制震２右 = New System.Windows.Forms.RadioButton()
        Me.Button制震キャンセル = New System.Windows.Forms.Button()
        Me.Button制震ＯＫ = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ShapeContainer3 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.OvalShape1 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.OvalShape2 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape4 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape5 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.Text平行距離)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Button平行キャンセル)
        Me.GroupBox1.Controls.Add(Me.Button平行ＯＫ)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(226, 200)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(193, 95)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox1, "距離を入力後、複写移動する線を指定する" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「終了」は、最後まで押さない")
        Me.GroupBox1.Visible = False
        '
        'Text平行距離
        '
        Me.Text平行距離.Location = New System.Drawing.Point(83, 70)
        Me.Text平行距離.Name = "Text平行距離"
        Me.Text平行距離.Size = New System.Drawing.Size(97, 19)
        Me.Text平行距離.TabIndex = 2
        Me.Text平行距離.Tag = "1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(28, 73)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "距離(mm)"
        '
        'Button平行キャンセル
        '
        Me.Button平行キャンセル.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button平行キャンセル.Location = New System.Drawing.Point(103, 30)
        Me.Button平行キャンセル.Name = "Button平行キャンセル"
        Me.Button平行キャンセル.Size = New System.Drawing.Size(77, 22)
        Me.Button平行キャンセル.TabIndex = 4
        Me.Button平行キャンセル.Tag = "1"
        Me.Button平行キャンセル.Text = "終　了"
        Me.ToolTip1.SetToolTip(Me.Button平行キャンセル, "距離を入力後、複写移動する線を指定する" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「終了」は、最後まで押さない")
        Me.Button平行キャンセル.UseVisualStyleBackColor = True
        '
        'Button平行ＯＫ
        '
        Me.Button平行ＯＫ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button平行ＯＫ.Location = New System.Drawing.Point(104, 0)
        Me.Button平行ＯＫ.Name = "Button平行ＯＫ"
        Me.Button平行ＯＫ.Size = New System.Drawing.Size(77, 22)
        Me.Button平行ＯＫ.TabIndex = 3
        Me.Button平行ＯＫ.Tag = "0"
        Me.Button平行ＯＫ.Text = "Ｏ　Ｋ"
        Me.Button平行ＯＫ.UseVisualStyleBackColor = True
        Me.Button平行ＯＫ.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox4.Controls.Add(Me.Radio移動)
        Me.GroupBox4.Controls.Add(Me.Radio複写)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(6, 10)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(91, 57)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        '
        'Radio移動
        '
        Me.Radio移動.AutoSize = True
        Me.Radio移動.BackColor = System.Drawing.SystemColors.Control
        Me.Radio移動.Location = New System.Drawing.Point(20, 34)
        Me.Radio移動.Name = "Radio移動"
        Me.Radio移動.Size = New System.Drawing.Size(47, 16)
        Me.Radio移動.TabIndex = 1
        Me.Radio移動.TabStop = True
        Me.Radio移動.Tag = "1"
        Me.Radio移動.Text = "移動"
        Me.Radio移動.UseVisualStyleBackColor = False
        '
        'Radio複写
        '
        Me.Radio複写.AutoSize = True
        Me.Radio複写.BackColor = System.Drawing.SystemColors.Control
        Me.Radio複写.Location = New System.Drawing.Point(20, 12)
        Me.Radio複写.Name = "Radio複写"
        Me.Radio複写.Size = New System.Drawing.Size(47, 16)
        Me.Radio複写.TabIndex = 0
        Me.Radio複写.TabStop = True
        Me.Radio複写.Tag = "0"
        Me.Radio複写.Text = "複写"
        Me.Radio複写.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.GroupBox7)
        Me.GroupBox2.Controls.Add(Me.Button火打キャンセル)
        Me.GroupBox2.Controls.Add(Me.Button火打ＯＫ)
        Me.GroupBox2.Controls.Add(Me.Panel3)
        Me.GroupBox2.Controls.Add(Me.GroupBox6)
        Me.GroupBox2.Controls.Add(Me.GroupBox5)
        Me.GroupBox2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(33, 68)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(193, 262)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox2, "方向を選択後、位置を指定する" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「終了」は、最後まで押さない")
        Me.GroupBox2.Visible = False
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox7.Controls.Add(Me.Radio火打３)
        Me.GroupBox7.Controls.Add(Me.Radio火打２)
        Me.GroupBox7.Controls.Add(Me.Radio火打１)
        Me.GroupBox7.ForeColor = System.Drawing.Color.Black
        Me.GroupBox7.Location = New System.Drawing.Point(5, 185)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(184, 45)
        Me.GroupBox7.TabIndex = 3
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "火打種類"
        Me.GroupBox7.Visible = False
        '
        'Radio火打３
        '
        Me.Radio火打３.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio火打３.BackColor = System.Drawing.SystemColors.Control
        Me.Radio火打３.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio火打３.Location = New System.Drawing.Point(122, 15)
        Me.Radio火打３.Name = "Radio火打３"
        Me.Radio火打３.Size = New System.Drawing.Size(58, 22)
        Me.Radio火打３.TabIndex = 11
        Me.Radio火打３.TabStop = True
        Me.Radio火打３.Tag = "2"
        Me.Radio火打３.Text = "火打3"
        Me.Radio火打３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio火打３.UseVisualStyleBackColor = False
        '
        'Radio火打２
        '
        Me.Radio火打２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio火打２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio火打２.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio火打２.Location = New System.Drawing.Point(63, 15)
        Me.Radio火打２.Name = "Radio火打２"
        Me.Radio火打２.Size = New System.Drawing.Size(58, 22)
        Me.Radio火打２.TabIndex = 10
        Me.Radio火打２.TabStop = True
        Me.Radio火打２.Tag = "1"
        Me.Radio火打２.Text = "火打2"
        Me.Radio火打２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio火打２.UseVisualStyleBackColor = False
        '
        'Radio火打１
        '
        Me.Radio火打１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio火打１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio火打１.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio火打１.Location = New System.Drawing.Point(4, 15)
        Me.Radio火打１.Name = "Radio火打１"
        Me.Radio火打１.Size = New System.Drawing.Size(58, 22)
        Me.Radio火打１.TabIndex = 9
        Me.Radio火打１.TabStop = True
        Me.Radio火打１.Tag = "0"
        Me.Radio火打１.Text = "火打1"
        Me.Radio火打１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio火打１.UseVisualStyleBackColor = False
        '
        'Button火打キャンセル
        '
        Me.Button火打キャンセル.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button火打キャンセル.Location = New System.Drawing.Point(57, 135)
        Me.Button火打キャンセル.Name = "Button火打キャンセル"
        Me.Button火打キャンセル.Size = New System.Drawing.Size(77, 22)
        Me.Button火打キャンセル.TabIndex = 34
        Me.Button火打キャンセル.Tag = "1"
        Me.Button火打キャンセル.Text = "終　了"
        Me.ToolTip1.SetToolTip(Me.Button火打キャンセル, "方向を選択後、位置を指定する" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「終了」は、最後まで押さない")
        Me.Button火打キャンセル.UseVisualStyleBackColor = True
        '
        'Button火打ＯＫ
        '
        Me.Button火打ＯＫ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button火打ＯＫ.Location = New System.Drawing.Point(16, 135)
        Me.Button火打ＯＫ.Name = "Button火打ＯＫ"
        Me.Button火打ＯＫ.Size = New System.Drawing.Size(77, 22)
        Me.Button火打ＯＫ.TabIndex = 33
        Me.Button火打ＯＫ.Tag = "0"
        Me.Button火打ＯＫ.Text = "Ｏ　Ｋ"
        Me.Button火打ＯＫ.UseVisualStyleBackColor = True
        Me.Button火打ＯＫ.Visible = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.Radio火打左下)
        Me.Panel3.Controls.Add(Me.Radio火打右下)
        Me.Panel3.Controls.Add(Me.Radio火打右上)
        Me.Panel3.Controls.Add(Me.Radio火打左上)
        Me.Panel3.Controls.Add(Me.ShapeContainer4)
        Me.Panel3.Location = New System.Drawing.Point(6, 13)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(70, 70)
        Me.Panel3.TabIndex = 4
        '
        'Radio火打左下
        '
        Me.Radio火打左下.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio火打左下.BackColor = System.Drawing.Color.Lime
        Me.Radio火打左下.Image = CType(resources.GetObject("Radio火打左下.Image"), System.Drawing.Image)
        Me.Radio火打左下.Location = New System.Drawing.Point(8, 38)
        Me.Radio火打左下.Name = "Radio火打左下"
        Me.Radio火打左下.Size = New System.Drawing.Size(24, 24)
        Me.Radio火打左下.TabIndex = 30
        Me.Radio火打左下.TabStop = True
        Me.Radio火打左下.Tag = "2"
        Me.Radio火打左下.UseVisualStyleBackColor = False
        '
        'Radio火打右下
        '
        Me.Radio火打右下.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio火打右下.BackColor = System.Drawing.Color.Lime
        Me.Radio火打右下.Image = CType(resources.GetObject("Radio火打右下.Image"), System.Drawing.Image)
        Me.Radio火打右下.Location = New System.Drawing.Point(38, 38)
        Me.Radio火打右下.Name = "Radio火打右下"
        Me.Radio火打右下.Size = New System.Drawing.Size(24, 24)
        Me.Radio火打右下.TabIndex = 29
        Me.Radio火打右下.TabStop = True
        Me.Radio火打右下.Tag = "1"
        Me.Radio火打右下.UseVisualStyleBackColor = False
        '
        'Radio火打右上
        '
        Me.Radio火打右上.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio火打右上.BackColor = System.Drawing.Color.Lime
        Me.Radio火打右上.Image = CType(resources.GetObject("Radio火打右上.Image"), System.Drawing.Image)
        Me.Radio火打右上.Location = New System.Drawing.Point(38, 8)
        Me.Radio火打右上.Name = "Radio火打右上"
        Me.Radio火打右上.Size = New System.Drawing.Size(24, 24)
        Me.Radio火打右上.TabIndex = 28
        Me.Radio火打右上.TabStop = True
        Me.Radio火打右上.Tag = "0"
        Me.Radio火打右上.UseVisualStyleBackColor = False
        '
        'Radio火打左上
        '
        Me.Radio火打左上.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio火打左上.BackColor = System.Drawing.Color.Lime
        Me.Radio火打左上.Image = CType(resources.GetObject("Radio火打左上.Image"), System.Drawing.Image)
        Me.Radio火打左上.Location = New System.Drawing.Point(8, 8)
        Me.Radio火打左上.Name = "Radio火打左上"
        Me.Radio火打左上.Size = New System.Drawing.Size(24, 24)
        Me.Radio火打左上.TabIndex = 27
        Me.Radio火打左上.TabStop = True
        Me.Radio火打左上.Tag = "3"
        Me.Radio火打左上.UseVisualStyleBackColor = False
        '
        'ShapeContainer4
        '
        Me.ShapeContainer4.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer4.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer4.Name = "ShapeContainer4"
        Me.ShapeContainer4.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.OvalShape3, Me.LineShape7, Me.LineShape6})
        Me.ShapeContainer4.Size = New System.Drawing.Size(70, 70)
        Me.ShapeContainer4.TabIndex = 0
        Me.ShapeContainer4.TabStop = False
        '
        'OvalShape3
        '
        Me.OvalShape3.BackColor = System.Drawing.Color.Red
        Me.OvalShape3.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.OvalShape3.BorderColor = System.Drawing.Color.Red
        Me.OvalShape3.Location = New System.Drawing.Point(31, 31)
        Me.OvalShape3.Name = "OvalShape3"
        Me.OvalShape3.Size = New System.Drawing.Size(8, 8)
        '
        'LineShape7
        '
        Me.LineShape7.Name = "LineShape7"
        Me.LineShape7.X1 = 35
        Me.LineShape7.X2 = 35
        Me.LineShape7.Y1 = 0
        Me.LineShape7.Y2 = 70
        '
        'LineShape6
        '
        Me.LineShape6.Name = "LineShape6"
        Me.LineShape6.X1 = 0
        Me.LineShape6.X2 = 70
        Me.LineShape6.Y1 = 35
        Me.LineShape6.Y2 = 35
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox6.Controls.Add(Me.Radio火打木３)
        Me.GroupBox6.Controls.Add(Me.Radio火打木２)
        Me.GroupBox6.Controls.Add(Me.Radio火打木１)
        Me.GroupBox6.Controls.Add(Me.Radio火打金３)
        Me.GroupBox6.Controls.Add(Me.Radio火打金２)
        Me.GroupBox6.Controls.Add(Me.Radio火打金１)
        Me.GroupBox6.ForeColor = System.Drawing.Color.Black
        Me.GroupBox6.Location = New System.Drawing.Point(5, 86)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(184, 45)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "火打種類"
        Me.GroupBox6.Visible = False
        '
        'Radio火打木３
        '
        Me.Radio火打木３.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio火打木３.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Radio火打木３.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio火打木３.Location = New System.Drawing.Point(152, 15)
        Me.Radio火打木３.Name = "Radio火打木３"
        Me.Radio火打木３.Size = New System.Drawing.Size(31, 22)
        Me.Radio火打木３.TabIndex = 13
        Me.Radio火打木３.TabStop = True
        Me.Radio火打木３.Tag = "5"
        Me.Radio火打木３.Text = "木3"
        Me.Radio火打木３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio火打木３.UseVisualStyleBackColor = False
        '
        'Radio火打木２
        '
        Me.Radio火打木２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio火打木２.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Radio火打木２.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio火打木２.Location = New System.Drawing.Point(122, 15)
        Me.Radio火打木２.Name = "Radio火打木２"
        Me.Radio火打木２.Size = New System.Drawing.Size(31, 22)
        Me.Radio火打木２.TabIndex = 12
        Me.Radio火打木２.TabStop = True
        Me.Radio火打木２.Tag = "4"
        Me.Radio火打木２.Text = "木2"
        Me.Radio火打木２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio火打木２.UseVisualStyleBackColor = False
        '
        'Radio火打木１
        '
        Me.Radio火打木１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio火打木１.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Radio火打木１.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio火打木１.Location = New System.Drawing.Point(92, 15)
        Me.Radio火打木１.Name = "Radio火打木１"
        Me.Radio火打木１.Size = New System.Drawing.Size(31, 22)
        Me.Radio火打木１.TabIndex = 11
        Me.Radio火打木１.TabStop = True
        Me.Radio火打木１.Tag = "3"
        Me.Radio火打木１.Text = "木1"
        Me.Radio火打木１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio火打木１.UseVisualStyleBackColor = False
        '
        'Radio火打金３
        '
        Me.Radio火打金３.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio火打金３.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Radio火打金３.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio火打金３.ForeColor = System.Drawing.Color.Black
        Me.Radio火打金３.Location = New System.Drawing.Point(62, 15)
        Me.Radio火打金３.Name = "Radio火打金３"
        Me.Radio火打金３.Size = New System.Drawing.Size(31, 22)
        Me.Radio火打金３.TabIndex = 10
        Me.Radio火打金３.TabStop = True
        Me.Radio火打金３.Tag = "2"
        Me.Radio火打金３.Text = "金3"
        Me.Radio火打金３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio火打金３.UseVisualStyleBackColor = False
        '
        'Radio火打金２
        '
        Me.Radio火打金２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio火打金２.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Radio火打金２.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio火打金２.ForeColor = System.Drawing.Color.Black
        Me.Radio火打金２.Location = New System.Drawing.Point(32, 15)
        Me.Radio火打金２.Name = "Radio火打金２"
        Me.Radio火打金２.Size = New System.Drawing.Size(31, 22)
        Me.Radio火打金２.TabIndex = 9
        Me.Radio火打金２.TabStop = True
        Me.Radio火打金２.Tag = "1"
        Me.Radio火打金２.Text = "金2"
        Me.Radio火打金２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio火打金２.UseVisualStyleBackColor = False
        '
        'Radio火打金１
        '
        Me.Radio火打金１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio火打金１.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Radio火打金１.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio火打金１.ForeColor = System.Drawing.Color.Black
        Me.Radio火打金１.Location = New System.Drawing.Point(2, 15)
        Me.Radio火打金１.Name = "Radio火打金１"
        Me.Radio火打金１.Size = New System.Drawing.Size(31, 22)
        Me.Radio火打金１.TabIndex = 8
        Me.Radio火打金１.TabStop = True
        Me.Radio火打金１.Tag = "0"
        Me.Radio火打金１.Text = "金1"
        Me.Radio火打金１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio火打金１.UseVisualStyleBackColor = False
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.Text火打Ｙ距離)
        Me.GroupBox5.Controls.Add(Me.Text火打Ｘ距離)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Black
        Me.GroupBox5.Location = New System.Drawing.Point(82, 10)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(105, 73)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "オフセット mm"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Ｙ ="
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Ｘ ="
        '
        'Text火打Ｙ距離
        '
        Me.Text火打Ｙ距離.Location = New System.Drawing.Point(48, 40)
        Me.Text火打Ｙ距離.Name = "Text火打Ｙ距離"
        Me.Text火打Ｙ距離.Size = New System.Drawing.Size(51, 19)
        Me.Text火打Ｙ距離.TabIndex = 4
        Me.Text火打Ｙ距離.Tag = "3"
        '
        'Text火打Ｘ距離
        '
        Me.Text火打Ｘ距離.Location = New System.Drawing.Point(48, 16)
        Me.Text火打Ｘ距離.Name = "Text火打Ｘ距離"
        Me.Text火打Ｘ距離.Size = New System.Drawing.Size(51, 19)
        Me.Text火打Ｘ距離.TabIndex = 3
        Me.Text火打Ｘ距離.Tag = "2"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox3.Controls.Add(Me.Panel1)
        Me.GroupBox3.Controls.Add(Me.Radio制震１左)
        Me.GroupBox3.Controls.Add(Me.Radio制震１下)
        Me.GroupBox3.Controls.Add(Me.Radio制震１上)
        Me.GroupBox3.Controls.Add(Me.Radio制震１右)
        Me.GroupBox3.Controls.Add(Me.Radio制震２左)
        Me.GroupBox3.Controls.Add(Me.Radio制震２下)
        Me.GroupBox3.Controls.Add(Me.Radio制震２上)
        Me.GroupBox3.Controls.Add(Me.Radio制震２右)
        Me.GroupBox3.Controls.Add(Me.Button制震キャンセル)
        Me.GroupBox3.Controls.Add(Me.Button制震ＯＫ)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.ShapeContainer3)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(252, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(251, 166)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox3, "方向を選択後、位置を指定する" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「終了」は、最後まで押さない")
        Me.GroupBox3.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Location = New System.Drawing.Point(6, 126)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(161, 34)
        Me.Panel1.TabIndex = 34
        Me.ToolTip1.SetToolTip(Me.Panel1, "方向を選択後、位置を指定する" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「終了」は、最後まで押さない")
        '
        'Radio制震１左
        '
        Me.Radio制震１左.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio制震１左.BackColor = System.Drawing.Color.Lime
        Me.Radio制震１左.Image = CType(resources.GetObject("Radio制震１左.Image"), System.Drawing.Image)
        Me.Radio制震１左.Location = New System.Drawing.Point(36, 60)
        Me.Radio制震１左.Name = "Radio制震１左"
        Me.Radio制震１左.Size = New System.Drawing.Size(24, 24)
        Me.Radio制震１左.TabIndex = 29
        Me.Radio制震１左.TabStop = True
        Me.Radio制震１左.Tag = "3"
        Me.Radio制震１左.UseVisualStyleBackColor = False
        '
        'Radio制震１下
        '
        Me.Radio制震１下.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio制震１下.BackColor = System.Drawing.Color.Lime
        Me.Radio制震１下.Image = CType(resources.GetObject("Radio制震１下.Image"), System.Drawing.Image)
        Me.Radio制震１下.Location = New System.Drawing.Point(59, 84)
        Me.Radio制震１下.Name = "Radio制震１下"
        Me.Radio制震１下.Size = New System.Drawing.Size(24, 24)
        Me.Radio制震１下.TabIndex = 28
        Me.Radio制震１下.TabStop = True
        Me.Radio制震１下.Tag = "2"
        Me.Radio制震１下.UseVisualStyleBackColor = False
        '
        'Radio制震１上
        '
        Me.Radio制震１上.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio制震１上.BackColor = System.Drawing.Color.Lime
        Me.Radio制震１上.Image = CType(resources.GetObject("Radio制震１上.Image"), System.Drawing.Image)
        Me.Radio制震１上.Location = New System.Drawing.Point(59, 38)
        Me.Radio制震１上.Name = "Radio制震１上"
        Me.Radio制震１上.Size = New System.Drawing.Size(24, 24)
        Me.Radio制震１上.TabIndex = 26
        Me.Radio制震１上.TabStop = True
        Me.Radio制震１上.Tag = "0"
        Me.Radio制震１上.UseVisualStyleBackColor = False
        '
        'Radio制震１右
        '
        Me.Radio制震１右.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio制震１右.BackColor = System.Drawing.Color.Lime
        Me.Radio制震１右.Image = CType(resources.GetObject("Radio制震１右.Image"), System.Drawing.Image)
        Me.Radio制震１右.Location = New System.Drawing.Point(82, 60)
        Me.Radio制震１右.Name = "Radio制震１右"
        Me.Radio制震１右.Size = New System.Drawing.Size(24, 24)
        Me.Radio制震１右.TabIndex = 27
        Me.Radio制震１右.TabStop = True
        Me.Radio制震１右.Tag = "1"
        Me.Radio制震１右.UseVisualStyleBackColor = False
        '
        'Radio制震２左
        '
        Me.Radio制震２左.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio制震２左.BackColor = System.Drawing.Color.Lime
        Me.Radio制震２左.Image = CType(resources.GetObject("Radio制震２左.Image"), System.Drawing.Image)
        Me.Radio制震２左.Location = New System.Drawing.Point(152, 60)
        Me.Radio制震２左.Name = "Radio制震２左"
        Me.Radio制震２左.Size = New System.Drawing.Size(24, 24)
        Me.Radio制震２左.TabIndex = 29
        Me.Radio制震２左.TabStop = True
        Me.Radio制震２左.Tag = "7"
        Me.Radio制震２左.UseVisualStyleBackColor = False
        '
        'Radio制震２下
        '
        Me.Radio制震２下.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio制震２下.BackColor = System.Drawing.Color.Lime
        Me.Radio制震２下.Image = CType(resources.GetObject("Radio制震２下.Image"), System.Drawing.Image)
        Me.Radio制震２下.Location = New System.Drawing.Point(175, 84)
        Me.Radio制震２下.Name = "Radio制震２下"
        Me.Radio制震２下.Size = New System.Drawing.Size(24, 24)
        Me.Radio制震２下.TabIndex = 28
        Me.Radio制震２下.TabStop = True
        Me.Radio制震２下.Tag = "6"
        Me.Radio制震２下.UseVisualStyleBackColor = False
        '
        'Radio制震２上
        '
        Me.Radio制震２上.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio制震２上.BackColor = System.Drawing.Color.Lime
        Me.Radio制震２上.Image = CType(resources.GetObject("Radio制震２上.Image"), System.Drawing.Image)
        Me.Radio制震２上.Location = New System.Drawing.Point(175, 38)
        Me.Radio制震２上.Name = "Radio制震２上"
        Me.Radio制震２上.Size = New System.Drawing.Size(24, 24)
        Me.Radio制震２上.TabIndex = 26
        Me.Radio制震２上.TabStop = True
        Me.Radio制震２上.Tag = "4"
        Me.Radio制震２上.UseVisualStyleBackColor = False
        '
        'Radio制震２右
        '
        Me.Radio制震２右.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio制震２右.BackColor = System.Drawing.Color.Lime
        Me.Radio制震２右.Image = CType(resources.GetObject("Radio制震２右.Image"), System.Drawing.Image)
        Me.Radio制震２右.Location = New System.Drawing.Point(198, 60)
        Me.Radio制震２右.Name = "Radio制震２右"
        Me.Radio制震２右.Size = New System.Drawing.Size(24, 24)
        Me.Radio制震２右.TabIndex = 27
        Me.Radio制震２右.TabStop = True
        Me.Radio制震２右.Tag = "5"
        Me.Radio制震２右.UseVisualStyleBackColor = False
        '
        'Button制震キャンセル
        '
        Me.Button制震キャンセル.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button制震キャンセル.Location = New System.Drawing.Point(168, 138)
        Me.Button制震キャンセル.Name = "Button制震キャンセル"
        Me.Button制震キャンセル.Size = New System.Drawing.Size(77, 22)
        Me.Button制震キャンセル.TabIndex = 33
        Me.Button制震キャンセル.Tag = "1"
        Me.Button制震キャンセル.Text = "終　了"
        Me.ToolTip1.SetToolTip(Me.Button制震キャンセル, "方向を選択後、位置を指定する" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「終了」は、最後まで押さない" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.Button制震キャンセル.UseVisualStyleBackColor = True
        '
        'Button制震ＯＫ
        '
        Me.Button制震ＯＫ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button制震ＯＫ.Location = New System.Drawing.Point(-42, 18)
        Me.Button制震ＯＫ.Name = "Button制震ＯＫ"
        Me.Button制震ＯＫ.Size = New System.Drawing.Size(77, 22)
        Me.Button制震ＯＫ.TabIndex = 32
        Me.Button制震ＯＫ.Tag = "0"
        Me.Button制震ＯＫ.Text = "Ｏ　Ｋ"
        Me.Button制震ＯＫ.UseVisualStyleBackColor = True
        Me.Button制震ＯＫ.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(142, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 12)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "上下２カ所設置"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(41, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "１カ所設置"
        '
        'ShapeContainer3
        '
        Me.ShapeContainer3.Location = New System.Drawing.Point(3, 15)
        Me.ShapeContainer3.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer3.Name = "ShapeContainer3"
        Me.ShapeContainer3.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.OvalShape1, Me.LineShape2, Me.LineShape1, Me.OvalShape2, Me.LineShape3, Me.LineShape4, Me.LineShape5})
        Me.ShapeContainer3.Size = New System.Drawing.Size(245, 148)
        Me.ShapeContainer3.TabIndex = 29
        Me.ShapeContainer3.TabStop = False
        '
        'OvalShape1
        '
        Me.OvalShape1.BackColor = System.Drawing.Color.Red
        Me.OvalShape1.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.OvalShape1.BorderColor = System.Drawing.Color.Red
        Me.OvalShape1.FillColor = System.Drawing.Color.Red
        Me.OvalShape1.FillGradientColor = System.Drawing.Color.Red
        Me.OvalShape1.Location = New System.Drawing.Point(63, 53)
        Me.OvalShape1.Name = "OvalShape1"
        Me.OvalShape1.Size = New System.Drawing.Size(8, 8)
        '
        'LineShape2
        '
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 67
        Me.LineShape2.X2 = 67
        Me.LineShape2.Y1 = 11
        Me.LineShape2.Y2 = 104
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 21
        Me.LineShape1.X2 = 114
        Me.LineShape1.Y1 = 57
        Me.LineShape1.Y2 = 57
        '
        'OvalShape2
        '
        Me.OvalShape2.BackColor = System.Drawing.Color.Red
        Me.OvalShape2.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.OvalShape2.BorderColor = System.Drawing.Color.Red
        Me.OvalShape2.FillColor = System.Drawing.Color.Red
        Me.OvalShape2.FillGradientColor = System.Drawing.Color.Red
        Me.OvalShape2.Location = New System.Drawing.Point(179, 53)
        Me.OvalShape2.Name = "OvalShape1"
        Me.OvalShape2.Size = New System.Drawing.Size(8, 8)
        '
        'LineShape3
        '
        Me.LineShape3.Name = "LineShape2"
        Me.LineShape3.X1 = 183
        Me.LineShape3.X2 = 183
        Me.LineShape3.Y1 = 11
        Me.LineShape3.Y2 = 104
        '
        'LineShape4
        '
        Me.LineShape4.Name = "LineShape1"
        Me.LineShape4.X1 = 137
        Me.LineShape4.X2 = 230
        Me.LineShape4.Y1 = 57
        Me.LineShape4.Y2 = 57
        '
        'LineShape5
        '
        Me.LineShape5.Name = "LineShape5"
        Me.LineShape5.X1 = 125
        Me.LineShape5.X2 = 125
        Me.LineShape5.Y1 = 0
        Me.LineShape5.Y2 = 110
        '
        'OffsetBord
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(565, 371)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OffsetBord"
        Me.ShowInTaskbar = False
        Me.Text = "　平行複写・移動"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button平行ＯＫ As System.Windows.Forms.Button
    Friend WithEvents Text平行距離 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio移動 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio複写 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button平行キャンセル As System.Windows.Forms.Button
    Friend WithEvents Button制震キャンセル As System.Windows.Forms.Button
    Friend WithEvents Button制震ＯＫ As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Radio制震２左 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio制震２下 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio制震２右 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio制震２上 As System.Windows.Forms.RadioButton
    Friend WithEvents OvalShape2 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents LineShape3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape4 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Radio制震１左 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio制震１下 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio制震１右 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio制震１上 As System.Windows.Forms.RadioButton
    Friend WithEvents OvalShape1 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents ShapeContainer3 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape5 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Radio火打左下 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio火打右下 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio火打右上 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio火打左上 As System.Windows.Forms.RadioButton
    Friend WithEvents ShapeContainer4 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents OvalShape3 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents LineShape7 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape6 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Text火打Ｙ距離 As System.Windows.Forms.TextBox
    Friend WithEvents Text火打Ｘ距離 As System.Windows.Forms.TextBox
    Friend WithEvents Button火打キャンセル As System.Windows.Forms.Button
    Friend WithEvents Button火打ＯＫ As System.Windows.Forms.Button
    Friend WithEvents Radio火打３ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio火打２ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio火打１ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio火打木３ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio火打木２ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio火打木１ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio火打金３ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio火打金２ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio火打金１ As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
