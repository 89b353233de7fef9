Partial Class maincad
    Inherits System.Windows.Forms.Form

    '注意: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(maincad))
        '
        '腰垂壁削除全階ToolStripMenuItem
        '
        Me.腰垂壁削除全階ToolStripMenuItem.Name = "腰垂壁削除全階ToolStripMenuItem"
        Me.腰垂壁削除全階ToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.腰垂壁削除全階ToolStripMenuItem.Text = "全階削除"
        '
        '床剛性全削除ToolStripMenuItem
        '
        Me.床剛性全削除ToolStripMenuItem.Name = "床剛性全削除ToolStripMenuItem"
        Me.床剛性全削除ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.床剛性全削除ToolStripMenuItem.Tag = "1"
        Me.床剛性全削除ToolStripMenuItem.Text = "床剛性全削除"
        '
        '火打全削除ToolStripMenuItem
        '
        Me.火打全削除ToolStripMenuItem.Name = "火打全削除ToolStripMenuItem"
        Me.火打全削除ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.火打全削除ToolStripMenuItem.Tag = "2"
        Me.火打全削除ToolStripMenuItem.Text = "火打全削除"
        '
        '火打一括変換ToolStripMenuItem
        '
        Me.火打一括変換ToolStripMenuItem.Name = "火打一括変換ToolStripMenuItem"
        Me.火打一括変換ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.火打一括変換ToolStripMenuItem.Text = "火打一括変換"
        '
        '耐力壁線設定ToolStripMenuItem
        '
        Me.耐力壁線設定ToolStripMenuItem.Name = "耐力壁線設定ToolStripMenuItem"
        Me.耐力壁線設定ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.耐力壁線設定ToolStripMenuItem.Text = "耐力壁線の設定"
        '
        '床区画一括作成ToolStripMenuItem
        '
        Me.床区画一括作成ToolStripMenuItem.Name = "床区画一括作成ToolStripMenuItem"
        Me.床区画一括作成ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.床区画一括作成ToolStripMenuItem.Text = "床区画一括作成"
        '
        '床区画削除ToolStripMenuItem
        '
        Me.床区画削除ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.現在の方向床区画削除ToolStripMenuItem, Me.階別床区画削除ToolStripMenuItem, Me.全階床区画削除ToolStripMenuItem})
        Me.床区画削除ToolStripMenuItem.Name = "床区画削除ToolStripMenuItem"
        Me.床区画削除ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.床区画削除ToolStripMenuItem.Text = "床区画削除"
        '
        '現在の方向床区画削除ToolStripMenuItem
        '
        Me.現在の方向床区画削除ToolStripMenuItem.Name = "現在の方向床区画削除ToolStripMenuItem"
        Me.現在の方向床区画削除ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.現在の方向床区画削除ToolStripMenuItem.Text = "表示床区画削除"
        '
        '階別床区画削除ToolStripMenuItem
        '
        Me.階別床区画削除ToolStripMenuItem.Name = "階別床区画削除ToolStripMenuItem"
        Me.階別床区画削除ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.階別床区画削除ToolStripMenuItem.Text = "階別床区画削除"
        '
        '全階床区画削除ToolStripMenuItem
        '
        Me.全階床区画削除ToolStripMenuItem.Name = "全階床区画削除ToolStripMenuItem"
        Me.全階床区画削除ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.全階床区画削除ToolStripMenuItem.Text = "全階床区画削除"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(247, 6)
        '
        '表示座標範囲外削除ToolStripMenuItem
        '
        Me.表示座標範囲外削除ToolStripMenuItem.Name = "表示座標範囲外削除ToolStripMenuItem"
        Me.表示座標範囲外削除ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.表示座標範囲外削除ToolStripMenuItem.Tag = "1"
        Me.表示座標範囲外削除ToolStripMenuItem.Text = "表示座標範囲外ＤＡＴＡ削除"
        '
        '表示座標範囲線削除ToolStripMenuItem
        '
        Me.表示座標範囲線削除ToolStripMenuItem.Name = "表示座標範囲線削除ToolStripMenuItem"
        Me.表示座標範囲線削除ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.表示座標範囲線削除ToolStripMenuItem.Tag = "2"
        Me.表示座標範囲線削除ToolStripMenuItem.Text = "表示座標範囲線削除"
        '
        '通り芯編集ToolStripMenuItem
        '
        Me.通り芯編集ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.通り芯一括作成ToolStripMenuItem, Me.通り芯全削除ToolStripMenuItem, Me.通芯任意一括ToolStripMenuItem, Me.通芯座標一括ToolStripMenuItem})
        Me.通り芯編集ToolStripMenuItem.Name = "通り芯編集ToolStripMenuItem"
        Me.通り芯編集ToolStripMenuItem.Size = New System.Drawing.Size(77, 20)
        Me.通り芯編集ToolStripMenuItem.Text = "通り芯編集"
        '
        '通り芯一括作成ToolStripMenuItem
        '
        Me.通り芯一括作成ToolStripMenuItem.Name = "通り芯一括作成ToolStripMenuItem"
        Me.通り芯一括作成ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.通り芯一括作成ToolStripMenuItem.Text = "通り芯一括作成"
        '
        '通り芯全削除ToolStripMenuItem
        '
        Me.通り芯全削除ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Ｘ方向Ｙ軸通り芯全削除ToolStripMenuItem, Me.Ｙ方向Ｘ軸通り芯全削除ToolStripMenuItem, Me.両方向通り芯全削除ToolStripMenuItem})
        Me.通り芯全削除ToolStripMenuItem.Name = "通り芯全削除ToolStripMenuItem"
        Me.通り芯全削除ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.通り芯全削除ToolStripMenuItem.Text = "通り芯全削除"
        '
        'Ｘ方向Ｙ軸通り芯全削除ToolStripMenuItem
        '
        Me.Ｘ方向Ｙ軸通り芯全削除ToolStripMenuItem.Name = "Ｘ方向Ｙ軸通り芯全削除ToolStripMenuItem"
        Me.Ｘ方向Ｙ軸通り芯全削除ToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.Ｘ方向Ｙ軸通り芯全削除ToolStripMenuItem.Tag = "1"
        Me.Ｘ方向Ｙ軸通り芯全削除ToolStripMenuItem.Text = "Ｘ方向Ｙ軸通り芯全削除"
        '
        'Ｙ方向Ｘ軸通り芯全削除ToolStripMenuItem
        '
        Me.Ｙ方向Ｘ軸通り芯全削除ToolStripMenuItem.Name = "Ｙ方向Ｘ軸通り芯全削除ToolStripMenuItem"
        Me.Ｙ方向Ｘ軸通り芯全削除ToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.Ｙ方向Ｘ軸通り芯全削除ToolStripMenuItem.Tag = "2"
        Me.Ｙ方向Ｘ軸通り芯全削除ToolStripMenuItem.Text = "Ｙ方向Ｘ軸通り芯全削除"
        '
        '両方向通り芯全削除ToolStripMenuItem
        '
        Me.両方向通り芯全削除ToolStripMenuItem.Name = "両方向通り芯全削除ToolStripMenuItem"
        Me.両方向通り芯全削除ToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.両方向通り芯全削除ToolStripMenuItem.Tag = "3"
        Me.両方向通り芯全削除ToolStripMenuItem.Text = "両方向通り芯全削除"
        '
        '通芯任意一括ToolStripMenuItem
        '
        Me.通芯任意一括ToolStripMenuItem.Name = "通芯任意一括ToolStripMenuItem"
        Me.通芯任意一括ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.通芯任意一括ToolStripMenuItem.Text = "通り芯任意一括"
        '
        '通芯座標一括ToolStripMenuItem
        '
        Me.通芯座標一括ToolStripMenuItem.Name = "通芯座標一括ToolStripMenuItem"
        Me.通芯座標一括ToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.通芯座標一括ToolStripMenuItem.Text = "通り芯座標一括"
        '
        '表示ToolStripMenuItem
        '
        Me.表示ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.入力内容一覧ToolStripMenuItem, Me.ToolStripSeparator26, Me.通り芯表示ToolStripMenuItem, Me.グリッド表示ToolStripMenuItem, Me.補助線表示ToolStripMenuItem, Me.部屋名表示ToolStripMenuItem, Me.ToolStripSeparator27, Me.標準壁表示ToolStripMenuItem, Me.斜め壁表示ToolStripMenuItem, Me.ToolStripSeparator28, Me.筋かい方向表示ToolStripMenuItem, Me.仕様番号表示ToolStripMenuItem, Me.耐力壁仕様一覧ToolStripMenuItem, Me.制震金具箇所数ToolStripMenuItem, Me.サブパネルToolStripMenuItem, Me.ToolStripSeparator46, Me.耐力壁配置確認ToolStripMenuItem, Me.直下壁柱ToolStripMenuItem, Me.ToolStripSeparator29, Me.金物平面表示ToolStripMenuItem, Me.金物Ｎ値平面表示ToolStripMenuItem, Me.金物平面表示無ToolStripMenuItem, Me.金物い平面表示無ToolStripMenuItem, Me.金物数量一覧ToolStripMenuItem, Me.ToolStripSeparator30, Me.一般表示ToolStripMenuItem, Me.一般バックデータ表示ToolStripMenuItem, Me.バックデータ表示ToolStripMenuItem, Me.ToolStripSeparator31, Me.床小屋裏床剛性入力時柱壁表示ToolStripMenuItem, Me.床入力時塗床表示ToolStripMenuItem, Me.ToolStripSeparator32, Me.床剛性一覧表ToolStripMenuItem, Me.床剛性範囲下地塗ToolStripMenuItem, Me.床区画床剛性表示ToolStripMenuItem, Me.床剛性認識番号表示ToolStripMenuItem, Me.ToolStripSeparator33, Me.許容偏心距離表示ToolStripMenuItem, Me.重心剛心の基点距離ToolStripMenuItem, Me.ToolStripSeparator34, Me.表示座標範囲線表示ToolStripMenuItem, Me.建物外周３ｍ線表示ToolStripMenuItem})
        Me.表示ToolStripMenuItem.Name = "表示ToolStripMenuItem"
        Me.表示ToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.表示ToolStripMenuItem.Text = "表　示"
        '
        '入力内容一覧ToolStripMenuItem
        '
        Me.入力内容一覧ToolStripMenuItem.Name = "入力内容一覧ToolStripMenuItem"
        Me.入力内容一覧ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.入力内容一覧ToolStripMenuItem.Text = "入力内容一覧"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(271, 6)
        '
        '通り芯表示ToolStripMenuItem
        '
        Me.通り芯表示ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.環境設定内容ToolStripMenuItem, Me.任意軸名ToolStripMenuItem, Me.デフォルトToolStripMenuItem})
        Me.通り芯表示ToolStripMenuItem.Name = "通り芯表示ToolStripMenuItem"
        Me.通り芯表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.通り芯表示ToolStripMenuItem.Text = "通り芯表示"
        '
        '環境設定内容ToolStripMenuItem
        '
        Me.環境設定内容ToolStripMenuItem.Name = "環境設定内容ToolStripMenuItem"
        Me.環境設定内容ToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.環境設定内容ToolStripMenuItem.Tag = "1"
        Me.環境設定内容ToolStripMenuItem.Text = "環境設定内容"
        '
        '任意軸名ToolStripMenuItem
        '
        Me.任意軸名ToolStripMenuItem.Name = "任意軸名ToolStripMenuItem"
        Me.任意軸名ToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.任意軸名ToolStripMenuItem.Tag = "2"
        Me.任意軸名ToolStripMenuItem.Text = "任意軸名"
        '
        'デフォルトToolStripMenuItem
        '
        Me.デフォルトToolStripMenuItem.Name = "デフォルトToolStripMenuItem"
        Me.デフォルトToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.デフォルトToolStripMenuItem.Tag = "3"
        Me.デフォルトToolStripMenuItem.Text = "デフォルト"
        '
        'グリッド表示ToolStripMenuItem
        '
        Me.グリッド表示ToolStripMenuItem.Name = "グリッド表示ToolStripMenuItem"
        Me.グリッド表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.グリッド表示ToolStripMenuItem.Text = "グリッド表示"
        '
        '補助線表示ToolStripMenuItem
        '
        Me.補助線表示ToolStripMenuItem.Name = "補助線表示ToolStripMenuItem"
        Me.補助線表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.補助線表示ToolStripMenuItem.Text = "補助線表示"
        '
        '部屋名表示ToolStripMenuItem
        '
        Me.部屋名表示ToolStripMenuItem.Checked = True
        Me.部屋名表示ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.部屋名表示ToolStripMenuItem.Name = "部屋名表示ToolStripMenuItem"
        Me.部屋名表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.部屋名表示ToolStripMenuItem.Text = "部屋名表示"
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        Me.ToolStripSeparator27.Size = New System.Drawing.Size(271, 6)
        '
        '標準壁表示ToolStripMenuItem
        '
        Me.標準壁表示ToolStripMenuItem.Checked = True
        Me.標準壁表示ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.標準壁表示ToolStripMenuItem.Name = "標準壁表示ToolStripMenuItem"
        Me.標準壁表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.標準壁表示ToolStripMenuItem.Tag = "1"
        Me.標準壁表示ToolStripMenuItem.Text = "標準壁表示"
        '
        '斜め壁表示ToolStripMenuItem
        '
        Me.斜め壁表示ToolStripMenuItem.Name = "斜め壁表示ToolStripMenuItem"
        Me.斜め壁表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.斜め壁表示ToolStripMenuItem.Tag = "2"
        Me.斜め壁表示ToolStripMenuItem.Text = "斜め壁表示"
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        Me.ToolStripSeparator28.Size = New System.Drawing.Size(271, 6)
        '
        '筋かい方向表示ToolStripMenuItem
        '
        Me.筋かい方向表示ToolStripMenuItem.Checked = True
        Me.筋かい方向表示ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.筋かい方向表示ToolStripMenuItem.Name = "筋かい方向表示ToolStripMenuItem"
        Me.筋かい方向表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.筋かい方向表示ToolStripMenuItem.Text = "筋かい方向表示"
        '
        '仕様番号表示ToolStripMenuItem
        '
        Me.仕様番号表示ToolStripMenuItem.Name = "仕様番号表示ToolStripMenuItem"
        Me.仕様番号表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.仕様番号表示ToolStripMenuItem.Text = "壁倍率＋仕様番号表示"
        '
        '耐力壁仕様一覧ToolStripMenuItem
        '
        Me.耐力壁仕様一覧ToolStripMenuItem.Name = "耐力壁仕様一覧ToolStripMenuItem"
        Me.耐力壁仕様一覧ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.耐力壁仕様一覧ToolStripMenuItem.Text = "耐力壁仕様一覧"
        '
        '制震金具箇所数ToolStripMenuItem
        '
        Me.制震金具箇所数ToolStripMenuItem.Name = "制震金具箇所数ToolStripMenuItem"
        Me.制震金具箇所数ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.制震金具箇所数ToolStripMenuItem.Text = "制震金具箇所数"
        '
        'サブパネルToolStripMenuItem
        '
        Me.サブパネルToolStripMenuItem.Checked = True
        Me.サブパネルToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.サブパネルToolStripMenuItem.Name = "サブパネルToolStripMenuItem"
        Me.サブパネルToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.サブパネルToolStripMenuItem.Text = "サブパネル表示"
        '
        'ToolStripSeparator46
        '
        Me.ToolStripSeparator46.Name = "ToolStripSeparator46"
        Me.ToolStripSeparator46.Size = New System.Drawing.Size(271, 6)
        '
        '耐力壁配置確認ToolStripMenuItem
        '
        Me.耐力壁配置確認ToolStripMenuItem.ForeColor = System.Drawing.Color.Blue
        Me.耐力壁配置確認ToolStripMenuItem.Name = "耐力壁配置確認ToolStripMenuItem"
        Me.耐力壁配置確認ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.耐力壁配置確認ToolStripMenuItem.Text = "耐力壁配置確認（直下率）"
        '
        '直下壁柱ToolStripMenuItem
        '
        Me.直下壁柱ToolStripMenuItem.ForeColor = System.Drawing.Color.Blue
        Me.直下壁柱ToolStripMenuItem.Name = "直下壁柱ToolStripMenuItem"
        Me.直下壁柱ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.直下壁柱ToolStripMenuItem.Text = "直下耐力壁・柱　有無表示"
        '
        'ToolStripSeparator29
        '
        Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
        Me.ToolStripSeparator29.Size = New System.Drawing.Size(271, 6)
        '
        '金物平面表示ToolStripMenuItem
        '
        Me.金物平面表示ToolStripMenuItem.Checked = True
        Me.金物平面表示ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.金物平面表示ToolStripMenuItem.Name = "金物平面表示ToolStripMenuItem"
        Me.金物平面表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.金物平面表示ToolStripMenuItem.Tag = "1"
        Me.金物平面表示ToolStripMenuItem.Text = "金物平面表示"
        '
        '金物Ｎ値平面表示ToolStripMenuItem
        '
        Me.金物Ｎ値平面表示ToolStripMenuItem.Checked = True
        Me.金物Ｎ値平面表示ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.金物Ｎ値平面表示ToolStripMenuItem.Name = "金物Ｎ値平面表示ToolStripMenuItem"
        Me.金物Ｎ値平面表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.金物Ｎ値平面表示ToolStripMenuItem.Tag = "2"
        Me.金物Ｎ値平面表示ToolStripMenuItem.Text = "金物Ｎ値平面表示"
        '
        '金物平面表示無ToolStripMenuItem
        '
        Me.金物平面表示無ToolStripMenuItem.Name = "金物平面表示無ToolStripMenuItem"
        Me.金物平面表示無ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.金物平面表示無ToolStripMenuItem.Text = "金物平面表示　無"
        Me.金物平面表示無ToolStripMenuItem.Visible = False
        '
        '金物い平面表示無ToolStripMenuItem
        '
        Me.金物い平面表示無ToolStripMenuItem.Name = "金物い平面表示無ToolStripMenuItem"
        Me.金物い平面表示無ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.金物い平面表示無ToolStripMenuItem.Tag = "3"
        Me.金物い平面表示無ToolStripMenuItem.Text = "金物（い）平面表示　無"
        '
        '金物数量一覧ToolStripMenuItem
        '
        Me.金物数量一覧ToolStripMenuItem.Name = "金物数量一覧ToolStripMenuItem"
        Me.金物数量一覧ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.金物数量一覧ToolStripMenuItem.Tag = "4"
        Me.金物数量一覧ToolStripMenuItem.Text = "金物数量一覧"
        '
        'ToolStripSeparator30
        '
        Me.ToolStripSeparator30.Name = "ToolStripSeparator30"
        Me.ToolStripSeparator30.Size = New System.Drawing.Size(271, 6)
        '
        '一般表示ToolStripMenuItem
        '
        Me.一般表示ToolStripMenuItem.Name = "一般表示ToolStripMenuItem"
        Me.一般表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.一般表示ToolStripMenuItem.Tag = "1"
        Me.一般表示ToolStripMenuItem.Text = "一般表示"
        '
        '一般バックデータ表示ToolStripMenuItem
        '
        Me.一般バックデータ表示ToolStripMenuItem.Name = "一般バックデータ表示ToolStripMenuItem"
        Me.一般バックデータ表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.一般バックデータ表示ToolStripMenuItem.Tag = "2"
        Me.一般バックデータ表示ToolStripMenuItem.Text = "一般＋バックデータ表示"
        '
        'バックデータ表示ToolStripMenuItem
        '
        Me.バックデータ表示ToolStripMenuItem.Name = "バックデータ表示ToolStripMenuItem"
        Me.バックデータ表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.バックデータ表示ToolStripMenuItem.Tag = "3"
        Me.バックデータ表示ToolStripMenuItem.Text = "バックデータ表示"
        '
        'ToolStripSeparator31
        '
        Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
        Me.ToolStripSeparator31.Size = New System.Drawing.Size(271, 6)
        '
        '床小屋裏床剛性入力時柱壁表示ToolStripMenuItem
        '
        Me.床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Checked = True
        Me.床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Name = "床小屋裏床剛性入力時柱壁表示ToolStripMenuItem"
        Me.床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Text = "床・小屋裏・床剛性入力時　柱壁表示"
        '
        '床入力時塗床表示ToolStripMenuItem
        '
        Me.床入力時塗床表示ToolStripMenuItem.Checked = True
        Me.床入力時塗床表示ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.床入力時塗床表示ToolStripMenuItem.Name = "床入力時塗床表示ToolStripMenuItem"
        Me.床入力時塗床表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.床入力時塗床表示ToolStripMenuItem.Text = "床入力時　塗床表示"
        '
        'ToolStripSeparator32
        '
        Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
        Me.ToolStripSeparator32.Size = New System.Drawing.Size(271, 6)
        '
        '床剛性一覧表ToolStripMenuItem
        '
        Me.床剛性一覧表ToolStripMenuItem.Name = "床剛性一覧表ToolStripMenuItem"
        Me.床剛性一覧表ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.床剛性一覧表ToolStripMenuItem.Text = "水平構面床倍率一覧"
        '
        '床剛性範囲下地塗ToolStripMenuItem
        '
        Me.床剛性範囲下地塗ToolStripMenuItem.Name = "床剛性範囲下地塗ToolStripMenuItem"
        Me.床剛性範囲下地塗ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.床剛性範囲下地塗ToolStripMenuItem.Text = "床剛性範囲下地塗"
        '
        '床区画床剛性表示ToolStripMenuItem
        '
        Me.床区画床剛性表示ToolStripMenuItem.Name = "床区画床剛性表示ToolStripMenuItem"
        Me.床区画床剛性表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.床区画床剛性表示ToolStripMenuItem.Text = "床区画＋床剛性表示"
        '
        '床剛性認識番号表示ToolStripMenuItem
        '
        Me.床剛性認識番号表示ToolStripMenuItem.Name = "床剛性認識番号表示ToolStripMenuItem"
        Me.床剛性認識番号表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.床剛性認識番号表示ToolStripMenuItem.Text = "床剛性認識番号表示"
        '
        'ToolStripSeparator33
        '
        Me.ToolStripSeparator33.Name = "ToolStripSeparator33"
        Me.ToolStripSeparator33.Size = New System.Drawing.Size(271, 6)
        '
        '許容偏心距離表示ToolStripMenuItem
        '
        Me.許容偏心距離表示ToolStripMenuItem.Name = "許容偏心距離表示ToolStripMenuItem"
        Me.許容偏心距離表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.許容偏心距離表示ToolStripMenuItem.Text = "許容偏心距離表示"
        '
        '重心剛心の基点距離ToolStripMenuItem
        '
        Me.重心剛心の基点距離ToolStripMenuItem.Name = "重心剛心の基点距離ToolStripMenuItem"
        Me.重心剛心の基点距離ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.重心剛心の基点距離ToolStripMenuItem.Text = "重心・剛心の基点距離"
        '
        'ToolStripSeparator34
        '
        Me.ToolStripSeparator34.Name = "ToolStripSeparator34"
        Me.ToolStripSeparator34.Size = New System.Drawing.Size(271, 6)
        '
        '表示座標範囲線表示ToolStripMenuItem
        '
        Me.表示座標範囲線表示ToolStripMenuItem.Name = "表示座標範囲線表示ToolStripMenuItem"
        Me.表示座標範囲線表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.表示座標範囲線表示ToolStripMenuItem.Text = "表示座標範囲線表示"
        '
        '建物外周３ｍ線表示ToolStripMenuItem
        '
        Me.建物外周３ｍ線表示ToolStripMenuItem.Name = "建物外周３ｍ線表示ToolStripMenuItem"
        Me.建物外周３ｍ線表示ToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.建物外周３ｍ線表示ToolStripMenuItem.Text = "建物床外周線表示"
        '
        '印刷ToolStripMenuItem
        '
        Me.印刷ToolStripMenuItem.Name = "印刷ToolStripMenuItem"
        Me.印刷ToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.印刷ToolStripMenuItem.Text = "印　刷"
        '
        'ツールToolStripMenuItem
        '
        Me.ツールToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.部材ＣｈｅｃｋToolStripMenuItem, Me.火災ＣｈｅｃｋToolStripMenuItem, Me.劣化ＣｈｅｃｋToolStripMenuItem, Me.維持ＣｈｅｃｋToolStripMenuItem, Me.温熱ＣｈｅｃｋToolStripMenuItem, Me.空気ＣｈｅｃｋToolStripMenuItem, Me.光視ＣｈｅｃｋToolStripMenuItem, Me.音ＣｈｅｃｋToolStripMenuItem, Me.高齢ＣｈｅｃｋToolStripMenuItem})
        Me.ツールToolStripMenuItem.Name = "ツールToolStripMenuItem"
        Me.ツールToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.ツールToolStripMenuItem.Text = "ツール"
        '
        '部材ＣｈｅｃｋToolStripMenuItem
        '
        Me.部材ＣｈｅｃｋToolStripMenuItem.Name = "部材ＣｈｅｃｋToolStripMenuItem"
        Me.部材ＣｈｅｃｋToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.部材ＣｈｅｃｋToolStripMenuItem.Tag = "1"
        Me.部材ＣｈｅｃｋToolStripMenuItem.Text = "部材Ｃｈｅｃｋ"
        '
        '火災ＣｈｅｃｋToolStripMenuItem
        '
        Me.火災ＣｈｅｃｋToolStripMenuItem.Name = "火災ＣｈｅｃｋToolStripMenuItem"
        Me.火災ＣｈｅｃｋToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.火災ＣｈｅｃｋToolStripMenuItem.Tag = "2"
        Me.火災ＣｈｅｃｋToolStripMenuItem.Text = "火災Ｃｈｅｃｋ"
        '
        '劣化ＣｈｅｃｋToolStripMenuItem
        '
        Me.劣化ＣｈｅｃｋToolStripMenuItem.Name = "劣化ＣｈｅｃｋToolStripMenuItem"
        Me.劣化ＣｈｅｃｋToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.劣化ＣｈｅｃｋToolStripMenuItem.Tag = "3"
        Me.劣化ＣｈｅｃｋToolStripMenuItem.Text = "劣化Ｃｈｅｃｋ"
        '
        '維持ＣｈｅｃｋToolStripMenuItem
        '
        Me.維持ＣｈｅｃｋToolStripMenuItem.Name = "維持ＣｈｅｃｋToolStripMenuItem"
        Me.維持ＣｈｅｃｋToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.維持ＣｈｅｃｋToolStripMenuItem.Tag = "4"
        Me.維持ＣｈｅｃｋToolStripMenuItem.Text = "維持Ｃｈｅｃｋ"
        '
        '温熱ＣｈｅｃｋToolStripMenuItem
        '
        Me.温熱ＣｈｅｃｋToolStripMenuItem.Name = "温熱ＣｈｅｃｋToolStripMenuItem"
        Me.温熱ＣｈｅｃｋToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.温熱ＣｈｅｃｋToolStripMenuItem.Tag = "5"
        Me.温熱ＣｈｅｃｋToolStripMenuItem.Text = "温熱Ｃｈｅｃｋ"
        '
        '空気ＣｈｅｃｋToolStripMenuItem
        '
        Me.空気ＣｈｅｃｋToolStripMenuItem.Name = "空気ＣｈｅｃｋToolStripMenuItem"
        Me.空気ＣｈｅｃｋToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.空気ＣｈｅｃｋToolStripMenuItem.Tag = "6"
        Me.空気ＣｈｅｃｋToolStripMenuItem.Text = "空気Ｃｈｅｃｋ"
        '
        '光視ＣｈｅｃｋToolStripMenuItem
        '
        Me.光視ＣｈｅｃｋToolStripMenuItem.Name = "光視ＣｈｅｃｋToolStripMenuItem"
        Me.光視ＣｈｅｃｋToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.光視ＣｈｅｃｋToolStripMenuItem.Tag = "7"
        Me.光視ＣｈｅｃｋToolStripMenuItem.Text = "光視Ｃｈｅｃｋ"
        '
        '音ＣｈｅｃｋToolStripMenuItem
        '
        Me.音ＣｈｅｃｋToolStripMenuItem.Name = "音ＣｈｅｃｋToolStripMenuItem"
        Me.音ＣｈｅｃｋToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.音ＣｈｅｃｋToolStripMenuItem.Tag = "8"
        Me.音ＣｈｅｃｋToolStripMenuItem.Text = "音Ｃｈｅｃｋ"
        '
        '高齢ＣｈｅｃｋToolStripMenuItem
        '
        Me.高齢ＣｈｅｃｋToolStripMenuItem.Name = "高齢ＣｈｅｃｋToolStripMenuItem"
        Me.高齢ＣｈｅｃｋToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.高齢ＣｈｅｃｋToolStripMenuItem.Tag = "9"
        Me.高齢ＣｈｅｃｋToolStripMenuItem.Text = "高齢Ｃｈｅｃｋ"
        '
        '環境設定ToolStripMenuItem
        '
        Me.環境設定ToolStripMenuItem.Name = "環境設定ToolStripMenuItem"
        Me.環境設定ToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.環境設定ToolStripMenuItem.Text = "環境設定"
        '
        'ヘルプToolStripMenuItem
        '
        Me.ヘルプToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ヘルプToolStripMenuItem1, Me.ToolStripSeparator39, Me.小屋裏物置の関係法令ToolStripMenuItem, Me.柱金物補正１階ToolStripMenuItem, Me.静岡県特有ToolStripMenuItem, Me.軸組と一覧ToolStripMenuItem, Me.起動不具合ToolStripMenuItem, Me.赤枠異常ToolStripMenuItem, Me.ToolStripSeparator36, Me.免責ToolStripMenuItem, Me.ToolStripSeparator37, Me.バージョン情報ToolStripMenuItem})
        Me.ヘルプToolStripMenuItem.Name = "ヘルプToolStripMenuItem"
        Me.ヘルプToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.ヘルプToolStripMenuItem.Text = "ヘルプ"
        '
        'ヘルプToolStripMenuItem1
        '
        Me.ヘルプToolStripMenuItem1.Name = "ヘルプToolStripMenuItem1"
        Me.ヘルプToolStripMenuItem1.Size = New System.Drawing.Size(322, 22)
        Me.ヘルプToolStripMenuItem1.Text = "ヘルプ"
        '
        'ToolStripSeparator39
        '
        Me.ToolStripSeparator39.Name = "ToolStripSeparator39"
        Me.ToolStripSeparator39.Size = New System.Drawing.Size(319, 6)
        '
        '小屋裏物置の関係法令ToolStripMenuItem
        '
        Me.小屋裏物置の関係法令ToolStripMenuItem.Name = "小屋裏物置の関係法令ToolStripMenuItem"
        Me.小屋裏物置の関係法令ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.小屋裏物置の関係法令ToolStripMenuItem.Text = "・小屋裏物置の関係法令"
        '
        '柱金物補正１階ToolStripMenuItem
        '
        Me.柱金物補正１階ToolStripMenuItem.Name = "柱金物補正１階ToolStripMenuItem"
        Me.柱金物補正１階ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.柱金物補正１階ToolStripMenuItem.Text = "・１階より２階が不利な場合の１階金物補正"
        '
        '静岡県特有ToolStripMenuItem
        '
        Me.静岡県特有ToolStripMenuItem.Name = "静岡県特有ToolStripMenuItem"
        Me.静岡県特有ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.静岡県特有ToolStripMenuItem.Text = "・静岡県の物件で必要な係数"
        '
        '軸組と一覧ToolStripMenuItem
        '
        Me.軸組と一覧ToolStripMenuItem.Name = "軸組と一覧ToolStripMenuItem"
        Me.軸組と一覧ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.軸組と一覧ToolStripMenuItem.Text = "・軸組の金物と一覧表の内容が違う場合"
        '
        '起動不具合ToolStripMenuItem
        '
        Me.起動不具合ToolStripMenuItem.Name = "起動不具合ToolStripMenuItem"
        Me.起動不具合ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.起動不具合ToolStripMenuItem.Text = "・起動状態が、今までと違う場合"
        '
        '赤枠異常ToolStripMenuItem
        '
        Me.赤枠異常ToolStripMenuItem.Name = "赤枠異常ToolStripMenuItem"
        Me.赤枠異常ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.赤枠異常ToolStripMenuItem.Text = "・入力時、赤枠・赤線が予定と違う位置の場合"
        '
        'ToolStripSeparator36
        '
        Me.ToolStripSeparator36.Name = "ToolStripSeparator36"
        Me.ToolStripSeparator36.Size = New System.Drawing.Size(319, 6)
        '
        '免責ToolStripMenuItem
        '
        Me.免責ToolStripMenuItem.Name = "免責ToolStripMenuItem"
        Me.免責ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.免責ToolStripMenuItem.Text = "プログラム使用上の免責"
        '
        'ToolStripSeparator37
        '
        Me.ToolStripSeparator37.Name = "ToolStripSeparator37"
        Me.ToolStripSeparator37.Size = New System.Drawing.Size(319, 6)
        '
        'バージョン情報ToolStripMenuItem
        '
        Me.バージョン情報ToolStripMenuItem.Name = "バージョン情報ToolStripMenuItem"
        Me.バージョン情報ToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.バージョン情報ToolStripMenuItem.Text = "バージョン情報"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStrip新規作成, Me.ToolStrip開く, Me.ToolStrip保存, Me.ToolStripSeparator1, Me.ToolStrip印刷, Me.ToolStripSeparator2, Me.ToolStrip再表示, Me.ToolStrip戻る, Me.ToolStripSeparator3, Me.ToolStrip標準, Me.ToolStrip拡大１, Me.ToolStrip縮小, Me.ToolStrip拡大２, Me.ToolStrip上移動, Me.ToolStrip下移動, Me.ToolStrip左移動, Me.ToolStrip右移動, Me.ToolStripSeparator4, Me.ToolStrip概要, Me.ToolStrip１階, Me.ToolStrip２階, Me.ToolStrip３階, Me.ToolStripＲ階, Me.ToolStrip計算結果, Me.ToolStripＸ方向軸組, Me.ToolStripＹ方向軸組, Me.ToolStrip斜め軸組, Me.ToolStripSeparator5, Me.ToolStripヘルプ, Me.ToolStripSeparator40})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(990, 25)
        Me.ToolStrip1.TabIndex = 3
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStrip新規作成
        '
        Me.ToolStrip新規作成.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip新規作成.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStrip新規作成.Image = CType(resources.GetObject("ToolStrip新規作成.Image"), System.Drawing.Image)
        Me.ToolStrip新規作成.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip新規作成.Name = "ToolStrip新規作成"
        Me.ToolStrip新規作成.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip新規作成.Tag = "1"
        Me.ToolStrip新規作成.Text = "ToolStripButton1"
        Me.ToolStrip新規作成.ToolTipText = "新規作成"
        '
        'ToolStrip開く
        '
        Me.ToolStrip開く.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip開く.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.ToolStrip開く.Image = CType(resources.GetObject("ToolStrip開く.Image"), System.Drawing.Image)
        Me.ToolStrip開く.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip開く.Name = "ToolStrip開く"
        Me.ToolStrip開く.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip開く.Tag = "2"
        Me.ToolStrip開く.Text = "ToolStripButton2"
        Me.ToolStrip開く.ToolTipText = "開く"
        '
        'ToolStrip保存
        '
        Me.ToolStrip保存.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip保存.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.ToolStrip保存.Image = CType(resources.GetObject("ToolStrip保存.Image"), System.Drawing.Image)
        Me.ToolStrip保存.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip保存.Name = "ToolStrip保存"
        Me.ToolStrip保存.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip保存.Tag = "3"
        Me.ToolStrip保存.Text = "ToolStripButton3"
        Me.ToolStrip保存.ToolTipText = "保存"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStrip印刷
        '
        Me.ToolStrip印刷.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip印刷.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.ToolStrip印刷.Image = CType(resources.GetObject("ToolStrip印刷.Image"), System.Drawing.Image)
        Me.ToolStrip印刷.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip印刷.Name = "ToolStrip印刷"
        Me.ToolStrip印刷.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip印刷.Tag = "4"
        Me.ToolStrip印刷.Text = "ToolStripButton4"
        Me.ToolStrip印刷.ToolTipText = "印刷"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStrip再表示
        '
        Me.ToolStrip再表示.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip再表示.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.ToolStrip再表示.Image = CType(resources.GetObject("ToolStrip再表示.Image"), System.Drawing.Image)
        Me.ToolStrip再表示.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip再表示.Name = "ToolStrip再表示"
        Me.ToolStrip再表示.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip再表示.Tag = "5"
        Me.ToolStrip再表示.Text = "ToolStripButton5"
        Me.ToolStrip再表示.ToolTipText = "再表示"
        '
        'ToolStrip戻る
        '
        Me.ToolStrip戻る.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip戻る.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.ToolStrip戻る.Image = CType(resources.GetObject("ToolStrip戻る.Image"), System.Drawing.Image)
        Me.ToolStrip戻る.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip戻る.Name = "ToolStrip戻る"
        Me.ToolStrip戻る.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip戻る.Tag = "6"
        Me.ToolStrip戻る.Text = "ToolStripButton6"
        Me.ToolStrip戻る.ToolTipText = "戻る"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStrip標準
        '
        Me.ToolStrip標準.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip標準.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.ToolStrip標準.Image = CType(resources.GetObject("ToolStrip標準.Image"), System.Drawing.Image)
        Me.ToolStrip標準.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip標準.Name = "ToolStrip標準"
        Me.ToolStrip標準.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip標準.Tag = "7"
        Me.ToolStrip標準.Text = "ToolStripButton7"
        Me.ToolStrip標準.ToolTipText = "標準"
        '
        'ToolStrip拡大１
        '
        Me.ToolStrip拡大１.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip拡大１.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.ToolStrip拡大１.Image = CType(resources.GetObject("ToolStrip拡大１.Image"), System.Drawing.Image)
        Me.ToolStrip拡大１.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip拡大１.Name = "ToolStrip拡大１"
        Me.ToolStrip拡大１.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip拡大１.Tag = "8"
        Me.ToolStrip拡大１.Text = "ToolStripButton8"
        Me.ToolStrip拡大１.ToolTipText = "拡大１"
        '
        'ToolStrip縮小
        '
        Me.ToolStrip縮小.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip縮小.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.ToolStrip縮小.Image = CType(resources.GetObject("ToolStrip縮小.Image"), System.Drawing.Image)
        Me.ToolStrip縮小.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip縮小.Name = "ToolStrip縮小"
        Me.ToolStrip縮小.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip縮小.Tag = "9"
        Me.ToolStrip縮小.Text = "ToolStripButton9"
        Me.ToolStrip縮小.ToolTipText = "縮小"
        '
        'ToolStrip拡大２
        '
        Me.ToolStrip拡大２.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip拡大２.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.ToolStrip拡大２.Image = CType(resources.GetObject("ToolStrip拡大２.Image"), System.Drawing.Image)
        Me.ToolStrip拡大２.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip拡大２.Name = "ToolStrip拡大２"
        Me.ToolStrip拡大２.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip拡大２.Tag = "10"
        Me.ToolStrip拡大２.Text = "ToolStripButton10"
        Me.ToolStrip拡大２.ToolTipText = "拡大２"
        '
        'ToolStrip上移動
        '
        Me.ToolStrip上移動.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip上移動.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.ToolStrip上移動.Image = CType(resources.GetObject("ToolStrip上移動.Image"), System.Drawing.Image)
        Me.ToolStrip上移動.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip上移動.Name = "ToolStrip上移動"
        Me.ToolStrip上移動.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip上移動.Tag = "11"
        Me.ToolStrip上移動.Text = "ToolStripButton11"
        Me.ToolStrip上移動.ToolTipText = "上下移動"
        '
        'ToolStrip下移動
        '
        Me.ToolStrip下移動.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip下移動.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.ToolStrip下移動.Image = CType(resources.GetObject("ToolStrip下移動.Image"), System.Drawing.Image)
        Me.ToolStrip下移動.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip下移動.Name = "ToolStrip下移動"
        Me.ToolStrip下移動.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip下移動.Tag = "12"
        Me.ToolStrip下移動.Text = "ToolStripButton12"
        Me.ToolStrip下移動.ToolTipText = "上下移動"
        '
        'ToolStrip左移動
        '
        Me.ToolStrip左移動.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip左移動.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.ToolStrip左移動.Image = CType(resources.GetObject("ToolStrip左移動.Image"), System.Drawing.Image)
        Me.ToolStrip左移動.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip左移動.Name = "ToolStrip左移動"
        Me.ToolStrip左移動.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip左移動.Tag = "13"
        Me.ToolStrip左移動.Text = "ToolStripButton13"
        Me.ToolStrip左移動.ToolTipText = "左右移動"
        '
        'ToolStrip右移動
        '
        Me.ToolStrip右移動.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip右移動.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.ToolStrip右移動.Image = CType(resources.GetObject("ToolStrip右移動.Image"), System.Drawing.Image)
        Me.ToolStrip右移動.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip右移動.Name = "ToolStrip右移動"
        Me.ToolStrip右移動.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip右移動.Tag = "14"
        Me.ToolStrip右移動.Text = "ToolStripButton14"
        Me.ToolStrip右移動.ToolTipText = "左右移動"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStrip概要
        '
        Me.ToolStrip概要.BackColor = System.Drawing.Color.Black
        Me.ToolStrip概要.CheckOnClick = True
        Me.ToolStrip概要.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip概要.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.ToolStrip概要.Image = CType(resources.GetObject("ToolStrip概要.Image"), System.Drawing.Image)
        Me.ToolStrip概要.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip概要.Name = "ToolStrip概要"
        Me.ToolStrip概要.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip概要.Tag = "15"
        Me.ToolStrip概要.Text = "ToolStripButton15"
        Me.ToolStrip概要.ToolTipText = "概要"
        '
        'ToolStrip１階
        '
        Me.ToolStrip１階.BackColor = System.Drawing.Color.Black
        Me.ToolStrip１階.CheckOnClick = True
        Me.ToolStrip１階.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip１階.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.ToolStrip１階.ForeColor = System.Drawing.Color.Black
        Me.ToolStrip１階.Image = CType(resources.GetObject("ToolStrip１階.Image"), System.Drawing.Image)
        Me.ToolStrip１階.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip１階.Name = "ToolStrip１階"
        Me.ToolStrip１階.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip１階.Tag = "16"
        Me.ToolStrip１階.Text = "ToolStripButton16"
        Me.ToolStrip１階.ToolTipText = "１階"
        '
        'ToolStrip２階
        '
        Me.ToolStrip２階.BackColor = System.Drawing.Color.Black
        Me.ToolStrip２階.CheckOnClick = True
        Me.ToolStrip２階.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip２階.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.ToolStrip２階.Image = CType(resources.GetObject("ToolStrip２階.Image"), System.Drawing.Image)
        Me.ToolStrip２階.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip２階.Name = "ToolStrip２階"
        Me.ToolStrip２階.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip２階.Tag = "17"
        Me.ToolStrip２階.Text = "ToolStripButton17"
        Me.ToolStrip２階.ToolTipText = "２階"
        '
        'ToolStrip３階
        '
        Me.ToolStrip３階.BackColor = System.Drawing.Color.Black
        Me.ToolStrip３階.CheckOnClick = True
        Me.ToolStrip３階.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip３階.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.ToolStrip３階.Image = CType(resources.GetObject("ToolStrip３階.Image"), System.Drawing.Image)
        Me.ToolStrip３階.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip３階.Name = "ToolStrip３階"
        Me.ToolStrip３階.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip３階.Tag = "18"
        Me.ToolStrip３階.Text = "ToolStripButton18"
        Me.ToolStrip３階.ToolTipText = "３階"
        '
        'ToolStripＲ階
        '
        Me.ToolStripＲ階.BackColor = System.Drawing.Color.Black
        Me.ToolStripＲ階.CheckOnClick = True
        Me.ToolStripＲ階.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripＲ階.Image = CType(resources.GetObject("ToolStripＲ階.Image"), System.Drawing.Image)
        Me.ToolStripＲ階.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripＲ階.Name = "ToolStripＲ階"
        Me.ToolStripＲ階.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripＲ階.Tag = "25"
        Me.ToolStripＲ階.Text = "ToolStripButton1"
        Me.ToolStripＲ階.ToolTipText = "Ｒ階"
        '
        'ToolStrip計算結果
        '
        Me.ToolStrip計算結果.BackColor = System.Drawing.Color.Black
        Me.ToolStrip計算結果.CheckOnClick = True
        Me.ToolStrip計算結果.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip計算結果.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.ToolStrip計算結果.Image = CType(resources.GetObject("ToolStrip計算結果.Image"), System.Drawing.Image)
        Me.ToolStrip計算結果.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip計算結果.Name = "ToolStrip計算結果"
        Me.ToolStrip計算結果.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip計算結果.Tag = "19"
        Me.ToolStrip計算結果.Text = "ToolStripButton19"
        Me.ToolStrip計算結果.ToolTipText = "計算結果"
        '
        'ToolStripＸ方向軸組
        '
        Me.ToolStripＸ方向軸組.BackColor = System.Drawing.Color.Black
        Me.ToolStripＸ方向軸組.CheckOnClick = True
        Me.ToolStripＸ方向軸組.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripＸ方向軸組.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.ToolStripＸ方向軸組.Image = CType(resources.GetObject("ToolStripＸ方向軸組.Image"), System.Drawing.Image)
        Me.ToolStripＸ方向軸組.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripＸ方向軸組.Name = "ToolStripＸ方向軸組"
        Me.ToolStripＸ方向軸組.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripＸ方向軸組.Tag = "20"
        Me.ToolStripＸ方向軸組.Text = "ToolStripButton20"
        Me.ToolStripＸ方向軸組.ToolTipText = "Ｘ方向軸組"
        '
        'ToolStripＹ方向軸組
        '
        Me.ToolStripＹ方向軸組.BackColor = System.Drawing.Color.Black
        Me.ToolStripＹ方向軸組.CheckOnClick = True
        Me.ToolStripＹ方向軸組.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripＹ方向軸組.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.ToolStripＹ方向軸組.Image = CType(resources.GetObject("ToolStripＹ方向軸組.Image"), System.Drawing.Image)
        Me.ToolStripＹ方向軸組.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripＹ方向軸組.Name = "ToolStripＹ方向軸組"
        Me.ToolStripＹ方向軸組.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripＹ方向軸組.Tag = "21"
        Me.ToolStripＹ方向軸組.Text = "ToolStripButton21"
        Me.ToolStripＹ方向軸組.ToolTipText = "Ｙ方向軸組"
        '
        'ToolStrip斜め軸組
        '
        Me.ToolStrip斜め軸組.BackColor = System.Drawing.Color.Black
        Me.ToolStrip斜め軸組.CheckOnClick = True
        Me.ToolStrip斜め軸組.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip斜め軸組.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.ToolStrip斜め軸組.Image = CType(resources.GetObject("ToolStrip斜め軸組.Image"), System.Drawing.Image)
        Me.ToolStrip斜め軸組.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip斜め軸組.Name = "ToolStrip斜め軸組"
        Me.ToolStrip斜め軸組.Size = New System.Drawing.Size(23, 22)
        Me.ToolStrip斜め軸組.Tag = "22"
        Me.ToolStrip斜め軸組.Text = "ToolStripButton22"
        Me.ToolStrip斜め軸組.ToolTipText = "斜め軸組"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripヘルプ
        '
        Me.ToolStripヘルプ.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripヘルプ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.ToolStripヘルプ.Image = CType(resources.GetObject("ToolStripヘルプ.Image"), System.Drawing.Image)
        Me.ToolStripヘルプ.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripヘルプ.Name = "ToolStripヘルプ"
        Me.ToolStripヘルプ.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripヘルプ.Tag = "23"
        Me.ToolStripヘルプ.Text = "ToolStripButton23"
        Me.ToolStripヘルプ.ToolTipText = "Drag&Drop"
        '
        'ToolStripSeparator40
        '
        Me.ToolStripSeparator40.Name = "ToolStripSeparator40"
        Me.ToolStripSeparator40.Size = New System.Drawing.Size(6, 25)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton壁長ライン)
        Me.GroupBox1.Controls.Add(Me.RadioButton面積ライン)
        Me.GroupBox1.Controls.Add(Me.RadioButton床剛性)
        Me.GroupBox1.Controls.Add(Me.RadioButtonバルコニー)
        Me.GroupBox1.Controls.Add(Me.RadioButton準耐力壁)
        Me.GroupBox1.Controls.Add(Me.RadioButton耐力壁線)
        Me.GroupBox1.Controls.Add(Me.RadioButton部屋線消去)
        Me.GroupBox1.Controls.Add(Me.RadioButton小屋裏物置)
        Me.GroupBox1.Controls.Add(Me.RadioButton床面積入力)
        Me.GroupBox1.Controls.Add(Me.RadioButton梁入力)
        Me.GroupBox1.Controls.Add(Me.RadioButton柱入力)
        Me.GroupBox1.Controls.Add(Me.RadioButton通り芯入力)
        Me.GroupBox1.Controls.Add(Me.RadioButton壁入力)
        Me.GroupBox1.Controls.Add(Me.RadioButton床入力)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 49)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(55, 176)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Visible = False
        '
        'RadioButton壁長ライン
        '
        Me.RadioButton壁長ライン.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁長ライン.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁長ライン.Image = CType(resources.GetObject("RadioButton壁長ライン.Image"), System.Drawing.Image)
        Me.RadioButton壁長ライン.Location = New System.Drawing.Point(27, 148)
        Me.RadioButton壁長ライン.Name = "RadioButton壁長ライン"
        Me.RadioButton壁長ライン.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁長ライン.TabIndex = 20
        Me.RadioButton壁長ライン.TabStop = True
        Me.RadioButton壁長ライン.Tag = "14"
        Me.ToolTip1.SetToolTip(Me.RadioButton壁長ライン, "壁長ライン")
        Me.RadioButton壁長ライン.UseVisualStyleBackColor = False
        '
        'RadioButton面積ライン
        '
        Me.RadioButton面積ライン.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton面積ライン.BackColor = System.Drawing.Color.Lime
        Me.RadioButton面積ライン.Image = CType(resources.GetObject("RadioButton面積ライン.Image"), System.Drawing.Image)
        Me.RadioButton面積ライン.Location = New System.Drawing.Point(4, 148)
        Me.RadioButton面積ライン.Name = "RadioButton面積ライン"
        Me.RadioButton面積ライン.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton面積ライン.TabIndex = 19
        Me.RadioButton面積ライン.TabStop = True
        Me.RadioButton面積ライン.Tag = "13"
        Me.ToolTip1.SetToolTip(Me.RadioButton面積ライン, "床面積ライン")
        Me.RadioButton面積ライン.UseVisualStyleBackColor = False
        '
        'RadioButton床剛性
        '
        Me.RadioButton床剛性.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton床剛性.BackColor = System.Drawing.Color.Lime
        Me.RadioButton床剛性.Image = CType(resources.GetObject("RadioButton床剛性.Image"), System.Drawing.Image)
        Me.RadioButton床剛性.Location = New System.Drawing.Point(4, 125)
        Me.RadioButton床剛性.Name = "RadioButton床剛性"
        Me.RadioButton床剛性.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton床剛性.TabIndex = 18
        Me.RadioButton床剛性.TabStop = True
        Me.RadioButton床剛性.Tag = "11"
        Me.ToolTip1.SetToolTip(Me.RadioButton床剛性, "床剛性")
        Me.RadioButton床剛性.UseVisualStyleBackColor = False
        '
        'RadioButtonバルコニー
        '
        Me.RadioButtonバルコニー.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonバルコニー.BackColor = System.Drawing.Color.Lime
        Me.RadioButtonバルコニー.Image = CType(resources.GetObject("RadioButtonバルコニー.Image"), System.Drawing.Image)
        Me.RadioButtonバルコニー.Location = New System.Drawing.Point(4, 102)
        Me.RadioButtonバルコニー.Name = "RadioButtonバルコニー"
        Me.RadioButtonバルコニー.Size = New System.Drawing.Size(24, 24)
        Me.RadioButtonバルコニー.TabIndex = 17
        Me.RadioButtonバルコニー.TabStop = True
        Me.RadioButtonバルコニー.Tag = "9"
        Me.ToolTip1.SetToolTip(Me.RadioButtonバルコニー, "性能表示計算だけ使用する" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "バルコニー等")
        Me.RadioButtonバルコニー.UseVisualStyleBackColor = False
        '
        'RadioButton準耐力壁
        '
        Me.RadioButton準耐力壁.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton準耐力壁.BackColor = System.Drawing.Color.Lime
        Me.RadioButton準耐力壁.Image = CType(resources.GetObject("RadioButton準耐力壁.Image"), System.Drawing.Image)
        Me.RadioButton準耐力壁.Location = New System.Drawing.Point(27, 102)
        Me.RadioButton準耐力壁.Name = "RadioButton準耐力壁"
        Me.RadioButton準耐力壁.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton準耐力壁.TabIndex = 16
        Me.RadioButton準耐力壁.TabStop = True
        Me.RadioButton準耐力壁.Tag = "10"
        Me.ToolTip1.SetToolTip(Me.RadioButton準耐力壁, "準耐力壁等")
        Me.RadioButton準耐力壁.UseVisualStyleBackColor = False
        '
        'RadioButton耐力壁線
        '
        Me.RadioButton耐力壁線.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton耐力壁線.BackColor = System.Drawing.Color.Lime
    End Sub

End Class
