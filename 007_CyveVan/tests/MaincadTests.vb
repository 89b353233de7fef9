Imports System.IO
Imports System.Reflection
Imports CyveVan
Imports CyveVan.Module1

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Exercises the main CAD form end to end. Each test starts from the form given by Cad.Shown, sets
''' shared module variables or controls, and then fires clicks, key, wheel, mouse and timer
''' handlers. Protected or private members are reached through Dialogs.CallRoutine or reflection.
''' Message boxes are answered ahead of time with Dialogs.Answer, and their texts are searched
''' afterwards in Dialogs.Texts. Because tests share module-level state and files under KihonFolder,
''' the assembly attribute above turns off parallel test runs.
''' </summary>
Public Class MaincadTests

    Private Main As maincad

    Public Sub New()
        Main = Cad.Shown()
    End Sub

    Private Sub Start()
        Main = Cad.Start()
    End Sub

    ''' <summary>
    ''' The answer goes to the exit prompt; Yes is the default, and No keeps the window open, as the
    ''' first test relies on.
    ''' </summary>
    Private Sub Close(Optional ByVal answer As DialogResult = DialogResult.Yes)
        Cad.Close(answer)
    End Sub

    <Fact>
    Public Sub Start_UsesDefaultsFirst_ExitWritesSettings_NextStartReadsThem()
        ' The settings file is removed between a close and a start, so the next start has no file
        ' to read and must use its defaults.
        Close()
        File.Delete(KihonFolder & "/壁環境設定.dat")
        Start()
        Assert.Equal("壁Ｃｈｅｃｋ５ ver" & VERSION, Main.Text)
        ' With no file, KankyoSettei(2) defaults to "900" and PTypeChk to 1, the same PTypeChk
        ' value the trial-save test expects.
        Assert.Equal("900", KankyoSettei(2))
        Assert.Equal(1, PTypeChk)
        Assert.Contains("玄関", Main.List室名一覧.Items.Cast(Of String))
        Assert.Equal(My.Computer.Name, Hostname)

        ' Answering No cancels the exit, so the window stays visible and no file is checked yet.
        Close(DialogResult.No)
        Assert.True(Main.Visible)
        ' 37 is an arbitrary left edge; after a Yes close writes the file and Start reads it, it
        ' must come back as KankyoSettei(0).
        Main.Left = 37
        Close()
        Assert.True(File.Exists(KihonFolder & "/壁環境設定.dat"))
        Start()
        Assert.Equal("37", KankyoSettei(0))
    End Sub

    <Fact>
    Public Sub WindPressure_ListHolds50To75_StoredValueSelected_ChoiceReachesTheSettings()
        ' Range(50, 26) yields 50 through 75 inclusive, the 26 entries the list must hold in this
        ' order.
        Assert.Equal(Enumerable.Range(50, 26).Select(Function(i) CStr(i)), Main.List風圧.Items.Cast(Of Object).Select(Function(o) o.ToString))
        Assert.Equal(KankyoSettei(90), Main.List風圧.SelectedItem.ToString)
        ' Selecting "63" and then switching to the first floor must carry the value into
        ' HuatuRyoku as 63.
        Main.List風圧.SelectedIndex = Main.List風圧.FindStringExact("63")
        Main.ToolStrip１階.PerformClick()
        Assert.Equal(63.0, CDbl(HuatuRyoku))
    End Sub

    <Fact>
    Public Sub DxfDrawingButton_KeepsTheGroundTypeFactorTheSummaryTookFromItsBox()
        Main.Radio耐震等級２.Checked = True
        ' With seismic grade 2 and the ground-type box checked, opening the summary sets
        ' JibanSyubetuKeisuChk; the DXF button must leave it at 1 and add the project name to the
        ' title.
        Main.Check性能耐震地盤種別.Checked = True
        Main.ToolStrip１階.PerformClick()
        Main.ToolStrip概要.PerformClick()
        Main.Radio精算面積.Checked = True
        Main.Text工事名称.Text = "壁の家"
        Main.ButtonＤＸＦ図面.PerformClick()
        Assert.True(DXF_HyojiChk)
        Assert.Equal(1, CInt(JibanSyubetuKeisuChk))
        Assert.EndsWith("壁の家", Main.Text)
    End Sub

    <Fact>
    Public Sub Trial_SaveIsRefused()
        ' One OK answer is queued for the refusal message, which must mention 体験版; PTypeChk must
        ' stay 1.
        Dialogs.Answer(DialogResult.OK)
        Main.ToolStrip保存.PerformClick()
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("体験版"))
        Assert.Equal(1, PTypeChk)
    End Sub

    <Fact>
    Public Sub VersionSettingsAndHelpWindows_OpenFromTheirMenusAndGiveTheMainWindowBack()
        Main.バージョン情報ToolStripMenuItem.PerformClick()
        Dim v = CyveVan.My.MyProject.Forms.Versionaa
        Assert.Equal(VERSION & VERSIONSUB, v.Labelバージョン.Text)
        Assert.Equal("体 験 版", v.Label仕様２.Text)
        ' The version window disables the main form while it is open, and closing it enables the
        ' main form again.
        Assert.False(Main.Enabled)
        v.Close()
        Assert.True(Main.Enabled)

        Main.環境設定ToolStripMenuItem.PerformClick()
        Dim k = CyveVan.My.MyProject.Forms.kankyo
        Assert.True(k.Visible)
        k.Buttonキャンセル.PerformClick()
        Assert.True(Main.環境設定ToolStripMenuItem.Enabled)

        Main.ヘルプToolStripMenuItem1.PerformClick()
        Dim h = CyveVan.My.MyProject.Forms.HelpForm
        Assert.True(HelpFormChk)
        Assert.False(Main.Enabled)
        ' The help item is chosen by the text of the 静岡県特有 menu item, so the two must stay
        ' identical.
        h.List項目.SelectedIndex = h.List項目.Items.IndexOf(Main.静岡県特有ToolStripMenuItem.Text)
        Dialogs.Answer(DialogResult.OK)
        ' The list click shows a message about 静岡県 but leaves the main form disabled; only closing
        ' the help window clears HelpFormChk and enables the main form.
        Dialogs.CallRoutine(h, "List項目_Click", h.List項目, EventArgs.Empty)
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("静岡県"))
        Assert.False(Main.Enabled)
        h.Close()
        Assert.False(HelpFormChk)
        Assert.True(Main.Enabled)
    End Sub

    <Fact>
    Public Sub Designer_WarnsRegistersSelectsIntoMainAndGivesItBack()
        Dim store = KihonFolder & "/設計者.dat"
        ' Without 設計者.dat, the designer button first shows a message naming that file and then
        ' opens the sekeisya window with the main form disabled.
        If File.Exists(store) Then File.Delete(store)
        Dialogs.Answer(DialogResult.OK)
        Dialogs.CallRoutine(Main, "Button設計者選択_Click", Main.Button設計者選択, EventArgs.Empty)
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("設計者.dat"))
        Assert.False(Main.Enabled)
        Dim s = CyveVan.My.MyProject.Forms.sekeisya
        For Each name In {"山田", "鈴木"}
            s.Text氏名.Text = name
            s.Text郵便番号.Text = "〒" & name
            ' Each registration consumes two answers in this order, Yes then OK.
            Dialogs.Answer(DialogResult.Yes, DialogResult.OK)
            s.Button登録.PerformClick()
        Next
        ' After two registrations the counter reads "2 / 2"; one press of Button前頁 steps back to
        ' the first entry, so 山田 is what Button選択 copies into the main form.
        Assert.Equal("2 / 2", s.Label登録数.Text)
        s.Button前頁.PerformClick()
        s.Button選択.PerformClick()
        Assert.Equal("山田", Main.Text設計氏名.Text)
        Assert.Equal("〒山田", Main.Text設計郵便.Text)
        Assert.True(Main.Enabled)
        Assert.False(SekeiFormChk)
    End Sub

    <Fact>
    Public Sub KabeRyoCheck_BackInTheFloorMode_BothWallQuantityLabelsLoseTheVerdictColour()
        ' With WorkSentakuSyile at 1 both labels turn blue; back at 0, the same routine must reset
        ' both to black.
        WorkSentakuSyile = 1
        Dialogs.CallRoutine(Main, "KabeRyoCheck")
        Assert.Equal({Color.Blue, Color.Blue}, {Main.Label壁量Ｘ.ForeColor, Main.Label壁量Ｙ.ForeColor})
        WorkSentakuSyile = 0
        Dialogs.CallRoutine(Main, "KabeRyoCheck")
        Assert.Equal({Color.Black, Color.Black}, {Main.Label壁量Ｘ.ForeColor, Main.Label壁量Ｙ.ForeColor})
    End Sub

    <Fact>
    Public Sub ResultAndReferenceWindows_ShowTheirControls()
        For Each f As Form In {CyveVan.My.MyProject.Forms.keisan_kekka, CyveVan.My.MyProject.Forms.SankozuSansyo}
            f.Show()
            ' DoEvents lets the newly shown form finish loading before its control collection is
            ' checked.
            Application.DoEvents()
            Assert.NotEmpty(f.Controls)
            f.Close()
        Next
    End Sub

    <Fact>
    Public Sub Tools_HandOffFileCarriesProjectAndDesigner_MissingSiblingOnlyWarns()
        Dim templates = Environment.GetFolderPath(Environment.SpecialFolder.Templates)
        ' The hand-off file lives in the Templates folder, which is created if absent; any old
        ' file is deleted so the first step can prove nothing was written.
        Directory.CreateDirectory(templates)
        Dim handOff = templates & "/SeinoWORKCHK.DAT"
        If File.Exists(handOff) Then File.Delete(handOff)
        Main.Text工事名称.Text = "壁の家"
        Main.Text設計氏名.Text = "山田太郎"
        Main.Text設計電話.Text = "0123"

        Dialogs.Answer(DialogResult.OK)
        ' When the sibling program is not found, the menu item only warns with 見つかりません and writes
        ' no hand-off file.
        Main.高齢ＣｈｅｃｋToolStripMenuItem.PerformClick()
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("見つかりません"))
        Assert.False(File.Exists(handOff))

        ' Calling リンク保存 directly writes the file; the test expects 12 lines, with the project name
        ' at index 0 and the designer's name and phone at indexes 10 and 11.
        Dialogs.CallRoutine(Main, "リンク保存")
        Dim lines = New List(Of String)
        FileOpen(1, handOff, OpenMode.Input)
        While Not EOF(1)
            lines.Add(LineInput(1))
        End While
        FileClose(1)
        Assert.Equal(12, lines.Count)
        Assert.Equal("壁の家", lines(0))
        Assert.Equal("山田太郎", lines(10))
        Assert.Equal("0123", lines(11))
    End Sub

    ' 線を描きかけ (始点は盤の中央)：Page Down でもホイールでも、拡大後の始点は同じ図面上の点
    <Fact>
    Public Sub ZoomByKeyAndWheel_KeepsTheStartPointOfALineInProgress()
        Main.ToolStrip１階.PerformClick()
        ' Integer division gives the board's centre pixel; the 2-pixel tolerance below allows for
        ' rounding when the zoom recomputes ptStart around the same drawing point.
        Dim centre = New Point(Main.main_bord.Width \ 2, Main.main_bord.Height \ 2)
        drawFlag = True
        ' Each pair is a handler name and its arguments: Page Down, then a wheel delta of 120, one
        ' forward notch.
        For Each op As Object() In {New Object() {"OnKeyDown", New KeyEventArgs(Keys.PageDown)}, New Object() {"OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)}}
            ptStart = centre
            Dialogs.CallRoutine(Main.main_bord, op(0), op(1))
            Assert.InRange(ptStart.X, centre.X - 2, centre.X + 2)
            Assert.InRange(ptStart.Y, centre.Y - 2, centre.Y + 2)
        Next
    End Sub

    ' 数値入力の形が位置指定待ち：再表示・矢印キーの移動・上限で断られたホイール拡大では大きさそのまま、拡大ボタンでは倍率どおり
    <Fact>
    Public Sub NumericInputShape_KeepsItsSizeUntilTheScaleChanges()
        Main.ToolStrip１階.PerformClick()
        WorkStyle = 35 : SutiNyurokuDataCount = 4 : drawFlag = True
        For i = 0 To 3 : ptSakuzu(i) = New Point(100, -100) : Next
        Main.ToolStrip再表示.PerformClick()
        Dialogs.CallRoutine(Main.main_bord, "OnKeyDown", New KeyEventArgs(Keys.Up))
        ' At 0.08 the wheel zoom is refused, so ptSakuzu(3) must still be (100, -100) after it, as
        ' after the redraw and the arrow key.
        scaleFactor = 0.08
        Dialogs.CallRoutine(Main.main_bord, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120))
        Assert.Equal(New Point(100, -100), ptSakuzu(3))
        scaleFactor = 0.05
        Main.ToolStrip拡大１.PerformClick()
        ' The expected point is the old one divided by the 0.05 scale it was drawn at and
        ' multiplied by the new scaleFactor; if the button set the scale to 0.1, (100, -100) would
        ' become (200, -200).
        Assert.Equal(New Point(CInt(100 / 0.05 * scaleFactor), CInt(-100 / 0.05 * scaleFactor)), ptSakuzu(3))
    End Sub

    ' 属性編集中の値が変わると未保存に。その後保存済みに戻した図面を、タイマーが再び未保存にしない (耐力壁線)
    <Fact>
    Public Sub AttributeEditTimer_MarksAChangeUnsavedOnce()
        WorkSentakuSyile = 8 : WWorkLine = 1 : CadData(1, 5) = 1
        ' WWWork is private, so it is written by reflection; slot 4 holds 2 while CadData(1, 5)
        ' holds 1, so the first tick sees a difference.
        DirectCast(GetType(maincad).GetField("WWWork", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Main), Object())(4) = 2
        Dialogs.CallRoutine(Main, "Timer1_Tick", Main.Timer1, EventArgs.Empty)
        Assert.True(HozonCHK)
        ' HozonCHK is reset by hand; the second tick must not set it again for the same unchanged
        ' edit.
        HozonCHK = False
        Dialogs.CallRoutine(Main, "Timer1_Tick", Main.Timer1, EventArgs.Empty)
        Assert.False(HozonCHK)
    End Sub

    ' 選択した床を属性移動で X に 100：動いて、未保存になり、戻るが使える
    <Fact>
    Public Sub FloorAttributeMove_MarksTheDrawingUnsavedAndOffersUndo()
        Main.ToolStrip１階.PerformClick()
        LineCount = 1
        ' Record 1 is a type-2 floor from (0, 0) to (910, 910) on the current floor; moving it 100
        ' in X must shift its start X from 0 to 100.
        CadData(1, 0) = 2 : CadData(1, 1) = 0 : CadData(1, 2) = 0 : CadData(1, 3) = 910 : CadData(1, 4) = 910 : CadData(1, 8) = Kaisu : CadData(1, 9) = 1
        WorkStyle = 6 : WorkSentakuSyile = 0 : SentakuZumiChk = True : SentakuKaku4Count = 1 : HozonCHK = False
        Main.Text属性移動Ｘ.Text = "100"
        Dialogs.CallRoutine(Main, "Button属性移動設定_Click", Main.Button属性移動設定, EventArgs.Empty)
        Assert.Equal(100.0, CDbl(CadData(1, 1)))
        Assert.True(HozonCHK)
        Assert.True(Main.ToolStrip戻る.Enabled)
    End Sub

    ' 軸組図で倍率 0.5 の壁をクリック：仕様 20 が軸組の表と図面データの両方に入る
    <Fact>
    Public Sub FramingClick_OnAHalfRatedWall_StoresCode20InThePlan()
        LineCount = 1
        CadData(1, 0) = 4 : CadData(1, 1) = 0 : CadData(1, 2) = 0 : CadData(1, 3) = 1820 : CadData(1, 4) = 0 : CadData(1, 10) = 4
        ' The private ItijiData table gets one row spanning ±100000, so the click at (10, 10)
        ' falls inside it.
        GetType(maincad).GetField("ItijiDataCount", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Main, 1)
        Dim itiji = DirectCast(GetType(maincad).GetField("ItijiData", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Main), Object(,))
        itiji(1, 0) = 1 : itiji(1, 1) = -100000 : itiji(1, 2) = -100000 : itiji(1, 3) = 100000 : itiji(1, 4) = 100000 : itiji(1, 9) = 0.5 : itiji(1, 10) = 4
        Dialogs.CallRoutine(Main.sub_bord, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
        ' Column 10 of the framing row and of plan record 1 both start at 4 and must both end at
        ' 20.
        Assert.Equal({20, 20}, {CInt(itiji(1, 10)), CInt(CadData(1, 10))})
    End Sub

    ' 斜め軸組を表示中、Ｘ通り芯の無いＸ方向軸組は断られる：斜め軸組のまま
    <Fact>
    Public Sub RefusedXFraming_WhileTheDiagonalFramingShows_KeepsTheDiagonalView()
        Main.ToolStrip１階.PerformClick()
        LineCount = 1
        CadData(1, 0) = 4 : CadData(1, 3) = 1820 : CadData(1, 4) = 1820 : CadData(1, 8) = 1 : CadData(1, 9) = 2 : CadData(1, 10) = 4
        NanameSinCount = 1
        NanameSinData(1, 0) = 1 : NanameSinData(1, 3) = 1820 : NanameSinData(1, 4) = 1820 : NanameSinData(1, 8) = 1
        Main.ToolStrip斜め軸組.PerformClick()
        Dialogs.Answer()
        Main.ToolStripＸ方向軸組.PerformClick()
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("通り芯が、入力されていません"))
        ' After the refusal, the diagonal button stays checked and JikuHyoji stays 3.
        Assert.True(Main.ToolStrip斜め軸組.Checked)
        Assert.Equal(3, JikuHyoji)
    End Sub

    ' 壁倍率 3.5、仕様 4 (片筋かい 45*90＋木摺)：仕様リストは筋かいの名を略さない
    <Fact>
    Public Sub WallSpecList_Rating35Spec4_NamesTheBraceInFull()
        KabeNyuryokujiSiyouChk = True : TutinuriKABEChk = False
        Main.ToolStrip１階.PerformClick()
        Main.RadioButton壁入力.Checked = True
        Main.RadioButton壁35.Checked = True
        Main.Radio壁仕様4.Checked = True
        ' The list holds three lines: the rating to two decimals, then each part of the spec on
        ' its own line, indented with full-width spaces.
        Assert.Equal({"壁倍率： 3.50", "　　　　 片筋かい 45*90", "　　　　 木摺"}, Main.ListBox8.Items.Cast(Of String))
    End Sub

    ' 柱の両側とも筋かい 40～43：倍率4 (4.5) 同士は α＝4、倍率4.5 と 2 なら 2
    <Fact>
    Public Sub BraceCorrection_LargeBracesOfCodes40To43AtBothEndsCount()
        KenkokuSetugoCount = 2
        ' Columns 2 to 5 hold the rating and code at each end; column 7 receives the result.
        KenkokuSetugo2(1, 2) = 4 : KenkokuSetugo2(1, 3) = 41 : KenkokuSetugo2(1, 4) = 4 : KenkokuSetugo2(1, 5) = 40
        KenkokuSetugo2(2, 2) = 4.5 : KenkokuSetugo2(2, 3) = 43 : KenkokuSetugo2(2, 4) = 2 : KenkokuSetugo2(2, 5) = 40
        ' Table 1 is copied from table 2, so both must get the same results from one call.
        For j = 2 To 5 : KenkokuSetugo1(1, j) = KenkokuSetugo2(1, j) : KenkokuSetugo1(2, j) = KenkokuSetugo2(2, j) : Next
        SetugoKeisanAllahosei2()
        Assert.Equal({4.0, 2.0}, {CDbl(KenkokuSetugo2(1, 7)), CDbl(KenkokuSetugo2(2, 7))})
        Assert.Equal({4.0, 2.0}, {CDbl(KenkokuSetugo1(1, 7)), CDbl(KenkokuSetugo1(2, 7))})
    End Sub

    ' Ｙ＝0 のＸ方向通り芯が１階と２階に１本ずつ：どちらの階も壁線は１本
    <Fact>
    Public Sub WallLines_AnAxisOnEachFloorAtOnePositionGivesOneLinePerFloor()
        SinCount = 2
        For i = 1 To 2
            ' Two identical axes, one per floor, with columns 8 and 9 both set to that floor's
            ' number; each floor must count exactly one X wall line.
            SinData(i, 0) = 2 : SinData(i, 1) = 0 : SinData(i, 2) = 0 : SinData(i, 3) = 3640 : SinData(i, 4) = 0 : SinData(i, 8) = i : SinData(i, 9) = i
        Next
        TairyokukabeSantei()
        Assert.Equal({1, 1}, {CInt(KabeSenCount1X), CInt(KabeSenCount2X)})
    End Sub

    ' ２階の壁 0→1820 の直下に、右から左へ引いた短い１階の壁 1820→910 (縦も同じ)
    <Fact>
    Public Sub WallBelow_AShorterWallDrawnTheOtherWayCounts()
        LineCount = 2
        CadData(1, 0) = 4 : CadData(1, 1) = 1820 : CadData(1, 2) = 0 : CadData(1, 3) = 910 : CadData(1, 4) = 0 : CadData(1, 8) = 1
        CadData(2, 0) = 4 : CadData(2, 1) = 0 : CadData(2, 2) = 1820 : CadData(2, 3) = 0 : CadData(2, 4) = 910 : CadData(2, 8) = 1
        ' Each probe is a 2nd-floor span from 0 to 1820, first horizontal and then vertical; after
        ' each call, element 0 must be 1.
        For Each p In {New Single() {0, 0, 0, 1820, 0, 2}, New Single() {0, 0, 0, 0, 1820, 2}}
            TyokkaZahyo = p
            TyokkaKabeHantei()
            Assert.Equal(1.0!, TyokkaZahyo(0))
        Next
    End Sub

    ' 全階の原点移動 (背景非表示、１階)：接合表の座標は２階の表も１回だけ動く
    <Fact>
    Public Sub OriginMove_AllFloors_MovesTheFloor2JointTableOnce()
        Main.バックデータ表示ToolStripMenuItem.Checked = False
        GenTenIDO_AllCHK = True : Kaisu = 1 : SetugoTenX = 1 : SetugoTenY = 1
        Hyo3Kekka1(2, 0) = 900 : Hyo3Kekka1(0, 2) = 1820
        ' Offsets of 100 and 200 move the entry at (2, 0) from 900 to 1000 and the one at (0, 2)
        ' from 1820 to 2020; moving twice would give 1100 and 2220.
        GentenIDOX = 100 : GentenIDOY = 200
        GentenIDOALL()
        Assert.Equal({1000.0, 1000.0, 2020.0, 2020.0}, {CDbl(Hyo3Kekka1(2, 0)), CDbl(Hyo3Kekka2(2, 0)), CDbl(Hyo3Kekka1(0, 2)), CDbl(Hyo3Kekka2(0, 2))})
    End Sub

    ' ななめ軸組 (方向4)：第1面材 Y 0～3640、第2面材 Y 0～1820。柱 (X 910, Y 2730) は第2面材の外なので L1＝0.6
    <Fact>
    Public Sub DiagonalFraming_Direction4_JointOutsideTheSecondPanelInYTakes06()
        NTori = 1 : NanameSinData(1, 0) = 4 : KenkokuSetugoCount = 1
        YWidth1(0) = 0 : YWidth1(1) = 3640 : YWidth2(0) = 0 : YWidth2(1) = 1820
        ' Column 16 of both joint tables holds the Y of 2730 that is compared with the two panel
        ' ranges.
        KenkokuSetugo1(1, 1) = 910 : KenkokuSetugo1(1, 16) = 2730 : KenkokuSetugo2(1, 16) = 2730
        NanameL()
        Assert.Equal(0.6, CDbl(KenkokuSetugo1(1, 9)))
    End Sub

    ' 読込履歴の１件目が読めない種類のファイル (plan.txt)：断られた後も、メニュー・ツールバー・図面・タブは使える
    <Fact>
    Public Sub History_AFileOfAnotherKind_IsRefusedAndTheWindowStaysUsable()
        Dim path = KihonFolder & "/plan.txt"
        ' An empty .txt file is enough for the history entry to be refused by its kind.
        File.WriteAllText(path, "")
        KOJIFOLDA(0) = path : KOJIFOLDACount = 1
        Dialogs.Answer()
        Dialogs.CallRoutine(Main, "読込履歴ToolStripMenuItem_MouseUp", Main.読込履歴01ToolStripMenuItem, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("読込可能なファイルではありません"))
        ' And, not AndAlso, reads all four Enabled flags, and the result is True only if each one
        ' is True.
        Assert.True(Main.ファイルToolStripMenuItem.Enabled And Main.ToolStrip1.Enabled And Main.main_bord.Enabled And Main.TabControl1.Enabled)
    End Sub

    ' 軽い屋根の家：軽い屋根 0.6 だけ入れ、重い屋根・外壁の欄は空、太陽光Ｐ 0.5：重い側の採用面積に∞が入らない
    <Fact>
    Public Sub SolarPanel_OnlyTheLightRoofEntered_TheHeavyAreaIsNotInfinite()
        ' The solar box is cleared first and filled last, so the last change happens while every
        ' heavy field is already empty.
        Main.Text太陽Ｐ重量.Text = ""
        For Each box In {Main.Text屋根重量重, Main.Text外壁重量重, Main.Text面積採用重, Main.Text外壁重量軽}
            box.Text = ""
        Next
        Main.Text屋根重量軽.Text = "0.6"
        Main.Text太陽Ｐ重量.Text = "0.5"
        ' The light area must come out as 84, and the heavy adoption box must stay empty rather
        ' than show an infinite value.
        Assert.Equal("84", Main.Text面積採用軽.Text)
        Assert.Equal("", Main.Text面積採用重.Text)
    End Sub

    ' 新しい図面の１階にバルコニー (種別 21) だけ、続けて床を１枚：床は番号 2 を取り、バルコニーの 1 と混ざらない
    <Fact>
    Public Sub BalconyThenFloor_TheFloorTakesTheNextNumber()
        Floor1(Main)
        Main.RadioButtonバルコニー.Checked = True
        Main.RadioButton四角床.Checked = True
        Klik(Main, 0, 0) : Klik(Main, 1820, 1820)
        Main.RadioButton床入力.Checked = True
        Main.RadioButton四角床.Checked = True
        Klik(Main, 3640, 0) : Klik(Main, 5460, 1820)
        Assert.Equal(2, Kaku4Count)
        ' For type 21 and then type 2, the CadData(i, 9) values of matching records must reduce to
        ' one distinct number; Single throws if there are none or several. Balcony records must
        ' carry 1 and floor records 2.
        Assert.Equal({1.0, 2.0}, {21, 2}.Select(Function(k) Enumerable.Range(1, LineCount).Where(Function(i) CadData(i, 0) = k).Select(Function(i) CDbl(CadData(i, 9))).Distinct().Single()))
    End Sub

End Class
