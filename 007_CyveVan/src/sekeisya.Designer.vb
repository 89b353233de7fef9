<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class sekeisya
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(sekeisya))
        Me.Text郵便番号 = New System.Windows.Forms.TextBox()
        Me.Text住所１ = New System.Windows.Forms.TextBox()
        Me.Text住所２ = New System.Windows.Forms.TextBox()
        Me.Text事務所登録 = New System.Windows.Forms.TextBox()
        Me.Text事務所名１ = New System.Windows.Forms.TextBox()
        Me.Text事務所名２ = New System.Windows.Forms.TextBox()
        Me.Text資格 = New System.Windows.Forms.TextBox()
        Me.Text氏名 = New System.Windows.Forms.TextBox()
        Me.Text電話番号 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label登録済 = New System.Windows.Forms.Label()
        Me.Label登録数 = New System.Windows.Forms.Label()
        Me.Button前頁 = New System.Windows.Forms.Button()
        Me.Button次頁 = New System.Windows.Forms.Button()
        Me.Button選択 = New System.Windows.Forms.Button()
        Me.Button登録 = New System.Windows.Forms.Button()
        Me.Button削除 = New System.Windows.Forms.Button()
        Me.Buttonキャンセル = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'Text郵便番号
        '
        Me.Text郵便番号.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text郵便番号.Location = New System.Drawing.Point(91, 8)
        Me.Text郵便番号.Name = "Text郵便番号"
        Me.Text郵便番号.Size = New System.Drawing.Size(92, 19)
        Me.Text郵便番号.TabIndex = 26
        '
        'Text住所１
        '
        Me.Text住所１.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text住所１.Location = New System.Drawing.Point(91, 33)
        Me.Text住所１.Name = "Text住所１"
        Me.Text住所１.Size = New System.Drawing.Size(316, 19)
        Me.Text住所１.TabIndex = 1
        '
        'Text住所２
        '
        Me.Text住所２.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text住所２.Location = New System.Drawing.Point(91, 58)
        Me.Text住所２.Name = "Text住所２"
        Me.Text住所２.Size = New System.Drawing.Size(316, 19)
        Me.Text住所２.TabIndex = 2
        '
        'Text事務所登録
        '
        Me.Text事務所登録.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text事務所登録.Location = New System.Drawing.Point(91, 83)
        Me.Text事務所登録.Name = "Text事務所登録"
        Me.Text事務所登録.Size = New System.Drawing.Size(316, 19)
        Me.Text事務所登録.TabIndex = 3
        '
        'Text事務所名１
        '
        Me.Text事務所名１.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text事務所名１.Location = New System.Drawing.Point(91, 108)
        Me.Text事務所名１.Name = "Text事務所名１"
        Me.Text事務所名１.Size = New System.Drawing.Size(316, 19)
        Me.Text事務所名１.TabIndex = 4
        '
        'Text事務所名２
        '
        Me.Text事務所名２.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text事務所名２.Location = New System.Drawing.Point(92, 133)
        Me.Text事務所名２.Name = "Text事務所名２"
        Me.Text事務所名２.Size = New System.Drawing.Size(315, 19)
        Me.Text事務所名２.TabIndex = 5
        '
        'Text資格
        '
        Me.Text資格.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text資格.Location = New System.Drawing.Point(92, 158)
        Me.Text資格.Name = "Text資格"
        Me.Text資格.Size = New System.Drawing.Size(315, 19)
        Me.Text資格.TabIndex = 6
        '
        'Text氏名
        '
        Me.Text氏名.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Text氏名.Location = New System.Drawing.Point(92, 183)
        Me.Text氏名.Name = "Text氏名"
        Me.Text氏名.Size = New System.Drawing.Size(315, 19)
        Me.Text氏名.TabIndex = 7
        '
        'Text電話番号
        '
        Me.Text電話番号.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Text電話番号.Location = New System.Drawing.Point(92, 208)
        Me.Text電話番号.Name = "Text電話番号"
        Me.Text電話番号.Size = New System.Drawing.Size(92, 19)
        Me.Text電話番号.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Location = New System.Drawing.Point(18, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "郵便番号"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Location = New System.Drawing.Point(18, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "住 所 １"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Location = New System.Drawing.Point(18, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "住 所 ２"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Location = New System.Drawing.Point(18, 86)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "事務所登録"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Location = New System.Drawing.Point(18, 111)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 12)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "事務所名１"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Location = New System.Drawing.Point(18, 136)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 12)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "事務所名２"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Location = New System.Drawing.Point(18, 161)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "資　　格"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Location = New System.Drawing.Point(18, 186)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "氏　　名"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Location = New System.Drawing.Point(18, 211)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 12)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "電話番号"
        '
        'Label登録済
        '
        Me.Label登録済.BackColor = System.Drawing.Color.White
        Me.Label登録済.ForeColor = System.Drawing.Color.Red
        Me.Label登録済.Location = New System.Drawing.Point(209, 211)
        Me.Label登録済.Name = "Label登録済"
        Me.Label登録済.Size = New System.Drawing.Size(198, 12)
        Me.Label登録済.TabIndex = 18
        Me.Label登録済.Text = "登録済"
        Me.Label登録済.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label登録数
        '
        Me.Label登録数.BackColor = System.Drawing.Color.White
        Me.Label登録数.ForeColor = System.Drawing.Color.Black
        Me.Label登録数.Location = New System.Drawing.Point(92, 233)
        Me.Label登録数.Name = "Label登録数"
        Me.Label登録数.Size = New System.Drawing.Size(62, 12)
        Me.Label登録数.TabIndex = 19
        Me.Label登録数.Text = "登録済"
        Me.Label登録数.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button前頁
        '
        Me.Button前頁.BackColor = System.Drawing.SystemColors.Control
        Me.Button前頁.Image = CType(resources.GetObject("Button前頁.Image"), System.Drawing.Image)
        Me.Button前頁.Location = New System.Drawing.Point(92, 249)
        Me.Button前頁.Name = "Button前頁"
        Me.Button前頁.Size = New System.Drawing.Size(30, 30)
        Me.Button前頁.TabIndex = 20
        Me.Button前頁.Tag = "1"
        Me.ToolTip1.SetToolTip(Me.Button前頁, "前頁")
        Me.Button前頁.UseVisualStyleBackColor = False
        '
        'Button次頁
        '
        Me.Button次頁.BackColor = System.Drawing.SystemColors.Control
        Me.Button次頁.Image = CType(resources.GetObject("Button次頁.Image"), System.Drawing.Image)
        Me.Button次頁.Location = New System.Drawing.Point(124, 249)
        Me.Button次頁.Name = "Button次頁"
        Me.Button次頁.Size = New System.Drawing.Size(30, 30)
        Me.Button次頁.TabIndex = 21
        Me.Button次頁.Tag = "2"
        Me.ToolTip1.SetToolTip(Me.Button次頁, "次頁")
        Me.Button次頁.UseVisualStyleBackColor = False
        '
        'Button選択
        '
        Me.Button選択.Location = New System.Drawing.Point(209, 233)
        Me.Button選択.Name = "Button選択"
        Me.Button選択.Size = New System.Drawing.Size(60, 46)
        Me.Button選択.TabIndex = 0
        Me.Button選択.Text = "選 択"
        Me.ToolTip1.SetToolTip(Me.Button選択, "内容を概要に貼り付ける")
        Me.Button選択.UseVisualStyleBackColor = True
        '
        'Button登録
        '
        Me.Button登録.Location = New System.Drawing.Point(268, 233)
        Me.Button登録.Name = "Button登録"
        Me.Button登録.Size = New System.Drawing.Size(70, 22)
        Me.Button登録.TabIndex = 23
        Me.Button登録.Text = "登 録"
        Me.ToolTip1.SetToolTip(Me.Button登録, "表示内容で設計者の追加登録")
        Me.Button登録.UseVisualStyleBackColor = True
        '
        'Button削除
        '
        Me.Button削除.Location = New System.Drawing.Point(268, 257)
        Me.Button削除.Name = "Button削除"
        Me.Button削除.Size = New System.Drawing.Size(70, 22)
        Me.Button削除.TabIndex = 24
        Me.Button削除.Text = "削除"
        Me.ToolTip1.SetToolTip(Me.Button削除, "表示内容を設計者登録から削除")
        Me.Button削除.UseVisualStyleBackColor = True
        '
        'Buttonキャンセル
        '
        Me.Buttonキャンセル.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Buttonキャンセル.Location = New System.Drawing.Point(337, 233)
        Me.Buttonキャンセル.Name = "Buttonキャンセル"
        Me.Buttonキャンセル.Size = New System.Drawing.Size(70, 22)
        Me.Buttonキャンセル.TabIndex = 25
        Me.Buttonキャンセル.Text = "キャンセル"
        Me.Buttonキャンセル.UseVisualStyleBackColor = True
        '
        'sekeisya
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(419, 291)
        Me.Controls.Add(Me.Buttonキャンセル)
        Me.Controls.Add(Me.Button削除)
        Me.Controls.Add(Me.Button登録)
        Me.Controls.Add(Me.Button選択)
        Me.Controls.Add(Me.Button次頁)
        Me.Controls.Add(Me.Button前頁)
        Me.Controls.Add(Me.Label登録数)
        Me.Controls.Add(Me.Label登録済)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Text電話番号)
        Me.Controls.Add(Me.Text氏名)
        Me.Controls.Add(Me.Text資格)
        Me.Controls.Add(Me.Text事務所名２)
        Me.Controls.Add(Me.Text事務所名１)
        Me.Controls.Add(Me.Text事務所登録)
        Me.Controls.Add(Me.Text住所２)
        Me.Controls.Add(Me.Text住所１)
        Me.Controls.Add(Me.Text郵便番号)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "sekeisya"
        Me.ShowInTaskbar = False
        Me.Text = "　設計者"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Text郵便番号 As System.Windows.Forms.TextBox
    Friend WithEvents Text住所１ As System.Windows.Forms.TextBox
    Friend WithEvents Text住所２ As System.Windows.Forms.TextBox
    Friend WithEvents Text事務所登録 As System.Windows.Forms.TextBox
    Friend WithEvents Text事務所名１ As System.Windows.Forms.TextBox
    Friend WithEvents Text事務所名２ As System.Windows.Forms.TextBox
    Friend WithEvents Text資格 As System.Windows.Forms.TextBox
    Friend WithEvents Text氏名 As System.Windows.Forms.TextBox
    Friend WithEvents Text電話番号 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label登録済 As System.Windows.Forms.Label
    Friend WithEvents Label登録数 As System.Windows.Forms.Label
    Friend WithEvents Button前頁 As System.Windows.Forms.Button
    Friend WithEvents Button次頁 As System.Windows.Forms.Button
    Friend WithEvents Button選択 As System.Windows.Forms.Button
    Friend WithEvents Button登録 As System.Windows.Forms.Button
    Friend WithEvents Button削除 As System.Windows.Forms.Button
    Friend WithEvents Buttonキャンセル As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
