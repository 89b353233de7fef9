' Holds three unrelated pieces of the main form. The first is a shared CheckedChanged handler for
' the twenty special-wall radio buttons: it highlights the checked one and stores its index in
' CopySaki. The second is a button handler that disables this form and opens the sekeisya window.
' The third is a routine that writes default values into the KankyoSettei array. Every
' KankyoSettei entry is a String, so code reading a setting must convert it to a number or Boolean
' itself.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Index of the special-wall specification chosen as the copy source: 0 for A up to 19 for T.
    ''' It is declared without a type, so it holds an Object. It is written by the CheckedChanged
    ''' handler below, and set to 1000 (none chosen) when a 複写 button opens the copy panel.
    ''' </summary>
    Dim CopySaki

    ''' <summary>
    ''' One handler serves all twenty buttons, so changing the selection raises it twice: once for
    ''' the button being unchecked and once for the one being checked. It ignores sender and
    ''' recomputes everything from the current Checked states, so both calls leave the same styles
    ''' and CopySaki.
    ''' </summary>
    Private Sub Radio仕様特壁A_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Radio仕様特壁A.CheckedChanged, _
        Radio仕様特壁B.CheckedChanged, Radio仕様特壁C.CheckedChanged, Radio仕様特壁D.CheckedChanged, Radio仕様特壁E.CheckedChanged, _
        Radio仕様特壁F.CheckedChanged, Radio仕様特壁G.CheckedChanged, Radio仕様特壁H.CheckedChanged, Radio仕様特壁I.CheckedChanged, _
        Radio仕様特壁J.CheckedChanged, Radio仕様特壁K.CheckedChanged, Radio仕様特壁L.CheckedChanged, Radio仕様特壁M.CheckedChanged, _
        Radio仕様特壁N.CheckedChanged, Radio仕様特壁O.CheckedChanged, Radio仕様特壁P.CheckedChanged, Radio仕様特壁Q.CheckedChanged, _
        Radio仕様特壁R.CheckedChanged, Radio仕様特壁S.CheckedChanged, Radio仕様特壁T.CheckedChanged

        ' All twenty buttons are reset to Standard first, so at most one shows Popup afterwards;
        ' without this, the previously chosen button would keep its highlight.
        Radio仕様特壁A.FlatStyle = FlatStyle.Standard
        Radio仕様特壁B.FlatStyle = FlatStyle.Standard
        Radio仕様特壁C.FlatStyle = FlatStyle.Standard
        Radio仕様特壁D.FlatStyle = FlatStyle.Standard
        Radio仕様特壁E.FlatStyle = FlatStyle.Standard
        Radio仕様特壁F.FlatStyle = FlatStyle.Standard
        Radio仕様特壁G.FlatStyle = FlatStyle.Standard
        Radio仕様特壁H.FlatStyle = FlatStyle.Standard
        Radio仕様特壁I.FlatStyle = FlatStyle.Standard
        Radio仕様特壁J.FlatStyle = FlatStyle.Standard
        Radio仕様特壁K.FlatStyle = FlatStyle.Standard
        Radio仕様特壁L.FlatStyle = FlatStyle.Standard
        Radio仕様特壁M.FlatStyle = FlatStyle.Standard
        Radio仕様特壁N.FlatStyle = FlatStyle.Standard
        Radio仕様特壁O.FlatStyle = FlatStyle.Standard
        Radio仕様特壁P.FlatStyle = FlatStyle.Standard
        Radio仕様特壁Q.FlatStyle = FlatStyle.Standard
        Radio仕様特壁R.FlatStyle = FlatStyle.Standard
        Radio仕様特壁S.FlatStyle = FlatStyle.Standard
        Radio仕様特壁T.FlatStyle = FlatStyle.Standard

        ' The ElseIf chain takes the first checked button in letter order, so if two were ever
        ' checked together the earlier letter wins. If none is checked, every button stays
        ' Standard and CopySaki keeps its previous value. For example, checking D gives D the
        ' Popup style and sets CopySaki to 3.
        If Radio仕様特壁A.Checked = True Then
            Radio仕様特壁A.FlatStyle = FlatStyle.Popup
            ' Each number is the letter's position counted from A as zero. Adding a button means
            ' adding it to the Handles list, to the reset block and to this chain, with the next
            ' number.
            CopySaki = 0
        ElseIf Radio仕様特壁B.Checked = True Then
            Radio仕様特壁B.FlatStyle = FlatStyle.Popup
            CopySaki = 1
        ElseIf Radio仕様特壁C.Checked = True Then
            Radio仕様特壁C.FlatStyle = FlatStyle.Popup
            CopySaki = 2
        ElseIf Radio仕様特壁D.Checked = True Then
            Radio仕様特壁D.FlatStyle = FlatStyle.Popup
            CopySaki = 3
        ElseIf Radio仕様特壁E.Checked = True Then
            Radio仕様特壁E.FlatStyle = FlatStyle.Popup
            CopySaki = 4
        ElseIf Radio仕様特壁F.Checked = True Then
            Radio仕様特壁F.FlatStyle = FlatStyle.Popup
            CopySaki = 5
        ElseIf Radio仕様特壁G.Checked = True Then
            Radio仕様特壁G.FlatStyle = FlatStyle.Popup
            CopySaki = 6
        ElseIf Radio仕様特壁H.Checked = True Then
            Radio仕様特壁H.FlatStyle = FlatStyle.Popup
            CopySaki = 7
        ElseIf Radio仕様特壁I.Checked = True Then
            Radio仕様特壁I.FlatStyle = FlatStyle.Popup
            CopySaki = 8
        ElseIf Radio仕様特壁J.Checked = True Then
            Radio仕様特壁J.FlatStyle = FlatStyle.Popup
            CopySaki = 9
        ElseIf Radio仕様特壁K.Checked = True Then
            Radio仕様特壁K.FlatStyle = FlatStyle.Popup
            CopySaki = 10
        ElseIf Radio仕様特壁L.Checked = True Then
            Radio仕様特壁L.FlatStyle = FlatStyle.Popup
            CopySaki = 11
        ElseIf Radio仕様特壁M.Checked = True Then
            Radio仕様特壁M.FlatStyle = FlatStyle.Popup
            CopySaki = 12
        ElseIf Radio仕様特壁N.Checked = True Then
            Radio仕様特壁N.FlatStyle = FlatStyle.Popup
            CopySaki = 13
        ElseIf Radio仕様特壁O.Checked = True Then
            Radio仕様特壁O.FlatStyle = FlatStyle.Popup
            CopySaki = 14
        ElseIf Radio仕様特壁P.Checked = True Then
            Radio仕様特壁P.FlatStyle = FlatStyle.Popup
            CopySaki = 15
        ElseIf Radio仕様特壁Q.Checked = True Then
            Radio仕様特壁Q.FlatStyle = FlatStyle.Popup
            CopySaki = 16
        ElseIf Radio仕様特壁R.Checked = True Then
            Radio仕様特壁R.FlatStyle = FlatStyle.Popup
            CopySaki = 17
        ElseIf Radio仕様特壁S.Checked = True Then
            Radio仕様特壁S.FlatStyle = FlatStyle.Popup
            CopySaki = 18
        ElseIf Radio仕様特壁T.Checked = True Then
            Radio仕様特壁T.FlatStyle = FlatStyle.Popup
            CopySaki = 19
        End If

    End Sub

    ''' <summary>
    ''' Opens the sekeisya window without waiting for it to close, after clearing SekeiFormChk and
    ''' disabling the main form.
    ''' </summary>
    Private Sub Button設計者選択_Click(sender As System.Object, e As System.EventArgs) Handles Button設計者選択.Click
        ' The flag is cleared before the window is shown, so anything the sekeisya window does
        ' with it starts from False.
        SekeiFormChk = False
        ' Show returns at once instead of blocking like ShowDialog, so disabling this form is what
        ' stops input to it while the other window is open. This method never sets Enabled back to
        ' True.
        Me.Enabled = False
        sekeisya.Show()

    End Sub

    ''' <summary>
    ''' Fills KankyoSettei with defaults by plain assignment, overwriting what those indices held.
    ''' Indices not listed here, such as 5 to 9, 12 to 18, 383, 387 and 456 to 489, are not touched
    ''' and keep any earlier value. The highest index written is 499, so the array needs at least
    ''' that upper bound or this routine throws IndexOutOfRangeException partway through.
    ''' </summary>
    Private Sub 初期環境設定()
        '初期環境設定
        KankyoSettei(0) = "0"
        KankyoSettei(1) = "0"
        KankyoSettei(2) = "900"     '配置計画:一間の間口(幅)
        KankyoSettei(3) = "700"     '配置計画:一間の奥行き
        KankyoSettei(4) = "0"       '配置計画:前面道路の方向
        '建物仕様１，２，３編集
        KankyoSettei(10) = "False"     '柱間間隔を入力する。（初期値）
        KankyoSettei(11) = "True"     '階高を2800㎜として計算する。（初期値）
        KankyoSettei(19) = "True"     '壁量チェックにあたっては通し柱の所を除いた計算とする。
        KankyoSettei(20) = "455"
        KankyoSettei(22) = "True"  '吹き抜けのせい（高さ）の壁計上を無効にする（類似壁量チェック用）
        KankyoSettei(23) = "False"    '2007追加箇所
        KankyoSettei(24) = "0"      '階段開口を計上
        KankyoSettei(25) = "True"    '屋根伏図（断面の場所指定）を含める
        KankyoSettei(26) = "3"       '横架材の継ぎの位置を記載しない（2008.1.17）
        KankyoSettei(27) = "1"         '土台を見なし立上り階高を前提とした基礎伏図を作成する。
        KankyoSettei(28) = "True"       '2008.2.8追加
        KankyoSettei(30) = "100"    '配置計画での禁止寸法範囲
        KankyoSettei(31) = "200"    '耐力壁の禁止寸法範囲
        KankyoSettei(35) = "150"           '領域設定　外壁線の位置オフセット
        KankyoSettei(36) = "200"           '領域設定　躯体幅
        KankyoSettei(37) = "200"           '領域設定　内装寸法
        KankyoSettei(38) = "15"            '領域設定　モジュール区割幅
        KankyoSettei(40) = "True"      '1:屋根伏図の筋交い読み取りモード（2008.3.12）
        ' Taking its comment's under-20 rule with the default "20", a size of 19 falls under the
        ' threshold and 20 does not.
        KankyoSettei(41) = "20"     '扉の下駄箱表記を行わない（２０ｍｍ未満の場合）
        KankyoSettei(42) = "15000"     '金物チェック用柱頂部集約距離
        KankyoSettei(43) = "2"     '平面詳細に記載するために使用する側桁の幅 2008.11.17
        KankyoSettei(44) = "True"

        '仕口補填や継ぎ手位置の記入箇所がわかるようにするために記入
        KankyoSettei(45) = ""    '屋根伏図で土台の文字を書くべきか否の情報（２０８２）
        KankyoSettei(46) = ""    '　記入の場所
        KankyoSettei(47) = ""   '　 文字
        KankyoSettei(48) = ""   '２階床伏図で土台の文字を書くべきか否の情報（２０８２）
        KankyoSettei(49) = ""    '　記入の場所
        KankyoSettei(50) = "False"    '　 文字

        KankyoSettei(51) = "10"    '総2階建ての伏図作成時に階段開口に掛かる側桁があった場合、これを屋根伏図に記入する。（2008.10.8）
        KankyoSettei(52) = "True"     '外周壁の位置に基いた側桁位置を使用する。（2008.10.9）
        ' Its comment counts up to the value plus one, so the default "4" allows up to five.
        KankyoSettei(53) = "4"      '側桁等における継ぎ手種類の限界数　指定値＋１までの本数を記載する
        KankyoSettei(54) = "2"
        KankyoSettei(59) = "1"     '有効/無効  2009.11.3

        KankyoSettei(60) = ""     '階高
        KankyoSettei(61) = "1"     '柱の本数カウントと印刷  0:しない、 1:する  2009.11.6
        KankyoSettei(62) = "0"     '床伏図の壁連続性を見る   0:番号を変えない,  1:連続内壁を同一の数字  2009.11.27
        KankyoSettei(63) = "False"      '階を無視した集約を行わないとき(False)のみ伏図作成時に内壁を消す  2009.11.27
        KankyoSettei(64) = "False"      '階を無視した集約を行なったときの意匠図の壁仕上げ多線表記   2010.1.20
        KankyoSettei(65) = "False"   '仮変数の強制消去 2010.3.15
        KankyoSettei(66) = "False"   '2010.10.16 ２階部分の１階伏図表示をするかどうか

        KankyoSettei(67) = "ＭＳ ゴシック"   '文字書式  2010.11.30
        KankyoSettei(68) = "11"    '文字サイズ
        KankyoSettei(69) = "1"    '署名項目　1:設計者記入するとき   2011.4.7
        KankyoSettei(70) = "1"
        KankyoSettei(71) = "0"     '自動HTML化
        KankyoSettei(72) = "0"     '軸組図を伏図と同時出力
        KankyoSettei(73) = "0"     '2008.12.30追加箇所
        KankyoSettei(74) = "0"     '2009.5.19 追加箇所
        KankyoSettei(75) = "0"     '2009.6.30　追加箇所
        ' Entries 76 and 77 are paired offsets of 100 and 300; like every number here they are
        ' text and must be converted before any arithmetic.
        KankyoSettei(76) = "100"     '2枚張りならずり上げ寸法（横をゆすって貼る時の横ずらし寸法）
        KankyoSettei(77) = "300"     '2枚張りならず下げ寸法（横をゆすって貼る時の横ずらし）
        KankyoSettei(78) = "260"     'フラット35物件判定寸法
        KankyoSettei(79) = "0"     '基礎伏 つなぎ梁表記記号
        KankyoSettei(80) = "10"     '開口部記号が面積記号をおしのけて自動で丸で囲む境界

        KankyoSettei(81) = "0"     '壁量チェック表示
        KankyoSettei(85) = "0"     '2013.2.26
        KankyoSettei(86) = "0"     '2013.7.4
        KankyoSettei(87) = "0"     '2013.7.20

        KankyoSettei(90) = "50"     '柱の見付寸法
        KankyoSettei(95) = "False"   '2枚張りの時壁厚さを縦枚数分３９系等他にする
        KankyoSettei(96) = "True"
        KankyoSettei(98) = "False"         '仕上げ図に掲載する場合の誤差線を表示しないとき
        KankyoSettei(100) = "True"           '地盤調査.地耐力ボタンがあり有効にするとき　2度/1度
        KankyoSettei(101) = "0"           '筋交い計画金物の記入をON/OFF
        KankyoSettei(102) = "0"          'ウィンドウサイズの変更を許す
        KankyoSettei(103) = "False"          'ウィンドウサイズの変更を許す
        KankyoSettei(104) = "6"          '領域設定選択肢の自動保存の数

        KankyoSettei(105) = "1"              '2016年4月以前は正常　1

        KankyoSettei(106) = "1"
        KankyoSettei(107) = "True"              '追加する領域名を禁止する　2015.4.19 Falseの時、追加する領域名を許可する
        KankyoSettei(109) = "False"                  'DWG/DXFの図面名にＪＪの記号をつける
        KankyoSettei(110) = "0"                    '梁チェック時間  初期値0  2017.9.20

        KankyoSettei(112) = "True"
        KankyoSettei(115) = "True"

        KankyoSettei(120) = "True"
        KankyoSettei(121) = "True"

        KankyoSettei(203) = "True"  'アーカイブからの読み込みにおいて元フォルダーのaccデータをコピーする 2019.10.28

        ' In entries 210 to 221, each value equals the upper end of the range written in its
        ' comment; for example, 211 holds "3100" for 0-3100. When a default changes, the range in
        ' its comment should change with it to stay readable.
        KankyoSettei(210) = "600"            '基本、一般壁となる接合寸法（通し柱間）
        KankyoSettei(211) = "3100"           '接合金物　ホールダウン15kN   通し柱間寸法0-3100
        KankyoSettei(212) = "2500"           '接合金物　ホールダウン20kN   通し柱間寸法0-2500
        KankyoSettei(213) = "1000"           '接合金物　ホールダウン25kN   通し柱間寸法0-1000
        KankyoSettei(214) = "3000"           '接合金物　引き寄せ金物のタイプA 通し柱間寸法0-3000
        KankyoSettei(215) = "6100"           '接合金物　引き寄せ金物のタイプB 通し柱間寸法0-6100
        KankyoSettei(216) = "2500"           '接合金物ホールダウン比較　15kN 通し柱間寸法0-2500
        KankyoSettei(217) = "1000"           '接合金物ホールダウン比較　20kN 通し柱間寸法0-1000
        KankyoSettei(218) = "3000"           '接合金物ホールダウン比較　25kN 通し柱間寸法0-3000
        KankyoSettei(219) = "9100"           '接合金物引き寄せ比較　タイプB 通し柱間寸法0-9100
        KankyoSettei(220) = "2500"           '接合金物(引き寄せ金物＋安価ホールダウン）  通し柱間寸法0-2500
        KankyoSettei(221) = "1000"           '接合金物(引き寄せ金物＋安価ホールダウン）  通し柱間寸法0-1000

        KankyoSettei(230) = "11"       '斜め配置を９０゜に部材を合成する仮想架構での各座標間の距離のチェック値
        KankyoSettei(231) = "15"       '横架材の親指を開き検討（筋違い管柱接点）
        KankyoSettei(232) = "18"       '掘り込み型隅柱ほぞに対するねじれ検討
        KankyoSettei(233) = "1.43"   '     起こしの場合の安全率
        KankyoSettei(234) = "2.15"  '     転びの場合の安全率  2013.10.3 1.43から2.15に変更
        KankyoSettei(235) = "2"     '     横架材転び検討における塑性係数
        KankyoSettei(236) = "2.6"    '柱脚集約の地耐力安全率の吟味  2012.6.4
        KankyoSettei(237) = "False"  '梁のスパンによる限界耐力Ｗｂｊの計算の省略

        KankyoSettei(240) = "True"
        KankyoSettei(241) = ""
        ' Decimal defaults here use a period as the separator. Parsed, 233 and 234 give 1.43 and
        ' 2.15, and 236 gives 2.6. Entry 237, right after them, is a "True"/"False" flag, not a
        ' number.
        KankyoSettei(242) = ""
        KankyoSettei(243) = ""
        KankyoSettei(244) = ""
        KankyoSettei(245) = ""
        KankyoSettei(246) = ""
        KankyoSettei(247) = ""
        KankyoSettei(248) = ""
        KankyoSettei(249) = ""
        ' Slots 241 to 251 and 262 to 273 are cleared. Between them, 252 to 261 hold ten fixed
        ' texts describing joints and fittings, which readers get as plain strings.
        KankyoSettei(250) = ""
        KankyoSettei(251) = ""
        KankyoSettei(252) = "短ほぞ差し、かすがい打"
        KankyoSettei(253) = "長ほぞ差し込み栓打、Ｌ字形かど金物くぎCN65×5本"
        KankyoSettei(254) = "T字形かど金物くぎCN65×5本、山形プレート金物くぎCN90×8本"
        KankyoSettei(255) = "羽子板ボルトφ12mm、短冊金物"
        KankyoSettei(256) = "羽子板ボルトφ12mmに長さ50mm径4.5mmのスクリュー釘"
        KankyoSettei(257) = "10kN用引き寄せ金物"
        KankyoSettei(258) = "15kN用引き寄せ金物"
        KankyoSettei(259) = "20kN用引き寄せ金物"
        KankyoSettei(260) = "25kN用引き寄せ金物"
        KankyoSettei(261) = "15kN用引き寄せ金物×2枚"
        KankyoSettei(262) = ""
        KankyoSettei(263) = ""
        KankyoSettei(264) = ""

        KankyoSettei(265) = ""
        KankyoSettei(266) = ""
        KankyoSettei(267) = ""
        KankyoSettei(268) = ""
        KankyoSettei(269) = ""
        KankyoSettei(270) = ""

        KankyoSettei(271) = ""
        KankyoSettei(272) = ""
        KankyoSettei(273) = ""
        KankyoSettei(280) = "True"
        KankyoSettei(281) = "False"
        KankyoSettei(282) = "True"
        KankyoSettei(283) = "True"
        KankyoSettei(284) = "True"
        KankyoSettei(285) = "1.20"         '基礎伏図にて送りモードにするとき
        KankyoSettei(286) = "1.10"         '基礎伏図にて送りモードにするとき
        KankyoSettei(287) = "False"         '基礎伏図にて送りモードにするとき
        KankyoSettei(290) = "0"             '基礎伏図　横架材位置線を表記を金物パレットに合わせ消す
        KankyoSettei(291) = "1"             '基礎伏図　柱礎石金物位置シンボルを表記するとき
        KankyoSettei(292) = "1"            '基礎伏図　柱礎石金物をパレットと連動するとき
        KankyoSettei(293) = "1"            '基礎伏図　外周部伏図の基礎立上り
        KankyoSettei(294) = "1.5"            '基礎伏図　外周部の壁厚
        KankyoSettei(296) = "1"
        KankyoSettei(300) = "0"              '２F屋根伏図　小さな梁を配置する行為を認めるとき
        KankyoSettei(301) = "0"              '２F屋根伏図　即踏梁を記入
        KankyoSettei(302) = "0"              '２F屋根伏図　空隅（そらすみ）を記入
        KankyoSettei(304) = "1"              '軒高さ確認とき
        ' 285 and 286 keep trailing zeros only as text; once parsed they become 1.2 and 1.1.
        KankyoSettei(305) = "1"
        KankyoSettei(306) = "1"
        KankyoSettei(307) = "1"
        KankyoSettei(308) = "1"
        KankyoSettei(309) = "1"
        KankyoSettei(310) = "3000"
        KankyoSettei(311) = "3000"
        KankyoSettei(312) = "3000"
        KankyoSettei(315) = "2800"
        KankyoSettei(316) = "2800"
        KankyoSettei(317) = "2700"
        KankyoSettei(320) = "2400"           '通し柱で区分けの高さ
        KankyoSettei(321) = "2400"           '二段目の区分け高さ
        KankyoSettei(322) = "2400"           '三段目の区分け高さ
        KankyoSettei(323) = "2000"           '一段目の区分け高さ
        KankyoSettei(324) = "1400"           '通し柱で区分けの高さ
        KankyoSettei(325) = "1000"           '二段目の区分け高さ
        KankyoSettei(326) = "600"           '三段目の区分け高さ

        KankyoSettei(330) = "構造用合板"      '通し柱内外装の下地 2009.9.8表記
        KankyoSettei(331) = "2.5"           '通し柱内外装の下地付加率 2009.9.8表記
        KankyoSettei(332) = "木摺り片面"      '木摺り片面 2009.9.8表記
        KankyoSettei(333) = "0.5"           '木摺り片面付加率
        KankyoSettei(334) = "ＰＢ片面"           'ＰＢ片面
        KankyoSettei(335) = "1"             'ＰＢ片面付加率
        ' 310 to 312 all default to 3000, and 315 to 317 to 2800, 2800 and 2700.
        KankyoSettei(336) = "ＰＢ両面"           'ＰＢ両面
        KankyoSettei(337) = "2"    'ＰＢ両面付加率
        KankyoSettei(338) = ""
        KankyoSettei(339) = ""
        KankyoSettei(340) = "13"    '□柱の面をそろえる一辺寸法
        KankyoSettei(341) = "3.5"         '□柱計算したビス間隔をさらに付加して半ピッチダンゴ釘打ちさせる場合の少数付加率(2010.11.17）
        KankyoSettei(350) = "1"           '地盤状況判定　1:ブログラムによる判定 0:３段階モード（2011.8.24
        KankyoSettei(351) = "1"           'ｇｗ法で杭径手で決める
        KankyoSettei(352) = "1"           '日本住宅性能表示協会に認められた独自の配筋方式とする
        KankyoSettei(353) = "30"          '胴張り　構造用合板新分類と読み込み2018.1.16
        ' These seven heights form two descending sets: 2400, 2400, 2400 and 2000, then 1400, 1000
        ' and 600.
        KankyoSettei(354) = "1"         '基礎伏図で基礎内枠力を表記しない0  2012.8.15

        KankyoSettei(360) = ""
        KankyoSettei(361) = ""
        KankyoSettei(362) = ""
        ' 370 to 379 are cleared. 380 to 388 then hold numeric text with two gaps, 383 and 387,
        ' which this routine leaves as they were.
        KankyoSettei(370) = ""          '屋根勾配換算値
        KankyoSettei(371) = ""          '屋根勾配換算値　　　　〃
        KankyoSettei(372) = ""          '屋根勾配換算値　　　　〃
        KankyoSettei(373) = ""          '屋根勾配換算値　　　　〃
        KankyoSettei(374) = ""          '屋根勾配換算値　　　　〃
        ' Entries 330 to 337 come in pairs: an even index holds a finish name and the next odd
        ' index its factor. For example, 334 "ＰＢ片面" goes with 335 "1" and 336 "ＰＢ両面" with 337 "2".
        ' Entries 338 and 339 follow as an empty pair.
        KankyoSettei(375) = ""          '屋根勾配換算値　　　　〃
        KankyoSettei(376) = ""          '屋根勾配換算値　　　　〃
        KankyoSettei(377) = ""          '屋根勾配換算値　　　　〃
        KankyoSettei(378) = ""          '屋根勾配換算値　　　　〃
        KankyoSettei(379) = ""          '屋根勾配換算値　　　　〃
        KankyoSettei(380) = "0.15"       'ピッチ換算値
        KankyoSettei(381) = "0.78"       'ピッチ換算値
        KankyoSettei(382) = "0.60"       'ピッチ換算値
        KankyoSettei(384) = "14"          'ピッチ換算値
        KankyoSettei(385) = "1.17"       'ピッチ換算値
        KankyoSettei(386) = "0.60"       'ピッチ換算値
        KankyoSettei(388) = "11"          'ピッチ換算値
        KankyoSettei(400) = "0"     '0.17追加　1鉄筋量算出しないとき
        KankyoSettei(401) = ""          '0.17 蟻壁の高さ限度
        KankyoSettei(402) = "0"     '0.18追加　粗すじ計算するとき
        KankyoSettei(403) = "0"     '0.19　安全下駄箱を取り付ける種類
        KankyoSettei(404) = "1"     '0.20 重量脚複材の力集約　１ シンプル

        ' Entries 405 to 414 and 420 to 455 all start at "0", except 409 to 412, which start at
        ' "1".
        KankyoSettei(405) = "0"
        KankyoSettei(406) = "0"
        KankyoSettei(407) = "0"
        KankyoSettei(408) = "0"
        KankyoSettei(409) = "1"
        KankyoSettei(410) = "1"
        KankyoSettei(411) = "1"
        KankyoSettei(412) = "1"
        KankyoSettei(413) = "0"
        KankyoSettei(414) = "0"
        KankyoSettei(420) = "0"
        KankyoSettei(421) = "0"
        KankyoSettei(422) = "0"
        KankyoSettei(423) = "0"
        KankyoSettei(424) = "0"
        KankyoSettei(425) = "0"
        KankyoSettei(426) = "0"
        KankyoSettei(427) = "0"
        KankyoSettei(428) = "0"
        KankyoSettei(429) = "0"
        KankyoSettei(430) = "0"
        KankyoSettei(431) = "0"
        KankyoSettei(432) = "0"
        KankyoSettei(433) = "0"
        KankyoSettei(434) = "0"
        KankyoSettei(435) = "0"
        KankyoSettei(436) = "0"
        KankyoSettei(437) = "0"
        KankyoSettei(438) = "0"
        KankyoSettei(439) = "0"
        KankyoSettei(440) = "0"
        KankyoSettei(441) = "0"
        KankyoSettei(442) = "0"
        KankyoSettei(443) = "0"
        KankyoSettei(444) = "0"
        KankyoSettei(445) = "0"
        KankyoSettei(446) = "0"
        KankyoSettei(447) = "0"
        KankyoSettei(448) = "0"
        KankyoSettei(449) = "0"
        KankyoSettei(450) = "0"
        KankyoSettei(451) = "0"
        KankyoSettei(452) = "0"
        KankyoSettei(453) = "0"
        KankyoSettei(454) = "0"
        KankyoSettei(455) = "0"
        ' 490 to 498 start at "0"; 499 is the last index written and starts at "1".
        KankyoSettei(490) = "0"
        KankyoSettei(491) = "0"
        KankyoSettei(492) = "0"
        KankyoSettei(493) = "0"           '2018.1.23　集成材と構造用合板と30mm耐力壁と高倍率耐力壁・・・の最大使用許可枚数を作動するとき
        KankyoSettei(494) = "0"
        KankyoSettei(495) = "0"           '半マスのマスを作り出す機能
        KankyoSettei(496) = "0"           '小屋裏収納はわかりやすい表記をする
        KankyoSettei(497) = "0"           'モジュールラインを作成する  2019.11.7
        KankyoSettei(498) = "0"
        KankyoSettei(499) = "1"
    End Sub

End Class
