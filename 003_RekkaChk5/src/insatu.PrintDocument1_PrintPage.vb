' Builds a print preview for a wood-degradation report and draws its pages in millimetres. The
' preview button checks the chosen printer, paper source and sections. It takes the printer's
' margin offsets, resets the page counters and opens the preview. PrintDocument1_PrintPage then
' steps through a cover page and one page or four pages of degradation tables, picked by
' RekkaTokyu, and tracks its place in INSATUNO and INSATUKURUKAESI between calls. On each table
' page, KeisanBordHyo must run first: it sets the PLeft and PTop margins and the InjiTop cursor.
' The table methods then read those values and move the cursor down the page.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    '
    '印刷ボタンを有効にしてクリック
    '
    Private Sub Buttonプレビュー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonプレビュー.Click

        ' Syoriflg is a found flag: it starts at 1 ("not found") and each search loop sets it to 0
        ' on a match.
        Dim Syoriflg, i As Integer
        Dim PrinterName, prnKami As String
        Dim paper As Drawing.Printing.PaperSize

        PrinterName = Comboプリンター.Text
        prnKami = Combo給紙.Text
        Dim WkStr As String = ""

        ' At least one section must be chosen; otherwise the page handler would have nothing to
        ' draw.
        If Check表紙.Checked = False And Check劣化軽減.Checked = False Then
            MessageBox.Show("印刷する項目が、選択されていません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' DATEinsatu is 0 for date and time (Now) and 1 for date only (Today). When date printing
        ' is off, an empty string is stored, so the header's date line draws nothing.
        If DATEinsatuCHK = 1 Then
            If DATEinsatu = 0 Then
                DATEprint = Now
            Else
                DATEprint = Today()
            End If
        Else
            DATEprint = ""
        End If
        PrinterName = Comboプリンター.Text
        prnKami = Combo給紙.Text
        If PrinterName = "" Then
            MessageBox.Show("プリンターが選択されていません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' InStr does a substring test, so a typed name that is only part of a listed printer name
        ' still passes. An empty combo list always fails.
        Syoriflg = 1
        For i = 0 To Comboプリンター.Items.Count - 1
            If InStr(Comboプリンター.Items.Item(i).ToString, PrinterName) > 0 Then
                Syoriflg = 0
                Exit For
            End If
        Next
        If Syoriflg = 1 Then
            MessageBox.Show("選択されているプリンターがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The paper source text gets the same substring test against the source list.
        Syoriflg = 1
        For i = 0 To Combo給紙.Items.Count - 1
            If InStr(Combo給紙.Items.Item(i).ToString, prnKami) > 0 Then
                Syoriflg = 0
                Exit For
            End If
        Next

        If Syoriflg = 1 Then
            MessageBox.Show("選択されている給紙が出来ません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The paper size list is filled only after the printer is set, so it shows that printer's
        ' sizes.
        PrintDocument1.PrinterSettings.PrinterName = PrinterName

        用紙選択List.Items.Clear()
        For Each paper In PrintDocument1.PrinterSettings.PaperSizes ' 用紙でループして
            用紙選択List.Items.Add(paper)

        Next

        ' The first size whose text contains "A4" is selected. If none matches, the cleared list
        ' keeps no selection.
        For i = 0 To 用紙選択List.Items.Count - 1
            If InStr(用紙選択List.Items.Item(i).ToString, "A4") > 0 Then
                用紙選択List.SelectedIndex = i
                Exit For
            End If
        Next

        PrOffsetX = 0
        PrOffsetY = 0

        ' PrintableArea is in hundredths of an inch, and 0.254 converts it to millimetres. For
        ' example, 25 becomes 6.35, which rounds to 6 mm. These offsets come from the default page
        ' settings before the paper size below is applied.
        PrOffsetX = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.X * 0.254, 0)
        PrOffsetY = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.Y * 0.254, 0)
        PrWidth = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.Width * 0.254, 0)
        PrHeight = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.Height * 0.254, 0)

        ' The selected list items are the PaperSize and source objects themselves, so they can be
        ' assigned straight back to the page settings.
        PrintDocument1.DefaultPageSettings.PaperSize = 用紙選択List.SelectedItem
        PrintDocument1.DefaultPageSettings.Landscape = False
        PrintDocument1.DefaultPageSettings.PaperSource = 給紙SUBList.SelectedItem

        ' INSATUNO is the section (1 = cover, 2 = degradation tables), PrintMaisu is the printed
        ' page number, and INSATUKURUKAESI is the page within the section. All three must start at
        ' 1 or the preview begins mid-document.
        INSATUNO = 1
        PrintMaisu = 1
        INSATUKURUKAESI = 1
        PrintPreviewDialog1.PrintPreviewControl.StartPage = 0

        'PrintPreviewDialog1を最大画面表示
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized

        PrintDocument1.DefaultPageSettings.Landscape = False
        ' Komoku(0) also appears as the header title line on each table page.
        PrintDocument1.DocumentName = Komoku(0)
        'PrintPreviewDialog1のドキュメントにPrintDocument1を設定
        PrintPreviewDialog1.Document = PrintDocument1
        'アンチエイリアスを設定する
        PrintPreviewDialog1.UseAntiAlias = True
        'プレビュー画面をタスクバーに表示する
        PrintPreviewDialog1.ShowInTaskbar = True

        ' The preview raises PrintPage once per page. Printing from the preview raises it again,
        ' which is why the handler resets the counters at the end.
        PrintPreviewDialog1.ShowDialog()

    End Sub

    Private Sub Buttonキャンセル_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonキャンセル.Click
        Me.Close()
    End Sub

    '
    '日付印刷
    '
    Private Sub Check日付印刷_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check日付印刷.CheckedChanged
        ' Turning date printing on enables the choice and defaults it to date and time (0).
        ' Turning it off clears both radios and stores 99, which matches neither 0 nor 1.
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

    ''' <summary>
    ''' One handler serves both radios. When a change leaves neither checked, DATEinsatu keeps its
    ''' last value.
    ''' </summary>
    Private Sub Radio日時_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio日時.CheckedChanged, Radio日付.CheckedChanged

        If Radio日時.Checked = True Then
            DATEinsatu = 0
        Else
            If Radio日付.Checked = True Then
                DATEinsatu = 1
            End If
        End If

    End Sub


    Private Sub PrintPreviewDialog1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewDialog1.Load

        ' YukoKigenChk2 True means a licensed copy, and the preview's print button is then left
        ' alone.
        If YukoKigenChk2 = True Then
        Else
            ' Trial copy: the preview's own print button is found by its internal control names
            ' and disabled. Where the dialog has no tool strip of that name (Mono), the first
            ' button of its tool bar, the print button, is disabled.
            Dim PreviewToolStrip As ToolStrip = TryCast(PrintPreviewDialog1.Controls("toolStrip1"), ToolStrip)
            If PreviewToolStrip IsNot Nothing Then
                PreviewToolStrip.Items("printToolStripButton").Enabled = False
            Else
                For Each previewToolBar As ToolBar In Me.PrintPreviewDialog1.Controls.OfType(Of ToolBar)()
                    previewToolBar.Buttons(0).Enabled = False
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' PLeft and PTop are the page margins in millimetres, set by KeisanBordHyo and read by each
    ''' later table method on the same page.
    ''' </summary>
    Dim PLeft, PTop As Object
    ''' <summary>
    ''' DATEprint holds a date, a date with time, or an empty string, and the header draws it as
    ''' text.
    ''' </summary>
    Dim DATEprint As Object
    '
    '印刷ドキュメントの印刷ページのイベントに追加
    '
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
' Jumping back to STOP10 re-runs the dispatch after a counter has changed, so a skipped section
' falls through to the next one within the same page event.
STOP10:
        Select Case INSATUNO

            ' If the cover is unchecked, INSATUNO moves to 2 and the same page is used for the
            ' tables.
            Case 1   '表紙
                If Check表紙.Checked = False Then
                    INSATUNO = INSATUNO + 1
                    GoTo STOP10
                End If
                表紙作成(e.Graphics)
                ' With no table section, the cover is the only page. The counters are reset so the
                ' next run starts over.
                If Check劣化軽減.Checked = False Then
                    INSATUNO = 1
                    PrintMaisu = 1
                    INSATUKURUKAESI = 1
                    e.HasMorePages = False
                    Exit Sub
                End If
                INSATUNO = INSATUNO + 1
                e.HasMorePages = True
            Case 2
                If Check劣化軽減.Checked = True Then

                    ' Grade 1 fits on one page: header, overview and a single table block.
                    If RekkaTokyu = 1 Then   '劣化軽減等級
                        KeisanBordHyo(e.Graphics)
                        KeisanBordHyo1(e.Graphics)
                        KeisanBordHyoRekka3(e.Graphics)
                        INSATUNO = 1
                        PrintMaisu = 1
                        INSATUKURUKAESI = 1
                        e.HasMorePages = False

                    ElseIf RekkaTokyu = 2 Then

                        ' Grades 2 and 3 take four pages. Each call draws one page and advances
                        ' INSATUKURUKAESI, and the fourth page resets everything and ends the job.
                        ' Only the first page carries the overview and the grade-specific block,
                        ' which differs between 2 and 3.
                        If INSATUKURUKAESI = 1 Then
                            KeisanBordHyo(e.Graphics)
                            KeisanBordHyo1(e.Graphics)
                            KeisanBordHyoRekkaTokyu21(e.Graphics)
                            KeisanBordHyoRekka1(e.Graphics)
                            INSATUKURUKAESI = 2
                            e.HasMorePages = True

                        ElseIf INSATUKURUKAESI = 2 Then
                            KeisanBordHyo(e.Graphics)
                            KeisanBordHyoRekka11(e.Graphics)
                            KeisanBordHyoRekkaTokyu22(e.Graphics)
                            INSATUKURUKAESI = 3
                            e.HasMorePages = True

                        ElseIf INSATUKURUKAESI = 3 Then
                            KeisanBordHyo(e.Graphics)
                            KeisanBordHyoRekka2(e.Graphics)
                            INSATUKURUKAESI = 4
                            e.HasMorePages = True

                        ElseIf INSATUKURUKAESI = 4 Then
                            KeisanBordHyo(e.Graphics)
                            KeisanBordHyoRekka21(e.Graphics)
                            KeisanBordHyoRekka3(e.Graphics)
                            INSATUNO = 1
                            PrintMaisu = 1
                            INSATUKURUKAESI = 1
                            e.HasMorePages = False
                        Else
                            GoTo STOP10
                        End If
                    ElseIf RekkaTokyu = 3 Then

                        If INSATUKURUKAESI = 1 Then
                            KeisanBordHyo(e.Graphics)
                            KeisanBordHyo1(e.Graphics)
                            KeisanBordHyoRekkaTokyu31(e.Graphics)
                            KeisanBordHyoRekka1(e.Graphics)
                            INSATUKURUKAESI = 2
                            e.HasMorePages = True


                        ElseIf INSATUKURUKAESI = 2 Then
                            KeisanBordHyo(e.Graphics)
                            KeisanBordHyoRekka11(e.Graphics)
                            KeisanBordHyoRekkaTokyu32(e.Graphics)
                            INSATUKURUKAESI = 3
                            e.HasMorePages = True

                        ElseIf INSATUKURUKAESI = 3 Then
                            KeisanBordHyo(e.Graphics)
                            KeisanBordHyoRekka2(e.Graphics)
                            INSATUKURUKAESI = 4
                            e.HasMorePages = True

                        ElseIf INSATUKURUKAESI = 4 Then
                            KeisanBordHyo(e.Graphics)
                            KeisanBordHyoRekka21(e.Graphics)
                            KeisanBordHyoRekka3(e.Graphics)
                            INSATUNO = 1
                            PrintMaisu = 1
                            INSATUKURUKAESI = 1
                            e.HasMorePages = False
                        Else
                            GoTo STOP10
                        End If
                    Else
                        GoTo STOP10
                    End If
                Else
                    ' Tables unchecked: the counters are reset and the dispatch re-runs from the
                    ' cover case.
                    INSATUNO = 1
                    PrintMaisu = 1
                    INSATUKURUKAESI = 1
                    e.HasMorePages = False
                    GoTo STOP10
                End If
            Case Else
                GoTo STOP10
        End Select

    End Sub
    ''
    ''フォント変更
    ''
    Private Sub Radioフォント_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio明朝.CheckedChanged, Radioゴシック.CheckedChanged
        ' InsatuFont is the family name that each drawing method uses when it builds its fonts.
        If Radioゴシック.Checked = True Then
            InsatuFont = "ＭＳ ゴシック"
        Else
            InsatuFont = "ＭＳ 明朝"
        End If
    End Sub

    ''' <summary>
    ''' Draws the header shared by every table page and sets the margins and cursor that the other
    ''' drawing methods depend on.
    ''' </summary>
    Private Sub KeisanBordHyo(g As Drawing.Graphics)
        Dim FONT As System.Drawing.Font
        Dim FONTsize As Single
        Dim Pn As New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        FONTsize = 20
        FONT = New System.Drawing.Font(InsatuFont, FONTsize, System.Drawing.FontStyle.Regular)
        Dim posX, posY As Single
        Dim sizeRECT As SizeF           '高さと幅
        Dim stringFormat As New StringFormat
        ' Every coordinate below is in millimetres because of this unit setting.
        g.PageUnit = GraphicsUnit.Millimeter

        InjiTop = 0
        InjiWW1 = 0
        InjiWW2 = 0
        InjiWW3 = 0

        ' A small hardware offset is subtracted so content lands about 20 mm from the paper edge.
        ' For example, an offset of 4 gives PLeft 16. Larger offsets use a fixed 15 mm.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        ' The top margin works the same way: an offset of 3 gives PTop 12, and anything above 5
        ' gives 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If

        ' The date and the title sit 10 mm and 7 mm above PTop, in the top margin.
        W = DATEprint
        FONTsize = 8
        FONT.Dispose()
        FONT = New System.Drawing.Font(InsatuFont, FONTsize, System.Drawing.FontStyle.Regular)
        posX = PLeft
        posY = PTop - 10
        g.DrawString(W, FONT, Brushes.Black, posX, posY)

        W = Komoku(0)
        posX = PLeft
        posY = PTop - 7
        g.DrawString(W, FONT, Brushes.Black, posX, posY)


        FONTsize = 10.5
        FONT.Dispose()
        FONT = New System.Drawing.Font(InsatuFont, FONTsize, System.Drawing.FontStyle.Regular)
        ' The page number is read and then incremented, so each call of this method numbers one
        ' page.
        W = "- " & PrintMaisu
        PrintMaisu = PrintMaisu + 1
        sizeRECT = g.MeasureString(W, FONT, 1000, stringFormat)
        ' The text is right-aligned to PLeft + 175 by subtracting its measured width. For example,
        ' a width of 8 mm puts it at PLeft + 167.
        posX = PLeft + 175 - sizeRECT.Width
        posY = PTop - 10
        g.DrawString(W, FONT, Brushes.Black, posX, posY)

        ' In an unlicensed copy, five silver watermark lines are drawn 50 mm apart, from PTop + 40
        ' to PTop + 240. Each is centred on x = 105, half the 210 mm A4 width.
        If YukoKigenChk2 = False Then
            FONTsize = 72
            FONT.Dispose()
            FONT = New System.Drawing.Font("ＭＳ ゴシック", FONTsize, System.Drawing.FontStyle.Bold)
            W = "体験版"
            sizeRECT = g.MeasureString(W, FONT, 5000, stringFormat)
            posX = 210 / 2 - sizeRECT.Width / 2
            posY = PTop + 40 - sizeRECT.Height / 2
            g.DrawString(W, FONT, Brushes.Silver, posX, posY)
            posX = 210 / 2 - sizeRECT.Width / 2
            posY = PTop + 90 - sizeRECT.Height / 2
            g.DrawString(W, FONT, Brushes.Silver, posX, posY)
            posX = 210 / 2 - sizeRECT.Width / 2
            posY = PTop + 140 - sizeRECT.Height / 2
            g.DrawString(W, FONT, Brushes.Silver, posX, posY)
            posX = 210 / 2 - sizeRECT.Width / 2
            posY = PTop + 190 - sizeRECT.Height / 2
            g.DrawString(W, FONT, Brushes.Silver, posX, posY)
            posX = 210 / 2 - sizeRECT.Width / 2
            posY = PTop + 240 - sizeRECT.Height / 2
            g.DrawString(W, FONT, Brushes.Silver, posX, posY)
        End If
        FONTsize = 12
        FONT.Dispose()
        FONT = New System.Drawing.Font(InsatuFont, FONTsize, System.Drawing.FontStyle.Regular)
        W = "劣　化　軽　減"
        sizeRECT = g.MeasureString(W, FONT, 5000, stringFormat)
        ' The title is centred over the 180 mm width that the tables use.
        posX = PLeft + (180 - sizeRECT.Width) / 2
        posY = PTop + 5
        g.DrawString(W, FONT, Brushes.Black, posX, posY)


        ' InjiTop is the vertical cursor that the following table methods start from and move down
        ' the page.
        InjiTop = PTop + 15
        FONT.Dispose()
        Pn.Dispose()
        stringFormat.Dispose()
    End Sub

    ''' <summary>
    ''' Draws the overview row: a heading, then a two-column box holding the grade label and its
    ''' description for the current RekkaTokyu.
    ''' </summary>
    Private Sub KeisanBordHyo1(g As Drawing.Graphics)
        Dim FONT As System.Drawing.Font
        Dim FONTsize As Single
        Dim Pn As New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        FONTsize = 20
        FONT = New System.Drawing.Font(InsatuFont, FONTsize, System.Drawing.FontStyle.Regular)
        Dim posX, posY As Single
        Dim sizeRECT As SizeF           '高さと幅
        Dim stringFormat As New StringFormat
        g.PageUnit = GraphicsUnit.Millimeter

        Pn.Width = 0.1

        FONTsize = 9
        FONT.Dispose()
        FONT = New System.Drawing.Font(InsatuFont, FONTsize, System.Drawing.FontStyle.Regular)
        W = "*"
        ' A measured "*" gives the text height. Subtracting half of it centres each string on the
        ' InjiTop line.
        sizeRECT = g.MeasureString(W, FONT, 5000, stringFormat)

        W = "概　要"
        posX = PLeft + 10
        posY = InjiTop - sizeRECT.Height / 2
        g.DrawString(W, FONT, Brushes.Black, posX, posY)

        InjiTop = InjiTop + 4
        ' InjiWW1 keeps the box's top edge so the vertical borders can be drawn once the bottom is
        ' known.
        InjiWW1 = InjiTop
        g.DrawLine(Pn, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5

        W = "劣化軽減等級"
        posX = PLeft + 10
        posY = InjiTop - sizeRECT.Height / 2
        g.DrawString(W, FONT, Brushes.Black, posX, posY)

        If RekkaTokyu = 1 Then
            W = "等級１：建築基準法に定める対策"
        End If
        If RekkaTokyu = 2 Then
            W = "等級２：構造躯体が２世代（５０年～６０年）もつ対策"
        End If
        If RekkaTokyu = 3 Then
            W = "等級３：構造躯体が３世代（７５年～９０年）もつ対策"
        End If

        ' The description starts at PLeft + 70, to the right of the column divider drawn at PLeft
        ' + 60.
        posX = PLeft + 70
        posY = InjiTop - sizeRECT.Height / 2
        g.DrawString(W, FONT, Brushes.Black, posX, posY)
        InjiTop = InjiTop + 3.5

        g.DrawLine(Pn, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' The outer sides and the divider run from the top edge in InjiWW1 to the final InjiTop.
        ' The row is 3.5 + 3.5 = 7 mm tall.
        g.DrawLine(Pn, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(Pn, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        g.DrawLine(Pn, PLeft + 60, InjiWW1, PLeft + 60, InjiTop)
        FONT.Dispose()
        Pn.Dispose()
        stringFormat.Dispose()

    End Sub

    ''' <summary>
    ''' Draws the sill-treatment block: a heading followed by a box of explanatory lines, continuing
    ''' from the InjiTop left by earlier methods.
    ''' </summary>
    Private Sub KeisanBordHyoRekka1(g As Drawing.Graphics)
        Dim FONT As System.Drawing.Font
        Dim FONTsize As Single
        Dim Pn As New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        FONTsize = 20
        FONT = New System.Drawing.Font(InsatuFont, FONTsize, System.Drawing.FontStyle.Regular)
        Dim posX, posY As Single
        Dim sizeRECT As SizeF           '高さと幅
        Dim stringFormat As New StringFormat
        g.PageUnit = GraphicsUnit.Millimeter

        Pn.Width = 0.1

        FONTsize = 9
        FONT.Dispose()
        FONT = New System.Drawing.Font(InsatuFont, FONTsize, System.Drawing.FontStyle.Regular)
        ' A 5 mm gap separates this block from the one above it.
        InjiTop = InjiTop + 5
        W = "*"
        sizeRECT = g.MeasureString(W, FONT, 5000, stringFormat)

        W = "ロ．土台の防腐防蟻の基準"
        posX = PLeft + 10
        posY = InjiTop - sizeRECT.Height / 2
        g.DrawString(W, FONT, Brushes.Black, posX, posY)
        InjiTop = InjiTop + 4

        InjiWW1 = InjiTop
        g.DrawLine(Pn, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5

        ' DrawString at a point does not wrap, so the text is split into fixed lines placed 4 mm
        ' apart. Any change to the wording must keep each line within the 180 mm box.
        W = "・土台は、土台に接する外壁の下端に水切りを設け、かつ次のいずれかの防腐防蟻上有効な措置を行うこと。"
        posX = PLeft + 2
        posY = InjiTop - sizeRECT.Height / 2
        g.DrawString(W, FONT, Brushes.Black, posX, posY)
        InjiTop = InjiTop + 4
        W = "　　ａ．土台に、ヒノキ、ヒバ、ベイヒ、ベイスギ、ケヤキ、クリ、ベイヒバ、タイワンヒノキ、ウェスタスタンレッド"
        posX = PLeft + 2
        posY = InjiTop - sizeRECT.Height / 2
        g.DrawString(W, FONT, Brushes.Black, posX, posY)
        InjiTop = InjiTop + 4
        W = "　　　　シーダーのいずれかの樹種の製材を用いる。（これらの他に同等と見なされるものについては、評価方法基準の"
        posX = PLeft + 2
        posY = InjiTop - sizeRECT.Height / 2
        g.DrawString(W, FONT, Brushes.Black, posX, posY)
        InjiTop = InjiTop + 4
        W = "　　　　解説書を参照）"
        posX = PLeft + 2
        posY = InjiTop - sizeRECT.Height / 2
        g.DrawString(W, FONT, Brushes.Black, posX, posY)
        InjiTop = InjiTop + 4
        W = "　　ｂ．Ｋ３相当以上の防腐・防蟻処理（注６）"
        posX = PLeft + 2
        posY = InjiTop - sizeRECT.Height / 2
        g.DrawString(W, FONT, Brushes.Black, posX, posY)
        InjiTop = InjiTop + 4
        W = "　　　　（ただし北海道、青森は、Ｋ２相当以上の防腐処理）"
        posX = PLeft + 2
        posY = InjiTop - sizeRECT.Height / 2
        g.DrawString(W, FONT, Brushes.Black, posX, posY)

        ' Half a row of padding is added below the last line before the box is closed. Only left
        ' and right sides are drawn here, because this box has no column divider.
        InjiTop = InjiTop + 3.5
        g.DrawLine(Pn, PLeft, InjiTop, PLeft + 180, InjiTop)

        g.DrawLine(Pn, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(Pn, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        FONT.Dispose()
        Pn.Dispose()
        stringFormat.Dispose()
    End Sub

End Class
