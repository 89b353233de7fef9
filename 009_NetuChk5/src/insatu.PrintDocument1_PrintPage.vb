' Sets up and runs the print preview of the measurement report on the insatu form, and draws its
' pages. The preview button checks the chosen items, printer and paper tray, configures
' PrintDocument1 (printer, A4 paper, portrait, tray, printable-area offsets) and resets three
' shared counters before opening the modal preview. The preview then raises PrintPage once per
' page; that handler is a state machine on INSATUNO (cover or measurement section) and
' INSATUKURUKAESI (page within the section), drawing one page per call. On the last page it resets
' all counters, so the next run starts again from the cover. The check box and radio handlers only
' set the shared date and font fields.
Imports System.Drawing.Printing
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    '印刷＿プレビュー

    Private Sub Buttonプレビュー_Click(sender As System.Object, e As System.EventArgs) Handles Buttonプレビュー.Click
        Dim selectprinter As String = Comboプリンター.Text
        Dim selectkami As String = Combo給紙.Text
        Dim X As Integer
        Dim paper As PaperSize
        Dim PrinterPort As String
        PrinterPort = ""
        ' At least one of the two sections must be chosen. Otherwise the page handler would have
        ' nothing to draw.
        If Check表紙.Checked = False And Check温熱環境.Checked = False Then
            MessageBox.Show("印刷する項目が、選択されていません。", _
                            "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' DATEinsatuCHK comes from the date check box, and DATEinsatu from the radio pair: 0 gives
        ' date and time, 1 gives date only. With the check box off, DATEprint is blanked.
        If DATEinsatuCHK = 1 Then
            If DATEinsatu = 0 Then
                DATEprint = Now
            Else
                DATEprint = Today
            End If
        Else
            DATEprint = ""
        End If
        selectprinter = Comboプリンター.Text
        selectkami = Combo給紙.Text
        If selectprinter = "" Then
            MessageBox.Show("プリンターが選択されていません。", _
                            "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Finds the first list entry whose text contains the chosen printer text. This is a
        ' substring match, so a partial name also counts as found.
        For X = 0 To Comboプリンター.Items.Count - 1
            If (InStr((Comboプリンター.Items(X).ToString), (selectprinter))) > 0 Then
                Exit For
            End If
        Next X
        ' A For loop that runs to the end without Exit For leaves X at Count. For example, with 3
        ' printers and no match, X ends at 3, and 3 <= 2 is false, so the message is shown.
        If Not X <= Comboプリンター.Items.Count - 1 Then
            MessageBox.Show("選択されているプリンターがありません。", _
                            "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The tray text is checked the same way as the printer: the first entry containing it
        ' wins, and X = Count means no match.
        For X = 0 To Combo給紙.Items.Count - 1
            If (InStr((Combo給紙.Items(X).ToString), (selectkami))) > 0 Then
                Exit For
            End If
        Next X
        If Not X <= Combo給紙.Items.Count - 1 Then
            MessageBox.Show("選択されている給紙が出来ません。", _
                            "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Setting the printer name first makes the PaperSizes and DefaultPageSettings read below
        ' describe that printer.
        PrintDocument1.PrinterSettings.PrinterName = selectprinter
        ' * PrinterのPaperSizeの取得
        '用紙名をリストに追加
        用紙選択List.Items.Clear()
        ' The list holds the PaperSize objects themselves, so SelectedItem can be cast straight
        ' back to a PaperSize.
        For Each paper In PrintDocument1.PrinterSettings.PaperSizes
            用紙選択List.Items.Add(paper)
        Next
        ' Picks the first paper whose text contains A4. Any earlier match wins, and no match
        ' leaves the list without a selection.
        For X = 0 To 用紙選択List.Items.Count - 1
            If (InStr((用紙選択List.Items(X).ToString), ("A4"))) > 0 Then
                用紙選択List.SelectedIndex = X
                Exit For
            End If
        Next X

        'DefaultPageSettingsを取得する
        PrOffsetX = 0
        ' These offsets are read before the A4 size is applied, so they describe the printer's
        ' default paper.
        PrOffsetY = 0
        ' PrintableArea is in hundredths of an inch, and multiplying by 0.254 converts it to
        ' millimetres. For example, 25 hundredths is 6.35 mm, which CInt rounds to 6.
        PrOffsetX = CInt(PrintDocument1.DefaultPageSettings.PrintableArea.X * 0.254)
        PrOffsetY = CInt(PrintDocument1.DefaultPageSettings.PrintableArea.Y * 0.254)
        PrWidth = CInt(PrintDocument1.DefaultPageSettings.PrintableArea.Width * 0.254)
        PrHeight = CInt(PrintDocument1.DefaultPageSettings.PrintableArea.Height * 0.254)
        ' Applies the A4 entry chosen above to every page of this document.
        PrintDocument1.DefaultPageSettings.PaperSize = CType(用紙選択List.SelectedItem, System.Drawing.Printing.PaperSize)
        '印刷の向き縦
        PrintDocument1.DefaultPageSettings.Landscape = False
        '給紙の設定
        PrintDocument1.DefaultPageSettings.PaperSource = CType(給紙SUBList.SelectedItem, System.Drawing.Printing.PaperSource)
        ' Starts the page state machine at the cover step (INSATUNO 1) and the first page of the
        ' measurement section. PrintPage depends on these being 1 when the preview begins.
        INSATUNO = 1
        PrintMaisu = 1
        INSATUKURUKAESI = 1
        ' * プレビュー画面の表示（これがないとプレビュー画面は開かない）
        Me.PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
        Me.PrintPreviewDialog1.WindowState = FormWindowState.Maximized
        ' True = 最大までプレビュー画面を大きくする
        ' False = プレビュー画面は小さい（推奨）
        PrintDocument1.DefaultPageSettings.Landscape = False

        ' * 印刷ドキュメントの名前
        PrintDocument1.DocumentName = Komoku(0)
        ' * プレビュー画面を開く時に、使われる印刷ドキュメントを設定
        Me.PrintPreviewDialog1.Document = Me.PrintDocument1
        ' * True = プレビューで文字をくっきり表示される
        Me.PrintPreviewDialog1.UseAntiAlias = True

        ' * タスクバーフォームのボタンを表示する (省略可)
        Me.PrintPreviewDialog1.ShowInTaskbar = True
        ' The dialog is modal. While it renders, it raises PrintDocument1.PrintPage once per page
        ' until HasMorePages is False.
        PrintPreviewDialog1.ShowDialog()
    End Sub

    Private Sub Buttonキャンセル_Click(sender As System.Object, e As System.EventArgs) Handles Buttonキャンセル.Click
        Close()
    End Sub

    ''' <summary>
    ''' DATEinsatu is 0 for date and time, 1 for date only, and 99 when the date is off. Turning the
    ''' check box on selects the date-and-time radio by default.
    ''' </summary>
    Private Sub Check日付印刷_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Check日付印刷.CheckedChanged
        If Check日付印刷.Checked = True Then
            DATEinsatuCHK = 1
            Group日付印刷.Enabled = True
            Radio日時.Checked = True
            DATEinsatu = 0
        Else
            DATEinsatuCHK = 0
            Group日付印刷.Enabled = False
            ' Clearing both radios leaves DATEinsatu unchanged in the radio handler, so the 99 set
            ' just after is what remains.
            Radio日時.Checked = False
            Radio日付.Checked = False
            DATEinsatu = 99
        End If
    End Sub

    ''' <summary>
    ''' One handler serves both radios. A radio being unchecked also fires it, but only the checked
    ''' one decides the value.
    ''' </summary>
    Private Sub Radio日時_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Radio日付.CheckedChanged, Radio日時.CheckedChanged
        If Radio日時.Checked = True Then
            DATEinsatu = 0
        ElseIf Radio日付.Checked = True Then
            DATEinsatu = 1
        End If
    End Sub


    Private Sub PrintPreviewDialog1_Load(sender As Object, e As System.EventArgs) Handles PrintPreviewDialog1.Load
        ' When the licence check fails, the print button in the preview's own toolbar is disabled.
        ' Both are found by their internal control names. Where the dialog has no tool strip of
        ' that name (Mono), the first button of its tool bar, the print button, is disabled.
        If YukoKigenChk2 = True Then
        Else
            ' TryCast gives Nothing when the control is missing or is not a ToolStrip. That sends
            ' the code to the ToolBar search.
            Dim ts As ToolStrip = TryCast(PrintPreviewDialog1.Controls.Item("toolStrip1"), ToolStrip)
            If ts IsNot Nothing Then
                ts.Items.Item("printToolStripButton").Enabled = False
            Else
                For Each previewToolBar As ToolBar In Me.PrintPreviewDialog1.Controls.OfType(Of ToolBar)()
                    previewToolBar.Buttons(0).Enabled = False
                Next
            End If
        End If
    End Sub

    '計測データ印刷
    Private Sub PrintDocument1_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' One call draws exactly one page and leaves by Exit Sub. The loop lets step 1 fall
        ' through to step 2 in the same call when the cover is not selected.
        Do
            Select Case INSATUNO
                Case 1
                    ' The cover is its own page. If the measurement section is not selected, it is
                    ' also the last page, so the counters are reset here.
                    If Check表紙.Checked = True Then
                        '東京都の印刷項目
                        表紙作成(e.Graphics)
                        If Check温熱環境.Checked = False Then
                            INSATUNO = 1
                            PrintMaisu = 1
                            INSATUKURUKAESI = 1
                            e.HasMorePages = False
                        Else
                            INSATUNO = INSATUNO + 1
                            e.HasMorePages = True
                        End If
                        Exit Sub
                    End If
                    ' No cover was requested, so the loop goes straight to step 2 and the first
                    ' page comes from the measurement section.
                    INSATUNO = INSATUNO + 1

                Case 2
                    '温熱環境を実測する場合
                    If Check温熱環境.Checked = True Then
                        ' Tokyu sets how many pages the section has: 2 for Tokyu 2, 4 for Tokyu 3,
                        ' and 4 or 5 for Tokyu 4. INSATUKURUKAESI counts the page within it, and
                        ' the first page of each also gets the KeisanBordHyoKubun block.
                        If Tokyu = 2 Then
                            Select Case INSATUKURUKAESI
                                Case 1
                                    KeisanBordHyo2(e.Graphics)
                                    KeisanBordHyoKubun(e.Graphics)
                                    INSATUKURUKAESI = 2
                                    e.HasMorePages = True
                                    Exit Sub
                                Case 2
                                    KeisanBordHyo2a(e.Graphics)
                                    INSATUNO = 1
                                    PrintMaisu = 1
                                    INSATUKURUKAESI = 1
                                    ' This is the last page, so the counters are reset and a later
                                    ' preview or print starts again from the cover.
                                    e.HasMorePages = False
                                    Exit Sub
                            End Select
                        ElseIf Tokyu = 3 Then
                            Select Case INSATUKURUKAESI
                                Case 1
                                    KeisanBordHyo3(e.Graphics)
                                    KeisanBordHyoKubun(e.Graphics)
                                    INSATUKURUKAESI = 2
                                    e.HasMorePages = True
                                    Exit Sub
                                Case 2
                                    KeisanBordHyo3a(e.Graphics)
                                    INSATUKURUKAESI = 3
                                    e.HasMorePages = True
                                    Exit Sub
                                Case 3
                                    KeisanBordHyo3b(e.Graphics)
                                    INSATUKURUKAESI = 4
                                    e.HasMorePages = True
                                    Exit Sub
                                Case 4
                                    KeisanBordHyo3c(e.Graphics)
                                    INSATUNO = 1
                                    PrintMaisu = 1
                                    INSATUKURUKAESI = 1
                                    e.HasMorePages = False
                                    Exit Sub
                            End Select
                        ElseIf Tokyu = 4 Then
                            ' With Chiiki 3, KeisanBordHyo41 gets a fifth page of its own.
                            ' Otherwise it shares the fourth page with KeisanBordHyo4c.
                            If Chiiki = 3 Then
                                Select Case INSATUKURUKAESI
                                    Case 1
                                        KeisanBordHyo4(e.Graphics)
                                        KeisanBordHyoKubun(e.Graphics)
                                        INSATUKURUKAESI = 2
                                        e.HasMorePages = True
                                        Exit Sub
                                    Case 2
                                        KeisanBordHyo4a(e.Graphics)
                                        INSATUKURUKAESI = 3
                                        e.HasMorePages = True
                                        Exit Sub
                                    Case 3
                                        KeisanBordHyo4b(e.Graphics)
                                        INSATUKURUKAESI = 4
                                        e.HasMorePages = True
                                        Exit Sub
                                    Case 4
                                        KeisanBordHyo4c(e.Graphics)
                                        INSATUKURUKAESI = 5
                                        e.HasMorePages = True
                                        Exit Sub
                                    Case 5
                                        KeisanBordHyo41(e.Graphics)
                                        INSATUNO = 1
                                        PrintMaisu = 1
                                        INSATUKURUKAESI = 1
                                        e.HasMorePages = False
                                        Exit Sub
                                End Select

                            Else
                                Select Case INSATUKURUKAESI
                                    Case 1
                                        KeisanBordHyo4(e.Graphics)
                                        KeisanBordHyoKubun(e.Graphics)
                                        INSATUKURUKAESI = 2
                                        e.HasMorePages = True
                                        Exit Sub
                                    Case 2
                                        KeisanBordHyo4a(e.Graphics)
                                        INSATUKURUKAESI = 3
                                        e.HasMorePages = True
                                        Exit Sub
                                    Case 3
                                        KeisanBordHyo4b(e.Graphics)
                                        INSATUKURUKAESI = 4
                                        e.HasMorePages = True
                                        Exit Sub
                                    Case 4
                                        KeisanBordHyo4c(e.Graphics)
                                        KeisanBordHyo41(e.Graphics)
                                        INSATUNO = 1
                                        PrintMaisu = 1
                                        INSATUKURUKAESI = 1
                                        e.HasMorePages = False
                                        Exit Sub
                                End Select
                            End If
                        End If
                    Else
                        ' Only reached when the cover was not drawn in this call, so nothing
                        ' further is printed and the counters are reset.
                        INSATUNO = 1
                        PrintMaisu = 1
                        INSATUKURUKAESI = 1
                        e.HasMorePages = False
                    End If
            End Select
        Loop
    End Sub

    Private Sub Radioフォント_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Radio明朝.CheckedChanged, Radioゴシック.CheckedChanged
        ' The font name chosen by the radio pair is kept in InsatuFont. Any state other than
        ' Gothic checked gives the Mincho name.
        If Radioゴシック.Checked = True Then
            InsatuFont = "ＭＳ ゴシック"
        Else
            InsatuFont = "ＭＳ 明朝"
        End If
    End Sub
End Class
