Imports System.Reflection
Imports CyveVan
Imports CyveVan.Module1

Public Class OtherFormsTests

    ''' <summary>
    ''' xUnit creates a new instance of the test class for each test, so this initializer runs
    ''' before every test and each test gets the main form from Cad.Shown().
    ''' </summary>
    Private Main As maincad = Cad.Shown()

    ''' <summary>
    ''' Fires a non-public instance handler such as OnMouseDown on a control by name through
    ''' reflection, so tests can run the control's own event path without real input. The args
    ''' object is passed by reference, so changes the handler makes to it (Cancel, NewWidth) can be
    ''' read afterwards. A name that does not resolve makes GetMethod return Nothing and the Invoke
    ''' call throw.
    ''' </summary>
    Private Shared Sub Raise(ByVal c As Control, ByVal name As String, ByVal e As EventArgs)
        c.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {e})
    End Sub

    <Fact>
    Public Sub SankozuSansyo_FloorRatingList_CustomRowTakesItsRating_KeepsMinimumSize()
        ' Clears all five rows of TokuYukaSiyo so that only row 0 holds a custom floor entry, and
        ' nothing left over from an earlier test shows in the list.
        For i = 0 To 4
            TokuYukaSiyo(i, 0) = "" : TokuYukaSiyo(i, 1) = ""
        Next
        TokuYukaSiyo(0, 0) = "特殊床"
        TokuYukaSiyo(0, 1) = "1.5"
        ' The menu handler is called by name with a null sender, rather than through a click.
        Dialogs.CallRoutine(Main, "床剛性一覧表ToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        ' Lets pending window messages run so the form is fully shown before its text and flags
        ' are read.
        Application.DoEvents()
        Dim s = CyveVan.My.MyProject.Forms.SankozuSansyo
        Assert.Equal("水平構面床倍率一覧", s.Text)
        Assert.True(SankoFormChk)
        ' Selecting list row 40 is expected to set SuiheiyukaNo to 22 and to take its rating from
        ' the custom row 0, so 1.5 appears in Label12 with two decimals.
        s.ListView3.Items(40).Selected = True
        Assert.Equal(22, SuiheiyukaNo)
        Assert.Equal(1.5, SuiheiyukaNo2)
        Assert.Equal("1.50", s.Label12.Text)
        ' Shrinking the width to 500 must be undone by the form, which holds 785 as its smallest
        ' width.
        s.Width = 500
        Assert.Equal(785, s.Width)
        s.Close()
        ' Closing the form must clear SankoFormChk again, which the earlier assertion showed was
        ' set while it was open.
        Assert.False(SankoFormChk)
    End Sub

    <Fact>
    Public Sub SankozuSansyo_CentreDistances_OpenInGeneralMode_SwitchToPerformance_ColumnsStayFixed()
        Kaisu = 1
        ' One storey spanning X from 0 to 9100. The centre of gravity is at 4550, the general
        ' rigidity centre at 4000 and the performance-mode rigidity centre at 3000.
        MaxWidthX1(1) = 0 : MaxWidthX2(1) = 9100
        JusinX(1) = 4550 : GosinX(1) = 4000 : Seino_GosinX(1) = 3000
        Sankozu = 1 : SetugoKekkaHyoji = 2 : WorkSentakuSyile = 1
        Dim s = CyveVan.My.MyProject.Forms.SankozuSansyo
        s.Show()
        Assert.True(s.Radio一般計算.Checked)
        Assert.Equal(4, s.ListView1.Items.Count)
        ' General mode shows 4550 − 4000 = 550 as the X difference between the centres.
        Assert.Equal("550", s.Label重剛心差Ｘ方向.Text)
        s.Radio性能表示計算.Checked = True
        ' Performance mode uses Seino_GosinX instead: 4550 − 3000 = 1550, which is shown with a
        ' thousands separator.
        Assert.Equal("1,550", s.Label重剛心差Ｘ方向.Text)
        ' Asks for column 2 to be widened to 200; the handler must cancel the change and set the
        ' width back to 80.
        Dim e = New ColumnWidthChangingEventArgs(2, 200)
        Raise(s.ListView1, "OnColumnWidthChanging", e)
        Assert.True(e.Cancel)
        Assert.Equal(80, e.NewWidth)
        s.Close()
        ' Closing the form must enable main_bord again.
        Assert.True(Main.main_bord.Enabled)
    End Sub

    <Fact>
    Public Sub SankozuSansyo_WallLayout_FloorRadioShowsThatFloorsRatio()
        Kaisu = 1
        Main.耐力壁配置確認ToolStripMenuItem.PerformClick()
        Dim s = CyveVan.My.MyProject.Forms.SankozuSansyo
        ' Before a floor is chosen, the X ratio label shows the placeholder "----".
        Assert.Equal("----", s.LabelＸ直下率.Text)
        ' The value is set at index 1, and the second-floor radio is expected to show it; 0.55 is
        ' then shown with its judgement mark "○".
        TyokaKabeRituX(1) = 0.55
        s.Radio２階.Checked = True
        Assert.Equal("0.55", s.LabelＸ直下率.Text)
        Assert.Equal("○", s.LabelＸ直下率判定.Text)
        ' The checked floor radio is expected to switch to the Popup flat style.
        Assert.Equal(FlatStyle.Popup, s.Radio２階.FlatStyle)
        s.Close()
    End Sub

    <Fact>
    Public Sub SankozuSansyo_WallLayout_NotesThatADiagonalWallHasNoRatio()
        ' one wall on floor 2, from (0, 0) to (1820, 910)
        Kaidate = 1 : Kaisu = 2 : LineCount = 1
        ' A single type-4 line on floor 2 running diagonally from (0, 0) to (1820, 910).
        CadData(1, 0) = 4 : CadData(1, 1) = 0 : CadData(1, 2) = 0 : CadData(1, 3) = 1820 : CadData(1, 4) = 910 : CadData(1, 8) = 2
        Main.耐力壁配置確認ToolStripMenuItem.PerformClick()
        Dim s = CyveVan.My.MyProject.Forms.SankozuSansyo
        Assert.True(s.Label隅部注意書.Visible)
        s.Close()
    End Sub

    <Fact>
    Public Sub SankozuSansyo_AxisNames_SetAppliesAndBackLeavesThem()
        SinCount = 2
        ' Axis 1 is type 1 at coordinate 0 and axis 2 is type 2 with its coordinate in column 2.
        ' Both carry number "1", and column 18, the name, starts empty.
        SinData(1, 0) = 1 : SinData(1, 1) = 0 : SinData(1, 9) = "1" : SinData(1, 18) = ""
        SinData(2, 0) = 2 : SinData(2, 2) = 0 : SinData(2, 9) = "1" : SinData(2, 18) = ""
        Main.通芯任意一括ToolStripMenuItem.PerformClick()
        Dim s = CyveVan.My.MyProject.Forms.SankozuSansyo
        s.DataGridView任意Ｘ.Rows(0).Cells(1).Value = "い"
        ' Back closes the form without storing the edited cell, so the name stays empty.
        s.Button戻る.PerformClick()
        Assert.False(s.Visible)
        Assert.Equal("", SinData(1, 18))

        ' The form is opened afresh, so the cell edited before Back has no effect here.
        Main.通芯任意一括ToolStripMenuItem.PerformClick()
        s = CyveVan.My.MyProject.Forms.SankozuSansyo
        s.DataGridView任意Ｘ.Rows(0).Cells(1).Value = "い"
        s.DataGridView任意Ｙ.Rows(0).Cells(1).Value = "ろ"
        ' Set writes the X and Y grid names into column 18 of their axes and turns on the
        ' arbitrary axis name menu check.
        s.Button設定.PerformClick()
        Assert.False(s.Visible)
        Assert.Equal("い", SinData(1, 18))
        Assert.Equal("ろ", SinData(2, 18))
        Assert.True(Main.任意軸名ToolStripMenuItem.Checked)
    End Sub

    <Fact>
    Public Sub BearingWallLineEdit_AxisOnAGridLineStaysPrintable_ADiagonalAxisBeyondTheTableWarns()
        Kaisu = 1 : WWorkLine = 1 : FromZokuseiHensyu1 = 2 : GaisyuSinChk = False
        ' Axis 1 lies on 910 at both ends, which is the coordinate typed into the editor below.
        SinData(1, 0) = 1 : SinData(1, 1) = 910 : SinData(1, 3) = 910 : SinData(1, 9) = 1 : SinData(1, 5) = 0
        MaxWidthY2(1) = 9100
        LineCount = 1
        CadData(1, 0) = 4 : CadData(1, 1) = 910 : CadData(1, 3) = 910
        Dim z = CyveVan.My.MyProject.Forms.zokuseihensyu1
        z.Show()
        z.Text通り芯座標.Text = "910"
        z.Text耐力壁通.Text = "2"
        z.Text耐力壁奥行長.Text = "1000"
        z.Text耐力壁起座標.Text = "0"
        z.ButtonＯＫ.PerformClick()
        Assert.False(z.Visible)
        ' The line number typed as "2" is expected to be stored in column 7 of axis 1.
        Assert.Equal(2, CInt(SinData(1, 7)))
        ' With diagonal axes on, a diagonal axis number beyond the table warns as one of another direction does.
        GaisyuSinChk = True
        z = CyveVan.My.MyProject.Forms.zokuseihensyu1
        z.Show()
        z.Text通り芯座標.Text = "910"
        z.Text耐力壁通.Text = "2"
        ' Diagonal axis number 25 is outside the table, so a message naming "( 25 )" is expected.
        z.Text斜め軸番号１.Text = "25"
        ' The OK answer is queued first, so the message box can close without user input.
        Dialogs.Answer(DialogResult.OK)
        z.ButtonＯＫ.PerformClick()
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("( 25 )"))
        Assert.False(z.Visible)
        ' The form still closes, but the out-of-range diagonal number must not be written to
        ' column 20.
        Assert.Equal(0, CInt(SinData(1, 20)))
    End Sub

    <Fact>
    Public Sub SetugoKekka_PictureDragsWithTheLeftButton()
        Main.耐力壁仕様一覧ToolStripMenuItem.PerformClick()
        Dim k = CyveVan.My.MyProject.Forms.SetugoKekka
        k.PictureBox1.Location = New Point(0, 0)
        ' Makes the picture 300 taller than its panel, so there is room for it to move upward.
        k.PictureBox1.Height = k.Panel1.Height + 300
        Raise(k.PictureBox1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 200, 0))
        ' With the left button held, the pointer moves from y 200 to y 100, so the picture is
        ' expected to move up and its Top to go negative.
        Raise(k.PictureBox1, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 10, 100, 0))
        Dim top = k.PictureBox1.Top
        Assert.True(top < 0)
        Raise(k.PictureBox1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 10, 100, 0))
        ' After the button is released, a move with no button held must leave Top where the drag
        ' left it.
        Raise(k.PictureBox1, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 10, 0, 0))
        Assert.Equal(top, k.PictureBox1.Top)
        k.Close()
    End Sub

    <Fact>
    Public Sub DxfExport_WallRatioRowsAndSpecialWallNValues_WrittenAndEveryTextClosed()
        ' Behind the trial check, as the export runs it for the file chosen: floor 1 of three storeys, one special wall A.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "ratio_sheet.dxf")
        ' Presetting the dialog's file name makes SaveFileDXF write to this temp path.
        Main.SaveFileDialog1.FileName = file
        CadData(1, 0) = 4 : CadData(1, 1) = 0 : CadData(1, 2) = 0 : CadData(1, 3) = 1820 : CadData(1, 4) = 0
        CadData(1, 8) = 1 : CadData(1, 9) = 2.5 : CadData(1, 10) = 30 : CadData(1, 15) = 1
        LineCount = 1 : Kaidate = 2
        ' MMKai and JusokuDxfChk are private fields of maincad, so reflection is used to select
        ' floor 1 and turn on the table output.
        GetType(maincad).GetField("MMKai", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Main, 1)
        GetType(maincad).GetField("JusokuDxfChk", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Main, True)
        ' first row: the right half only; third row (３階建１階): the left half
        JusikuKaiMenseki1(0, 3) = 1 : JusikuKaiMenseki1(0, 2) = 0 : MaxTakakuMenseki(1, 2) = 33.17
        JusikuKaiMenseki1(1, 3) = 1 : MaxTakakuMenseki(1, 3) = 21.43
        ' A has its own N-value ratio 3.5; B's 6.5 above 5 counts only with the N-value calculation, which is off
        KabeYoso(0, 6) = 2.5 : KabeYoso(0, 9) = 1 : KabeYoso(0, 13) = 3.5
        KabeYoso(1, 6) = 5 : KabeYoso(1, 8) = 6.5
        Nchi50upChk = True : TokusyuKabeNkeisanChk = False
        Dialogs.CallRoutine(Main, "SaveFileDXF")
        Dim lines = IO.File.ReadAllLines(file)
        ' The row's area is printed as " 33.17", with a leading space.
        Assert.Contains(" 33.17", lines)
        Assert.Contains("N値計算用 3.50", lines)
        Assert.DoesNotContain("N値計算用 6.50", lines)
        ' Every TEXT entity line must follow a "  0" group-code line. The range starts at index 1,
        ' so i − 1 is always a valid index.
        Assert.All(Enumerable.Range(1, lines.Length - 1).Where(Function(i) lines(i) = "TEXT"), Sub(i) Assert.Equal("  0", lines(i - 1)))
    End Sub

    <Fact>
    Public Sub Undo_GuideLineUndoFileUnreadable_OffersToCloseAndTheFileIsDeleted()
        ' Returns the private instance field of maincad with the given name, so its value can be
        ' read or set.
        Dim field = Function(n As String) GetType(maincad).GetField(n, BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim undo = CStr(field("TempPath").GetValue(Main)) & "KCadDataUndo1.DAT"
        field("KidoPCdaiTotalNo").SetValue(Main, 1)
        field("HojoHensyu").SetValue(Main, 1)
        ' Writes bytes that the undo read is expected to fail on.
        IO.File.WriteAllBytes(undo, {255, 255, 255, 255, 1, 2, 3})
        HozonHenkoChk2 = False
        ' Answers No to the prompt that the failed read raises.
        Dialogs.Answer(DialogResult.No)
        Main.戻るToolStripMenuItem.Enabled = True
        Main.戻るToolStripMenuItem.PerformClick()
        Assert.Contains("終了します", Dialogs.Texts(0))
        ' Whatever the answer, the undo file must be deleted.
        Assert.False(IO.File.Exists(undo))
    End Sub

    ' Ｘ0 に通り芯が２本 (番号は同じＸ1)：一覧に各１行、付けた名前が残る
    <Fact>
    Public Sub SankozuSansyo_AxisNames_TwoLinesAtOneCoordinateKeepTheirName()
        SinCount = 2
        For i = 1 To 2
            ' Both axes are type 1 at X 0 with the same number "1", so the list must still give
            ' each of them its own row.
            SinData(i, 0) = 1 : SinData(i, 1) = 0 : SinData(i, 9) = "1" : SinData(i, 18) = ""
        Next
        Main.通芯任意一括ToolStripMenuItem.PerformClick()
        Dim s = CyveVan.My.MyProject.Forms.SankozuSansyo
        s.DataGridView任意Ｘ.Rows(0).Cells(1).Value = "い"
        s.DataGridView任意Ｘ.Rows(1).Cells(1).Value = "い"
        s.Button設定.PerformClick()
        ' Each axis keeps the name given in its own row, even though the names are equal.
        Assert.Equal({"い", "い"}, {CStr(SinData(1, 18)), CStr(SinData(2, 18))})
        ' 座標変更の一覧も各１行
        Main.通芯座標一括ToolStripMenuItem.PerformClick()
        s = CyveVan.My.MyProject.Forms.SankozuSansyo
        ' The coordinate list opened next must also have one row for each of the two axes.
        Assert.Equal(2, s.DataGridView任意Ｘ.Rows.Count)
        s.Button戻る.PerformClick()
    End Sub

    <Fact>
    Public Sub DxfExport_YTable_LeftSideOnlyUnderTheUpperStorey_FirstRowRightHalfPrintsItsWallLength()
        ' Behind the trial check, as the export runs it: floor 1 of two storeys, Y table's left side under floor 2, right side not.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "y_first_row.dxf")
        Main.SaveFileDialog1.FileName = file
        ' A type-2 line on floor 1 from (0, 0) to (1820, 0).
        CadData(1, 0) = 2 : CadData(1, 1) = 0 : CadData(1, 2) = 0 : CadData(1, 3) = 1820 : CadData(1, 4) = 0 : CadData(1, 8) = 1
        LineCount = 1 : Kaidate = 1
        GetType(maincad).GetField("MMKai", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Main, 1)
        GetType(maincad).GetField("JusokuDxfChk", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Main, True)
        JusikuKaiMenseki1(0, 0) = 1 : JusikuKaiMenseki1(0, 1) = 0
        ' 15 × 27.31 = 409.65, which is the value the right half of the first row must print.
        MaxTakakuMenseki(1, 1) = 27.31 : SonotaJisinRyoku(1, 0) = 15
        Dialogs.CallRoutine(Main, "SaveFileDXF")
        ' 平家建 right half: 15 x 27.31
        Assert.Contains(" 409.65", IO.File.ReadAllLines(file))
    End Sub

    <Fact>
    Public Sub DxfExport_RightSideOnlyUnderTheThirdStorey_ThirdRowRightHalfPrintsItsOwnArea()
        ' Floor 1 of three storeys: the first row's right area less floor 2's attic part, the third row's right area without it.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "y_third_row.dxf")
        Main.SaveFileDialog1.FileName = file
        CadData(1, 0) = 2 : CadData(1, 1) = 0 : CadData(1, 2) = 0 : CadData(1, 3) = 1820 : CadData(1, 4) = 0 : CadData(1, 8) = 1
        LineCount = 1 : Kaidate = 2
        GetType(maincad).GetField("MMKai", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Main, 1)
        GetType(maincad).GetField("JusokuDxfChk", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Main, True)
        ' Y table: the left side is not under the third storey and the right side is.
        JusikuKaiMenseki1(1, 0) = 0 : JusikuKaiMenseki1(1, 1) = 1
        ' JusikuKoyaMensekiTA1(2, 1) = 2 is floor 2's attic part. The first row subtracts it
        ' (27.31 − 2 = 25.31) and the third row must not.
        MaxTakakuMenseki(1, 1) = 27.31 : JusikuKoyaMensekiTA1(2, 1) = 2 : SonotaJisinRyoku(1, 2) = 20
        ' the same on the X table's sides (3 left, 2 right)
        JusikuKaiMenseki1(1, 3) = 0 : JusikuKaiMenseki1(1, 2) = 1
        MaxTakakuMenseki(1, 2) = 27.31 : JusikuKoyaMensekiTA1(2, 2) = 2
        Dialogs.CallRoutine(Main, "SaveFileDXF")
        ' ３階建１階 right half of both tables: 20 x 27.31, not 20 x 25.31
        Assert.Equal(2, IO.File.ReadAllLines(file).Count(Function(l) l = " 546.20"))
    End Sub

End Class
