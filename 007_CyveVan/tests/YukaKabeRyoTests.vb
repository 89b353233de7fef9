Imports System.Reflection
Imports CyveVan
Imports CyveVan.Module1

''' <summary>Floor areas, wall quantities and quarter division on a small plan built in the program's own data arrays.</summary>
Public Class YukaKabeRyoTests

    Private Main As maincad

    Public Sub New()
        Main = Cad.Shown()
        ' the pointer off the drawing board: its MouseMove needs a first redraw's scale
        Cursor.Position = New Point(Screen.PrimaryScreen.Bounds.Right - 1, Screen.PrimaryScreen.Bounds.Bottom - 1)
    End Sub

    ' A row of CadData as the drawing board writes it.
    Private Sub Gyo(ByVal ParamArray v() As Object)
        LineCount += 1
        For j = 0 To v.Length - 1
            CadData(LineCount, j) = v(j)
        Next
    End Sub

    ' The 1F plan: an 8 m x 6 m room (kind 2, shape 1), walls on its outline: ratio 2 on three sides, 1 on the right.
    Private Sub Plan(Optional ByVal migi As Double = 1)
        ' a new drawing: one storey, light roof
        Dialogs.Answer(DialogResult.Yes)
        Main.新規作成ToolStripMenuItem.PerformClick()
        Kaku4Count = 1
        Dim p = {0, 0, 8000, 0, 8000, 6000, 0, 6000}
        For k = 0 To 3
            Gyo(2, p(2 * k), p(2 * k + 1), p((2 * k + 2) Mod 8), p((2 * k + 3) Mod 8), "居間", 1, 7, 1, 1, 8)
        Next
        Gyo(4, 0, 0, 8000, 0, 0, 2, 0, 1, 2.0)
        Gyo(4, 0, 6000, 8000, 6000, 0, 2, 0, 1, 2.0)
        Gyo(4, 0, 0, 0, 6000, 0, 2, 0, 1, 2.0)
        Gyo(4, 8000, 0, 8000, 6000, 0, 2, 0, 1, migi)
        Main.Text単位グリッド.Text = "910"
        Main.Radio精算面積.Checked = True
        Main.Text筋かい面Ｘ１.Text = "20"
        Main.Text筋かい面Ｙ１.Text = "10"
        Dialogs.Answer()
        Gaiyo()
    End Sub

    ' A rectangle of kind 2 (floor) or 10 (attic; solar panel with c15 = 1) on storey kai, outline g; c15 is a floor's attribute.
    Private Sub Shikaku(ByVal kind As Integer, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal name As Object, ByVal kai As Integer, ByVal g As Integer, Optional ByVal c15 As Integer = 0)
        Dim p = {x1, y1, x2, y1, x2, y2, x1, y2}
        For k = 0 To 3
            Gyo(kind, p(2 * k), p(2 * k + 1), p((2 * k + 2) Mod 8), p((2 * k + 3) Mod 8), name, 1, 7, kai, g, 8, 0, 0, 0, 0, c15)
        Next
    End Sub

    ' The tabs, the 床面積 tab clicked as a user does.
    Private Sub FloorTab()
        Main.ToolStrip概要.PerformClick()
        Main.TabControl1.SelectedIndex = 2
        Dialogs.CallRoutine(Main.TabControl1, "OnClick", EventArgs.Empty)
    End Sub

    Private Sub Gaiyo()
        Routine("概要設定１")
    End Sub

    Private Sub Routine(ByVal name As String)
        Dialogs.CallRoutine(Main, name)
    End Sub

    <Fact>
    Public Sub Results_ShowAreaRequiredAndExistingWallsOfThePlan()
        Plan()
        Main.ToolStrip計算結果.PerformClick()
        Dim k = CyveVan.My.MyProject.Forms.keisan_kekka
        Assert.True(k.Visible)
        ' 8 x 6 = 48 m2; 48 x 11 cm/m2 = 528 cm; wind 20 m2 x 50 = 1000 cm (X), 10 x 50 = 500 (Y)
        Assert.Equal(48.0, CDbl(SumYukaMenseki(1)))
        Assert.Equal("528.00", k.ListView6.Items(0).SubItems(3).Text)
        Assert.Equal("1000.00", k.ListView6.Items(1).SubItems(3).Text)
        ' X walls 2 x 800 x 2 = 3200 cm >= 1000; Y walls 2 x 600 + 1 x 600 = 1800 >= 528
        Assert.Equal("3200.00", k.ListView8.Items(0).SubItems(2).Text)
        Assert.Equal("1000.00", k.ListView8.Items(0).SubItems(4).Text)
        Assert.Equal("1800.00", k.ListView9.Items(0).SubItems(2).Text)
        Assert.Equal("528.00", k.ListView9.Items(0).SubItems(4).Text)
        Assert.Equal("OK", k.Label23.Text)
        Assert.Equal("OK", k.Label26.Text)
        Assert.Equal(2, k.ListView1.Items.Count)
        ' quarter division: each side part 2 m x 6 m = 12 m2, 132 cm required
        Assert.Equal(132.0, CDbl(HituyoKabe1P4Y(1, 1)))
        k.Close()
    End Sub

    <Fact>
    Public Sub Results_APolygonFloorCountsInTheAreaAndTheSideParts()
        Plan()
        ' an L-shaped polygon floor (kind 500) right of the room: 4 m x 2 m + 2 m x 4 m = 16 m2
        TakakuYukaCount = 1
        Dim p = {8000, 0, 12000, 0, 12000, 2000, 10000, 2000, 10000, 6000, 8000, 6000}
        For j = 0 To 5
            Gyo(500, p(2 * j), p(2 * j + 1), p((2 * j + 2) Mod 12), p((2 * j + 3) Mod 12), "居間", 1, 7, 1, 1, 8)
        Next
        Main.ToolStrip計算結果.PerformClick()
        Dim k = CyveVan.My.MyProject.Forms.keisan_kekka
        ' 48 + 16 = 64 m2 x 11 cm/m2
        Assert.Equal(64.0, CDbl(SumYukaMenseki(1)))
        Assert.Equal("704.00", k.ListView6.Items(0).SubItems(3).Text)
        Assert.Equal("(8,0)(12,0)(12,2)(10,2)(10,6)(8,6)", YukaSyuturyokuData1(2, 1))
        ' the building reaches x = 12 m: the right side part x >= 9000 holds 3 x 2 + 1 x 4 = 10 m2 of the polygon, 110 cm
        Assert.Equal(110.0, CDbl(HituyoKabe1P4Y(1, 1)))
        k.Close()
    End Sub

    <Fact>
    Public Sub Results_SwitchingStoreysAndViews_EachTableKeepsItsOwnColumns()
        Plan()
        Main.Radio２階建.Checked = True
        Gaiyo()
        Kaku4Count = 2
        Shikaku(2, 0, 0, 4000, 6000, "洋室", 2, 2)
        Main.ToolStrip計算結果.PerformClick()
        Dim k = CyveVan.My.MyProject.Forms.keisan_kekka
        Dim Tables = {k.ListView1, k.ListView2, k.ListView3, k.ListView4, k.ListView5, k.ListView6, k.ListView7, k.ListView8, k.ListView9, k.ListView10, k.ListView11, k.ListView12, k.ListView13}
        Dim Columns = {6, 6, 4, 3, 3, 4, 4, 5, 5, 3, 3, 3, 3}
        Assert.Equal(Columns, Tables.Select(Function(t) t.Columns.Count))
        ' the storeys shown in turn, the performance view and back: the same columns, the 1F figures under them
        For Each r In {k.Radio２階, k.Radio１階, k.Radio２階, k.Radio１階, k.Radio性能表示, k.Radio一般計算}
            r.PerformClick()
        Next
        Assert.Equal(Columns, Tables.Select(Function(t) t.Columns.Count))
        Assert.Equal("1392.00", k.ListView6.Items(0).SubItems(3).Text)
        k.Close()
    End Sub

    <Fact>
    Public Sub YukaMensekiSantei_ListsEachFloorWithItsCentroid_BalconyInAndApart_TriangleByItsVertices()
        Plan()
        ' a balcony 2 m x 1 m (shape 2) and a triangle (kind 5) of 4 m x 3 m / 2 = 6 m2
        Kaku4Count = 2
        Dim p = {0, 6000, 2000, 6000, 2000, 7000, 0, 7000}
        For k = 0 To 3
            Gyo(2, p(2 * k), p(2 * k + 1), p((2 * k + 2) Mod 8), p((2 * k + 3) Mod 8), "Bal", 1, 7, 1, 2, 8)
        Next
        Gyo(5, 8000, 0, 12000, 0, "", 1, 7, 1, 1, 8)
        Gyo(5, 12000, 0, 8000, 3000, "", 1, 7, 1, 1, 8)
        Gyo(5, 8000, 3000, 8000, 0, "", 1, 7, 1, 1, 8)
        Routine("YukaMensekiSantei")
        Assert.Equal(3, YukaMaisu(1))
        Assert.Equal(56.0, CDbl(SumYukaMenseki(1)))
        Assert.Equal(2.0, CDbl(SumBalMenseki(1)))
        Assert.Equal({8000.0, 6000.0, 4000.0, 3000.0, 48.0}, Enumerable.Range(0, 5).Select(Function(j) CDbl(YukaSyuturyokuData1(1, j))))
        Assert.Equal("(8,0)(12,0)(8,3)", YukaSyuturyokuData1(3, 1))
        ' centre of gravity: (48 x 4 + 2 x 1 + 6 x 9.333) / 56 m, balcony taken in
        Assert.Equal(Fix((48 * 4000.0 + 2 * 1000 + 6 * 28000 / 3) / 56), CDbl(JusinX(1)), 0)
        Assert.Equal({0, 12000, 0, 6000}, {MaxWidthX1(1), MaxWidthX2(1), MaxWidthY1(1), MaxWidthY2(1)}.Select(Function(v) CInt(v)))
        Assert.True(YukaMensekiSanteiCHK)
    End Sub

    <Fact>
    Public Sub FloorAreaTab_BreakdownShowsTheDrawnArea_AnEntryPutBackTurnsTheOverrideOff()
        Plan()
        FloorTab()
        Assert.Equal("48.0000", Main.LabelＤＦ１階床面積.Text)
        Assert.Equal(48D, Main.Numeric１階床面積.Value)
        Assert.Equal("48.00", Main.Label１階申請床.Text)
        Main.Numeric１階床面積.Value = 48.02D
        Assert.True(TyokuYukaMensekiChk)
        Main.Numeric１階床面積.Value = 48D
        Assert.False(TyokuYukaMensekiChk)
    End Sub

    <Fact>
    Public Sub Results_SeismicAreaHoldsPorchCountedAtticAndPanels_AsTheProductPrinted()
        Plan()
        ' a porch 2 m x 1 m; an attic 4 m x 2 m (over 48 / 8), h 1.05 m: 8 x 1.05 / 2.1 = 4 m2; a solar panel 2 m x 2 m at 50 %: 2 m2
        TaiyoPanelRitu1 = 50
        Shikaku(2, 0, -1000, 2000, 0, "ポーチ", 1, 2)
        Shikaku(10, 0, 0, 4000, 2000, 1.05, 1, 3)
        Shikaku(10, 4000, 0, 6000, 2000, 0, 1, 4, 1)
        Main.ToolStrip計算結果.PerformClick()
        Dim k = CyveVan.My.MyProject.Forms.keisan_kekka
        ' (48 + 2 + 4 + 2) m2 x 11 cm/m2
        Assert.Equal("56.00㎡ ×　11.000", k.ListView6.Items(0).SubItems(2).Text)
        Assert.Equal("616.00", k.ListView6.Items(0).SubItems(3).Text)
        ' centre of gravity with the porch: (48 x 3 - 2 x 0.5) / 50 m
        Assert.Equal("2.860", k.ListView6.Items(3).SubItems(2).Text.Trim())
        ' the attic and panel amount: in the 小屋裏物置等 sums, taken back out of the centroid
        Assert.Equal(6.0, CDbl(SumKoyauraMenseki(1) + SumKoyauraSakujoMenseki(1)))
        Assert.Equal(6.0, CDbl(KoyauraSakujoMenseki(1)))
        k.Close()
    End Sub

    <Fact>
    Public Sub FloorAreaTab_FloorAttributes_UnconsideredAreaApartOrSubstitutedWhenTicked()
        Plan()
        Main.Radio２階建.Checked = True
        Gaiyo()
        OmomiChk = False
        ' 2F: a room 4 m x 6 m (attribute 0), 2 m x 2 m at x 4..6 m (1: area only), 2 m x 2 m at x 6..8 m (2: neither)
        Shikaku(2, 0, 0, 4000, 6000, "洋室", 2, 2)
        Shikaku(2, 4000, 0, 6000, 2000, "納戸", 2, 3, 1)
        Shikaku(2, 6000, 0, 8000, 2000, "納戸", 2, 4, 2)
        FloorTab()
        Assert.Equal({"28.0000", "4.0000"}, {Main.LabelＤＦ２階床面積.Text, Main.LabelＤＦ２階考無床.Text})
        Assert.True(Main.Check考慮無床面有.Enabled)
        ' 2F centroid: all three (24 x 2 + 4 x 5 + 4 x 7) / 32 m; 1F takes in only the room: (48 x 4 + 24 x 2) / 72 m
        Assert.Equal({3333, 3000}, {JusinX(1), JusinX(2)}.Select(Function(v) CInt(v)))
        Assert.Equal(420.0, CDbl(JisinjiKabeRyo(2)))
        ' ticked: 2F's area holds it and deducts it; 1F takes 4 x (1 - 15 / 29)
        Main.Check考慮無床面有.Checked = True
        Assert.Equal({"32.0000", "28.00", "1.9310", "49.93"}, {Main.LabelＤＦ２階床面積.Text, Main.Label２階申請床.Text, Main.LabelＤＦ１階考無置換床.Text, Main.Label１階申請床.Text})
    End Sub

    <Fact>
    Public Sub WeightTab_AreaButtonsTakeTheDrawnFloorsBalconyAtticAndPanel()
        Plan()
        Main.Radio２階建.Checked = True
        Gaiyo()
        ' 2F: a room 4 m x 6 m, an attic 2 m x 1 m, a solar panel 2 m x 2 m; 1F: a balcony 2 m x 1 m
        Shikaku(2, 0, 0, 4000, 6000, "洋室", 2, 2)
        Shikaku(2, 0, 6000, 2000, 7000, "Bal", 1, 3)
        Shikaku(10, 0, 0, 2000, 1000, 1.4, 2, 4)
        Shikaku(10, 2000, 0, 4000, 2000, 0, 2, 5, 1)
        FloorTab()
        Main.TabControl1.SelectedIndex = 6
        Dialogs.Answer()
        For Each b In {Main.Button床面積計算1, Main.Button床面積計算2, Main.Buttonバル床面積計算1, Main.Button小屋裏面積計算1, Main.Button太陽Ｐ面積計算1}
            b.PerformClick()
        Next
        ' no outline lines: the top row takes 2F's floor, the next 1F's; the balcony, attic and panel as drawn
        Assert.Equal({"24.00", "48.00", "2.00", "2.00", "4.00"}, {Main.Text床面積1.Text, Main.Text床面積2.Text, Main.Textバル面積1.Text, Main.Text小屋裏面積1.Text, Main.Text太陽Ｐ面積1.Text})
        Assert.DoesNotContain(Dialogs.Texts, Function(t) t.Contains("されていません。"))
    End Sub

    <Fact>
    Public Sub KabeRyoSantei_EccentricityFollowsTheWeakSide_RatiosAboveFiveCountAsFive()
        Plan()
        Routine("YukaMensekiSantei")
        Routine("KabeRyoSantei")
        ' Y walls: 1200 cm at x=0, 600 at x=8000: rigidity centre 600 x 8000 / 1800 = 2666; centre of gravity 4000
        Assert.Equal(3000, CInt(GosinY(1)))
        Assert.Equal(2666, CInt(GosinX(1)))
        ' torsion 2 x 1600 x 3000^2 + 1200 x 2666^2 + 600 x 5334^2 = 54.4e9; radius sqrt(54.4e9 / 1800) = 5497
        Assert.Equal(54400000000.0, CDbl(SumKabeNejiriX(1) + SumKabeNejiriY(1)))
        Assert.Equal(5497.0F, DanryokuHankeiY(1))
        Assert.Equal(0.0, CDbl(HensinRituX(1)))
        Assert.Equal(0.242, CDbl(HensinRituY(1)))
        Assert.Equal(1000.0, CDbl(HituyoKabeRyoX(1)))
        Assert.Equal(528.0, CDbl(HituyoKabeRyoY(1)))
        Assert.True(KabeRyoSanteiCHK)

        ' a ratio of 7 counts as 5 in the check: 1200 + 5 x 600 = 4200
        Plan(7)
        Routine("KabeRyoSantei")
        Assert.Equal(4200.0, CDbl(SumKabeRyoY1(1)))
        Assert.Equal(7.0, CDbl(KabeSyuturyokuData1Y(2, 11)))
    End Sub

    <Fact>
    Public Sub WallSheet_PrintsTheSumOfLTimesYThatKabeRyoSanteiFilled()
        Plan()
        Main.ToolStrip計算結果.PerformClick()
        CyveVan.My.MyProject.Forms.keisan_kekka.Close()
        ' the wall sheet alone previewed, then its first page drawn again as the preview drew it, with the Σ(L·y) figures given
        Dialogs.Answer(DialogResult.OK, DialogResult.OK)
        Main.ToolStrip印刷.PerformClick()
        Dim P = CyveVan.My.MyProject.Forms.insatu
        P.Comboプリンター.SelectedIndex = P.Comboプリンター.Items.IndexOf("PDF")
        P.Combo給紙.SelectedIndex = 0
        For Each x In {P.Check表紙, P.Check目次印刷, P.Check設計概要, P.Check平面図, P.Check立面図, P.Check壁量計算, P.Check軸組Ｘ方向, P.Check軸組Ｙ方向, P.Check軸組斜め方向, P.CheckＮ値一覧, P.Check補足説明}
            x.Checked = x Is P.Check壁量計算
        Next
        Dialogs.Answer(DialogResult.Yes)
        P.Buttonプレビュー.PerformClick()
        Dim Page = Function(x As Double, y As Double)
                       SumKabeKryoriX(1) = x : SumKabeKryoriY(1) = y
                       P.PrintDocument1.PrintController = New Printing.PreviewPrintController
                       P.PrintDocument1.Print()
                       Using m As New IO.MemoryStream
                           DirectCast(P.PrintDocument1.PrintController, Printing.PreviewPrintController).GetPreviewPageInfo()(0).Image.Save(m, Imaging.ImageFormat.Png)
                           Return m.ToArray()
                       End Using
                   End Function
        Dim kx = SumKabeKryoriX(1), ky = SumKabeKryoriY(1)
        Dim shown = Page(kx, ky)
        ' 0.4 more is under the printed 0.001 once divided by 1000; either figure at 0 shows
        Assert.Equal(shown, Page(kx + 0.4, ky + 0.4))
        Assert.NotEqual(shown, Page(0, ky))
        Assert.NotEqual(shown, Page(kx, 0))
        P.Buttonキャンセル.PerformClick()
    End Sub

    <Fact>
    Public Sub Results_SpecialWallOverFive_MarkedAndCountedWithItsRatioWhereTheOptionsSayItCounts()
        For Each tokusyu In {True, False}
            Plan()
            ' the right wall as the board writes special wall A (KabeYoso row 0) with 7 over 5: ratio 5, kind 30, 7, number 1
            CadData(LineCount, 9) = 5.0 : CadData(LineCount, 10) = 30 : CadData(LineCount, 13) = 7.0 : CadData(LineCount, 15) = 1
            TokusyuKabeHkeisanChk = tokusyu : TokusyuKabeJkeisanChk = tokusyu
            Main.ToolStrip計算結果.PerformClick()
            Dim k = CyveVan.My.MyProject.Forms.keisan_kekka
            Dim migi = k.ListView2.Items.Cast(Of ListViewItem)().Single(Function(r) r.SubItems(1).Text = "8.000")
            ' Y walls 1200 + 5 x 600 = 4200 cm; [1200 + 7 x 600 = 5400] with the ratio over 5
            Assert.Equal("4200.00", k.Label19.Text)
            Assert.Equal(5400.0, CDbl(SumKabeRyo50upY(1)))
            ' with 特殊壁 偏心率/充足率 on: the row marked A, rigidity centre 4200 x 8000 / 5400; the right side part 7 x 600
            Assert.Equal(tokusyu, migi.SubItems(5).Text.StartsWith("A"))
            Assert.Equal(If(tokusyu, 6222, 5714), CInt(GosinX(1)))
            Assert.Equal({tokusyu, tokusyu}, {Bairitu50upChk(0), Jusoku50upChk(0)})
            Assert.Equal({If(tokusyu, 7.0, 5.0), 1.0, If(tokusyu, 4200.0, 3000.0)}, {CDbl(KabeJusokuData1RY(1, 1)), CDbl(KabeJusokuData1RY(1, 5)), CDbl(SumKabe1P4Y(1, 1))})
            k.Close()
        Next
    End Sub

    <Fact>
    Public Sub KabeRyoSantei_DiagonalWallCountsInBothDirections_UpperStoreyApart()
        Plan()
        ' a 2F diagonal wall 3 m x 4 m (5 m long), ratio 1: X share 5000 x 0.36 = 1800 mm, Y share 3200 mm
        Gyo(4, 0, 0, 3000, 4000, 0, 2, 0, 2, 1.0)
        Routine("KabeRyoSantei")
        Assert.Equal(180.0, CDbl(SumKabeRyoX1(2)))
        Assert.Equal(320.0, CDbl(SumKabeRyoY1(2)))
        Assert.Equal(2000.0, CDbl(KabeSyuturyokuData2X(1, 0)))
        Assert.Equal(3200.0, CDbl(SumKabeRyoX1(1)))
    End Sub

    <Fact>
    Public Sub KabeRyoSantei_BalanceWalls_ASteepDiagonalCountsInY_RowsKeepTheirStartCoordinates()
        Plan()
        ' balance walls (kind 41), ratio 2: an X wall 2 m long at y = 3000; a diagonal 50 mm x 2000 mm, its X share under the tolerance
        Gyo(41, 1000, 3000, 3000, 3000, 2.0, 0, 0, 1, 0)
        Gyo(41, 4000, 0, 4050, 2000, 2.0, 0, 0, 1, 0)
        Routine("YukaMensekiSantei")
        Routine("KabeRyoSantei")
        Routine("JUNKabeRyoSantei")
        ' X 3200 + 2 x 2000 x 10 / 100 = 3600 cm; Y 1800 + the diagonal's 2 x 2000 x 10 / 100 = 2200 cm
        Assert.Equal({3600.0, 2200.0}, {CDbl(Seino_SumKabeRyoX(1)), CDbl(Seino_SumKabeRyoY(1))})
        ' one row each, at its lever arm and its start (the diagonal's midpoint), with its quantity
        Assert.Equal({1, 1}, {CInt(Seino_KabeMaisuDataX(1)), CInt(Seino_KabeMaisuDataY(1))})
        Assert.Equal({3000.0, 1000.0, 400.0}, {CDbl(Seino_KabeSyuturyokuData1X(1, 0)), CDbl(Seino_KabeSyuturyokuData1X(1, 7)), CDbl(Seino_KabeSyuturyokuData1X(1, 3))})
        Assert.Equal({4025.0, 1000.0, 400.0}, {CDbl(Seino_KabeSyuturyokuData1Y(1, 0)), CDbl(Seino_KabeSyuturyokuData1Y(1, 7)), CDbl(Seino_KabeSyuturyokuData1Y(1, 3))})
    End Sub

    <Fact>
    Public Sub JusokuKAIBETUMenseki_SidePartsCutTheFloorsAndTakeTheWallsInside()
        Plan()
        ' a wall inside the plan (x = 4000) lies in no side part; a triangle 8..12 m x 0..3 m reaches into the right one
        Gyo(4, 4000, 0, 4000, 6000, 0, 2, 0, 1, 2.0)
        Gyo(5, 8000, 0, 12000, 0, "", 1, 7, 1, 1, 8)
        Gyo(5, 12000, 0, 8000, 3000, "", 1, 7, 1, 1, 8)
        Gyo(5, 8000, 3000, 8000, 0, "", 1, 7, 1, 1, 8)
        Routine("YukaMensekiSantei")
        Routine("KabeRyoSantei")
        Routine("JusokuKAIBETUMenseki")
        ' building 0..12 m x 0..6 m: left part x <= 3000 is 3 x 6 = 18 m2; right part x >= 9000 holds the triangle's tip, 3 x 2.25 / 2 = 3.375 m2
        ' lower part y <= 1500: 8 x 1.5 + the triangle's 4 x (1.5 - 1.5^2 / 6) = 16.5 m2
        Assert.Equal({18.0, 3.37, 16.5, 12.0}, Enumerable.Range(0, 4).Select(Function(s) CDbl(MaxTakakuMenseki(1, s))))
        Assert.Equal(1200.0, CDbl(SumKabe1P4Y(1, 0)))
        Assert.Equal(0.0, CDbl(SumKabe1P4Y(1, 1)))
        Assert.Equal(198.0, CDbl(HituyoKabe1P4Y(1, 0)))
        Assert.Equal(Fix(1200 / 198.0 * 100) / 100, CDbl(JusokuRituY(1, 0)))
        Assert.Equal({0.0, 2.0}, {CDbl(KabeJusokuData1LY(1, 0)), CDbl(KabeJusokuData1LY(1, 1))})
        Assert.Equal(0.0, CDbl(KabeJusokuData1LY(2, 1)))
    End Sub

    <Fact>
    Public Sub JusokuKAIBETUMenseki_EachSidePartTakesTheFactorOfTheStoreysAboveIt()
        Plan()
        Main.Radio２階建.Checked = True
        Gaiyo()
        ' a 2F room over the left half (x 0..4000)
        Kaku4Count = 2
        Dim p = {0, 0, 4000, 0, 4000, 6000, 0, 6000}
        For k = 0 To 3
            Gyo(2, p(2 * k), p(2 * k + 1), p((2 * k + 2) Mod 8), p((2 * k + 3) Mod 8), "洋室", 1, 7, 2, 2, 8)
        Next
        OmomiChk = False
        Routine("YukaMensekiSantei")
        ' the 1F centre of gravity takes the 2F floor above it: (48 x 4 + 24 x 2) / 72 m; 2F its own
        Assert.Equal({3333, 3000, 2000}, {JusinX(1), JusinY(1), JusinX(2)}.Select(Function(v) CInt(v)))
        Routine("KabeRyoSantei")
        Routine("JusokuKAIBETUMenseki")
        ' 1F left part lies under 2F: 12 m2 x 29 (1F of two storeys); 1F right part has nothing above: 12 x 11 (one storey)
        Assert.Equal(348.0, CDbl(HituyoKabe1P4Y(1, 0)))
        Assert.Equal(132.0, CDbl(HituyoKabe1P4Y(1, 1)))
        ' 2F side parts: 1 m x 6 m = 6 m2 x 15 (2F of two storeys)
        Assert.Equal(90.0, CDbl(HituyoKabe1P4Y(2, 0)))
    End Sub

    <Fact>
    Public Sub JusokuKaitenKoyauraMenseki_AtticsByDimensionCountInTheSidePartsByHeight()
        Plan()
        ' a 1F attic given by dimensions (column 11), 2 m x 2 m in the corner, h = 4.2 m: counts twice its area
        Kaku4Count = 2
        Dim p = {0, 0, 2000, 0, 2000, 2000, 0, 2000}
        For k = 0 To 3
            Gyo(10, p(2 * k), p(2 * k + 1), p((2 * k + 2) Mod 8), p((2 * k + 3) Mod 8), 4.2, 1, 2, 1, 2, 8, 1)
        Next
        Routine("YukaMensekiSantei")
        Routine("JusokuKoyauraMenseki")
        ' left part x <= 2000: 4 m2 x 2; lower part y <= 1500: 3 m2 x 2; nothing in the right part
        Assert.Equal({8.0, 0, 6.0, 0}, Enumerable.Range(0, 4).Select(Function(s) CDbl(JusikuKoyaMenseki(1, s))))
        Routine("JusokuKAIBETUMenseki")
        Assert.Equal(12 + 8.0, CDbl(MaxTakakuMenseki(1, 0)))
    End Sub

    <Fact>
    Public Sub QuarterMode_BalconiesCountInTheSidePartsAtFourTenths()
        Plan()
        ' an L: a 4 m x 2 m room over the left of the top edge, a balcony (Bal) as large in the notch
        Kaku4Count = 3
        For Each r In {({0, 2, "洋室"}), ({4000, 3, "Bal"})}
            Dim p = {r(0), 6000, r(0) + 4000, 6000, r(0) + 4000, 8000, r(0), 8000}
            For k = 0 To 3
                Gyo(2, p(2 * k), p(2 * k + 1), p((2 * k + 2) Mod 8), p((2 * k + 3) Mod 8), r(2), 1, 7, 1, r(1), 8)
            Next
        Next
        ' off the outline panel, the board redrawn as after drawing, then the 1/4 mode
        Main.ToolStrip概要.Checked = False
        Routine("GamenSaihyoji")
        Main.RadioButton床面積入力.Checked = True
        ' upper side part y >= 6000: the room 8 m2 + the balcony 8 m2 x 0.4 = 11.2 m2 x 11 = 123.2 cm; the wall at y = 6000 gives 1600 cm
        Assert.Equal("12.98", Main.Label壁量Ｙ.Text)
    End Sub

    <Fact>
    Public Sub JusokuBalconyMenseki_PolygonBalconiesOfAnUpperStorey_ClippedAtBothCrossingsOfAPointBeyondTheLine()
        Plan()
        ' nothing on 1F: a two-storey drawing with an 8 m x 8 m 2F room, quarter lines at 2000 and 6000 both ways
        LineCount = 0
        Main.Radio２階建.Checked = True
        Gaiyo()
        Kaku4Count = 1
        Shikaku(2, 0, 0, 8000, 8000, "洋室", 2, 1)
        ' four 2F polygon balconies (Bal), 1 m x 1 m with a point 2 m out across a quarter line: left, right, bottom, top
        TakakuYukaCount = 4
        Dim p = {
            {0, 0, 1000, 0, 3000, 500, 1000, 1000, 0, 1000},
            {8000, 0, 8000, 1000, 7000, 1000, 5000, 500, 7000, 0},
            {3000, 0, 4000, 0, 4000, 1000, 3500, 3000, 3000, 1000},
            {3000, 8000, 3000, 7000, 3500, 5000, 4000, 7000, 4000, 8000}}
        For g = 0 To 3
            For j = 0 To 4
                Gyo(500, p(g, 2 * j), p(g, 2 * j + 1), p(g, (2 * j + 2) Mod 10), p(g, (2 * j + 3) Mod 10), "Bal", 1, 7, 2, g + 1, 8)
            Next
        Next
        Routine("YukaMensekiSantei")
        Routine("JusokuBalconyMenseki")
        ' the part inside the line: 1 m2 + a trapezoid 1 m wide from 1 m to 0.5 m = 1.75 m2; the bottom part also holds the left and right balconies whole, 2 m2 each
        Assert.Equal({1.75, 1.75, 5.75, 1.75}, Enumerable.Range(0, 4).Select(Function(s) CDbl(JusikuBalMenseki(2, s))))
    End Sub

    <Fact>
    Public Sub HeyaHyoji_FillsTheRoomsOfTheShownStoreyOnTheRedraw()
        Plan()
        ' the room alone, its edges as two board clicks write them (left, right, bottom, top), no room name
        LineCount = 4
        Dim p = {0, 0, 0, 6000, 8000, 0, 8000, 6000, 0, 0, 8000, 0, 0, 6000, 8000, 6000}
        For r = 1 To 4
            For j = 1 To 4 : CadData(r, j) = p(4 * r + j - 5) : Next
            CadData(r, 5) = ""
        Next
        WorkSentakuSyile = 0
        Main.床入力時塗床表示ToolStripMenuItem.Checked = True
        Routine("GamenSaihyoji")
        Dim b = DirectCast(Main.main_bord.Image, Bitmap)
        Dim Px = Function(x As Double, y As Double) b.GetPixel(CInt(b.Width / 2 + b.Width * GentenX + x * scaleFactor), CInt(b.Height / 2 + b.Height * GentenY - y * scaleFactor))
        ' pixels within dx, dy board pixels of (x, y)
        Dim Near = Function(x As Double, y As Double, dx As Integer, dy As Integer) From i In Enumerable.Range(-dx, 2 * dx + 1) From j In Enumerable.Range(-dy, 2 * dy + 1) Select Px(x + i / scaleFactor, y + j / scaleFactor)
        Assert.Equal(Color.FromArgb(245, 255, 255).ToArgb(), Px(1000, 1000).ToArgb())
        Assert.NotEqual(Color.FromArgb(245, 255, 255).ToArgb(), Px(-1000, 1000).ToArgb())
        ' the outline on all four edges, the area label (blue, not the red centre mark) in the middle
        For Each e In {({4000, 0}), ({4000, 6000}), ({0, 3000}), ({8000, 3000})}
            Assert.Contains(Color.FromArgb(51, 0, 204).ToArgb(), Near(e(0), e(1), 1, 1).Select(Function(c) c.ToArgb()))
        Next
        Assert.Contains(Near(4000, 3000, 40, 15), Function(c) c.B > 150 And c.G < 150)
        ' the room is on 1F: the 2F view leaves it out
        Kaisu = 2
        Routine("GamenSaihyoji")
        b = DirectCast(Main.main_bord.Image, Bitmap)
        Assert.NotEqual(Color.FromArgb(245, 255, 255).ToArgb(), Px(1000, 1000).ToArgb())
        Kaisu = 1
    End Sub

    <Fact>
    Public Sub Seino_TorisinChk_MarksTheGridLinesOfTheStoreyThatCarryWalls()
        Plan()
        ' grid lines x = 0 (1F, a wall on it), x = 4000 (1F, none), x = 0 (2F only)
        SinCount = 3
        For Each r In {({1, 1, 0, 1}), ({2, 1, 4000, 1}), ({3, 1, 0, 2})}
            SinData(r(0), 0) = r(1) : SinData(r(0), 1) = r(2) : SinData(r(0), 8) = r(3) : SinData(r(0), 7) = 0
        Next
        TairyokuKabekaisu = 1
        Routine("Seino_TorisinChk")
        Assert.Equal({2, 9, 0}, {SinData(1, 7), SinData(2, 7), SinData(3, 7)}.Select(Function(v) CInt(v)))
    End Sub

    ' A drag on the board from (x1, y1) to (x3, y3) in plan coordinates, then the area search.
    Private Function Nazori(ByVal x1 As Double, ByVal y1 As Double, ByVal x3 As Double, ByVal y3 As Double, ByVal name As String) As Integer
        Dim v = {x1, y1, x3, y3}
        For Each f In {"PX1", "PY1", "PX3", "PY3"}
            Main.GetType().GetField(f, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(Main, v(Array.IndexOf({"PX1", "PY1", "PX3", "PY3"}, f)))
        Next
        Routine(name)
        Return CInt(Main.GetType().GetField("ItijiDataCount", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(Main))
    End Function

    <Fact>
    Public Sub EriaKotenSerch_CrossingDragAlsoTakesTheWallsItCuts()
        Plan()
        WorkSentakuSyile = 1 : WorkStyle = 2
        DrawstyleChk = True
        ' crossing drag around the left wall: the bottom and top walls it cuts come too; the right wall stays
        Assert.Equal(3, Nazori(-500, -500, 1000, 6500, "EriaSerch"))
        Assert.Equal(1, Enumerable.Range(1, LineCount).Count(Function(i) CadData(i, 0) = 4))
    End Sub

    <Fact>
    Public Sub EriaSerch2_ColumnAreaDeleteTakesTheColumnKindsInside()
        Plan()
        WorkSentakuSyile = 3 : WorkStyle = 2
        Gyo(6, 1000, 1000, 1000, 1000, 0, 0, 0, 1)
        Gyo(8, 2000, 1000, 2000, 1000, 0, 0, 0, 2)
        Gyo(9, 5000, 1000, 5000, 1000, 0, 0, 0, 1)
        ' a drag over x 500..3000: the 1F column and the through column (on any storey), not the one at x 5000
        Assert.Equal(2, Nazori(500, 500, 3000, 1500, "EriaSerch2"))
        Assert.Equal(1, Enumerable.Range(1, LineCount).Count(Function(i) CadData(i, 0) = 9))
    End Sub

    <Fact>
    Public Sub DesignOutline_HeavyRoofAndTwoStoreysRaiseTheSeismicRequirement()
        Plan()
        Routine("YukaMensekiSantei")
        Assert.Equal(528.0, CDbl(JisinjiKabeRyo(1)))
        Main.Radio重い屋根建物.Checked = True
        Gaiyo()
        Routine("YukaMensekiSantei")
        ' heavy roof, one storey: 15 cm/m2
        Assert.Equal(720.0, CDbl(JisinjiKabeRyo(1)))
        Main.Radio軽い屋根建物.Checked = True
        Main.Radio２階建.Checked = True
        Gaiyo()
        Routine("YukaMensekiSantei")
        ' light roof, 1F of two storeys: 29 cm/m2
        Assert.Equal(1392.0, CDbl(JisinjiKabeRyo(1)))
    End Sub

    <Fact>
    Public Sub FloorAreaTab_AfterTheQuarterMode_TheSidePartBoxesShowTheAreasTheResultsUse()
        Plan()
        ' the 8 m x 6 m room, above it a room 4 m x 2 m (left) and a balcony as large (right): the building is 8 m x 8 m
        Shikaku(2, 0, 6000, 4000, 8000, "洋室", 1, 2)
        Shikaku(2, 4000, 6000, 8000, 8000, "Bal", 1, 3)
        Kaku4Count = 3
        Main.ToolStrip概要.Checked = False
        Routine("GamenSaihyoji")
        Main.RadioButton床面積入力.Checked = True
        FloorTab()
        ' 上 y >= 6000: 8 m2 + the balcony 8 m2 x 0.4; 下 y <= 2000: 16 m2; 左 x <= 2000: 16 m2; 右 x >= 6000: 12 m2 + 4 m2 x 0.4
        Dim Box = {Main.Numeric１階壁率面積左, Main.Numeric１階壁率面積右, Main.Numeric１階壁率面積下, Main.Numeric１階壁率面積上}
        Assert.Equal({16D, 13.6D, 16D, 11.2D}, Box.Select(Function(b) b.Value))
        Assert.Equal(Enumerable.Range(0, 4).Select(Function(s) CDec(MaxTakakuMenseki(1, s))), Box.Select(Function(b) b.Value))
    End Sub

    <Fact>
    Public Sub AreaLine_UndoTakesTheNewestAreaBack_ThenTurnsItselfOff()
        Plan()
        Main.ToolStrip概要.Checked = False
        Routine("GamenSaihyoji")
        Main.RadioButton面積ライン.Checked = True
        Main.RadioButton床面積ライン.Checked = True
        For Each p In {({0, 0}), ({1820, 0}), ({1820, 1820})}
            Klik(Main, p(0), p(1))
        Next
        Klik(Main, 0, 1820, MouseButtons.Right)
        Assert.Equal(4, MensekiCount)
        Main.ToolStrip戻る.PerformClick()
        ' the area's rows cleared, no group left, and no further step offered
        Assert.All(Enumerable.Range(0, 4), Sub(i) Assert.Equal(0, CInt(MensekiData(i, 8))))
        Assert.Equal(0, KobetuMensekiCount)
        Assert.False(Main.ToolStrip戻る.Enabled)
    End Sub

    <Fact>
    Public Sub QuarterMode_BalconyTrianglesCountTheirPartsBeyondTheQuarterLines()
        Plan()
        ' balcony triangles: two 2 m x 1 m above the room with their apex on the quarter lines x = 2000 and 6000, one 6 m x 1 m below it across both
        Kaku3Count = 3
        Dim t = {{1000, 6000, 2000, 7000, 3000, 6000}, {6000, 7000, 5000, 6000, 7000, 6000}, {1000, 0, 7000, 0, 4000, -1000}}
        For g = 0 To 2
            For j = 0 To 2
                Gyo(5, t(g, 2 * j), t(g, 2 * j + 1), t(g, (2 * j + 2) Mod 6), t(g, (2 * j + 3) Mod 6), "Bal", 1, 7, 1, g + 1, 8)
            Next
        Next
        Main.ToolStrip概要.Checked = False
        Routine("GamenSaihyoji")
        Main.RadioButton床面積入力.Checked = True
        FloorTab()
        ' 左 x <= 2000: 12 m2 + (0.5 + 0.1667) m2 x 0.4; 右 x >= 6000 the same
        Assert.Equal({12.27D, 12.27D}, {Main.Numeric１階壁率面積左.Value, Main.Numeric１階壁率面積右.Value})
        Assert.Equal({0.27, 0.27}, {CDbl(JusikuBalMenseki(1, 0)), CDbl(JusikuBalMenseki(1, 1))})
    End Sub

    ' A floor of lx x ly by numbers in the mode of r, turned by angle degrees about its lower left corner, placed by a click at (x, y).
    Private Sub Suti(ByVal r As RadioButton, ByVal lx As Integer, ByVal ly As Integer, ByVal angle As Integer, ByVal x As Integer, ByVal y As Integer)
        Dim z = CyveVan.My.MyProject.Forms.zokuseihensyu
        r.Checked = True
        Main.RadioButton数値入力.Checked = True
        z.TextＸ方向長.Text = lx : z.TextＹ方向長.Text = ly
        z.Radio基準ＬＤ.Checked = True
        z.CheckBox1.Checked = angle <> 0 : z.Text回転角度.Text = angle
        z.Button設定.PerformClick()
        Klik(Main, x, y)
    End Sub

    <Fact>
    Public Sub FloorOverlap_ARectangleInsideATurnedFloorIsFlagged_ATurnedBalconyAnsweredYesGoes()
        ' a new drawing: a 1F floor by numbers, 4 m x 2 m turned 30 degrees about (0, 0)
        Dialogs.Answer(DialogResult.Yes)
        Main.新規作成ToolStripMenuItem.PerformClick()
        Main.ToolStrip概要.Checked = False
        Routine("GamenSaihyoji")
        Main.Text単位グリッド.Text = "910"
        Main.RadioButtonグリッド.Checked = True
        Suti(Main.RadioButton床入力, 4000, 2000, 30, 0, 0)
        ' a rectangle 910 x 910 wholly inside it, its centre (455, 1365) in the turned floor: flagged, Yes takes it back
        Dialogs.Answer(DialogResult.Yes)
        Suti(Main.RadioButton床入力, 910, 910, 0, 0, 910)
        Assert.Contains(Dialogs.Texts, Function(t) t.StartsWith("床が重複しています。"))
        Assert.Equal(1, Kaku4Count)
        ' the same turned shape as a balcony (kind 21) on it: flagged, Yes takes its rows back
        Dialogs.Answer(DialogResult.Yes)
        Suti(Main.RadioButtonバルコニー, 4000, 2000, 30, 0, 0)
        Assert.Contains(Dialogs.Texts, Function(t) t.StartsWith("床が重複しています。"))
        Assert.Equal(0, Enumerable.Range(1, LineCount).Count(Function(i) CadData(i, 0) = 21))
        CyveVan.My.MyProject.Forms.zokuseihensyu.Close()
    End Sub

    <Fact>
    Public Sub FloorOverlap_ATriangleInsideATriangleIsFlagged_ItsCentreLevelWithTheMiddleCorner()
        ' a new drawing: a triangle floor (0, 0), (5460, 1820), (5460, 3640) clicked in turn, then one inside it centred at y = 1820
        Dialogs.Answer(DialogResult.Yes)
        Main.新規作成ToolStripMenuItem.PerformClick()
        Main.ToolStrip概要.Checked = False
        Routine("GamenSaihyoji")
        Main.Text単位グリッド.Text = "455"
        Main.RadioButtonグリッド.Checked = True
        Main.RadioButton床入力.Checked = True
        Main.RadioButton三角床.Checked = True
        Dialogs.Answer(DialogResult.Yes)
        Dim p = {0, 0, 5460, 1820, 5460, 3640, 3640, 1365, 4550, 1820, 4550, 2275}
        For k = 0 To 10 Step 2
            Klik(Main, p(k), p(k + 1))
        Next
        Assert.Contains(Dialogs.Texts, Function(t) t.StartsWith("床が重複しています。"))
        Assert.Equal(1, Kaku3Count)
    End Sub

    <Fact>
    Public Sub FloorOverlap_ARectangleCentredLevelWithTheSideCornersOfATurnedFloorIsFlagged()
        ' a new drawing with one floor turned 45 degrees (column 11), corners (0, 1820), (1820, 0), (3640, 1820), (1820, 3640)
        Dialogs.Answer(DialogResult.Yes)
        Main.新規作成ToolStripMenuItem.PerformClick()
        Kaku4Count = 1
        Dim p = {0, 1820, 1820, 0, 3640, 1820, 1820, 3640}
        For k = 0 To 3
            Gyo(2, p(2 * k), p(2 * k + 1), p((2 * k + 2) Mod 8), p((2 * k + 3) Mod 8), "", 1, 7, 1, 1, 8, 45)
        Next
        Main.ToolStrip概要.Checked = False
        Routine("GamenSaihyoji")
        Main.Text単位グリッド.Text = "455"
        Main.RadioButtonグリッド.Checked = True
        ' a rectangle 910 x 910 inside it centred at (1365, 1820): flagged, Yes takes it back
        Dialogs.Answer(DialogResult.Yes)
        Suti(Main.RadioButton床入力, 910, 910, 0, 910, 1365)
        Assert.Contains(Dialogs.Texts, Function(t) t.StartsWith("床が重複しています。"))
        Assert.Equal(1, Kaku4Count)
        CyveVan.My.MyProject.Forms.zokuseihensyu.Close()
    End Sub

    <Fact>
    Public Sub FloorZones_AllAtOnce_AStoreyWithNoFloorBetweenTwoWallLinesGetsNoZoneThere()
        Plan()
        Main.Radio２階建.Checked = True
        Gaiyo()
        ' 2F only over y 0..3.64 m; the X bearing-wall lines y 0, 3.64 and 6 m serve both storeys; floor rigidity on 1F
        Shikaku(2, 0, 0, 8000, 3640, "洋室", 2, 2)
        Shikaku(13, 0, 0, 8000, 6000, "", 1, 3)
        For Each y In {0, 3640, 6000}
            SinCount += 1
            SinData(SinCount, 0) = 2 : SinData(SinCount, 2) = y : SinData(SinCount, 8) = 5 : SinData(SinCount, 10) = 1 : SinData(SinCount, 11) = 1
        Next
        Dialogs.Answer(DialogResult.Yes)
        Main.床区画一括作成ToolStripMenuItem.PerformClick()
        ' 2F: one zone, 8 m x 3.64 m, none between 3.64 and 6 m
        Dim zone = Enumerable.Range(1, LineCount).Where(Function(i) CadData(i, 0) = 14 And CadData(i, 8) = 2).ToList()
        Assert.Equal(4, zone.Count)
        Assert.All(zone, Sub(i) Assert.Equal(29.12, CDbl(CadData(i, 10)), 2))
    End Sub

    <Fact>
    Public Sub FloorAreaTab_ThirdStorey_AnEntryStillTakesTheAtticOffTheFiledArea()
        Plan()
        Main.Radio３階建.Checked = True
        Gaiyo()
        ' 2F and 3F rooms 8 m x 6 m, on 3F an attic 4 m x 2 m, h 1.05 m: 4 m2 in the floor area and taken off again
        Shikaku(2, 0, 0, 8000, 6000, "洋室", 2, 2)
        Shikaku(2, 0, 0, 8000, 6000, "洋室", 3, 3)
        Shikaku(10, 0, 0, 4000, 2000, 1.05, 3, 4)
        FloorTab()
        Assert.Equal({"52.0000", "4.0000", "48.00"}, {Main.LabelＤＦ３階床面積.Text, Main.LabelＤＦ３階小屋裏.Text, Main.Label３階申請床.Text})
        Main.Numeric３階床面積.Value = 52.02D
        Assert.Equal("48.02", Main.Label３階申請床.Text)
    End Sub


End Class
