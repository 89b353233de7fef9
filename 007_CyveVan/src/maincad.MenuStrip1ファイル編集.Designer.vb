Partial Class maincad
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.Group内壁重量3.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.Group外壁重量3.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.Group屋根重量3.SuspendLayout()
        Me.GroupBox72.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        Me.GroupBox29.SuspendLayout()
        Me.Groupバルコニー重量2.SuspendLayout()
        Me.Group床重量2.SuspendLayout()
        Me.GroupBox30.SuspendLayout()
        Me.Group内壁重量2.SuspendLayout()
        Me.GroupBox31.SuspendLayout()
        Me.Group外壁重量2.SuspendLayout()
        Me.GroupBox32.SuspendLayout()
        Me.Group屋根重量2.SuspendLayout()
        Me.GroupBox71.SuspendLayout()
        Me.GroupBox53.SuspendLayout()
        Me.GroupBox56.SuspendLayout()
        Me.GroupBox57.SuspendLayout()
        Me.GroupBox58.SuspendLayout()
        Me.Groupバルコニー重量1.SuspendLayout()
        Me.Group床重量1.SuspendLayout()
        Me.GroupBox59.SuspendLayout()
        Me.Group内壁重量1.SuspendLayout()
        Me.GroupBox60.SuspendLayout()
        Me.Group外壁重量1.SuspendLayout()
        Me.GroupBox61.SuspendLayout()
        Me.Group屋根重量1.SuspendLayout()
        Me.GroupBox70.SuspendLayout()
        Me.GroupBox62.SuspendLayout()
        Me.GroupBox63.SuspendLayout()
        Me.GroupBox64.SuspendLayout()
        Me.GroupBox65.SuspendLayout()
        Me.Panel壁仕様複写.SuspendLayout()
        Me.GroupBox52.SuspendLayout()
        Me.Group原点.SuspendLayout()
        Me.Panel属性移動.SuspendLayout()
        Me.Panel進捗.SuspendLayout()
        Me.Group特壁倍率.SuspendLayout()
        Me.Group特筋かい.SuspendLayout()
        Me.Panel計測.SuspendLayout()
        Me.Group壁種類.SuspendLayout()
        Me.Panel計算内容変更.SuspendLayout()
        CType(Me.ritumen_bord, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sub_bord, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel印刷.SuspendLayout()
        CType(Me.Numeric部数, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox103.SuspendLayout()
        Me.GroupBox69.SuspendLayout()
        Me.Group壁仕様.SuspendLayout()
        Me.Group小屋太陽Ｐ.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel4})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 728)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(909, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        Me.StatusStrip1.Visible = False
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel1.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(624, 17)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.AutoSize = False
        Me.ToolStripStatusLabel2.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel2.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(90, 17)
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.AutoSize = False
        Me.ToolStripStatusLabel3.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel3.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(90, 17)
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.AutoSize = False
        Me.ToolStripStatusLabel4.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel4.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(90, 17)
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.White
        Me.MenuStrip1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルToolStripMenuItem, Me.読込履歴ToolStripMenuItem, Me.編集ToolStripMenuItem, Me.通り芯編集ToolStripMenuItem, Me.表示ToolStripMenuItem, Me.印刷ToolStripMenuItem, Me.ツールToolStripMenuItem, Me.環境設定ToolStripMenuItem, Me.ヘルプToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(990, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルToolStripMenuItem
        '
        Me.ファイルToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.新規作成ToolStripMenuItem, Me.ToolStripSeparator7, Me.開くToolStripMenuItem, Me.AUTO開くToolStripMenuItem, Me.ToolStripSeparator45, Me.フォルダ変更ToolStripMenuItem, Me.フォルダクリップToolStripMenuItem, Me.ToolStripSeparator6, Me.上書き保存ToolStripMenuItem, Me.名前を付けて保存ToolStripMenuItem, Me.壁２ToolStripMenuItem, Me.ToolStripSeparator8, Me.バックＤＡＴＡ読込ToolStripMenuItem, Me.読込バックデータ保存ToolStripMenuItem, Me.読込バックデータ破棄ToolStripMenuItem, Me.ToolStripSeparator9, Me.環境設定削除ToolStripMenuItem, Me.建物重量環境設定削除ToolStripMenuItem, Me.詳細建物重量デフォルト値読込ToolStripMenuItem, Me.回避措置ToolStripMenuItem, Me.ToolStripSeparator35, Me.テキスト全選択ToolStripMenuItem, Me.ToolStripSeparator41, Me.ＤＸＦ出力ToolStripMenuItem, Me.倒壊解析用ToolStripMenuItem, Me.ToolStripSeparator10, Me.接合金物再計算ToolStripMenuItem, Me.壁重複整理ToolStripMenuItem, Me.部屋整理ToolStripMenuItem, Me.ToolStripSeparator44, Me.フォルダ確認ToolStripMenuItem, Me.ToolStripSeparator11, Me.終了ToolStripMenuItem})
        Me.ファイルToolStripMenuItem.Name = "ファイルToolStripMenuItem"
        Me.ファイルToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.ファイルToolStripMenuItem.Text = "ファイル"
        '
        '新規作成ToolStripMenuItem
        '
        Me.新規作成ToolStripMenuItem.Name = "新規作成ToolStripMenuItem"
        Me.新規作成ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.新規作成ToolStripMenuItem.Text = "新規作成"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(331, 6)
        '
        '開くToolStripMenuItem
        '
        Me.開くToolStripMenuItem.Name = "開くToolStripMenuItem"
        Me.開くToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.開くToolStripMenuItem.Text = "開　く"
        '
        'AUTO開くToolStripMenuItem
        '
        Me.AUTO開くToolStripMenuItem.Name = "AUTO開くToolStripMenuItem"
        Me.AUTO開くToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.AUTO開くToolStripMenuItem.Text = "自動保存ＤＡＴＡ開く"
        Me.AUTO開くToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator45
        '
        Me.ToolStripSeparator45.Name = "ToolStripSeparator45"
        Me.ToolStripSeparator45.Size = New System.Drawing.Size(331, 6)
        '
        'フォルダ変更ToolStripMenuItem
        '
        Me.フォルダ変更ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.デフォルトフォルダToolStripMenuItem, Me.退避フォルダToolStripMenuItem})
        Me.フォルダ変更ToolStripMenuItem.Name = "フォルダ変更ToolStripMenuItem"
        Me.フォルダ変更ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.フォルダ変更ToolStripMenuItem.Text = "DATAフォルダから開く"
        '
        'デフォルトフォルダToolStripMenuItem
        '
        Me.デフォルトフォルダToolStripMenuItem.Name = "デフォルトフォルダToolStripMenuItem"
        Me.デフォルトフォルダToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.デフォルトフォルダToolStripMenuItem.Text = "デフォルトフォルダから開く"
        '
        '退避フォルダToolStripMenuItem
        '
        Me.退避フォルダToolStripMenuItem.Name = "退避フォルダToolStripMenuItem"
        Me.退避フォルダToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.退避フォルダToolStripMenuItem.Text = "退避フォルダから開く"
        '
        'フォルダクリップToolStripMenuItem
        '
        Me.フォルダクリップToolStripMenuItem.Name = "フォルダクリップToolStripMenuItem"
        Me.フォルダクリップToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.フォルダクリップToolStripMenuItem.Text = "DATAフォルダをクリップボードへ"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(331, 6)
        '
        '上書き保存ToolStripMenuItem
        '
        Me.上書き保存ToolStripMenuItem.Name = "上書き保存ToolStripMenuItem"
        Me.上書き保存ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.上書き保存ToolStripMenuItem.Text = "上書き保存"
        '
        '名前を付けて保存ToolStripMenuItem
        '
        Me.名前を付けて保存ToolStripMenuItem.Name = "名前を付けて保存ToolStripMenuItem"
        Me.名前を付けて保存ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.名前を付けて保存ToolStripMenuItem.Text = "名前を付けて保存"
        '
        '壁２ToolStripMenuItem
        '
        Me.壁２ToolStripMenuItem.Name = "壁２ToolStripMenuItem"
        Me.壁２ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.壁２ToolStripMenuItem.Text = "壁CheckⅡ用保存"
        Me.壁２ToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(331, 6)
        '
        'バックＤＡＴＡ読込ToolStripMenuItem
        '
        Me.バックＤＡＴＡ読込ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.新規ＤＸＦ読込ToolStripMenuItem, Me.保存ＤＡＴＡ読込ToolStripMenuItem})
        Me.バックＤＡＴＡ読込ToolStripMenuItem.Name = "バックＤＡＴＡ読込ToolStripMenuItem"
        Me.バックＤＡＴＡ読込ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.バックＤＡＴＡ読込ToolStripMenuItem.Text = "バックデータ読込"
        '
        '新規ＤＸＦ読込ToolStripMenuItem
        '
        Me.新規ＤＸＦ読込ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.原点中央ToolStripMenuItem, Me.原点左上ToolStripMenuItem, Me.原点右上ToolStripMenuItem, Me.原点左下ToolStripMenuItem, Me.原点右下ToolStripMenuItem})
        Me.新規ＤＸＦ読込ToolStripMenuItem.Name = "新規ＤＸＦ読込ToolStripMenuItem"
        Me.新規ＤＸＦ読込ToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.新規ＤＸＦ読込ToolStripMenuItem.Text = "新規ＤＸＦ読込"
        '
        '原点中央ToolStripMenuItem
        '
        Me.原点中央ToolStripMenuItem.Name = "原点中央ToolStripMenuItem"
        Me.原点中央ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.原点中央ToolStripMenuItem.Tag = "4"
        Me.原点中央ToolStripMenuItem.Text = "原点中央"
        '
        '原点左上ToolStripMenuItem
        '
        Me.原点左上ToolStripMenuItem.Name = "原点左上ToolStripMenuItem"
        Me.原点左上ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.原点左上ToolStripMenuItem.Tag = "0"
        Me.原点左上ToolStripMenuItem.Text = "原点左上"
        '
        '原点右上ToolStripMenuItem
        '
        Me.原点右上ToolStripMenuItem.Name = "原点右上ToolStripMenuItem"
        Me.原点右上ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.原点右上ToolStripMenuItem.Tag = "1"
        Me.原点右上ToolStripMenuItem.Text = "原点右上"
        '
        '原点左下ToolStripMenuItem
        '
        Me.原点左下ToolStripMenuItem.Name = "原点左下ToolStripMenuItem"
        Me.原点左下ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.原点左下ToolStripMenuItem.Tag = "2"
        Me.原点左下ToolStripMenuItem.Text = "原点左下"
        '
        '原点右下ToolStripMenuItem
        '
        Me.原点右下ToolStripMenuItem.Name = "原点右下ToolStripMenuItem"
        Me.原点右下ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.原点右下ToolStripMenuItem.Tag = "3"
        Me.原点右下ToolStripMenuItem.Text = "原点右下"
        '
        '保存ＤＡＴＡ読込ToolStripMenuItem
        '
        Me.保存ＤＡＴＡ読込ToolStripMenuItem.Name = "保存ＤＡＴＡ読込ToolStripMenuItem"
        Me.保存ＤＡＴＡ読込ToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.保存ＤＡＴＡ読込ToolStripMenuItem.Text = "保存ＤＡＴＡ読込"
        '
        '読込バックデータ保存ToolStripMenuItem
        '
        Me.読込バックデータ保存ToolStripMenuItem.Name = "読込バックデータ保存ToolStripMenuItem"
        Me.読込バックデータ保存ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.読込バックデータ保存ToolStripMenuItem.Text = "読込バックデータ保存"
        '
        '読込バックデータ破棄ToolStripMenuItem
        '
        Me.読込バックデータ破棄ToolStripMenuItem.Name = "読込バックデータ破棄ToolStripMenuItem"
        Me.読込バックデータ破棄ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.読込バックデータ破棄ToolStripMenuItem.Text = "読込バックデータ破棄"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(331, 6)
        '
        '環境設定削除ToolStripMenuItem
        '
        Me.環境設定削除ToolStripMenuItem.Name = "環境設定削除ToolStripMenuItem"
        Me.環境設定削除ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.環境設定削除ToolStripMenuItem.Text = "環境設定削除"
        '
        '建物重量環境設定削除ToolStripMenuItem
        '
        Me.建物重量環境設定削除ToolStripMenuItem.Name = "建物重量環境設定削除ToolStripMenuItem"
        Me.建物重量環境設定削除ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.建物重量環境設定削除ToolStripMenuItem.Text = "建物重量環境設定削除"
        '
        '詳細建物重量デフォルト値読込ToolStripMenuItem
        '
        Me.詳細建物重量デフォルト値読込ToolStripMenuItem.Name = "詳細建物重量デフォルト値読込ToolStripMenuItem"
        Me.詳細建物重量デフォルト値読込ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.詳細建物重量デフォルト値読込ToolStripMenuItem.Text = "建物重量デフォルト値読込"
        '
        '回避措置ToolStripMenuItem
        '
        Me.回避措置ToolStripMenuItem.Name = "回避措置ToolStripMenuItem"
        Me.回避措置ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.回避措置ToolStripMenuItem.Text = "異常終了後の回避措置"
        '
        'ToolStripSeparator35
        '
        Me.ToolStripSeparator35.Name = "ToolStripSeparator35"
        Me.ToolStripSeparator35.Size = New System.Drawing.Size(331, 6)
        '
        'テキスト全選択ToolStripMenuItem
        '
        Me.テキスト全選択ToolStripMenuItem.Name = "テキスト全選択ToolStripMenuItem"
        Me.テキスト全選択ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.テキスト全選択ToolStripMenuItem.Text = "入力枠の文字をマウスクリックで選択状態にする"
        '
        'ToolStripSeparator41
        '
        Me.ToolStripSeparator41.Name = "ToolStripSeparator41"
        Me.ToolStripSeparator41.Size = New System.Drawing.Size(331, 6)
        '
        'ＤＸＦ出力ToolStripMenuItem
        '
        Me.ＤＸＦ出力ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ＤＸＦ出力当階ToolStripMenuItem, Me.ＤＸＦ出力全階ToolStripMenuItem})
        Me.ＤＸＦ出力ToolStripMenuItem.Name = "ＤＸＦ出力ToolStripMenuItem"
        Me.ＤＸＦ出力ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.ＤＸＦ出力ToolStripMenuItem.Text = "平面図・壁量計算　ＤＸＦ出力"
        '
        'ＤＸＦ出力当階ToolStripMenuItem
        '
        Me.ＤＸＦ出力当階ToolStripMenuItem.Name = "ＤＸＦ出力当階ToolStripMenuItem"
        Me.ＤＸＦ出力当階ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.ＤＸＦ出力当階ToolStripMenuItem.Text = "表示階"
        '
        'ＤＸＦ出力全階ToolStripMenuItem
        '
        Me.ＤＸＦ出力全階ToolStripMenuItem.Name = "ＤＸＦ出力全階ToolStripMenuItem"
        Me.ＤＸＦ出力全階ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.ＤＸＦ出力全階ToolStripMenuItem.Text = "全階"
        '
        '倒壊解析用ToolStripMenuItem
        '
        Me.倒壊解析用ToolStripMenuItem.Name = "倒壊解析用ToolStripMenuItem"
        Me.倒壊解析用ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.倒壊解析用ToolStripMenuItem.Text = "倒壊解析用データ出力"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(331, 6)
        '
        '接合金物再計算ToolStripMenuItem
        '
        Me.接合金物再計算ToolStripMenuItem.Name = "接合金物再計算ToolStripMenuItem"
        Me.接合金物再計算ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.接合金物再計算ToolStripMenuItem.Text = "接合金物再計算"
        '
        '壁重複整理ToolStripMenuItem
        '
        Me.壁重複整理ToolStripMenuItem.Name = "壁重複整理ToolStripMenuItem"
        Me.壁重複整理ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.壁重複整理ToolStripMenuItem.Text = "壁重複整理"
        '
        '部屋整理ToolStripMenuItem
        '
        Me.部屋整理ToolStripMenuItem.Name = "部屋整理ToolStripMenuItem"
        Me.部屋整理ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.部屋整理ToolStripMenuItem.Text = "四角床・三角床重複等整理"
        '
        'ToolStripSeparator44
        '
        Me.ToolStripSeparator44.Name = "ToolStripSeparator44"
        Me.ToolStripSeparator44.Size = New System.Drawing.Size(331, 6)
        '
        'フォルダ確認ToolStripMenuItem
        '
        Me.フォルダ確認ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.フォルダ確認１ToolStripMenuItem, Me.フォルダ確認２ToolStripMenuItem})
        Me.フォルダ確認ToolStripMenuItem.Name = "フォルダ確認ToolStripMenuItem"
        Me.フォルダ確認ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.フォルダ確認ToolStripMenuItem.Text = "壁Check5フォルダ内確認"
        '
        'フォルダ確認１ToolStripMenuItem
        '
        Me.フォルダ確認１ToolStripMenuItem.Name = "フォルダ確認１ToolStripMenuItem"
        Me.フォルダ確認１ToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.フォルダ確認１ToolStripMenuItem.Tag = "1"
        Me.フォルダ確認１ToolStripMenuItem.Text = "本体フォルダ"
        '
        'フォルダ確認２ToolStripMenuItem
        '
        Me.フォルダ確認２ToolStripMenuItem.Name = "フォルダ確認２ToolStripMenuItem"
        Me.フォルダ確認２ToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.フォルダ確認２ToolStripMenuItem.Tag = "2"
        Me.フォルダ確認２ToolStripMenuItem.Text = "デフォルトDATAフォルダ"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(331, 6)
        '
        '終了ToolStripMenuItem
        '
        Me.終了ToolStripMenuItem.Name = "終了ToolStripMenuItem"
        Me.終了ToolStripMenuItem.Size = New System.Drawing.Size(334, 22)
        Me.終了ToolStripMenuItem.Text = "終　了"
        '
        '読込履歴ToolStripMenuItem
        '
        Me.読込履歴ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.読込履歴01ToolStripMenuItem, Me.読込履歴02ToolStripMenuItem, Me.読込履歴03ToolStripMenuItem, Me.読込履歴04ToolStripMenuItem, Me.読込履歴05ToolStripMenuItem, Me.読込履歴06ToolStripMenuItem, Me.読込履歴07ToolStripMenuItem, Me.読込履歴08ToolStripMenuItem, Me.読込履歴09ToolStripMenuItem, Me.読込履歴10ToolStripMenuItem, Me.読込履歴11ToolStripMenuItem, Me.読込履歴12ToolStripMenuItem, Me.読込履歴13ToolStripMenuItem, Me.読込履歴14ToolStripMenuItem, Me.読込履歴15ToolStripMenuItem, Me.読込履歴16ToolStripMenuItem, Me.読込履歴17ToolStripMenuItem, Me.読込履歴18ToolStripMenuItem, Me.読込履歴19ToolStripMenuItem, Me.読込履歴20ToolStripMenuItem, Me.読込履歴クリアToolStripMenuItem})
        Me.読込履歴ToolStripMenuItem.Name = "読込履歴ToolStripMenuItem"
        Me.読込履歴ToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.読込履歴ToolStripMenuItem.Text = "読込履歴"
        '
        '読込履歴01ToolStripMenuItem
        '
        Me.読込履歴01ToolStripMenuItem.Name = "読込履歴01ToolStripMenuItem"
        Me.読込履歴01ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴01ToolStripMenuItem.Tag = "1"
        Me.読込履歴01ToolStripMenuItem.Text = "読込履歴01"
        Me.読込履歴01ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴01ToolStripMenuItem.Visible = False
        '
        '読込履歴02ToolStripMenuItem
        '
        Me.読込履歴02ToolStripMenuItem.Name = "読込履歴02ToolStripMenuItem"
        Me.読込履歴02ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴02ToolStripMenuItem.Tag = "2"
        Me.読込履歴02ToolStripMenuItem.Text = "読込履歴02"
        Me.読込履歴02ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴02ToolStripMenuItem.Visible = False
        '
        '読込履歴03ToolStripMenuItem
        '
        Me.読込履歴03ToolStripMenuItem.Name = "読込履歴03ToolStripMenuItem"
        Me.読込履歴03ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴03ToolStripMenuItem.Tag = "3"
        Me.読込履歴03ToolStripMenuItem.Text = "読込履歴03"
        Me.読込履歴03ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴03ToolStripMenuItem.Visible = False
        '
        '読込履歴04ToolStripMenuItem
        '
        Me.読込履歴04ToolStripMenuItem.Name = "読込履歴04ToolStripMenuItem"
        Me.読込履歴04ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴04ToolStripMenuItem.Tag = "4"
        Me.読込履歴04ToolStripMenuItem.Text = "読込履歴04"
        Me.読込履歴04ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴04ToolStripMenuItem.Visible = False
        '
        '読込履歴05ToolStripMenuItem
        '
        Me.読込履歴05ToolStripMenuItem.Name = "読込履歴05ToolStripMenuItem"
        Me.読込履歴05ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴05ToolStripMenuItem.Tag = "5"
        Me.読込履歴05ToolStripMenuItem.Text = "読込履歴05"
        Me.読込履歴05ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴05ToolStripMenuItem.Visible = False
        '
        '読込履歴06ToolStripMenuItem
        '
        Me.読込履歴06ToolStripMenuItem.Name = "読込履歴06ToolStripMenuItem"
        Me.読込履歴06ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴06ToolStripMenuItem.Tag = "6"
        Me.読込履歴06ToolStripMenuItem.Text = "読込履歴06"
        Me.読込履歴06ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴06ToolStripMenuItem.Visible = False
        '
        '読込履歴07ToolStripMenuItem
        '
        Me.読込履歴07ToolStripMenuItem.Name = "読込履歴07ToolStripMenuItem"
        Me.読込履歴07ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴07ToolStripMenuItem.Tag = "7"
        Me.読込履歴07ToolStripMenuItem.Text = "読込履歴07"
        Me.読込履歴07ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴07ToolStripMenuItem.Visible = False
        '
        '読込履歴08ToolStripMenuItem
        '
        Me.読込履歴08ToolStripMenuItem.Name = "読込履歴08ToolStripMenuItem"
        Me.読込履歴08ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴08ToolStripMenuItem.Tag = "8"
        Me.読込履歴08ToolStripMenuItem.Text = "読込履歴08"
        Me.読込履歴08ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴08ToolStripMenuItem.Visible = False
        '
        '読込履歴09ToolStripMenuItem
        '
        Me.読込履歴09ToolStripMenuItem.Name = "読込履歴09ToolStripMenuItem"
        Me.読込履歴09ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴09ToolStripMenuItem.Tag = "9"
        Me.読込履歴09ToolStripMenuItem.Text = "読込履歴09"
        Me.読込履歴09ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴09ToolStripMenuItem.Visible = False
        '
        '読込履歴10ToolStripMenuItem
        '
        Me.読込履歴10ToolStripMenuItem.Name = "読込履歴10ToolStripMenuItem"
        Me.読込履歴10ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴10ToolStripMenuItem.Tag = "10"
        Me.読込履歴10ToolStripMenuItem.Text = "読込履歴10"
        Me.読込履歴10ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴10ToolStripMenuItem.Visible = False
        '
        '読込履歴11ToolStripMenuItem
        '
        Me.読込履歴11ToolStripMenuItem.Name = "読込履歴11ToolStripMenuItem"
        Me.読込履歴11ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴11ToolStripMenuItem.Tag = "11"
        Me.読込履歴11ToolStripMenuItem.Text = "読込履歴11"
        Me.読込履歴11ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴11ToolStripMenuItem.Visible = False
        '
        '読込履歴12ToolStripMenuItem
        '
        Me.読込履歴12ToolStripMenuItem.Name = "読込履歴12ToolStripMenuItem"
        Me.読込履歴12ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴12ToolStripMenuItem.Tag = "12"
        Me.読込履歴12ToolStripMenuItem.Text = "読込履歴12"
        Me.読込履歴12ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴12ToolStripMenuItem.Visible = False
        '
        '読込履歴13ToolStripMenuItem
        '
        Me.読込履歴13ToolStripMenuItem.Name = "読込履歴13ToolStripMenuItem"
        Me.読込履歴13ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴13ToolStripMenuItem.Tag = "13"
        Me.読込履歴13ToolStripMenuItem.Text = "読込履歴13"
        Me.読込履歴13ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴13ToolStripMenuItem.Visible = False
        '
        '読込履歴14ToolStripMenuItem
        '
        Me.読込履歴14ToolStripMenuItem.Name = "読込履歴14ToolStripMenuItem"
        Me.読込履歴14ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴14ToolStripMenuItem.Tag = "14"
        Me.読込履歴14ToolStripMenuItem.Text = "読込履歴14"
        Me.読込履歴14ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴14ToolStripMenuItem.Visible = False
        '
        '読込履歴15ToolStripMenuItem
        '
        Me.読込履歴15ToolStripMenuItem.Name = "読込履歴15ToolStripMenuItem"
        Me.読込履歴15ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴15ToolStripMenuItem.Tag = "15"
        Me.読込履歴15ToolStripMenuItem.Text = "読込履歴15"
        Me.読込履歴15ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴15ToolStripMenuItem.Visible = False
        '
        '読込履歴16ToolStripMenuItem
        '
        Me.読込履歴16ToolStripMenuItem.Name = "読込履歴16ToolStripMenuItem"
        Me.読込履歴16ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴16ToolStripMenuItem.Tag = "16"
        Me.読込履歴16ToolStripMenuItem.Text = "読込履歴16"
        Me.読込履歴16ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴16ToolStripMenuItem.Visible = False
        '
        '読込履歴17ToolStripMenuItem
        '
        Me.読込履歴17ToolStripMenuItem.Name = "読込履歴17ToolStripMenuItem"
        Me.読込履歴17ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴17ToolStripMenuItem.Tag = "17"
        Me.読込履歴17ToolStripMenuItem.Text = "読込履歴17"
        Me.読込履歴17ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴17ToolStripMenuItem.Visible = False
        '
        '読込履歴18ToolStripMenuItem
        '
        Me.読込履歴18ToolStripMenuItem.Name = "読込履歴18ToolStripMenuItem"
        Me.読込履歴18ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴18ToolStripMenuItem.Tag = "18"
        Me.読込履歴18ToolStripMenuItem.Text = "読込履歴18"
        Me.読込履歴18ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴18ToolStripMenuItem.Visible = False
        '
        '読込履歴19ToolStripMenuItem
        '
        Me.読込履歴19ToolStripMenuItem.Name = "読込履歴19ToolStripMenuItem"
        Me.読込履歴19ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴19ToolStripMenuItem.Tag = "19"
        Me.読込履歴19ToolStripMenuItem.Text = "読込履歴19"
        Me.読込履歴19ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴19ToolStripMenuItem.Visible = False
        '
        '読込履歴20ToolStripMenuItem
        '
        Me.読込履歴20ToolStripMenuItem.Name = "読込履歴20ToolStripMenuItem"
        Me.読込履歴20ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴20ToolStripMenuItem.Tag = "20"
        Me.読込履歴20ToolStripMenuItem.Text = "読込履歴20"
        Me.読込履歴20ToolStripMenuItem.ToolTipText = "左クリック：履歴読込" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "右クリック：１行履歴削除"
        Me.読込履歴20ToolStripMenuItem.Visible = False
        '
        '読込履歴クリアToolStripMenuItem
        '
        Me.読込履歴クリアToolStripMenuItem.Name = "読込履歴クリアToolStripMenuItem"
        Me.読込履歴クリアToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.読込履歴クリアToolStripMenuItem.Text = "全読込履歴削除"
        Me.読込履歴クリアToolStripMenuItem.Visible = False
        '
        '編集ToolStripMenuItem
        '
        Me.編集ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.戻るToolStripMenuItem, Me.選択解除ToolStripMenuItem, Me.属性編集ToolStripMenuItem, Me.ToolStripSeparator12, Me.原点移動ToolStripMenuItem, Me.データ２点移動ToolStripMenuItem, Me.原点自動移動ToolStripMenuItem, Me.ToolStripSeparator13, Me.補助線全削除ToolStripMenuItem, Me.補助線延長ToolStripMenuItem, Me.補助線連結ToolStripMenuItem, Me.ToolStripSeparator14, Me.全床壁柱上階複写ToolStripMenuItem, Me.ToolStripSeparator15, Me.四角床全削除ToolStripMenuItem, Me.三角床全削除ToolStripMenuItem, Me.多角床全削除ToolStripMenuItem, Me.小屋裏物置全削除ToolStripMenuItem, Me.床削除ToolStripMenuItem, Me.部屋線消去全削除ToolStripMenuItem, Me.耐力壁全削除ToolStripMenuItem, Me.斜め壁削除ToolStripMenuItem, Me.単柱全削除ToolStripMenuItem, Me.通し柱全削除ToolStripMenuItem, Me.出隅柱全削除ToolStripMenuItem, Me.入力接合金物削除ToolStripMenuItem, Me.梁全削除ToolStripMenuItem, Me.面積ライン削除ToolStripMenuItem, Me.壁長ライン削除ToolStripMenuItem, Me.室名リストの修正ToolStripMenuItem, Me.Ｌ１１階中柱２階出隅柱ToolStripMenuItem, Me.土塗壁倍率を１０以上ToolStripMenuItem, Me.壁倍率05を土塗壁ToolStripMenuItem, Me.バルコニーその他床全削除ToolStripMenuItem, Me.準耐力壁全削除ToolStripMenuItem, Me.腰垂壁削除ToolStripMenuItem, Me.床剛性全削除ToolStripMenuItem, Me.火打全削除ToolStripMenuItem, Me.火打一括変換ToolStripMenuItem, Me.耐力壁線設定ToolStripMenuItem, Me.床区画一括作成ToolStripMenuItem, Me.床区画削除ToolStripMenuItem, Me.ToolStripSeparator18, Me.表示座標範囲外削除ToolStripMenuItem, Me.表示座標範囲線削除ToolStripMenuItem})
        Me.編集ToolStripMenuItem.Name = "編集ToolStripMenuItem"
        Me.編集ToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.編集ToolStripMenuItem.Text = "編　集"
        '
        '戻るToolStripMenuItem
        '
        Me.戻るToolStripMenuItem.Name = "戻るToolStripMenuItem"
        Me.戻るToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.戻るToolStripMenuItem.Text = "１つ戻る"
        '
        '選択解除ToolStripMenuItem
        '
        Me.選択解除ToolStripMenuItem.Name = "選択解除ToolStripMenuItem"
        Me.選択解除ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.選択解除ToolStripMenuItem.Text = "選択解除"
        Me.選択解除ToolStripMenuItem.Visible = False
        '
        '属性編集ToolStripMenuItem
        '
        Me.属性編集ToolStripMenuItem.Name = "属性編集ToolStripMenuItem"
        Me.属性編集ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.属性編集ToolStripMenuItem.Text = "属性編集"
        Me.属性編集ToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(247, 6)
        '
        '原点移動ToolStripMenuItem
        '
        Me.原点移動ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.移動するToolStripMenuItem, Me.前に戻すToolStripMenuItem})
        Me.原点移動ToolStripMenuItem.Name = "原点移動ToolStripMenuItem"
        Me.原点移動ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.原点移動ToolStripMenuItem.Text = "原点移動"
        '
        '移動するToolStripMenuItem
        '
        Me.移動するToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.全ＤＡＴＡToolStripMenuItem, Me.表示階ToolStripMenuItem})
        Me.移動するToolStripMenuItem.Name = "移動するToolStripMenuItem"
        Me.移動するToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.移動するToolStripMenuItem.Text = "移動する"
        '
        '全ＤＡＴＡToolStripMenuItem
        '
        Me.全ＤＡＴＡToolStripMenuItem.Name = "全ＤＡＴＡToolStripMenuItem"
        Me.全ＤＡＴＡToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.全ＤＡＴＡToolStripMenuItem.Tag = "1"
        Me.全ＤＡＴＡToolStripMenuItem.Text = "全階"
        '
        '表示階ToolStripMenuItem
        '
        Me.表示階ToolStripMenuItem.Name = "表示階ToolStripMenuItem"
        Me.表示階ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.表示階ToolStripMenuItem.Tag = "2"
        Me.表示階ToolStripMenuItem.Text = "表示階"
        '
        '前に戻すToolStripMenuItem
        '
        Me.前に戻すToolStripMenuItem.Name = "前に戻すToolStripMenuItem"
        Me.前に戻すToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.前に戻すToolStripMenuItem.Tag = "10"
        Me.前に戻すToolStripMenuItem.Text = "前に戻す"
        '
        'データ２点移動ToolStripMenuItem
        '
        Me.データ２点移動ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.移動する２ToolStripMenuItem, Me.前に戻す２ToolStripMenuItem})
        Me.データ２点移動ToolStripMenuItem.Name = "データ２点移動ToolStripMenuItem"
        Me.データ２点移動ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.データ２点移動ToolStripMenuItem.Text = "データ２点移動"
        '
        '移動する２ToolStripMenuItem
        '
        Me.移動する２ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.全ＤＡＴＡ２ToolStripMenuItem1, Me.表示階２ToolStripMenuItem})
        Me.移動する２ToolStripMenuItem.Name = "移動する２ToolStripMenuItem"
        Me.移動する２ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.移動する２ToolStripMenuItem.Text = "移動する"
        '
        '全ＤＡＴＡ２ToolStripMenuItem1
        '
        Me.全ＤＡＴＡ２ToolStripMenuItem1.Name = "全ＤＡＴＡ２ToolStripMenuItem1"
        Me.全ＤＡＴＡ２ToolStripMenuItem1.Size = New System.Drawing.Size(106, 22)
        Me.全ＤＡＴＡ２ToolStripMenuItem1.Tag = "1"
        Me.全ＤＡＴＡ２ToolStripMenuItem1.Text = "全階"
        '
        '表示階２ToolStripMenuItem
        '
        Me.表示階２ToolStripMenuItem.Name = "表示階２ToolStripMenuItem"
        Me.表示階２ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.表示階２ToolStripMenuItem.Tag = "2"
        Me.表示階２ToolStripMenuItem.Text = "表示階"
        '
        '前に戻す２ToolStripMenuItem
        '
        Me.前に戻す２ToolStripMenuItem.Name = "前に戻す２ToolStripMenuItem"
        Me.前に戻す２ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.前に戻す２ToolStripMenuItem.Tag = "11"
        Me.前に戻す２ToolStripMenuItem.Text = "前に戻す"
        '
        '原点自動移動ToolStripMenuItem
        '
        Me.原点自動移動ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.原点自動移動するToolStripMenuItem, Me.前に戻す３ToolStripMenuItem})
        Me.原点自動移動ToolStripMenuItem.Name = "原点自動移動ToolStripMenuItem"
        Me.原点自動移動ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.原点自動移動ToolStripMenuItem.Text = "原点自動移動"
        '
        '原点自動移動するToolStripMenuItem
        '
        Me.原点自動移動するToolStripMenuItem.Name = "原点自動移動するToolStripMenuItem"
        Me.原点自動移動するToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.原点自動移動するToolStripMenuItem.Text = "移動する"
        Me.原点自動移動するToolStripMenuItem.ToolTipText = "１階の中心を原点付近に移動します"
        '
        '前に戻す３ToolStripMenuItem
        '
        Me.前に戻す３ToolStripMenuItem.Name = "前に戻す３ToolStripMenuItem"
        Me.前に戻す３ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.前に戻す３ToolStripMenuItem.Tag = "12"
        Me.前に戻す３ToolStripMenuItem.Text = "前に戻す"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(247, 6)
        '
        '補助線全削除ToolStripMenuItem
        '
        Me.補助線全削除ToolStripMenuItem.Name = "補助線全削除ToolStripMenuItem"
        Me.補助線全削除ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.補助線全削除ToolStripMenuItem.Text = "補助線全削除"
        '
        '補助線延長ToolStripMenuItem
        '
        Me.補助線延長ToolStripMenuItem.Name = "補助線延長ToolStripMenuItem"
        Me.補助線延長ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.補助線延長ToolStripMenuItem.Text = "補助線延長・短縮"
        '
        '補助線連結ToolStripMenuItem
        '
        Me.補助線連結ToolStripMenuItem.Name = "補助線連結ToolStripMenuItem"
        Me.補助線連結ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.補助線連結ToolStripMenuItem.Text = "補助線コーナー連結"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(247, 6)
        '
        '全床壁柱上階複写ToolStripMenuItem
        '
        Me.全床壁柱上階複写ToolStripMenuItem.Name = "全床壁柱上階複写ToolStripMenuItem"
        Me.全床壁柱上階複写ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.全床壁柱上階複写ToolStripMenuItem.Text = "全ての床・壁・柱を上階へ複写"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(247, 6)
        '
        '四角床全削除ToolStripMenuItem
        '
        Me.四角床全削除ToolStripMenuItem.Name = "四角床全削除ToolStripMenuItem"
        Me.四角床全削除ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.四角床全削除ToolStripMenuItem.Text = "四角床全削除"
        '
        '三角床全削除ToolStripMenuItem
        '
        Me.三角床全削除ToolStripMenuItem.Name = "三角床全削除ToolStripMenuItem"
        Me.三角床全削除ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.三角床全削除ToolStripMenuItem.Text = "三角床全削除"
        '
        '多角床全削除ToolStripMenuItem
        '
        Me.多角床全削除ToolStripMenuItem.Name = "多角床全削除ToolStripMenuItem"
        Me.多角床全削除ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.多角床全削除ToolStripMenuItem.Text = "多角床全削除"
        '
        '小屋裏物置全削除ToolStripMenuItem
        '
        Me.小屋裏物置全削除ToolStripMenuItem.Name = "小屋裏物置全削除ToolStripMenuItem"
        Me.小屋裏物置全削除ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.小屋裏物置全削除ToolStripMenuItem.Text = "小屋裏・太陽光Ｐ全削除"
        '
        '床削除ToolStripMenuItem
        '
        Me.床削除ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.上削除ToolStripMenuItem, Me.下削除ToolStripMenuItem, Me.左削除ToolStripMenuItem, Me.右削除ToolStripMenuItem, Me.全削除ToolStripMenuItem, Me.ToolStripSeparator25, Me.各階全削除ToolStripMenuItem, Me.全階全削除ToolStripMenuItem})
        Me.床削除ToolStripMenuItem.Name = "床削除ToolStripMenuItem"
        Me.床削除ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.床削除ToolStripMenuItem.Text = "1/4床　削除"
        '
        '上削除ToolStripMenuItem
        '
        Me.上削除ToolStripMenuItem.Name = "上削除ToolStripMenuItem"
        Me.上削除ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.上削除ToolStripMenuItem.Tag = "1"
        Me.上削除ToolStripMenuItem.Text = "上　削除"
        '
        '下削除ToolStripMenuItem
        '
        Me.下削除ToolStripMenuItem.Name = "下削除ToolStripMenuItem"
        Me.下削除ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.下削除ToolStripMenuItem.Tag = "2"
        Me.下削除ToolStripMenuItem.Text = "下　削除"
        '
        '左削除ToolStripMenuItem
        '
        Me.左削除ToolStripMenuItem.Name = "左削除ToolStripMenuItem"
        Me.左削除ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.左削除ToolStripMenuItem.Tag = "3"
        Me.左削除ToolStripMenuItem.Text = "左　削除"
        '
        '右削除ToolStripMenuItem
        '
        Me.右削除ToolStripMenuItem.Name = "右削除ToolStripMenuItem"
        Me.右削除ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.右削除ToolStripMenuItem.Tag = "4"
        Me.右削除ToolStripMenuItem.Text = "右　削除"
        '
        '全削除ToolStripMenuItem
        '
        Me.全削除ToolStripMenuItem.Name = "全削除ToolStripMenuItem"
        Me.全削除ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.全削除ToolStripMenuItem.Tag = "5"
        Me.全削除ToolStripMenuItem.Text = "表示領域削除"
        Me.全削除ToolStripMenuItem.ToolTipText = "表示されている上下" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "又は左右の領域を削除"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(151, 6)
        '
        '各階全削除ToolStripMenuItem
        '
        Me.各階全削除ToolStripMenuItem.Name = "各階全削除ToolStripMenuItem"
        Me.各階全削除ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.各階全削除ToolStripMenuItem.Tag = "6"
        Me.各階全削除ToolStripMenuItem.Text = "表示階・全削除"
        Me.各階全削除ToolStripMenuItem.ToolTipText = "当階の全領域を削除"
        '
        '全階全削除ToolStripMenuItem
        '
        Me.全階全削除ToolStripMenuItem.Name = "全階全削除ToolStripMenuItem"
        Me.全階全削除ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.全階全削除ToolStripMenuItem.Tag = "7"
        Me.全階全削除ToolStripMenuItem.Text = "全階・全削除"
        Me.全階全削除ToolStripMenuItem.ToolTipText = "全階の全領域を削除"
        '
        '部屋線消去全削除ToolStripMenuItem
        '
        Me.部屋線消去全削除ToolStripMenuItem.Name = "部屋線消去全削除ToolStripMenuItem"
        Me.部屋線消去全削除ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.部屋線消去全削除ToolStripMenuItem.Text = "部屋線消去全削除"
        '
        '耐力壁全削除ToolStripMenuItem
        '
        Me.耐力壁全削除ToolStripMenuItem.Name = "耐力壁全削除ToolStripMenuItem"
        Me.耐力壁全削除ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.耐力壁全削除ToolStripMenuItem.Text = "耐力壁全削除"
        '
        '斜め壁削除ToolStripMenuItem
        '
        Me.斜め壁削除ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.誤差50mm未満ToolStripMenuItem, Me.誤差100mm未満ToolStripMenuItem})
        Me.斜め壁削除ToolStripMenuItem.Name = "斜め壁削除ToolStripMenuItem"
        Me.斜め壁削除ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.斜め壁削除ToolStripMenuItem.Text = "斜め壁削除"
        '
        '誤差50mm未満ToolStripMenuItem
        '
        Me.誤差50mm未満ToolStripMenuItem.Name = "誤差50mm未満ToolStripMenuItem"
        Me.誤差50mm未満ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.誤差50mm未満ToolStripMenuItem.Tag = "1"
        Me.誤差50mm未満ToolStripMenuItem.Text = "誤差50mm未満"
        '
        '誤差100mm未満ToolStripMenuItem
        '
        Me.誤差100mm未満ToolStripMenuItem.Name = "誤差100mm未満ToolStripMenuItem"
        Me.誤差100mm未満ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.誤差100mm未満ToolStripMenuItem.Tag = "2"
        Me.誤差100mm未満ToolStripMenuItem.Text = "誤差100mm未満"
        '
        '単柱全削除ToolStripMenuItem
        '
        Me.単柱全削除ToolStripMenuItem.Name = "単柱全削除ToolStripMenuItem"
        Me.単柱全削除ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.単柱全削除ToolStripMenuItem.Tag = "1"
        Me.単柱全削除ToolStripMenuItem.Text = "単柱全削除"
        '
        '通し柱全削除ToolStripMenuItem
        '
        Me.通し柱全削除ToolStripMenuItem.Name = "通し柱全削除ToolStripMenuItem"
        Me.通し柱全削除ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.通し柱全削除ToolStripMenuItem.Tag = "2"
        Me.通し柱全削除ToolStripMenuItem.Text = "通し柱全削除"
        '
        '出隅柱全削除ToolStripMenuItem
        '
        Me.出隅柱全削除ToolStripMenuItem.Name = "出隅柱全削除ToolStripMenuItem"
        Me.出隅柱全削除ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.出隅柱全削除ToolStripMenuItem.Tag = "3"
        Me.出隅柱全削除ToolStripMenuItem.Text = "出隅柱全削除"
        '
        '入力接合金物削除ToolStripMenuItem
        '
        Me.入力接合金物削除ToolStripMenuItem.Name = "入力接合金物削除ToolStripMenuItem"
        Me.入力接合金物削除ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.入力接合金物削除ToolStripMenuItem.Tag = "4"
        Me.入力接合金物削除ToolStripMenuItem.Text = "入力接合金物削除"
        '
        '梁全削除ToolStripMenuItem
        '
        Me.梁全削除ToolStripMenuItem.Name = "梁全削除ToolStripMenuItem"
        Me.梁全削除ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.梁全削除ToolStripMenuItem.Text = "梁全削除"
        '
        '面積ライン削除ToolStripMenuItem
        '
        Me.面積ライン削除ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.床面積ライン削除ToolStripMenuItem, Me.バルコニー面積ライン削除ToolStripMenuItem, Me.小屋裏物置面積ライン削除ToolStripMenuItem, Me.屋根面積ライン削除ToolStripMenuItem})
        Me.面積ライン削除ToolStripMenuItem.Name = "面積ライン削除ToolStripMenuItem"
        Me.面積ライン削除ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.面積ライン削除ToolStripMenuItem.Text = "面積ライン削除"
        '
        '床面積ライン削除ToolStripMenuItem
        '
        Me.床面積ライン削除ToolStripMenuItem.Name = "床面積ライン削除ToolStripMenuItem"
        Me.床面積ライン削除ToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.床面積ライン削除ToolStripMenuItem.Text = "床面積ライン削除"
        '
        'バルコニー面積ライン削除ToolStripMenuItem
        '
        Me.バルコニー面積ライン削除ToolStripMenuItem.Name = "バルコニー面積ライン削除ToolStripMenuItem"
        Me.バルコニー面積ライン削除ToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.バルコニー面積ライン削除ToolStripMenuItem.Text = "バルコニー面積ライン削除"
        '
        '小屋裏物置面積ライン削除ToolStripMenuItem
        '
        Me.小屋裏物置面積ライン削除ToolStripMenuItem.Name = "小屋裏物置面積ライン削除ToolStripMenuItem"
        Me.小屋裏物置面積ライン削除ToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.小屋裏物置面積ライン削除ToolStripMenuItem.Text = "小屋裏物置面積ライン削除"
        '
        '屋根面積ライン削除ToolStripMenuItem
        '
        Me.屋根面積ライン削除ToolStripMenuItem.Name = "屋根面積ライン削除ToolStripMenuItem"
        Me.屋根面積ライン削除ToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.屋根面積ライン削除ToolStripMenuItem.Text = "屋根面積ライン削除"
        '
        '壁長ライン削除ToolStripMenuItem
        '
        Me.壁長ライン削除ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.外壁長ライン削除ToolStripMenuItem, Me.内壁長ライン削除ToolStripMenuItem, Me.全壁長ライン削除ToolStripMenuItem})
        Me.壁長ライン削除ToolStripMenuItem.Name = "壁長ライン削除ToolStripMenuItem"
        Me.壁長ライン削除ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.壁長ライン削除ToolStripMenuItem.Text = "壁長ライン削除"
        '
        '外壁長ライン削除ToolStripMenuItem
        '
        Me.外壁長ライン削除ToolStripMenuItem.Name = "外壁長ライン削除ToolStripMenuItem"
        Me.外壁長ライン削除ToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.外壁長ライン削除ToolStripMenuItem.Text = "外壁長ライン削除"
        '
        '内壁長ライン削除ToolStripMenuItem
        '
        Me.内壁長ライン削除ToolStripMenuItem.Name = "内壁長ライン削除ToolStripMenuItem"
        Me.内壁長ライン削除ToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.内壁長ライン削除ToolStripMenuItem.Text = "内壁長ライン削除"
        '
        '全壁長ライン削除ToolStripMenuItem
        '
        Me.全壁長ライン削除ToolStripMenuItem.Name = "全壁長ライン削除ToolStripMenuItem"
        Me.全壁長ライン削除ToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.全壁長ライン削除ToolStripMenuItem.Text = "全壁長ライン削除"
        '
        '室名リストの修正ToolStripMenuItem
        '
        Me.室名リストの修正ToolStripMenuItem.Name = "室名リストの修正ToolStripMenuItem"
        Me.室名リストの修正ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.室名リストの修正ToolStripMenuItem.Text = "室名リストの修正"
        '
        'Ｌ１１階中柱２階出隅柱ToolStripMenuItem
        '
        Me.Ｌ１１階中柱２階出隅柱ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Ｌ１１０ToolStripMenuItem, Me.Ｌ１１２ToolStripMenuItem})
        Me.Ｌ１１階中柱２階出隅柱ToolStripMenuItem.Name = "Ｌ１１階中柱２階出隅柱ToolStripMenuItem"
        Me.Ｌ１１階中柱２階出隅柱ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.Ｌ１１階中柱２階出隅柱ToolStripMenuItem.Text = "Ｌ１＝１階中柱－２階出隅柱"
        '
        'Ｌ１１０ToolStripMenuItem
        '
        Me.Ｌ１１０ToolStripMenuItem.Name = "Ｌ１１０ToolStripMenuItem"
        Me.Ｌ１１０ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.Ｌ１１０ToolStripMenuItem.Tag = "1"
        Me.Ｌ１１０ToolStripMenuItem.Text = "１．０"
        '
        'Ｌ１１２ToolStripMenuItem
        '
        Me.Ｌ１１２ToolStripMenuItem.Name = "Ｌ１１２ToolStripMenuItem"
        Me.Ｌ１１２ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.Ｌ１１２ToolStripMenuItem.Tag = "2"
        Me.Ｌ１１２ToolStripMenuItem.Text = "１．２"
        '
        '土塗壁倍率を１０以上ToolStripMenuItem
        '
        Me.土塗壁倍率を１０以上ToolStripMenuItem.Name = "土塗壁倍率を１０以上ToolStripMenuItem"
        Me.土塗壁倍率を１０以上ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.土塗壁倍率を１０以上ToolStripMenuItem.Text = "土塗壁倍率 1.0・1.5 を採用"
        '
        '壁倍率05を土塗壁ToolStripMenuItem
        '
        Me.壁倍率05を土塗壁ToolStripMenuItem.Name = "壁倍率05を土塗壁ToolStripMenuItem"
        Me.壁倍率05を土塗壁ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.壁倍率05を土塗壁ToolStripMenuItem.Text = "壁倍率0.5を土塗壁で表示"
        '
        'バルコニーその他床全削除ToolStripMenuItem
        '
        Me.バルコニーその他床全削除ToolStripMenuItem.Name = "バルコニーその他床全削除ToolStripMenuItem"
        Me.バルコニーその他床全削除ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.バルコニーその他床全削除ToolStripMenuItem.Text = "バルコニーその他床全削除"
        '
        '準耐力壁全削除ToolStripMenuItem
        '
        Me.準耐力壁全削除ToolStripMenuItem.Name = "準耐力壁全削除ToolStripMenuItem"
        Me.準耐力壁全削除ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.準耐力壁全削除ToolStripMenuItem.Text = "準耐力壁・腰・垂壁等全削除"
        '
        '腰垂壁削除ToolStripMenuItem
        '
        Me.腰垂壁削除ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.腰垂壁削除各階ToolStripMenuItem, Me.腰垂壁削除全階ToolStripMenuItem})
        Me.腰垂壁削除ToolStripMenuItem.Name = "腰垂壁削除ToolStripMenuItem"
        Me.腰垂壁削除ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.腰垂壁削除ToolStripMenuItem.Text = "耐力に加算できない腰・垂壁削除"
        '
        '腰垂壁削除各階ToolStripMenuItem
        '
        Me.腰垂壁削除各階ToolStripMenuItem.Name = "腰垂壁削除各階ToolStripMenuItem"
        Me.腰垂壁削除各階ToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.腰垂壁削除各階ToolStripMenuItem.Text = "表示階削除"
        '
    End Sub


End Class
