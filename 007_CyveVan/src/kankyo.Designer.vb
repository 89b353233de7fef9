Partial Class kankyo
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox81 = New System.Windows.Forms.GroupBox
        Me.Radio表示5 = New System.Windows.Forms.RadioButton
        Me.Radio表示4 = New System.Windows.Forms.RadioButton
        Me.Radio表示3 = New System.Windows.Forms.RadioButton
        Me.Radio表示2 = New System.Windows.Forms.RadioButton
        Me.Radio表示1 = New System.Windows.Forms.RadioButton
        Me.GroupBox79 = New System.Windows.Forms.GroupBox
        Me.サブパネル表示Check = New System.Windows.Forms.CheckBox
        Me.GroupBox77 = New System.Windows.Forms.GroupBox
        Me.CheckＹ方向表示 = New System.Windows.Forms.CheckBox
        Me.Check斜め表示 = New System.Windows.Forms.CheckBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Radio拡大倍率６ = New System.Windows.Forms.RadioButton
        Me.Radio拡大倍率５ = New System.Windows.Forms.RadioButton
        Me.Radio拡大倍率４ = New System.Windows.Forms.RadioButton
        Me.Radio拡大倍率３ = New System.Windows.Forms.RadioButton
        Me.Radio拡大倍率２ = New System.Windows.Forms.RadioButton
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Radio画面標準５ = New System.Windows.Forms.RadioButton
        Me.Radio画面標準４ = New System.Windows.Forms.RadioButton
        Me.Radio画面標準３ = New System.Windows.Forms.RadioButton
        Me.Radio画面標準２ = New System.Windows.Forms.RadioButton
        Me.Radio画面標準１ = New System.Windows.Forms.RadioButton
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Text制震分割 = New System.Windows.Forms.TextBox
        Me.Text制震幅 = New System.Windows.Forms.TextBox
        Me.Text制震高 = New System.Windows.Forms.TextBox
        Me.Text制震基点 = New System.Windows.Forms.TextBox
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.Radio通り芯Ｙ7 = New System.Windows.Forms.RadioButton
        Me.Radio通り芯Ｙ6 = New System.Windows.Forms.RadioButton
        Me.Radio通り芯Ｙ5 = New System.Windows.Forms.RadioButton
        Me.Radio通り芯Ｙ4 = New System.Windows.Forms.RadioButton
        Me.Radio通り芯Ｙ3 = New System.Windows.Forms.RadioButton
        Me.Radio通り芯Ｙ2 = New System.Windows.Forms.RadioButton
        Me.Radio通り芯Ｙ1 = New System.Windows.Forms.RadioButton
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Radio原点右下 = New System.Windows.Forms.RadioButton
        Me.Radio原点左下 = New System.Windows.Forms.RadioButton
        Me.Radio原点右上 = New System.Windows.Forms.RadioButton
        Me.Radio原点左上 = New System.Windows.Forms.RadioButton
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.Radio通り芯Ｘ7 = New System.Windows.Forms.RadioButton
        Me.Radio通り芯Ｘ6 = New System.Windows.Forms.RadioButton
        Me.Radio通り芯Ｘ5 = New System.Windows.Forms.RadioButton
        Me.Radio通り芯Ｘ4 = New System.Windows.Forms.RadioButton
        Me.Radio通り芯Ｘ3 = New System.Windows.Forms.RadioButton
        Me.Radio通り芯Ｘ2 = New System.Windows.Forms.RadioButton
        Me.Radio通り芯Ｘ1 = New System.Windows.Forms.RadioButton
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Text作図誤差 = New System.Windows.Forms.TextBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Text吸着距離 = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Radioスケール４ = New System.Windows.Forms.RadioButton
        Me.Radioスケール３ = New System.Windows.Forms.RadioButton
        Me.Radioスケール２ = New System.Windows.Forms.RadioButton
        Me.Radioスケール１ = New System.Windows.Forms.RadioButton
        Me.Radioスケール０ = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Check許容偏心距離表示 = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Check矢印操作 = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Check視認性向上 = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Check部屋中グリッド印刷 = New System.Windows.Forms.CheckBox
        Me.Checkグリッド表示 = New System.Windows.Forms.CheckBox
        Me.Textグリッド寸法 = New System.Windows.Forms.TextBox
        Me.Radioグリッド濃 = New System.Windows.Forms.RadioButton
        Me.Radioグリッドやや濃 = New System.Windows.Forms.RadioButton
        Me.Radioグリッドやや淡 = New System.Windows.Forms.RadioButton
        Me.Radioグリッド淡 = New System.Windows.Forms.RadioButton
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox80 = New System.Windows.Forms.GroupBox
        Me.Radio文字6 = New System.Windows.Forms.RadioButton
        Me.Radio文字4 = New System.Windows.Forms.RadioButton
        Me.Radio文字5 = New System.Windows.Forms.RadioButton
        Me.Radio文字3 = New System.Windows.Forms.RadioButton
        Me.Check室名リスト行間 = New System.Windows.Forms.CheckBox
        Me.GroupBox34 = New System.Windows.Forms.GroupBox
        Me.Check保存方式変更 = New System.Windows.Forms.CheckBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Check保存方法変更 = New System.Windows.Forms.CheckBox
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Check壁色黒 = New System.Windows.Forms.CheckBox
        Me.Check壁厚太く = New System.Windows.Forms.CheckBox
        Me.GroupBox24 = New System.Windows.Forms.GroupBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Text表示座標 = New System.Windows.Forms.TextBox
        Me.GroupBox23 = New System.Windows.Forms.GroupBox
        Me.RadioＭＳ明朝 = New System.Windows.Forms.RadioButton
        Me.RadioＭＳゴシック = New System.Windows.Forms.RadioButton
        Me.GroupBox22 = New System.Windows.Forms.GroupBox
        Me.Button関連付解除 = New System.Windows.Forms.Button
        Me.Button関連付設定 = New System.Windows.Forms.Button
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.CheckＢａｌ印刷方法 = New System.Windows.Forms.CheckBox
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.Check日時印刷 = New System.Windows.Forms.CheckBox
        Me.GroupBox25 = New System.Windows.Forms.GroupBox
        Me.Radio日付印刷 = New System.Windows.Forms.RadioButton
        Me.Radio日時印刷 = New System.Windows.Forms.RadioButton
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.Check床重複 = New System.Windows.Forms.CheckBox
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Text自動保存時間 = New System.Windows.Forms.TextBox
        Me.Check自動保存 = New System.Windows.Forms.CheckBox
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.Checkフォームタイトル = New System.Windows.Forms.CheckBox
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.Comboプリンター = New System.Windows.Forms.ComboBox
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.Checkプリンター設定 = New System.Windows.Forms.CheckBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.GroupBox74 = New System.Windows.Forms.GroupBox
        Me.Combo風圧 = New System.Windows.Forms.ComboBox
        Me.GroupBox31 = New System.Windows.Forms.GroupBox
        Me.Text静岡性能ばらつき = New System.Windows.Forms.TextBox
        Me.Text静岡地震係数 = New System.Windows.Forms.TextBox
        Me.Check静岡性能ばらつき計算 = New System.Windows.Forms.CheckBox
        Me.Check静岡性能ばらつき = New System.Windows.Forms.CheckBox
        Me.Check静岡地震係数 = New System.Windows.Forms.CheckBox
        Me.GroupBox30 = New System.Windows.Forms.GroupBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Check新潟県壁量採用 = New System.Windows.Forms.CheckBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Text多雪最深積雪 = New System.Windows.Forms.TextBox
        Me.GroupBox29 = New System.Windows.Forms.GroupBox
        Me.Radio第３種地盤 = New System.Windows.Forms.RadioButton
        Me.Radio第２種地盤 = New System.Windows.Forms.RadioButton
        Me.Radio第１種地盤 = New System.Windows.Forms.RadioButton
        Me.Text第３種地盤係数 = New System.Windows.Forms.TextBox
        Me.Text第２種地盤係数 = New System.Windows.Forms.TextBox
        Me.Text第１種地盤係数 = New System.Windows.Forms.TextBox
        Me.GroupBox26 = New System.Windows.Forms.GroupBox
        Me.Radio重み新基準 = New System.Windows.Forms.RadioButton
        Me.Radio重み旧基準 = New System.Windows.Forms.RadioButton
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.GroupBox28 = New System.Windows.Forms.GroupBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Text新基準重い階床 = New System.Windows.Forms.TextBox
        Me.Text新基準軽い階床 = New System.Windows.Forms.TextBox
        Me.Text新基準重い屋根 = New System.Windows.Forms.TextBox
        Me.Text新基準軽い屋根 = New System.Windows.Forms.TextBox
        Me.GroupBox27 = New System.Windows.Forms.GroupBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Text旧基準一般床 = New System.Windows.Forms.TextBox
        Me.Text旧基準重い屋根 = New System.Windows.Forms.TextBox
        Me.Text旧基準軽い屋根 = New System.Windows.Forms.TextBox
        Me.Check重付け採用 = New System.Windows.Forms.CheckBox
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.GroupBox84 = New System.Windows.Forms.GroupBox
        Me.Check壁100誤差通知 = New System.Windows.Forms.CheckBox
        Me.GroupBox83 = New System.Windows.Forms.GroupBox
        Me.Check鉄筋9φ切替 = New System.Windows.Forms.CheckBox
        Me.GroupBox82 = New System.Windows.Forms.GroupBox
        Me.Check壁仕様表示 = New System.Windows.Forms.CheckBox
        Me.GroupBox78 = New System.Windows.Forms.GroupBox
        Me.Check特殊壁Ｎ値計算 = New System.Windows.Forms.CheckBox
        Me.Check特殊壁充足率計算 = New System.Windows.Forms.CheckBox
        Me.Check特殊壁偏心率計算 = New System.Windows.Forms.CheckBox
        Me.GroupBox38 = New System.Windows.Forms.GroupBox
        Me.RadioＮ値計算２ = New System.Windows.Forms.RadioButton
        Me.RadioＮ値計算１ = New System.Windows.Forms.RadioButton
        Me.GroupBox39 = New System.Windows.Forms.GroupBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.CheckＮ値計算条件 = New System.Windows.Forms.CheckBox
        Me.GroupBox37 = New System.Windows.Forms.GroupBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.Check土木摺切替 = New System.Windows.Forms.CheckBox
        Me.GroupBox36 = New System.Windows.Forms.GroupBox
        Me.Radio壁50 = New System.Windows.Forms.RadioButton
        Me.Radio壁45 = New System.Windows.Forms.RadioButton
        Me.Radio壁40 = New System.Windows.Forms.RadioButton
        Me.Radio壁35 = New System.Windows.Forms.RadioButton
        Me.Radio壁30 = New System.Windows.Forms.RadioButton
        Me.Radio壁25 = New System.Windows.Forms.RadioButton
        Me.Radio壁20 = New System.Windows.Forms.RadioButton
        Me.Radio壁15 = New System.Windows.Forms.RadioButton
        Me.Radio壁10 = New System.Windows.Forms.RadioButton
        Me.Radio壁05 = New System.Windows.Forms.RadioButton
        Me.GroupBox35 = New System.Windows.Forms.GroupBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Text斜め壁誤差 = New System.Windows.Forms.TextBox
        Me.GroupBox33 = New System.Windows.Forms.GroupBox
        Me.Check９００未満連続壁 = New System.Windows.Forms.CheckBox
        Me.GroupBox32 = New System.Windows.Forms.GroupBox
        Me.Check土塗壁倍率 = New System.Windows.Forms.CheckBox
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.GroupBox41 = New System.Windows.Forms.GroupBox
        Me.Label78 = New System.Windows.Forms.Label
        Me.Label77 = New System.Windows.Forms.Label
        Me.Check仕様１有56超 = New System.Windows.Forms.CheckBox
        Me.Check仕様１有56 = New System.Windows.Forms.CheckBox
        Me.Check仕様１有47 = New System.Windows.Forms.CheckBox
        Me.Check仕様１有37 = New System.Windows.Forms.CheckBox
        Me.Check仕様１有28 = New System.Windows.Forms.CheckBox
        Me.Check仕様１有18 = New System.Windows.Forms.CheckBox
        Me.Label76 = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.Label72 = New System.Windows.Forms.Label
        Me.Label71 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Radio仕様１Ｎ56 = New System.Windows.Forms.RadioButton
        Me.Radio仕様１Ｎ47 = New System.Windows.Forms.RadioButton
        Me.Radio仕様１Ｎ37 = New System.Windows.Forms.RadioButton
        Me.Radio仕様１Ｎ28 = New System.Windows.Forms.RadioButton
        Me.Radio仕様１Ｎ18 = New System.Windows.Forms.RadioButton
        Me.Radio仕様１Ｎ16 = New System.Windows.Forms.RadioButton
        Me.Radio仕様１Ｎ14 = New System.Windows.Forms.RadioButton
        Me.Radio仕様１Ｎ10 = New System.Windows.Forms.RadioButton
        Me.Radio仕様１Ｎ065 = New System.Windows.Forms.RadioButton
        Me.Text仕様１金物１１ = New System.Windows.Forms.TextBox
        Me.Text仕様１金物１０ = New System.Windows.Forms.TextBox
        Me.Text仕様１金物９ = New System.Windows.Forms.TextBox
        Me.Text仕様１金物８ = New System.Windows.Forms.TextBox
        Me.Text仕様１金物７ = New System.Windows.Forms.TextBox
        Me.Text仕様１金物６ = New System.Windows.Forms.TextBox
        Me.Text仕様１金物５ = New System.Windows.Forms.TextBox
        Me.Text仕様１金物４ = New System.Windows.Forms.TextBox
        Me.Text仕様１金物３ = New System.Windows.Forms.TextBox
        Me.Text仕様１金物２ = New System.Windows.Forms.TextBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Radio仕様２ = New System.Windows.Forms.RadioButton
        Me.Radio仕様１ = New System.Windows.Forms.RadioButton
        Me.Text仕様１金物１ = New System.Windows.Forms.TextBox
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.GroupBox42 = New System.Windows.Forms.GroupBox
        Me.Text仕様２金符11 = New System.Windows.Forms.TextBox
        Me.Text仕様２金符10 = New System.Windows.Forms.TextBox
        Me.Text仕様２金符9 = New System.Windows.Forms.TextBox
        Me.Text仕様２金符8 = New System.Windows.Forms.TextBox
        Me.Text仕様２金符7 = New System.Windows.Forms.TextBox
        Me.Text仕様２金符6 = New System.Windows.Forms.TextBox
        Me.Text仕様２金符5 = New System.Windows.Forms.TextBox
        Me.Text仕様２金符4 = New System.Windows.Forms.TextBox
        Me.Text仕様２金符3 = New System.Windows.Forms.TextBox
        Me.Text仕様２金符2 = New System.Windows.Forms.TextBox
        Me.Text仕様２金符1 = New System.Windows.Forms.TextBox
        Me.Label79 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.Check仕様２有56超 = New System.Windows.Forms.CheckBox
        Me.Check仕様２有56 = New System.Windows.Forms.CheckBox
        Me.Check仕様２有47 = New System.Windows.Forms.CheckBox
        Me.Check仕様２有37 = New System.Windows.Forms.CheckBox
        Me.Check仕様２有28 = New System.Windows.Forms.CheckBox
        Me.Check仕様２有18 = New System.Windows.Forms.CheckBox
        Me.Label81 = New System.Windows.Forms.Label
        Me.Label82 = New System.Windows.Forms.Label
        Me.Label83 = New System.Windows.Forms.Label
        Me.Label84 = New System.Windows.Forms.Label
        Me.Label85 = New System.Windows.Forms.Label
        Me.Label86 = New System.Windows.Forms.Label
        Me.Label87 = New System.Windows.Forms.Label
        Me.Label88 = New System.Windows.Forms.Label
        Me.Label89 = New System.Windows.Forms.Label
        Me.Label90 = New System.Windows.Forms.Label
        Me.Label91 = New System.Windows.Forms.Label
        Me.Label92 = New System.Windows.Forms.Label
        Me.Label104 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Radio仕様２Ｎ56 = New System.Windows.Forms.RadioButton
        Me.Radio仕様２Ｎ47 = New System.Windows.Forms.RadioButton
        Me.Radio仕様２Ｎ37 = New System.Windows.Forms.RadioButton
        Me.Radio仕様２Ｎ28 = New System.Windows.Forms.RadioButton
        Me.Radio仕様２Ｎ18 = New System.Windows.Forms.RadioButton
        Me.Radio仕様２Ｎ16 = New System.Windows.Forms.RadioButton
        Me.Radio仕様２Ｎ14 = New System.Windows.Forms.RadioButton
        Me.Radio仕様２Ｎ10 = New System.Windows.Forms.RadioButton
        Me.Radio仕様２Ｎ065 = New System.Windows.Forms.RadioButton
        Me.Text仕様２金物１１ = New System.Windows.Forms.TextBox
        Me.Text仕様２金物１０ = New System.Windows.Forms.TextBox
        Me.Text仕様２金物９ = New System.Windows.Forms.TextBox
        Me.Text仕様２金物８ = New System.Windows.Forms.TextBox
        Me.Text仕様２金物７ = New System.Windows.Forms.TextBox
        Me.Text仕様２金物６ = New System.Windows.Forms.TextBox
        Me.Text仕様２金物５ = New System.Windows.Forms.TextBox
        Me.Text仕様２金物４ = New System.Windows.Forms.TextBox
        Me.Text仕様２金物３ = New System.Windows.Forms.TextBox
        Me.Text仕様２金物２ = New System.Windows.Forms.TextBox
        Me.Label105 = New System.Windows.Forms.Label
        Me.Label106 = New System.Windows.Forms.Label
        Me.Label107 = New System.Windows.Forms.Label
        Me.Label108 = New System.Windows.Forms.Label
        Me.Text仕様２金物１ = New System.Windows.Forms.TextBox
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.GroupBox76 = New System.Windows.Forms.GroupBox
        Me.Label153 = New System.Windows.Forms.Label
        Me.Radio火打面積3 = New System.Windows.Forms.RadioButton
        Me.Radio火打面積2 = New System.Windows.Forms.RadioButton
        Me.Radio火打面積1 = New System.Windows.Forms.RadioButton
        Me.GroupBox46 = New System.Windows.Forms.GroupBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Radio性能床倍率2 = New System.Windows.Forms.RadioButton
        Me.Radio性能床倍率1 = New System.Windows.Forms.RadioButton
        Me.GroupBox45 = New System.Windows.Forms.GroupBox
        Me.Radio性能風速46 = New System.Windows.Forms.RadioButton
        Me.Radio性能風速44 = New System.Windows.Forms.RadioButton
        Me.Radio性能風速42 = New System.Windows.Forms.RadioButton
        Me.Radio性能風速40 = New System.Windows.Forms.RadioButton
        Me.Radio性能風速38 = New System.Windows.Forms.RadioButton
        Me.Radio性能風速36 = New System.Windows.Forms.RadioButton
        Me.Radio性能風速34 = New System.Windows.Forms.RadioButton
        Me.Radio性能風速32 = New System.Windows.Forms.RadioButton
        Me.Radio性能風速30 = New System.Windows.Forms.RadioButton
        Me.GroupBox44 = New System.Windows.Forms.GroupBox
        Me.Radio性能積雪多雪 = New System.Windows.Forms.RadioButton
        Me.Radio性能積雪一般 = New System.Windows.Forms.RadioButton
        Me.GroupBox47 = New System.Windows.Forms.GroupBox
        Me.Radio性能積雪20 = New System.Windows.Forms.RadioButton
        Me.Radio性能積雪15 = New System.Windows.Forms.RadioButton
        Me.Radio性能積雪10 = New System.Windows.Forms.RadioButton
        Me.GroupBox43 = New System.Windows.Forms.GroupBox
        Me.Radio性能地域係数07 = New System.Windows.Forms.RadioButton
        Me.Radio性能地域係数08 = New System.Windows.Forms.RadioButton
        Me.Radio性能地域係数09 = New System.Windows.Forms.RadioButton
        Me.Radio性能地域係数10 = New System.Windows.Forms.RadioButton
        Me.Radio性能地域係数12 = New System.Windows.Forms.RadioButton
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.GroupBox63 = New System.Windows.Forms.GroupBox
        Me.Label114 = New System.Windows.Forms.Label
        Me.Label115 = New System.Windows.Forms.Label
        Me.Text小窓高 = New System.Windows.Forms.TextBox
        Me.Text腰窓中 = New System.Windows.Forms.TextBox
        Me.Label116 = New System.Windows.Forms.Label
        Me.Label117 = New System.Windows.Forms.Label
        Me.Text腰窓大 = New System.Windows.Forms.TextBox
        Me.Text掃出高 = New System.Windows.Forms.TextBox
        Me.GroupBox60 = New System.Windows.Forms.GroupBox
        Me.GroupBox61 = New System.Windows.Forms.GroupBox
        Me.Text天井平家 = New System.Windows.Forms.TextBox
        Me.GroupBox62 = New System.Windows.Forms.GroupBox
        Me.Label112 = New System.Windows.Forms.Label
        Me.Label113 = New System.Windows.Forms.Label
        Me.Text天井２階 = New System.Windows.Forms.TextBox
        Me.Text天井１階 = New System.Windows.Forms.TextBox
        Me.GroupBox57 = New System.Windows.Forms.GroupBox
        Me.GroupBox58 = New System.Windows.Forms.GroupBox
        Me.Text横架平家 = New System.Windows.Forms.TextBox
        Me.GroupBox59 = New System.Windows.Forms.GroupBox
        Me.Label110 = New System.Windows.Forms.Label
        Me.Label111 = New System.Windows.Forms.Label
        Me.Text横架２階 = New System.Windows.Forms.TextBox
        Me.Text横架１階 = New System.Windows.Forms.TextBox
        Me.GroupBox54 = New System.Windows.Forms.GroupBox
        Me.GroupBox55 = New System.Windows.Forms.GroupBox
        Me.Text階高平家 = New System.Windows.Forms.TextBox
        Me.GroupBox56 = New System.Windows.Forms.GroupBox
        Me.Label102 = New System.Windows.Forms.Label
        Me.Label109 = New System.Windows.Forms.Label
        Me.Text階高２階 = New System.Windows.Forms.TextBox
        Me.Text階高１階 = New System.Windows.Forms.TextBox
        Me.GroupBox48 = New System.Windows.Forms.GroupBox
        Me.GroupBox49 = New System.Windows.Forms.GroupBox
        Me.Text準５倍率 = New System.Windows.Forms.TextBox
        Me.Text準５材質 = New System.Windows.Forms.TextBox
        Me.Text準４材質 = New System.Windows.Forms.TextBox
        Me.Text準３材質 = New System.Windows.Forms.TextBox
        Me.Label93 = New System.Windows.Forms.Label
        Me.Label94 = New System.Windows.Forms.Label
        Me.Label95 = New System.Windows.Forms.Label
        Me.Label96 = New System.Windows.Forms.Label
        Me.Label97 = New System.Windows.Forms.Label
        Me.Text準４倍率 = New System.Windows.Forms.TextBox
        Me.Text準３倍率 = New System.Windows.Forms.TextBox
        Me.GroupBox50 = New System.Windows.Forms.GroupBox
        Me.Label準２材質 = New System.Windows.Forms.Label
        Me.Label98 = New System.Windows.Forms.Label
        Me.Label99 = New System.Windows.Forms.Label
        Me.Text準２倍率 = New System.Windows.Forms.TextBox
        Me.Text準１倍率 = New System.Windows.Forms.TextBox
        Me.Label100 = New System.Windows.Forms.Label
        Me.Label101 = New System.Windows.Forms.Label
        Me.Text準１材質 = New System.Windows.Forms.TextBox
        Me.GroupBox51 = New System.Windows.Forms.GroupBox
        Me.Label103 = New System.Windows.Forms.Label
        Me.GroupBox52 = New System.Windows.Forms.GroupBox
        Me.Radio準６５ = New System.Windows.Forms.RadioButton
        Me.Radio準６４ = New System.Windows.Forms.RadioButton
        Me.Radio準６３ = New System.Windows.Forms.RadioButton
        Me.GroupBox53 = New System.Windows.Forms.GroupBox
        Me.Radio準６２ = New System.Windows.Forms.RadioButton
        Me.Radio準６１ = New System.Windows.Forms.RadioButton
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.GroupBox65 = New System.Windows.Forms.GroupBox
        Me.GroupBox70 = New System.Windows.Forms.GroupBox
        Me.CheckＤＸＦい出力無 = New System.Windows.Forms.CheckBox
        Me.GroupBox69 = New System.Windows.Forms.GroupBox
        Me.Label119 = New System.Windows.Forms.Label
        Me.Check金物符号前2 = New System.Windows.Forms.CheckBox
        Me.Check金物符号前1 = New System.Windows.Forms.CheckBox
        Me.GroupBox68 = New System.Windows.Forms.GroupBox
        Me.RadioDXFＤＲＡＣＡＤ = New System.Windows.Forms.RadioButton
        Me.RadioDXFＣＡＤ一般 = New System.Windows.Forms.RadioButton
        Me.GroupBox67 = New System.Windows.Forms.GroupBox
        Me.Label124 = New System.Windows.Forms.Label
        Me.Label123 = New System.Windows.Forms.Label
        Me.Label122 = New System.Windows.Forms.Label
        Me.Label121 = New System.Windows.Forms.Label
        Me.TextＤＸＦ筋かい高 = New System.Windows.Forms.TextBox
        Me.TextＤＸＦ筋かい底辺 = New System.Windows.Forms.TextBox
        Me.GroupBox66 = New System.Windows.Forms.GroupBox
        Me.Label120 = New System.Windows.Forms.Label
        Me.TextＤＸＦ柱幅 = New System.Windows.Forms.TextBox
        Me.GroupBox64 = New System.Windows.Forms.GroupBox
        Me.Check線幅黄 = New System.Windows.Forms.CheckBox
        Me.Check線幅紫 = New System.Windows.Forms.CheckBox
        Me.Check線幅赤 = New System.Windows.Forms.CheckBox
        Me.Check線幅水 = New System.Windows.Forms.CheckBox
        Me.Check線幅緑 = New System.Windows.Forms.CheckBox
        Me.Check線幅青 = New System.Windows.Forms.CheckBox
        Me.GroupBox71 = New System.Windows.Forms.GroupBox
        Me.Label118 = New System.Windows.Forms.Label
        Me.TextＤＸＦ文字制限 = New System.Windows.Forms.TextBox
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.GroupBox73 = New System.Windows.Forms.GroupBox
        Me.CheckＨＡＳＰ起動同時終了 = New System.Windows.Forms.CheckBox
        Me.GroupBox72 = New System.Windows.Forms.GroupBox
        Me.RadioＨＡＳＰ確認３ = New System.Windows.Forms.RadioButton
        Me.RadioＨＡＳＰ確認２ = New System.Windows.Forms.RadioButton
        Me.RadioＨＡＳＰ確認１ = New System.Windows.Forms.RadioButton
        Me.GroupBox40 = New System.Windows.Forms.GroupBox
        Me.Checkその他ボード考慮 = New System.Windows.Forms.CheckBox
        Me.Check石膏ボード考慮 = New System.Windows.Forms.CheckBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.Button設定 = New System.Windows.Forms.Button
        Me.Buttonキャンセル = New System.Windows.Forms.Button
        Me.GroupBox75 = New System.Windows.Forms.GroupBox
        Me.Label２階11 = New System.Windows.Forms.Label
        Me.Label２階10 = New System.Windows.Forms.Label
        Me.Label２階9 = New System.Windows.Forms.Label
        Me.Label２階8 = New System.Windows.Forms.Label
        Me.Label２階7 = New System.Windows.Forms.Label
        Me.Label２階6 = New System.Windows.Forms.Label
        Me.Label２階5 = New System.Windows.Forms.Label
        Me.Label２階4 = New System.Windows.Forms.Label
        Me.Label２階3 = New System.Windows.Forms.Label
        Me.Label２階2 = New System.Windows.Forms.Label
        Me.Label１階11 = New System.Windows.Forms.Label
        Me.Label１階10 = New System.Windows.Forms.Label
        Me.Label１階9 = New System.Windows.Forms.Label
        Me.Label１階8 = New System.Windows.Forms.Label
        Me.Label１階7 = New System.Windows.Forms.Label
        Me.Label１階6 = New System.Windows.Forms.Label
        Me.Label１階5 = New System.Windows.Forms.Label
        Me.Label１階4 = New System.Windows.Forms.Label
        Me.Label１階3 = New System.Windows.Forms.Label
        Me.Label１階2 = New System.Windows.Forms.Label
        Me.Label金物11 = New System.Windows.Forms.Label
        Me.Label金物10 = New System.Windows.Forms.Label
        Me.Label金物9 = New System.Windows.Forms.Label
        Me.Label金物8 = New System.Windows.Forms.Label
        Me.Label金物7 = New System.Windows.Forms.Label
        Me.Label金物6 = New System.Windows.Forms.Label
        Me.Label金物5 = New System.Windows.Forms.Label
        Me.Label金物4 = New System.Windows.Forms.Label
        Me.Label金物3 = New System.Windows.Forms.Label
        Me.Label金物2 = New System.Windows.Forms.Label
        Me.Label符号11 = New System.Windows.Forms.Label
        Me.Label符号10 = New System.Windows.Forms.Label
        Me.Label符号9 = New System.Windows.Forms.Label
        Me.Label符号8 = New System.Windows.Forms.Label
        Me.Label符号7 = New System.Windows.Forms.Label
        Me.Label符号6 = New System.Windows.Forms.Label
        Me.Label符号5 = New System.Windows.Forms.Label
        Me.Label符号4 = New System.Windows.Forms.Label
        Me.Label符号3 = New System.Windows.Forms.Label
        Me.Label符号2 = New System.Windows.Forms.Label
        Me.Label２階1 = New System.Windows.Forms.Label
        Me.Label１階1 = New System.Windows.Forms.Label
        Me.Label金物1 = New System.Windows.Forms.Label
        Me.Label符号1 = New System.Windows.Forms.Label
        Me.Label152 = New System.Windows.Forms.Label
        Me.Label151 = New System.Windows.Forms.Label
        Me.Label150 = New System.Windows.Forms.Label
        Me.Label149 = New System.Windows.Forms.Label
        Me.Label148 = New System.Windows.Forms.Label
        Me.Label147 = New System.Windows.Forms.Label
        Me.Label146 = New System.Windows.Forms.Label
        Me.Label145 = New System.Windows.Forms.Label
        Me.Label144 = New System.Windows.Forms.Label
        Me.Label143 = New System.Windows.Forms.Label
        Me.Label142 = New System.Windows.Forms.Label
        Me.Label141 = New System.Windows.Forms.Label
        Me.Label140 = New System.Windows.Forms.Label
        Me.Label139 = New System.Windows.Forms.Label
        Me.Label138 = New System.Windows.Forms.Label
        Me.Label137 = New System.Windows.Forms.Label
        Me.Label136 = New System.Windows.Forms.Label
        Me.Label135 = New System.Windows.Forms.Label
        Me.Label134 = New System.Windows.Forms.Label
        Me.Label133 = New System.Windows.Forms.Label
        Me.Label132 = New System.Windows.Forms.Label
        Me.Label131 = New System.Windows.Forms.Label
        Me.Label130 = New System.Windows.Forms.Label
        Me.Label129 = New System.Windows.Forms.Label
        Me.Label128 = New System.Windows.Forms.Label
        Me.Label127 = New System.Windows.Forms.Label
        Me.Label126 = New System.Windows.Forms.Label
        Me.Label125 = New System.Windows.Forms.Label
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox81.SuspendLayout()
        Me.GroupBox79.SuspendLayout()
        Me.GroupBox77.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox80.SuspendLayout()
        Me.GroupBox34.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox74.SuspendLayout()
        Me.GroupBox31.SuspendLayout()
        Me.GroupBox30.SuspendLayout()
        Me.GroupBox29.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox84.SuspendLayout()
        Me.GroupBox83.SuspendLayout()
        Me.GroupBox82.SuspendLayout()
        Me.GroupBox78.SuspendLayout()
        Me.GroupBox38.SuspendLayout()
        Me.GroupBox39.SuspendLayout()
        Me.GroupBox37.SuspendLayout()
        Me.GroupBox36.SuspendLayout()
        Me.GroupBox35.SuspendLayout()
        Me.GroupBox33.SuspendLayout()
        Me.GroupBox32.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox41.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox42.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.GroupBox76.SuspendLayout()
        Me.GroupBox46.SuspendLayout()
        Me.GroupBox45.SuspendLayout()
        Me.GroupBox44.SuspendLayout()
        Me.GroupBox47.SuspendLayout()
        Me.GroupBox43.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.GroupBox63.SuspendLayout()
        Me.GroupBox60.SuspendLayout()
        Me.GroupBox61.SuspendLayout()
        Me.GroupBox62.SuspendLayout()
        Me.GroupBox57.SuspendLayout()
        Me.GroupBox58.SuspendLayout()
        Me.GroupBox59.SuspendLayout()
        Me.GroupBox54.SuspendLayout()
        Me.GroupBox55.SuspendLayout()
        Me.GroupBox56.SuspendLayout()
        Me.GroupBox48.SuspendLayout()
        Me.GroupBox49.SuspendLayout()
        Me.GroupBox50.SuspendLayout()
        Me.GroupBox51.SuspendLayout()
        Me.GroupBox52.SuspendLayout()
        Me.GroupBox53.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.GroupBox65.SuspendLayout()
        Me.GroupBox70.SuspendLayout()
        Me.GroupBox69.SuspendLayout()
        Me.GroupBox68.SuspendLayout()
        Me.GroupBox67.SuspendLayout()
        Me.GroupBox66.SuspendLayout()
        Me.GroupBox64.SuspendLayout()
        Me.GroupBox71.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.GroupBox73.SuspendLayout()
        Me.GroupBox72.SuspendLayout()
        Me.GroupBox40.SuspendLayout()
        Me.GroupBox75.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.ItemSize = New System.Drawing.Size(112, 17)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(574, 380)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.GroupBox81)
        Me.TabPage1.Controls.Add(Me.GroupBox79)
        Me.TabPage1.Controls.Add(Me.GroupBox77)
        Me.TabPage1.Controls.Add(Me.GroupBox8)
        Me.TabPage1.Controls.Add(Me.GroupBox7)
        Me.TabPage1.Controls.Add(Me.GroupBox9)
        Me.TabPage1.Controls.Add(Me.GroupBox10)
        Me.TabPage1.Controls.Add(Me.GroupBox6)
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 38)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(566, 338)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "グリッド・図面"
        '
        'GroupBox81
        '
        Me.GroupBox81.Controls.Add(Me.Radio表示5)
        Me.GroupBox81.Controls.Add(Me.Radio表示4)
        Me.GroupBox81.Controls.Add(Me.Radio表示3)
        Me.GroupBox81.Controls.Add(Me.Radio表示2)
        Me.GroupBox81.Controls.Add(Me.Radio表示1)
        Me.GroupBox81.Location = New System.Drawing.Point(279, 188)
        Me.GroupBox81.Name = "GroupBox81"
        Me.GroupBox81.Size = New System.Drawing.Size(122, 95)
        Me.GroupBox81.TabIndex = 14
        Me.GroupBox81.TabStop = False
        Me.GroupBox81.Text = "Windows画面表示"
        '
        'Radio表示5
        '
        Me.Radio表示5.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio表示5.Location = New System.Drawing.Point(68, 70)
        Me.Radio表示5.Name = "Radio表示5"
        Me.Radio表示5.Size = New System.Drawing.Size(47, 20)
        Me.Radio表示5.TabIndex = 4
        Me.Radio表示5.TabStop = True
        Me.Radio表示5.Tag = "5"
        Me.Radio表示5.Text = "200%"
        Me.Radio表示5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio表示5.UseVisualStyleBackColor = True
        '
        'Radio表示4
        '
        Me.Radio表示4.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio表示4.Location = New System.Drawing.Point(15, 70)
        Me.Radio表示4.Name = "Radio表示4"
        Me.Radio表示4.Size = New System.Drawing.Size(48, 20)
        Me.Radio表示4.TabIndex = 3
        Me.Radio表示4.TabStop = True
        Me.Radio表示4.Tag = "4"
        Me.Radio表示4.Text = "175%"
        Me.Radio表示4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio表示4.UseVisualStyleBackColor = True
        '
        'Radio表示3
        '
        Me.Radio表示3.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio表示3.Location = New System.Drawing.Point(68, 45)
        Me.Radio表示3.Name = "Radio表示3"
        Me.Radio表示3.Size = New System.Drawing.Size(47, 20)
        Me.Radio表示3.TabIndex = 2
        Me.Radio表示3.TabStop = True
        Me.Radio表示3.Tag = "3"
        Me.Radio表示3.Text = "150%"
        Me.Radio表示3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio表示3.UseVisualStyleBackColor = True
        '
        'Radio表示2
        '
        Me.Radio表示2.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio表示2.Location = New System.Drawing.Point(15, 45)
        Me.Radio表示2.Name = "Radio表示2"
        Me.Radio表示2.Size = New System.Drawing.Size(48, 20)
        Me.Radio表示2.TabIndex = 1
        Me.Radio表示2.TabStop = True
        Me.Radio表示2.Tag = "2"
        Me.Radio表示2.Text = "125%"
        Me.Radio表示2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio表示2.UseVisualStyleBackColor = True
        '
        'Radio表示1
        '
        Me.Radio表示1.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio表示1.Location = New System.Drawing.Point(15, 20)
        Me.Radio表示1.Name = "Radio表示1"
        Me.Radio表示1.Size = New System.Drawing.Size(100, 20)
        Me.Radio表示1.TabIndex = 0
        Me.Radio表示1.TabStop = True
        Me.Radio表示1.Tag = "1"
        Me.Radio表示1.Text = "100% (推奨)"
        Me.Radio表示1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio表示1.UseVisualStyleBackColor = True
        '
        'GroupBox79
        '
        Me.GroupBox79.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox79.Controls.Add(Me.サブパネル表示Check)
        Me.GroupBox79.ForeColor = System.Drawing.Color.Black
        Me.GroupBox79.Location = New System.Drawing.Point(479, 289)
        Me.GroupBox79.Name = "GroupBox79"
        Me.GroupBox79.Size = New System.Drawing.Size(80, 46)
        Me.GroupBox79.TabIndex = 13
        Me.GroupBox79.TabStop = False
        Me.GroupBox79.Text = "サブパネル"
        '
        'サブパネル表示Check
        '
        Me.サブパネル表示Check.AutoSize = True
        Me.サブパネル表示Check.Location = New System.Drawing.Point(15, 19)
        Me.サブパネル表示Check.Name = "サブパネル表示Check"
        Me.サブパネル表示Check.Size = New System.Drawing.Size(48, 16)
        Me.サブパネル表示Check.TabIndex = 2
        Me.サブパネル表示Check.Text = "表示"
        Me.サブパネル表示Check.UseVisualStyleBackColor = True
        '
        'GroupBox77
        '
        Me.GroupBox77.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox77.Controls.Add(Me.CheckＹ方向表示)
        Me.GroupBox77.Controls.Add(Me.Check斜め表示)
        Me.GroupBox77.ForeColor = System.Drawing.Color.Black
        Me.GroupBox77.Location = New System.Drawing.Point(279, 289)
        Me.GroupBox77.Name = "GroupBox77"
        Me.GroupBox77.Size = New System.Drawing.Size(195, 46)
        Me.GroupBox77.TabIndex = 12
        Me.GroupBox77.TabStop = False
        Me.GroupBox77.Text = "壁倍率文字の方向"
        '
        'CheckＹ方向表示
        '
        Me.CheckＹ方向表示.Location = New System.Drawing.Point(7, 15)
        Me.CheckＹ方向表示.Name = "CheckＹ方向表示"
        Me.CheckＹ方向表示.Size = New System.Drawing.Size(88, 28)
        Me.CheckＹ方向表示.TabIndex = 2
        Me.CheckＹ方向表示.Text = "Ｙ方向壁に沿って表示"
        Me.CheckＹ方向表示.UseVisualStyleBackColor = True
        '
        'Check斜め表示
        '
        Me.Check斜め表示.Location = New System.Drawing.Point(104, 15)
        Me.Check斜め表示.Name = "Check斜め表示"
        Me.Check斜め表示.Size = New System.Drawing.Size(88, 28)
        Me.Check斜め表示.TabIndex = 1
        Me.Check斜め表示.Text = "斜め壁に沿って表示"
        Me.Check斜め表示.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox8.Controls.Add(Me.Radio拡大倍率６)
        Me.GroupBox8.Controls.Add(Me.Radio拡大倍率５)
        Me.GroupBox8.Controls.Add(Me.Radio拡大倍率４)
        Me.GroupBox8.Controls.Add(Me.Radio拡大倍率３)
        Me.GroupBox8.Controls.Add(Me.Radio拡大倍率２)
        Me.GroupBox8.ForeColor = System.Drawing.Color.Black
        Me.GroupBox8.Location = New System.Drawing.Point(291, 133)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(110, 49)
        Me.GroupBox8.TabIndex = 11
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "拡大倍率"
        '
        'Radio拡大倍率６
        '
        Me.Radio拡大倍率６.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio拡大倍率６.BackColor = System.Drawing.SystemColors.Control
        Me.Radio拡大倍率６.Location = New System.Drawing.Point(83, 18)
        Me.Radio拡大倍率６.Name = "Radio拡大倍率６"
        Me.Radio拡大倍率６.Size = New System.Drawing.Size(20, 20)
        Me.Radio拡大倍率６.TabIndex = 12
        Me.Radio拡大倍率６.TabStop = True
        Me.Radio拡大倍率６.Tag = "6"
        Me.Radio拡大倍率６.Text = "6"
        Me.Radio拡大倍率６.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio拡大倍率６.UseVisualStyleBackColor = False
        '
        'Radio拡大倍率５
        '
        Me.Radio拡大倍率５.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio拡大倍率５.BackColor = System.Drawing.SystemColors.Control
        Me.Radio拡大倍率５.Location = New System.Drawing.Point(64, 18)
        Me.Radio拡大倍率５.Name = "Radio拡大倍率５"
        Me.Radio拡大倍率５.Size = New System.Drawing.Size(20, 20)
        Me.Radio拡大倍率５.TabIndex = 11
        Me.Radio拡大倍率５.TabStop = True
        Me.Radio拡大倍率５.Tag = "5"
        Me.Radio拡大倍率５.Text = "5"
        Me.Radio拡大倍率５.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio拡大倍率５.UseVisualStyleBackColor = False
        '
        'Radio拡大倍率４
        '
        Me.Radio拡大倍率４.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio拡大倍率４.BackColor = System.Drawing.SystemColors.Control
        Me.Radio拡大倍率４.Location = New System.Drawing.Point(45, 18)
        Me.Radio拡大倍率４.Name = "Radio拡大倍率４"
        Me.Radio拡大倍率４.Size = New System.Drawing.Size(20, 20)
        Me.Radio拡大倍率４.TabIndex = 10
        Me.Radio拡大倍率４.TabStop = True
        Me.Radio拡大倍率４.Tag = "4"
        Me.Radio拡大倍率４.Text = "4"
        Me.Radio拡大倍率４.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio拡大倍率４.UseVisualStyleBackColor = False
        '
        'Radio拡大倍率３
        '
        Me.Radio拡大倍率３.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio拡大倍率３.BackColor = System.Drawing.SystemColors.Control
        Me.Radio拡大倍率３.Location = New System.Drawing.Point(26, 18)
        Me.Radio拡大倍率３.Name = "Radio拡大倍率３"
        Me.Radio拡大倍率３.Size = New System.Drawing.Size(20, 20)
        Me.Radio拡大倍率３.TabIndex = 9
        Me.Radio拡大倍率３.TabStop = True
        Me.Radio拡大倍率３.Tag = "3"
        Me.Radio拡大倍率３.Text = "3"
        Me.Radio拡大倍率３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio拡大倍率３.UseVisualStyleBackColor = False
        '
        'Radio拡大倍率２
        '
        Me.Radio拡大倍率２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio拡大倍率２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio拡大倍率２.Location = New System.Drawing.Point(7, 18)
        Me.Radio拡大倍率２.Name = "Radio拡大倍率２"
        Me.Radio拡大倍率２.Size = New System.Drawing.Size(20, 20)
        Me.Radio拡大倍率２.TabIndex = 8
        Me.Radio拡大倍率２.TabStop = True
        Me.Radio拡大倍率２.Tag = "2"
        Me.Radio拡大倍率２.Text = "2"
        Me.Radio拡大倍率２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio拡大倍率２.UseVisualStyleBackColor = False
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox7.Controls.Add(Me.Radio画面標準５)
        Me.GroupBox7.Controls.Add(Me.Radio画面標準４)
        Me.GroupBox7.Controls.Add(Me.Radio画面標準３)
        Me.GroupBox7.Controls.Add(Me.Radio画面標準２)
        Me.GroupBox7.Controls.Add(Me.Radio画面標準１)
        Me.GroupBox7.ForeColor = System.Drawing.Color.Black
        Me.GroupBox7.Location = New System.Drawing.Point(176, 133)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(110, 49)
        Me.GroupBox7.TabIndex = 10
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "画面標準時"
        '
        'Radio画面標準５
        '
        Me.Radio画面標準５.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio画面標準５.BackColor = System.Drawing.SystemColors.Control
        Me.Radio画面標準５.Location = New System.Drawing.Point(83, 18)
        Me.Radio画面標準５.Name = "Radio画面標準５"
        Me.Radio画面標準５.Size = New System.Drawing.Size(20, 20)
        Me.Radio画面標準５.TabIndex = 12
        Me.Radio画面標準５.TabStop = True
        Me.Radio画面標準５.Tag = "5"
        Me.Radio画面標準５.Text = "5"
        Me.Radio画面標準５.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio画面標準５.UseVisualStyleBackColor = False
        '
        'Radio画面標準４
        '
        Me.Radio画面標準４.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio画面標準４.BackColor = System.Drawing.SystemColors.Control
        Me.Radio画面標準４.Location = New System.Drawing.Point(64, 18)
        Me.Radio画面標準４.Name = "Radio画面標準４"
        Me.Radio画面標準４.Size = New System.Drawing.Size(20, 20)
        Me.Radio画面標準４.TabIndex = 11
        Me.Radio画面標準４.TabStop = True
        Me.Radio画面標準４.Tag = "4"
        Me.Radio画面標準４.Text = "4"
        Me.Radio画面標準４.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio画面標準４.UseVisualStyleBackColor = False
        '
        'Radio画面標準３
        '
        Me.Radio画面標準３.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio画面標準３.BackColor = System.Drawing.SystemColors.Control
        Me.Radio画面標準３.Location = New System.Drawing.Point(45, 18)
        Me.Radio画面標準３.Name = "Radio画面標準３"
        Me.Radio画面標準３.Size = New System.Drawing.Size(20, 20)
        Me.Radio画面標準３.TabIndex = 10
        Me.Radio画面標準３.TabStop = True
        Me.Radio画面標準３.Tag = "3"
        Me.Radio画面標準３.Text = "3"
        Me.Radio画面標準３.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio画面標準３.UseVisualStyleBackColor = False
        '
        'Radio画面標準２
        '
        Me.Radio画面標準２.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio画面標準２.BackColor = System.Drawing.SystemColors.Control
        Me.Radio画面標準２.Location = New System.Drawing.Point(26, 18)
        Me.Radio画面標準２.Name = "Radio画面標準２"
        Me.Radio画面標準２.Size = New System.Drawing.Size(20, 20)
        Me.Radio画面標準２.TabIndex = 9
        Me.Radio画面標準２.TabStop = True
        Me.Radio画面標準２.Tag = "2"
        Me.Radio画面標準２.Text = "2"
        Me.Radio画面標準２.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio画面標準２.UseVisualStyleBackColor = False
        '
        'Radio画面標準１
        '
        Me.Radio画面標準１.Appearance = System.Windows.Forms.Appearance.Button
        Me.Radio画面標準１.BackColor = System.Drawing.SystemColors.Control
        Me.Radio画面標準１.Location = New System.Drawing.Point(7, 18)
        Me.Radio画面標準１.Name = "Radio画面標準１"
        Me.Radio画面標準１.Size = New System.Drawing.Size(20, 20)
        Me.Radio画面標準１.TabIndex = 8
        Me.Radio画面標準１.TabStop = True
        Me.Radio画面標準１.Tag = "1"
        Me.Radio画面標準１.Text = "1"
        Me.Radio画面標準１.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Radio画面標準１.UseVisualStyleBackColor = False
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox9.Controls.Add(Me.Label15)
        Me.GroupBox9.Controls.Add(Me.Label14)
        Me.GroupBox9.Controls.Add(Me.Label13)
        Me.GroupBox9.Controls.Add(Me.Label12)
        Me.GroupBox9.Controls.Add(Me.Label11)
        Me.GroupBox9.Controls.Add(Me.Label10)
        Me.GroupBox9.Controls.Add(Me.Label9)
        Me.GroupBox9.Controls.Add(Me.Label8)
        Me.GroupBox9.Controls.Add(Me.Label7)
        Me.GroupBox9.Controls.Add(Me.Label6)
        Me.GroupBox9.Controls.Add(Me.Label5)
        Me.GroupBox9.Controls.Add(Me.Text制震分割)
        Me.GroupBox9.Controls.Add(Me.Text制震幅)
        Me.GroupBox9.Controls.Add(Me.Text制震高)
        Me.GroupBox9.Controls.Add(Me.Text制震基点)
        Me.GroupBox9.ForeColor = System.Drawing.Color.Black
        Me.GroupBox9.Location = New System.Drawing.Point(3, 188)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(273, 147)
        Me.GroupBox9.TabIndex = 8
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "制震金具の記号"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Location = New System.Drawing.Point(135, 110)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(120, 24)
        Me.Label15.TabIndex = 20
        Me.Label15.Text = "三角形を塗りつぶす密度 ≧ 5"
        Me.Label15.Visible = False
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Location = New System.Drawing.Point(135, 80)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(100, 24)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "三角形底辺の1/2長さ ≧ 100"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Location = New System.Drawing.Point(135, 50)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(107, 12)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "三角形高さ ≧ 100"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Location = New System.Drawing.Point(135, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(135, 24)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "柱から三角形頂点迄の距離 ≧ 10"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Location = New System.Drawing.Point(110, 80)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(17, 12)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "mm"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Location = New System.Drawing.Point(110, 50)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(17, 12)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "mm"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Location = New System.Drawing.Point(110, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(17, 12)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "mm"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
    End Sub
End Class
