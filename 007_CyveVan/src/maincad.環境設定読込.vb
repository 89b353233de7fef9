' Copies the string entries of KankyoSettei into the form's bounds and window state, into
' module-level flags, numbers, paths and tables, and into the check marks of several menu items.
' Yes/no options are read by comparing an entry with the text True or False, and numeric ones are
' read through Val. A few entries are also rewritten in the array: some with defaults, some with
' forced values, and some kept in step with a rule between two options. Code that reads or saves
' KankyoSettei after this routine therefore sees the corrected values. Any run-time error stops
' the copying and shows a warning instead.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' KankyoSettei must already be filled before this is called, with entries up to index 455,
    ''' because indexes run from 0 to 455 and have gaps.
    ''' </summary>
    Private Sub 環境設定読込()
        ' Any error, such as an index past the end of KankyoSettei or a size the form rejects,
        ' jumps to L0. Assignments made before the failing line stay in effect, and every later
        ' one is skipped.
        On Error GoTo L0

        ' Val reads only the leading number of the text, so text that does not start with a number
        ' gives 0 and puts the form at that coordinate.
        Me.Left = Val(KankyoSettei(0))
        Me.Top = Val(KankyoSettei(1))
        Me.Width = Val(KankyoSettei(2))
        Me.Height = Val(KankyoSettei(3))

        ' Both 0 and 1 give Normal. Any other text, for example 3, leaves WindowState as it was.
        If KankyoSettei(4) = "0" Then
            Me.WindowState = FormWindowState.Normal
        ElseIf KankyoSettei(4) = "1" Then
            Me.WindowState = FormWindowState.Normal
        ElseIf KankyoSettei(4) = "2" Then
            Me.WindowState = FormWindowState.Maximized
        End If


        ' A normal window that sticks out past HyojiGamenW or HyojiGamenH, or sits at a negative
        ' position, is moved to the origin. Its size is kept. Example: Left 1800 and Width 400
        ' with HyojiGamenW 1920 gives 2200 > 1920, so the window moves to 0,0.
        If Me.WindowState = FormWindowState.Normal Then
            If HyojiGamenW < Me.Width + Me.Left Or HyojiGamenH < Me.Height + Me.Top Or Me.Left < 0 Or Me.Top < 0 Then
                Me.Left = 0
                Me.Top = 0
            End If
        End If
        'フォームタイトル
        If KankyoSettei(10) = "True" Then
            ' In this pattern only the exact text True turns the flag on. Empty or any other text
            ' gives False.
            FormNameChk = True
        Else
            FormNameChk = False
        End If
        '壁倍率誤差
        If KankyoSettei(11) = "False" Then
            壁100誤差通知Chk = False
        Else
            壁100誤差通知Chk = True
        End If
        ' This entry uses the opposite pattern: only the exact text False turns it off, so an
        ' empty entry leaves GRIDColorUpCHK on.
        If KankyoSettei(19) = "False" Then
            GRIDColorUpCHK = False
        Else
            GRIDColorUpCHK = True
        End If
        GRID = Val(KankyoSettei(20))
        'GRID表示
        If KankyoSettei(22) = "True" Then
            GRIDONCHK = True
        Else
            GRIDONCHK = False
        End If
        'GRID印刷
        If KankyoSettei(23) = "True" Then
            GRIDinsatuCHK = True
        Else
            GRIDinsatuCHK = False
        End If
        GridColor = Val(KankyoSettei(24))
        '柱下地
        If KankyoSettei(25) = "False" Then
            GyokanChk = False
        Else
            GyokanChk = True
        End If

        ' Clamped to at least 3. An empty or non-numeric entry gives 0 and becomes 3, "2" becomes
        ' 3, and "5" stays 5.
        If Val(KankyoSettei(26)) <= 3 Then
            SitumeiHyoHaba = 3
        Else
            SitumeiHyoHaba = Val(KankyoSettei(26))
        End If
        ' Clamped to at least 1, so 0 from an empty entry cannot reach HyojiKakudairitu.
        If Val(KankyoSettei(27)) <= 1 Then
            HyojiKakudairitu = 1
        Else
            HyojiKakudairitu = Val(KankyoSettei(27))
        End If

        ' An empty entry defaults to showing the sub panel. Any non-empty text other than True
        ' hides it.
        If KankyoSettei(28) <> "" Then
            If KankyoSettei(28) = "True" Then
                SubPaneiHyoji = True
            Else
                SubPaneiHyoji = False
            End If
        Else
            SubPaneiHyoji = True
        End If
        ' These numbers are taken without range checks, so an empty entry gives 0.
        NanameGosa = Val(KankyoSettei(30))
        Gosa = Val(KankyoSettei(31))
        Ykiten = Val(KankyoSettei(35))
        Ytaka = Val(KankyoSettei(36))
        Yhaba = Val(KankyoSettei(37))
        Ybunkatu = Val(KankyoSettei(38))

        If KankyoSettei(40) = "True" Then
            KyoyoHensinChk = True
        Else
            KyoyoHensinChk = False
        End If
        SakuzuGosa = Val(KankyoSettei(41))
        HyojiZahyo = Val(KankyoSettei(42))
        HyojunBairitu = Val(KankyoSettei(43))
        If KankyoSettei(44) = "True" Then
            IdoKakuninCHK = True
        Else
            IdoKakuninCHK = False
        End If

        '環境設定のデータ格納場所
        DATADRIVE = KankyoSettei(45)
        ' DXFDRIVE is overwritten even when the entry is empty, the same as DATADRIVE above. The
        ' three paths below change only when their entry has text; otherwise they keep whatever
        ' value they held before this call.
        DXFDRIVE = KankyoSettei(46)
        If KankyoSettei(47) <> "" Then
            TaihiDRIVE = KankyoSettei(47)
        End If
        If KankyoSettei(48) <> "" Then
            K2DATADRIVE = KankyoSettei(48)
        End If
        If KankyoSettei(49) <> "" Then
            WallstatDRIVE = KankyoSettei(49)
        End If
        If KankyoSettei(50) = "True" Then
            JidoHozonChk = True
        Else
            JidoHozonChk = False
        End If
        ' A value of 0, from "0", an empty entry or non-numeric text, is replaced by 10 in the
        ' array itself, so JidoHozonTime and any later save both see 10.
        If Val(KankyoSettei(51)) = 0 Then
            KankyoSettei(51) = "10"
        End If
        JidoHozonTime = Val(KankyoSettei(51))
        If KankyoSettei(52) = "True" Then
            JuhukuUMUChk = True
        Else
            JuhukuUMUChk = False
        End If
        ZoomBaiRitu = Val(KankyoSettei(53))
        ScaleHyoji = Val(KankyoSettei(54))
        '描画文字の傾き方向を表示
        If KankyoSettei(59) <> "2" Then
            ' Only the text 2 turns this display off. Empty or any other value leaves it on, and
            ' the Y-wall flag below follows the same rule.
            NanameMojiHyojiChk = True
        Else
            NanameMojiHyojiChk = False
        End If
        'Y壁方向を表示
        If KankyoSettei(69) <> "2" Then
            YkabeMojiHyojiChk = True
        Else
            YkabeMojiHyojiChk = False
        End If

        '環境設定（印刷）
        Pinsatu = KankyoSettei(60)
        ' Unlike most flags, these come from Val and not from a True comparison, so they hold
        ' numbers.
        DATEinsatuCHK = Val(KankyoSettei(61))
        DATEinsatu = Val(KankyoSettei(62))
        If KankyoSettei(63) = "True" Then
            PrinetSetteiChk = True
        Else
            PrinetSetteiChk = False
        End If
        If KankyoSettei(64) = "True" Then
            BalPriChk = True
        Else
            BalPriChk = False
        End If

        If KankyoSettei(65) = "True" Then
            KabeHotomeChk = True
        Else
            KabeHotomeChk = False
        End If
        If KankyoSettei(66) = "True" Then
            KabeIroChk = True
        Else
            KabeIroChk = False
        End If
        InsatuFont = KankyoSettei(67)
        KabeNyoryokuNO = Val(KankyoSettei(68))
        '壁量線太さ
        DxfLineHaba(0) = KankyoSettei(70)
        DxfLineHaba(1) = KankyoSettei(71)
        DxfLineHaba(2) = KankyoSettei(72)
        DxfLineHaba(3) = KankyoSettei(73)
        DxfLineHaba(4) = KankyoSettei(74)
        DxfLineHaba(5) = KankyoSettei(75)
        DxfHasiraHaba = Val(KankyoSettei(76))
        DxfSankakuTeihen = Val(KankyoSettei(77))
        DxfSankakuTakasa = Val(KankyoSettei(78))
        DxfCADType = Val(KankyoSettei(79))
        DxfMojiSu = Val(KankyoSettei(80))
        SetugoDXFChk = Val(KankyoSettei(81))

        ' Each current value and its Def counterpart come from their own Val of the same entry, so
        ' every pair starts out equal.
        JisinTiikiChk = Val(KankyoSettei(85))
        TaisinBaratukiChk = Val(KankyoSettei(86))
        SeinoTaisinBaratukiChk = Val(KankyoSettei(87))
        DefJisinTiikiChk = Val(KankyoSettei(85))
        DefTaisinBaratukiChk = Val(KankyoSettei(86))
        DefSeinoTaisinBaratukiChk = Val(KankyoSettei(87))

        ' Same pairing for the coefficients in entries 285 and 286.
        JisinTiikiKeisu = Val(KankyoSettei(285))
        TaisinSeinoBaratuki = Val(KankyoSettei(286))
        DefJisinTiikiKeisu = Val(KankyoSettei(285))
        DefTaisinSeinoBaratuki = Val(KankyoSettei(286))

        HuatuRyoku = KankyoSettei(90)

        If KankyoSettei(95) = "True" Then
            HozonHenkoChk = True
        Else
            HozonHenkoChk = False
        End If

        If KankyoSettei(96) = "False" Then
            HozonHenkoChk2 = False
        Else
            HozonHenkoChk2 = True
        End If
        ' The two save options cannot both end up on. When HozonHenkoChk2 is on, HozonHenkoChk is
        ' forced off and entry 95 is rewritten. Example: entry 95 "True" and entry 96 empty give
        ' HozonHenkoChk2 True, HozonHenkoChk False, and entry 95 "False".
        If HozonHenkoChk2 = True Then
            HozonHenkoChk = False
            KankyoSettei(95) = "False"
        End If


        If KankyoSettei(98) = "True" Then
            TextSentakuChk = True
        Else
            TextSentakuChk = False
        End If

        ' Makes the menu item's check mark match the flag that was just loaded.
        If TextSentakuChk = True Then
            テキスト全選択ToolStripMenuItem.Checked = True
        Else
            テキスト全選択ToolStripMenuItem.Checked = False
        End If

        If KankyoSettei(100) = "True" Then
            DFRenkabe = True
        Else
            DFRenkabe = False
        End If

        TSdataChk1 = Val(KankyoSettei(101))
        TSdataChk2 = Val(KankyoSettei(102))

        '壁量計算
        If KankyoSettei(103) = "True" Then
            ' A stored True in entry 103 is reset to False. YukaBairituChk is set to False
            ' whatever the entry holds.
            KankyoSettei(103) = "False"
        End If
        YukaBairituChk = False
        NyuryokuKanamonoChk = Val(KankyoSettei(104))
        FugoPrn1Chk = Val(KankyoSettei(105))
        FugoPrn2Chk = Val(KankyoSettei(106))
        If KankyoSettei(107) = "True" Then
            TokusyuKabeNkeisanChk = True
        Else
            TokusyuKabeNkeisanChk = False
        End If
        '壁量計算設定
        HaspChkHoho = Val(KankyoSettei(110))

        If KankyoSettei(112) = "True" Then
            HaspDojiSyuryoChk = True
        Else
            HaspDojiSyuryoChk = False
        End If

        If KankyoSettei(115) = "False" Then
            KabeNyuryokujiSiyouChk = False
        Else
            KabeNyuryokujiSiyouChk = True
        End If
        '特殊壁をH,Jは計算時に必ず使用
        If KankyoSettei(120) = "True" Then
            TokusyuKabeHkeisanChk = True
        Else
            TokusyuKabeHkeisanChk = False
        End If
        If KankyoSettei(121) = "True" Then
            TokusyuKabeJkeisanChk = True
        Else
            TokusyuKabeJkeisanChk = False
        End If
        ' Turning on the H or J option forces the N option on and writes True back to entry 107,
        ' overriding what was read at entry 107 above. Example: entry 107 "False" and entry 121
        ' "True" end with TokusyuKabeNkeisanChk True.
        If TokusyuKabeHkeisanChk = True Or TokusyuKabeJkeisanChk = True Then
            TokusyuKabeNkeisanChk = True
            KankyoSettei(107) = "True"
        End If
        'ExcelのVer
        KankyoSettei(200) = "910"
        ' Entries 200 and 201 receive fixed text on every load, so stored values there are never
        ' kept.
        KankyoSettei(201) = "0"

        If KankyoSettei(203) = "True" Then
            OmomiChk = True
        Else
            OmomiChk = False
        End If
        ' A 3 by 4 table filled row by row from entries 210 to 221. Entry = 210 + 4 × row +
        ' column, so row 2, column 1 reads entry 219.
        KakuSunpo(0, 0) = Val(KankyoSettei(210))
        KakuSunpo(0, 1) = Val(KankyoSettei(211))
        KakuSunpo(0, 2) = Val(KankyoSettei(212))
        KakuSunpo(0, 3) = Val(KankyoSettei(213))
        KakuSunpo(1, 0) = Val(KankyoSettei(214))
        KakuSunpo(1, 1) = Val(KankyoSettei(215))
        KakuSunpo(1, 2) = Val(KankyoSettei(216))
        KakuSunpo(1, 3) = Val(KankyoSettei(217))
        KakuSunpo(2, 0) = Val(KankyoSettei(218))
        KakuSunpo(2, 1) = Val(KankyoSettei(219))
        KakuSunpo(2, 2) = Val(KankyoSettei(220))
        KakuSunpo(2, 3) = Val(KankyoSettei(221))

        ' When entry 230 equals entry 236 numerically, or equals 2.6, both YaneYukaJuryo(1) and
        ' the entry become 11. Example: "2.6" gives 11. Indexes 1 to 7 are filled from entries 230
        ' to 236, and index 0 is not touched here.
        If Val(KankyoSettei(230)) = Val(KankyoSettei(236)) Or Val(KankyoSettei(230)) = 2.6 Then
            YaneYukaJuryo(1) = 11
            KankyoSettei(230) = 11
        Else
            YaneYukaJuryo(1) = Val(KankyoSettei(230))
        End If
        YaneYukaJuryo(2) = Val(KankyoSettei(231))
        YaneYukaJuryo(3) = Val(KankyoSettei(232))
        YaneYukaJuryo(4) = Val(KankyoSettei(233))
        YaneYukaJuryo(5) = Val(KankyoSettei(234))
        YaneYukaJuryo(6) = Val(KankyoSettei(235))
        YaneYukaJuryo(7) = Val(KankyoSettei(236))
        If KankyoSettei(237) = "True" Then
            YaneYukaJuryoChk = True
        Else
            YaneYukaJuryoChk = False
        End If

        '金物計算画面設定
        If KankyoSettei(240) = "True" Then
            KanaKanriCHK = True
        Else
            KanaKanriCHK = False
        End If

        ' Only row 3 of KanaITIRAN is set here, with columns 0 to 10 taken from entries 241 to 251
        ' as raw text.
        KanaITIRAN(3, 0) = KankyoSettei(241)
        KanaITIRAN(3, 1) = KankyoSettei(242)
        KanaITIRAN(3, 2) = KankyoSettei(243)
        KanaITIRAN(3, 3) = KankyoSettei(244)
        KanaITIRAN(3, 4) = KankyoSettei(245)
        KanaITIRAN(3, 5) = KankyoSettei(246)
        KanaITIRAN(3, 6) = KankyoSettei(247)
        KanaITIRAN(3, 7) = KankyoSettei(248)
        KanaITIRAN(3, 8) = KankyoSettei(249)
        KanaITIRAN(3, 9) = KankyoSettei(250)
        KanaITIRAN(3, 10) = KankyoSettei(251)
        '計算シート配列
        Kanamono(0) = KankyoSettei(252)
        ' Kanamono takes entries 252 to 262 and Kanamono1 takes entries 263 to 273, each as raw
        ' text in index order.
        Kanamono(1) = KankyoSettei(253)
        Kanamono(2) = KankyoSettei(254)
        Kanamono(3) = KankyoSettei(255)
        Kanamono(4) = KankyoSettei(256)
        Kanamono(5) = KankyoSettei(257)
        Kanamono(6) = KankyoSettei(258)
        Kanamono(7) = KankyoSettei(259)
        Kanamono(8) = KankyoSettei(260)
        Kanamono(9) = KankyoSettei(261)
        Kanamono(10) = KankyoSettei(262)
        'シムコンシート配列
        Kanamono1(0) = KankyoSettei(263)
        Kanamono1(1) = KankyoSettei(264)
        Kanamono1(2) = KankyoSettei(265)
        Kanamono1(3) = KankyoSettei(266)
        Kanamono1(4) = KankyoSettei(267)
        Kanamono1(5) = KankyoSettei(268)
        Kanamono1(6) = KankyoSettei(269)
        Kanamono1(7) = KankyoSettei(270)
        Kanamono1(8) = KankyoSettei(271)
        Kanamono1(9) = KankyoSettei(272)
        Kanamono1(10) = KankyoSettei(273)


        If KankyoSettei(280) = "True" Then
            L1HasiraCHK = True
        Else
            L1HasiraCHK = False
        End If
        If KankyoSettei(281) = "True" Then
            ' The flag and its menu check mark are set together so that both show the same state.
            TutiKABEBairituChk = True
            土塗壁倍率を１０以上ToolStripMenuItem.Checked = True
        Else
            TutiKABEBairituChk = False
            土塗壁倍率を１０以上ToolStripMenuItem.Checked = False
        End If
        If KankyoSettei(282) = "True" Then
            TutinuriKABEChk = True
            壁倍率05を土塗壁ToolStripMenuItem.Checked = True
        Else
            TutinuriKABEChk = False
            壁倍率05を土塗壁ToolStripMenuItem.Checked = False
        End If
        If KankyoSettei(283) = "True" Then
            NSUJIKAICHK = True
        Else
            NSUJIKAICHK = False
        End If

        If KankyoSettei(284) = "True" Then
            TantyuKeisanCHK = True
        Else
            TantyuKeisanCHK = False
        End If
        If KankyoSettei(287) = "True" Then
            Tekkin9Chk = True
        Else
            Tekkin9Chk = False
        End If

        ' Entry 291 is only given a default of 1 in the array when empty. No variable is loaded
        ' from it here.
        NiigataHekiryoChk = Val(KankyoSettei(290))
        If KankyoSettei(291) = "" Then
            KankyoSettei(291) = "1"
        End If


        SaisinSekisetu = Val(KankyoSettei(296))

        XJikumei = Val(KankyoSettei(300))
        YJikumei = Val(KankyoSettei(301))
        SinGenten = Val(KankyoSettei(302))

        ' These display settings are copied as raw text without any True test.
        HDhyojiChk(0) = KankyoSettei(304)
        HDhyojiChk(1) = KankyoSettei(305)
        HDhyojiChk(2) = KankyoSettei(306)
        HDhyojiChk(3) = KankyoSettei(307)
        HDhyojiChk(4) = KankyoSettei(308)
        HDhyojiChk(5) = KankyoSettei(309)
        KaiTakasa(0) = Val(KankyoSettei(310))
        KaiTakasa(1) = Val(KankyoSettei(311))
        KaiTakasa(2) = Val(KankyoSettei(312))

        '編集の高さ
        UtinoriTakasa(0) = Val(KankyoSettei(315))
        UtinoriTakasa(1) = Val(KankyoSettei(316))
        UtinoriTakasa(2) = Val(KankyoSettei(317))

        JUNTAITakasa(0) = Val(KankyoSettei(320))
        JUNTAITakasa(1) = Val(KankyoSettei(321))
        JUNTAITakasa(2) = Val(KankyoSettei(322))
        JUNTAITakasa(3) = Val(KankyoSettei(323))
        JUNTAITakasa(4) = Val(KankyoSettei(324))
        JUNTAITakasa(5) = Val(KankyoSettei(325))
        JUNTAITakasa(6) = Val(KankyoSettei(326))

        ' Entry 332 is forced to fixed text before it is copied into MenZaiSeino(1, 0). Row 1's
        ' name is therefore always that text, while its ratio still comes from entry 333.
        If KankyoSettei(332) <> "木摺り片面" Then
            KankyoSettei(332) = "木摺り片面"
        End If

        '編集の壁の倍率と精度
        MenZaiSeino(0, 0) = KankyoSettei(330)
        ' Each MenZaiSeino row holds the raw name in column 0 and the number from Val in column 1,
        ' taken from consecutive entries 330 to 341.
        MenZaiSeino(0, 1) = Val(KankyoSettei(331))
        MenZaiSeino(1, 0) = KankyoSettei(332)
        MenZaiSeino(1, 1) = Val(KankyoSettei(333))
        MenZaiSeino(2, 0) = KankyoSettei(334)
        MenZaiSeino(2, 1) = Val(KankyoSettei(335))
        MenZaiSeino(3, 0) = KankyoSettei(336)
        MenZaiSeino(3, 1) = Val(KankyoSettei(337))
        MenZaiSeino(4, 0) = KankyoSettei(338)
        MenZaiSeino(4, 1) = Val(KankyoSettei(339))
        MenZaiSeino(5, 0) = KankyoSettei(340)
        MenZaiSeino(5, 1) = Val(KankyoSettei(341))

        'シムコン事前設定
        TiikiKeisu = Val(KankyoSettei(350))
        TasetuTiku = Val(KankyoSettei(351))
        SekisetuHukasa = Val(KankyoSettei(352))
        KijunHusoku = Val(KankyoSettei(353))
        ' Values below 2 become 1, including 0 from an empty entry and "1.5". "3" stays 3.
        If Val(KankyoSettei(354)) < 2 Then
            HiutiMensekiChk = 1
        Else
            HiutiMensekiChk = Val(KankyoSettei(354))

        End If


        DanperName = KankyoSettei(360)
        DanperBairitu = Val(KankyoSettei(361))
        DanperBairitu1 = Val(KankyoSettei(362))
        ' When entry 380 parses to 0, default text is seeded into entries 380 to 382, 384 to 386
        ' and 388, in the array only. Entries 383 and 387 are left as they were, and no variable
        ' is loaded from these entries here.
        If Val(KankyoSettei(380)) = 0 Then
            KankyoSettei(380) = "0.15"
            KankyoSettei(381) = "0.78"
            KankyoSettei(382) = "0.60"
            KankyoSettei(384) = "14"
            KankyoSettei(385) = "1.17"
            KankyoSettei(386) = "0.60"
            KankyoSettei(388) = "11"
        End If
        '梁Formの位置--ユーザー定義を取得
        KoFormSettei(0, 0) = Val(KankyoSettei(420))
        KoFormSettei(0, 1) = Val(KankyoSettei(421))

        KoFormSettei(1, 0) = Val(KankyoSettei(422))
        KoFormSettei(1, 1) = Val(KankyoSettei(423))

        KoFormSettei(2, 0) = Val(KankyoSettei(424))
        KoFormSettei(2, 1) = Val(KankyoSettei(425))

        KoFormSettei(3, 0) = Val(KankyoSettei(426))
        KoFormSettei(3, 1) = Val(KankyoSettei(427))

        KoFormSettei(4, 0) = Val(KankyoSettei(428))
        KoFormSettei(4, 1) = Val(KankyoSettei(429))

        KoFormSettei(5, 0) = Val(KankyoSettei(430))
        KoFormSettei(5, 1) = Val(KankyoSettei(431))

        KoFormSettei(6, 0) = Val(KankyoSettei(432))
        KoFormSettei(6, 1) = Val(KankyoSettei(433))

        KoFormSettei(7, 0) = Val(KankyoSettei(434))
        KoFormSettei(7, 1) = Val(KankyoSettei(435))

        KoFormSettei(8, 0) = Val(KankyoSettei(436))
        KoFormSettei(8, 1) = Val(KankyoSettei(437))

        KoFormSettei(9, 0) = Val(KankyoSettei(438))
        KoFormSettei(9, 1) = Val(KankyoSettei(439))

        KoFormSettei(11, 0) = Val(KankyoSettei(440))
        KoFormSettei(11, 1) = Val(KankyoSettei(441))

        KoFormSettei(12, 0) = Val(KankyoSettei(442))
        KoFormSettei(12, 1) = Val(KankyoSettei(443))

        KoFormSettei(13, 0) = Val(KankyoSettei(444))
        KoFormSettei(13, 1) = Val(KankyoSettei(445))

        KoFormSettei(14, 0) = Val(KankyoSettei(446))
        KoFormSettei(14, 1) = Val(KankyoSettei(447))

        KoFormSettei(15, 0) = Val(KankyoSettei(448))
        KoFormSettei(15, 1) = Val(KankyoSettei(449))

        KoFormSettei(16, 0) = Val(KankyoSettei(450))
        KoFormSettei(16, 1) = Val(KankyoSettei(451))

        KoFormSettei(17, 0) = Val(KankyoSettei(452))
        KoFormSettei(17, 1) = Val(KankyoSettei(453))

        KoFormSettei(18, 0) = Val(KankyoSettei(454))
        KoFormSettei(18, 1) = Val(KankyoSettei(455))

        ' Leaves before the error label, so a complete load never shows the warning.
        Exit Sub
' No defaults are applied after an error. Settings assigned before the failing line keep their
' loaded values, and the rest keep whatever they held before this call.
L0:
        ' The message tells the user that loading failed and that deleting the settings lets the
        ' program start with defaults.
        MessageBox.Show("環境設定の読込に不具合が生じました。" + vbCr + vbCr + _
                        "環境設定の内容を削除し、デフォルトの状態で起動するように" + vbCr + _
                        "しましょう。" + vbCr + vbCr + _
                        "「ファイル」の「環境設定削除」より操作可能", _
                        "環境設定読込", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

End Class
