Imports System.IO
Imports System.Reflection
Imports CyveVan
Imports CyveVan.Module1

Public Class InsatuTests

    Private Main As maincad
    Private ReadOnly Property P As insatu
        Get
            Return CyveVan.My.MyProject.Forms.insatu
        End Get
    End Property

    Public Sub New()
        Main = Cad.Shown()
        InsatuFont = "ＭＳ 明朝"
        PLeft = 10
        PTop = 10
    End Sub

    Private Property Field(ByVal name As String) As Object
        Get
            Return GetType(insatu).GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(P)
        End Get
        Set(ByVal value As Object)
            GetType(insatu).GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(P, value)
        End Set
    End Property

    ''' <summary>Draws one page routine on an A4/A3 bitmap (mm units, or the transform given) and counts the dark pixels in the area given in mm.</summary>
    Private Function Draw(ByVal routine As String, ByVal area As RectangleF, Optional ByVal model As Boolean = False, Optional ByVal target As Object = Nothing) As Integer
        Using bmp As New Bitmap(1600, 1130), g = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            g.PageUnit = GraphicsUnit.Millimeter
            If model Then
                ' Model units as the framing grid leaves them: origin at (100, 150) mm, Y upward.
                g.TranslateTransform(100, 150)
                g.ScaleTransform(0.0085F, -0.0085F)
            End If
            Dialogs.CallRoutine(If(target, P), routine, g)
            Dim n = 0
            For x = CInt(area.Left * 96 / 25.4) To CInt(area.Right * 96 / 25.4) - 1
                For y = CInt(area.Top * 96 / 25.4) To CInt(area.Bottom * 96 / 25.4) - 1
                    If bmp.GetPixel(x, y).GetBrightness() < 0.6 Then n += 1
                Next
            Next
            Return n
        End Using
    End Function

    ''' <summary>Draws one page routine in pixel units, where libgdiplus also puts the text where the routine means it, and counts the dark pixels in the area.</summary>
    Private Function Ink(ByVal routine As String, ByVal area As Rectangle) As Integer
        Using bmp As New Bitmap(800, 1130), g = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            g.PageUnit = GraphicsUnit.Pixel
            Dialogs.CallRoutine(P, routine, g)
            Return (From x In Enumerable.Range(area.Left, area.Width) From y In Enumerable.Range(area.Top, area.Height) Where bmp.GetPixel(x, y).GetBrightness() < 0.6).Count()
        End Using
    End Function

    <Fact>
    Public Sub PrintWindow_ListsPdf_CancelClosesWithoutPrinter_PreviewsWithPrintingBlocked()
        ' A floor on each of the two storeys, which the print menu asks for.
        For i = 1 To 2
            CadData(i, 0) = 2 : CadData(i, 1) = 0 : CadData(i, 2) = 0 : CadData(i, 3) = 3640 : CadData(i, 4) = 3640 : CadData(i, 8) = i
        Next
        LineCount = 2
        Kaidate = 1
        ' Grade 1 for earthquake and wind: the plain report, without the performance sheets.
        TaiSinTokyu = 1
        TaiHuTokyu = 1
        Dialogs.Answer(DialogResult.OK)
        Main.ToolStrip印刷.PerformClick()
        Assert.True(P.Visible)
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("体験版"))
        Assert.Contains("PDF", P.Comboプリンター.Items.Cast(Of Object).Select(Function(x) x.ToString()))
        ' As on a machine with no printer: nothing to choose.
        P.Comboプリンター.Items.Clear()
        Dialogs.Answer()
        P.Buttonキャンセル.PerformClick()
        Assert.Empty(Dialogs.Texts)
        Assert.False(P.Visible)
        Assert.True(Main.印刷ToolStripMenuItem.Enabled)

        Dialogs.Answer(DialogResult.OK)
        Main.ToolStrip印刷.PerformClick()
        P.Comboプリンター.SelectedIndex = P.Comboプリンター.Items.IndexOf("PDF")
        Assert.NotEmpty(P.Combo給紙.Items)
        P.Combo給紙.SelectedIndex = 0
        P.Radio全頁印刷無.Checked = True
        P.Check表紙.Checked = True
        Dim pages = 0
        Dim counter As Printing.PrintPageEventHandler = Sub() pages += 1
        AddHandler P.PrintDocument1.PrintPage, counter
        Dialogs.Answer(DialogResult.OK, DialogResult.OK)
        P.Buttonプレビュー.PerformClick()
        RemoveHandler P.PrintDocument1.PrintPage, counter
        Assert.True(pages > 0)
        Assert.False(Dialogs.Previews.Single().Controls.OfType(Of ToolBar)().Single().Buttons(0).Enabled)

        ' The floor-rigidity sheets of PrintDocument2, run as its preview runs them: one storey, one page.
        Kaidate = 0
        pages = 0
        AddHandler P.PrintDocument2.PrintPage, counter
        P.PrintDocument2.PrinterSettings.PrinterName = "PDF"
        P.PrintDocument2.PrintController = New Printing.PreviewPrintController
        P.PrintDocument2.Print()
        RemoveHandler P.PrintDocument2.PrintPage, counter
        Assert.Equal(1, pages)
        P.Buttonキャンセル.PerformClick()
        Assert.False(P.Visible)
    End Sub

    ' An 8 m x 6 m room, walls of ratio 2 on its outline, grid lines x = 8000 and y = 0; the right wall special wall A (ratio 5, 7 over 5)
    ' as the board writes it.
    Private Sub TokusyuPlan()
        Dialogs.Answer(DialogResult.Yes)
        Main.新規作成ToolStripMenuItem.PerformClick()
        Kaku4Count = 1
        Dim pt = {0, 0, 8000, 0, 8000, 6000, 0, 6000}
        For k = 0 To 3
            For Each r In {New Object() {2, pt(2 * k), pt(2 * k + 1), pt((2 * k + 2) Mod 8), pt((2 * k + 3) Mod 8), "居間", 1, 7, 1, 1, 8},
                           New Object() {4, pt(2 * k), pt(2 * k + 1), pt((2 * k + 2) Mod 8), pt((2 * k + 3) Mod 8), 0, 2, 20, 1, If(k = 1, 5.0, 2.0), 30, 0, 0, If(k = 1, 7.0, 0), 0, If(k = 1, 1, 0)}}
                LineCount += 1
                For j = 0 To r.Length - 1 : CadData(LineCount, j) = r(j) : Next
            Next
        Next
        SinData(1, 0) = 1 : SinData(1, 1) = 8000 : SinData(2, 0) = 2 : SinData(2, 2) = 0
        For r = 1 To 2 : SinData(r, 7) = 2 : SinData(r, 8) = 5 : SinData(r, 9) = 1 : Next
        SinCount = 2
        KabeYoso(0, 6) = 5.0 : KabeYoso(0, 8) = 7.0
        Dialogs.Answer()
        Dialogs.CallRoutine(Main, "概要設定１")
        Main.ToolStrip計算結果.PerformClick()
        CyveVan.My.MyProject.Forms.keisan_kekka.Close()
    End Sub

    ' Previews the sections named and gives what each page ends on: the last text drawn, a tab, and how far down it got.
    Private Function Pages(ByVal ParamArray names() As String) As List(Of String)
        Dialogs.Answer(DialogResult.OK, DialogResult.OK)
        Main.ToolStrip印刷.PerformClick()
        P.Comboプリンター.SelectedIndex = P.Comboプリンター.Items.IndexOf("PDF")
        P.Combo給紙.SelectedIndex = 0
        For Each c In P.Controls.Cast(Of Control).SelectMany(Function(x) x.Controls.Cast(Of Control)).OfType(Of CheckBox)
            c.Checked = names.Contains(c.Name)
        Next
        Dim ends As New List(Of String)
        AddHandler P.PrintDocument1.PrintPage, Sub() ends.Add(Field("W") & vbTab & Field("InjiTop"))
        Dialogs.Answer(DialogResult.Yes)
        P.Buttonプレビュー.PerformClick()
        P.Buttonキャンセル.PerformClick()
        Return ends
    End Function

    <Fact>
    Public Sub ElevationPage_DrawsADxfLineWithoutAColour()
        ' The X elevation read in 精算 mode from a DXF whose one line has no colour (group 62).
        Main.ToolStrip概要.PerformClick()
        Main.Radio精算面積.Checked = True
        Main.ButtonＤＸＦ図面.PerformClick()
        Dim file = Path.Combine(Path.GetTempPath(), "elevation.dxf")
        IO.File.WriteAllText(file, String.Join(vbCrLf, "  0", "SECTION", "  2", "ENTITIES", "  0", "LINE", "  8", "0", " 10", "0", " 20", "0", " 11", "4000", " 21", "0", "  0", "ENDSEC", "  0", "EOF", ""))
        Dialogs.Pick(Main.OpenFileDialog1, file)
        Main.原点左下ToolStripMenuItem.PerformClick()
        Dim Page = Function() Draw("精算立面図作成", New RectangleF(0, 0, 210, 297))
        Dim withLine = Page()
        DxfDataX(1, 0) = 0
        Assert.True(withLine > Page())
    End Sub

    <Fact>
    Public Sub WallQuantityPages_NoteThatASpecialWallOverFiveCountsInEccentricityAndSideParts()
        TokusyuPlan()
        ' All three 特殊壁 options on: the ratio over 5 for the N values, the eccentricity and the side parts.
        TokusyuKabeHkeisanChk = True : TokusyuKabeJkeisanChk = True : TokusyuKabeNkeisanChk = True
        Dim ends = Pages("Check壁量計算", "Check偏心率", "Check壁率比")
        ' The wall table ends on the note under its [ ] totals, the Y side parts on theirs.
        Assert.Contains(ends, Function(e) e.StartsWith("[]付壁量及びA～T付数値は、特殊壁倍率>5を採用し偏心率を算定する" & vbTab))
        Assert.Contains(ends, Function(e) e.StartsWith("A～T付数値は、特殊壁倍率>5を採用し充足率を算定する" & vbTab))
    End Sub

    <Fact>
    Public Sub DesignOutline_TakesTheSpecialWallBlockWhereTheNValuesTakeARatioOverFive()
        TokusyuPlan()
        TokusyuKabeNkeisanChk = True
        Dim Gaiyo = Function(bai As Double, nti As Boolean)
                        KabeYoso(0, 8) = bai : CadData(4, 13) = bai
                        If nti Then
                            Main.Button接合金物一覧.PerformClick()
                            CyveVan.My.MyProject.Forms.SetugoKekka.Close()
                        End If
                        Return CSng(Pages("Check設計概要")(0).Split(vbTab)(1))
                    End Function
        ' The N values take 7 on the right wall: the outline gains its two-row block on ratios over 5; with 0, not. Worked out
        ' by the print window, or before it by the N値 list.
        Dim Ue = Gaiyo(7.0, False)
        Assert.Equal({Ue - 10, Ue, Ue - 10}, {Gaiyo(0, False), Gaiyo(7.0, False), Gaiyo(0, True)})
    End Sub

    <Fact>
    Public Sub FloorAreaTable_DrawsTheRowsAndPrintsTheTotal()
        Field("MMkai") = 1
        YukaMaisu(1) = 2
        For Each r In {New Object() {1, 8000, 6000, 48, 2}, New Object() {2, 1820, 910, 1.6562, 2}}
            YukaSyuturyokuData1(r(0), 0) = r(1)
            YukaSyuturyokuData1(r(0), 1) = r(2)
            YukaSyuturyokuData1(r(0), 4) = r(3)
            YukaSyuturyokuData1(r(0), 5) = r(4)
        Next
        SumYukaMenseki(1) = 49.6562
        Assert.True(Draw("床面積算定", New RectangleF(10, 18, 181, 20)) > 200)
        Assert.Equal("49.66", CStr(Field("W")).Trim())
        ' The wall table continues below the closing rule: two rows of 3 mm with their frame.
        Assert.Equal(10 + 8 + 12 - 1 + 2 * 3 + 5 + 10, CSng(Field("InjiTop")), 1)
    End Sub

    <Fact>
    Public Sub PerformanceEccentricity_DrawsEachStoreyAndPrintsTheRoundedUpRatio()
        Kaidate = 0
        Seino_HensinRituX(1) = 0.2
        Seino_HensinRituY(1) = 0.123
        Assert.True(Draw("性能表示偏心率出力", New RectangleF(10, 18, 181, 50)) > 500)
        Assert.Equal("0.13", CStr(Field("W")).Trim())
        ' A second storey adds a second block 67 mm below.
        Kaidate = 1
        Assert.True(Draw("性能表示偏心率出力", New RectangleF(10, 85, 181, 50)) > 500)
    End Sub

    <Fact>
    Public Sub FloorRigidity_DrawsTheZoneBetweenTwoLinesOfEachStorey()
        Field("Pbairitu") = 0.7
        For Each kai In {1, 2}
            Dim d As Object(,) = If(kai = 1, YukaBairituKeisan1Y, YukaBairituKeisan2Y)
            d(0, 0) = 1 : d(0, 1) = 0 : d(0, 3) = "A" : d(0, 9) = 3640 : d(0, 16) = "1" : d(0, 24) = 1.2 : d(0, 25) = 0.9 : d(0, 27) = 1.5 * kai
            d(1, 0) = 2 : d(1, 1) = 3640
            If kai = 1 Then YukaBairituCount1Y = 2 Else YukaBairituCount2Y = 2
            Assert.True(Draw(If(kai = 1, "性能表示床倍率１階", "性能表示床倍率２階"), New RectangleF(10, 17, 266, 24)) > 300)
            Assert.Equal(Format(1.5 * kai, "0.00"), Field("W"))
        Next
    End Sub

    <Fact>
    Public Sub FramingPages_DrawColumnsAndWallOnTheirLine_AndPrintTheWallRatio()
        SakuzuGosa = 10
        Miman900Chk = False
        DFRenkabe = False
        SinCount = 2
        SinData(1, 0) = 2 : SinData(1, 2) = 0 : SinData(1, 9) = 1
        SinData(2, 0) = 1 : SinData(2, 1) = 0 : SinData(2, 9) = 1
        YTori = 1
        XTori = 1
        NTori = 1
        ' Wall, through column and column on each line: (0, 0) to (a, b) in plan, 1820 across.
        For Each c In {New Object() {"軸組図Ｘ方向柱壁表示", 1820, 0, 0}, New Object() {"軸組図Ｙ方向柱壁表示", 0, 1820, 0},
                       New Object() {"斜め軸組図柱壁表示水平", 1820, 910, 3}, New Object() {"斜め軸組図柱壁表示垂直", 910, 1820, 4}}
            NanameSinData(1, 0) = c(3) : NanameSinData(1, 1) = 0 : NanameSinData(1, 2) = 0 : NanameSinData(1, 3) = c(1) : NanameSinData(1, 4) = c(2)
            For Each r In {New Object() {1, 4, 0, 0, c(1), c(2)}, New Object() {2, 8, 0, 0, 0, 0}, New Object() {3, 9, c(1), c(2), c(1), c(2)}}
                For k = 1 To 5
                    CadData(r(0), k - 1) = r(k)
                Next
                CadData(r(0), 8) = 1 : CadData(r(0), 9) = 2.5 : CadData(r(0), 10) = 3
            Next
            LineCount = 3
            Field("W") = ""
            ' Through column at 0 up to 3300, above the wall's outline (500 to 3000); panel from 100
            ' to 1720; column filled at 1820 inside its outline: model units × 0.0085 mm, Y upward
            ' from 150 mm.
            Dim across = 1820 * 0.0085F
            Assert.True(Draw(c(0), New RectangleF(100 - 0.3F, 150 - 3250 * 0.0085F, 0.6F, 200 * 0.0085F), True) > 3, c(0))
            Assert.True(Draw(c(0), New RectangleF(100 + 200 * 0.0085F, 150 - 2950 * 0.0085F, across - 400 * 0.0085F, 2400 * 0.0085F), True) > 100, c(0))
            Assert.True(Draw(c(0), New RectangleF(100 + across - 0.3F, 150 - 2500 * 0.0085F, 0.6F, 1500 * 0.0085F), True) > 10, c(0))
            Assert.Equal("2.50", Field("W"))
            ' Nothing beyond the line's last column.
            Assert.Equal(0, Draw(c(0), New RectangleF(100 + across + 2, 150 - 3300 * 0.0085F, 20, 28), True))
        Next
        ' A wall off the line draws nothing.
        CadData(1, 2) = 5000 : CadData(1, 4) = 5000
        NanameSinData(1, 0) = 0
        Field("W") = ""
        Dialogs.CallRoutine(P, "軸組図Ｘ方向柱壁表示", Graphics.FromImage(New Bitmap(10, 10)))
        Assert.Equal("", Field("W"))
    End Sub

    <Fact>
    Public Sub DxfExport_WritesThePlanAndTheWallQuantitySheet_RefusedInTrial()
        Dialogs.Answer(DialogResult.OK)
        Main.ＤＸＦ出力当階ToolStripMenuItem.PerformClick()
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("体験版"))

        ' Behind the check: the routine the export runs for the file chosen.
        Dim file = Path.Combine(Path.GetTempPath(), "one_wall.dxf")
        If IO.File.Exists(file) Then IO.File.Delete(file)
        Main.SaveFileDialog1.FileName = file
        CadData(1, 0) = 4 : CadData(1, 1) = 0 : CadData(1, 2) = 0 : CadData(1, 3) = 1820 : CadData(1, 4) = 0
        CadData(1, 8) = 1 : CadData(1, 9) = 2.5 : CadData(1, 10) = 3
        LineCount = 1
        Kaidate = 0
        SumYukaMenseki(1) = 12.34
        GetType(maincad).GetField("MMKai", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Main, 1)
        Dialogs.CallRoutine(Main, "SaveFileDXF")
        Dim dxf = IO.File.ReadAllText(file)
        Assert.Contains("必要壁量計算", dxf)
        Assert.Contains("12.34", dxf)
        Assert.EndsWith("EOF", dxf.TrimEnd())
        Assert.DoesNotContain("下階重心算定用", dxf)
        ' It reads back as a background drawing of floor 1.
        JikuHyoji = 0
        Kaisu = 1
        DxfData1count = 0
        Main.OpenFileDialog1.FileName = file
        Dialogs.CallRoutine(Main, "data_readDXF")
        Assert.True(DxfData1count > 0)

        ' With a second storey, floor 1's sheet takes in floor 2's floors.
        Kaidate = 1
        Dialogs.CallRoutine(Main, "SaveFileDXF")
        Assert.Contains("下階重心算定用", IO.File.ReadAllText(file))
    End Sub

    <Fact>
    Public Sub JointTable_SecondHalfOfThirtyColumns_KeepsTheHardwareSummaryInItsCells()
        Field("MMkai") = 1
        HyoList1Count = 30
        HyoList2Count = 1
        KanaITIRAN(0, 0) = "A" : KanaITIRAN(1, 0) = 3
        P.Check金物数量.Checked = False
        ' The pass after the first half: columns 16 to 30, the summary of 11 cells below them.
        Field("PrintSetugoChk") = 1
        Ink("接合金物一覧表", New Rectangle(0, 0, 1, 1))
        Dim top = CInt(Field("InjiWW3"))
        Assert.Equal("表示なき柱の接合金物は、Aとする。", Field("W"))
        ' Its first cell, 15 x 165 / 240 wide, holds the first symbol.
        Field("PrintSetugoChk") = 1
        Assert.True(Ink("接合金物一覧表", New Rectangle(PLeft + 1, top + 1, 8, 5)) > 5)
    End Sub

    <Fact>
    Public Sub PerformancePlanLegend_LeavesRowSixBlankWithoutACode()
        ' Row ⑤ named, no code for row ⑥: the legend (rows 5 apart below 225) leaves ⑥ without a name.
        Field("HeimenBairitu") = 1
        For i = 0 To 3 : MenZaiSeino(i, 0) = "" : Next
        MenZaiSeino(4, 0) = "構造用合板" : MenZaiSeino(5, 0) = ""
        Assert.True(Ink("性能表示平面図", New Rectangle(67, 245, 68, 15)) > 50)
        Assert.Equal(0, Ink("性能表示平面図", New Rectangle(67, 261, 68, 6)))
    End Sub

    <Fact>
    Public Sub PerformanceWallSpecification_StarsRowTwoForAWallOfItsKind()
        ' A miscellaneous wall of kind ② (41, "2") with opening type 2: row ② gets a ★ on its first line (掃出・戸), as the other rows do.
        Dim stars = Function() Ink("性能表示耐力準耐力壁仕様", New Rectangle(PLeft + 2, 0, 3, 300))
        Dim none = stars()
        CadData(1, 0) = 41 : CadData(1, 9) = 2 : CadData(1, 10) = "2"
        LineCount = 1
        Assert.True(stars() > none)
    End Sub

    <Fact>
    Public Sub BraceTable_MarksOkOnlyWhereTheAllowableAreaCoversTheAreaPerBrace()
        Kaidate = 0 : HiutiUMU(1) = 1
        ' Two X lines: the one at 3640, listed first, closes a zone of 8 m² with two braces of spec 21, which allows 2.5 m² a brace.
        YukaBairituCount1X = 2
        Dim d = YukaBairituKeisan1X
        d(0, 0) = 2 : d(0, 1) = 3640 : d(0, 3) = "X1" : d(0, 4) = 8.0 : d(0, 5) = 2 : d(0, 7) = 21 : d(0, 8) = 0.8
        d(1, 0) = 1 : d(1, 1) = 0
        ' The verdict cell of the zone, column (10): OK where (8) 2.5 >= (6), not for 4 m² a brace.
        Dim Verdict = Function(a As Double)
                          d(0, 6) = a
                          Return Ink("性能表示火打ち構面計算１階", New Rectangle(172, 48, 17, 10))
                      End Function
        Assert.True(Verdict(2.5) > Verdict(4.0) + 20)
    End Sub

    <Fact>
    Public Sub PerformanceWallList_PrintsTheAddedXWallsWhenTheYListIsFull()
        Field("MMkai") = 1
        ' One wall in X, 70 in Y, which fill the list, and one added performance wall in X: the X side draws it.
        KabeMaisuDataX(1) = 1 : KabeMaisuDataY(1) = 70
        Seino_KabeSyuturyokuData1X(1, 0) = 910 : Seino_KabeSyuturyokuData1X(1, 4) = "① 準"
        Dim XSide = Function(added As Integer)
                        Seino_KabeMaisuDataX(1) = added
                        Field("InjiTop") = 10.0F
                        Return Ink("性能表示有効壁量算定", New Rectangle(0, 0, 80, 1130))
                    End Function
        Assert.True(XSide(1) > XSide(0) + 20)
    End Sub

    <Fact>
    Public Sub BearingCapacitySheet_PreviewsItsPagesFromTheWeightTab()
        Kaidate = 1
        PrintSentakuChk = True
        Dialogs.Answer(DialogResult.OK)
        Main.ToolStrip印刷.PerformClick()
        Assert.True(Main.Panel印刷.Visible)
        Main.プリンター選択Combo.SelectedIndex = Main.プリンター選択Combo.Items.IndexOf("PDF")
        Main.Radio表示プレビュー.Checked = True
        ' Pages of the first rendering: the preview may render the document again when shown.
        Dim pages = 0, done = False
        Dim counter As Printing.PrintPageEventHandler = Sub(s, e)
                                                            If Not done Then pages += 1
                                                            done = done Or Not e.HasMorePages
                                                        End Sub
        AddHandler Main.PrintDocument1.PrintPage, counter
        Dialogs.Answer()
        Main.Button印刷.PerformClick()
        RemoveHandler Main.PrintDocument1.PrintPage, counter
        Assert.Single(Dialogs.Previews)
        Assert.Equal(8, pages)
        Main.Button戻る.PerformClick()
        Assert.False(Main.Panel印刷.Visible)
        PrintSentakuChk = False
    End Sub

    <Fact>
    Public Sub PerformanceJudgement_SnowAreaSingleStorey_PrintsTheSnowPartAndTheFloorOneResult()
        Kaidate = 0 : TasetuTiku = 2
        TaiSinKabeRyo(0) = 0.11 : Seino_TanJisinKaberyo(1) = 0.2222
        Dim Page = Function() Draw("性能表示判定表", New RectangleF(0, 0, 210, 297))
        TaiSinKabeRyo(1) = 0 : Seino_TanJisinKaberyo(0) = 0
        Dim plain = Page()
        Assert.True(plain > 500)
        ' (base + snow) × area factor: the snow part shows in the formula.
        TaiSinKabeRyo(1) = 8.88
        Assert.NotEqual(plain, Page())
        ' The result is floor 1's, which the page prints in its other rows too, not index 0.
        TaiSinKabeRyo(1) = 0 : Seino_TanJisinKaberyo(0) = 8.8888
        Assert.Equal(plain, Page())
    End Sub

    <Fact>
    Public Sub FloorPlans_DrawTheFreeQuadrilateralOfThePrintedFloor_WithItsRoomName()
        ' A slanted quadrilateral (a square turned 45°) on floor 2, as the free-floor tool stores it.
        Kaku4Count = 1
        Dim pt = {4000, 0, 8000, 4000, 4000, 8000, 0, 4000}
        For k = 0 To 3
            LineCount += 1
            For Each c In {New Object() {0, 0}, New Object() {1, pt(2 * k)}, New Object() {2, pt(2 * k + 1)}, New Object() {3, pt((2 * k + 2) Mod 8)}, New Object() {4, pt((2 * k + 3) Mod 8)},
                           New Object() {5, "居間"}, New Object() {8, 2}, New Object() {9, 1}, New Object() {11, 1}}
                CadData(LineCount, c(0)) = c(1)
            Next
        Next
        Field("MMkai") = 2
        Kaisu = 1
        ' The performance plan draws it as its floor 2, dashed, while the main window shows floor 1; not on floor 1's plan.
        For k = 1 To 4 : CadData(k, 0) = 21 : Next
        Field("JUNKabeHyojiCHK") = True
        Dim edge = New RectangleF(100 + 1800 * 0.0085F, 150 - 2300 * 0.0085F, 400 * 0.0085F, 400 * 0.0085F)
        Assert.True(Draw("性能表示床作図", edge, True) > 3)
        Field("MMkai") = 1
        Assert.Equal(0, Draw("性能表示床作図", edge, True))
        ' The plain plan writes the room name in the middle, in the outline's colour, not in the white of the fill.
        For k = 1 To 4 : CadData(k, 0) = 2 : Next
        Field("MMkai") = 2
        Field("JUNKabeHyojiCHK") = False
        Dim Plan = Function(names As Boolean)
                       P.Check室名表示.Checked = names
                       Return Draw("一般床作図2", New RectangleF(0, 0, 420, 297), True)
                   End Function
        Assert.True(Plan(True) > Plan(False) + 10)
    End Sub

    <Fact>
    Public Sub FramingGrid_CustomAxisNameWithoutARow_TitlesThePlainFramingDrawing()
        Main.任意軸名ToolStripMenuItem.Checked = True
        JikuHyoji = 1 : YTori = 1 : SinCount = 0
        ' No grid line row names Y1: the title is the plain one, whatever W held before.
        Dim Title = Function(before As String)
                        Field("W") = before
                        Return Ink("軸組図グリッド作図", New Rectangle(0, 0, 800, 25))
                    End Function
        Assert.Equal(Title(""), Title("ＡＢＣＤＥＦＧＨＩＪ"))
    End Sub

    <Fact>
    Public Sub JointCalculation_DiagonalAxisWithFloorOneData_LabelsTheRowsAsFloorOne()
        ' Equal widths: floor 1's rows, as for an X axis; the row labels (A1, B1, L1, N1) the same as there.
        XWidth2(0) = 0 : XWidth2(1) = 0 : HariXWidth2 = 0
        NTori = 1 : NanameSinData(1, 0) = 3
        Dim Labels = Function(jiku As Integer)
                         JikuHyoji = jiku
                         Field("InjiTop") = 20.0F
                         Return Ink("軸組接合計算印刷１", New Rectangle(0, 0, 60, 1130))
                     End Function
        Assert.Equal(Labels(1), Labels(3))
    End Sub

    <Fact>
    Public Sub BearingCapacity_ThreeStoreys_TakesEachBalconyOnce_AndBothUpperStoreysOverEqualAreas()
        ' The three-storey edition. Every adopted weight 1 kN, the 3rd floor's balcony (box 1) 10, the 2nd floor's (box 2) 20.
        PTypeChk = 2789200 : Kaidate = 2
        For Each t In {Main.Text屋根採用重量1, Main.Text屋根採用重量2, Main.Text屋根採用重量3, Main.Text外壁採用重量1, Main.Text外壁採用重量2, Main.Text外壁採用重量3,
                       Main.Text内壁採用重量1, Main.Text内壁採用重量2, Main.Text内壁採用重量3, Main.Text床採用重量1, Main.Text床採用重量2, Main.Text床採用重量3}
            t.Text = "1"
        Next
        Main.Textバル採用重量1.Text = "10" : Main.Textバル採用重量2.Text = "20"
        ' As the sheet prints them: the 2nd floor's balcony with the roofs and the 1st floor, the 3rd floor's with the 2nd floor.
        For Each strip In {False, True}
            Main.Check布基礎概算.Checked = strip
            Dialogs.CallRoutine(Main, "Button布基礎重量計算_Click", Main.Button布基礎重量計算, EventArgs.Empty)
            Assert.Equal({If(strip, "25.00", "26.00"), "13.00", "3.00"}, {Main.Text地耐力重量1.Text, Main.Text地耐力重量2.Text, Main.Text地耐力重量3.Text})
        Next
        ' Equal areas: the 2nd and 3rd floors' 13 + 3 over the 2nd floor's 50 m², on the 1st floor's 25 / 50.
        Main.Text地耐力床面1.Text = "50" : Main.Text地耐力床面2.Text = "50"
        Dialogs.Answer()
        Dialogs.CallRoutine(Main, "Button布地耐力算定_Click", Main, EventArgs.Empty)
        Assert.Equal("0.82", Main.Text布地耐力その他均.Text)
    End Sub

    <Fact>
    Public Sub RoofAreaButton_NoOutlineAndTheSecondFloorLarger_GivesNoFirstFloorRoof()
        重床面積(1) = 50 : 重床面積(2) = 60
        Dialogs.Answer()
        Dialogs.CallRoutine(Main, "Button屋根面積計算3_Click", Main, EventArgs.Empty)
        Assert.Equal("0.00", Main.Text屋根面積3.Text)
    End Sub

    <Fact>
    Public Sub BearingSheet_OpeningColumnHeaders_FollowThePrintedStoreysOwnMode()
        ' Two storeys, the 1st floor's page (boxes ending in 2) in ratio mode: the 2nd floor's mode changes nothing on it.
        Kaidate = 1
        Main.Check外壁開口面積率2.Checked = True : Main.Check内壁開口面積率2.Checked = True
        Dim Page = Function(upper As Boolean)
                       Main.Check外壁開口面積率1.Checked = upper : Main.Check内壁開口面積率1.Checked = upper
                       For Each f In {"INSATUNO", "PrintMaisu"}
                           GetType(maincad).GetField(f, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Main, If(f = "INSATUNO", 4, 0))
                       Next
                       Return Draw("プリンタベタ基礎地耐力出力", New RectangleF(0, 0, 210, 297), False, Main)
                   End Function
        Assert.Equal(Page(True), Page(False))
    End Sub

    <Fact>
    Public Sub BearingSheetPlan_ARoomWithoutAName_DrawsNoZeroForIt()
        ' A room on floor 1 with no name, which the plan stores as 0: the same plan as with names off.
        Kaku4Count = 1
        Dim pt = {0, 0, 8000, 0, 8000, 6000, 0, 6000}
        For k = 0 To 3
            LineCount += 1
            For Each c In {New Object() {0, 2}, New Object() {1, pt(2 * k)}, New Object() {2, pt(2 * k + 1)}, New Object() {3, pt((2 * k + 2) Mod 8)}, New Object() {4, pt((2 * k + 3) Mod 8)},
                           New Object() {5, 0}, New Object() {8, 1}, New Object() {9, 1}}
                CadData(LineCount, c(0)) = c(1)
            Next
        Next
        GetType(maincad).GetField("MMKai", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Main, 1)
        Dim Plan = Function(names As Boolean)
                       Main.部屋名表示ToolStripMenuItem.Checked = names
                       Return Draw("一般床作図", New RectangleF(0, 0, 420, 297), True, Main)
                   End Function
        Assert.Equal(Plan(False), Plan(True))
    End Sub

    ' A DXF of a dimension text half a unit high, then a line of colour 5 (blue) from (0, 1000) to (4000, 1000).
    Private Function SmallTextDxf() As String
        Dim file = Path.Combine(Path.GetTempPath(), "smalltext.dxf")
        IO.File.WriteAllText(file, String.Join(vbCrLf, "  0", "SECTION", "  2", "ENTITIES", "  0", "TEXT", "  8", "0", " 10", "0", " 20", "0", " 40", "0.5", "  1", "3640",
                                               "  0", "LINE", "  8", "0", " 62", "5", " 10", "0", " 20", "1000", " 11", "4000", " 21", "1000", "  0", "ENDSEC", "  0", "EOF", ""))
        Return file
    End Function

    Private Function Ink(ByVal board As PictureBox, ByVal c As Color) As Integer
        Dim bmp = DirectCast(board.Image, Bitmap)
        Return (From x In Enumerable.Range(0, bmp.Width) From y In Enumerable.Range(0, bmp.Height) Where bmp.GetPixel(x, y).ToArgb() = c.ToArgb()).Count()
    End Function

    <Fact>
    Public Sub BackDxf_ATextUnderOneUnitHigh_LeavesTheLineAfterItDrawn()
        ' The background of floor 1, then seen from floor 2 as the floor below.
        Main.ToolStrip１階.PerformClick()
        Dialogs.Pick(Main.OpenFileDialog1, SmallTextDxf())
        Main.原点左下ToolStripMenuItem.PerformClick()
        Assert.True(Ink(Main.main_bord, Color.FromArgb(51, 153, 255)) > 100)
        Kaidate = 1
        Main.ToolStrip２階.PerformClick()
        Main.RadioButton下階.Checked = True
        Assert.True(Ink(Main.main_bord, Color.FromArgb(51, 51, 0)) > 100)
    End Sub

    <Fact>
    Public Sub ElevationDxf_ATextUnderOneUnitHigh_LeavesTheLineAfterItDrawn()
        Main.ToolStrip概要.PerformClick()
        Main.Radio精算面積.Checked = True
        Main.ButtonＤＸＦ図面.PerformClick()
        Dialogs.Pick(Main.OpenFileDialog1, SmallTextDxf())
        Main.原点左下ToolStripMenuItem.PerformClick()
        Assert.True(Ink(Main.ritumen_bord, Color.Blue) > 100)
    End Sub

End Class
