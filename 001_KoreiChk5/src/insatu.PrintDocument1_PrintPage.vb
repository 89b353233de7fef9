' Lets the user pick a printer, paper source and font, then previews a document made of an
' optional cover page and a run of 高齢者 pages whose count depends on KoreiTokyu. The preview button
' checks the choices, points PrintDocument1 at the chosen printer with an A4 paper size, records
' the printable-area offsets in millimetres and opens PrintPreviewDialog1. The preview then raises
' PrintPage once per page, and that handler walks a small state machine held in the class-level
' counters INSATUNO (which section) and INSATUKURUKAESI (which page of the section). After the
' last page it returns both counters and PrintMaisu to 1, so a later run starts clean. Each 高齢者
' page begins with KeisanBordHyo, which draws the shared header, page number and title before the
' page-specific drawing method runs, while check box and radio handlers keep DATEinsatuCHK,
' DATEinsatu and InsatuFont in step with the form.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form


    '--------------------------------------------------------------------------------------------------
    Private Sub Buttonプレビュー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonプレビュー.Click
        Dim Pname As String = Me.Comboプリンター.Text
        Dim SHIname As String = Me.Combo給紙.Text
        Dim I As Integer
        Dim Prnt As Integer
        Dim K As Integer
        Dim StrPrint As String = ""
        Dim Maisu As Integer
        Dim PSize As System.Drawing.Printing.PaperSize
        Dim JIDOSHICHK As Integer

        ' At least one of the two sections must be chosen before anything is laid out.
        If Me.Check表紙.Checked = False And Me.Check高齢者.Checked = False Then
            MessageBox.Show(("印刷する項目が、選択されていません。"), "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' DATEprint is the text KeisanBordHyo draws at the top of each header. DATEinsatu 0
        ' (Radio日時) gives the current date and time, any other value gives the date only, and with
        ' Check日付印刷 off it is set empty.
        If DATEinsatuCHK = 1 Then
            If DATEinsatu = 0 Then
                DATEprint = Now
            Else
                DATEprint = Today
            End If
        Else
            DATEprint = ""
        End If


        Pname = Me.Comboプリンター.Text
        SHIname = Me.Combo給紙.Text
        If Pname = "" Then
            MessageBox.Show(("プリンターが選択されていません。"), "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The name only has to occur inside one of the combo's items (InStr > 0), so typed text
        ' passes when it is a substring of a listed printer, and that typed text is what becomes
        ' PrinterName below.
        K = 0
        For I = 0 To Comboプリンター.Items.Count - 1
            If InStr(Comboプリンター.Items.Item(I).ToString, Pname) > 0 Then
                K = 1
                Exit For
            End If
        Next
        If K = 0 Then
            MessageBox.Show(("選択されているプリンターがありません。"), "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Same substring test for the paper-source combo.
        K = 0
        For I = 0 To Combo給紙.Items.Count - 1
            If InStr(Combo給紙.Items.Item(I).ToString, SHIname) > 0 Then
                K = 1
                Exit For
            End If
        Next
        If K = 0 Then
            MessageBox.Show(("選択されている給紙が出来ません。"), "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If


        ' PrinterName is set before PaperSizes and DefaultPageSettings are read, since both come
        ' from the selected printer.
        PrintDocument1.PrinterSettings.PrinterName = Pname


        ' The list is refilled from this printer's own sizes, and the first entry whose text
        ' contains "A4" is selected; that selected PaperSize object is assigned to the page
        ' settings further down.
        Me.用紙選択List.Items.Clear()
        For Each PSize In PrintDocument1.PrinterSettings.PaperSizes
            ' ListBoxに用紙の情報を追加
            Me.用紙選択List.Items.Add(PSize)
        Next

        For I = 0 To 用紙選択List.Items.Count - 1
            If InStr(用紙選択List.Items.Item(I).ToString, "A4") > 0 Then
                Me.用紙選択List.SelectedIndex = I
                Exit For
            End If
        Next


        PrOffsetX = 0
        PrOffsetY = 0

        ' PrintableArea is in hundredths of an inch, so multiplying by 0.254 gives millimetres: an
        ' X of 25 becomes 6.35 and rounds to 6. These are read before the A4 size is assigned, so
        ' they describe the printer's default page; KeisanBordHyo uses them to place its margins.
        PrOffsetX = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.X * 0.254, 0)  '//印刷開始位置（左）(mm単位にする）
        PrOffsetY = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.Y * 0.254, 0)  '//印刷開始位置（上）(mm単位にする）

        PrWidth = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.Width * 0.254, 0)        '//印刷幅
        PrHeight = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.Height * 0.254, 0)      '//印刷高さ

        PrintDocument1.DefaultPageSettings.PaperSize = Me.用紙選択List.SelectedItem
        PrintDocument1.DefaultPageSettings.Landscape = False
        PrintDocument1.DefaultPageSettings.PaperSource = Me.給紙SUBList.SelectedItem


        ' Start the state machine at the cover section, first page, page number 1; PrintPage sets
        ' these same values again after its last page.
        INSATUNO = 1
        PrintMaisu = 1
        INSATUKURUKAESI = 1
        PrintPreviewDialog1.PrintPreviewControl.StartPage = 0

        PrintPreviewDialog1.WindowState = FormWindowState.Maximized

        PrintDocument1.DefaultPageSettings.Landscape = False

        ' Komoku(0) is also printed in every page header by KeisanBordHyo.
        PrintDocument1.DocumentName = Komoku(0)

        PrintPreviewDialog1.Document = PrintDocument1
        PrintPreviewDialog1.UseAntiAlias = True '----------小さくした時にきれいに見せるため
        PrintPreviewDialog1.ShowInTaskbar = True


        ' ShowDialog blocks while the preview raises PrintPage for each page until HasMorePages
        ' comes back False.
        PrintPreviewDialog1.ShowDialog()


    End Sub
    '--------------------------------------------------------------------------------------------------
    Private Sub Buttonキャンセル_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonキャンセル.Click
        Me.Close()
    End Sub

    Private Sub Check日付印刷_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check日付印刷.CheckedChanged
        ' Turning date printing on enables the group and defaults to Radio日時 (DATEinsatu 0).
        ' Turning it off clears both radios and parks DATEinsatu at 99, which the preview button
        ' never reads because it tests DATEinsatuCHK first.
        If Check日付印刷.Checked = True Then
            DATEinsatuCHK = 1
            Group日付印刷.Enabled = True
            Radio日時.Checked = True
            DATEinsatu = 0
        Else
            DATEinsatuCHK = 0
            Group日付印刷.Enabled = False
            Radio日時.Checked = False
            Radio日付.Checked = False
            DATEinsatu = 99
        End If
    End Sub


    Private Sub Radio日時_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio日付.CheckedChanged, Radio日時.CheckedChanged
        ' Both radios share this handler, and it fires for the one being unchecked as well as the
        ' one being checked, so testing Checked picks the final state. When Check日付印刷 clears both,
        ' neither branch runs and DATEinsatu keeps 99.
        If Radio日時.Checked = True Then
            DATEinsatu = 0
        ElseIf Radio日付.Checked = True Then
            DATEinsatu = 1
        End If
    End Sub


    ''' <summary>
    ''' Each page ends its call by setting HasMorePages. KoreiTokyu 1 gives one 高齢者 page, 2 gives
    ''' three, and 3, 4 and 5 give four each, plus the cover if checked. Example, KoreiTokyu 3 with
    ''' both boxes checked: cover (INSATUNO becomes 2), then KeisanBordHyo1,
    ''' KeisanBordHyoKoreiTokyu2, KeisanBordHyoKoreiTokyu21 and KeisanBordHyoKoreiTokyu3 on pages 2
    ''' to 5 as INSATUKURUKAESI steps from 1 to 4.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' The loop lets a call that skips the cover fall through to case 2 within the same call,
        ' so the first page drawn is then a 高齢者 page.
        Do
            Select Case INSATUNO
                Case 1
                    If Me.Check表紙.Checked = True Then

                        表紙作成(e.Graphics)

                        If Me.Check高齢者.Checked = True Then

                            INSATUNO += 1
                            e.HasMorePages = True

                        Else

                            ' Cover only: reset the state and end the document after this page.
                            INSATUNO = 1
                            PrintMaisu = 1
                            INSATUKURUKAESI = 1
                            e.HasMorePages = False
                        End If

                        Exit Sub
                    Else


                        ' Cover not wanted: advance and loop round so case 2 draws on this same
                        ' page.
                        INSATUNO += 1

                    End If

                Case 2
                    If Me.Check高齢者.Checked = True Then

                        If KoreiTokyu = 1 Then


                            ' KoreiTokyu 1 is a single page, the header plus KeisanBordHyo1,
                            ' followed by a reset.
                            KeisanBordHyo(e.Graphics)
                            KeisanBordHyo1(e.Graphics)

                            INSATUNO = 1
                            PrintMaisu = 1
                            INSATUKURUKAESI = 1
                            e.HasMorePages = False

                            Exit Sub

                        ElseIf KoreiTokyu = 2 Then

                            ' For KoreiTokyu 2 to 5 the first page is KeisanBordHyo1 and the later
                            ' pages differ by KoreiTokyu. INSATUKURUKAESI names the page the next
                            ' call will draw, and on the last page it goes back to 1 along with
                            ' INSATUNO and PrintMaisu.
                            If INSATUKURUKAESI = 1 Then

                                KeisanBordHyo(e.Graphics)
                                KeisanBordHyo1(e.Graphics)
                                INSATUKURUKAESI = 2
                                e.HasMorePages = True

                                Exit Sub

                            ElseIf INSATUKURUKAESI = 2 Then
                                KeisanBordHyo(e.Graphics)
                                KeisanBordHyoKoreiTokyu2(e.Graphics)
                                INSATUKURUKAESI = 3
                                e.HasMorePages = True

                                Exit Sub
                            ElseIf INSATUKURUKAESI = 3 Then
                                KeisanBordHyo(e.Graphics)
                                KeisanBordHyoKoreiTokyu21(e.Graphics)
                                INSATUNO = 1
                                PrintMaisu = 1
                                INSATUKURUKAESI = 1
                                e.HasMorePages = False

                                Exit Sub
                            End If
                        ElseIf KoreiTokyu = 3 Then

                            ' Same first three pages as KoreiTokyu 2, with a fourth from
                            ' KeisanBordHyoKoreiTokyu3.
                            If INSATUKURUKAESI = 1 Then

                                KeisanBordHyo(e.Graphics)
                                KeisanBordHyo1(e.Graphics)
                                INSATUKURUKAESI = 2
                                e.HasMorePages = True

                                Exit Sub

                            ElseIf INSATUKURUKAESI = 2 Then
                                KeisanBordHyo(e.Graphics)
                                KeisanBordHyoKoreiTokyu2(e.Graphics)
                                INSATUKURUKAESI = 3
                                e.HasMorePages = True

                                Exit Sub
                            ElseIf INSATUKURUKAESI = 3 Then
                                KeisanBordHyo(e.Graphics)
                                KeisanBordHyoKoreiTokyu21(e.Graphics)
                                INSATUKURUKAESI = 4
                                e.HasMorePages = True

                                Exit Sub

                            ElseIf INSATUKURUKAESI = 4 Then
                                KeisanBordHyo(e.Graphics)
                                KeisanBordHyoKoreiTokyu3(e.Graphics)
                                INSATUNO = 1
                                PrintMaisu = 1
                                INSATUKURUKAESI = 1
                                e.HasMorePages = False

                                Exit Sub
                            End If
                        ElseIf KoreiTokyu = 4 Then

                            ' Four pages, the second to fourth drawn by KeisanBordHyoKoreiTokyu4,
                            ' 41 and 42.
                            If INSATUKURUKAESI = 1 Then

                                KeisanBordHyo(e.Graphics)
                                KeisanBordHyo1(e.Graphics)
                                INSATUKURUKAESI = 2
                                e.HasMorePages = True

                                Exit Sub

                            ElseIf INSATUKURUKAESI = 2 Then
                                KeisanBordHyo(e.Graphics)
                                KeisanBordHyoKoreiTokyu4(e.Graphics)
                                INSATUKURUKAESI = 3
                                e.HasMorePages = True

                                Exit Sub
                            ElseIf INSATUKURUKAESI = 3 Then
                                KeisanBordHyo(e.Graphics)
                                KeisanBordHyoKoreiTokyu41(e.Graphics)
                                INSATUKURUKAESI = 4
                                e.HasMorePages = True

                                Exit Sub

                            ElseIf INSATUKURUKAESI = 4 Then
                                KeisanBordHyo(e.Graphics)
                                KeisanBordHyoKoreiTokyu42(e.Graphics)
                                INSATUNO = 1
                                PrintMaisu = 1
                                INSATUKURUKAESI = 1
                                e.HasMorePages = False

                                Exit Sub
                            End If

                        ElseIf KoreiTokyu = 5 Then

                            ' Four pages, the second to fourth drawn by KeisanBordHyoKoreiTokyu5,
                            ' 51 and 52.
                            If INSATUKURUKAESI = 1 Then

                                KeisanBordHyo(e.Graphics)
                                KeisanBordHyo1(e.Graphics)
                                INSATUKURUKAESI = 2
                                e.HasMorePages = True

                                Exit Sub

                            ElseIf INSATUKURUKAESI = 2 Then
                                KeisanBordHyo(e.Graphics)
                                KeisanBordHyoKoreiTokyu5(e.Graphics)
                                INSATUKURUKAESI = 3
                                e.HasMorePages = True

                                Exit Sub
                            ElseIf INSATUKURUKAESI = 3 Then
                                KeisanBordHyo(e.Graphics)
                                KeisanBordHyoKoreiTokyu51(e.Graphics)
                                INSATUKURUKAESI = 4
                                e.HasMorePages = True

                                Exit Sub

                            ElseIf INSATUKURUKAESI = 4 Then
                                KeisanBordHyo(e.Graphics)
                                KeisanBordHyoKoreiTokyu52(e.Graphics)
                                INSATUNO = 1
                                PrintMaisu = 1
                                INSATUKURUKAESI = 1
                                e.HasMorePages = False

                                Exit Sub
                            End If

                        End If

                    Else

                        INSATUNO = 1
                        PrintMaisu = 1
                        INSATUKURUKAESI = 1
                        e.HasMorePages = False

                    End If
            End Select

        Loop


    End Sub

    Private Sub PrintPreviewDialog1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintPreviewDialog1.Load
        ' In the trial version, the preview's own print button is found by its control names and
        ' disabled. Where the dialog has no tool strip of that name (Mono), the first button of its
        ' tool bar, the print button, is disabled.
        If YukoKigenChk2 = True Then
        Else

            ' Controls("toolStrip1") looks a child up by name, and TryCast yields Nothing when
            ' there is none or it is not a ToolStrip, which sends control to the ToolBar branch.
            Dim previewToolStrip As ToolStrip = TryCast(Me.PrintPreviewDialog1.Controls("toolStrip1"), ToolStrip)
            If previewToolStrip IsNot Nothing Then
                previewToolStrip.Items("printToolStripButton").Enabled = False
            Else
                For Each previewToolBar As ToolBar In Me.PrintPreviewDialog1.Controls.OfType(Of ToolBar)()
                    previewToolBar.Buttons(0).Enabled = False
                Next
            End If
        End If
    End Sub

    Private Sub Radioフォント_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio明朝.CheckedChanged, Radioゴシック.CheckedChanged
        ' InsatuFont is the family KeisanBordHyo uses for all its text except the 体験版 stamp, which
        ' is always set in ＭＳ ゴシック.
        If Radioゴシック.Checked = True Then
            InsatuFont = "ＭＳ ゴシック"
        Else
            InsatuFont = "ＭＳ 明朝"
        End If

    End Sub


    ''' <summary>
    ''' Draws the header shared by every 高齢者 page and leaves class-level layout values (PLeft, PTop,
    ''' InjiTop) set before PrintPage calls the page-specific method. It also advances PrintMaisu,
    ''' so calling it twice on one page would skip a page number.
    ''' </summary>
    Private Sub KeisanBordHyo(ByVal g As Graphics)
        Dim pen1 As Pen
        Dim fnt As Font
        Dim fmt As StringFormat
        Dim PrSize As Single
        Dim Size1 As SizeF
        Dim Xp, Yp As Single
        Dim W_Length As Single

        pen1 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        PrSize = 20
        fnt = New Font(InsatuFont, PrSize, FontStyle.Regular)
        fmt = New StringFormat


        ' From here all coordinates and MeasureString results are in millimetres, while font sizes
        ' stay in points.
        g.PageUnit = GraphicsUnit.Millimeter

        ' Cleared at the start of each page so nothing carries over from the previous one.
        InjiTop = 0
        InjiWW1 = 0
        InjiWW2 = 0
        InjiWW3 = 0


        ' Small offsets are subtracted so offset plus PLeft comes to 20 mm: an offset of 4 gives
        ' PLeft 16. Above 5 a fixed 15 is used, so an offset of 7 puts text 22 mm in. PTop works
        ' the same way with 15 and 10.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If

        W = DATEprint

        PrSize = 8
        fnt.Dispose()
        fnt = New Font(InsatuFont, PrSize, FontStyle.Regular)

        ' The date and Komoku(0) sit in the band above PTop, 10 mm and 7 mm up, in 8 pt.
        Xp = PLeft
        Yp = PTop - 10
        g.DrawString(W, fnt,
             Brushes.Black, Xp, Yp) '  ByVal text As String, ByVal font As Font, ByVal brush As Brush, ByVal x! , ByVal y! )

        W = Komoku(0)

        Xp = PLeft
        Yp = PTop - 7
        g.DrawString(W, fnt,
            Brushes.Black, Xp, Yp) '  ByVal text As String, ByVal font As Font, ByVal brush As Brush, ByVal x! , ByVal y! )

        PrSize = 10.5
        fnt.Dispose()
        fnt = New Font(InsatuFont, PrSize, FontStyle.Regular)

        ' W is built before PrintMaisu is incremented, so the first header shows "- 1" and the
        ' next "- 2".
        W = "- " + CStr(PrintMaisu)
        PrintMaisu += 1
        Size1 = g.MeasureString(W, fnt, 1000, fmt)

        ' Subtracting the measured width right-aligns the number so its right edge sits at PLeft +
        ' 175 mm.
        Xp = PLeft + 175 - Size1.Width
        Yp = PTop - 10
        g.DrawString(W, fnt,
               Brushes.Black, Xp, Yp) '  ByVal text As String, ByVal font As Font, ByVal brush As Brush, ByVal x! , ByVal y! )


        ' When YukoKigenChk2 is False, 体験版 is stamped five times in silver down the page. Each
        ' copy is centred on x = 105 mm (half of A4's 210 mm width), and they run 50 mm apart from
        ' PTop + 40 to PTop + 240. They are drawn before the title and body, so black text lands
        ' on top.
        If YukoKigenChk2 = False Then
            PrSize = 72
            fnt.Dispose()
            fnt = New Font("ＭＳ ゴシック", PrSize, FontStyle.Bold)

            W = "体験版"
            Size1 = g.MeasureString(W, fnt, 5000, fmt)

            Xp = 105 - Size1.Width / 2
            Yp = PTop + 40 - Size1.Height / 2  '本文４０ｍｍはじめ
            g.DrawString(W, fnt,
                        Brushes.Silver, Xp, Yp) '  ByVal text As String, ByVal font As Font, ByVal brush As Brush, ByVal x! , ByVal y! )

            Xp = 105 - Size1.Width / 2
            Yp = PTop + 90 - Size1.Height / 2
            g.DrawString(W, fnt,
                        Brushes.Silver, Xp, Yp) '  ByVal text As String, ByVal font As Font, ByVal brush As Brush, ByVal x! , ByVal y! )

            Xp = 105 - Size1.Width / 2
            Yp = PTop + 140 - Size1.Height / 2
            g.DrawString(W, fnt,
                        Brushes.Silver, Xp, Yp) '  ByVal text As String, ByVal font As Font, ByVal brush As Brush, ByVal x! , ByVal y! )

            Xp = 105 - Size1.Width / 2
            Yp = PTop + 190 - Size1.Height / 2
            g.DrawString(W, fnt,
                        Brushes.Silver, Xp, Yp) '  ByVal text As String, ByVal font As Font, ByVal brush As Brush, ByVal x! , ByVal y! )

            Xp = 105 - Size1.Width / 2
            Yp = PTop + 240 - Size1.Height / 2
            g.DrawString(W, fnt,
                        Brushes.Silver, Xp, Yp) '  ByVal text As String, ByVal font As Font, ByVal brush As Brush, ByVal x! , ByVal y! )
        End If


        PrSize = 12
        fnt.Dispose()
        fnt = New Font(InsatuFont, PrSize, FontStyle.Regular)
        W = "高齢者の配慮"
        Size1 = g.MeasureString(W, fnt, 5000, fmt)
        ' Centred within a 180 mm text width that starts at PLeft.
        Xp = PLeft + ((180 - Size1.Width) / 2)
        Yp = PTop + 5
        g.DrawString(W, fnt,
                     Brushes.Black, Xp, Yp) '  ByVal text As String, ByVal font As Font, ByVal brush As Brush, ByVal x! , ByVal y! )

        ' Top of the body area, 15 mm below PTop, left for the drawing done after this method.
        InjiTop = PTop + 15

        fnt.Dispose()
        fmt.Dispose()
        pen1.Dispose()


    End Sub


End Class
