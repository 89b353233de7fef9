Imports Microsoft.VisualBasic.PowerPacks
Partial Module Module1

    ''' <summary>
    ''' Starts a new project: clears the drawing and calculation arrays and counters, reloads
    ''' defaults from KankyoSettei, and returns the main form's controls to their first state. Flags
    ''' not set here, such as GRIDONCHK, SubPaneiHyoji and KyoyoHensinChk, carry over from before.
    ''' </summary>
    Public Sub FileNew()
        ' DFSinCount is cleared before the first-run check, so it starts at 0 whatever Saisyo1Chk
        ' holds on entry.
        DFSinCount = 0
        ' If Saisyo1Chk starts False, it is True while the rest of this reset runs and is cleared
        ' at the end. FromLoadChk is also cleared unconditionally further down.
        If Saisyo1Chk = False Then
            Saisyo1Chk = True
            FromLoadChk = False
        End If
        ' The board image is dropped here, and main_bord itself is hidden further down, so the
        ' form shows no drawing until input starts again.
        maincad.main_bord.Image = Nothing
        ' The window title is reset to a fixed caption, which replaces any title a loaded project
        ' may have set.
        maincad.Text = "壁Ｃｈｅｃｋ５"
        基礎形式Chk = False
        ' These three flags start False for every new project; nothing later in this method sets
        ' them again.
        TaikenbanChk = False
        UtiwakeYukaSiyoChk = False
        KaberituSiyoChk = False
        KabeBaiHyoji = 0
        ' Only this single cell of SetugoKekkaGamen is reset here; every other cell keeps its
        ' earlier value.
        SetugoKekkaGamen(1, 5) = 0 '安全Check
        GentenIDOChk = False
        'マウス移動コピー移動等
        KabeSiyoNo = 1

        ' The floor attribute and the rotation state are cleared together, so a new drawing starts
        ' with no pending rotation and no mouse button held.
        YukaZokuSei = 0
        KaitenChk = False
        HooiKaiten = 0
        bDown = False

        ' Each of these flags marks a secondary form as open. Clearing them lets the next open
        ' request treat every form as closed.
        ZokuseiHensyuFormChk = False '属性変更Formが開かれていないTrue=開
        KeisanKekkaFormChk = False
        InsatuFormChk = False
        YomikomiFormChk = False
        KankyoFormChk = False
        DriveFormChk = False
        VersionFormChk = False
        UserFormChk = False
        SekeiFormChk = False
        OffsetFormChk = False
        SetugoKekkaFormChk = False
        SetugoKekkaKeisanCHK = False
        JusokuChk = False
        ' KanaHyojiCHK is numeric and starts at 1, while most other flags in this group are set
        ' False.
        KanaHyojiCHK = 1
        GenTenSousaCHK = False
        TaisinTaihuKeisanChk = True
        PrintSentakuChk = False
        TatamiMai = 0
        ' All three ZoGenChi entries, indices 0 to 2, are zeroed.
        ZoGenChi(0) = 0
        ZoGenChi(1) = 0
        ZoGenChi(2) = 0

        ' The input-state flags for specification loading and the wall and floor area calculations
        ' all start False.
        SiyoYomikomiChk = False
        KabeRyoSanteiCHK = False
        JUNKabeRyoSanteiCHK = False
        YukaMensekiSanteiCHK = False

        ' The auxiliary-line menu item starts checked.
        maincad.補助線表示ToolStripMenuItem.Checked = True

        ' The delete, area search, Shift, move-copy and selection states below are all cleared, so
        ' no edit mode carries over into the new project.
        TansenSakujoChk = False

        EriaSerchChk = False

        ShiftDownChk = False

        IdoHukusyaChk = False
        WorkSentakuSyile = 0
        SaisyoChk = False
        HeikoHukusyaChk = False

        CopyMoveChk = 0


        DanperNo = 0
        SankakuChk = 0

        ' Attribute editing stays disabled until there is something to edit.
        maincad.属性編集ToolStripMenuItem.Enabled = False

        ' These counters give how many entries of each drawing list are in use. They are zeroed
        ' here, and the arrays they index are cleared further down.
        LineCount = 0
        TakakuYukaCount = 0
        YukaGoseiCount = 0
        YukaKukakuCount = 0
        Kaku4Count = 0
        SentakuKaku4Count = 0
        Kaku3Count = 0
        SentakuKaku3Count = 0
        ' Sankaku is a separate variable from SankakuChk above; both are zeroed.
        Sankaku = 0
        SinCount = 0
        XSinCount = 0
        YSinCount = 0
        NanameSinCount = 0
        JusokuCount = 0

        ' All three DXF state flags start False, to match the DXF arrays and counts cleared below.
        DXF_HyojiChk = False
        DXF_YomikomiChk = False
        DXF_IdoChk = False

        HiutiNO = 0
        HiutiSyurui = 0

        ' The origin offset is zeroed on both axes, together with GentenIDOChk cleared above.
        GentenIDOX = 0
        GentenIDOY = 0
        ' Oset and both OsetHiuti entries, indices 0 and 1, are reset together.
        Oset = 0
        OsetHiuti(0) = 0
        OsetHiuti(1) = 0

        SujikaiSyurui3 = 0

        ' There are twenty rows; columns 0 to 2 hold text and columns 3 to 13 hold numbers.
        Dim GYCount As Integer
        For GYCount = 0 To 19
            KabeYoso(GYCount, 0) = ""
            KabeYoso(GYCount, 1) = ""
            KabeYoso(GYCount, 2) = ""
            KabeYoso(GYCount, 3) = 0
            KabeYoso(GYCount, 4) = 0
            KabeYoso(GYCount, 5) = 0
            KabeYoso(GYCount, 6) = 0
            KabeYoso(GYCount, 7) = 0
            KabeYoso(GYCount, 8) = 0
            KabeYoso(GYCount, 9) = 0
            KabeYoso(GYCount, 10) = 0
            KabeYoso(GYCount, 11) = 0
            KabeYoso(GYCount, 12) = 0
            KabeYoso(GYCount, 13) = 0
        Next GYCount

        ' Gx and Gy are reused by every nested loop that follows, including the later GX loop.
        Dim Gx As Integer
        Dim Gy As Integer
        ' Each two-index table here is 4 by 4, indices 0 to 3 in both directions.
        For Gx = 0 To 3
            For Gy = 0 To 3
                TakakuMenseki(Gx, Gy) = 0
                MaxTakakuMenseki(Gx, Gy) = 0
                MaxKaberituMenseki(Gx, Gy) = 0
                JusikuKoyaMenseki(Gx, Gy) = 0
            Next Gy
            ' These one-index arrays sit inside the outer loop only, so each is cleared once per
            ' Gx, entries 0 to 3.
            HituyoKabeRyoX(Gx) = 0
            HituyoKabeRyoY(Gx) = 0
            JisinjiKabeRyo(Gx) = 0
            HuatujiKabeRyoX(Gx) = 0
            HuatujiKabeRyoY(Gx) = 0

            ' The Seino_ copies are cleared in the same pass, so both sets of wall quantities
            ' start at zero together.
            Seino_HituyoKabeRyoX(Gx) = 0
            Seino_HituyoKabeRyoY(Gx) = 0
            Seino_JisinjiKabeRyo(Gx) = 0
            Seino_HuatujiKabeRyoX(Gx) = 0
            Seino_HuatujiKabeRyoY(Gx) = 0
        Next Gx

        ' These tables are 4 by 2: Gx runs 0 to 3 and Gy runs 0 to 1.
        For Gx = 0 To 3
            For Gy = 0 To 1
                JusokuRituX(Gx, Gy) = 0
                JusokuRituY(Gx, Gy) = 0
                SumKabe1P4X(Gx, Gy) = 0
                SumKabe1P4Y(Gx, Gy) = 0
                HituyoKabe1P4X(Gx, Gy) = 0
                HituyoKabe1P4Y(Gx, Gy) = 0
                JusokuKabeRitu(Gx, Gy) = 0
            Next Gy
        Next Gx

        ' These are 53 × 53 text tables with indices 0 to 52.
        For Gx = 0 To 52
            For Gy = 0 To 52
                SetugoKekka1(Gx, Gy) = ""
                SetugoKekka2(Gx, Gy) = ""
                Hyo3Kekka1(Gx, Gy) = ""
                Hyo3Kekka2(Gx, Gy) = ""
                ToshiHasira(Gx, Gy) = ""
                SumiHashira1(Gx, Gy) = ""
                SumiHashira2(Gx, Gy) = ""
                KanaNyuroku1(Gx, Gy) = ""
                KanaNyuroku2(Gx, Gy) = ""
                NchiNyuroku1(Gx, Gy) = ""
                NchiNyuroku2(Gx, Gy) = ""
            Next Gy
        Next Gx

        ' The four bracing floor labels are hidden, and the framing-method check box is cleared
        ' with them.
        maincad.Label筋かい階１.Visible = False
        maincad.Label筋かい階２.Visible = False
        maincad.Label筋かい階３.Visible = False
        maincad.Label筋かい階４.Visible = False
        maincad.Check枠組壁工法.Checked = False
        ' GroupBox3 is hidden here and again further down.
        maincad.GroupBox3.Visible = False
        maincad.Group特筋かい.Visible = False
        maincad.Group特壁倍率.Visible = False
        maincad.Text特壁倍率.Text = ""
        ' The performance roof type starts at 0 in both the working and W copies, and its radio
        ' button is unchecked.
        maincad.Radio性能軽い屋根.Checked = False
        Seino_YaneSyurui = 0
        Seino_WYaneSyurui = 0
        ' Seismic grades 2 and 3 and wind grade 2 are enabled. This method sets Enabled on no
        ' other wind-grade button.
        maincad.Radio耐震等級２.Enabled = True
        maincad.Radio耐震等級３.Enabled = True
        maincad.Radio耐風等級２.Enabled = True
        ' The DXF counts are zeroed alongside the arrays cleared below, so no count refers to old
        ' rows.
        DxfDataXcount = 0
        DxfDataYcount = 0
        DxfData1count = 0
        DxfData2count = 0
        DxfData3count = 0
        ' Each array is cleared for 1001 rows by 10 columns.
        For Gx = 0 To 1000
            For Gy = 0 To 9
                DxfDataX(Gx, Gy) = 0
                DxfDataY(Gx, Gy) = 0
                DxfData1(Gx, Gy) = 0
                DxfData2(Gx, Gy) = 0
                DxfData3(Gx, Gy) = 0
            Next Gy
        Next Gx

        ' Settings are held as text. Only the exact string "True" turns a flag on; any other text
        ' leaves it False.
        If KankyoSettei(203) = "True" Then
            OmomiChk = True
        Else
            OmomiChk = False
        End If

        ' Val returns 0 for text that does not start with a number. It reads up to the first
        ' character it cannot parse and always uses "." as the decimal point.
        YaneYukaJuryo(1) = Val(KankyoSettei(230))
        ' YaneYukaJuryo(1) to (7) take entries 230 to 236 in order, that is index i from entry 229
        ' + i. Element 0 is not written here.
        YaneYukaJuryo(2) = Val(KankyoSettei(231))
        YaneYukaJuryo(3) = Val(KankyoSettei(232))
        YaneYukaJuryo(4) = Val(KankyoSettei(233))
        YaneYukaJuryo(5) = Val(KankyoSettei(234))
        YaneYukaJuryo(6) = Val(KankyoSettei(235))
        YaneYukaJuryo(7) = Val(KankyoSettei(236))


        ' Entry 237 sets the flag that later decides which YaneYukaJuryo entries feed YukaJuryo.
        If KankyoSettei(237) = "True" Then
            YaneYukaJuryoChk = True
        Else
            YaneYukaJuryoChk = False
        End If


        '2008.05.20金物数量一覧 金物一覧
        If KankyoSettei(240) = "True" Then
            KanaKanriCHK = True
        Else
            KanaKanriCHK = False
        End If
        ' DfKanaKanriCHK keeps the value read from the settings alongside KanaKanriCHK.
        DfKanaKanriCHK = KanaKanriCHK

        ' Row 3 of KanaITIRAN holds the names from the settings. It must be filled before the copy
        ' into row 0 below.
        KanaITIRAN(3, 0) = KankyoSettei(241) '0ACD
        ' KanaITIRAN(3, i) comes from entry 241 + i for i from 0 to 10; for example, column 10
        ' comes from entry 251.
        KanaITIRAN(3, 1) = KankyoSettei(242) 'A-Lの下
        KanaITIRAN(3, 2) = KankyoSettei(243) 'A-Mの下
        KanaITIRAN(3, 3) = KankyoSettei(244)
        KanaITIRAN(3, 4) = KankyoSettei(245)
        KanaITIRAN(3, 5) = KankyoSettei(246)
        KanaITIRAN(3, 6) = KankyoSettei(247)
        KanaITIRAN(3, 7) = KankyoSettei(248)
        KanaITIRAN(3, 8) = KankyoSettei(249) 'Q/L
        KanaITIRAN(3, 9) = KankyoSettei(250) 'Q/M
        KanaITIRAN(3, 10) = KankyoSettei(251)

        ' Kanamono(i) comes from entry 252 + i, so Kanamono(8) is entry 260 and Kanamono(10) is
        ' entry 262.
        Kanamono(0) = KankyoSettei(252)
        Kanamono(1) = KankyoSettei(253)
        Kanamono(2) = KankyoSettei(254)
        Kanamono(3) = KankyoSettei(255)
        Kanamono(4) = KankyoSettei(256)
        Kanamono(5) = KankyoSettei(257)
        Kanamono(6) = KankyoSettei(258)
        Kanamono(7) = KankyoSettei(259)
        Kanamono(8) = KankyoSettei(260) 'Q/L
        Kanamono(9) = KankyoSettei(261) 'Q/M
        Kanamono(10) = KankyoSettei(262)

        ' Kanamono1(i) comes from entry 263 + i, running on directly after the Kanamono block.
        Kanamono1(0) = KankyoSettei(263) '0ACD
        Kanamono1(1) = KankyoSettei(264) ''A-L
        Kanamono1(2) = KankyoSettei(265) ''A-M
        Kanamono1(3) = KankyoSettei(266)
        Kanamono1(4) = KankyoSettei(267)
        Kanamono1(5) = KankyoSettei(268)
        Kanamono1(6) = KankyoSettei(269)
        Kanamono1(7) = KankyoSettei(270)
        Kanamono1(8) = KankyoSettei(271) 'Q/L
        Kanamono1(9) = KankyoSettei(272) 'Q/M
        Kanamono1(10) = KankyoSettei(273)


        '2008.05.20金物一覧
        If KanaKanriCHK Then
            ' With KanaKanriCHK set, row 0 gets fixed labels for columns 0 to 10, and row 3 keeps
            ' the names read from the settings.
            KanaITIRAN(0, 0) = "(い)" '0ACD
            KanaITIRAN(0, 1) = "(ろ)" ''A-L
            KanaITIRAN(0, 2) = "(は)" ''A-M
            KanaITIRAN(0, 3) = "(に)"
            KanaITIRAN(0, 4) = "(ほ)"
            KanaITIRAN(0, 5) = "(へ)"
            KanaITIRAN(0, 6) = "(と)"
            KanaITIRAN(0, 7) = "(ち)"
            KanaITIRAN(0, 8) = "(り)" 'Q/L
            KanaITIRAN(0, 9) = "(ぬ)" 'Q/M
            KanaITIRAN(0, 10) = "???"
        ElseIf KanaKanriCHK = False Then
            ' Row 0 gets a copy of row 3 for columns 0 to 10, the same range filled from the
            ' settings above.
            For GY = 0 To 10
                KanaITIRAN(0, GY) = KanaITIRAN(3, GY)
            Next GY
        End If

        ' Entry 280 sets L1HasiraCHK, which then picks which of the two L menu items is checked.
        If KankyoSettei(280) = "True" Then
            L1HasiraCHK = True
        Else
            L1HasiraCHK = False
        End If
        ' Exactly one of the two menu items ends up checked.
        If L1HasiraCHK Then
            maincad.Ｌ１１０ToolStripMenuItem.Checked = True
            maincad.Ｌ１１２ToolStripMenuItem.Checked = False
        Else
            maincad.Ｌ１１０ToolStripMenuItem.Checked = False
            maincad.Ｌ１１２ToolStripMenuItem.Checked = True
        End If

        ' Entries 281, 282, 283, 284 and 287 feed these five flags in turn. Entries 285 and 286
        ' are numeric and are read after them.
        If KankyoSettei(281) = "True" Then
            TutiKABEBairituChk = True
        Else
            TutiKABEBairituChk = False
        End If

        If KankyoSettei(282) = "True" Then
            TutinuriKABEChk = True
        Else
            TutinuriKABEChk = False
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

        ' These four values use Val, so empty or non-numeric entries become 0.
        JisinTiikiKeisu = Val(KankyoSettei(285))
        TaisinSeinoBaratuki = Val(KankyoSettei(286))
        ' NiigataHekiryoChk is numeric here. A nonzero value later selects the fixed-table branch
        ' for JisinBairitu row 2.
        NiigataHekiryoChk = Val(KankyoSettei(290))
        SaisinSekisetu = Val(KankyoSettei(296))


        ' The axis-name settings and the grid origin are read as numbers, so text entries become
        ' 0.
        XJikumei = Val(KankyoSettei(300))
        YJikumei = Val(KankyoSettei(301))
        SinGenten = Val(KankyoSettei(302))
        ' These six entries are copied as text, not tested against "True".
        HDhyojiChk(0) = KankyoSettei(304)
        HDhyojiChk(1) = KankyoSettei(305)
        HDhyojiChk(2) = KankyoSettei(306)
        HDhyojiChk(3) = KankyoSettei(307)
        HDhyojiChk(4) = KankyoSettei(308)
        HDhyojiChk(5) = KankyoSettei(309)

        ' The floor-ratio flag and its check box are cleared together so they agree.
        YukaBairituChk = False
        maincad.Check2008床倍率.Checked = False
        ' Floor input is the starting input mode, and this matches the status text set at the end.
        maincad.RadioButton床入力.Checked = True

        ' The grid radio button is checked, but its division panel stays disabled.
        maincad.RadioButtonグリッド.Checked = True
        maincad.Panelグリッド分割.Enabled = False
        maincad.RadioButton２分割.Checked = True
        ' GridBunkatu must agree with the checked RadioButton２分割 and with the status text set at
        ' the end.
        GridBunkatu = 2

        ' The current-floor button is checked, and all three floor buttons are made visible.
        maincad.RadioButton当階.Checked = True
        maincad.RadioButton当階.Visible = True
        maincad.RadioButton上階.Visible = True
        maincad.RadioButton下階.Visible = True

        maincad.Check９００未満算定.Checked = False
        Miman900Chk = False

        ' Every tool strip button gets its first-state image, and the summary button is marked
        ' checked.
        maincad.ToolStrip概要.Checked = True
        maincad.ToolStrip概要.Image = My.Resources.Settei2
        maincad.ToolStrip１階.Image = My.Resources.K1f1
        maincad.ToolStrip２階.Image = My.Resources.K2f1
        maincad.ToolStrip３階.Image = My.Resources.K3f1
        maincad.ToolStrip計算結果.Image = My.Resources.keisan01
        maincad.ToolStripＸ方向軸組.Image = My.Resources.Xjiku1
        maincad.ToolStripＹ方向軸組.Image = My.Resources.Yjiku1
        maincad.ToolStrip斜め軸組.Image = My.Resources.Njiku1

        ' The drawing surfaces and coordinate panel are hidden until a floor is chosen. The board
        ' image was already cleared at the start.
        maincad.GroupBox1.Visible = False
        maincad.GroupBox2.Visible = False
        maincad.Panel座標面積.Visible = False
        maincad.main_bord.Visible = False
        maincad.sub_bord.Visible = False
        maincad.ShigutiMainBord.Visible = False

        maincad.Button接合金物一覧.Visible = False

        ' DoEvents lets the form process pending messages, such as repaints and event handlers,
        ' before the remaining controls change. Any handler that runs here sees a partly reset
        ' state.
        Application.DoEvents()

        ' These panels are disabled after the first DoEvents, so any handler that runs during it
        ' still sees them enabled.
        maincad.Panel入力状態.Enabled = False
        maincad.Panelグリッド分割.Enabled = False
        maincad.Panel上下階枠.Enabled = False

        Application.DoEvents()


        ' GroupBox3 is hidden a second time, after the DoEvents calls.
        maincad.GroupBox3.Visible = False

        ' TabPages(0) needs the tab control to hold at least one page, and that page is selected
        ' for the new project.
        maincad.TabControl1.Visible = True
        maincad.TabControl1.SelectedTab = maincad.TabControl1.TabPages(0)
        maincad.StatusStrip1.Visible = False
        maincad.List室名一覧.Visible = False
        ' Of the floor and result buttons, only the first-floor button starts enabled. The others
        ' need data that does not exist yet.
        maincad.ToolStrip１階.Enabled = True


        ' The second and third floors, results, framing views, print and undo all stay disabled
        ' until input has been made.
        maincad.ToolStrip２階.Enabled = False
        maincad.ToolStrip３階.Enabled = False
        maincad.ToolStrip計算結果.Enabled = False
        maincad.ToolStripＸ方向軸組.Enabled = False
        maincad.ToolStripＹ方向軸組.Enabled = False
        maincad.ToolStrip斜め軸組.Enabled = False
        maincad.ToolStrip印刷.Enabled = False
        maincad.ToolStrip戻る.Enabled = False
        maincad.戻るToolStripMenuItem.Enabled = False
        maincad.ToolStrip再表示.Enabled = False

        ' Zoom and scroll buttons are disabled while no drawing board is visible.
        maincad.ToolStrip標準.Enabled = False
        maincad.ToolStrip拡大１.Enabled = False
        maincad.ToolStrip縮小.Enabled = False
        maincad.ToolStrip拡大２.Enabled = False
        maincad.ToolStrip上移動.Enabled = False
        maincad.ToolStrip下移動.Enabled = False
        maincad.ToolStrip左移動.Enabled = False
        maincad.ToolStrip右移動.Enabled = False

        ' The edit, axis, display and print menus are disabled along with the tool strip.
        maincad.編集ToolStripMenuItem.Enabled = False
        maincad.通り芯編集ToolStripMenuItem.Enabled = False
        maincad.表示ToolStripMenuItem.Enabled = False
        maincad.印刷ToolStripMenuItem.Enabled = False

        ' Commands that act on loaded back data, joint hardware or DXF output are disabled because
        ' all of that data has just been cleared.
        maincad.バックＤＡＴＡ読込ToolStripMenuItem.Enabled = False
        maincad.接合金物再計算ToolStripMenuItem.Enabled = False
        maincad.壁重複整理ToolStripMenuItem.Enabled = False
        maincad.部屋整理ToolStripMenuItem.Enabled = False
        maincad.ＤＸＦ出力ToolStripMenuItem.Enabled = False

        maincad.倒壊解析用ToolStripMenuItem.Enabled = False
        maincad.読込バックデータ保存ToolStripMenuItem.Enabled = False
        maincad.読込バックデータ破棄ToolStripMenuItem.Enabled = False

        ' The four status labels are emptied here and given new text at the end of this method.
        maincad.ToolStripStatusLabel1.Text = ""
        maincad.ToolStripStatusLabel2.Text = ""
        maincad.ToolStripStatusLabel3.Text = ""
        maincad.ToolStripStatusLabel4.Text = ""

        ' StatusStrip1 is hidden a second time. No statement in this method makes it visible
        ' again.
        maincad.StatusStrip1.Visible = False

        ' SubPaneiHyoji is not reset by this method; the menu item follows its current value.
        If SubPaneiHyoji Then
            maincad.サブパネルToolStripMenuItem.Checked = True
        Else
            maincad.サブパネルToolStripMenuItem.Checked = False
        End If

        ' The damper-count menu item is both disabled and unchecked.
        maincad.制震金具箇所数ToolStripMenuItem.Enabled = False
        maincad.制震金具箇所数ToolStripMenuItem.Checked = False
        '金物平面表示は規定値でOFF
        maincad.金物平面表示ToolStripMenuItem.Enabled = False
        maincad.金物Ｎ値平面表示ToolStripMenuItem.Enabled = False
        maincad.金物い平面表示無ToolStripMenuItem.Enabled = False
        maincad.金物平面表示ToolStripMenuItem.Checked = False
        maincad.金物Ｎ値平面表示ToolStripMenuItem.Checked = False
        maincad.金物い平面表示無ToolStripMenuItem.Checked = False
        ' SetugoHeimenChk = 0 matches the three hardware plan items unchecked above.
        SetugoHeimenChk = 0

        ' The hardware quantity list stays disabled until joint results exist.
        maincad.金物数量一覧ToolStripMenuItem.Enabled = False

        'ＤＸＦ読込表示非表示に関するコード
        maincad.床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Checked = True
        maincad.一般表示ToolStripMenuItem.Checked = True
        maincad.一般バックデータ表示ToolStripMenuItem.Checked = False
        maincad.バックデータ表示ToolStripMenuItem.Checked = False
        ' The DXF display items keep the checked states just set, but they are hidden along with
        ' their separator.
        maincad.ToolStripSeparator30.Visible = False
        maincad.一般表示ToolStripMenuItem.Visible = False
        maincad.一般バックデータ表示ToolStripMenuItem.Visible = False
        maincad.バックデータ表示ToolStripMenuItem.Visible = False
        '---------------------------------------

        maincad.環境設定内容ToolStripMenuItem.Checked = True
        maincad.任意軸名ToolStripMenuItem.Checked = False
        maincad.デフォルトToolStripMenuItem.Checked = False
        ' The floor-rigidity display items start unchecked, except the background-fill item.
        maincad.床区画床剛性表示ToolStripMenuItem.Checked = False
        maincad.床剛性認識番号表示ToolStripMenuItem.Checked = False
        maincad.床剛性範囲下地塗ToolStripMenuItem.Checked = True

        maincad.デフォルトToolStripMenuItem.Enabled = True

        ' The range-line and outer-perimeter-line displays start unchecked.
        maincad.表示座標範囲線表示ToolStripMenuItem.Checked = False
        maincad.建物外周３ｍ線表示ToolStripMenuItem.Checked = False

        ' The item directly below the wall-column is disabled and unchecked.
        maincad.直下壁柱ToolStripMenuItem.Enabled = False
        maincad.直下壁柱ToolStripMenuItem.Checked = False

        ' KyoyoHensinChk is not reset here either. The menu item is enabled and checked only when
        ' it is True.
        If KyoyoHensinChk = False Then
            maincad.許容偏心距離表示ToolStripMenuItem.Checked = False
            maincad.許容偏心距離表示ToolStripMenuItem.Enabled = False
        Else
            maincad.許容偏心距離表示ToolStripMenuItem.Checked = True
            maincad.許容偏心距離表示ToolStripMenuItem.Enabled = True
        End If
        ' Deleting the display range line is disabled because no range has been drawn.
        maincad.表示座標範囲線削除ToolStripMenuItem.Enabled = False
        '地盤種類の規定値を"１種地盤"とする
        maincad.Radio１種地盤.Checked = True
        ' The W copies and the working values agree: soil type 0 and soil factor 1.
        WJibanSyurui = 0
        WJibanBairitu = 1
        JibanSyurui = 0
        JibanBairitu = 1

        ' The "0.00" format always shows two decimals, so "1" becomes "1.00" and non-numeric text
        ' becomes "0.00".
        maincad.Text１種地盤.Text = Format(Val(KankyoSettei(292)), "0.00")
        maincad.Text２種地盤.Text = Format(Val(KankyoSettei(293)), "0.00")
        maincad.Text３種地盤.Text = Format(Val(KankyoSettei(294)), "0.00")

        ' Entry 291 may move the check to soil type 2 or 3. Any other text leaves type 1 checked
        ' from above. This branch leaves the JibanSyurui variables unchanged.
        If KankyoSettei(291) = "1" Then
            maincad.Radio１種地盤.Checked = True
        ElseIf KankyoSettei(291) = "2" Then
            maincad.Radio２種地盤.Checked = True
        ElseIf KankyoSettei(291) = "3" Then
            maincad.Radio３種地盤.Checked = True
        End If

        '重量の規定値を"軽い屋根建物"に設定する
        maincad.Radio軽い屋根建物.Checked = True
        ' YaneYukaJuryo and YaneYukaJuryoChk must be loaded first. When the flag is set, entries 4
        ' and 5 feed YukaJuryo(1) and YukaJuryo(0); otherwise entries 1 and 3 do.
        If YaneYukaJuryoChk Then
            YukaJuryo(1) = YaneYukaJuryo(4)
            YukaJuryo(0) = YaneYukaJuryo(5)
        Else
            YukaJuryo(1) = YaneYukaJuryo(1)
            YukaJuryo(0) = YaneYukaJuryo(3)
        End If


        ' Both roof-type variables start at 0, the same state as the light-roof radio checked
        ' above.
        WYaneSyurui = 0
        YaneSyurui = 0

        ' A one-storey building is the starting choice, with Kaidate, WKaidate and Koya3kaiChk all
        ' 0.
        maincad.Radio平家建.Checked = True
        Koya3kaiChk = 0
        WKaidate = 0
        Kaidate = 0

        ' KyoyoHensinRitu is set to match the checked button, 0.3 for Radio偏心３０.
        maincad.Radio偏心３０.Checked = True
        KyoyoHensinRitu = 0.3

        '建築物環境の初期設定
        maincad.Radio簡易計算.Checked = True

        ' GroupBox19 and GroupBox20 are hidden for the simple-calculation mode chosen just above.
        maincad.GroupBox19.Visible = False
        maincad.GroupBox20.Visible = False

        ' All three seismic labels are emptied. Of these three, this method's own statements
        ' refill only Label地震１階, further down.
        maincad.Label地震１階.Text = ""
        maincad.Label地震２階.Text = ""
        maincad.Label地震３階.Text = ""

        ' The coefficient read from KankyoSettei(285) earlier is overwritten here. When
        ' JisinTiikiChk is 0 it is forced to 1 and the box is disabled; otherwise
        ' DefJisinTiikiKeisu is used.
        JisinTiikiChk = DefJisinTiikiChk

        If JisinTiikiChk = 0 Then
            JisinTiikiKeisu = 1
            maincad.Text地震地域係数.Text = "1.00"
            maincad.Text地震地域係数.Enabled = False
            ' The gray group colour goes with the disabled text box; the other branch restores
            ' black.
            maincad.GroupBox9.ForeColor = Color.Gray

        Else
            JisinTiikiKeisu = DefJisinTiikiKeisu
            ' This text is the plain string form of the number, not the fixed two-decimal form set
            ' in the other branch.
            maincad.Text地震地域係数.Text = JisinTiikiKeisu
            maincad.Text地震地域係数.Enabled = True
            maincad.GroupBox9.ForeColor = Color.Black
        End If
        ' The same rule applies to the variation factor. TaisinBaratukiChk = 0 forces 1; otherwise
        ' DefTaisinSeinoBaratuki replaces the value read from KankyoSettei(286).
        TaisinBaratukiChk = DefTaisinBaratukiChk
        If TaisinBaratukiChk = 0 Then
            TaisinSeinoBaratuki = 1
            maincad.Textばらつき.Text = "1.00"
            maincad.Textばらつき.Enabled = False
            maincad.GroupBox10.ForeColor = Color.Gray
        Else
            TaisinSeinoBaratuki = DefTaisinSeinoBaratuki
            ' As with the regional coefficient, the text here is the plain string form of the
            ' number, not the "1.00" form used when the factor is forced to 1.
            maincad.Textばらつき.Text = TaisinSeinoBaratuki
            maincad.Textばらつき.Enabled = True
            maincad.GroupBox10.ForeColor = Color.Black
        End If
        ' SeinoTaisinBaratukiChk is copied from its default without changing any control.
        SeinoTaisinBaratukiChk = DefSeinoTaisinBaratukiChk

        ' All project and designer text fields are emptied for the new project.
        maincad.Text工事名称.Text = ""
        maincad.Text設計郵便.Text = ""
        maincad.Text設計住所１.Text = ""
        maincad.Text設計事名１.Text = ""
        maincad.Text設計氏名.Text = ""
        maincad.Text設計電話.Text = ""
        maincad.Text設計事登録.Text = ""
        maincad.Text設計資格.Text = ""
        maincad.Text工事場所.Text = ""
        maincad.Text提出年月日.Text = ""
        maincad.Text設計住所２.Text = ""
        maincad.Text設計事名２.Text = ""
        ' The twelve Komoku entries, indices 0 to 11, are emptied.
        For GY = 0 To 11
            Komoku(GY) = ""
        Next GY

        ' Both bracing-face text sets, X and Y with three fields each, are emptied.
        maincad.Text筋かい面Ｘ１.Text = ""
        maincad.Text筋かい面Ｘ２.Text = ""
        maincad.Text筋かい面Ｘ３.Text = ""

        maincad.Text筋かい面Ｙ１.Text = ""
        maincad.Text筋かい面Ｙ２.Text = ""
        maincad.Text筋かい面Ｙ３.Text = ""

        ' Grade 1 is checked for both seismic and wind resistance.
        maincad.Radio耐震等級１.Checked = True
        maincad.Radio耐風等級１.Checked = True

        '規定値を設定
        maincad.Text階高平家.Text = Val(KankyoSettei(310))
        maincad.Text階高１階.Text = Val(KankyoSettei(311))
        maincad.Text階高２階.Text = Val(KankyoSettei(312))
        KaiTakasa(0) = Val(KankyoSettei(310))
        KaiTakasa(1) = Val(KankyoSettei(311))
        KaiTakasa(2) = Val(KankyoSettei(312))

        ' The same pattern fills the beam-height boxes and UtinoriTakasa(0 to 2) from entries 315
        ' to 317.
        maincad.Text横架平家.Text = Val(KankyoSettei(315))
        maincad.Text横架１階.Text = Val(KankyoSettei(316))
        maincad.Text横架２階.Text = Val(KankyoSettei(317))
        UtinoriTakasa(0) = Val(KankyoSettei(315))
        UtinoriTakasa(1) = Val(KankyoSettei(316))
        UtinoriTakasa(2) = Val(KankyoSettei(317))

        ' Entries 320 to 326 fill seven boxes. JUNTAITakasa(i) below reads entry 320 + i, in the
        ' same order.
        maincad.Text天井平家.Text = Val(KankyoSettei(320))
        maincad.Text天井１階.Text = Val(KankyoSettei(321))
        maincad.Text天井２階.Text = Val(KankyoSettei(322))
        maincad.Text掃出高.Text = Val(KankyoSettei(323))
        maincad.Text腰窓大.Text = Val(KankyoSettei(324))
        maincad.Text腰窓中.Text = Val(KankyoSettei(325))
        maincad.Text小窓高.Text = Val(KankyoSettei(326))

        JUNTAITakasa(0) = Val(KankyoSettei(320))
        JUNTAITakasa(1) = Val(KankyoSettei(321))
        JUNTAITakasa(2) = Val(KankyoSettei(322))
        JUNTAITakasa(3) = Val(KankyoSettei(323))
        JUNTAITakasa(4) = Val(KankyoSettei(324))
        JUNTAITakasa(5) = Val(KankyoSettei(325))
        JUNTAITakasa(6) = Val(KankyoSettei(326))

        ' Each material name is copied as text, and each factor is shown with one decimal: "2"
        ' becomes "2.0" and "1.5" stays "1.5". The second name goes to a Label, not a text box.
        maincad.Text準１材質.Text = KankyoSettei(330)
        maincad.Text準１倍率.Text = Format(Val(KankyoSettei(331)), "0.0")
        maincad.Label準２材質.Text = KankyoSettei(332)
        maincad.Text準２倍率.Text = Format(Val(KankyoSettei(333)), "0.0")
        maincad.Text準３材質.Text = KankyoSettei(334)
        maincad.Text準３倍率.Text = Format(Val(KankyoSettei(335)), "0.0")
        maincad.Text準４材質.Text = KankyoSettei(336)
        maincad.Text準４倍率.Text = Format(Val(KankyoSettei(337)), "0.0")
        maincad.Text準５材質.Text = KankyoSettei(338)
        maincad.Text準５倍率.Text = Format(Val(KankyoSettei(339)), "0.0")

        ' In MenZaiSeino, column 0 holds the name text and column 1 holds the number from Val. Row
        ' 5 takes entries 340 and 341. Entry 340 also drives the 準６ radio buttons.
        MenZaiSeino(0, 0) = KankyoSettei(330)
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

        ' The first character of KankyoSettei(340) picks 準６１ or 準６２, and the last character picks
        ' 準６３, 準６４ or 準６５. For "24" that means 準６２ and 準６４. Other characters leave those buttons
        ' as they were.
        If Left(KankyoSettei(340), 1) = "1" Then
            maincad.Radio準６１.Checked = True
        ElseIf Left(KankyoSettei(340), 1) = "2" Then
            maincad.Radio準６２.Checked = True
        End If

        If Right(KankyoSettei(340), 1) = "3" Then
            maincad.Radio準６３.Checked = True
        ElseIf Right(KankyoSettei(340), 1) = "4" Then
            maincad.Radio準６４.Checked = True
        ElseIf Right(KankyoSettei(340), 1) = "5" Then
            maincad.Radio準６５.Checked = True
        End If

        ' An empty material name disables its button and clears its tooltip; otherwise the name
        ' becomes the tooltip.
        If MenZaiSeino(0, 0) = "" Then
            maincad.ToolTip1.SetToolTip(maincad.RadioButton準壁1, "")
            maincad.RadioButton準壁1.Enabled = False
        Else
            maincad.ToolTip1.SetToolTip(maincad.RadioButton準壁1, MenZaiSeino(0, 0))
            maincad.RadioButton準壁1.Enabled = True
        End If
        If MenZaiSeino(1, 0) = "" Then
            maincad.ToolTip1.SetToolTip(maincad.RadioButton準壁2, "")
            maincad.RadioButton準壁2.Enabled = False
        Else
            maincad.ToolTip1.SetToolTip(maincad.RadioButton準壁2, MenZaiSeino(1, 0))
            maincad.RadioButton準壁2.Enabled = True
        End If
        If MenZaiSeino(2, 0) = "" Then
            maincad.ToolTip1.SetToolTip(maincad.RadioButton準壁3, "")
            maincad.RadioButton準壁3.Enabled = False
        Else
            maincad.ToolTip1.SetToolTip(maincad.RadioButton準壁3, MenZaiSeino(2, 0))
            maincad.RadioButton準壁3.Enabled = True
        End If
        If MenZaiSeino(3, 0) = "" Then
            maincad.ToolTip1.SetToolTip(maincad.RadioButton準壁4, "")
            maincad.RadioButton準壁4.Enabled = False
        Else
            maincad.ToolTip1.SetToolTip(maincad.RadioButton準壁4, MenZaiSeino(3, 0))
            maincad.RadioButton準壁4.Enabled = True
        End If
        If MenZaiSeino(4, 0) = "" Then
            maincad.ToolTip1.SetToolTip(maincad.RadioButton準壁5, "")
            maincad.RadioButton準壁5.Enabled = False
        Else
            maincad.ToolTip1.SetToolTip(maincad.RadioButton準壁5, MenZaiSeino(4, 0))
            maincad.RadioButton準壁5.Enabled = True
        End If
        ' Codes 13 to 25 pair the first digit with the last, so 24 gives "②+④". Any other code
        ' leaves the earlier tooltip on 準壁6.
        If MenZaiSeino(5, 0) = 13 Then
            maincad.ToolTip1.SetToolTip(maincad.RadioButton準壁6, "①+③")
        ElseIf MenZaiSeino(5, 0) = 14 Then
            maincad.ToolTip1.SetToolTip(maincad.RadioButton準壁6, "①+④")
        ElseIf MenZaiSeino(5, 0) = 15 Then
            maincad.ToolTip1.SetToolTip(maincad.RadioButton準壁6, "①+⑤")
        ElseIf MenZaiSeino(5, 0) = 23 Then
            maincad.ToolTip1.SetToolTip(maincad.RadioButton準壁6, "②+③")
        ElseIf MenZaiSeino(5, 0) = 24 Then
            maincad.ToolTip1.SetToolTip(maincad.RadioButton準壁6, "②+④")
        ElseIf MenZaiSeino(5, 0) = 25 Then
            maincad.ToolTip1.SetToolTip(maincad.RadioButton準壁6, "②+⑤")
        End If


        ' The five floor-ratio specification and value fields start empty.
        maincad.Text床倍率仕様1.Text = ""
        maincad.Text床倍率仕様2.Text = ""
        maincad.Text床倍率仕様3.Text = ""
        maincad.Text床倍率仕様4.Text = ""
        maincad.Text床倍率仕様5.Text = ""
        maincad.Text床倍率1.Text = ""
        maincad.Text床倍率2.Text = ""
        maincad.Text床倍率3.Text = ""
        maincad.Text床倍率4.Text = ""
        maincad.Text床倍率5.Text = ""
        ' These three factors start at 1, and the W copies below take the same values.
        TiikiKeisu = 1
        TasetuTiku = 1
        SekisetuHukasa = 1
        ' Only KijunHusoku comes from the settings; the other factors start at 1.
        KijunHusoku = Val(KankyoSettei(353))
        ' The seismic and wind grades start at 1, and their wall quantities at 0.
        TaiSinTokyu = 1
        WTaiSinTokyu = 1
        TaiSinKabeRyo(0) = 0
        TaiSinKabeRyo(1) = 0
        TaiSinKabeRyo(2) = 0
        TaiHuTokyu = 1
        WTaiHuTokyu = 1
        TaiHuKabeRyo = 0
        ' The W-prefixed copies start equal to the values just set.
        WTiikiKeisu = TiikiKeisu
        WTasetuTiku = TasetuTiku
        WSekisetuHukasa = SekisetuHukasa
        WKijunHusoku = KijunHusoku

        ' The area inputs stay disabled until a calculation fills them.
        maincad.Numeric１階床面積.Enabled = False
        maincad.Numeric２階床面積.Enabled = False
        maincad.Numeric３階床面積.Enabled = False
        maincad.Numeric１階小屋裏.Enabled = False
        maincad.Numeric２階小屋裏.Enabled = False
        maincad.Numeric３階小屋裏.Enabled = False
        maincad.Numeric１階ＢＡＬ.Enabled = False
        maincad.Numeric２階ＢＡＬ.Enabled = False
        maincad.Numeric１階ＯＨ.Enabled = False
        maincad.Numeric２階ＯＨ.Enabled = False
        maincad.Numeric１階ポーチ.Enabled = False
        maincad.Numeric２階吹抜.Enabled = False
        maincad.Numeric３階吹抜.Enabled = False
        maincad.Numeric２階考無床.Enabled = False
        maincad.Numeric３階考無床.Enabled = False
        maincad.Numeric１階考無置換床.Enabled = False
        maincad.Numeric２階考無置換床.Enabled = False

        ' The DF floor-area check box is disabled and unchecked, and its restore button is
        ' disabled.
        maincad.CheckＤＦ床面積.Enabled = False
        maincad.CheckＤＦ床面積.Checked = False
        maincad.ButtonＤＦ元.Enabled = False

        ' The five calculation-method labels start empty.
        maincad.Label算定方法１.Text = ""
        maincad.Label算定方法２.Text = ""
        maincad.Label算定方法３.Text = ""
        maincad.Label算定方法４.Text = ""
        maincad.Label算定方法５.Text = ""

        maincad.Check考慮無床面有.Enabled = False

        ' Maximum and Minimum are set before Value because NumericUpDown throws when Value lies
        ' outside its current range. Setting the range first makes 0 always accepted.
        maincad.Numeric１階床面積.Maximum = 1000
        maincad.Numeric１階床面積.Minimum = 0
        maincad.Numeric１階床面積.Value = 0
        maincad.LabelＤＦ１階床面積.Text = ""
        maincad.Numeric１階小屋裏.Maximum = 1000
        maincad.Numeric１階小屋裏.Minimum = 0
        maincad.Numeric１階小屋裏.Value = 0
        maincad.LabelＤＦ１階小屋裏.Text = ""
        maincad.Numeric１階ＢＡＬ.Maximum = 1000
        maincad.Numeric１階ＢＡＬ.Minimum = 0
        maincad.Numeric１階ＢＡＬ.Value = 0
        maincad.LabelＤＦ１階ＢＡＬ.Text = ""

        maincad.Numeric１階ＯＨ.Maximum = 1000
        maincad.Numeric１階ＯＨ.Minimum = 0
        maincad.Numeric１階ＯＨ.Value = 0
        maincad.LabelＤＦ１階ＯＨ.Text = ""
        maincad.Numeric１階ポーチ.Maximum = 1000
        maincad.Numeric１階ポーチ.Minimum = 0
        maincad.Numeric１階ポーチ.Value = 0
        maincad.LabelＤＦ１階ポーチ.Text = ""
        maincad.Numeric１階考無置換床.Maximum = 1000
        maincad.Numeric１階考無置換床.Minimum = 0
        maincad.Numeric１階考無置換床.Value = 0
        maincad.LabelＤＦ１階考無置換床.Text = ""
        ' The submitted-area labels have no NumericUpDown, so only their texts are emptied.
        maincad.Label１階申請床.Text = ""
        maincad.LabelＤＦ１階申請床.Text = ""

        maincad.Numeric２階床面積.Maximum = 1000
        maincad.Numeric２階床面積.Minimum = 0
        maincad.Numeric２階床面積.Value = 0
        maincad.LabelＤＦ２階床面積.Text = ""
        maincad.Numeric２階小屋裏.Maximum = 1000
        maincad.Numeric２階小屋裏.Minimum = 0
        maincad.Numeric２階小屋裏.Value = 0
        maincad.LabelＤＦ２階小屋裏.Text = ""
        maincad.Numeric２階ＢＡＬ.Maximum = 1000
        maincad.Numeric２階ＢＡＬ.Minimum = 0
        maincad.Numeric２階ＢＡＬ.Value = 0
        maincad.LabelＤＦ２階ＢＡＬ.Text = ""
        maincad.Numeric２階ＯＨ.Maximum = 1000
        maincad.Numeric２階ＯＨ.Minimum = 0
        maincad.Numeric２階ＯＨ.Value = 0
        maincad.LabelＤＦ２階ＯＨ.Text = ""
        maincad.Numeric２階吹抜.Maximum = 1000
        maincad.Numeric２階吹抜.Minimum = 0
        maincad.Numeric２階吹抜.Value = 0
        maincad.LabelＤＦ２階吹抜.Text = ""
        maincad.Numeric２階考無床.Maximum = 1000
        maincad.Numeric２階考無床.Minimum = 0
        maincad.Numeric２階考無床.Value = 0
        maincad.LabelＤＦ２階考無床.Text = ""
        maincad.Numeric２階考無置換床.Maximum = 1000
        maincad.Numeric２階考無置換床.Minimum = 0
        maincad.Numeric２階考無置換床.Value = 0
        maincad.LabelＤＦ２階考無置換床.Text = ""
        maincad.Label２階申請床.Text = ""
        maincad.LabelＤＦ２階申請床.Text = ""

        maincad.Numeric３階床面積.Maximum = 1000
        maincad.Numeric３階床面積.Minimum = 0
        maincad.Numeric３階床面積.Value = 0
        maincad.LabelＤＦ３階床面積.Text = ""
        maincad.Numeric３階小屋裏.Maximum = 1000
        maincad.Numeric３階小屋裏.Minimum = 0
        maincad.Numeric３階小屋裏.Value = 0
        maincad.LabelＤＦ３階小屋裏.Text = ""
        maincad.Numeric３階吹抜.Maximum = 1000
        maincad.Numeric３階吹抜.Minimum = 0
        maincad.Numeric３階吹抜.Value = 0
        maincad.LabelＤＦ３階吹抜.Text = ""
        maincad.Numeric３階考無床.Maximum = 1000
        maincad.Numeric３階考無床.Minimum = 0
        maincad.Numeric３階考無床.Value = 0
        maincad.LabelＤＦ３階考無床.Text = ""
        maincad.Label３階申請床.Text = ""
        maincad.LabelＤＦ３階申請床.Text = ""

        ' Both direct-entry flags start False, to match the unchecked DF check boxes.
        TyokuYukaMensekiChk = False
        TyokuKaberituMensekiChk = False

        ' The wall-ratio area check box is cleared, and its group and the three floor groups are
        ' disabled.
        maincad.CheckＤＦ壁率比面積.Checked = False
        maincad.Group壁率比面積.Enabled = False
        maincad.Group壁率比面積１階.Enabled = False
        maincad.Group壁率比面積２階.Enabled = False
        maincad.Group壁率比面積３階.Enabled = False

        ' Every wall-ratio number box and label gets the system Control colour, which removes any
        ' highlight set earlier.
        maincad.Numeric１階壁率面積上.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Numeric１階壁率面積下.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Numeric１階壁率面積左.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Numeric１階壁率面積右.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Numeric２階壁率面積上.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Numeric２階壁率面積下.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Numeric２階壁率面積左.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Numeric２階壁率面積右.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Numeric３階壁率面積上.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Numeric３階壁率面積下.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Numeric３階壁率面積左.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Numeric３階壁率面積右.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Label１階壁率面積上.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Label１階壁率面積下.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Label１階壁率面積左.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Label１階壁率面積右.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Label２階壁率面積上.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Label２階壁率面積下.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Label２階壁率面積左.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Label２階壁率面積右.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Label３階壁率面積上.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Label３階壁率面積下.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Label３階壁率面積左.BackColor = Color.FromKnownColor(KnownColor.Control)
        maincad.Label３階壁率面積右.BackColor = Color.FromKnownColor(KnownColor.Control)

        ' Same order as the floor-area boxes: the range is set first, then Value.
        maincad.Numeric１階壁率面積上.Minimum = 0
        maincad.Numeric１階壁率面積下.Minimum = 0
        maincad.Numeric１階壁率面積左.Minimum = 0
        maincad.Numeric１階壁率面積右.Minimum = 0
        maincad.Numeric２階壁率面積上.Minimum = 0
        maincad.Numeric２階壁率面積下.Minimum = 0
        maincad.Numeric２階壁率面積左.Minimum = 0
        maincad.Numeric２階壁率面積右.Minimum = 0
        maincad.Numeric３階壁率面積上.Minimum = 0
        maincad.Numeric３階壁率面積下.Minimum = 0
        maincad.Numeric３階壁率面積左.Minimum = 0
        maincad.Numeric３階壁率面積右.Minimum = 0

        maincad.Numeric１階壁率面積上.Maximum = 1000
        maincad.Numeric１階壁率面積下.Maximum = 1000
        maincad.Numeric１階壁率面積左.Maximum = 1000
        maincad.Numeric１階壁率面積右.Maximum = 1000
        maincad.Numeric２階壁率面積上.Maximum = 1000
        maincad.Numeric２階壁率面積下.Maximum = 1000
        maincad.Numeric２階壁率面積左.Maximum = 1000
        maincad.Numeric２階壁率面積右.Maximum = 1000
        maincad.Numeric３階壁率面積上.Maximum = 1000
        maincad.Numeric３階壁率面積下.Maximum = 1000
        maincad.Numeric３階壁率面積左.Maximum = 1000
        maincad.Numeric３階壁率面積右.Maximum = 1000

        maincad.Numeric１階壁率面積上.Value = 0
        maincad.Numeric１階壁率面積下.Value = 0
        maincad.Numeric１階壁率面積左.Value = 0
        maincad.Numeric１階壁率面積右.Value = 0
        maincad.Numeric２階壁率面積上.Value = 0
        maincad.Numeric２階壁率面積下.Value = 0
        maincad.Numeric２階壁率面積左.Value = 0
        maincad.Numeric２階壁率面積右.Value = 0
        maincad.Numeric３階壁率面積上.Value = 0
        maincad.Numeric３階壁率面積下.Value = 0
        maincad.Numeric３階壁率面積左.Value = 0
        maincad.Numeric３階壁率面積右.Value = 0

        ' The wall-ratio labels for all four sides of each floor are emptied.
        maincad.Label１階壁率面積上.Text = ""
        maincad.Label１階壁率面積下.Text = ""
        maincad.Label１階壁率面積左.Text = ""
        maincad.Label１階壁率面積右.Text = ""

        maincad.Label２階壁率面積上.Text = ""
        maincad.Label２階壁率面積下.Text = ""
        maincad.Label２階壁率面積左.Text = ""
        maincad.Label２階壁率面積右.Text = ""

        maincad.Label３階壁率面積上.Text = ""
        maincad.Label３階壁率面積下.Text = ""
        maincad.Label３階壁率面積左.Text = ""
        maincad.Label３階壁率面積右.Text = ""

        Dim GCount As Integer

        ' The area arrays below are cleared for indices 0 to 3.
        For GCount = 0 To 3
            TyokuYukaMenseki(GCount) = 0
            TyokuBalMenseki(GCount) = 0
            TyokuKoyaMenseki(GCount) = 0
            TyokuOHMenseki(GCount) = 0

            TyokuPochMenseki(GCount) = 0

            TyokuHukiMenseki(GCount) = 0
            TyokuKoryoMenseki(GCount) = 0
            TyokuKoryoHoseiMenseki(GCount) = 0

            TyokuSinseiMenseki(GCount) = 0

            ' SumYukaMensekiB and the other Sum arrays are cleared in the same pass as the Tyoku
            ' arrays, so no total is left over from the earlier project.
            SumYukaMensekiB(GCount) = 0

            SumHukiMenseki(GCount) = 0
            SumBalMenseki(GCount) = 0
            SumOHMenseki(GCount) = 0
            SumPochMenseki(GCount) = 0
            SumKoyauraMenseki(GCount) = 0
            SumKoyauraSakujoMenseki(GCount) = 0

            SumKoryoMenseki(GCount) = 0
            SumKoryoHoseiMenseki(GCount) = 0

            SumSinseiMenseki(GCount) = 0

            SumYukaMenseki(GCount) = 0

            重床面積(GCount) = 0
            重ＢＡＬ面積(GCount) = 0
            重小屋裏面積(GCount) = 0

        Next GCount

        ' Damper use starts off: the check box is cleared, and its fields, buttons and labels are
        ' disabled and emptied.
        maincad.Check制震使用.Checked = False
        maincad.Text制震金具名.Enabled = False
        maincad.Text制震壁量１.Enabled = False
        maincad.Text制震壁量２.Enabled = False
        maincad.Text制震金具名.Text = ""
        maincad.Text制震壁量１.Text = ""
        maincad.Text制震壁量２.Text = ""
        maincad.Button制震登録.Enabled = False
        maincad.Button制震読込.Enabled = False
        maincad.Label制震01.Enabled = False
        maincad.Label制震02.Enabled = False
        maincad.Label制震03.Enabled = False
        maincad.Label制震04.Enabled = False
        maincad.Label制震05.Enabled = False

        ' The grid unit is read from the settings and shown in its text box.
        GRID = Val(KankyoSettei(20))
        ' GRID is a number, and assigning it to Text shows its plain string form.
        maincad.Text単位グリッド.Text = GRID
        ' Rows 0 and 1 are constant. Only columns 0, 3, 4, 6, 7 and 8 are written, so other
        ' columns keep earlier values.
        JisinBairitu(0, 0) = 11
        JisinBairitu(0, 3) = 29
        JisinBairitu(0, 4) = 15
        JisinBairitu(0, 6) = 46
        JisinBairitu(0, 7) = 34
        JisinBairitu(0, 8) = 18
        JisinBairitu(1, 0) = 15
        JisinBairitu(1, 3) = 33
        JisinBairitu(1, 4) = 21
        JisinBairitu(1, 6) = 50
        JisinBairitu(1, 7) = 39
        JisinBairitu(1, 8) = 24
        ' These re-read the same entries as near the top. This method does not write KankyoSettei,
        ' so the values are unchanged.
        SaisinSekisetu = Val(KankyoSettei(296))
        NiigataHekiryoChk = Val(KankyoSettei(290))
        ' With NiigataHekiryoChk = 0, row 2 is computed from SaisinSekisetu by the formulas below.
        ' Otherwise it comes from a fixed table and columns 6 to 8 are zero.
        If (NiigataHekiryoChk = 0) Then
            ' Fix(x + 0.5) rounds half up for the non-negative results used here. With
            ' SaisinSekisetu = 1.5 the sum is 25 + 14 × 0.5 = 32, plus 0.5 gives 32.5, truncated
            ' to 32. With 1.25 it is 28.5 + 0.5 = 29. Fix truncates toward zero, so a negative sum
            ' would not round the same way.
            JisinBairitu(2, 0) = (Fix(25 + (14 * (SaisinSekisetu - 1)) + 0.5))
            ' With SaisinSekisetu = 2, this gives 43 + 14 + 0.5, truncated to 57. With
            ' SaisinSekisetu = 1, each column gets its base constant: 25, 43, 33, 60, 51 and 35.
            JisinBairitu(2, 3) = (Fix(43 + (14 * (SaisinSekisetu - 1)) + 0.5))
            JisinBairitu(2, 4) = (Fix(33 + (18 * (SaisinSekisetu - 1)) + 0.5))
            JisinBairitu(2, 6) = (Fix(60 + (14 * (SaisinSekisetu - 1)) + 0.5))
            ' With SaisinSekisetu = 2, column 7 is Fix(51 + 17 + 0.5) = 68 and column 8 is Fix(35
            ' + 20 + 0.5) = 55.
            JisinBairitu(2, 7) = (Fix(51 + (17 * (SaisinSekisetu - 1)) + 0.5))
            JisinBairitu(2, 8) = (Fix(35 + (20 * (SaisinSekisetu - 1)) + 0.5))
            ' The tooltip on the heavy-snow radio names the general rule used in this branch.
            maincad.ToolTip1.SetToolTip(maincad.Radio多雪区域建物, "一般多雪地域")
        Else
            ' Under NiigataHekiryoChk these three columns are zero for every SaisinSekisetu.
            JisinBairitu(2, 6) = 0
            JisinBairitu(2, 7) = 0
            JisinBairitu(2, 8) = 0

            ' These are exact Double comparisons, so only 1, 1.5, 2, 2.5 and 3 match. Any other
            ' SaisinSekisetu leaves columns 0, 3 and 4 of row 2 with whatever they held before
            ' this call.
            If SaisinSekisetu = 1 Then
                JisinBairitu(2, 0) = 26
                JisinBairitu(2, 3) = 48
                JisinBairitu(2, 4) = 32

            ElseIf SaisinSekisetu = 1.5 Then
                JisinBairitu(2, 0) = 32
                JisinBairitu(2, 3) = 53
                JisinBairitu(2, 4) = 38

            ElseIf SaisinSekisetu = 2 Then
                JisinBairitu(2, 0) = 37
                JisinBairitu(2, 3) = 59
                JisinBairitu(2, 4) = 44

            ElseIf SaisinSekisetu = 2.5 Then
                JisinBairitu(2, 0) = 42
                JisinBairitu(2, 3) = 64
                JisinBairitu(2, 4) = 49
            ElseIf SaisinSekisetu = 3 Then
                JisinBairitu(2, 0) = 47
                JisinBairitu(2, 3) = 69
                JisinBairitu(2, 4) = 55
            End If
            ' In this branch the tooltip names the Niigata rule, matching the fixed table above.
            maincad.ToolTip1.SetToolTip(maincad.Radio多雪区域建物, "新潟県多雪地域")
        End If


        ' The first-floor value is JisinTiikiKeisu × TaisinSeinoBaratuki × JisinBairitu(0, 0).
        ' Both factors have already been replaced by the JisinTiikiChk and TaisinBaratukiChk
        ' branches above. With both at 1 this shows "11.000"; with JisinTiikiKeisu 0.9 it shows
        ' "9.900".
        maincad.Label地震１階.Text = Format((JisinTiikiKeisu * TaisinSeinoBaratuki) * JisinBairitu(0, 0), "0.000")
        ' Keep this in step with the label above, since both use the same product.
        JisinRyoku(1) = (JisinTiikiKeisu * TaisinSeinoBaratuki) * JisinBairitu(0, 0)
        ' KakuSunpo(r, c) reads entry 210 + 4 × r + c. For example, KakuSunpo(1, 2) comes from
        ' entry 216.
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

        ' The visible-area and maximum-width arrays are cleared for indices 0 to 3.
        For GCount = 0 To 3
            MitukeMensekiX(GCount) = 0
            MitukeMensekiY(GCount) = 0

            KaniMitukeMensekiX(GCount) = 0
            KaniMitukeMensekiY(GCount) = 0
            MaxWidthX1(GCount) = 0
            MaxWidthX2(GCount) = 0
            MaxWidthY1(GCount) = 0
            MaxWidthY2(GCount) = 0
        Next GCount

        ' Text box N0c shows KakuSunpo(N − 1, c); for example, Text201 shows KakuSunpo(1, 1).
        maincad.Text100.Text = KakuSunpo(0, 0)
        maincad.Text200.Text = KakuSunpo(1, 0)
        maincad.Text300.Text = KakuSunpo(2, 0)
        maincad.Text101.Text = KakuSunpo(0, 1)
        maincad.Text201.Text = KakuSunpo(1, 1)
        maincad.Text301.Text = KakuSunpo(2, 1)
        maincad.Text102.Text = KakuSunpo(0, 2)
        maincad.Text202.Text = KakuSunpo(1, 2)
        maincad.Text302.Text = KakuSunpo(2, 2)
        maincad.Text103.Text = KakuSunpo(0, 3)
        maincad.Text203.Text = KakuSunpo(1, 3)
        maincad.Text303.Text = KakuSunpo(2, 3)

        '風圧力
        HuatuRyoku = KankyoSettei(90)
        ' FindStringExact returns -1 when no entry matches HuatuRyoku, and that index leaves the
        ' list with no selection.
        maincad.List風圧.SelectedIndex = maincad.List風圧.FindStringExact(HuatuRyoku)
        '移動コピーの初期化
        Kaisu = 1


        ' The coordinate labels show "0" until the mouse moves over a board.
        maincad.LabelＸ座標.Text = "0"
        maincad.LabelＹ座標.Text = "0"
        maincad.LabelＸ座標D.Text = "0"
        maincad.LabelＹ座標D.Text = "0"



        ' The X and Y wall-quantity labels start at "0".
        maincad.Label壁量Ｘ.Text = "0"
        maincad.Label壁量Ｙ.Text = "0"

        Dim DataXY As Integer
        ' CadData is cleared for rows 0 to 1000 and columns 0 to 15.
        For GY = 0 To 1000
            For DataXY = 0 To 15
                CadData(GY, DataXY) = 0
            Next DataXY
        Next GY

        ' KyokaiData is 5 by 5, with indices 0 to 4 on both sides.
        For GY = 0 To 4
            For DataXY = 0 To 4
                KyokaiData(GY, DataXY) = 0
            Next DataXY
        Next GY

        ' JusokuData is cleared for rows 0 to 200 and columns 0 to 10.
        For GY = 0 To 200
            For DataXY = 0 To 10
                JusokuData(GY, DataXY) = 0
            Next DataXY
        Next GY


        ' SinData is cleared for rows 0 to 100 and columns 0 to 29. NanameSinData below covers
        ' rows 0 to 20 and columns 0 to 9.
        For GY = 0 To 100
            For DataXY = 0 To 29
                SinData(GY, DataXY) = 0
            Next DataXY
        Next GY


        For GY = 0 To 20
            For DataXY = 0 To 9
                NanameSinData(GY, DataXY) = 0
            Next DataXY
        Next GY


        ' bbChk is reset to 0 with the other state values.
        bbChk = 0

        '最初に高次床の１階水平ブレースの入力時のチェック
        For Gx = 1 To 3
            ' Only indices 1 to 3 are cleared; element 0 of both arrays is not written here.
            SaisyoHyoji(Gx) = False
            SaisyoHyoji1(Gx) = False
        Next Gx

        ' Entries 0 to 22 are zeroed first, so the defaults set next are the only nonzero entries.
        For GY = 0 To 22
            SutiNyurokuData(GY) = 0
        Next GY

        ' These defaults are written after the clearing loop so the loop does not overwrite them.
        ' Entry 9 holds text; the others hold numbers.
        SutiNyurokuData(1) = 3
        SutiNyurokuData(2) = 1
        SutiNyurokuData(9) = ""
        SutiNyurokuData(5) = 100

        ' MensekiData and KabetyoData are both cleared for rows 0 to 100 and columns 0 to 9.
        For GY = 0 To 100
            ' GX is the same variable as Gx declared above, because VB identifiers are
            ' case-insensitive. After this loop it holds 10.
            For GX = 0 To 9
                MensekiData(GY, GX) = 0
                KabetyoData(GY, GX) = 0
            Next GX
        Next GY

        ' The area and wall-length counters are zeroed to match the arrays just cleared.
        MensekiCount = 0
        KabetyoCount = 0
        KobetuMensekiCount = 0
        ' HozonCHK starts False, and the six flags below copy it.
        HozonCHK = False
        ' Each of these flags takes the same False value as HozonCHK.
        stuvwxy = HozonCHK
        stuuwxy = HozonCHK
        stuvvxy = HozonCHK
        stuvxxy = HozonCHK
        sttvwxy = HozonCHK
        stuwwxy = HozonCHK

        ' Summary settings start marked as set, while the quasi-wall settings start unset.
        GaiyoSetteiCHK = True
        JUNKabeSetteiCHK = False

        ' This is cleared again here regardless of the first-run branch at the top.
        FromLoadChk = False
        SutiNyurokuData(16) = 0


        '2007/09/16新築・倍率・補強別筋交表示個所をクリア
        KabeSiyoHyoji = 0

        ' TaisinTaihuKeisanChk leaves this method False. The True set near the top is only in
        ' effect while the steps between run.
        TaisinTaihuKeisanChk = False
        ' The bracing table panel is hidden along with the calculation flag just cleared.
        maincad.Panel筋かい表.Visible = False

        ' All four bracing counts, indices 0 to 3, are zeroed.
        KataSujiHonsu(0) = 0
        KataSujiHonsu(1) = 0
        KataSujiHonsu(2) = 0
        KataSujiHonsu(3) = 0

        ' The standard wall display starts checked, and the diagonal wall display unchecked.
        maincad.標準壁表示ToolStripMenuItem.Checked = True
        maincad.斜め壁表示ToolStripMenuItem.Checked = False

        ' The attribute-move offsets are emptied and their panel is hidden.
        maincad.Text属性移動Ｘ.Text = ""
        maincad.Text属性移動Ｙ.Text = ""
        maincad.Panel属性移動.Visible = False

        ' JikuHyoji starts at 4.
        JikuHyoji = 4
        ' Saisyo1Chk always leaves this method False, whatever it was on entry.
        Saisyo1Chk = False
        ' The status texts describe the mode chosen above: floor input, rectangle, and grid
        ' divided in 2.
        maincad.ToolStripStatusLabel1.Text = "　四角の始点を左クリック"
        maincad.ToolStripStatusLabel2.Text = "床入力"
        maincad.ToolStripStatusLabel3.Text = "四角床"
        maincad.ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ2分割"
        '2011.03.23 簡単入力の初期規定値の定義
        建物重量デフォルト値()

        ' These two radio buttons are enabled after the building-weight defaults have been
        ' applied.
        maincad.RadioButton補助線.Enabled = True
        maincad.RadioButton三角編集.Enabled = True

        ' GRIDONCHK is not reset here, so the grid menu item keeps its earlier state.
        If GRIDONCHK Then
            ' The grid menu item follows GRIDONCHK both ways, so it always shows the flag's
            ' current value.
            maincad.グリッド表示ToolStripMenuItem.Checked = True
        Else
            maincad.グリッド表示ToolStripMenuItem.Checked = False
        End If
    End Sub

End Module
