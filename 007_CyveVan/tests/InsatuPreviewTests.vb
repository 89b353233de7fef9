Imports System.Reflection
Imports CyveVan
Imports CyveVan.Module1

''' <summary>Each section of the report previewed through the print window for a small plan the program has calculated.</summary>
Public Class InsatuPreviewTests

    Private Main As maincad

    Public Sub New()
        Main = Cad.Shown()
        Cursor.Position = New Point(Screen.PrimaryScreen.Bounds.Right - 1, Screen.PrimaryScreen.Bounds.Bottom - 1)
    End Sub

    Private Sub Gyo(ByVal ParamArray v() As Object)
        LineCount += 1
        For j = 0 To v.Length - 1
            CadData(LineCount, j) = v(j)
        Next
    End Sub

    ''' <summary>What the page handlers threw, and the pages they drew, since the last preview began.</summary>
    Private errs As New List(Of String)
    Private pages As Integer

    ''' <summary>The plan drawn so far, calculated, and the print window opened on the PDF printer.</summary>
    Private Function PrintWindow() As insatu
        Main.Text単位グリッド.Text = "910"
        Main.Radio精算面積.Checked = True
        For Each t In {Main.Text筋かい面Ｘ１, Main.Text筋かい面Ｙ１, Main.Text筋かい面Ｘ２, Main.Text筋かい面Ｙ２}
            t.Text = "10"
        Next
        Dialogs.Answer()
        Dialogs.CallRoutine(Main, "概要設定１")
        Main.ToolStrip計算結果.PerformClick()
        CyveVan.My.MyProject.Forms.keisan_kekka.Close()

        Dialogs.Answer(DialogResult.OK, DialogResult.OK)
        Main.ToolStrip印刷.PerformClick()
        Dim P = CyveVan.My.MyProject.Forms.insatu
        P.Comboプリンター.SelectedIndex = P.Comboプリンター.Items.IndexOf("PDF")
        P.Combo給紙.SelectedIndex = 0
        ' The page handlers, each run inside a catch that keeps what it throws; a job that would never end stops at 20
        ' pages. The plan pages call DoEvents: the helper's timer, which repaints the preview, would start the document
        ' again inside its own page under Mono. It rests while a document draws, and the preview closes once drawn.
        Dim field = GetType(Printing.PrintDocument).GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).Single(Function(x) x.FieldType Is GetType(Printing.PrintPageEventHandler))
        For Each d In {P.PrintDocument1, P.PrintDocument2, P.PrintDocument3}
            Dim run = DirectCast(field.GetValue(d), Printing.PrintPageEventHandler)
            field.SetValue(d, New Printing.PrintPageEventHandler(Sub(s, e)
                                                                     Try
                                                                         run(s, e)
                                                                         pages += 1
                                                                         If pages > 20 Then e.HasMorePages = False
                                                                     Catch ex As Exception
                                                                         errs.Add(ex.ToString())
                                                                         e.HasMorePages = False
                                                                     End Try
                                                                 End Sub))
            AddHandler d.BeginPrint, Sub() DirectCast(GetType(Dialogs).GetField("_Watch", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing), Timer).Stop()
            AddHandler d.EndPrint, Sub() P.PrintPreviewDialog1.BeginInvoke(New Action(AddressOf P.PrintPreviewDialog1.Close))
        Next
        Return P
    End Function

    Private Function Sections(ByVal P As insatu) As CheckBox()
        Return {P.Check表紙, P.Check目次印刷, P.Check設計概要, P.Check平面図, P.Check立面図, P.Check壁量計算, P.Check軸組Ｘ方向, P.Check軸組Ｙ方向, P.Check軸組斜め方向, P.CheckＮ値一覧, P.Check補足説明,
                P.Check性能概要, P.Check性能平面図, P.Check性能水平構面, P.Check性能床区画, P.Check性能壁仕様, P.Check性能壁量計算, P.Check性能水平構面仕様, P.Check性能耐力壁線, P.Check性能火打構面, P.Check性能胴差通し柱, P.Check直下率}
    End Function

    <Fact>
    Public Sub PrintWindow_PreviewsEachSectionOfAOneAndATwoStoreyPlan_AndThePerformanceSheets()
        For Each pass In {1, 2, 3}
            Dim kai = Math.Min(pass, 2)
            ' One storey, then two, then two at seismic grade 2: an 8 m x 6 m room on each, walls of ratio 2 on its outline, grid lines on the outline shown in the framing.
            Dialogs.Answer(DialogResult.Yes)
            Main.新規作成ToolStripMenuItem.PerformClick()
            If kai = 2 Then Main.Radio２階建.Checked = True
            If pass = 3 Then Main.Radio耐震等級２.Checked = True
            Dim pt = {0, 0, 8000, 0, 8000, 6000, 0, 6000}
            For f = 1 To kai
                Kaku4Count = f
                For k = 0 To 3
                    Gyo(2, pt(2 * k), pt(2 * k + 1), pt((2 * k + 2) Mod 8), pt((2 * k + 3) Mod 8), "居間", 1, 7, f, f, 8)
                    Gyo(4, pt(2 * k), pt(2 * k + 1), pt((2 * k + 2) Mod 8), pt((2 * k + 3) Mod 8), 0, 2, 0, f, 2.0)
                Next
            Next
            For Each r In {({1, 1, 0, 0, 1}), ({2, 1, 8000, 0, 2}), ({3, 2, 0, 0, 1}), ({4, 2, 0, 6000, 2})}
                SinData(r(0), 0) = r(1) : SinData(r(0), 1) = r(2) : SinData(r(0), 2) = r(3) : SinData(r(0), 7) = 2 : SinData(r(0), 8) = 5 : SinData(r(0), 9) = r(4)
            Next
            SinCount = 4
            Dim P = PrintWindow()
            Dim boxes = Sections(P)
            Dim Preview = Sub(b As Button, what As String)
                              errs.Clear()
                              pages = 0
                              Dialogs.Answer(DialogResult.Yes)
                              b.PerformClick()
                              ' Mono's dialog keeps the pages it drew while it is shown again for the same document
                              P.PrintPreviewDialog1.PrintPreviewControl.InvalidatePreview()
                              Assert.True(pages > 0 And errs.Count = 0, what & ": " & pages & " pages " & String.Join(vbLf, errs.Concat(Dialogs.Texts)))
                          End Sub
            ' Grade 2: the floor-rigidity sheets first, the window warns that no bearing-wall lines or floor zones are drawn
            Assert.Equal(pass = 3, P.Buttonプレビュー床.Enabled)
            If pass = 3 Then Preview(P.Buttonプレビュー床, "floor")
            ' the walls-directly-below plan asks for two storeys; at grade 2 the performance sheets too
            Dim shown = boxes.Where(Function(x) x.Enabled).ToList()
            Assert.Equal({10, 11, 19}(pass - 1), shown.Count)
            ' these three the window refuses without bearing-wall lines and floor zones
            Dim refused = {P.Check性能水平構面仕様, P.Check性能耐力壁線, P.Check性能火打構面}
            For Each c In shown
                For Each x In boxes
                    x.Checked = x Is c
                Next
                If refused.Contains(c) Then
                    Dialogs.Answer()
                    P.Buttonプレビュー.PerformClick()
                    Assert.Contains(Dialogs.Texts, Function(t) t.Contains("入力されていないもの"))
                Else
                    Preview(P.Buttonプレビュー, c.Text)
                End If
            Next
            ' The plans on A3, as chosen with 平面図関連をＡ３印刷
            For Each x In boxes
                x.Checked = x Is P.Check平面図
            Next
            P.Check平面図Ａ３.Checked = True
            Preview(P.ButtonプレビューＡ３, "A3")
            P.Buttonキャンセル.PerformClick()
        Next
    End Sub

    <Fact>
    Public Sub PrintWindow_PreviewsEveryJointPageOfALongFramingLine_AndTheSectionsAfterADiagonalLine()
        ' One storey, an 8 m x 6 m room with walls of ratio 2 on its outline. The wall on grid line X1 (x = 0) is cut into
        ' 30 pieces of 200 mm, so that line has 31 joints: 25 on a page, then the other 6 on the next. Two diagonal grid
        ' lines cross the room.
        Dialogs.Answer(DialogResult.Yes)
        Main.新規作成ToolStripMenuItem.PerformClick()
        Kaku4Count = 1
        Dim pt = {0, 0, 8000, 0, 8000, 6000, 0, 6000}
        For k = 0 To 3
            Gyo(2, pt(2 * k), pt(2 * k + 1), pt((2 * k + 2) Mod 8), pt((2 * k + 3) Mod 8), "居間", 1, 7, 1, 1, 8)
            If k < 3 Then Gyo(4, pt(2 * k), pt(2 * k + 1), pt((2 * k + 2) Mod 8), pt((2 * k + 3) Mod 8), 0, 2, 0, 1, 2.0)
        Next
        For i = 0 To 29
            Gyo(4, 0, 6000 - 200 * i, 0, 5800 - 200 * i, 0, 2, 0, 1, 2.0)
        Next
        For Each r In {({1, 1, 0, 0, 1}), ({2, 1, 8000, 0, 2}), ({3, 2, 0, 0, 1}), ({4, 2, 0, 6000, 2})}
            SinData(r(0), 0) = r(1) : SinData(r(0), 1) = r(2) : SinData(r(0), 2) = r(3) : SinData(r(0), 7) = 2 : SinData(r(0), 8) = 5 : SinData(r(0), 9) = r(4)
        Next
        SinCount = 4
        For Each r In {({1, 0, 0, 8000, 6000}), ({2, 0, 6000, 8000, 0})}
            NanameSinData(r(0), 0) = 3
            For j = 1 To 4
                NanameSinData(r(0), j) = r(j)
            Next
        Next
        NanameSinCount = 2
        Dim P = PrintWindow()
        Dim boxes = Sections(P)
        Dim Preview = Function(line As String, ticked() As CheckBox) As Integer
                          For Each x In boxes
                              x.Checked = ticked.Contains(x)
                          Next
                          P.Text軸組斜め軸.Text = line
                          errs.Clear()
                          pages = 0
                          Dialogs.Answer(DialogResult.Yes)
                          P.Buttonプレビュー.PerformClick()
                          P.PrintPreviewDialog1.PrintPreviewControl.InvalidatePreview()
                          Assert.True(errs.Count = 0, String.Join(vbLf, errs.Concat(Dialogs.Texts)))
                          Return pages
                      End Function
        ' X framing: Y1 and Y2, a page each. Y framing after it: X1 on two pages, then X2.
        Assert.Equal(5, Preview("", {P.Check軸組Ｘ方向, P.Check軸組Ｙ方向}))
        ' Diagonal framing of the line typed: the page showing where the lines lie, that line's page, then the supplement
        Assert.Equal(3, Preview("1", {P.Check軸組斜め方向, P.Check補足説明}))
        P.Buttonキャンセル.PerformClick()
    End Sub

End Class
