Imports System.Reflection
Imports CyveVan
Imports CyveVan.Module1

''' <summary>
''' Every test drives the editor through module-level state (CadData, LineCount, WWorkLine and the
''' selection flags), so each test first sets exactly the rows and flags the editor reads on
''' opening.
''' </summary>
Public Class ZokuseihensyuTests

    ''' <summary>
    ''' Main is the main form that Cad.Shown() returns; the board tests call its handlers directly
    ''' through Dialogs.CallRoutine instead of clicking the screen.
    ''' </summary>
    Private Main As maincad = Cad.Shown()

    ' The editor as 属性編集 opens it, filled by one tick of its Timer1 as on screen (numeric entry, 35, stops the timer).
    Private Function Open(ByVal syile As Integer, Optional ByVal style As Integer = 6) As zokuseihensyu
        ' The editor reads its mode from these globals when it loads, so they must be set before
        ' Show; ZokuseiHensyuChk starts at 0 each time.
        WorkSentakuSyile = syile : WorkStyle = style : SentakuZumiChk = True : ZokuseiHensyuChk = 0
        scaleFactor = 0.048     ' the main board's first redraw sets it
        ' This is the default instance from My.Forms, so a closed editor is created again by the
        ' next Open and reloads its values from CadData.
        Dim z = CyveVan.My.MyProject.Forms.zokuseihensyu
        z.Show()
        ' DoEvents lets the form's load and show handlers run before the tick fills the controls.
        Application.DoEvents()
        If style <> 35 Then Dialogs.CallRoutine(z, "Timer1_Tick", z, EventArgs.Empty)
        Return z
    End Function

    ' Whole CadData rows of one type, as the program stores them, on the floors given.
    Private Sub Lines(ByVal type As Integer, ByVal ParamArray kai() As Integer)
        ' Resets the table to exactly kai.Length rows, with row 1 as the working line; for
        ' example, Lines(12, 1, 1, 2) gives three type-12 rows on floors 1, 1 and 2.
        LineCount = kai.Length : WWorkLine = 1 : Kaisu = 1
        For i = 1 To kai.Length
            ' All 16 columns are cleared so that values left by an earlier test cannot leak into a
            ' row; rows start at 1.
            For j = 0 To 15
                CadData(i, j) = 0
            Next
            ' Column 0 holds the type and column 8 the floor.
            CadData(i, 0) = type : CadData(i, 8) = kai(i - 1)
        Next
    End Sub

    ' Four floor-zone lines (type 14) of zone A on floor 1, each given as x1, y1, x2, y2, opened in the editor.
    Private Function FloorZone(ByVal ParamArray c() As Integer) As zokuseihensyu
        Lines(14, 1, 1, 1, 1)
        For i = 1 To 4
            For j = 1 To 4
                ' Coordinates are packed four to a row at index (i - 1) * 4 + j - 1, so row 2's x1
                ' is c(4); the first four values of FloorZone(0, 0, 3640, 0, ...) make row 1 run
                ' from (0, 0) to (3640, 0).
                CadData(i, j) = c((i - 1) * 4 + j - 1)
            Next
            ' Columns 14 and 15 start empty; the composing test later expects column 14 to hold
            ' the factor.
            CadData(i, 5) = "A" : CadData(i, 6) = 1 : CadData(i, 9) = 1 : CadData(i, 12) = "0" : CadData(i, 13) = "0" : CadData(i, 14) = "" : CadData(i, 15) = ""
        Next
        Return Open(8)
    End Function

    Private Sub Bord(ByVal handler As String, ByVal x As Double, ByVal y As Double)
        ' Sends a left-button event built by Cad.BordArgs from x and y to the named handler of the
        ' main board.
        Dialogs.CallRoutine(Main, handler, Main.main_bord, Cad.BordArgs(Main, x, y, MouseButtons.Left))
    End Sub

    <Fact>
    Public Sub BraceBeam_ShowsItsKind_RadioPicksAnother_SetWritesItBack_EndCloses()
        ' Two rows on floor 1, but only row 1 is the working line, so the Set click is expected to
        ' change row 1 alone (4) and leave row 2 at 0.
        Lines(12, 1, 1)
        Dim z = Open(11)
        Assert.True(z.Radio火打金１.Checked)
        ' A newly picked radio is expected to show Popup while the previously checked one returns
        ' to Standard, and Label情報 changes with the choice.
        z.Radio火打木２.Checked = True
        Assert.StartsWith("梁背 150 以上", z.Label情報.Text)
        Assert.Equal({FlatStyle.Popup, FlatStyle.Standard}, {z.Radio火打木２.FlatStyle, z.Radio火打金１.FlatStyle})
        z.Button設定.PerformClick()
        Assert.Equal(4, CInt(CadData(1, 9)))
        Assert.Equal(0, CInt(CadData(2, 9)))
        ' 終了 is expected to hide the form and clear ZokuseiHensyuFormChk.
        z.Button終了.PerformClick()
        Assert.False(z.Visible)
        Assert.False(ZokuseiHensyuFormChk)
    End Sub

    <Fact>
    Public Sub Diaphragm_SetWritesTheChosenFloorPanel()
        Lines(13, 1)
        ' Column 10 at 1 is what makes Radio面材１ checked on opening.
        CadData(1, 10) = 1
        Dim z = Open(11)
        Assert.True(z.Radio面材１.Checked)
        z.Radio面材０.Checked = True
        z.Button設定.PerformClick()
        Assert.Equal(21, CInt(CadData(1, 10)))
        z.Close()
    End Sub

    <Fact>
    Public Sub BatchBraceConversion_ChangesEveryBeamOfThisFloor()
        ' Two rows on floor 1 and one on floor 2; the batch change is expected to touch only the
        ' floor-1 rows, giving 5, 5, 0.
        Lines(12, 1, 1, 2)
        WorkSentakuSyile = 11 : WorkStyle = 6
        ' The editor is opened from the menu, not through Open, so its title is the batch one and
        ' no tick is forced.
        Main.火打一括変換ToolStripMenuItem.PerformClick()
        Dim z = CyveVan.My.MyProject.Forms.zokuseihensyu
        Assert.Equal("火打属性一括変換", z.Text)
        z.Radio火打木３.Checked = True
        z.Button設定.PerformClick()
        Assert.Equal({5, 5, 0}, {CInt(CadData(1, 9)), CInt(CadData(2, 9)), CInt(CadData(3, 9))})
        z.Button終了.PerformClick()
        ' The board, disabled while the batch editor is open, is expected to be enabled again.
        Assert.True(Main.main_bord.Enabled)
    End Sub

    <Fact>
    Public Sub Floor_RoomNameAndAttributes_GoToEveryLineOfTheChosenArea()
        ' Four rows on floor 1 and one on floor 2, all named 和室 in column 5.
        Lines(2, 1, 1, 1, 1, 2)
        For i = 1 To 5
            CadData(i, 9) = 1 : CadData(i, 5) = "和室"
        Next
        SentakuKaku4Count = 1 : SentakuKaku3Count = 0 : Situmei = "和室" : SitumeiHyoji = 0 : YukaZokuSei = 0
        ' The chosen area spans 0 to 3640 on both axes.
        WWxx1 = 0 : WWxx2 = 3640 : WWyy1 = 0 : WWyy2 = 3640
        Dim z = Open(0)
        Assert.Equal("和室", z.Combo部屋名.Text)
        Assert.True(z.Radio面積重心考慮有.Checked)
        z.Combo部屋名.Text = "洋室"
        z.Check部屋名非表示.Checked = True
        z.Radio面積重心考慮無.Checked = True
        z.Button設定.PerformClick()
        ' Row 4 on floor 1 gets the new name and "1" and "2" in columns 14 and 15, while row 5 on
        ' floor 2 keeps 和室.
        Assert.Equal({"洋室", "1", "2"}, {CStr(CadData(4, 5)), CStr(CadData(4, 14)), CStr(CadData(4, 15))})
        Assert.Equal("和室", CStr(CadData(5, 5)))
        z.Close()
    End Sub

    <Fact>
    Public Sub FloorZone_ComposeTransferSet_ReadBackOnTheNextOpening()
        Lines(14, 1)
        CadData(1, 5) = "A" : CadData(1, 6) = 1 : CadData(1, 12) = "0" : CadData(1, 13) = "0" : CadData(1, 14) = "" : CadData(1, 15) = ""
        ' Two OK answers are queued for the dialogs that the following clicks raise.
        Dialogs.Answer(DialogResult.OK, DialogResult.OK)
        Dim z = Open(8)
        z.Button呼出.PerformClick()
        Assert.True(z.Group床倍率合成.Visible)
        z.Text合成ゾーン１種類.Text = "1" : z.Text合成ゾーン１床倍.Text = "2.00" : z.Text合成ゾーン１距離.Text = "3640"
        z.Text合成ゾーン３種類.Text = "3" : z.Text合成ゾーン３床倍.Text = "1.00" : z.Text合成ゾーン３距離.Text = "1820"
        z.Button合成.PerformClick()
        ' The expected values fit a distance-weighted mean: (2.00 × 3640 + 1.00 × 1820) / (3640 +
        ' 1820) = 9100 / 5460 ≈ 1.67, and the distances add up to 5460.0.
        Assert.Equal({"1+3", "1.67", "5460.0"}, {z.Text合成ゾーン１３種類.Text, z.Text合成ゾーン１３床倍.Text, z.Text合成ゾーン１３距離.Text})
        z.Button転写.PerformClick()
        Assert.Equal("1.67", z.Textゾーン１補正床倍.Text)
        z.Text区画名称.Text = "B"
        z.Button設定.PerformClick()
        ' Column 14 stores the factor and the joined kinds separated by ◇.
        Assert.Equal("1.67◇1+3", CadData(1, 14))
        Assert.Equal("B", CadData(1, 5))
        z.Close()
        WWorkLine = 1           ' the zone chosen again
        z = Open(8)
        ' On reopening, the stored name and "1.67◇1+3" are read back into the fields.
        Assert.Equal({"B", "1.67", "7.28"}, {z.Text区画名称.Text, z.Text合成ゾーン１３床倍.Text, z.Text合成ゾーン１床量.Text})
        Dialogs.Answer(DialogResult.OK)
        z.Button呼出2.PerformClick()
        ' This opens the second editor, zokuseihensyu1, in mode 5 with its Group火打ち計算 shown.
        z.Button数値計算変更.PerformClick()
        Dim c = CyveVan.My.MyProject.Forms.zokuseihensyu1
        Assert.Equal(5, FromZokuseiHensyu1)
        Assert.True(c.Group火打ち計算.Visible)
        c.Close()
        z.Close()
    End Sub

    <Fact>
    Public Sub PerformanceWall_SetWritesBothKinds()
        ' One type-1 row with columns 9 and 10 at 1, which opens with RadioButton準壁1 checked.
        Lines(1, 1)
        CadData(1, 9) = 1 : CadData(1, 10) = 1
        Dim z = Open(9)
        Assert.True(z.RadioButton準壁1.Checked)
        z.RadioButton準壁3.Checked = True
        z.Radio性能壁腰大.Checked = True
        z.Button設定.PerformClick()
        Assert.Equal(3, CInt(CadData(1, 10)))
        Assert.Equal(3, CInt(CadData(1, 9)))
        z.Close()
    End Sub

    <Fact>
    Public Sub AxisName_SetWritesTheFreeName()
        ' No CadData lines; one axis row in SinData is the working line instead.
        LineCount = 0 : SinCount = 1 : SinWorkLine = 1
        For j = 0 To 29
            SinData(1, j) = 0
        Next
        SinData(1, 0) = 1 : SinData(1, 9) = "1" : SinData(1, 18) = ""
        ' ToriSinHen is held as the string "True", not as a Boolean.
        ToriSinHen = "True"
        Dim z = Open(2)
        z.Text任意軸名.Text = "い"
        z.Button設定.PerformClick()
        ' The free axis name goes to column 18 of the axis row.
        Assert.Equal("い", SinData(1, 18))
        z.Close()
    End Sub

    <Fact>
    Public Sub NumericEntry_BasePointRadioAndRotationSetTheCorners()
        ' Numeric entry starts with no lines and no working line.
        LineCount = 0 : WWorkLine = 0
        Dim z = Open(1, 35)
        z.Radio基準ＬＭ.Checked = True
        ' The base-point radio is expected to set Kijunten to 3 and to paint its own background.
        Assert.Equal(3, Kijunten)
        Assert.Equal(Color.FromArgb(192, 255, 255).ToArgb(), z.Radio基準ＬＭ.BackColor.ToArgb())
        z.CheckBox1.Checked = True
        z.TextＸ座標基準.Text = "1000"
        z.TextＸ方向長.Text = "2000"
        z.Text回転角度.Text = "0"
        z.RadioButton特殊壁.Checked = True
        z.TextBox1.Text = "2.7"
        z.Radio筋かい45.Checked = True
        z.Button設定.PerformClick()
        Assert.Equal({10.0, 2.7, 3.0}, {CDbl(SutiNyurokuData(5)), CDbl(SutiNyurokuData(14)), CDbl(SutiNyurokuData(15))})
        ' The first corner at 0 degrees is kept so that it can be compared after rotation.
        Dim x = SutiNyurokuZahyo(1, 0), y = SutiNyurokuZahyo(1, 1)
        Assert.NotEqual(0.0, CDbl(x))
        z.Text回転角度.Text = "30"
        z.Button設定.PerformClick()
        ' The angle is kept in slot 17 and the length, 2000, in slot 3.
        Assert.Equal(30, CInt(SutiNyurokuData(17)))
        Assert.Equal(1, CInt(SutiNyurokuData(20)))
        Assert.Equal(2000, CInt(SutiNyurokuData(3)))
        Dim c = Math.Cos(Math.PI / 6), sn = Math.Sin(Math.PI / 6)
        ' The rotated corner is expected at (x cos 30° − y sin 30°, x sin 30° + y cos 30°),
        ' rounded to one decimal; for instance, (1000, 0) would go to about (866.0, 500.0).
        Assert.Equal(Math.Round(x * c - y * sn, 1), Math.Round(CDbl(SutiNyurokuZahyo(1, 0)), 1))
        Assert.Equal(Math.Round(x * sn + y * c, 1), Math.Round(CDbl(SutiNyurokuZahyo(1, 1)), 1))
        z.Close()
    End Sub

    <Fact>
    Public Sub Calculator_OpensBesideInSumMode_FollowsTheEditor()
        Lines(12, 1)
        Dim z = Open(4)
        ' 計算 is expected to open zokuseihensyu1 in mode 3 with Group計算 shown.
        z.Button計算.PerformClick()
        Dim c = CyveVan.My.MyProject.Forms.zokuseihensyu1
        Assert.True(c.Visible)
        Assert.Equal(3, FromZokuseiHensyu1)
        Assert.True(c.Group計算.Visible)
        ' After the editor moves 40 to the right, the calculator is expected to follow, with its
        ' left edge 10 past the editor's right edge.
        z.Left += 40
        Assert.Equal(z.Left + z.Width + 10, c.Left)
        c.Close()
        z.Close()
    End Sub

    <Fact>
    Public Sub FloorZoneLine_MovesTheSideAwayFromTheBasePoint()
        ' A 3640 × 2730 rectangle whose rows are, in order, the bottom, right, top and left sides.
        Dim z = FloorZone(0, 0, 3640, 0, 3640, 0, 3640, 2730, 3640, 2730, 0, 2730, 0, 2730, 0, 0)
        z.Button呼出2.PerformClick()
        Assert.True(z.Button床区画線変更.Enabled)
        z.Text壁線方向距離変更.Text = "2730"
        z.Button床区画線変更.PerformClick()          ' 左 kept: the right side comes to 0 + 2730
        ' The bottom row ends at 2730, and both ends of the right side move to x = 2730.
        Assert.Equal({0, 2730, 2730, 2730}, {CInt(CadData(1, 1)), CInt(CadData(1, 3)), CInt(CadData(2, 1)), CInt(CadData(3, 1))})
        z.Radio壁線方向基点2.Checked = True
        z.Text壁線方向距離変更.Text = "1820"
        z.Button床区画線変更.PerformClick()          ' 右 kept: the left side goes to 2730 - 1820
        ' 2730 − 1820 = 910 becomes x1 of the bottom row and the x of the left side, while the
        ' right side stays at 2730.
        Assert.Equal({910, 2730, 910}, {CInt(CadData(1, 1)), CInt(CadData(1, 3)), CInt(CadData(4, 1))})
        z.Close()
    End Sub

    <Fact>
    Public Sub Wall_SetWritesLengthFreeSpecialValueAndBrace()
        Lines(4, 1)
        ' The row's values open as Radio筋かい30 with 2.50 in TextBox1.
        CadData(1, 3) = 3640 : CadData(1, 10) = 30 : CadData(1, 15) = 0 : CadData(1, 9) = 2.5 : CadData(1, 11) = 2
        WWxx1 = 0 : WWxx2 = 3640 : WWyy1 = 0 : WWyy2 = 0
        Dim z = Open(1)
        ' Lengths show one decimal and the value shows two.
        Assert.Equal({"3640.0", "0.0", "2.50"}, {z.TextＸ方向長.Text, z.TextＸ座標基準.Text, z.TextBox1.Text})
        Assert.True(z.Radio筋かい30.Checked)
        z.TextＸ方向長.Text = "2730"
        z.TextBox1.Text = "3.2"
        z.Radio筋かい変更有.Checked = True
        z.Button設定.PerformClick()
        ' The new length moves x2 to 0 + 2730, and column 11 is expected to stay at 2.
        Assert.Equal({0.0, 2730.0, 3.2, 2.0}, {CDbl(CadData(1, 1)), CDbl(CadData(1, 3)), CDbl(CadData(1, 9)), CDbl(CadData(1, 11))})
        z.Radio筋かい452.Checked = True
        z.Button設定.PerformClick()
        Assert.Equal(6, CInt(CadData(1, 11)))
        ' The values in KabeYoso row 2 are expected to go to columns 9 and 11 when 特殊C is set,
        ' with 3 in column 15.
        KabeYoso(2, 6) = "2.8" : KabeYoso(2, 7) = "4"
        z.Radio筋かい変更無.Checked = True
        z.RadioButton特殊C.Checked = True
        z.Button設定.PerformClick()
        Assert.Equal({3.0, 2.8, 4.0}, {CDbl(CadData(1, 15)), CDbl(CadData(1, 9)), CDbl(CadData(1, 11))})
        z.Close()
    End Sub

    <Fact>
    Public Sub Wall_SetChangingASpecialAToARatioOrAPlainSpecialWall_LeavesTheRowAsDrawn()
        Main.ToolStrip概要.Checked = False         ' the plan shown
        KabeYoso(0, 6) = 5.0 : KabeYoso(0, 7) = 4 : KabeYoso(0, 8) = 7.0 : TokusyuKabeNkeisanChk = True   ' 特殊A: 5, 7 for N値
        Main.RadioButton壁入力.Checked = True
        Main.RadioButton特殊A.Checked = True
        For Each p In {New Point(100, 100), New Point(300, 100), New Point(100, 200), New Point(300, 200)}   ' two 特殊A walls drawn on the board
            Dialogs.CallRoutine(Main, "main_bord_MouseDown", Main.main_bord, New MouseEventArgs(MouseButtons.Left, 1, p.X, p.Y, 0))
            Dialogs.CallRoutine(Main, "main_bord_MouseUp", Main.main_bord, New MouseEventArgs(MouseButtons.Left, 1, p.X, p.Y, 0))
        Next
        ' The four clicks make two walls, each with 7 in column 13.
        Assert.Equal({2, 7.0, 7.0}, {LineCount, CDbl(CadData(1, 13)), CDbl(CadData(2, 13))})
        WWorkLine = 1
        Dim z = Open(1)
        z.RadioButton壁25.Checked = True
        z.Button設定.PerformClick()
        ' A ratio wall is expected to clear columns 13 and 15.
        Assert.Equal({2.5, 4.0, 0.0, 0.0}, {CDbl(CadData(1, 9)), CDbl(CadData(1, 10)), CDbl(CadData(1, 13)), CDbl(CadData(1, 15))})
        WWorkLine = 2
        z = Open(1)
        z.RadioButton特殊壁.Checked = True
        z.TextBox1.Text = "2.25"
        z.Button設定.PerformClick()
        Assert.Equal({2.25, 30.0, 0.0, 0.0}, {CDbl(CadData(2, 9)), CDbl(CadData(2, 10)), CDbl(CadData(2, 13)), CDbl(CadData(2, 15))})
        z.RadioButton特殊A.Checked = True
        z.Button設定.PerformClick()
        ' Returning to 特殊A is expected to restore 5, 4 and 7 from KabeYoso row 0, with 1 in column
        ' 15.
        Assert.Equal({5.0, 4.0, 7.0, 1.0}, {CDbl(CadData(2, 9)), CDbl(CadData(2, 11)), CDbl(CadData(2, 13)), CDbl(CadData(2, 15))})
        z.Close()
    End Sub

    <Fact>
    Public Sub FloorRectangle_SetResizesFromTheBasePoint()
        Lines(2, 1, 1)
        ' Row 1 runs from (0, 0) to (3640, 0) and row 2 from (3640, 0) to (3640, 1820).
        CadData(1, 3) = 3640 : CadData(2, 1) = 3640 : CadData(2, 3) = 3640 : CadData(2, 4) = 1820
        For i = 1 To 2
            CadData(i, 9) = 1
        Next
        SentakuKaku4Count = 1 : SentakuKaku3Count = 0 : Kijunten = 7
        WWxx1 = 0 : WWxx2 = 3640 : WWyy1 = 0 : WWyy2 = 1820
        Dim z = Open(0)
        z.TextＸ方向長.Text = "2730"
        z.TextＹ座標オフセット.Text = "910"
        z.Button設定.PerformClick()
        ' The offset of 910 moves every y by 910 (0 to 910, 1820 to 2730), and the new X length of
        ' 2730 takes x2 from 3640 to 2730.
        Assert.Equal({0, 910, 2730, 910, 2730, 2730}, {CInt(CadData(1, 1)), CInt(CadData(1, 2)), CInt(CadData(1, 3)), CInt(CadData(2, 2)), CInt(CadData(2, 3)), CInt(CadData(2, 4))})
        z.Close()
    End Sub

    <Fact>
    Public Sub TriangleAndPolygonFloors_SetWritesTheRoomNameToTheirOwnLines()
        Lines(5, 1, 1, 1, 1)
        ' A different type in row 4's column 0 keeps it apart from rows 1 to 3, so the triangle
        ' Set is expected to rename rows 1 to 3 only.
        CadData(4, 0) = 500
        For i = 1 To 4
            CadData(i, 9) = 1 : CadData(i, 5) = "和室"
        Next
        SentakuKaku4Count = 0 : SentakuKaku3Count = 1 : Situmei = "和室"
        Dim z = Open(0)
        z.Combo部屋名.Text = "洋室"
        z.Button設定.PerformClick()
        Assert.Equal({"洋室", "洋室", "和室"}, {CStr(CadData(1, 5)), CStr(CadData(3, 5)), CStr(CadData(4, 5))})
        ' With only the polygon count set, the next Set is expected to rename row 4 and leave rows
        ' 1 to 3 as they are.
        SentakuKaku3Count = 0 : SentakuTakakuYukaCount = 1
        z.Combo部屋名.Text = "居間"
        z.Button設定.PerformClick()
        Assert.Equal({"居間", "洋室"}, {CStr(CadData(4, 5)), CStr(CadData(1, 5))})
        z.Close()
    End Sub

    <Fact>
    Public Sub StripFoundation_SetWritesTheWallLengthAttribute()
        ' The working line here points at KabetyoData, not at CadData.
        LineCount = 0 : KabetyoCount = 2 : WWorkLine = 1
        KabetyoData(1, 6) = 1
        Dim z = Open(13)
        Assert.True(z.Radio布平家部.Checked)
        z.Radio布算定無し.Checked = True
        z.Button設定.PerformClick()
        Assert.Equal(0, CInt(KabetyoData(1, 6)))
        z.Close()
    End Sub

    <Fact>
    Public Sub SelectAllOnEntry_OnlyWithTheMenuOn()
        Lines(12, 1)
        Dim z = Open(4)
        ' OnEnter is protected, so reflection calls it to raise Enter without moving the focus.
        Dim enter = GetType(Control).GetMethod("OnEnter", BindingFlags.Instance Or BindingFlags.NonPublic)
        For Each chk In {False, True}
            TextSentakuChk = chk
            z.TextＸ方向長.Text = "1820"
            z.TextＸ方向長.SelectionLength = 0
            enter.Invoke(z.TextＸ方向長, {EventArgs.Empty})
            ' With the flag on, entry is expected to select all 4 characters of "1820"; with it
            ' off, the selection stays empty.
            Assert.Equal(If(chk, 4, 0), z.TextＸ方向長.SelectionLength)
        Next
        z.Close()
    End Sub

    <Fact>
    Public Sub Beam_SlantedDownToTheRight_ClickedNearItsLowEndOpensTheEditor_AndDeleteTakesIt()
        Floor1(Main)
        Main.RadioButton梁入力.Checked = True
        Main.RadioButton梁配置.Checked = True
        Klik(Main, 0, 1820)
        Klik(Main, 3640, 0)         ' kept from its left end, so its first y is the larger
        ' The beam is the only row of type 7.
        Dim r = Enumerable.Range(1, LineCount).Single(Function(i) CadData(i, 0) = 7)
        Main.RadioButton選択.Checked = True
        Klik(Main, 3580, 30)        ' on the beam, 30 above its low end
        Assert.Equal(5, CInt(CadData(r, 7)))
        Dim z = CyveVan.My.MyProject.Forms.zokuseihensyu
        Assert.True(z.Visible)
        z.Button終了.PerformClick()
        Main.RadioButton単線削除.Checked = True
        Klik(Main, 3580, 30)
        ' 単線削除 at the same point is expected to leave no row of type 7.
        Assert.DoesNotContain(7, Enumerable.Range(1, LineCount).Select(Function(i) CInt(CadData(i, 0))))
    End Sub

    <Fact>
    Public Sub VertexEdit_AnAreaAroundMoreThanAHundredWallEnds_TakesTheFirstHundred()
        Floor1(Main)
        Main.RadioButton壁入力.Checked = True
        Main.RadioButton壁10.Checked = True
        For m = 0 To 2              ' 51 walls on the grid, 102 ends
            For k = 1 To 17
                Klik(Main, 455 * k, 1820 * m)
                Klik(Main, 455 * k, 1820 * m + 910)
            Next
        Next
        Main.RadioButton三角編集.Checked = True
        Bord("main_bord_MouseDown", 0, -455)
        ' The drag spans x from 0 to 8190 and y from −455 to 5005, which encloses every wall end
        ' (x 455 to 7735, y 0 to 4550), so 102 ends are cut to 100.
        Bord("main_bord_MouseUp", 8190, 5005)
        Assert.Equal(100, SankakuDataCount)
    End Sub

    <Fact>
    Public Sub RoomList_AddAndDelete_KeepTheNamesAfterABlankLine()
        ' The list is kept as raw bytes and written back in Finally, so the other tests start from
        ' the same file.
        Dim path = KihonFolder & "\室名一覧.DAT", kept = IO.File.ReadAllBytes(path)
        IO.File.WriteAllLines(path, {"OH", "", "Bal"})
        Lines(2, 1)
        Dim z = Open(0)
        Try
            z.Combo部屋名.Text = "LDK"
            Dialogs.Answer(DialogResult.Yes)
            z.Button部屋名追加.PerformClick()
            ' The added name goes after the last line, and the blank line stays.
            Assert.Equal({"OH", "", "Bal", "LDK"}, IO.File.ReadAllLines(path))
            z.Combo部屋名.Text = "OH"
            Dialogs.Answer(DialogResult.Yes)
            z.Button部屋名削除.PerformClick()
            ' Deleting removes only the matching line, and the blank line stays.
            Assert.Equal({"", "Bal", "LDK"}, IO.File.ReadAllLines(path))
        Finally
            IO.File.WriteAllBytes(path, kept)       ' the list the other tests start from
            z.Close()
        End Try
    End Sub

    <Fact>
    Public Sub FloorZoneLine_SidesOfTwoLines_ShowTheirWholeLength()
        ' Each long side is made of two rows, 0 to 1820 and 1820 to 3640, so the length shown is
        ' their sum, 3640, and the gap between the sides is 2730.
        Dim z = FloorZone(0, 0, 1820, 0, 1820, 0, 3640, 0, 0, 2730, 1820, 2730, 1820, 2730, 3640, 2730)
        Assert.Equal({"2730", "3640"}, {z.Label区画線間距離.Text, z.Text壁線方向距離変更.Text})
        z.Close()
    End Sub

    <Fact>
    Public Sub NumericEntry_PartListsNameTheChosenParts()
        LineCount = 0 : WWorkLine = 0
        ' Type 13 with these KabeYoso entries is expected to enable Group筋かい方向.
        SutiNyurokuData(5) = 13 : KabeYoso(2, 6) = "2.0" : KabeYoso(2, 2) = "片筋かい 30*90"
        Dim z = Open(1, 35)
        Assert.True(z.Group筋かい方向.Enabled)
        z.Close()
        ' Slot 6 at 5 is expected to put, as item 2 of ListBox8, an entry ending with the name in
        ' MenZaiSeino(4, 0).
        SutiNyurokuData(6) = 5 : MenZaiSeino(5, 0) = "15" : MenZaiSeino(3, 0) = "石膏ボード" : MenZaiSeino(4, 0) = "構造用合板"
        z = Open(9, 35)
        Assert.EndsWith("構造用合板", CStr(z.ListBox8.Items(2)))
        z.Close()
    End Sub

End Class
