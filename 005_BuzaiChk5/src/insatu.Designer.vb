Option Strict On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private INSATUNO As Integer  '従来処理回数
    Private INSATUKURUKAESI As Integer    'デフルトに戻す制御
    Private PrWidth, PrHeight As Integer

    Private W As String = ""

    Private InjiLeft As Single
    Private InjiWW1 As Single
    Private InjiWW2 As Single
    Private InjiWW3 As Single
    Private InjiWW4 As Single
    Private InjiWW5 As Single

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if disposing components throws.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(insatu))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Check部材表 = New System.Windows.Forms.CheckBox()
        Me.Check設計概要 = New System.Windows.Forms.CheckBox()
        Me.Check表紙 = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Radio明朝 = New System.Windows.Forms.RadioButton()
        Me.Radioゴシック = New System.Windows.Forms.RadioButton()
        Me.Group日付印刷 = New System.Windows.Forms.GroupBox()
        Me.Radio日付 = New System.Windows.Forms.RadioButton()
        Me.Radio日時 = New System.Windows.Forms.RadioButton()
        Me.Check日付印刷 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Combo給紙 = New System.Windows.Forms.ComboBox()
        Me.Comboプリンター = New System.Windows.Forms.ComboBox()
        Me.用紙選択List = New System.Windows.Forms.ListBox()
        Me.給紙SUBList = New System.Windows.Forms.ListBox()
        Me.プリンター列挙List = New System.Windows.Forms.ListBox()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.Buttonプレビュー = New System.Windows.Forms.Button()
        Me.Buttonキャンセル = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Group日付印刷.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Check部材表)
        Me.GroupBox1.Controls.Add(Me.Check設計概要)
        Me.GroupBox1.Controls.Add(Me.Check表紙)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(11, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(195, 93)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "印刷内容"
        '
        'Check部材表
        '
        Me.Check部材表.BackColor = System.Drawing.Color.White
        Me.Check部材表.Location = New System.Drawing.Point(27, 62)
        Me.Check部材表.Name = "Check部材表"
        Me.Check部材表.Size = New System.Drawing.Size(134, 16)
        Me.Check部材表.TabIndex = 2
        Me.Check部材表.Text = "基礎・木材　部材表"
        Me.Check部材表.UseVisualStyleBackColor = False
        '
        'Check設計概要
        '
        Me.Check設計概要.BackColor = System.Drawing.Color.White
        Me.Check設計概要.Location = New System.Drawing.Point(27, 40)
        Me.Check設計概要.Name = "Check設計概要"
        Me.Check設計概要.Size = New System.Drawing.Size(134, 16)
        Me.Check設計概要.TabIndex = 1
        Me.Check設計概要.Text = "設計概要"
        Me.Check設計概要.UseVisualStyleBackColor = False
        '
        'Check表紙
        '
        Me.Check表紙.BackColor = System.Drawing.Color.White
        Me.Check表紙.Location = New System.Drawing.Point(27, 18)
        Me.Check表紙.Name = "Check表紙"
        Me.Check表紙.Size = New System.Drawing.Size(134, 16)
        Me.Check表紙.TabIndex = 0
        Me.Check表紙.Text = "表　紙"
        Me.Check表紙.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.Group日付印刷)
        Me.GroupBox2.Controls.Add(Me.Check日付印刷)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Combo給紙)
        Me.GroupBox2.Controls.Add(Me.Comboプリンター)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(11, 109)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(333, 156)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "プリンター設定"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Radio明朝)
        Me.GroupBox3.Controls.Add(Me.Radioゴシック)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(27, 107)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(283, 40)
        Me.GroupBox3.TabIndex = 51
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "印刷フォント"
        '
        'Radio明朝
        '
        Me.Radio明朝.AutoSize = True
        Me.Radio明朝.Location = New System.Drawing.Point(152, 15)
        Me.Radio明朝.Name = "Radio明朝"
        Me.Radio明朝.Size = New System.Drawing.Size(71, 16)
        Me.Radio明朝.TabIndex = 1
        Me.Radio明朝.TabStop = True
        Me.Radio明朝.Tag = "1"
        Me.Radio明朝.Text = "ＭＳ 明朝"
        Me.Radio明朝.UseVisualStyleBackColor = True
        '
        'Radioゴシック
        '
        Me.Radioゴシック.AutoSize = True
        Me.Radioゴシック.Location = New System.Drawing.Point(49, 15)
        Me.Radioゴシック.Name = "Radioゴシック"
        Me.Radioゴシック.Size = New System.Drawing.Size(81, 16)
        Me.Radioゴシック.TabIndex = 0
        Me.Radioゴシック.TabStop = True
        Me.Radioゴシック.Tag = "0"
        Me.Radioゴシック.Text = "ＭＳ ゴシック"
        Me.Radioゴシック.UseVisualStyleBackColor = True
        '
        'Group日付印刷
        '
        Me.Group日付印刷.Controls.Add(Me.Radio日付)
        Me.Group日付印刷.Controls.Add(Me.Radio日時)
        Me.Group日付印刷.ForeColor = System.Drawing.Color.Black
        Me.Group日付印刷.Location = New System.Drawing.Point(109, 61)
        Me.Group日付印刷.Name = "Group日付印刷"
        Me.Group日付印刷.Size = New System.Drawing.Size(201, 40)
        Me.Group日付印刷.TabIndex = 50
        Me.Group日付印刷.TabStop = False
        '
        'Radio日付
        '
        Me.Radio日付.AutoSize = True
        Me.Radio日付.Location = New System.Drawing.Point(122, 15)
        Me.Radio日付.Name = "Radio日付"
        Me.Radio日付.Size = New System.Drawing.Size(47, 16)
        Me.Radio日付.TabIndex = 1
        Me.Radio日付.TabStop = True
        Me.Radio日付.Tag = "1"
        Me.Radio日付.Text = "日付"
        Me.Radio日付.UseVisualStyleBackColor = True
        '
        'Radio日時
        '
        Me.Radio日時.AutoSize = True
        Me.Radio日時.Location = New System.Drawing.Point(15, 15)
        Me.Radio日時.Name = "Radio日時"
        Me.Radio日時.Size = New System.Drawing.Size(77, 16)
        Me.Radio日時.TabIndex = 0
        Me.Radio日時.TabStop = True
        Me.Radio日時.Tag = "0"
        Me.Radio日時.Text = "日付・時間"
        Me.Radio日時.UseVisualStyleBackColor = True
        '
        'Check日付印刷
        '
        Me.Check日付印刷.AutoSize = True
        Me.Check日付印刷.Location = New System.Drawing.Point(27, 76)
        Me.Check日付印刷.Name = "Check日付印刷"
        Me.Check日付印刷.Size = New System.Drawing.Size(72, 16)
        Me.Check日付印刷.TabIndex = 49
        Me.Check日付印刷.Text = "日付印刷"
        Me.Check日付印刷.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Location = New System.Drawing.Point(181, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "給紙"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Location = New System.Drawing.Point(25, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 12)
        Me.Label9.TabIndex = 47
        Me.Label9.Text = "プリンター"
        '
        'Combo給紙
        '
        Me.Combo給紙.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo給紙.FormattingEnabled = True
        Me.Combo給紙.Location = New System.Drawing.Point(179, 35)
        Me.Combo給紙.Name = "Combo給紙"
        Me.Combo給紙.Size = New System.Drawing.Size(131, 20)
        Me.Combo給紙.TabIndex = 3
        '
        'Comboプリンター
        '
        Me.Comboプリンター.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comboプリンター.FormattingEnabled = True
        Me.Comboプリンター.Location = New System.Drawing.Point(27, 35)
        Me.Comboプリンター.Name = "Comboプリンター"
        Me.Comboプリンター.Size = New System.Drawing.Size(148, 20)
        Me.Comboプリンター.Sorted = True
        Me.Comboプリンター.TabIndex = 2
        '
        '用紙選択List
        '
        Me.用紙選択List.FormattingEnabled = True
        Me.用紙選択List.ItemHeight = 12
        Me.用紙選択List.Location = New System.Drawing.Point(123, 327)
        Me.用紙選択List.Name = "用紙選択List"
        Me.用紙選択List.Size = New System.Drawing.Size(166, 16)
        Me.用紙選択List.TabIndex = 13
        '
        '給紙SUBList
        '
        Me.給紙SUBList.FormattingEnabled = True
        Me.給紙SUBList.ItemHeight = 12
        Me.給紙SUBList.Location = New System.Drawing.Point(12, 305)
        Me.給紙SUBList.Name = "給紙SUBList"
        Me.給紙SUBList.Size = New System.Drawing.Size(105, 16)
        Me.給紙SUBList.TabIndex = 12
        '
        'プリンター列挙List
        '
        Me.プリンター列挙List.FormattingEnabled = True
        Me.プリンター列挙List.ItemHeight = 12
        Me.プリンター列挙List.Location = New System.Drawing.Point(11, 327)
        Me.プリンター列挙List.Name = "プリンター列挙List"
        Me.プリンター列挙List.Size = New System.Drawing.Size(105, 16)
        Me.プリンター列挙List.TabIndex = 11
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'Buttonプレビュー
        '
        Me.Buttonプレビュー.Location = New System.Drawing.Point(225, 20)
        Me.Buttonプレビュー.Name = "Buttonプレビュー"
        Me.Buttonプレビュー.Size = New System.Drawing.Size(121, 50)
        Me.Buttonプレビュー.TabIndex = 14
        Me.Buttonプレビュー.Text = "プレビュー＆印刷"
        Me.Buttonプレビュー.UseVisualStyleBackColor = True
        '
        'Buttonキャンセル
        '
        Me.Buttonキャンセル.Location = New System.Drawing.Point(223, 73)
        Me.Buttonキャンセル.Name = "Buttonキャンセル"
        Me.Buttonキャンセル.Size = New System.Drawing.Size(121, 30)
        Me.Buttonキャンセル.TabIndex = 15
        Me.Buttonキャンセル.Text = "戻　　る"
        Me.Buttonキャンセル.UseVisualStyleBackColor = True
        '
        'insatu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(356, 283)
        Me.Controls.Add(Me.Buttonキャンセル)
        Me.Controls.Add(Me.Buttonプレビュー)
        Me.Controls.Add(Me.用紙選択List)
        Me.Controls.Add(Me.給紙SUBList)
        Me.Controls.Add(Me.プリンター列挙List)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "insatu"
        Me.Text = "印刷"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Group日付印刷.ResumeLayout(False)
        Me.Group日付印刷.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' These three lists sit at y 305 and 327, below the 283-pixel client area, so they are out of
    ''' sight at the designed size.
    ''' </summary>
    Friend WithEvents 用紙選択List As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Buttonプレビュー As System.Windows.Forms.Button
    Friend WithEvents Buttonキャンセル As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox

End Class
