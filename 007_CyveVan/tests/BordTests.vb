Imports CyveVan
Imports CyveVan.Module1

''' <summary>Input on the drawing board: clicks sent to main_bord's handlers, checked in CadData.</summary>
Public Class BordTests

    ''' <summary>
    ''' The main window every test drives. xUnit builds a new instance of the class for each Fact,
    ''' so this is reassigned before every test rather than shared between them.
    ''' </summary>
    Private Main As maincad

    ''' <summary>
    ''' This runs once per test, before its body. The test bodies rely on the state Cad.Shown and
    ''' Floor1 leave behind.
    ''' </summary>
    Public Sub New()
        Main = Cad.Shown()
        Floor1(Main)
    End Sub

    ''' <summary>A button press and release at drawing point x, y, converted as the board converts it.</summary>
    Private Sub Klik(ByVal x As Double, ByVal y As Double, Optional ByVal b As MouseButtons = MouseButtons.Left)
        ' A click is a press and a release at the same point. Tests that need a drag, such as area
        ' delete or move, call Down and Up directly with different points.
        Down(x, y, b)
        Up(x, y, b)
    End Sub

    Private Sub Down(ByVal x As Double, ByVal y As Double, Optional ByVal b As MouseButtons = MouseButtons.Left)
        ' The handler is passed by name as a string, so renaming main_bord_MouseDown on the form
        ' is not caught by the compiler. BordArgs turns drawing coordinates into the event's pixel
        ' position.
        Dialogs.CallRoutine(Main, "main_bord_MouseDown", Main.main_bord, BordArgs(Main, x, y, b))
    End Sub

    Private Sub Up(ByVal x As Double, ByVal y As Double, Optional ByVal b As MouseButtons = MouseButtons.Left)
        ' This uses the same string lookup as Down, here for main_bord_MouseUp.
        Dialogs.CallRoutine(Main, "main_bord_MouseUp", Main.main_bord, BordArgs(Main, x, y, b))
    End Sub

    ''' <summary>The rows of kind k on floor Kaisu.</summary>
    Private Function Rows(ByVal k As Integer) As List(Of Integer)
        ' The scan runs over rows 1 to LineCount inclusive, so row 0 is never returned. Kaisu is
        ' read at call time, so a test that switches floors changes what this returns. Column 0
        ' holds the kind the tests expect from each mode: 4 for walls, 2 for square floors, 5 for
        ' triangles, 500 for polygons, 6 for columns, and so on.
        Return Enumerable.Range(1, LineCount).Where(Function(i) CadData(i, 0) = k And CadData(i, 8) = Kaisu).ToList()
    End Function

    <Fact>
    Public Sub Walls_TwoClicksPlaceABearingWallOfTheChosenRatio_SemiBearingToo_RightClickCancels()
        Main.RadioButton壁入力.Checked = True
        Main.RadioButton壁20.Checked = True
        ' Two clicks make one wall row. Columns 1 to 4 hold its ends, column 9 the ratio 2.0 from
        ' RadioButton壁20, and column 12 is 1.
        Klik(0, 0)
        Klik(1820, 0)
        Dim r = Rows(4).Single()
        Assert.Equal({0.0, 0.0, 1820.0, 0.0}, {CadData(r, 1), CadData(r, 2), CadData(r, 3), CadData(r, 4)})
        Assert.Equal(2.0, CDbl(CadData(r, 9)))
        Assert.Equal(1, CInt(CadData(r, 12)))
        Klik(0, 910)
        ' A right click after only the first point drops the pending start. The later single click
        ' at (1820, 910) therefore adds no wall, and Rows(4) stays at one.
        Klik(0, 910, MouseButtons.Right)
        Assert.False(drawFlag)
        Klik(1820, 910)
        Assert.Single(Rows(4))
        Klik(1820, 910, MouseButtons.Right)

        Main.RadioButton平行複写.Checked = True
        Dim o = CyveVan.My.MyProject.Forms.OffsetBord
        o.Text平行距離.Text = "910"
        ' The first click picks the wall and the second, at y 300, picks the side. The copy is
        ' placed 910 away, so the two walls sit at y 0 and 910.
        Klik(910, 0)
        Klik(910, 300)
        Assert.Equal({0.0, 910.0}, Rows(4).Select(Function(i) CDbl(CadData(i, 2))).OrderBy(Function(v) v))
        Klik(0, 0, MouseButtons.Right)
        Assert.False(o.Visible)

        Main.RadioButton準耐力壁.Checked = True
        Main.RadioButton準壁2.Checked = True
        ' A semi-bearing wall is stored as kind 41, not 4. Both column 10 and column 12 read 2
        ' here.
        Klik(0, 1820)
        Klik(0, 3640)
        r = Rows(41).Single()
        Assert.Equal(2, CInt(CadData(r, 10)))
        Assert.Equal(2, CInt(CadData(r, 12)))
    End Sub

    <Fact>
    Public Sub NumericInput_SpecLoadTicked_AClickedWallGivesItsRatioOrSpecialWallToTheDialog_NoWallPlaced()
        Main.RadioButton壁入力.Checked = True
        Main.RadioButton壁25.Checked = True
        Klik(0, 0)
        Klik(1820, 0)
        Main.RadioButton特殊壁.Checked = True
        Main.Text特壁倍率.Text = "2.25"
        Klik(0, 1820)
        Klik(1820, 1820)
        Main.RadioButton数値入力.Checked = True
        Dim z = CyveVan.My.MyProject.Forms.zokuseihensyu
        z.RadioButton特殊A.Checked = True
        z.TextＸ方向長.Text = "1820"
        z.Radio基準ＬＭ.Checked = True
        ' With numeric input on, 設定 fixes the dialog's settings, and the next click places a
        ' special A wall at x 3640.
        z.Button設定.PerformClick()
        Klik(3640, 0)
        Dim walls = LineCount
        z.Check仕様読込.Checked = True
        ' While Check仕様読込 is ticked, a click on an existing wall loads its spec into the dialog,
        ' unticks the box and places nothing. LineCount is compared with walls to prove that.
        Klik(910, 0)
        Assert.True(z.RadioButton壁25.Checked)
        Assert.False(z.Check仕様読込.Checked)
        Assert.Equal(walls, LineCount)
        z.Check仕様読込.Checked = True
        Klik(4550, 0)
        Assert.True(z.RadioButton特殊A.Checked)
        ' a 特殊壁 gives its ratio as stored, to two decimals
        z.Check仕様読込.Checked = True
        Klik(910, 1820)
        Assert.True(z.RadioButton特殊壁.Checked)
        Assert.Equal("2.25", z.TextBox1.Text)
        Assert.Equal(walls, LineCount)
        z.Close()
    End Sub

    <Fact>
    Public Sub Floors_SquareTriangleAndPolygon_CarryTheRoomPickedFromTheList()
        Main.RadioButton床入力.Checked = True
        Main.List室名一覧.SelectedIndex = Main.List室名一覧.Items.IndexOf("玄関")
        ' Setting SelectedIndex alone does not run the handler, so the click handler is called by
        ' name to make 玄関 the current room.
        Dialogs.CallRoutine(Main, "List室名一覧_Click", Main.List室名一覧, EventArgs.Empty)
        Main.RadioButton四角床.Checked = True
        Klik(0, 0)
        ' A square floor from two corners yields four rows of kind 2, each carrying the room name
        ' in column 5.
        Klik(1820, 1820)
        Assert.Equal(4, Rows(2).Count)
        Assert.All(Rows(2), Sub(i) Assert.Equal("玄関", CStr(CadData(i, 5))))

        Main.RadioButton三角床.Checked = True
        Klik(5460, 0)
        Klik(7280, 0)
        Klik(5460, 1820)
        Assert.Equal(3, Rows(5).Count)
        ' All three triangle rows share one column 9 value, which ties them together as one floor.
        Assert.Single(Rows(5).Select(Function(i) CadData(i, 9)).Distinct())

        Main.RadioButton多角入力.Checked = True
        Klik(0, 5460)
        Klik(2730, 5460)
        Klik(2730, 7280)
        ' The right click both adds the fourth corner and closes the polygon. Column 11 on each
        ' row is 2.73 × 1.82 = 4.9686 ㎡.
        Klik(0, 7280, MouseButtons.Right)
        Dim poly = Rows(500)
        Assert.Equal(4, poly.Count)
        Assert.All(poly, Sub(i) Assert.Equal(4.9686, CDbl(CadData(i, 11)), 3))
        Assert.Equal("玄関", CStr(CadData(poly(0), 5)))

        Main.RadioButton耐力壁線.Checked = True
        Main.RadioButtonＸ方向.Checked = True
        Klik(0, 0)
        Klik(3640, 0)
        ' The right click closes a triangle of 3.64 × 1.82 / 2 = 3.3124 ㎡. This matches the 3.31
        ' checked in column 10 of the first of its three kind-14 rows.
        Klik(3640, 1820, MouseButtons.Right)
        Dim zone = Rows(14)
        Assert.Equal(3, zone.Count)
        Assert.All(zone, Sub(i) Assert.Equal("X1", CStr(CadData(i, 5))))
        Assert.Equal(3.31, CDbl(CadData(zone(0), 10)), 2)
    End Sub

    <Fact>
    Public Sub QuarterFloor_DrawnAreasStandInForTheSideParts_DeletedWithTheToolTheAutomaticOnesComeBack()
        Main.RadioButton床入力.Checked = True
        Main.RadioButton四角床.Checked = True
        Klik(0, 0)
        Klik(7280, 5460)
        Main.RadioButton壁入力.Checked = True
        ' One wall of ratio 2.0 runs along y 0 and one of ratio 1.0 along y 5460. Each is 7.28 m
        ' long, which gives the 1456 cm and 728 cm used below.
        Main.RadioButton壁20.Checked = True
        Klik(0, 0)
        Klik(7280, 0)
        Main.RadioButton壁10.Checked = True
        Klik(0, 5460)
        Klik(7280, 5460)
        Main.RadioButton床面積入力.Checked = True
        ' entering the mode shows the automatic ratios: lower side part 7.28 m x 1.365 m = 9.93 m2 x 11 cm/m2 = 109.23 cm: 1456 cm of walls below, 728 above
        Assert.Equal({"13.32", "6.66"}, {Main.Label壁量Ｘ.Text, Main.Label壁量Ｙ.Text})
        ' drawn: below a rectangle 7.28 m x 2.73 m = 19.87 m2 (218.57 cm), above a triangle 7.28 m x 1.82 m / 2 = 6.62 m2 (72.82 cm)
        Klik(0, 0)
        Klik(7280, 0)
        Klik(7280, 2730)
        ' Four points closed by a right click make the lower drawn part.
        Klik(0, 2730, MouseButtons.Right)
        Klik(0, 5460)
        Klik(7280, 5460)
        ' This triangle has corners (0, 5460), (7280, 5460) and (0, 3640), so it is 7.28 m by 1.82
        ' m as noted above.
        Klik(0, 3640, MouseButtons.Right)
        Main.RadioButton床入力.Checked = True
        ' The labels are checked only after leaving and re-entering the floor-area mode. Every
        ' check of them in this test follows entering that mode.
        Main.RadioButton床面積入力.Checked = True
        Assert.Equal({19.87, 6.62}, {CDbl(TakakuMenseki(1, 2)), CDbl(TakakuMenseki(1, 3))})
        Assert.Equal({"6.66", "9.99"}, {Main.Label壁量Ｘ.Text, Main.Label壁量Ｙ.Text})
        ' both deleted with the 1/4床削除 tool: the automatic ratios again
        Main.RadioButton単線削除.Checked = True
        Klik(3640, 2730)
        ' The first delete click removes one drawn part and leaves JusokuChk set. The second
        ' removes the last part, bringing the count to 0 and clearing the flag.
        Assert.True(JusokuChk)
        Klik(3640, 5460)
        Assert.Equal(0, JusokuCount)
        Assert.False(JusokuChk)
        Main.RadioButton床入力.Checked = True
        Main.RadioButton床面積入力.Checked = True
        Assert.Equal({"13.32", "6.66"}, {Main.Label壁量Ｘ.Text, Main.Label壁量Ｙ.Text})
    End Sub

    <Fact>
    Public Sub NumericInput_TheEnteredFloorFollowsThePointer_EachClickPlacesOne()
        Main.RadioButton床入力.Checked = True
        Main.RadioButton数値入力.Checked = True
        Dim z = CyveVan.My.MyProject.Forms.zokuseihensyu
        z.TextＸ方向長.Text = "3640"
        z.TextＹ方向長.Text = "2730"
        z.Radio基準ＬＤ.Checked = True
        Klik(0, 0)
        ' Before 設定 is pressed, a click places no floor.
        Assert.Empty(Rows(2))
        z.Button設定.PerformClick()
        Assert.Equal(4, SutiNyurokuDataCount)
        ' ptSakuzu(1) holds the far corner of the entered size in scaled units, with y negated.
        Assert.Equal(New Point(Int(3640 * scaleFactor), -Int(2730 * scaleFactor)), ptSakuzu(1))
        Klik(910, 910)
        Klik(5460, 910)
        Assert.Equal(8, Rows(2).Count)
        ' Each click puts the 3640 × 2730 floor's corner at the pointer. This gives a minimum x
        ' and y of 910, a maximum x of 5460 + 3640 = 9100 and a maximum y of 910 + 2730 = 3640.
        Assert.Equal({910.0, 910.0, 9100.0, 3640.0}, {Rows(2).Min(Function(i) CDbl(CadData(i, 1))), Rows(2).Min(Function(i) CDbl(CadData(i, 2))), _
                                                    Rows(2).Max(Function(i) CDbl(CadData(i, 3))), Rows(2).Max(Function(i) CDbl(CadData(i, 4)))})
        z.Close()
    End Sub

    <Fact>
    Public Sub NumericInput_AWallTakesItsBraceTypeAndSpecialWallAsAClickedOne()
        Main.RadioButton壁入力.Checked = True
        Main.RadioButton数値入力.Checked = True
        Dim z = CyveVan.My.MyProject.Forms.zokuseihensyu
        z.RadioButton特殊B.Checked = True
        z.Button設定.PerformClick()
        Klik(0, 0)
        z.RadioButton壁25.Checked = True
        ' The first wall is placed with special B and the second with ratio 2.5. The assertion
        ' reads each row's columns 10 and 15 in row order.
        z.Button設定.PerformClick()
        Klik(0, 910)
        ' column 10: 30 for a special wall, 4 for ratio 2.5; column 15: special wall B's number
        Assert.Equal({30, 2, 4, 0}, Rows(4).SelectMany(Function(i) {CInt(CadData(i, 10)), CInt(CadData(i, 15))}))
        z.Close()
    End Sub

    ' special wall A (KabeYoso row 0): ratio 5.0, brace type 4, 7.0 for the N values (counted with 特殊壁 Ｎ値計算 on)
    Private Sub SpecialWallA()
        KabeYoso(0, 6) = 5.0 : KabeYoso(0, 7) = 4 : KabeYoso(0, 8) = 7.0
        TokusyuKabeNkeisanChk = True
    End Sub

    <Fact>
    Public Sub NumericInput_SpecialWallTakesTheTypedRatioAndBrace_SpecialATheRatiosOfItsRow()
        SpecialWallA()
        ' a floor for the results
        Main.RadioButton床入力.Checked = True
        Main.RadioButton四角床.Checked = True
        Klik(0, 0)
        Klik(1820, 910)
        Main.RadioButton壁入力.Checked = True
        Main.RadioButton数値入力.Checked = True
        Dim z = CyveVan.My.MyProject.Forms.zokuseihensyu
        z.RadioButtonＸ方向.Checked = True
        z.Radio基準ＬＭ.Checked = True
        z.TextＸ方向長.Text = "1820"
        z.RadioButton特殊A.Checked = True
        ' This places special A of length 1820 at (0, 910). The next 設定 switches to a special wall
        ' typed as 3.3 with the 90 brace, which is placed at (0, 0).
        z.Button設定.PerformClick()
        Klik(0, 910)
        z.RadioButton特殊壁.Checked = True
        z.TextBox1.Text = "3.3"
        z.Radio筋かい90.Checked = True
        z.Button設定.PerformClick()
        Klik(0, 0)
        z.Close()
        ' columns 9, 11, 13: A's 5.0, brace 4 and 7.0; the typed 3.3 with the dialog's 90 numbered as the board's 特壁筋90 (7), no ratio over 5
        Assert.Equal({5.0, 4, 7.0, 3.3, 7, 0}, Rows(4).SelectMany(Function(i) {CDbl(CadData(i, 9)), CDbl(CadData(i, 11)), CDbl(CadData(i, 13))}))
        ' as saved and shown again: the trial edition shows no results of changed input
        HozonCHK = False
        ' HozonCHK is cleared and the board redrawn before the results are opened. Dialogs.Answer
        ' replies to the prompt that this raises.
        Dialogs.CallRoutine(Main, "GamenSaihyoji")
        Dialogs.Answer()
        Main.ToolStrip計算結果.PerformClick()
        Dim k = CyveVan.My.MyProject.Forms.keisan_kekka
        ' 1820 mm x 5.0 = 910.00 cm, x 3.3 = 600.60 cm
        Assert.Equal({"5.00", "910.00", "3.30", "600.60"}, k.ListView1.Items.Cast(Of ListViewItem)().SelectMany(Function(r) {r.SubItems(2).Text, r.SubItems(4).Text}))
        k.Close()
    End Sub

    <Fact>
    Public Sub SpecialWall_ClickedAfterASpecialAOverFive_HasNoRatioOverFive()
        SpecialWallA()
        Main.RadioButton壁入力.Checked = True
        Main.RadioButton特殊A.Checked = True
        Klik(0, 0)
        Klik(1820, 0)
        Main.RadioButton特殊壁.Checked = True
        Main.Text特壁倍率.Text = "3.3"
        Klik(0, 910)
        Klik(1820, 910)
        ' Column 13 carries A's 7.0, while the special wall clicked after it keeps 0 there.
        Assert.Equal({7.0, 0.0}, Rows(4).Select(Function(i) CDbl(CadData(i, 13))))
        HozonCHK = False
        Dialogs.CallRoutine(Main, "GamenSaihyoji")
        Dialogs.Answer()
        Main.ToolStrip計算結果.PerformClick()
        Assert.True(CyveVan.My.MyProject.Forms.keisan_kekka.Visible)
        ' with the ratios over 5: A 1820 x 7 = 1274 cm, the special wall its own 600.6 (not 1274)
        Assert.Equal(1874.6, CDbl(SumKabeRyo50upX(1)), 2)
        CyveVan.My.MyProject.Forms.keisan_kekka.Close()
    End Sub

    <Fact>
    Public Sub Columns_SinglePlacesAnywhere_ThroughOnlyOnAColumn()
        Main.RadioButton柱入力.Checked = True
        Main.RadioButton単柱.Checked = True
        Klik(910, 910)
        ' A second click at the same point adds no second column.
        Klik(910, 910)
        Assert.Single(Rows(6))
        Main.Text属性移動Ｘ.Text = "455"
        ' With 属性移動Ｘ at 455, a click on the column at 910 places another at 910 + 455 = 1365.
        ' Rows(6)(1) is that new row.
        Klik(910, 910)
        Assert.Equal(1365.0, CDbl(CadData(Rows(6)(1), 1)))
        Main.RadioButton通し柱.Checked = True
        Klik(2730, 910)
        ' A through column needs an existing column. The click at an empty point adds nothing, and
        ' the one on the column at x 910 adds a kind 8 row there.
        Assert.Empty(Rows(8))
        Klik(910, 910)
        Assert.Equal(910.0, CDbl(CadData(Rows(8).Single(), 1)))
    End Sub

    <Fact>
    Public Sub HiuchiAndDamper_TakeTheCornerAndDirectionChosenInTheirWindow()
        Main.RadioButton床剛性.Checked = True
        Main.RadioButton火打.Checked = True
        HiutiNO = 1
        OsetHiuti(0) = 0
        OsetHiuti(1) = 0
        Klik(0, 0)
        Dim r = Rows(12).Single()
        ' Both ends satisfy x − y = 900, so the brace lies at 45° across the corner at the origin,
        ' 153 and 747 from it on each axis.
        Assert.Equal({747.0, -153.0, 153.0, -747.0}, {CDbl(CadData(r, 1)), CDbl(CadData(r, 2)), CDbl(CadData(r, 3)), CDbl(CadData(r, 4))})
        CyveVan.My.MyProject.Forms.OffsetBord.Close()

        Main.RadioButton柱入力.Checked = True
        Main.RadioButton単柱.Checked = True
        Klik(910, 910)
        Main.RadioButton制震金具.Checked = True
        DanperNo = 5
        Klik(2730, 910)
        ' A damper also needs a column. Only the click on the column gives a kind 200 row, and its
        ' column 10 takes DanperNo.
        Assert.Empty(Rows(200))
        Klik(910, 910)
        Assert.Equal(5, CInt(CadData(Rows(200).Single(), 10)))
        CyveVan.My.MyProject.Forms.OffsetBord.Close()
    End Sub

    <Fact>
    Public Sub AreaAndWallLengthLines_GoToTheirOwnTables()
        Main.RadioButton面積ライン.Checked = True
        Main.RadioButton床面積ライン.Checked = True
        Klik(0, 0)
        Klik(1820, 0)
        Klik(1820, 1820)
        Klik(0, 1820, MouseButtons.Right)
        Assert.Equal(4, MensekiCount)
        ' Row 3 holds the fourth point (0, 1820), which was closed by the right click.
        Assert.Equal({0.0, 1820.0}, {CDbl(MensekiData(3, 1)), CDbl(MensekiData(3, 2))})
        Assert.Equal(1, CInt(MensekiData(3, 7)))

        Main.RadioButton壁長ライン.Checked = True
        Main.RadioButton外壁ライン.Checked = True
        Klik(0, 0)
        Klik(0, 2730)
        Assert.Equal(1, KabetyoCount)
        ' Column 5 holds the line's length, 2730, and column 7 holds 2 for the outer wall line.
        Assert.Equal({2730.0, 2.0}, {CDbl(KabetyoData(0, 5)), CDbl(KabetyoData(0, 7))})
    End Sub

    <Fact>
    Public Sub Drags_WallSpecPanelFollowsThePointerUntilRelease()
        Dim p = Main.Panel壁仕様設定
        Dim at = p.Location
        Dialogs.CallRoutine(Main, "Panel壁仕様_MouseDown", p, New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
        Dialogs.CallRoutine(Main, "Panel壁仕様_MouseMove", p, New MouseEventArgs(MouseButtons.Left, 0, 30, 25, 0))
        ' The press at (10, 10) and the move to (30, 25) shift the panel by (20, 15). After
        ' release, a move with no button leaves it there.
        Assert.Equal(New Point(at.X + 20, at.Y + 15), p.Location)
        Dialogs.CallRoutine(Main, "Panel壁仕様_MouseUp", p, New MouseEventArgs(MouseButtons.Left, 1, 30, 25, 0))
        Dialogs.CallRoutine(Main, "Panel壁仕様_MouseMove", p, New MouseEventArgs(MouseButtons.None, 0, 50, 50, 0))
        Assert.Equal(New Point(at.X + 20, at.Y + 15), p.Location)
    End Sub

    <Fact>
    Public Sub Delete_AClickedWallGoes_RightClickBringsItBack()
        Main.RadioButton壁入力.Checked = True
        Main.RadioButton壁10.Checked = True
        Klik(0, 0)
        Klik(3640, 0)
        Klik(0, 1820)
        Klik(3640, 1820)
        Main.RadioButton単線削除.Checked = True
        Klik(1820, 0)
        ' The click at (1820, 0) deletes the wall along y 0, leaving the one at y 1820. The right
        ' click brings the deleted wall back.
        Assert.Equal(1820.0, CDbl(CadData(Rows(4).Single(), 2)))
        Klik(1820, 0, MouseButtons.Right)
        Assert.Equal(2, Rows(4).Count)
        Main.RadioButtonエリア削除.Checked = True
        Down(-455, 1365)
        Up(4095, 2275)
        ' The drag box spans y 1365 to 2275, so it covers only the wall at 1820.
        Assert.Equal(0.0, CDbl(CadData(Rows(4).Single(), 2)))
    End Sub

    <Fact>
    Public Sub MoveAndCopy_AreaThenBaseThenTarget()
        Main.RadioButton壁入力.Checked = True
        Main.RadioButton壁10.Checked = True
        Klik(0, 0)
        Klik(1820, 0)
        Main.RadioButton移動.Checked = True
        Down(-455, -455)
        Up(2275, 455)
        ' The drag selects the wall and sets IdoHukusyaChk. The next two clicks give base (0, 0)
        ' and target (0, 910), which moves it by 910.
        Assert.True(IdoHukusyaChk)
        Klik(0, 0)
        Klik(0, 910)
        Assert.Equal(910.0, CDbl(CadData(Rows(4).Single(), 2)))
        Main.RadioButton複写.Checked = True
        Down(-455, 455)
        ' This box spans y 455 to 1365 and so catches the moved wall at 910. The copy lands 910
        ' higher, at 1820, and the flag is cleared afterwards.
        Up(2275, 1365)
        Klik(0, 0)
        Klik(0, 910)
        Assert.Equal({910.0, 1820.0}, Rows(4).Select(Function(i) CDbl(CadData(i, 2))).OrderBy(Function(v) v))
        Assert.False(IdoHukusyaChk)
        Main.RadioButton三角編集.Checked = True
        Down(-455, 455)
        Up(455, 1365)
        Assert.Equal(1, SankakuDataCount)
    End Sub

    <Fact>
    Public Sub Select_OpensTheAttributeEditorOnTheClickedWall_AlsoAfterItEndedWithSpecLoadTicked()
        Main.RadioButton壁入力.Checked = True
        Main.RadioButton壁10.Checked = True
        Klik(0, 0)
        Klik(1820, 0)
        Main.RadioButton選択.Checked = True
        Klik(910, 0)
        Dim z = CyveVan.My.MyProject.Forms.zokuseihensyu
        Assert.True(z.Visible)
        ' Column 7 reads 5 on a wall picked in select mode.
        Assert.Equal(5, CInt(CadData(Rows(4).Single(), 7)))
        z.Check仕様読込.Checked = True
        z.Button終了.PerformClick()
        Klik(910, 0)
        z = CyveVan.My.MyProject.Forms.zokuseihensyu
        ' The timer handler is invoked by hand rather than waiting for the timer. After it runs,
        ' the reopened dialog shows the wall's ratio and has the box unticked.
        Dialogs.CallRoutine(z, "Timer1_Tick", z, EventArgs.Empty)
        Assert.True(z.Visible)
        Assert.True(z.RadioButton壁10.Checked)
        Assert.False(z.Check仕様読込.Checked)
        z.Button設定.PerformClick()
        Dim r = Rows(4).Single()
        ' Pressing 設定 with the loaded spec leaves the wall's ends and its 1.0 ratio unchanged.
        Assert.Equal({0.0, 0.0, 1820.0, 0.0, 1.0}, {CadData(r, 1), CadData(r, 2), CadData(r, 3), CadData(r, 4), CDbl(CadData(r, 9))})
        z.Close()
    End Sub

    <Fact>
    Public Sub Select_OpensTheAttributeEditorOnAFloorOfTwoClicks()
        Main.RadioButton床入力.Checked = True
        Main.RadioButton四角床.Checked = True
        Klik(0, 0)
        Klik(1820, 1820)
        Main.RadioButton選択.Checked = True
        Klik(910, 910)
        Dim z = CyveVan.My.MyProject.Forms.zokuseihensyu
        Assert.True(z.Visible)
        Assert.All(Rows(2), Sub(i) Assert.Equal(5, CInt(CadData(i, 7))))
        z.Close()
    End Sub

    <Fact>
    Public Sub GuideLines_DrawExtendJoin_RightClickGivesTheMenusBack()
        Main.RadioButton壁入力.Checked = True
        Main.RadioButton補助線.Checked = True
        Klik(0, 0)
        Klik(1820, 0)
        Klik(3640, 910)
        Klik(3640, 2730)
        Assert.Equal(2, Rows(1).Count)
        Dialogs.CallRoutine(Main, "補助線延長ToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        ' The extend mode disables the File menu until a right click ends it.
        Assert.False(Main.ファイルToolStripMenuItem.Enabled)
        Klik(910, 0)
        Klik(2730, 0)
        ' The first click picks the line along y 0 and the second sets its new end at x 2730.
        Assert.Equal(2730.0, CDbl(CadData(Rows(1)(0), 3)))
        Klik(0, 0, MouseButtons.Right)
        Assert.True(Main.ファイルToolStripMenuItem.Enabled)
        Dialogs.CallRoutine(Main, "補助線連結ToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        Klik(1820, 0)
        Klik(3640, 1820)
        ' After joining, the first line runs from x 0 to 3640 and the second line's start y is 0,
        ' so the two meet at (3640, 0).
        Assert.Equal({2730.0, 0.0, 3640.0, 0.0}, {CDbl(CadData(Rows(1)(0), 1)) + 2730, CDbl(CadData(Rows(1)(0), 2)), CDbl(CadData(Rows(1)(0), 3)), CDbl(CadData(Rows(1)(1), 2))})
        Klik(0, 0, MouseButtons.Right)
        Assert.True(Main.GroupBox1.Enabled)
    End Sub

    <Fact>
    Public Sub QuarterFloor_PolygonClosedByRightClickGoesToItsSideOfTheBuilding()
        Main.RadioButton床面積入力.Checked = True
        Main.RadioButtonＸ方向.Checked = True
        MaxWidthY1(1) = 0
        ' These two fields fix the building's extent for side 1, from 0 to 7280.
        MaxWidthY2(1) = 7280
        Klik(0, 5460)
        Klik(3640, 5460)
        Klik(1820, 910)
        Dialogs.CallRoutine(Main, "前に戻る")
        ' 前に戻る drops the third point, so the start returns to (3640, 5460).
        Assert.Equal(BordArgs(Main, 3640, 5460, MouseButtons.Left).Location, ptStart)
        Klik(3640, 7280)
        Klik(0, 7280, MouseButtons.Right)
        Assert.Equal(4, JusokuCount)
        Assert.All(Enumerable.Range(1, 4), Sub(i) Assert.Equal({2, 3, 1}, {CInt(JusokuData(i, 0)), CInt(JusokuData(i, 9)), CInt(JusokuData(i, 8))}))
        ' The fourth row closes the outline from (0, 7280) back to (0, 5460).
        Assert.Equal({0.0, 7280.0, 0.0, 5460.0}, {CDbl(JusokuData(4, 1)), CDbl(JusokuData(4, 2)), CDbl(JusokuData(4, 3)), CDbl(JusokuData(4, 4))})
        Assert.True(JusokuChk)
    End Sub

    <Fact>
    Public Sub RoomEraseLinesAndSlantedAxes_TakeTheGuideLineButtonsTwoClicks()
        Main.RadioButton部屋線消去.Checked = True
        Main.RadioButton補助線.Checked = True
        Klik(0, 0)
        Klik(1820, 0)
        Assert.Equal(1820.0, CDbl(CadData(Rows(11).Single(), 3)))
        ' In room-erase mode, two clicks make a kind 11 row and no guide line.
        Assert.Empty(Rows(1))

        Main.RadioButton通り芯入力.Checked = True
        Main.RadioButton補助線.Checked = True
        Klik(3640, 0)
        Klik(0, 1820)
        Assert.Equal(1, NanameSinCount)
        ' The stored ends are (0, 1820) and (3640, 0), the reverse of the click order here.
        Assert.Equal({3.0, 0.0, 1820.0, 3640.0, 0.0}, Enumerable.Range(0, 5).Select(Function(c) CDbl(NanameSinData(1, c))))
        ' a second one on the line of the first: a click on it deletes it, not passed over for the first
        Klik(7280, -1820)
        ' The points (7280, −1820) and (3640, 0) lie on the same line, y = 1820 − 0.5x. The point
        ' (5460, −910) also lies on it, but only within the second segment.
        Klik(3640, 0)
        Main.RadioButton単線削除.Checked = True
        Klik(5460, -910)
        Assert.Equal(1, NanameSinCount)
        ' Only the second axis is gone, and the first still has 1820 in column 2.
        Assert.Equal(1820.0, CDbl(NanameSinData(1, 2)))
    End Sub

    <Fact>
    Public Sub JointHardwareOnlyOnAColumn_DamperWindowEndsByRightClick()
        Main.RadioButton柱入力.Checked = True
        Main.RadioButton単柱.Checked = True
        Klik(910, 910)
        Main.RadioButton入接金物.Checked = True
        Klik(2730, 910)
        ' Joint hardware also needs a column under the click.
        Assert.Empty(Rows(400))
        Klik(910, 910)
        Assert.Equal(910.0, CDbl(CadData(Rows(400).Single(), 1)))

        Main.RadioButton制震金具.Checked = True
        Dim o = CyveVan.My.MyProject.Forms.OffsetBord
        Assert.True(o.Visible)
        Klik(0, 0, MouseButtons.Right)
        ' The right click hides OffsetBord and leaves WorkStyle at 6.
        Assert.False(o.Visible)
        Assert.Equal(6, WorkStyle)
    End Sub

    <Fact>
    Public Sub BorderLine_TwoCornersMarkTheDisplayRange()
        Main.RadioButton床入力.Checked = True
        Main.RadioButton境界線.Checked = True
        Klik(-1820, -910)
        Klik(9100, 7280)
        Assert.Equal(1000, CInt(KyokaiData(1, 0)))
        ' Row 2 holds the right edge of the range, at x 9100 from y −910 to 7280.
        Assert.Equal({9100.0, -910.0, 9100.0, 7280.0}, Enumerable.Range(1, 4).Select(Function(c) CDbl(KyokaiData(2, c))))
        Assert.True(Main.表示座標範囲線削除ToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub Floors_MoveAndCopyByClickingThem_NumericMoveByRightClickInSelect()
        Main.RadioButton床入力.Checked = True
        Main.RadioButton四角床.Checked = True
        Klik(0, 0)
        Klik(1820, 1820)
        Main.RadioButton移動.Checked = True
        Klik(910, 910)
        ' In move mode a click inside a floor selects it. The next two clicks shift it by 910 in
        ' y.
        Assert.True(IdoHukusyaChk)
        Klik(0, 0)
        Klik(0, 910)
        Assert.Equal(910.0, Rows(2).Min(Function(i) CDbl(CadData(i, 2))))

        Main.RadioButton複写.Checked = True
        ' The click at (910, 1820) falls inside the moved floor, which spans y 910 to 2730. The
        ' copy is shifted 3640 in x, and its rows get their own column 9 value.
        Klik(910, 1820)
        Klik(0, 910)
        Klik(3640, 910)
        Assert.Equal(8, Rows(2).Count)
        Assert.Equal(2, Rows(2).Select(Function(i) CInt(CadData(i, 9))).Distinct().Count())

        Main.RadioButton選択.Checked = True
        ' A right click in select mode on the copied floor opens the numeric move panel.
        Klik(4550, 1820, MouseButtons.Right)
        Assert.True(Main.Panel属性移動.Visible)
        Main.Text属性移動Ｙ.Text = "-910"
        Main.Button属性移動設定.PerformClick()
        ' Only the copy at x 3640 or beyond moves, by −910 to y 0. The original stays at y 910.
        Assert.Equal({0.0, 910.0}, {Rows(2).Where(Function(i) CDbl(CadData(i, 1)) >= 3640).Min(Function(i) CDbl(CadData(i, 2))), _
                                    Rows(2).Where(Function(i) CDbl(CadData(i, 1)) < 3640).Min(Function(i) CDbl(CadData(i, 2)))})
    End Sub

    <Fact>
    Public Sub TwoPointMove_ShiftsTheData_RightClickEndsTheMode()
        Main.RadioButton柱入力.Checked = True
        Main.RadioButton単柱.Checked = True
        Klik(0, 0)
        Main.全ＤＡＴＡ２ToolStripMenuItem1.PerformClick()
        ' The menu item turns on two-point move. The next two clicks shift the data by (1820,
        ' 910).
        Assert.True(DXF_IdoChk)
        Klik(0, 0)
        Klik(1820, 910)
        Assert.Equal({1820.0, 910.0}, {CDbl(CadData(Rows(6).Single(), 1)), CDbl(CadData(Rows(6).Single(), 2))})
        Klik(0, 0, MouseButtons.Right)
        Assert.False(DXF_IdoChk)
        Assert.True(Main.ファイルToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub Hiuchi_WindowOpensWithTheRememberedOffsets()
        OsetHiuti(0) = 30 : OsetHiuti(1) = 40
        Main.RadioButton床剛性.Checked = True
        Main.RadioButton火打.Checked = True
        Dim o = CyveVan.My.MyProject.Forms.OffsetBord
        ' The window shows the stored offsets to one decimal, and opening it leaves OsetHiuti
        ' unchanged.
        Assert.Equal({"30.0", "40.0"}, {o.Text火打Ｘ距離.Text, o.Text火打Ｙ距離.Text})
        Assert.Equal(40.0, CDbl(OsetHiuti(1)))
        o.Close()
    End Sub

    <Fact>
    Public Sub Rigidity_CrossingSnap_FindsWhereAnUpperPolygonFloorDrawnLaterCrossesTheLowerFloor()
        Main.RadioButton床入力.Checked = True
        Main.RadioButton四角床.Checked = True
        Klik(0, 0)
        Klik(7280, 5460)
        ' 2F, drawn after: a polygon floor across the 1F edge y = 0
        Kaisu = 2
        Main.RadioButton多角入力.Checked = True
        Klik(3640, -1820)
        Klik(5460, -1820)
        Klik(5460, 1820)
        Klik(3640, 1820, MouseButtons.Right)
        ' Kaisu goes back to 1, so the brace and the Rows call below both work on the first floor.
        Kaisu = 1
        ' a brace on 1F, columns and walls hidden, snapped to the crossing (3640, 0)
        Main.RadioButton床剛性.Checked = True
        Main.床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.PerformClick()
        Main.RadioButton火打.Checked = True
        HiutiNO = 1
        OsetHiuti(0) = 0
        OsetHiuti(1) = 0
        Main.RadioButton交点.Checked = True
        Klik(3700, 60)
        Dim r = Rows(12).Single()
        ' The click at (3700, 60) snaps to the crossing at (3640, 0). The brace is the one from
        ' the corner test shifted 3640 in x: 747 + 3640 = 4387 and 153 + 3640 = 3793.
        Assert.Equal({4387.0, -153.0, 3793.0, -747.0}, {CDbl(CadData(r, 1)), CDbl(CadData(r, 2)), CDbl(CadData(r, 3)), CDbl(CadData(r, 4))})
        CyveVan.My.MyProject.Forms.OffsetBord.Close()
    End Sub

End Class
