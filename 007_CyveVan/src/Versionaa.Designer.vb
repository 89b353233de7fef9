<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Versionaa
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Versionaa))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Labelアプリ名 = New System.Windows.Forms.Label()
        Me.Labelバージョン = New System.Windows.Forms.Label()
        Me.LabelHASP = New System.Windows.Forms.Label()
        Me.Label仕様２ = New System.Windows.Forms.Label()
        Me.Label仕様１ = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Text請求PC = New System.Windows.Forms.TextBox()
        Me.Button登録表示 = New System.Windows.Forms.Button()
        Me.Button登録 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Text登録 = New System.Windows.Forms.TextBox()
        Me.Buttonメール添付内容作成 = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Button戻る = New System.Windows.Forms.Button()
        Me.ButtonCopy = New System.Windows.Forms.Button()
        Me.Button請求用 = New System.Windows.Forms.Button()
        Me.Button購入用 = New System.Windows.Forms.Button()
        Me.Button購入用Pro = New System.Windows.Forms.Button()
        Me.Button請求用Pro = New System.Windows.Forms.Button()
        Me.Button購入用Pro仕様UP = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(53, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(35, 35)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Labelアプリ名
        '
        Me.Labelアプリ名.BackColor = System.Drawing.Color.White
        Me.Labelアプリ名.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labelアプリ名.Location = New System.Drawing.Point(105, 9)
        Me.Labelアプリ名.Name = "Labelアプリ名"
        Me.Labelアプリ名.Size = New System.Drawing.Size(200, 18)
        Me.Labelアプリ名.TabIndex = 1
        Me.Labelアプリ名.Text = "壁Ｃｈｅｃｋ５"
        Me.Labelアプリ名.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labelバージョン
        '
        Me.Labelバージョン.BackColor = System.Drawing.Color.White
        Me.Labelバージョン.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Labelバージョン.Location = New System.Drawing.Point(105, 33)
        Me.Labelバージョン.Name = "Labelバージョン"
        Me.Labelバージョン.Size = New System.Drawing.Size(200, 18)
        Me.Labelバージョン.TabIndex = 3
        Me.Labelバージョン.Text = "壁Ｃｈｅｃｋ５"
        Me.Labelバージョン.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelHASP
        '
        Me.LabelHASP.Location = New System.Drawing.Point(7, 146)
        Me.LabelHASP.Name = "LabelHASP"
        Me.LabelHASP.Size = New System.Drawing.Size(95, 12)
        Me.LabelHASP.TabIndex = 7
        Me.LabelHASP.Text = "特定ＰＣ請求キー"
        '
        'Label仕様２
        '
        Me.Label仕様２.BackColor = System.Drawing.Color.White
        Me.Label仕様２.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label仕様２.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label仕様２.Location = New System.Drawing.Point(105, 111)
        Me.Label仕様２.Name = "Label仕様２"
        Me.Label仕様２.Size = New System.Drawing.Size(200, 18)
        Me.Label仕様２.TabIndex = 9
        Me.Label仕様２.Text = "壁Ｃｈｅｃｋ５"
        Me.Label仕様２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label仕様１
        '
        Me.Label仕様１.AutoSize = True
        Me.Label仕様１.Location = New System.Drawing.Point(55, 114)
        Me.Label仕様１.Name = "Label仕様１"
        Me.Label仕様１.Size = New System.Drawing.Size(37, 12)
        Me.Label仕様１.TabIndex = 10
        Me.Label仕様１.Text = "仕　様"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(105, 170)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(183, 12)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Copyright(C)2014-2023 Sample Office"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(105, 190)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(184, 12)
        Me.LinkLabel1.TabIndex = 21
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "http://www.sample-office.example/"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.Blue
        Me.TextBox1.Location = New System.Drawing.Point(107, 211)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(177, 12)
        Me.TextBox1.TabIndex = 22
        Me.TextBox1.Text = "info@sample-office.example"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(70, 190)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 12)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "URL :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(60, 211)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 12)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "e-mail :"
        '
        'Text請求PC
        '
        Me.Text請求PC.BackColor = System.Drawing.Color.White
        Me.Text請求PC.Location = New System.Drawing.Point(105, 143)
        Me.Text請求PC.Name = "Text請求PC"
        Me.Text請求PC.ReadOnly = True
        Me.Text請求PC.Size = New System.Drawing.Size(200, 19)
        Me.Text請求PC.TabIndex = 25
        Me.Text請求PC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Text請求PC.WordWrap = False
        '
        'Button登録表示
        '
        Me.Button登録表示.Location = New System.Drawing.Point(105, 239)
        Me.Button登録表示.Name = "Button登録表示"
        Me.Button登録表示.Size = New System.Drawing.Size(200, 25)
        Me.Button登録表示.TabIndex = 26
        Me.Button登録表示.Text = "登録欄表示"
        Me.Button登録表示.UseVisualStyleBackColor = True
        '
        'Button登録
        '
        Me.Button登録.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button登録.Location = New System.Drawing.Point(105, 314)
        Me.Button登録.Name = "Button登録"
        Me.Button登録.Size = New System.Drawing.Size(200, 25)
        Me.Button登録.TabIndex = 42
        Me.Button登録.Text = "登　録"
        Me.Button登録.UseVisualStyleBackColor = True
        Me.Button登録.Visible = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 292)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 12)
        Me.Label5.TabIndex = 41
        Me.Label5.Text = "特定ＰＣ解除キー"
        Me.Label5.Visible = False
        '
        'Text登録
        '
        Me.Text登録.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text登録.Location = New System.Drawing.Point(105, 289)
        Me.Text登録.Name = "Text登録"
        Me.Text登録.Size = New System.Drawing.Size(198, 19)
        Me.Text登録.TabIndex = 40
        Me.Text登録.Visible = False
        Me.Text登録.WordWrap = False
        '
        'Buttonメール添付内容作成
        '
        Me.Buttonメール添付内容作成.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Buttonメール添付内容作成.Location = New System.Drawing.Point(105, 73)
        Me.Buttonメール添付内容作成.Name = "Buttonメール添付内容作成"
        Me.Buttonメール添付内容作成.Size = New System.Drawing.Size(200, 25)
        Me.Buttonメール添付内容作成.TabIndex = 50
        Me.Buttonメール添付内容作成.Text = "メール送信要領作成"
        Me.Buttonメール添付内容作成.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 12
        Me.ListBox1.Location = New System.Drawing.Point(318, 120)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(410, 148)
        Me.ListBox1.TabIndex = 51
        Me.ListBox1.Visible = False
        '
        'Button戻る
        '
        Me.Button戻る.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button戻る.Location = New System.Drawing.Point(565, 90)
        Me.Button戻る.Name = "Button戻る"
        Me.Button戻る.Size = New System.Drawing.Size(109, 25)
        Me.Button戻る.TabIndex = 53
        Me.Button戻る.Text = "戻　る"
        Me.Button戻る.UseVisualStyleBackColor = True
        Me.Button戻る.Visible = False
        '
        'ButtonCopy
        '
        Me.ButtonCopy.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonCopy.Location = New System.Drawing.Point(359, 90)
        Me.ButtonCopy.Name = "ButtonCopy"
        Me.ButtonCopy.Size = New System.Drawing.Size(200, 25)
        Me.ButtonCopy.TabIndex = 52
        Me.ButtonCopy.Text = "クリップボードにコピー"
        Me.ButtonCopy.UseVisualStyleBackColor = True
        Me.ButtonCopy.Visible = False
        '
        'Button請求用
        '
        Me.Button請求用.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button請求用.Location = New System.Drawing.Point(565, 9)
        Me.Button請求用.Name = "Button請求用"
        Me.Button請求用.Size = New System.Drawing.Size(109, 25)
        Me.Button請求用.TabIndex = 54
        Me.Button請求用.Text = "２台目請求用"
        Me.Button請求用.UseVisualStyleBackColor = True
        Me.Button請求用.Visible = False
        '
        'Button購入用
        '
        Me.Button購入用.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button購入用.Location = New System.Drawing.Point(359, 9)
        Me.Button購入用.Name = "Button購入用"
        Me.Button購入用.Size = New System.Drawing.Size(200, 25)
        Me.Button購入用.TabIndex = 55
        Me.Button購入用.Text = "一般壁量新規購入用"
        Me.Button購入用.UseVisualStyleBackColor = True
        Me.Button購入用.Visible = False
        '
        'Button購入用Pro
        '
        Me.Button購入用Pro.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button購入用Pro.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button購入用Pro.Location = New System.Drawing.Point(359, 36)
        Me.Button購入用Pro.Name = "Button購入用Pro"
        Me.Button購入用Pro.Size = New System.Drawing.Size(200, 25)
        Me.Button購入用Pro.TabIndex = 56
        Me.Button購入用Pro.Text = "一般壁量Pro新規購入用"
        Me.Button購入用Pro.UseVisualStyleBackColor = False
        Me.Button購入用Pro.Visible = False
        '
        'Button請求用Pro
        '
        Me.Button請求用Pro.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button請求用Pro.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button請求用Pro.Location = New System.Drawing.Point(565, 36)
        Me.Button請求用Pro.Name = "Button請求用Pro"
        Me.Button請求用Pro.Size = New System.Drawing.Size(109, 25)
        Me.Button請求用Pro.TabIndex = 57
        Me.Button請求用Pro.Text = "Pro２台目請求用"
        Me.Button請求用Pro.UseVisualStyleBackColor = False
        Me.Button請求用Pro.Visible = False
        '
        'Button購入用Pro仕様UP
        '
        Me.Button購入用Pro仕様UP.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button購入用Pro仕様UP.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button購入用Pro仕様UP.Location = New System.Drawing.Point(359, 63)
        Me.Button購入用Pro仕様UP.Name = "Button購入用Pro仕様UP"
        Me.Button購入用Pro仕様UP.Size = New System.Drawing.Size(315, 25)
        Me.Button購入用Pro仕様UP.TabIndex = 58
        Me.Button購入用Pro仕様UP.Text = "一般壁量Proに仕様ＵＰ購入用"
        Me.Button購入用Pro仕様UP.UseVisualStyleBackColor = False
        Me.Button購入用Pro仕様UP.Visible = False
        '
        'Versionaa
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(734, 352)
        Me.Controls.Add(Me.Button購入用Pro仕様UP)
        Me.Controls.Add(Me.Button請求用Pro)
        Me.Controls.Add(Me.Button購入用Pro)
        Me.Controls.Add(Me.Button購入用)
        Me.Controls.Add(Me.Button請求用)
        Me.Controls.Add(Me.Button戻る)
        Me.Controls.Add(Me.ButtonCopy)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Buttonメール添付内容作成)
        Me.Controls.Add(Me.Button登録)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Text登録)
        Me.Controls.Add(Me.Button登録表示)
        Me.Controls.Add(Me.Text請求PC)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label仕様１)
        Me.Controls.Add(Me.Label仕様２)
        Me.Controls.Add(Me.LabelHASP)
        Me.Controls.Add(Me.Labelバージョン)
        Me.Controls.Add(Me.Labelアプリ名)
        Me.Controls.Add(Me.PictureBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Versionaa"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "　バージョン情報"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Labelアプリ名 As System.Windows.Forms.Label
    Friend WithEvents Labelバージョン As System.Windows.Forms.Label
    Friend WithEvents LabelHASP As System.Windows.Forms.Label
    Friend WithEvents Label仕様２ As System.Windows.Forms.Label
    Friend WithEvents Label仕様１ As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Text請求PC As System.Windows.Forms.TextBox
    Friend WithEvents Button登録表示 As System.Windows.Forms.Button
    Friend WithEvents Button登録 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Text登録 As System.Windows.Forms.TextBox
    Friend WithEvents Buttonメール添付内容作成 As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Button戻る As System.Windows.Forms.Button
    Friend WithEvents ButtonCopy As System.Windows.Forms.Button
    Friend WithEvents Button請求用 As System.Windows.Forms.Button
    Friend WithEvents Button購入用 As System.Windows.Forms.Button
    Friend WithEvents Button購入用Pro As System.Windows.Forms.Button
    Friend WithEvents Button請求用Pro As System.Windows.Forms.Button
    Friend WithEvents Button購入用Pro仕様UP As System.Windows.Forms.Button
End Class
