Imports CyveVan
Imports CyveVan.Module1

Public Class SetugoKeisanTests

    Private Main As maincad

    Public Sub New()
        ' Runs before each test, because xUnit builds a new instance of the class for every test.
        Main = Cad.Shown()
    End Sub

    ' Ｙ1通り (Y = 0): 床 １階 0→3640、２階 0→1820。壁 １階 倍率2.5 (0→1820) と 1.0 (1820→3640)、２階 2.5 (0→1820)
    Private Sub Frame()
        ' 金物一覧の名前（新規作成が設定から入れる）
        For k = 0 To 10
            ' Names the hardware entries "K0" to "K10", so assertions can compare a chosen entry
            ' with KanaITIRAN(0, k).
            KanaITIRAN(0, k) = "K" & k
        Next
        SumiKakuChk = False : L1HasiraCHK = False
        SinCount = 4
        ' Axis 1 is type 2 numbered 1 and spans ±100000, long enough to cross every wall.
        SinData(1, 0) = 2 : SinData(1, 1) = -100000 : SinData(1, 3) = 100000 : SinData(1, 7) = 2 : SinData(1, 9) = 1
        For i = 2 To 4
            ' Axes 2 to 4 are type 1 at X 0, 1820 and 3640, numbered 1 to 3, and each spans
            ' ±100000.
            SinData(i, 0) = 1 : SinData(i, 1) = (i - 2) * 1820 : SinData(i, 3) = SinData(i, 1) : SinData(i, 2) = -100000 : SinData(i, 4) = 100000 : SinData(i, 7) = 2 : SinData(i, 9) = i - 1
        Next
        LineCount = 0
        ' Wall() makes type-4 lines, so the two floor outlines drawn here are retyped as type 2 on
        ' the next line but one.
        Wall(0, 3640, 1, 0)
        Wall(0, 1820, 2, 0)
        CadData(1, 0) = 2 : CadData(2, 0) = 2
        Wall(0, 1820, 1, 2.5)
        Wall(1820, 3640, 1, 1)
        Wall(0, 1820, 2, 2.5)
    End Sub

    Private Sub Wall(ByVal x1 As Double, ByVal x2 As Double, ByVal kai As Integer, ByVal bairitu As Double, Optional ByVal sujikai As Integer = 0)
        ' Each call appends one line. Columns 0 to 15 are cleared first so values from an earlier
        ' test cannot leak into it.
        LineCount += 1
        For j = 0 To 15
            CadData(LineCount, j) = 0
        Next
        CadData(LineCount, 0) = 4 : CadData(LineCount, 1) = x1 : CadData(LineCount, 3) = x2
        ' Column 2 and column 4 stay 0, so every wall lies on Y = 0, the Y1 axis. Column 10 holds
        ' the brace kind and column 12 is set to 1.
        CadData(LineCount, 8) = kai : CadData(LineCount, 9) = bairitu : CadData(LineCount, 10) = sujikai : CadData(LineCount, 12) = 1
    End Sub

    <Fact>
    Public Sub XFramingView_GivesEachColumnItsNValueAndHardware()
        Frame()
        Main.ToolStrip１階.PerformClick()
        ' Queues two OK answers for the messages that the X framing view raises.
        Dialogs.Answer(DialogResult.OK, DialogResult.OK)
        Main.ToolStripＸ方向軸組.PerformClick()
        Assert.Equal(1, JikuHyoji)
        ' One column is expected at each of X 0, 1820 and 3640.
        Assert.Equal(3, CInt(KenkokuSetugoCount))
        ' X=0: 出隅  N2 = 2.5×0.8－0.4 = 1.6、N1＋N2 = 2.5×0.8＋2.5×0.8－1.0 = 3.0
        Assert.Equal(1.6, CDbl(KenkokuSetugo2(1, 10)), 2)
        Assert.Equal(KanaITIRAN(0, 4), KenkokuSetugo2(1, 13))
        Assert.Equal(3.0, CDbl(KenkokuSetugo1(1, 11)), 2)
        Assert.Equal(KanaITIRAN(0, 7), KenkokuSetugo1(1, 13))
        Assert.Equal(20.0, CDbl(KenkokuSetugo1(1, 12)))
        ' X=1820: １階は中柱、２階は出隅  (2.5－1.0)×0.5＋2.5×0.8－1.6 = 1.15
        Assert.Equal(1.15, CDbl(KenkokuSetugo1(2, 11)), 2)
        Assert.Equal(KanaITIRAN(0, 3), KenkokuSetugo1(2, 13))
        ' X=3640: 平屋部分の出隅  1.0×0.8－0.4 = 0.4
        Assert.NotEqual("有", CStr(KenkokuSetugo2(3, 15)))
        Assert.Equal(0.4, CDbl(KenkokuSetugo1(3, 11)), 2)
        Assert.Equal(KanaITIRAN(0, 1), KenkokuSetugo1(3, 13))
    End Sub

    <Fact>
    Public Sub HardwareList_OpensWithEachColumnsHardwareInItsOwnWindowSize()
        Frame()
        ' Rows 0 and 1 hold window width, height, left and top. The form must open with row 0's
        ' values.
        SetugoKekkaGamen(0, 1) = 700 : SetugoKekkaGamen(0, 2) = 500 : SetugoKekkaGamen(0, 3) = 10 : SetugoKekkaGamen(0, 4) = 20
        SetugoKekkaGamen(1, 1) = 900 : SetugoKekkaGamen(1, 2) = 600 : SetugoKekkaGamen(1, 3) = 30 : SetugoKekkaGamen(1, 4) = 40
        Main.ToolStrip１階.PerformClick()
        Dialogs.Answer(DialogResult.OK, DialogResult.OK)
        Main.Button接合金物一覧.PerformClick()
        Dim f = CyveVan.My.MyProject.Forms.SetugoKekka
        Assert.True(f.Visible)
        Assert.Equal(New Integer() {700, 500, 10, 20}, {f.Width, f.Height, f.Left, f.Top})
        ' １階 (ろ)(ち) 各1本、X2 は２階の (ほ) が大きいので "*(ほ)"。２階 (ほ) 2本
        Assert.Equal("*" & KanaITIRAN(0, 4), Hyo3Kekka1(3, 2))
        Assert.Equal({1, 1, 1}, {CInt(KanaITIRAN(1, 1)), CInt(KanaITIRAN(1, 4)), CInt(KanaITIRAN(1, 7))})
        Assert.Equal(2, CInt(KanaITIRAN(2, 4)))
        f.Close()
        ' 閉じると金物平面表示、金物Ｎ値平面表示、金物数量一覧
        Assert.True(Main.金物平面表示ToolStripMenuItem.Checked)
        Main.金物Ｎ値平面表示ToolStripMenuItem.PerformClick()
        Assert.Equal(2, KanaHyojiCHK)
        Main.金物数量一覧ToolStripMenuItem.PerformClick()
        Dim k = CyveVan.My.MyProject.Forms.kankyo
        Assert.Equal({"1", "2"}, {k.Label１階8.Text, k.Label２階5.Text})
        k.Close()
    End Sub

    <Fact>
    Public Sub NValue_BraceCorrectionCornersAndTable3Bounds()
        Frame()
        ' Clears both tables (rows 0 to 53, columns 0 to 26) so only the column set up below is
        ' computed.
        For i = 0 To 53 : For j = 0 To 26 : KenkokuSetugo1(i, j) = 0 : KenkokuSetugo2(i, j) = 0 : Next : Next
        ' X=1820 の柱、壁の範囲 0～3640 の中。２階 筋かい45×90 (倍率2) が柱から右へ、１階 倍率5
        JikuHyoji = 1 : KenkokuSetugoCount = 1
        XWidth1(0) = 0 : XWidth1(1) = 3640 : XWidth2(0) = 0 : XWidth2(1) = 3640
        KenkokuSetugo2(1, 1) = 1820 : KenkokuSetugo2(1, 2) = 2 : KenkokuSetugo2(1, 3) = 2 : KenkokuSetugo2(1, 15) = "有"
        KenkokuSetugo1(1, 1) = 1820 : KenkokuSetugo1(1, 2) = 5 : KenkokuSetugo1(1, 15) = "有"
        SetugoKeisanAll()
        ' (2＋0.5)×0.5－0.6 = 0.65 は (ろ) の上限に入る。１階 5×0.5－1.0＋0.65 = 2.15
        Assert.Equal(0.5, CDbl(KenkokuSetugo2(1, 7)))
        Assert.Equal(KanaITIRAN(0, 1), KenkokuSetugo2(1, 13))
        Assert.Equal(2.15, CDbl(KenkokuSetugo1(1, 11)), 2)
        Assert.Equal({15.0, 3.4}, {CDbl(KenkokuSetugo1(1, 12)), CDbl(KenkokuSetugo2(1, 12))})

        ' 出隅柱の指定 (CadData 種類9) が１階に有れば B1 0.8、L1 0.6: 5×0.8－0.6＋0.65 = 4.05
        SumiKakuChk = True
        ' A type-9 line at (1820, 0) on floor 1 is the corner-column mark that SumiKakuChk turns
        ' on.
        LineCount = 1 : CadData(1, 0) = 9 : CadData(1, 1) = 1820 : CadData(1, 2) = 0 : CadData(1, 8) = 1
        SetugoKeisanAll()
        Assert.Equal(4.05, CDbl(KenkokuSetugo1(1, 11)), 2)
        Assert.Equal(0.5, CDbl(KenkokuSetugo2(1, 8)))
        ' 5.6 を超えると表外、耐力はＮ×5.3
        KenkokuSetugo1(1, 2) = 10
        SetugoKeisanAll()
        Assert.Equal(KanaITIRAN(0, 10), KenkokuSetugo1(1, 13))
        Assert.Equal(8.05 * 5.3, CDbl(KenkokuSetugo1(1, 12)), 1)
        ' ななめ軸組は NanameDesumiARI の出隅
        JikuHyoji = 3
        SetugoKeisanAll()
        Assert.Equal(0.8, CDbl(KenkokuSetugo1(1, 8)))
    End Sub

    ' Ｘ1通り (X = 0) に １・２階とも 倍率2.5 (Y 0→1820)、出隅柱の指定は１階の (0, 1820) だけ
    <Fact>
    Public Sub YFramingView_TakesCornerMarksAtTheColumnsOwnPoint()
        Frame()
        ' Two type-2 floor lines on X = 0; Line() puts each on floor 1, and the second one is
        ' moved to floor 2.
        Line(2, 0, 0, 0, 1820) : Line(2, 0, 0, 0, 1820) : CadData(LineCount, 8) = 2
        Line(4, 0, 0, 0, 1820) : CadData(LineCount, 9) = 2.5
        Line(4, 0, 0, 0, 1820) : CadData(LineCount, 9) = 2.5 : CadData(LineCount, 8) = 2
        ' The corner mark is placed only at floor 1's (0, 1820), so only the column at Y = 1820
        ' takes the corner values.
        Line(9, 0, 1820, 0, 0)
        Main.ToolStrip１階.PerformClick()
        Dialogs.Answer(DialogResult.OK, DialogResult.OK)
        Main.ToolStripＹ方向軸組.PerformClick()
        Assert.Equal(2, JikuHyoji)
        ' Y=0: 2.5×0.5－1.0＋2.5×0.5－0.6 = 0.9、Y=1820 (出隅): 2.5×0.8－0.6＋0.65 = 2.05
        Assert.Equal({0.0, 1820.0}, {CDbl(KenkokuSetugo1(1, 1)), CDbl(KenkokuSetugo1(2, 1))})
        Assert.Equal(0.9, CDbl(KenkokuSetugo1(1, 11)), 2)
        Assert.Equal(2.05, CDbl(KenkokuSetugo1(2, 11)), 2)
    End Sub

    ' １階 床区画1 (X方向) 0～1820 × 0～1820、火打梁 鋼製 (種類0) 2本
    <Fact>
    Public Sub FloorZoneEditor_ShowsTheBraceFloorRatioOfTheZone()
        Frame()
        ' Drops Frame's lines so that only the zone and its braces are present.
        LineCount = 0
        ' Five points trace the closed 1820 × 1820 square, and each pair of neighbouring points
        ' gives one edge.
        Dim pts = {0, 0, 1820, 0, 1820, 1820, 0, 1820, 0, 0}
        For k = 0 To 3
            Line(14, pts(k * 2), pts(k * 2 + 1), pts(k * 2 + 2), pts(k * 2 + 3))
            ' Each edge is a type-14 zone line, marked "A" in column 5 and with 1 in columns 6 and
            ' 9.
            CadData(LineCount, 5) = "A" : CadData(LineCount, 6) = 1 : CadData(LineCount, 9) = 1
        Next
        ' Two type-12 lines across the zone's corners; these are the two braces that the editor
        ' counts.
        Line(12, 100, 500, 500, 100)
        Line(12, 1320, 100, 1720, 500)
        WorkSentakuSyile = 8 : WWorkLine = 1 : WorkStyle = 0 : YukaBairituChk = False
        Dialogs.CallRoutine(Main, "属性編集")
        Dim z = CyveVan.My.MyProject.Forms.zokuseihensyu
        ' Answer is called with no arguments before the zone is read.
        Dialogs.Answer()
        z.Button呼出2.PerformClick()
        ' 3.31㎡ / 2本 = 1.66㎡ ≦ 2.5 ⇒ 仕様21、床倍率0.8
        Assert.Equal({"3.31", "2", "1.66", "21", "0.80"}, {z.Label区画面積.Text, z.Label本数.Text, z.Label負担面積.Text, z.Label仕様番号.Text, z.Label床倍率.Text})
        ' 長方形の区画なので区画線を変更できる
        Assert.Equal(4, HekisenNO)
        Assert.True(z.Button床区画線変更.Enabled)
        z.Close()
    End Sub

    ' 耐力壁仕様一覧：倍率1.0 の筋かい 4 は ②。表に無い組合せ (3) に変えて開き直すと丸数字は付かない
    <Fact>
    Public Sub WallTypeList_DropsTheCircledLabelOfATypeNotInTheTable()
        LineCount = 0
        ' A single wall with ratio 1.0 and brace kind 4, which the list labels ②.
        Wall(0, 1820, 1, 1, 4)
        Dialogs.CallRoutine(Main, "耐力壁仕様一覧ToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        Assert.Equal("②", CStr(KabeSiyoDBichi(1, 3)))
        CyveVan.My.MyProject.Forms.SetugoKekka.Close()
        ' Changing the brace kind to 3 gives a combination that is not in the table.
        CadData(1, 10) = 3
        Dialogs.CallRoutine(Main, "耐力壁仕様一覧ToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        Assert.Equal("", CStr(KabeSiyoDBichi(1, 3)))
        CyveVan.My.MyProject.Forms.SetugoKekka.Close()
    End Sub

    ' X=1820 に通し柱。２階の壁 (1820,0)→(2730,30) は終点が通りから 30 ずれている（作図誤差 20）
    <Fact>
    Public Sub XFramingView_WallOffTheAxisAndTheThroughColumnsSideTable()
        Frame()
        ' A type-8 point at (1820, 0) is the through column.
        Line(8, 1820, 0, 1820, 0)
        ' The wall's end is moved 30 off the axis.
        Wall(1820, 2730, 2, 1) : CadData(LineCount, 4) = 30
        Main.ToolStrip１階.PerformClick()
        Dialogs.Answer(DialogResult.OK, DialogResult.OK)
        Main.ToolStripＸ方向軸組.PerformClick()
        ' ずれた壁は１階の帯と同じく始点だけ：２階の帯 (3300～6000) の X=2730 に壁の枠（青）はない
        Dim s = DirectCast(Main.sub_bord.Image, Bitmap)
        ' Maps model coordinates to pixels of sub_bord. The origin sits at half the width and
        ' four-fifths of the height, shifted by GentenX and GentenY, and y grows upward, so a
        ' larger model y gives a smaller pixel row.
        Dim P = Function(x As Double, y As Double) New Point(CInt(s.Width / 2 + s.Width * GentenX + x * scaleFactor), CInt(s.Height * 4 / 5 + s.Height * GentenY - y * scaleFactor))
        ' Collects the ARGB value of every pixel from a up to z, excluding z itself. Because
        ' Enumerable.Range throws on a negative count, a must be the top-left corner, as in the
        ' calls below.
        Dim Iro = Function(a As Point, z As Point) From x In Enumerable.Range(a.X, z.X - a.X) From y In Enumerable.Range(a.Y, z.Y - a.Y) Select s.GetPixel(x, y).ToArgb()
        ' The blue wall frame must appear around X 1820 within floor 2's band.
        Assert.Contains(Color.FromArgb(&H33, 0, &HCC).ToArgb(), Iro(P(1700, 5900), P(1900, 3400)))
        ' The same blue must not appear around X 2730, where the offset wall ends.
        Assert.DoesNotContain(Color.FromArgb(&H33, 0, &HCC).ToArgb(), Iro(P(2600, 5900), P(2860, 3400)))
        ' 側表：通し柱 X2 の欄は２階の表の最後の行（告示 表三）までピンク、凡例も板の内（y 438～）
        Dim b = DirectCast(Main.ShigutiSubBord.Image, Bitmap)
        ' Pixel (142, 190) is expected to be in the pink of the through column's X2 cell.
        Assert.Equal(Color.FromArgb(255, 208, 255).ToArgb(), b.GetPixel(142, 190).ToArgb())
        ' The legend must have dark pixels between y 440 and 451, which shows it is drawn inside
        ' the board.
        Assert.Contains((From x In Enumerable.Range(17, 80) From y In Enumerable.Range(440, 12) Select b.GetPixel(x, y).GetBrightness()), Function(v) v < 0.5)
        ' ２階の壁がなければ表は１つ、その最下線（y 201）も板の内
        CadData(2, 8) = 1 : CadData(5, 0) = 0 : CadData(LineCount, 0) = 0
        Main.ToolStripＸ方向軸組.PerformClick()
        b = DirectCast(Main.ShigutiSubBord.Image, Bitmap)
        ' With a single table, its bottom rule at y 201 must be dark.
        Assert.True(b.GetPixel(50, 201).GetBrightness() < 0.5)
    End Sub

    ' 立面図 (DXF図面) X方向：色 (62) のない線の後の赤い線 (色1) も描かれる
    <Fact>
    Public Sub DxfElevation_DrawsTheLinesAfterOneWithoutAColour()
        Main.ToolStrip１階.PerformClick()
        Main.ToolStrip概要.PerformClick()
        Main.Radio精算面積.Checked = True
        DxfDataXcount = 2
        ' The first element of each array is the row number, and the other six fill columns 0 to 5
        ' of DxfDataX.
        For Each r In {({1, 1, 0, 500, 2000, 500, 0}), ({2, 1, 0, 1000, 2000, 1000, 4})}
            For c = 0 To 5 : DxfDataX(r(0), c) = r(c + 1) : Next
        Next
        Main.ButtonＤＸＦ図面.PerformClick()
        Dim b = DirectCast(Main.ritumen_bord.Image, Bitmap)
        ' Searches the whole bitmap for pure red, which shows that the second line was drawn.
        Assert.Contains(Color.Red.ToArgb(), From x In Enumerable.Range(0, b.Width) From y In Enumerable.Range(0, b.Height) Select b.GetPixel(x, y).ToArgb())
    End Sub

    ' １階に多角床 2730×1820 を４クリックで描き、属性編集で「面積考慮有・重心考慮無」にすると、塗りはその床の薄い青紫
    <Fact>
    Public Sub PolygonFloor_IsFilledInTheColourOfTheKindSetInTheAttributeEditor()
        ' Answers Yes to the new-file prompt.
        Dialogs.Answer(DialogResult.Yes)
        Main.新規作成ToolStripMenuItem.PerformClick()
        Main.ToolStrip１階.PerformClick()
        Main.RadioButtonグリッド.Checked = True
        Main.RadioButton床入力.Checked = True
        Main.RadioButton多角入力.Checked = True
        ' The right-click on the fourth corner ends the polygon, giving 2730 × 1820.
        Klik(Main, 0, 0) : Klik(Main, 2730, 0) : Klik(Main, 2730, 1820) : Klik(Main, 0, 1820, MouseButtons.Right)
        Main.RadioButton選択.Checked = True
        ' A click inside the floor selects it, and this opens the attribute editor.
        Klik(Main, 1365, 910)
        Dim z = CyveVan.My.MyProject.Forms.zokuseihensyu
        ' Runs the editor's timer tick directly so it loads the selected floor before its radio is
        ' set.
        Dialogs.CallRoutine(z, "Timer1_Tick", z, EventArgs.Empty)
        z.Radio面積考慮有重心考慮無.Checked = True
        z.Button設定.PerformClick()
        z.Close()
        Main.RadioButton床入力.Checked = True
        Dim b = DirectCast(Main.main_bord.Image, Bitmap)
        ' Samples main_bord at model point (400, 400) inside the floor. Here the origin is the
        ' centre of the board.
        Assert.Equal(Color.FromArgb(215, 215, 255).ToArgb(), b.GetPixel(CInt(b.Width / 2 + b.Width * GentenX + 400 * scaleFactor), CInt(b.Height / 2 + b.Height * GentenY - 400 * scaleFactor)).ToArgb())
    End Sub

    ''' <summary>
    ''' Appends one line of the given type on floor 1 with both endpoints, clearing columns 0 to 15
    ''' first.
    ''' </summary>
    Private Sub Line(ByVal syurui As Integer, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double)
        LineCount += 1
        For j = 0 To 15
            CadData(LineCount, j) = 0
        Next
        CadData(LineCount, 0) = syurui : CadData(LineCount, 1) = x1 : CadData(LineCount, 2) = y1 : CadData(LineCount, 3) = x2 : CadData(LineCount, 4) = y2 : CadData(LineCount, 8) = 1
    End Sub

End Class
