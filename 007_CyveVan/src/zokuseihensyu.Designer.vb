Partial Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(zokuseihensyu))
        Me.Group壁倍率 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.RadioButton特殊T = New System.Windows.Forms.RadioButton()
        Me.RadioButton特殊S = New System.Windows.Forms.RadioButton()
        Me.RadioButton特殊R = New System.Windows.Forms.RadioButton()
        Me.RadioButton特殊Q = New System.Windows.Forms.RadioButton()
        Me.RadioButton特殊P = New System.Windows.Forms.RadioButton()
        Me.RadioButton特殊O = New System.Windows.Forms.RadioButton()
        Me.RadioButton特殊N = New System.Windows.Forms.RadioButton()
        Me.RadioButton特殊M = New System.Windows.Forms.RadioButton()
        Me.RadioButton特殊L = New System.Windows.Forms.RadioButton()
        Me.RadioButton特殊K = New System.Windows.Forms.RadioButton()
        Me.RadioButton特殊J = New System.Windows.Forms.RadioButton()
        Me.RadioButton特殊I = New System.Windows.Forms.RadioButton()
        Me.RadioButton特殊H = New System.Windows.Forms.RadioButton()
        Me.RadioButton特殊G = New System.Windows.Forms.RadioButton()
        Me.RadioButton特殊F = New System.Windows.Forms.RadioButton()
        Me.RadioButton特殊E = New System.Windows.Forms.RadioButton()
        Me.RadioButton特殊D = New System.Windows.Forms.RadioButton()
        Me.RadioButton特殊C = New System.Windows.Forms.RadioButton()
        Me.RadioButton特殊B = New System.Windows.Forms.RadioButton()
        Me.RadioButton特殊A = New System.Windows.Forms.RadioButton()
        Me.RadioButton特殊壁 = New System.Windows.Forms.RadioButton()
        Me.RadioButton壁50 = New System.Windows.Forms.RadioButton()
        Me.RadioButton壁45 = New System.Windows.Forms.RadioButton()
        Me.RadioButton壁40 = New System.Windows.Forms.RadioButton()
        Me.RadioButton壁35 = New System.Windows.Forms.RadioButton()
        Me.RadioButton壁30 = New System.Windows.Forms.RadioButton()
        Me.RadioButton壁25 = New System.Windows.Forms.RadioButton()
        Me.RadioButton壁20 = New System.Windows.Forms.RadioButton()
        Me.RadioButton壁15 = New System.Windows.Forms.RadioButton()
        Me.RadioButton壁10 = New System.Windows.Forms.RadioButton()
        Me.RadioButton壁05 = New System.Windows.Forms.RadioButton()
        Me.Check仕様読込 = New System.Windows.Forms.CheckBox()
        Me.Group基準点 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RadioButtonＹ方向 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonＸ方向 = New System.Windows.Forms.RadioButton()
        Me.Radio基準ＲＤ = New System.Windows.Forms.RadioButton()
        Me.Radio基準ＣＤ = New System.Windows.Forms.RadioButton()
        Me.Radio基準ＬＤ = New System.Windows.Forms.RadioButton()
        Me.Radio基準ＲＭ = New System.Windows.Forms.RadioButton()
        Me.Radio基準ＣＭ = New System.Windows.Forms.RadioButton()
        Me.Radio基準ＬＭ = New System.Windows.Forms.RadioButton()
        Me.Radio基準ＲＵ = New System.Windows.Forms.RadioButton()
        Me.Radio基準ＣＵ = New System.Windows.Forms.RadioButton()
        Me.Radio基準ＬＵ = New System.Windows.Forms.RadioButton()
        Me.Group大きさ = New System.Windows.Forms.GroupBox()
        Me.TextＸ方向長 = New System.Windows.Forms.TextBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Text斜め軸増減 = New System.Windows.Forms.TextBox()
        Me.TextＹ方向増減 = New System.Windows.Forms.TextBox()
        Me.TextＸ方向増減 = New System.Windows.Forms.TextBox()
        Me.Text斜め軸長 = New System.Windows.Forms.TextBox()
        Me.TextＹ方向長 = New System.Windows.Forms.TextBox()
        Me.Group基準座標 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextＹ座標オフセット = New System.Windows.Forms.TextBox()
        Me.TextＹ座標基準 = New System.Windows.Forms.TextBox()
        Me.TextＸ座標オフセット = New System.Windows.Forms.TextBox()
        Me.TextＸ座標基準 = New System.Windows.Forms.TextBox()
        Me.Group部屋種類 = New System.Windows.Forms.GroupBox()
        Me.RadioButton13 = New System.Windows.Forms.RadioButton()
        Me.RadioButton12 = New System.Windows.Forms.RadioButton()
        Me.RadioButton11 = New System.Windows.Forms.RadioButton()
        Me.RadioButton10 = New System.Windows.Forms.RadioButton()
        Me.RadioButton9 = New System.Windows.Forms.RadioButton()
        Me.Group物置高 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label物置最大高 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Text物置高 = New System.Windows.Forms.TextBox()
        Me.Group部屋名 = New System.Windows.Forms.GroupBox()
        Me.ButtonRadio部屋名Bal = New System.Windows.Forms.Button()
        Me.Button部屋名削除 = New System.Windows.Forms.Button()
        Me.Button部屋名追加 = New System.Windows.Forms.Button()
        Me.Check部屋名非表示 = New System.Windows.Forms.CheckBox()
        Me.Combo部屋名 = New System.Windows.Forms.ComboBox()
        Me.Group筋かい方向 = New System.Windows.Forms.GroupBox()
        Me.Radio筋かい変更有 = New System.Windows.Forms.RadioButton()
        Me.Radio筋かい変更無 = New System.Windows.Forms.RadioButton()
        Me.Group筋かい = New System.Windows.Forms.GroupBox()
        Me.Radio筋かい902 = New System.Windows.Forms.RadioButton()
        Me.Radio筋かい452 = New System.Windows.Forms.RadioButton()
        Me.Radio筋かい302 = New System.Windows.Forms.RadioButton()
        Me.Radio筋かい90 = New System.Windows.Forms.RadioButton()
        Me.Radio筋かい45 = New System.Windows.Forms.RadioButton()
        Me.Radio筋かい30 = New System.Windows.Forms.RadioButton()
        Me.Radio筋かい無 = New System.Windows.Forms.RadioButton()
        Me.Group帖数 = New System.Windows.Forms.GroupBox()
        Me.Radio帖数125 = New System.Windows.Forms.RadioButton()
        Me.Radio帖数10h = New System.Windows.Forms.RadioButton()
        Me.Radio帖数10v = New System.Windows.Forms.RadioButton()
        Me.Radio帖数8 = New System.Windows.Forms.RadioButton()
        Me.Radio帖数6h = New System.Windows.Forms.RadioButton()
        Me.Radio帖数6v = New System.Windows.Forms.RadioButton()
        Me.Radio帖数45 = New System.Windows.Forms.RadioButton()
        Me.Radio帖数3h = New System.Windows.Forms.RadioButton()
        Me.Radio帖数3v = New System.Windows.Forms.RadioButton()
        Me.Radio帖数2 = New System.Windows.Forms.RadioButton()
        Me.Radio帖数1h = New System.Windows.Forms.RadioButton()
        Me.Radio帖数1v = New System.Windows.Forms.RadioButton()
        Me.Radio帖数05 = New System.Windows.Forms.RadioButton()
        Me.Radio帖数直 = New System.Windows.Forms.RadioButton()
        Me.Group通芯名 = New System.Windows.Forms.GroupBox()
        Me.Label通り芯元 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Text任意軸名 = New System.Windows.Forms.TextBox()
        Me.Group回転 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Text回転角度 = New System.Windows.Forms.TextBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Group床属性 = New System.Windows.Forms.GroupBox()
        Me.Radio面積重心考慮無 = New System.Windows.Forms.RadioButton()
        Me.Radio面積考慮有重心考慮無 = New System.Windows.Forms.RadioButton()
        Me.Radio面積重心考慮有 = New System.Windows.Forms.RadioButton()
        Me.Group接合金物 = New System.Windows.Forms.GroupBox()
        Me.Label金符56超 = New System.Windows.Forms.Label()
        Me.Label金符56 = New System.Windows.Forms.Label()
        Me.Label金符47 = New System.Windows.Forms.Label()
        Me.Label金符37 = New System.Windows.Forms.Label()
        Me.Label金符28 = New System.Windows.Forms.Label()
        Me.Label金符18 = New System.Windows.Forms.Label()
        Me.Label金符16 = New System.Windows.Forms.Label()
        Me.Label金符14 = New System.Windows.Forms.Label()
        Me.Label金符10 = New System.Windows.Forms.Label()
        Me.Label金符065 = New System.Windows.Forms.Label()
        Me.Label金符00 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.Radio接金56 = New System.Windows.Forms.RadioButton()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Radio接金065 = New System.Windows.Forms.RadioButton()
        Me.Radio接金47 = New System.Windows.Forms.RadioButton()
        Me.Radio接金10 = New System.Windows.Forms.RadioButton()
        Me.Radio接金37 = New System.Windows.Forms.RadioButton()
        Me.Radio接金14 = New System.Windows.Forms.RadioButton()
        Me.Radio接金28 = New System.Windows.Forms.RadioButton()
        Me.Radio接金16 = New System.Windows.Forms.RadioButton()
        Me.Radio接金18 = New System.Windows.Forms.RadioButton()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Group壁種類 = New System.Windows.Forms.GroupBox()
        Me.Radio性能壁小窓 = New System.Windows.Forms.RadioButton()
        Me.Radio性能壁腰中 = New System.Windows.Forms.RadioButton()
        Me.Radio性能壁腰大 = New System.Windows.Forms.RadioButton()
        Me.Radio性能壁掃出 = New System.Windows.Forms.RadioButton()
        Me.Radio性能壁準耐 = New System.Windows.Forms.RadioButton()
        Me.Group性能壁倍率 = New System.Windows.Forms.GroupBox()
        Me.Label性能壁倍率 = New System.Windows.Forms.Label()
        Me.Group用途 = New System.Windows.Forms.GroupBox()
        Me.Radio用途その他 = New System.Windows.Forms.RadioButton()
        Me.Radio用途バルコニー = New System.Windows.Forms.RadioButton()
        Me.Group水平構面 = New System.Windows.Forms.GroupBox()
        Me.Radio面材４５ = New System.Windows.Forms.RadioButton()
        Me.Radio面材４４ = New System.Windows.Forms.RadioButton()
        Me.Radio面材４３ = New System.Windows.Forms.RadioButton()
        Me.Radio面材４２ = New System.Windows.Forms.RadioButton()
        Me.Radio面材４１ = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Radio面材０ = New System.Windows.Forms.RadioButton()
        Me.Radio面材２０ = New System.Windows.Forms.RadioButton()
        Me.Radio面材１９ = New System.Windows.Forms.RadioButton()
        Me.Radio面材１８ = New System.Windows.Forms.RadioButton()
        Me.Radio面材１７ = New System.Windows.Forms.RadioButton()
        Me.Radio面材１６ = New System.Windows.Forms.RadioButton()
        Me.Radio面材１５ = New System.Windows.Forms.RadioButton()
        Me.Radio面材１４ = New System.Windows.Forms.RadioButton()
        Me.Radio面材１３ = New System.Windows.Forms.RadioButton()
        Me.Radio面材１２ = New System.Windows.Forms.RadioButton()
        Me.Radio面材１１ = New System.Windows.Forms.RadioButton()
        Me.Radio面材１０ = New System.Windows.Forms.RadioButton()
        Me.Radio面材９ = New System.Windows.Forms.RadioButton()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Radio面材７ = New System.Windows.Forms.RadioButton()
        Me.Radio面材６ = New System.Windows.Forms.RadioButton()
        Me.Radio面材５ = New System.Windows.Forms.RadioButton()
        Me.Radio面材４ = New System.Windows.Forms.RadioButton()
        Me.Radio面材３ = New System.Windows.Forms.RadioButton()
        Me.Radio面材２ = New System.Windows.Forms.RadioButton()
        Me.Radio面材８ = New System.Windows.Forms.RadioButton()
        Me.Radio面材１ = New System.Windows.Forms.RadioButton()
        Me.Group火打梁 = New System.Windows.Forms.GroupBox()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Text火打Ｙオフセット = New System.Windows.Forms.TextBox()
        Me.Text火打Ｘオフセット = New System.Windows.Forms.TextBox()
        Me.Radio火打木３ = New System.Windows.Forms.RadioButton()
        Me.Radio火打金１ = New System.Windows.Forms.RadioButton()
        Me.Radio火打木２ = New System.Windows.Forms.RadioButton()
        Me.Radio火打金２ = New System.Windows.Forms.RadioButton()
        Me.Radio火打木１ = New System.Windows.Forms.RadioButton()
        Me.Radio火打金３ = New System.Windows.Forms.RadioButton()
        Me.Group床区画 = New System.Windows.Forms.GroupBox()
        Me.Text区画名称 = New System.Windows.Forms.TextBox()
        Me.GroupBox31 = New System.Windows.Forms.GroupBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Textゾーン２補正距離 = New System.Windows.Forms.TextBox()
        Me.Textゾーン２補正床倍 = New System.Windows.Forms.TextBox()
        Me.Textゾーン２補正種類 = New System.Windows.Forms.TextBox()
        Me.Label最短距離 = New System.Windows.Forms.Label()
        Me.Label区画線間距離 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Text最短距離２ = New System.Windows.Forms.TextBox()
        Me.Text最短距離１ = New System.Windows.Forms.TextBox()
        Me.Text区画面積 = New System.Windows.Forms.TextBox()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Textゾーン１補正距離 = New System.Windows.Forms.TextBox()
        Me.Textゾーン１補正床倍 = New System.Windows.Forms.TextBox()
        Me.Textゾーン１補正種類 = New System.Windows.Forms.TextBox()
        Me.Group床倍率合成 = New System.Windows.Forms.GroupBox()
        Me.GroupBox30 = New System.Windows.Forms.GroupBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Text合成ゾーン２４距離 = New System.Windows.Forms.TextBox()
        Me.Text合成ゾーン２４床倍 = New System.Windows.Forms.TextBox()
        Me.Text合成ゾーン２４種類 = New System.Windows.Forms.TextBox()
        Me.GroupBox29 = New System.Windows.Forms.GroupBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Text合成ゾーン１３距離 = New System.Windows.Forms.TextBox()
        Me.Text合成ゾーン１３床倍 = New System.Windows.Forms.TextBox()
        Me.Text合成ゾーン１３種類 = New System.Windows.Forms.TextBox()
        Me.GroupBox28 = New System.Windows.Forms.GroupBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Text合成ゾーン４床量 = New System.Windows.Forms.TextBox()
        Me.Text合成ゾーン４距離 = New System.Windows.Forms.TextBox()
        Me.Text合成ゾーン４床倍 = New System.Windows.Forms.TextBox()
        Me.Text合成ゾーン４種類 = New System.Windows.Forms.TextBox()
        Me.GroupBox27 = New System.Windows.Forms.GroupBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Text合成ゾーン３床量 = New System.Windows.Forms.TextBox()
        Me.Text合成ゾーン３距離 = New System.Windows.Forms.TextBox()
        Me.Text合成ゾーン３床倍 = New System.Windows.Forms.TextBox()
        Me.Text合成ゾーン３種類 = New System.Windows.Forms.TextBox()
        Me.GroupBox26 = New System.Windows.Forms.GroupBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Text合成ゾーン２床量 = New System.Windows.Forms.TextBox()
        Me.Text合成ゾーン２距離 = New System.Windows.Forms.TextBox()
        Me.Text合成ゾーン２床倍 = New System.Windows.Forms.TextBox()
        Me.Text合成ゾーン２種類 = New System.Windows.Forms.TextBox()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Text合成ゾーン１床量 = New System.Windows.Forms.TextBox()
        Me.Text合成ゾーン１距離 = New System.Windows.Forms.TextBox()
        Me.Text合成ゾーン１床倍 = New System.Windows.Forms.TextBox()
        Me.Text合成ゾーン１種類 = New System.Windows.Forms.TextBox()
        Me.Group面材種類 = New System.Windows.Forms.GroupBox()
        Me.Label面材 = New System.Windows.Forms.Label()
        Me.RadioButton準壁6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton準壁5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton準壁4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton準壁3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton準壁2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton準壁1 = New System.Windows.Forms.RadioButton()
        Me.Button設定 = New System.Windows.Forms.Button()
        Me.Button終了 = New System.Windows.Forms.Button()
        Me.Button呼出 = New System.Windows.Forms.Button()
        Me.Button合成 = New System.Windows.Forms.Button()
        Me.Button転写 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.RadioT1 = New System.Windows.Forms.RadioButton()
        Me.RadioT2 = New System.Windows.Forms.RadioButton()
        Me.RadioT3 = New System.Windows.Forms.RadioButton()
        Me.Radioなし = New System.Windows.Forms.RadioButton()
        Me.Radio壁線方向基点1 = New System.Windows.Forms.RadioButton()
        Me.Radio壁線方向基点2 = New System.Windows.Forms.RadioButton()
        Me.Button呼出2 = New System.Windows.Forms.Button()
        Me.Button初期 = New System.Windows.Forms.Button()
        Me.Button計算 = New System.Windows.Forms.Button()
        Me.Button数値計算変更 = New System.Windows.Forms.Button()
        Me.Button床剛性表示 = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Group胴差し柱接合 = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label出隅１ = New System.Windows.Forms.Label()
        Me.Label出隅２ = New System.Windows.Forms.Label()
        Me.Group布基礎仕様 = New System.Windows.Forms.GroupBox()
        Me.Radio布２階建以上 = New System.Windows.Forms.RadioButton()
        Me.Radio布平家部 = New System.Windows.Forms.RadioButton()
        Me.Radio布算定無し = New System.Windows.Forms.RadioButton()
        Me.Group壁線方向距離 = New System.Windows.Forms.GroupBox()
        Me.Button床区画線変更 = New System.Windows.Forms.Button()
        Me.Text壁線方向距離変更 = New System.Windows.Forms.TextBox()
        Me.Group壁仕様 = New System.Windows.Forms.GroupBox()
        Me.Radio壁仕様8 = New System.Windows.Forms.RadioButton()
        Me.Radio壁仕様7 = New System.Windows.Forms.RadioButton()
        Me.Radio壁仕様6 = New System.Windows.Forms.RadioButton()
        Me.Radio壁仕様5 = New System.Windows.Forms.RadioButton()
        Me.Radio壁仕様4 = New System.Windows.Forms.RadioButton()
        Me.Radio壁仕様3 = New System.Windows.Forms.RadioButton()
        Me.Radio壁仕様2 = New System.Windows.Forms.RadioButton()
        Me.Radio壁仕様1 = New System.Windows.Forms.RadioButton()
        Me.ListBox8 = New System.Windows.Forms.ListBox()
        Me.Group火打床倍率 = New System.Windows.Forms.GroupBox()
        Me.Label情報 = New System.Windows.Forms.Label()
        Me.Label床倍率 = New System.Windows.Forms.Label()
        Me.Label負担面積 = New System.Windows.Forms.Label()
        Me.Label本数 = New System.Windows.Forms.Label()
        Me.Label仕様番号 = New System.Windows.Forms.Label()
        Me.Label区画面積 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Group小屋太陽 = New System.Windows.Forms.GroupBox()
        Me.Radio小屋太陽２ = New System.Windows.Forms.RadioButton()
        Me.Radio小屋太陽１ = New System.Windows.Forms.RadioButton()
        Me.Group壁倍率.SuspendLayout()
        Me.Group基準点.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Group大きさ.SuspendLayout()
        Me.Group基準座標.SuspendLayout()
        Me.Group部屋種類.SuspendLayout()
        Me.Group物置高.SuspendLayout()
        Me.Group部屋名.SuspendLayout()
        Me.Group筋かい方向.SuspendLayout()
        Me.Group筋かい.SuspendLayout()
        Me.Group帖数.SuspendLayout()
        Me.Group通芯名.SuspendLayout()
        Me.Group回転.SuspendLayout()
        Me.Group床属性.SuspendLayout()
        Me.Group接合金物.SuspendLayout()
        Me.Group壁種類.SuspendLayout()
        Me.Group性能壁倍率.SuspendLayout()
        Me.Group用途.SuspendLayout()
        Me.Group水平構面.SuspendLayout()
        Me.Group火打梁.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.Group床区画.SuspendLayout()
        Me.GroupBox31.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.Group床倍率合成.SuspendLayout()
        Me.GroupBox30.SuspendLayout()
        Me.GroupBox29.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.Group面材種類.SuspendLayout()
        Me.Group胴差し柱接合.SuspendLayout()
        Me.Group布基礎仕様.SuspendLayout()
        Me.Group壁線方向距離.SuspendLayout()
        Me.Group壁仕様.SuspendLayout()
        Me.Group火打床倍率.SuspendLayout()
        Me.Group小屋太陽.SuspendLayout()
        Me.SuspendLayout()
        '
        'Group壁倍率
        '
        Me.Group壁倍率.BackColor = System.Drawing.SystemColors.Control
        Me.Group壁倍率.Controls.Add(Me.Label1)
        Me.Group壁倍率.Controls.Add(Me.TextBox1)
        Me.Group壁倍率.Controls.Add(Me.RadioButton特殊T)
        Me.Group壁倍率.Controls.Add(Me.RadioButton特殊S)
        Me.Group壁倍率.Controls.Add(Me.RadioButton特殊R)
        Me.Group壁倍率.Controls.Add(Me.RadioButton特殊Q)
        Me.Group壁倍率.Controls.Add(Me.RadioButton特殊P)
        Me.Group壁倍率.Controls.Add(Me.RadioButton特殊O)
        Me.Group壁倍率.Controls.Add(Me.RadioButton特殊N)
        Me.Group壁倍率.Controls.Add(Me.RadioButton特殊M)
        Me.Group壁倍率.Controls.Add(Me.RadioButton特殊L)
        Me.Group壁倍率.Controls.Add(Me.RadioButton特殊K)
        Me.Group壁倍率.Controls.Add(Me.RadioButton特殊J)
        Me.Group壁倍率.Controls.Add(Me.RadioButton特殊I)
        Me.Group壁倍率.Controls.Add(Me.RadioButton特殊H)
        Me.Group壁倍率.Controls.Add(Me.RadioButton特殊G)
        Me.Group壁倍率.Controls.Add(Me.RadioButton特殊F)
        Me.Group壁倍率.Controls.Add(Me.RadioButton特殊E)
        Me.Group壁倍率.Controls.Add(Me.RadioButton特殊D)
        Me.Group壁倍率.Controls.Add(Me.RadioButton特殊C)
        Me.Group壁倍率.Controls.Add(Me.RadioButton特殊B)
        Me.Group壁倍率.Controls.Add(Me.RadioButton特殊A)
        Me.Group壁倍率.Controls.Add(Me.RadioButton特殊壁)
        Me.Group壁倍率.Controls.Add(Me.RadioButton壁50)
        Me.Group壁倍率.Controls.Add(Me.RadioButton壁45)
        Me.Group壁倍率.Controls.Add(Me.RadioButton壁40)
        Me.Group壁倍率.Controls.Add(Me.RadioButton壁35)
        Me.Group壁倍率.Controls.Add(Me.RadioButton壁30)
        Me.Group壁倍率.Controls.Add(Me.RadioButton壁25)
        Me.Group壁倍率.Controls.Add(Me.RadioButton壁20)
        Me.Group壁倍率.Controls.Add(Me.RadioButton壁15)
        Me.Group壁倍率.Controls.Add(Me.RadioButton壁10)
        Me.Group壁倍率.Controls.Add(Me.RadioButton壁05)
        Me.Group壁倍率.ForeColor = System.Drawing.Color.Black
        Me.Group壁倍率.Location = New System.Drawing.Point(6, 97)
        Me.Group壁倍率.Name = "Group壁倍率"
        Me.Group壁倍率.Size = New System.Drawing.Size(124, 180)
        Me.Group壁倍率.TabIndex = 6
        Me.Group壁倍率.TabStop = False
        Me.Group壁倍率.Text = "壁倍率"
        Me.Group壁倍率.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(33, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 77
        Me.Label1.Text = "壁倍率"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(74, 62)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(46, 19)
        Me.TextBox1.TabIndex = 76
        Me.TextBox1.Tag = "23"
        '
        'RadioButton特殊T
        '
        Me.RadioButton特殊T.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊T.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊T.Image = CType(resources.GetObject("RadioButton特殊T.Image"), System.Drawing.Image)
        Me.RadioButton特殊T.Location = New System.Drawing.Point(96, 152)
        Me.RadioButton特殊T.Name = "RadioButton特殊T"
        Me.RadioButton特殊T.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊T.TabIndex = 75
        Me.RadioButton特殊T.TabStop = True
        Me.RadioButton特殊T.Tag = "60"
        Me.RadioButton特殊T.UseVisualStyleBackColor = False
        '
        'RadioButton特殊S
        '
        Me.RadioButton特殊S.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊S.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊S.Image = CType(resources.GetObject("RadioButton特殊S.Image"), System.Drawing.Image)
        Me.RadioButton特殊S.Location = New System.Drawing.Point(73, 152)
        Me.RadioButton特殊S.Name = "RadioButton特殊S"
        Me.RadioButton特殊S.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊S.TabIndex = 74
        Me.RadioButton特殊S.TabStop = True
        Me.RadioButton特殊S.Tag = "59"
        Me.RadioButton特殊S.UseVisualStyleBackColor = False
        '
        'RadioButton特殊R
        '
        Me.RadioButton特殊R.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊R.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊R.Image = CType(resources.GetObject("RadioButton特殊R.Image"), System.Drawing.Image)
        Me.RadioButton特殊R.Location = New System.Drawing.Point(50, 152)
        Me.RadioButton特殊R.Name = "RadioButton特殊R"
        Me.RadioButton特殊R.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊R.TabIndex = 73
        Me.RadioButton特殊R.TabStop = True
        Me.RadioButton特殊R.Tag = "58"
        Me.RadioButton特殊R.UseVisualStyleBackColor = False
        '
        'RadioButton特殊Q
        '
        Me.RadioButton特殊Q.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊Q.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊Q.Image = CType(resources.GetObject("RadioButton特殊Q.Image"), System.Drawing.Image)
        Me.RadioButton特殊Q.Location = New System.Drawing.Point(27, 152)
        Me.RadioButton特殊Q.Name = "RadioButton特殊Q"
        Me.RadioButton特殊Q.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊Q.TabIndex = 72
        Me.RadioButton特殊Q.TabStop = True
        Me.RadioButton特殊Q.Tag = "57"
        Me.RadioButton特殊Q.UseVisualStyleBackColor = False
        '
        'RadioButton特殊P
        '
        Me.RadioButton特殊P.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊P.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊P.Image = CType(resources.GetObject("RadioButton特殊P.Image"), System.Drawing.Image)
        Me.RadioButton特殊P.Location = New System.Drawing.Point(4, 152)
        Me.RadioButton特殊P.Name = "RadioButton特殊P"
        Me.RadioButton特殊P.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊P.TabIndex = 71
        Me.RadioButton特殊P.TabStop = True
        Me.RadioButton特殊P.Tag = "56"
        Me.RadioButton特殊P.UseVisualStyleBackColor = False
        '
        'RadioButton特殊O
        '
        Me.RadioButton特殊O.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊O.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊O.Image = CType(resources.GetObject("RadioButton特殊O.Image"), System.Drawing.Image)
        Me.RadioButton特殊O.Location = New System.Drawing.Point(96, 129)
        Me.RadioButton特殊O.Name = "RadioButton特殊O"
        Me.RadioButton特殊O.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊O.TabIndex = 70
        Me.RadioButton特殊O.TabStop = True
        Me.RadioButton特殊O.Tag = "55"
        Me.RadioButton特殊O.UseVisualStyleBackColor = False
        '
        'RadioButton特殊N
        '
        Me.RadioButton特殊N.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊N.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊N.Image = CType(resources.GetObject("RadioButton特殊N.Image"), System.Drawing.Image)
        Me.RadioButton特殊N.Location = New System.Drawing.Point(73, 129)
        Me.RadioButton特殊N.Name = "RadioButton特殊N"
        Me.RadioButton特殊N.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊N.TabIndex = 69
        Me.RadioButton特殊N.TabStop = True
        Me.RadioButton特殊N.Tag = "54"
        Me.RadioButton特殊N.UseVisualStyleBackColor = False
        '
        'RadioButton特殊M
        '
        Me.RadioButton特殊M.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊M.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊M.Image = CType(resources.GetObject("RadioButton特殊M.Image"), System.Drawing.Image)
        Me.RadioButton特殊M.Location = New System.Drawing.Point(50, 129)
        Me.RadioButton特殊M.Name = "RadioButton特殊M"
        Me.RadioButton特殊M.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊M.TabIndex = 68
        Me.RadioButton特殊M.TabStop = True
        Me.RadioButton特殊M.Tag = "53"
        Me.RadioButton特殊M.UseVisualStyleBackColor = False
        '
        'RadioButton特殊L
        '
        Me.RadioButton特殊L.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊L.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊L.Image = CType(resources.GetObject("RadioButton特殊L.Image"), System.Drawing.Image)
        Me.RadioButton特殊L.Location = New System.Drawing.Point(27, 129)
        Me.RadioButton特殊L.Name = "RadioButton特殊L"
        Me.RadioButton特殊L.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊L.TabIndex = 67
        Me.RadioButton特殊L.TabStop = True
        Me.RadioButton特殊L.Tag = "52"
        Me.RadioButton特殊L.UseVisualStyleBackColor = False
        '
        'RadioButton特殊K
        '
        Me.RadioButton特殊K.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊K.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊K.Image = CType(resources.GetObject("RadioButton特殊K.Image"), System.Drawing.Image)
        Me.RadioButton特殊K.Location = New System.Drawing.Point(4, 129)
        Me.RadioButton特殊K.Name = "RadioButton特殊K"
        Me.RadioButton特殊K.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊K.TabIndex = 66
        Me.RadioButton特殊K.TabStop = True
        Me.RadioButton特殊K.Tag = "51"
        Me.RadioButton特殊K.UseVisualStyleBackColor = False
        '
        'RadioButton特殊J
        '
        Me.RadioButton特殊J.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊J.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊J.Image = CType(resources.GetObject("RadioButton特殊J.Image"), System.Drawing.Image)
        Me.RadioButton特殊J.Location = New System.Drawing.Point(96, 106)
        Me.RadioButton特殊J.Name = "RadioButton特殊J"
        Me.RadioButton特殊J.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊J.TabIndex = 65
        Me.RadioButton特殊J.TabStop = True
        Me.RadioButton特殊J.Tag = "50"
        Me.RadioButton特殊J.UseVisualStyleBackColor = False
        '
        'RadioButton特殊I
        '
        Me.RadioButton特殊I.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊I.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊I.Image = CType(resources.GetObject("RadioButton特殊I.Image"), System.Drawing.Image)
        Me.RadioButton特殊I.Location = New System.Drawing.Point(73, 106)
        Me.RadioButton特殊I.Name = "RadioButton特殊I"
        Me.RadioButton特殊I.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊I.TabIndex = 64
        Me.RadioButton特殊I.TabStop = True
        Me.RadioButton特殊I.Tag = "49"
        Me.RadioButton特殊I.UseVisualStyleBackColor = False
        '
        'RadioButton特殊H
        '
        Me.RadioButton特殊H.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊H.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊H.Image = CType(resources.GetObject("RadioButton特殊H.Image"), System.Drawing.Image)
        Me.RadioButton特殊H.Location = New System.Drawing.Point(50, 106)
        Me.RadioButton特殊H.Name = "RadioButton特殊H"
        Me.RadioButton特殊H.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊H.TabIndex = 63
        Me.RadioButton特殊H.TabStop = True
        Me.RadioButton特殊H.Tag = "48"
        Me.RadioButton特殊H.UseVisualStyleBackColor = False
        '
        'RadioButton特殊G
        '
        Me.RadioButton特殊G.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊G.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊G.Image = CType(resources.GetObject("RadioButton特殊G.Image"), System.Drawing.Image)
        Me.RadioButton特殊G.Location = New System.Drawing.Point(27, 106)
        Me.RadioButton特殊G.Name = "RadioButton特殊G"
        Me.RadioButton特殊G.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊G.TabIndex = 62
        Me.RadioButton特殊G.TabStop = True
        Me.RadioButton特殊G.Tag = "47"
        Me.RadioButton特殊G.UseVisualStyleBackColor = False
        '
        'RadioButton特殊F
        '
        Me.RadioButton特殊F.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊F.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊F.Image = CType(resources.GetObject("RadioButton特殊F.Image"), System.Drawing.Image)
        Me.RadioButton特殊F.Location = New System.Drawing.Point(4, 106)
        Me.RadioButton特殊F.Name = "RadioButton特殊F"
        Me.RadioButton特殊F.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊F.TabIndex = 61
        Me.RadioButton特殊F.TabStop = True
        Me.RadioButton特殊F.Tag = "46"
        Me.RadioButton特殊F.UseVisualStyleBackColor = False
        '
        'RadioButton特殊E
        '
        Me.RadioButton特殊E.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊E.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊E.Image = CType(resources.GetObject("RadioButton特殊E.Image"), System.Drawing.Image)
        Me.RadioButton特殊E.Location = New System.Drawing.Point(96, 83)
        Me.RadioButton特殊E.Name = "RadioButton特殊E"
        Me.RadioButton特殊E.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊E.TabIndex = 60
        Me.RadioButton特殊E.TabStop = True
        Me.RadioButton特殊E.Tag = "45"
        Me.RadioButton特殊E.UseVisualStyleBackColor = False
        '
        'RadioButton特殊D
        '
        Me.RadioButton特殊D.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊D.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊D.Image = CType(resources.GetObject("RadioButton特殊D.Image"), System.Drawing.Image)
        Me.RadioButton特殊D.Location = New System.Drawing.Point(73, 83)
        Me.RadioButton特殊D.Name = "RadioButton特殊D"
        Me.RadioButton特殊D.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊D.TabIndex = 59
        Me.RadioButton特殊D.TabStop = True
        Me.RadioButton特殊D.Tag = "44"
        Me.RadioButton特殊D.UseVisualStyleBackColor = False
        '
        'RadioButton特殊C
        '
        Me.RadioButton特殊C.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊C.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊C.Image = CType(resources.GetObject("RadioButton特殊C.Image"), System.Drawing.Image)
        Me.RadioButton特殊C.Location = New System.Drawing.Point(50, 83)
        Me.RadioButton特殊C.Name = "RadioButton特殊C"
        Me.RadioButton特殊C.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊C.TabIndex = 58
        Me.RadioButton特殊C.TabStop = True
        Me.RadioButton特殊C.Tag = "43"
        Me.RadioButton特殊C.UseVisualStyleBackColor = False
        '
        'RadioButton特殊B
        '
        Me.RadioButton特殊B.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊B.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊B.Image = CType(resources.GetObject("RadioButton特殊B.Image"), System.Drawing.Image)
        Me.RadioButton特殊B.Location = New System.Drawing.Point(27, 83)
        Me.RadioButton特殊B.Name = "RadioButton特殊B"
        Me.RadioButton特殊B.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊B.TabIndex = 57
        Me.RadioButton特殊B.TabStop = True
        Me.RadioButton特殊B.Tag = "42"
        Me.RadioButton特殊B.UseVisualStyleBackColor = False
        '
        'RadioButton特殊A
        '
        Me.RadioButton特殊A.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊A.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊A.Image = CType(resources.GetObject("RadioButton特殊A.Image"), System.Drawing.Image)
        Me.RadioButton特殊A.Location = New System.Drawing.Point(4, 83)
        Me.RadioButton特殊A.Name = "RadioButton特殊A"
        Me.RadioButton特殊A.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊A.TabIndex = 56
        Me.RadioButton特殊A.TabStop = True
        Me.RadioButton特殊A.Tag = "41"
        Me.RadioButton特殊A.UseVisualStyleBackColor = False
        '
        'RadioButton特殊壁
        '
        Me.RadioButton特殊壁.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton特殊壁.BackColor = System.Drawing.Color.Lime
        Me.RadioButton特殊壁.Image = CType(resources.GetObject("RadioButton特殊壁.Image"), System.Drawing.Image)
        Me.RadioButton特殊壁.Location = New System.Drawing.Point(4, 60)
        Me.RadioButton特殊壁.Name = "RadioButton特殊壁"
        Me.RadioButton特殊壁.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton特殊壁.TabIndex = 53
        Me.RadioButton特殊壁.TabStop = True
        Me.RadioButton特殊壁.Tag = "40"
        Me.RadioButton特殊壁.UseVisualStyleBackColor = False
        '
        'RadioButton壁50
        '
        Me.RadioButton壁50.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁50.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁50.Image = CType(resources.GetObject("RadioButton壁50.Image"), System.Drawing.Image)
        Me.RadioButton壁50.Location = New System.Drawing.Point(96, 37)
        Me.RadioButton壁50.Name = "RadioButton壁50"
        Me.RadioButton壁50.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁50.TabIndex = 36
        Me.RadioButton壁50.TabStop = True
        Me.RadioButton壁50.Tag = "39"
        Me.RadioButton壁50.UseVisualStyleBackColor = False
        '
        'RadioButton壁45
        '
        Me.RadioButton壁45.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁45.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁45.Image = CType(resources.GetObject("RadioButton壁45.Image"), System.Drawing.Image)
        Me.RadioButton壁45.Location = New System.Drawing.Point(73, 37)
        Me.RadioButton壁45.Name = "RadioButton壁45"
        Me.RadioButton壁45.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁45.TabIndex = 35
        Me.RadioButton壁45.TabStop = True
        Me.RadioButton壁45.Tag = "38"
        Me.RadioButton壁45.UseVisualStyleBackColor = False
        '
        'RadioButton壁40
        '
        Me.RadioButton壁40.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁40.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁40.Image = CType(resources.GetObject("RadioButton壁40.Image"), System.Drawing.Image)
        Me.RadioButton壁40.Location = New System.Drawing.Point(50, 37)
        Me.RadioButton壁40.Name = "RadioButton壁40"
        Me.RadioButton壁40.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁40.TabIndex = 34
        Me.RadioButton壁40.TabStop = True
        Me.RadioButton壁40.Tag = "37"
        Me.RadioButton壁40.UseVisualStyleBackColor = False
        '
        'RadioButton壁35
        '
        Me.RadioButton壁35.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁35.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁35.Image = CType(resources.GetObject("RadioButton壁35.Image"), System.Drawing.Image)
        Me.RadioButton壁35.Location = New System.Drawing.Point(27, 37)
        Me.RadioButton壁35.Name = "RadioButton壁35"
        Me.RadioButton壁35.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁35.TabIndex = 33
        Me.RadioButton壁35.TabStop = True
        Me.RadioButton壁35.Tag = "36"
        Me.RadioButton壁35.UseVisualStyleBackColor = False
        '
        'RadioButton壁30
        '
        Me.RadioButton壁30.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁30.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁30.Image = CType(resources.GetObject("RadioButton壁30.Image"), System.Drawing.Image)
        Me.RadioButton壁30.Location = New System.Drawing.Point(4, 37)
        Me.RadioButton壁30.Name = "RadioButton壁30"
        Me.RadioButton壁30.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁30.TabIndex = 32
        Me.RadioButton壁30.TabStop = True
        Me.RadioButton壁30.Tag = "35"
        Me.RadioButton壁30.UseVisualStyleBackColor = False
        '
        'RadioButton壁25
        '
        Me.RadioButton壁25.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁25.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁25.Image = CType(resources.GetObject("RadioButton壁25.Image"), System.Drawing.Image)
        Me.RadioButton壁25.Location = New System.Drawing.Point(96, 14)
        Me.RadioButton壁25.Name = "RadioButton壁25"
        Me.RadioButton壁25.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁25.TabIndex = 31
        Me.RadioButton壁25.TabStop = True
        Me.RadioButton壁25.Tag = "34"
        Me.RadioButton壁25.UseVisualStyleBackColor = False
        '
        'RadioButton壁20
        '
        Me.RadioButton壁20.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁20.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁20.Image = CType(resources.GetObject("RadioButton壁20.Image"), System.Drawing.Image)
        Me.RadioButton壁20.Location = New System.Drawing.Point(73, 14)
        Me.RadioButton壁20.Name = "RadioButton壁20"
        Me.RadioButton壁20.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁20.TabIndex = 30
        Me.RadioButton壁20.TabStop = True
        Me.RadioButton壁20.Tag = "33"
        Me.RadioButton壁20.UseVisualStyleBackColor = False
        '
        'RadioButton壁15
        '
        Me.RadioButton壁15.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁15.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁15.Image = CType(resources.GetObject("RadioButton壁15.Image"), System.Drawing.Image)
        Me.RadioButton壁15.Location = New System.Drawing.Point(50, 14)
        Me.RadioButton壁15.Name = "RadioButton壁15"
        Me.RadioButton壁15.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁15.TabIndex = 29
        Me.RadioButton壁15.TabStop = True
        Me.RadioButton壁15.Tag = "32"
        Me.RadioButton壁15.UseVisualStyleBackColor = False
        '
        'RadioButton壁10
        '
        Me.RadioButton壁10.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁10.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁10.Image = CType(resources.GetObject("RadioButton壁10.Image"), System.Drawing.Image)
        Me.RadioButton壁10.Location = New System.Drawing.Point(27, 14)
        Me.RadioButton壁10.Name = "RadioButton壁10"
        Me.RadioButton壁10.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁10.TabIndex = 28
        Me.RadioButton壁10.TabStop = True
        Me.RadioButton壁10.Tag = "31"
        Me.RadioButton壁10.UseVisualStyleBackColor = False
        '
        'RadioButton壁05
        '
        Me.RadioButton壁05.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton壁05.BackColor = System.Drawing.Color.Lime
        Me.RadioButton壁05.Image = CType(resources.GetObject("RadioButton壁05.Image"), System.Drawing.Image)
        Me.RadioButton壁05.Location = New System.Drawing.Point(4, 14)
        Me.RadioButton壁05.Name = "RadioButton壁05"
        Me.RadioButton壁05.Size = New System.Drawing.Size(24, 24)
        Me.RadioButton壁05.TabIndex = 27
        Me.RadioButton壁05.TabStop = True
        Me.RadioButton壁05.Tag = "30"
        Me.RadioButton壁05.UseVisualStyleBackColor = False
        '
        'Check仕様読込
        '
        Me.Check仕様読込.Appearance = System.Windows.Forms.Appearance.Button
        Me.Check仕様読込.BackColor = System.Drawing.SystemColors.Control
        Me.Check仕様読込.Location = New System.Drawing.Point(168, 305)
        Me.Check仕様読込.Name = "Check仕様読込"
        Me.Check仕様読込.Size = New System.Drawing.Size(97, 25)
        Me.Check仕様読込.TabIndex = 112
        Me.Check仕様読込.Text = "仕様読込"
        Me.Check仕様読込.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Check仕様読込.UseVisualStyleBackColor = False
        Me.Check仕様読込.Visible = False
        '
        'Group基準点
        '
        Me.Group基準点.BackColor = System.Drawing.SystemColors.Control
        Me.Group基準点.Controls.Add(Me.Panel1)
        Me.Group基準点.Controls.Add(Me.Radio基準ＲＤ)
        Me.Group基準点.Controls.Add(Me.Radio基準ＣＤ)
        Me.Group基準点.Controls.Add(Me.Radio基準ＬＤ)
        Me.Group基準点.Controls.Add(Me.Radio基準ＲＭ)
        Me.Group基準点.Controls.Add(Me.Radio基準ＣＭ)
        Me.Group基準点.Controls.Add(Me.Radio基準ＬＭ)
        Me.Group基準点.Controls.Add(Me.Radio基準ＲＵ)
        Me.Group基準点.Controls.Add(Me.Radio基準ＣＵ)
        Me.Group基準点.Controls.Add(Me.Radio基準ＬＵ)
        Me.Group基準点.ForeColor = System.Drawing.Color.Black
        Me.Group基準点.Location = New System.Drawing.Point(6, 6)
        Me.Group基準点.Name = "Group基準点"
        Me.Group基準点.Size = New System.Drawing.Size(124, 85)
        Me.Group基準点.TabIndex = 7
        Me.Group基準点.TabStop = False
        Me.Group基準点.Text = "基準点"
        Me.Group基準点.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.RadioButtonＹ方向)
        Me.Panel1.Controls.Add(Me.RadioButtonＸ方向)
        Me.Panel1.Location = New System.Drawing.Point(10, 22)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(30, 50)
        Me.Panel1.TabIndex = 22
        '
        'RadioButtonＹ方向
        '
        Me.RadioButtonＹ方向.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonＹ方向.BackColor = System.Drawing.Color.Lime
        Me.RadioButtonＹ方向.Image = CType(resources.GetObject("RadioButtonＹ方向.Image"), System.Drawing.Image)
        Me.RadioButtonＹ方向.Location = New System.Drawing.Point(3, 23)
        Me.RadioButtonＹ方向.Name = "RadioButtonＹ方向"
        Me.RadioButtonＹ方向.Size = New System.Drawing.Size(24, 24)
        Me.RadioButtonＹ方向.TabIndex = 42
        Me.RadioButtonＹ方向.TabStop = True
        Me.RadioButtonＹ方向.Tag = "1"
        Me.RadioButtonＹ方向.Text = "1"
        Me.RadioButtonＹ方向.UseVisualStyleBackColor = False
        '
        'RadioButtonＸ方向
        '
        Me.RadioButtonＸ方向.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonＸ方向.BackColor = System.Drawing.Color.Lime
        Me.RadioButtonＸ方向.Image = CType(resources.GetObject("RadioButtonＸ方向.Image"), System.Drawing.Image)
        Me.RadioButtonＸ方向.Location = New System.Drawing.Point(3, 0)
        Me.RadioButtonＸ方向.Name = "RadioButtonＸ方向"
        Me.RadioButtonＸ方向.Size = New System.Drawing.Size(24, 24)
        Me.RadioButtonＸ方向.TabIndex = 41
        Me.RadioButtonＸ方向.TabStop = True
        Me.RadioButtonＸ方向.Tag = "0"
        Me.RadioButtonＸ方向.Text = "0"
        Me.RadioButtonＸ方向.UseVisualStyleBackColor = False
        '
        'Radio基準ＲＤ
        '
        Me.Radio基準ＲＤ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基準ＲＤ.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基準ＲＤ.Location = New System.Drawing.Point(80, 55)
        Me.Radio基準ＲＤ.Name = "Radio基準ＲＤ"
        Me.Radio基準ＲＤ.Size = New System.Drawing.Size(20, 20)
        Me.Radio基準ＲＤ.TabIndex = 21
        Me.Radio基準ＲＤ.TabStop = True
        Me.Radio基準ＲＤ.Tag = "6"
        Me.Radio基準ＲＤ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio基準ＲＤ.UseVisualStyleBackColor = False
        '
        'Radio基準ＣＤ
        '
        Me.Radio基準ＣＤ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基準ＣＤ.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基準ＣＤ.Location = New System.Drawing.Point(61, 55)
        Me.Radio基準ＣＤ.Name = "Radio基準ＣＤ"
        Me.Radio基準ＣＤ.Size = New System.Drawing.Size(20, 20)
        Me.Radio基準ＣＤ.TabIndex = 20
        Me.Radio基準ＣＤ.TabStop = True
        Me.Radio基準ＣＤ.Tag = "2"
        Me.Radio基準ＣＤ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio基準ＣＤ.UseVisualStyleBackColor = False
        '
        'Radio基準ＬＤ
        '
        Me.Radio基準ＬＤ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基準ＬＤ.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基準ＬＤ.Location = New System.Drawing.Point(42, 55)
        Me.Radio基準ＬＤ.Name = "Radio基準ＬＤ"
        Me.Radio基準ＬＤ.Size = New System.Drawing.Size(20, 20)
        Me.Radio基準ＬＤ.TabIndex = 19
        Me.Radio基準ＬＤ.TabStop = True
        Me.Radio基準ＬＤ.Tag = "7"
        Me.Radio基準ＬＤ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio基準ＬＤ.UseVisualStyleBackColor = False
        '
        'Radio基準ＲＭ
        '
        Me.Radio基準ＲＭ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基準ＲＭ.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基準ＲＭ.Location = New System.Drawing.Point(80, 36)
        Me.Radio基準ＲＭ.Name = "Radio基準ＲＭ"
        Me.Radio基準ＲＭ.Size = New System.Drawing.Size(20, 20)
        Me.Radio基準ＲＭ.TabIndex = 18
        Me.Radio基準ＲＭ.TabStop = True
        Me.Radio基準ＲＭ.Tag = "4"
        Me.Radio基準ＲＭ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio基準ＲＭ.UseVisualStyleBackColor = False
        '
        'Radio基準ＣＭ
        '
        Me.Radio基準ＣＭ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基準ＣＭ.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基準ＣＭ.Location = New System.Drawing.Point(61, 36)
        Me.Radio基準ＣＭ.Name = "Radio基準ＣＭ"
        Me.Radio基準ＣＭ.Size = New System.Drawing.Size(20, 20)
        Me.Radio基準ＣＭ.TabIndex = 17
        Me.Radio基準ＣＭ.TabStop = True
        Me.Radio基準ＣＭ.Tag = "0"
        Me.Radio基準ＣＭ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio基準ＣＭ.UseVisualStyleBackColor = False
        '
        'Radio基準ＬＭ
        '
        Me.Radio基準ＬＭ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基準ＬＭ.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基準ＬＭ.Location = New System.Drawing.Point(42, 36)
        Me.Radio基準ＬＭ.Name = "Radio基準ＬＭ"
        Me.Radio基準ＬＭ.Size = New System.Drawing.Size(20, 20)
        Me.Radio基準ＬＭ.TabIndex = 16
        Me.Radio基準ＬＭ.TabStop = True
        Me.Radio基準ＬＭ.Tag = "3"
        Me.Radio基準ＬＭ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio基準ＬＭ.UseVisualStyleBackColor = False
        '
        'Radio基準ＲＵ
        '
        Me.Radio基準ＲＵ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基準ＲＵ.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基準ＲＵ.Location = New System.Drawing.Point(80, 17)
        Me.Radio基準ＲＵ.Name = "Radio基準ＲＵ"
        Me.Radio基準ＲＵ.Size = New System.Drawing.Size(20, 20)
        Me.Radio基準ＲＵ.TabIndex = 15
        Me.Radio基準ＲＵ.TabStop = True
        Me.Radio基準ＲＵ.Tag = "5"
        Me.Radio基準ＲＵ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio基準ＲＵ.UseVisualStyleBackColor = False
        '
        'Radio基準ＣＵ
        '
        Me.Radio基準ＣＵ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基準ＣＵ.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基準ＣＵ.Location = New System.Drawing.Point(61, 17)
        Me.Radio基準ＣＵ.Name = "Radio基準ＣＵ"
        Me.Radio基準ＣＵ.Size = New System.Drawing.Size(20, 20)
        Me.Radio基準ＣＵ.TabIndex = 14
        Me.Radio基準ＣＵ.TabStop = True
        Me.Radio基準ＣＵ.Tag = "1"
        Me.Radio基準ＣＵ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio基準ＣＵ.UseVisualStyleBackColor = False
        '
        'Radio基準ＬＵ
        '
        Me.Radio基準ＬＵ.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio基準ＬＵ.BackColor = System.Drawing.SystemColors.Control
        Me.Radio基準ＬＵ.Location = New System.Drawing.Point(42, 17)
        Me.Radio基準ＬＵ.Name = "Radio基準ＬＵ"
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
    End Sub
End Class
