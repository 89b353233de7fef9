Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    '警告: 次の手順の定義はWindows フォーム デザイナで必要です。
    'Windows フォームデザイナを使用して変更できます。
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart8()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(maincad))
        Me.Text外壁面積3.Location = New System.Drawing.Point(272, 28)
        Me.Text外壁面積3.Name = "Text外壁面積3"
        Me.Text外壁面積3.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁面積3.TabIndex = 46
        Me.Text外壁面積3.Tag = "245"
        Me.Text外壁面積3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Text外壁面積3, "開口部を考慮した面積")
        '
        'Check外壁開口面積率3
        '
        Me.Check外壁開口面積率3.AutoSize = True
        Me.Check外壁開口面積率3.Location = New System.Drawing.Point(211, 62)
        Me.Check外壁開口面積率3.Name = "Check外壁開口面積率3"
        Me.Check外壁開口面積率3.Size = New System.Drawing.Size(84, 16)
        Me.Check外壁開口面積率3.TabIndex = 73
        Me.Check外壁開口面積率3.Text = "開口面積率"
        Me.ToolTip1.SetToolTip(Me.Check外壁開口面積率3, "開口面積率と開口面積の切替")
        Me.Check外壁開口面積率3.UseVisualStyleBackColor = True
        '
        'Button小屋裏面積計算3
        '
        Me.Button小屋裏面積計算3.Location = New System.Drawing.Point(310, 14)
        Me.Button小屋裏面積計算3.Name = "Button小屋裏面積計算3"
        Me.Button小屋裏面積計算3.Size = New System.Drawing.Size(50, 25)
        Me.Button小屋裏面積計算3.TabIndex = 75
        Me.Button小屋裏面積計算3.Text = "面積"
        Me.ToolTip1.SetToolTip(Me.Button小屋裏面積計算3, "小屋裏ラインより")
        Me.Button小屋裏面積計算3.UseVisualStyleBackColor = True
        '
        'Button屋根面積計算3
        '
        Me.Button屋根面積計算3.Location = New System.Drawing.Point(712, 68)
        Me.Button屋根面積計算3.Name = "Button屋根面積計算3"
        Me.Button屋根面積計算3.Size = New System.Drawing.Size(90, 25)
        Me.Button屋根面積計算3.TabIndex = 49
        Me.Button屋根面積計算3.Text = "屋根面積計算"
        Me.ToolTip1.SetToolTip(Me.Button屋根面積計算3, "屋根ラインより")
        Me.Button屋根面積計算3.UseVisualStyleBackColor = True
        '
        'Buttonバル床面積計算2
        '
        Me.Buttonバル床面積計算2.Location = New System.Drawing.Point(228, 103)
        Me.Buttonバル床面積計算2.Name = "Buttonバル床面積計算2"
        Me.Buttonバル床面積計算2.Size = New System.Drawing.Size(90, 25)
        Me.Buttonバル床面積計算2.TabIndex = 49
        Me.Buttonバル床面積計算2.Text = "床面積計算"
        Me.ToolTip1.SetToolTip(Me.Buttonバル床面積計算2, "バルコニーラインより")
        Me.Buttonバル床面積計算2.UseVisualStyleBackColor = True
        '
        'Button床面積計算2
        '
        Me.Button床面積計算2.Location = New System.Drawing.Point(228, 103)
        Me.Button床面積計算2.Name = "Button床面積計算2"
        Me.Button床面積計算2.Size = New System.Drawing.Size(90, 25)
        Me.Button床面積計算2.TabIndex = 49
        Me.Button床面積計算2.Text = "床面積計算"
        Me.ToolTip1.SetToolTip(Me.Button床面積計算2, "床面積ラインより")
        Me.Button床面積計算2.UseVisualStyleBackColor = True
        '
        'Text内壁開口面積2
        '
        Me.Text内壁開口面積2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁開口面積2.Location = New System.Drawing.Point(272, 78)
        Me.Text内壁開口面積2.Name = "Text内壁開口面積2"
        Me.Text内壁開口面積2.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁開口面積2.TabIndex = 75
        Me.Text内壁開口面積2.Tag = "198"
        Me.Text内壁開口面積2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Text内壁開口面積2, "開口面積㎡")
        '
        'Button内壁長計算2
        '
        Me.Button内壁長計算2.Location = New System.Drawing.Point(134, 103)
        Me.Button内壁長計算2.Name = "Button内壁長計算2"
        Me.Button内壁長計算2.Size = New System.Drawing.Size(90, 25)
        Me.Button内壁長計算2.TabIndex = 72
        Me.Button内壁長計算2.Text = "内壁長計算"
        Me.ToolTip1.SetToolTip(Me.Button内壁長計算2, "内壁長ラインより")
        Me.Button内壁長計算2.UseVisualStyleBackColor = True
        '
        'Text内壁開口率2
        '
        Me.Text内壁開口率2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁開口率2.Location = New System.Drawing.Point(211, 78)
        Me.Text内壁開口率2.Name = "Text内壁開口率2"
        Me.Text内壁開口率2.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁開口率2.TabIndex = 37
        Me.Text内壁開口率2.Tag = "197"
        Me.Text内壁開口率2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Text内壁開口率2, "開口面積率")
        '
        'Button内壁面積計算2
        '
        Me.Button内壁面積計算2.Location = New System.Drawing.Point(228, 103)
        Me.Button内壁面積計算2.Name = "Button内壁面積計算2"
        Me.Button内壁面積計算2.Size = New System.Drawing.Size(90, 25)
        Me.Button内壁面積計算2.TabIndex = 49
        Me.Button内壁面積計算2.Text = "内壁面積計算"
        Me.ToolTip1.SetToolTip(Me.Button内壁面積計算2, "開口部を考慮した計算")
        Me.Button内壁面積計算2.UseVisualStyleBackColor = True
        '
        'Text内壁面積2
        '
        Me.Text内壁面積2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁面積2.Location = New System.Drawing.Point(272, 28)
        Me.Text内壁面積2.Name = "Text内壁面積2"
        Me.Text内壁面積2.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁面積2.TabIndex = 46
        Me.Text内壁面積2.Tag = "195"
        Me.Text内壁面積2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Text内壁面積2, "開口部を考慮した面積")
        '
        'Check内壁開口面積率2
        '
        Me.Check内壁開口面積率2.AutoSize = True
        Me.Check内壁開口面積率2.Location = New System.Drawing.Point(211, 62)
        Me.Check内壁開口面積率2.Name = "Check内壁開口面積率2"
        Me.Check内壁開口面積率2.Size = New System.Drawing.Size(84, 16)
        Me.Check内壁開口面積率2.TabIndex = 74
        Me.Check内壁開口面積率2.Text = "開口面積率"
        Me.ToolTip1.SetToolTip(Me.Check内壁開口面積率2, "開口面積率と開口面積の切替")
        Me.Check内壁開口面積率2.UseVisualStyleBackColor = True
        '
        'Text外壁開口面積2
        '
        Me.Text外壁開口面積2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁開口面積2.Location = New System.Drawing.Point(272, 78)
        Me.Text外壁開口面積2.Name = "Text外壁開口面積2"
        Me.Text外壁開口面積2.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁開口面積2.TabIndex = 74
        Me.Text外壁開口面積2.Tag = "188"
        Me.Text外壁開口面積2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Text外壁開口面積2, "開口面積㎡")
        '
        'Button外壁長計算2
        '
        Me.Button外壁長計算2.Location = New System.Drawing.Point(134, 103)
        Me.Button外壁長計算2.Name = "Button外壁長計算2"
        Me.Button外壁長計算2.Size = New System.Drawing.Size(90, 25)
        Me.Button外壁長計算2.TabIndex = 70
        Me.Button外壁長計算2.Text = "外壁長計算"
        Me.ToolTip1.SetToolTip(Me.Button外壁長計算2, "外壁長ラインより")
        Me.Button外壁長計算2.UseVisualStyleBackColor = True
        '
        'Text外壁開口率2
        '
        Me.Text外壁開口率2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁開口率2.Location = New System.Drawing.Point(211, 78)
        Me.Text外壁開口率2.Name = "Text外壁開口率2"
        Me.Text外壁開口率2.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁開口率2.TabIndex = 37
        Me.Text外壁開口率2.Tag = "187"
        Me.Text外壁開口率2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Text外壁開口率2, "開口面積率")
        '
        'Button外壁面積計算2
        '
        Me.Button外壁面積計算2.Location = New System.Drawing.Point(228, 103)
        Me.Button外壁面積計算2.Name = "Button外壁面積計算2"
        Me.Button外壁面積計算2.Size = New System.Drawing.Size(90, 25)
        Me.Button外壁面積計算2.TabIndex = 49
        Me.Button外壁面積計算2.Text = "外壁面積計算"
        Me.ToolTip1.SetToolTip(Me.Button外壁面積計算2, "開口部を考慮した計算")
        Me.Button外壁面積計算2.UseVisualStyleBackColor = True
        '
        'Text外壁面積2
        '
        Me.Text外壁面積2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁面積2.Location = New System.Drawing.Point(272, 28)
        Me.Text外壁面積2.Name = "Text外壁面積2"
        Me.Text外壁面積2.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁面積2.TabIndex = 46
        Me.Text外壁面積2.Tag = "185"
        Me.Text外壁面積2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Text外壁面積2, "開口部を考慮した面積")
        '
        'Check外壁開口面積率2
        '
        Me.Check外壁開口面積率2.AutoSize = True
        Me.Check外壁開口面積率2.Location = New System.Drawing.Point(211, 62)
        Me.Check外壁開口面積率2.Name = "Check外壁開口面積率2"
        Me.Check外壁開口面積率2.Size = New System.Drawing.Size(84, 16)
        Me.Check外壁開口面積率2.TabIndex = 73
        Me.Check外壁開口面積率2.Text = "開口面積率"
        Me.ToolTip1.SetToolTip(Me.Check外壁開口面積率2, "開口面積率と開口面積の切替")
        Me.Check外壁開口面積率2.UseVisualStyleBackColor = True
        '
        'Button小屋裏面積計算2
        '
        Me.Button小屋裏面積計算2.Location = New System.Drawing.Point(310, 14)
        Me.Button小屋裏面積計算2.Name = "Button小屋裏面積計算2"
        Me.Button小屋裏面積計算2.Size = New System.Drawing.Size(50, 25)
        Me.Button小屋裏面積計算2.TabIndex = 75
        Me.Button小屋裏面積計算2.Text = "面積"
        Me.ToolTip1.SetToolTip(Me.Button小屋裏面積計算2, "小屋裏ラインより")
        Me.Button小屋裏面積計算2.UseVisualStyleBackColor = True
        '
        'Button屋根面積計算2
        '
        Me.Button屋根面積計算2.Location = New System.Drawing.Point(712, 68)
        Me.Button屋根面積計算2.Name = "Button屋根面積計算2"
        Me.Button屋根面積計算2.Size = New System.Drawing.Size(90, 25)
        Me.Button屋根面積計算2.TabIndex = 49
        Me.Button屋根面積計算2.Text = "屋根面積計算"
        Me.ToolTip1.SetToolTip(Me.Button屋根面積計算2, "屋根ラインより")
        Me.Button屋根面積計算2.UseVisualStyleBackColor = True
        '
        'Buttonバル床面積計算1
        '
        Me.Buttonバル床面積計算1.Location = New System.Drawing.Point(228, 103)
        Me.Buttonバル床面積計算1.Name = "Buttonバル床面積計算1"
        Me.Buttonバル床面積計算1.Size = New System.Drawing.Size(90, 25)
        Me.Buttonバル床面積計算1.TabIndex = 49
        Me.Buttonバル床面積計算1.Text = "床面積計算"
        Me.ToolTip1.SetToolTip(Me.Buttonバル床面積計算1, "バルコニーラインより")
        Me.Buttonバル床面積計算1.UseVisualStyleBackColor = True
        '
        'Button床面積計算1
        '
        Me.Button床面積計算1.Location = New System.Drawing.Point(228, 103)
        Me.Button床面積計算1.Name = "Button床面積計算1"
        Me.Button床面積計算1.Size = New System.Drawing.Size(90, 25)
        Me.Button床面積計算1.TabIndex = 49
        Me.Button床面積計算1.Text = "床面積計算"
        Me.ToolTip1.SetToolTip(Me.Button床面積計算1, "床面積ラインより")
        Me.Button床面積計算1.UseVisualStyleBackColor = True
        '
        'Text内壁開口面積1
        '
        Me.Text内壁開口面積1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁開口面積1.Location = New System.Drawing.Point(272, 78)
        Me.Text内壁開口面積1.Name = "Text内壁開口面積1"
        Me.Text内壁開口面積1.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁開口面積1.TabIndex = 73
        Me.Text内壁開口面積1.Tag = "138"
        Me.Text内壁開口面積1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Text内壁開口面積1, "開口面積㎡")
        '
        'Button内壁長計算1
        '
        Me.Button内壁長計算1.Location = New System.Drawing.Point(134, 103)
        Me.Button内壁長計算1.Name = "Button内壁長計算1"
        Me.Button内壁長計算1.Size = New System.Drawing.Size(90, 25)
        Me.Button内壁長計算1.TabIndex = 71
        Me.Button内壁長計算1.Text = "内壁長計算"
        Me.ToolTip1.SetToolTip(Me.Button内壁長計算1, "内壁長ラインより")
        Me.Button内壁長計算1.UseVisualStyleBackColor = True
        '
        'Text内壁開口率1
        '
        Me.Text内壁開口率1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁開口率1.Location = New System.Drawing.Point(211, 78)
        Me.Text内壁開口率1.Name = "Text内壁開口率1"
        Me.Text内壁開口率1.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁開口率1.TabIndex = 37
        Me.Text内壁開口率1.Tag = "137"
        Me.Text内壁開口率1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Text内壁開口率1, "開口面積率")
        '
        'Button内壁面積計算1
        '
        Me.Button内壁面積計算1.Location = New System.Drawing.Point(228, 103)
        Me.Button内壁面積計算1.Name = "Button内壁面積計算1"
        Me.Button内壁面積計算1.Size = New System.Drawing.Size(90, 25)
        Me.Button内壁面積計算1.TabIndex = 49
        Me.Button内壁面積計算1.Text = "内壁面積計算"
        Me.ToolTip1.SetToolTip(Me.Button内壁面積計算1, "開口部を考慮した計算")
        Me.Button内壁面積計算1.UseVisualStyleBackColor = True
        '
        'Text内壁面積1
        '
        Me.Text内壁面積1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text内壁面積1.Location = New System.Drawing.Point(272, 28)
        Me.Text内壁面積1.Name = "Text内壁面積1"
        Me.Text内壁面積1.Size = New System.Drawing.Size(55, 19)
        Me.Text内壁面積1.TabIndex = 46
        Me.Text内壁面積1.Tag = "135"
        Me.Text内壁面積1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Text内壁面積1, "開口部を考慮した面積")
        '
        'Check内壁開口面積率1
        '
        Me.Check内壁開口面積率1.AutoSize = True
        Me.Check内壁開口面積率1.Location = New System.Drawing.Point(211, 62)
        Me.Check内壁開口面積率1.Name = "Check内壁開口面積率1"
        Me.Check内壁開口面積率1.Size = New System.Drawing.Size(84, 16)
        Me.Check内壁開口面積率1.TabIndex = 74
        Me.Check内壁開口面積率1.Text = "開口面積率"
        Me.ToolTip1.SetToolTip(Me.Check内壁開口面積率1, "開口面積率と開口面積の切替")
        Me.Check内壁開口面積率1.UseVisualStyleBackColor = True
        '
        'Text外壁開口面積1
        '
        Me.Text外壁開口面積1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁開口面積1.Location = New System.Drawing.Point(272, 78)
        Me.Text外壁開口面積1.Name = "Text外壁開口面積1"
        Me.Text外壁開口面積1.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁開口面積1.TabIndex = 71
        Me.Text外壁開口面積1.Tag = "128"
        Me.Text外壁開口面積1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Text外壁開口面積1, "開口面積㎡")
        '
        'Button外壁長計算1
        '
        Me.Button外壁長計算1.Location = New System.Drawing.Point(134, 103)
        Me.Button外壁長計算1.Name = "Button外壁長計算1"
        Me.Button外壁長計算1.Size = New System.Drawing.Size(90, 25)
        Me.Button外壁長計算1.TabIndex = 69
        Me.Button外壁長計算1.Text = "外壁長計算"
        Me.ToolTip1.SetToolTip(Me.Button外壁長計算1, "外壁長ラインより")
        Me.Button外壁長計算1.UseVisualStyleBackColor = True
        '
        'Text外壁開口率1
        '
        Me.Text外壁開口率1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁開口率1.Location = New System.Drawing.Point(211, 78)
        Me.Text外壁開口率1.Name = "Text外壁開口率1"
        Me.Text外壁開口率1.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁開口率1.TabIndex = 37
        Me.Text外壁開口率1.Tag = "127"
        Me.Text外壁開口率1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Text外壁開口率1, "開口面積率")
        '
        'Button外壁面積計算1
        '
        Me.Button外壁面積計算1.Location = New System.Drawing.Point(228, 103)
        Me.Button外壁面積計算1.Name = "Button外壁面積計算1"
        Me.Button外壁面積計算1.Size = New System.Drawing.Size(90, 25)
        Me.Button外壁面積計算1.TabIndex = 49
        Me.Button外壁面積計算1.Text = "外壁面積計算"
        Me.ToolTip1.SetToolTip(Me.Button外壁面積計算1, "開口部を考慮した計算")
        Me.Button外壁面積計算1.UseVisualStyleBackColor = True
        '
        'Text外壁面積1
        '
        Me.Text外壁面積1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text外壁面積1.Location = New System.Drawing.Point(272, 28)
        Me.Text外壁面積1.Name = "Text外壁面積1"
        Me.Text外壁面積1.Size = New System.Drawing.Size(55, 19)
        Me.Text外壁面積1.TabIndex = 46
        Me.Text外壁面積1.Tag = "125"
        Me.Text外壁面積1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Text外壁面積1, "開口部を考慮した面積")
        '
        'Check外壁開口面積率1
        '
        Me.Check外壁開口面積率1.AutoSize = True
        Me.Check外壁開口面積率1.Location = New System.Drawing.Point(211, 62)
        Me.Check外壁開口面積率1.Name = "Check外壁開口面積率1"
        Me.Check外壁開口面積率1.Size = New System.Drawing.Size(84, 16)
        Me.Check外壁開口面積率1.TabIndex = 72
        Me.Check外壁開口面積率1.Text = "開口面積率"
        Me.ToolTip1.SetToolTip(Me.Check外壁開口面積率1, "開口面積率と開口面積の切替")
        Me.Check外壁開口面積率1.UseVisualStyleBackColor = True
        '
        'Button小屋裏面積計算1
        '
        Me.Button小屋裏面積計算1.Location = New System.Drawing.Point(310, 14)
        Me.Button小屋裏面積計算1.Name = "Button小屋裏面積計算1"
        Me.Button小屋裏面積計算1.Size = New System.Drawing.Size(50, 25)
        Me.Button小屋裏面積計算1.TabIndex = 74
        Me.Button小屋裏面積計算1.Text = "面積"
        Me.ToolTip1.SetToolTip(Me.Button小屋裏面積計算1, "小屋裏ラインより")
        Me.Button小屋裏面積計算1.UseVisualStyleBackColor = True
        '
        'Button屋根面積計算1
        '
        Me.Button屋根面積計算1.Location = New System.Drawing.Point(712, 68)
        Me.Button屋根面積計算1.Name = "Button屋根面積計算1"
        Me.Button屋根面積計算1.Size = New System.Drawing.Size(90, 25)
        Me.Button屋根面積計算1.TabIndex = 49
        Me.Button屋根面積計算1.Text = "屋根面積計算"
        Me.ToolTip1.SetToolTip(Me.Button屋根面積計算1, "屋根ラインより")
        Me.Button屋根面積計算1.UseVisualStyleBackColor = True
        '
        'Check両面印刷
        '
        Me.Check両面印刷.AutoSize = True
        Me.Check両面印刷.ForeColor = System.Drawing.Color.White
        Me.Check両面印刷.Location = New System.Drawing.Point(254, 115)
        Me.Check両面印刷.Name = "Check両面印刷"
        Me.Check両面印刷.Size = New System.Drawing.Size(72, 16)
        Me.Check両面印刷.TabIndex = 42
        Me.Check両面印刷.Text = "両面印刷"
        Me.ToolTip1.SetToolTip(Me.Check両面印刷, "両面印刷が可能なプリンター")
        Me.Check両面印刷.UseVisualStyleBackColor = True
        Me.Check両面印刷.Visible = False
        '
        'Text屋根単位重量3
        '
        Me.Text屋根単位重量3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根単位重量3.Location = New System.Drawing.Point(627, 28)
        Me.Text屋根単位重量3.Name = "Text屋根単位重量3"
        Me.Text屋根単位重量3.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根単位重量3.TabIndex = 52
        Me.Text屋根単位重量3.Tag = "216"
        Me.Text屋根単位重量3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Text屋根単位重量3, "((屋根葺材+積載荷重)x勾配係数" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "+小屋組+天井仕上)x軒の出係数")
        '
        'Text屋根重量3
        '
        Me.Text屋根重量3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text屋根重量3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根重量3.Location = New System.Drawing.Point(627, 154)
        Me.Text屋根重量3.Name = "Text屋根重量3"
        Me.Text屋根重量3.ReadOnly = True
        Me.Text屋根重量3.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根重量3.TabIndex = 47
        Me.Text屋根重量3.Tag = "219"
        Me.Text屋根重量3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Text屋根重量3, "単位重量x屋根面積+小屋裏重量")
        '
        'Text屋根単位重量2
        '
        Me.Text屋根単位重量2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根単位重量2.Location = New System.Drawing.Point(627, 28)
        Me.Text屋根単位重量2.Name = "Text屋根単位重量2"
        Me.Text屋根単位重量2.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根単位重量2.TabIndex = 52
        Me.Text屋根単位重量2.Tag = "166"
        Me.Text屋根単位重量2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Text屋根単位重量2, "((屋根葺材+積載荷重)x勾配係数" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "+小屋組+天井仕上)x軒の出係数")
        '
        'Text屋根重量2
        '
        Me.Text屋根重量2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text屋根重量2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根重量2.Location = New System.Drawing.Point(627, 154)
        Me.Text屋根重量2.Name = "Text屋根重量2"
        Me.Text屋根重量2.ReadOnly = True
        Me.Text屋根重量2.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根重量2.TabIndex = 47
        Me.Text屋根重量2.Tag = "169"
        Me.Text屋根重量2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Text屋根重量2, "単位重量x屋根面積+小屋裏重量")
        '
        'Text屋根単位重量1
        '
        Me.Text屋根単位重量1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根単位重量1.Location = New System.Drawing.Point(627, 28)
        Me.Text屋根単位重量1.Name = "Text屋根単位重量1"
        Me.Text屋根単位重量1.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根単位重量1.TabIndex = 52
        Me.Text屋根単位重量1.Tag = "106"
        Me.Text屋根単位重量1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Text屋根単位重量1, "((屋根葺材+積載荷重)x勾配係数" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "+小屋組+天井仕上)x軒の出係数")
        '
        'Text屋根重量1
        '
        Me.Text屋根重量1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text屋根重量1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text屋根重量1.Location = New System.Drawing.Point(627, 154)
        Me.Text屋根重量1.Name = "Text屋根重量1"
        Me.Text屋根重量1.ReadOnly = True
        Me.Text屋根重量1.Size = New System.Drawing.Size(55, 19)
        Me.Text屋根重量1.TabIndex = 47
        Me.Text屋根重量1.Tag = "109"
        Me.Text屋根重量1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.Text屋根重量1, "単位重量x屋根面積+小屋裏重量")
        '
        'GroupBox10
        '
        Me.GroupBox10.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox10.Controls.Add(Me.Textばらつき)
        Me.GroupBox10.Controls.Add(Me.Label7)
        Me.GroupBox10.ForeColor = System.Drawing.Color.Black
        Me.GroupBox10.Location = New System.Drawing.Point(150, 141)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(91, 38)
        Me.GroupBox10.TabIndex = 8
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "真の耐震性能"
        Me.ToolTip1.SetToolTip(Me.GroupBox10, "静岡県で使用する場合は、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "環境設定「重心その他係数」" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "最下段で、指定します。")
        '
        'Textばらつき
        '
        Me.Textばらつき.Location = New System.Drawing.Point(54, 13)
        Me.Textばらつき.Name = "Textばらつき"
        Me.Textばらつき.Size = New System.Drawing.Size(31, 19)
        Me.Textばらつき.TabIndex = 5
        Me.Textばらつき.Tag = "8"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(10, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 12)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "ばらつき"
        Me.ToolTip1.SetToolTip(Me.Label7, "静岡県で使用する場合は、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "環境設定「重心その他係数」" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "最下段で、指定します。")
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox9.Controls.Add(Me.Text地震地域係数)
        Me.GroupBox9.ForeColor = System.Drawing.Color.Black
        Me.GroupBox9.Location = New System.Drawing.Point(150, 96)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(91, 39)
        Me.GroupBox9.TabIndex = 7
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "地震地域係数"
        Me.ToolTip1.SetToolTip(Me.GroupBox9, "静岡県で使用する場合は、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "環境設定「重心その他係数」" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "最下段で、指定します。")
        '
        'Text地震地域係数
        '
        Me.Text地震地域係数.Location = New System.Drawing.Point(54, 15)
        Me.Text地震地域係数.Name = "Text地震地域係数"
        Me.Text地震地域係数.Size = New System.Drawing.Size(31, 19)
        Me.Text地震地域係数.TabIndex = 5
        Me.Text地震地域係数.Tag = "7"
        '
        'Button各高さ設定
        '
        Me.Button各高さ設定.Location = New System.Drawing.Point(253, 1)
        Me.Button各高さ設定.Name = "Button各高さ設定"
        Me.Button各高さ設定.Size = New System.Drawing.Size(99, 38)
        Me.Button各高さ設定.TabIndex = 36
        Me.Button各高さ設定.Text = "各高さを" & Global.Microsoft.VisualBasic.ChrW(12288) & Global.Microsoft.VisualBasic.ChrW(12288) & Global.Microsoft.VisualBasic.ChrW(12288) & "デフォルト設定"
        Me.ToolTip1.SetToolTip(Me.Button各高さ設定, "環境設定に保存します。")
        Me.Button各高さ設定.UseVisualStyleBackColor = True
        '
        'Button地耐力登録1
        '
        Me.Button地耐力登録1.BackColor = System.Drawing.SystemColors.Control
        Me.Button地耐力登録1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button地耐力登録1.Location = New System.Drawing.Point(339, 14)
        Me.Button地耐力登録1.Name = "Button地耐力登録1"
        Me.Button地耐力登録1.Size = New System.Drawing.Size(40, 25)
        Me.Button地耐力登録1.TabIndex = 38
        Me.Button地耐力登録1.Text = "登録"
        Me.ToolTip1.SetToolTip(Me.Button地耐力登録1, "階高を登録")
        Me.Button地耐力登録1.UseVisualStyleBackColor = False
        '
        'Button地耐力登録9
        '
        Me.Button地耐力登録9.BackColor = System.Drawing.SystemColors.Control
        Me.Button地耐力登録9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button地耐力登録9.Location = New System.Drawing.Point(479, 101)
        Me.Button地耐力登録9.Name = "Button地耐力登録9"
        Me.Button地耐力登録9.Size = New System.Drawing.Size(40, 25)
        Me.Button地耐力登録9.TabIndex = 98
        Me.Button地耐力登録9.Text = "登録"
        Me.ToolTip1.SetToolTip(Me.Button地耐力登録9, "布基礎諸条件登録" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "登録立上り壁厚" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "立上り壁高ＧＬ上" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "根入深さ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ベース巾" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "コンクリート単位荷重" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "土＋コンクリート単位荷重" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "布基礎単位荷重")
        Me.Button地耐力登録9.UseVisualStyleBackColor = False
        '
        'Button地耐力登録8
        '
        Me.Button地耐力登録8.BackColor = System.Drawing.SystemColors.Control
        Me.Button地耐力登録8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button地耐力登録8.Location = New System.Drawing.Point(270, 103)
        Me.Button地耐力登録8.Name = "Button地耐力登録8"
        Me.Button地耐力登録8.Size = New System.Drawing.Size(40, 25)
        Me.Button地耐力登録8.TabIndex = 85
        Me.Button地耐力登録8.Text = "登録"
        Me.ToolTip1.SetToolTip(Me.Button地耐力登録8, "ベタ基礎諸条件登録" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "外周立上り厚" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "外周立上り高" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "内部立上り厚" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "内部立上り高" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ベタ基礎厚" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "コンクリート単位荷重")
        Me.Button地耐力登録8.UseVisualStyleBackColor = False
        '
        'Button地耐力登録7
        '
        Me.Button地耐力登録7.BackColor = System.Drawing.SystemColors.Control
        Me.Button地耐力登録7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button地耐力登録7.Location = New System.Drawing.Point(75, 103)
        Me.Button地耐力登録7.Name = "Button地耐力登録7"
        Me.Button地耐力登録7.Size = New System.Drawing.Size(40, 25)
        Me.Button地耐力登録7.TabIndex = 77
        Me.Button地耐力登録7.Text = "登録"
        Me.ToolTip1.SetToolTip(Me.Button地耐力登録7, "床・積載の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "単位荷重を登録")
        Me.Button地耐力登録7.UseVisualStyleBackColor = False
        '
        'Button地耐力登録6
        '
        Me.Button地耐力登録6.BackColor = System.Drawing.SystemColors.Control
        Me.Button地耐力登録6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button地耐力登録6.Location = New System.Drawing.Point(87, 72)
        Me.Button地耐力登録6.Name = "Button地耐力登録6"
        Me.Button地耐力登録6.Size = New System.Drawing.Size(40, 25)
        Me.Button地耐力登録6.TabIndex = 77
        Me.Button地耐力登録6.Text = "登録"
        Me.ToolTip1.SetToolTip(Me.Button地耐力登録6, "床の種類毎に" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "床仕上・床ばり・天井・積載の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "単位荷重を登録")
        Me.Button地耐力登録6.UseVisualStyleBackColor = False
        '
        'Button地耐力登録5
        '
        Me.Button地耐力登録5.BackColor = System.Drawing.SystemColors.Control
        Me.Button地耐力登録5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button地耐力登録5.Location = New System.Drawing.Point(68, 72)
        Me.Button地耐力登録5.Name = "Button地耐力登録5"
        Me.Button地耐力登録5.Size = New System.Drawing.Size(40, 25)
        Me.Button地耐力登録5.TabIndex = 76
        Me.Button地耐力登録5.Text = "登録"
        Me.ToolTip1.SetToolTip(Me.Button地耐力登録5, "壁の種類毎に" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "内部・内部・軸組の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "単位荷重を登録")
        Me.Button地耐力登録5.UseVisualStyleBackColor = False
        '
        'Button地耐力登録4
        '
        Me.Button地耐力登録4.BackColor = System.Drawing.SystemColors.Control
        Me.Button地耐力登録4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button地耐力登録4.Location = New System.Drawing.Point(70, 85)
        Me.Button地耐力登録4.Name = "Button地耐力登録4"
        Me.Button地耐力登録4.Size = New System.Drawing.Size(38, 25)
        Me.Button地耐力登録4.TabIndex = 76
        Me.Button地耐力登録4.Text = "登録"
        Me.ToolTip1.SetToolTip(Me.Button地耐力登録4, "壁の種類毎に" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "外部・内部・軸組の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "単位荷重を登録")
        Me.Button地耐力登録4.UseVisualStyleBackColor = False
        '
        'Button地耐力登録3
        '
        Me.Button地耐力登録3.BackColor = System.Drawing.SystemColors.Control
        Me.Button地耐力登録3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button地耐力登録3.Location = New System.Drawing.Point(515, 14)
        Me.Button地耐力登録3.Name = "Button地耐力登録3"
        Me.Button地耐力登録3.Size = New System.Drawing.Size(40, 25)
        Me.Button地耐力登録3.TabIndex = 75
        Me.Button地耐力登録3.Text = "登録"
        Me.ToolTip1.SetToolTip(Me.Button地耐力登録3, "小屋裏・積載の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "単位荷重を登録")
        Me.Button地耐力登録3.UseVisualStyleBackColor = False
        '
        'Button地耐力登録2
        '
        Me.Button地耐力登録2.BackColor = System.Drawing.SystemColors.Control
        Me.Button地耐力登録2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button地耐力登録2.Location = New System.Drawing.Point(110, 16)
        Me.Button地耐力登録2.Name = "Button地耐力登録2"
        Me.Button地耐力登録2.Size = New System.Drawing.Size(40, 25)
        Me.Button地耐力登録2.TabIndex = 73
        Me.Button地耐力登録2.Text = "登録"
        Me.ToolTip1.SetToolTip(Me.Button地耐力登録2, "屋根葺材の種類毎に" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "屋根葺材・小屋組・天井仕上・積載の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "単位荷重を登録")
        Me.Button地耐力登録2.UseVisualStyleBackColor = False
        '
        'Button接合金物一覧
        '
        Me.Button接合金物一覧.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button接合金物一覧.Image = CType(resources.GetObject("Button接合金物一覧.Image"), System.Drawing.Image)
        Me.Button接合金物一覧.Location = New System.Drawing.Point(5, 736)
        Me.Button接合金物一覧.Name = "Button接合金物一覧"
        Me.Button接合金物一覧.Size = New System.Drawing.Size(55, 55)
        Me.Button接合金物一覧.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.Button接合金物一覧, "接合結果一覧作成")
        Me.Button接合金物一覧.UseVisualStyleBackColor = True
        Me.Button接合金物一覧.Visible = False
        '
        'Button準耐壁環境
        '
        Me.Button準耐壁環境.Location = New System.Drawing.Point(521, 56)
        Me.Button準耐壁環境.Name = "Button準耐壁環境"
        Me.Button準耐壁環境.Size = New System.Drawing.Size(255, 25)
        Me.Button準耐壁環境.TabIndex = 11
        Me.Button準耐壁環境.Text = "環境設定に合わせる"
        Me.ToolTip1.SetToolTip(Me.Button準耐壁環境, "準耐力壁等の設定内容を" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "環境設定に合わせる")
        Me.Button準耐壁環境.UseVisualStyleBackColor = True
        '
        'CheckＤＦ壁率比面積
        '
        Me.CheckＤＦ壁率比面積.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckＤＦ壁率比面積.Location = New System.Drawing.Point(510, 128)
        Me.CheckＤＦ壁率比面積.Name = "CheckＤＦ壁率比面積"
        Me.CheckＤＦ壁率比面積.Size = New System.Drawing.Size(261, 25)
        Me.CheckＤＦ壁率比面積.TabIndex = 80
        Me.CheckＤＦ壁率比面積.Text = "デフォルト1/4床面積で算定する"
        Me.CheckＤＦ壁率比面積.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.CheckＤＦ壁率比面積, "デフォルト1/4床面積か" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "変更した内訳壁率比用1/4床面積か" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "選択できます" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.CheckＤＦ壁率比面積.UseVisualStyleBackColor = True
        '
        'ButtonＤＦ壁率比面積元
        '
        Me.ButtonＤＦ壁率比面積元.Location = New System.Drawing.Point(510, 161)
        Me.ButtonＤＦ壁率比面積元.Name = "ButtonＤＦ壁率比面積元"
        Me.ButtonＤＦ壁率比面積元.Size = New System.Drawing.Size(261, 25)
        Me.ButtonＤＦ壁率比面積元.TabIndex = 79
        Me.ButtonＤＦ壁率比面積元.Text = "デフォルト"
        Me.ToolTip1.SetToolTip(Me.ButtonＤＦ壁率比面積元, "1/4床面積算定された" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "デフォルト状態に戻します")
        Me.ButtonＤＦ壁率比面積元.UseVisualStyleBackColor = True
        Me.ButtonＤＦ壁率比面積元.Visible = False
        '
        'CheckＤＦ床面積
        '
        Me.CheckＤＦ床面積.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckＤＦ床面積.Location = New System.Drawing.Point(234, 342)
        Me.CheckＤＦ床面積.Name = "CheckＤＦ床面積"
        Me.CheckＤＦ床面積.Size = New System.Drawing.Size(369, 25)
        Me.CheckＤＦ床面積.TabIndex = 78
        Me.CheckＤＦ床面積.Text = "デフォルト床面積で算定する"
        Me.CheckＤＦ床面積.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.CheckＤＦ床面積, "デフォルトの床面積か" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "変更した内容の内訳床面積か" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "選択できます")
        Me.CheckＤＦ床面積.UseVisualStyleBackColor = True
        '
        'ButtonＤＦ元
        '
        Me.ButtonＤＦ元.Location = New System.Drawing.Point(546, 342)
        Me.ButtonＤＦ元.Name = "ButtonＤＦ元"
        Me.ButtonＤＦ元.Size = New System.Drawing.Size(162, 25)
        Me.ButtonＤＦ元.TabIndex = 72
        Me.ButtonＤＦ元.Text = "デフォルト"
        Me.ToolTip1.SetToolTip(Me.ButtonＤＦ元, "床面積算定された" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "デフォルト状態に戻します")
        Me.ButtonＤＦ元.UseVisualStyleBackColor = True
        Me.ButtonＤＦ元.Visible = False
        '
        'Check枠組壁工法
        '
        Me.Check枠組壁工法.AutoSize = True
        Me.Check枠組壁工法.Location = New System.Drawing.Point(26, 18)
        Me.Check枠組壁工法.Name = "Check枠組壁工法"
        Me.Check枠組壁工法.Size = New System.Drawing.Size(84, 16)
        Me.Check枠組壁工法.TabIndex = 6
        Me.Check枠組壁工法.Text = "枠組壁工法"
        Me.ToolTip1.SetToolTip(Me.Check枠組壁工法, "壁量計算使用可能" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "接合金物計算、性能表示計算共" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "使用不可")
        Me.Check枠組壁工法.UseVisualStyleBackColor = True
        '
        'Button太陽光読込
        '
        Me.Button太陽光読込.Location = New System.Drawing.Point(398, 36)
        Me.Button太陽光読込.Name = "Button太陽光読込"
        Me.Button太陽光読込.Size = New System.Drawing.Size(80, 21)
        Me.Button太陽光読込.TabIndex = 42
        Me.Button太陽光読込.Text = "Def読込"
        Me.ToolTip1.SetToolTip(Me.Button太陽光読込, "デフォルトから読込")
        Me.Button太陽光読込.UseVisualStyleBackColor = True
        '
        'Button太陽光登録
        '
        Me.Button太陽光登録.Location = New System.Drawing.Point(316, 36)
        Me.Button太陽光登録.Name = "Button太陽光登録"
        Me.Button太陽光登録.Size = New System.Drawing.Size(80, 21)
        Me.Button太陽光登録.TabIndex = 41
        Me.Button太陽光登録.Text = "Def登録"
        Me.ToolTip1.SetToolTip(Me.Button太陽光登録, "デフォルトとして登録")
        Me.Button太陽光登録.UseVisualStyleBackColor = True
        '
        'Button制震読込
        '
        Me.Button制震読込.Location = New System.Drawing.Point(398, 158)
        Me.Button制震読込.Name = "Button制震読込"
        Me.Button制震読込.Size = New System.Drawing.Size(80, 21)
        Me.Button制震読込.TabIndex = 31
        Me.Button制震読込.Text = "Def読込"
        Me.ToolTip1.SetToolTip(Me.Button制震読込, "デフォルトから読込")
        Me.Button制震読込.UseVisualStyleBackColor = True
        '
        'Button制震登録
        '
        Me.Button制震登録.Location = New System.Drawing.Point(316, 158)
        Me.Button制震登録.Name = "Button制震登録"
        Me.Button制震登録.Size = New System.Drawing.Size(80, 21)
        Me.Button制震登録.TabIndex = 30
        Me.Button制震登録.Text = "Def登録"
        Me.ToolTip1.SetToolTip(Me.Button制震登録, "デフォルトとして登録")
        Me.Button制震登録.UseVisualStyleBackColor = True
        '
        'Button太陽Ｐ荷重1
        '
        Me.Button太陽Ｐ荷重1.Location = New System.Drawing.Point(78, 14)
        Me.Button太陽Ｐ荷重1.Name = "Button太陽Ｐ荷重1"
        Me.Button太陽Ｐ荷重1.Size = New System.Drawing.Size(50, 25)
        Me.Button太陽Ｐ荷重1.TabIndex = 75
        Me.Button太陽Ｐ荷重1.Text = "複写"
        Me.ToolTip1.SetToolTip(Me.Button太陽Ｐ荷重1, "太陽光パネル荷重複写")
        Me.Button太陽Ｐ荷重1.UseVisualStyleBackColor = True
        '
        'Button初期化
        '
        Me.Button初期化.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button初期化.Location = New System.Drawing.Point(712, 188)
        Me.Button初期化.Name = "Button初期化"
        Me.Button初期化.Size = New System.Drawing.Size(90, 40)
        Me.Button初期化.TabIndex = 74
        Me.Button初期化.Text = "初期状態"
        Me.ToolTip1.SetToolTip(Me.Button初期化, "全階の面積、重量枠の内容を、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "新規作成した状態に、戻します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "基本となる荷重、係数等は、そのままです。")
        Me.Button初期化.UseVisualStyleBackColor = False
        '
        'Button太陽Ｐ面積計算1
        '
        Me.Button太陽Ｐ面積計算1.Location = New System.Drawing.Point(310, 14)
        Me.Button太陽Ｐ面積計算1.Name = "Button太陽Ｐ面積計算1"
        Me.Button太陽Ｐ面積計算1.Size = New System.Drawing.Size(50, 25)
        Me.Button太陽Ｐ面積計算1.TabIndex = 74
        Me.Button太陽Ｐ面積計算1.Text = "面積"
        Me.Button太陽Ｐ面積計算1.UseVisualStyleBackColor = True
        '
        'Button太陽Ｐ面積計算2
        '
        Me.Button太陽Ｐ面積計算2.Location = New System.Drawing.Point(310, 14)
        Me.Button太陽Ｐ面積計算2.Name = "Button太陽Ｐ面積計算2"
        Me.Button太陽Ｐ面積計算2.Size = New System.Drawing.Size(50, 25)
        Me.Button太陽Ｐ面積計算2.TabIndex = 74
        Me.Button太陽Ｐ面積計算2.Text = "面積"
        Me.Button太陽Ｐ面積計算2.UseVisualStyleBackColor = True
        '
        'Button太陽Ｐ面積計算3
        '
        Me.Button太陽Ｐ面積計算3.Location = New System.Drawing.Point(310, 14)
        Me.Button太陽Ｐ面積計算3.Name = "Button太陽Ｐ面積計算3"
        Me.Button太陽Ｐ面積計算3.Size = New System.Drawing.Size(50, 25)
        Me.Button太陽Ｐ面積計算3.TabIndex = 74
        Me.Button太陽Ｐ面積計算3.Text = "面積"
        Me.Button太陽Ｐ面積計算3.UseVisualStyleBackColor = True
        '
        'main_bord
        '
        Me.main_bord.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.main_bord.BackColor = System.Drawing.Color.White
        Me.main_bord.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.main_bord.Location = New System.Drawing.Point(609, 79)
        Me.main_bord.Name = "main_bord"
        Me.main_bord.Size = New System.Drawing.Size(909, 674)
        Me.main_bord.TabIndex = 31
        Me.main_bord.TabStop = False
        Me.main_bord.Visible = False
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 12
        Me.ListBox1.Location = New System.Drawing.Point(10, 295)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(51, 16)
        Me.ListBox1.Sorted = True
        Me.ListBox1.TabIndex = 53
        Me.ListBox1.Visible = False
        '
        'List室名一覧
        '
        Me.List室名一覧.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.List室名一覧.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.List室名一覧.FormattingEnabled = True
        Me.List室名一覧.ItemHeight = 12
        Me.List室名一覧.Location = New System.Drawing.Point(40, 141)
        Me.List室名一覧.Name = "List室名一覧"
        Me.List室名一覧.Size = New System.Drawing.Size(68, 148)
        Me.List室名一覧.TabIndex = 7
        Me.List室名一覧.Visible = False
        '
        'Panel入力状態
        '
        Me.Panel入力状態.BackColor = System.Drawing.SystemColors.Control
        Me.Panel入力状態.Controls.Add(Me.RadioButton線上点)
        Me.Panel入力状態.Controls.Add(Me.RadioButton直角点)
        Me.Panel入力状態.Controls.Add(Me.RadioButton中点)
        Me.Panel入力状態.Controls.Add(Me.RadioButton交点)
        Me.Panel入力状態.Controls.Add(Me.RadioButton端点)
        Me.Panel入力状態.Controls.Add(Me.RadioButtonフリー)
        Me.Panel入力状態.Controls.Add(Me.RadioButtonグリッド)
        Me.Panel入力状態.Enabled = False
        Me.Panel入力状態.Location = New System.Drawing.Point(589, 24)
        Me.Panel入力状態.Name = "Panel入力状態"
        Me.Panel入力状態.Size = New System.Drawing.Size(157, 23)
        Me.Panel入力状態.TabIndex = 9
        '
        'ShigutiMainBord
        '
        Me.ShigutiMainBord.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ShigutiMainBord.AutoScroll = True
        Me.ShigutiMainBord.BackColor = System.Drawing.Color.White
        Me.ShigutiMainBord.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ShigutiMainBord.Controls.Add(Me.ShigutiSubBord)
        Me.ShigutiMainBord.Location = New System.Drawing.Point(90, 693)
        Me.ShigutiMainBord.Name = "ShigutiMainBord"
        Me.ShigutiMainBord.Size = New System.Drawing.Size(357, 100)
        Me.ShigutiMainBord.TabIndex = 10
        Me.ShigutiMainBord.Visible = False
        '
        'ShigutiSubBord
        '
        Me.ShigutiSubBord.BackColor = System.Drawing.SystemColors.Control
        Me.ShigutiSubBord.Location = New System.Drawing.Point(0, 0)
        Me.ShigutiSubBord.Name = "ShigutiSubBord"
        Me.ShigutiSubBord.Size = New System.Drawing.Size(243, 82)
        Me.ShigutiSubBord.TabIndex = 0
        Me.ShigutiSubBord.TabStop = False
        '
        'Panelグリッド分割
        '
        Me.Panelグリッド分割.Controls.Add(Me.RadioButton２分割)
        Me.Panelグリッド分割.Controls.Add(Me.RadioButton６分割)
        Me.Panelグリッド分割.Controls.Add(Me.RadioButton４分割)
        Me.Panelグリッド分割.Controls.Add(Me.RadioButton３分割)
        Me.Panelグリッド分割.Enabled = False
        Me.Panelグリッド分割.Location = New System.Drawing.Point(747, 24)
        Me.Panelグリッド分割.Name = "Panelグリッド分割"
        Me.Panelグリッド分割.Size = New System.Drawing.Size(35, 23)
        Me.Panelグリッド分割.TabIndex = 12
        '
        'Panel上下階枠
        '
        Me.Panel上下階枠.Controls.Add(Me.RadioButton上階)
        Me.Panel上下階枠.Controls.Add(Me.RadioButton当階)
        Me.Panel上下階枠.Controls.Add(Me.RadioButton下階)
        Me.Panel上下階枠.Enabled = False
        Me.Panel上下階枠.Location = New System.Drawing.Point(783, 24)
        Me.Panel上下階枠.Name = "Panel上下階枠"
        Me.Panel上下階枠.Size = New System.Drawing.Size(72, 23)
        Me.Panel上下階枠.TabIndex = 13
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.サブパネルButton)
        Me.GroupBox3.Controls.Add(Me.Button軸組次)
        Me.GroupBox3.Controls.Add(Me.Button軸組前)
        Me.GroupBox3.Location = New System.Drawing.Point(5, 659)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(67, 65)
        Me.GroupBox3.TabIndex = 14
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabControl1.ItemSize = New System.Drawing.Size(118, 17)
        Me.TabControl1.Location = New System.Drawing.Point(272, 90)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(850, 714)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 15
        Me.TabControl1.Visible = False
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage1.Controls.Add(Me.Panel設計概要)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(842, 689)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "設計概要"
        '
        'Panel設計概要
        '
        Me.Panel設計概要.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel設計概要.Controls.Add(Me.Button耐力壁計算方法)
        Me.Panel設計概要.Controls.Add(Me.GroupBox18)
        Me.Panel設計概要.Controls.Add(Me.Panel精算見付面積)
        Me.Panel設計概要.Controls.Add(Me.GroupBox17)
        Me.Panel設計概要.Controls.Add(Me.GroupBox16)
        Me.Panel設計概要.Controls.Add(Me.GroupBox15)
        Me.Panel設計概要.Controls.Add(Me.GroupBox14)
        Me.Panel設計概要.Controls.Add(Me.GroupBox13)
        Me.Panel設計概要.Controls.Add(Me.GroupBox12)
        Me.Panel設計概要.Controls.Add(Me.GroupBox11)
        Me.Panel設計概要.Controls.Add(Me.GroupBox10)
        Me.Panel設計概要.Controls.Add(Me.GroupBox9)
        Me.Panel設計概要.Controls.Add(Me.GroupBox8)
        Me.Panel設計概要.Controls.Add(Me.Panel簡易見付面積)
        Me.Panel設計概要.Controls.Add(Me.Button概要設定)
        Me.Panel設計概要.Controls.Add(Me.GroupBox6)
        Me.Panel設計概要.Controls.Add(Me.GroupBox7)
        Me.Panel設計概要.Controls.Add(Me.GroupBox5)
        Me.Panel設計概要.Controls.Add(Me.GroupBox4)
        Me.Panel設計概要.Location = New System.Drawing.Point(0, 0)
        Me.Panel設計概要.Name = "Panel設計概要"
        Me.Panel設計概要.Size = New System.Drawing.Size(800, 580)
        Me.Panel設計概要.TabIndex = 0
        '
        'Button耐力壁計算方法
        '
        Me.Button耐力壁計算方法.Location = New System.Drawing.Point(246, 430)
        Me.Button耐力壁計算方法.Name = "Button耐力壁計算方法"
        Me.Button耐力壁計算方法.Size = New System.Drawing.Size(190, 27)
        Me.Button耐力壁計算方法.TabIndex = 18
        Me.Button耐力壁計算方法.Text = "耐力壁計算方法"
        Me.Button耐力壁計算方法.UseVisualStyleBackColor = True
        '
        'GroupBox18
        '
        Me.GroupBox18.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox18.Controls.Add(Me.Label310)
        Me.GroupBox18.Controls.Add(Me.Label309)
        Me.GroupBox18.Controls.Add(Me.Label306)
        Me.GroupBox18.Controls.Add(Me.Label16)
        Me.GroupBox18.Controls.Add(Me.Text単位グリッド)
        Me.GroupBox18.Controls.Add(Me.Label13)
        Me.GroupBox18.ForeColor = System.Drawing.Color.Black
        Me.GroupBox18.Location = New System.Drawing.Point(10, 368)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(232, 90)
        Me.GroupBox18.TabIndex = 16
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "グリッド"
        '
        'Label310
        '
        Me.Label310.AutoSize = True
        Me.Label310.BackColor = System.Drawing.SystemColors.Control
        Me.Label310.Location = New System.Drawing.Point(30, 71)
        Me.Label310.Name = "Label310"
        Me.Label310.Size = New System.Drawing.Size(167, 12)
        Me.Label310.TabIndex = 11
        Me.Label310.Text = "　　柱間隔 909mm → 454.5mm"
        '
        'Label309
        '
        Me.Label309.AutoSize = True
        Me.Label309.BackColor = System.Drawing.SystemColors.Control
        Me.Label309.Location = New System.Drawing.Point(30, 56)
        Me.Label309.Name = "Label309"
        Me.Label309.Size = New System.Drawing.Size(155, 12)
        Me.Label309.TabIndex = 10
        Me.Label309.Text = "　　柱間隔1000mm → 500mm"
        '
        'Label306
        '
        Me.Label306.AutoSize = True
        Me.Label306.BackColor = System.Drawing.SystemColors.Control
        Me.Label306.Location = New System.Drawing.Point(30, 41)
        Me.Label306.Name = "Label306"
    End Sub

#End Region

End Class
