' Calculates strip-footing weights and prints the foundation report from the print panel. The
' print button checks the chosen printer, paper feed and A3/A4 paper against the combo and list
' contents, sets up PrintDocument1, then either prints at once or opens a maximised preview.
' PrintDocument1_PrintPage works as a page state machine: INSATUNO selects the section and MMKai
' the sub-page inside the plan sections. The print button resets both values, and the last page
' resets INSATUNO again, so a second run of the same document starts from the cover. Kaidate (0, 1
' or 2) decides how many pages are produced.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to zero at the start of each print; nothing in this class reads it.
    ''' </summary>
    Private PrintMaisu As Integer
    Private INSATUNO As Integer ' 印刷枚数
    ''' <summary>
    ''' These offsets and the printable width and height below are converted from hundredths of an
    ''' inch to millimetres when the paper is chosen.
    ''' </summary>
    Private PrOffsetX As Integer   '印刷左上Ｘ位置 Mili単位
    Private PrOffsetY As Integer   '印刷左上Ｙ位置  Mili単位
    ''' <summary>
    ''' Declared without a type, so it holds Val's Double result (or 1) and is converted implicitly
    ''' when assigned to Copies.
    ''' </summary>
    Private PrinBusu '部数
    Private PrWidth As Integer     '印刷可能幅  Mili単位
    Private PrHeight As Integer    '印刷可能高さ Mili単位

    '----------------------------------------------------------------------------------
    Private Sub Button布基礎重量計算_Click(
                ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles Button布基礎重量計算.Click

        Dim PWeight As Single = 0.0F

        ' The product is scaled to hundredths, raised by 0.9 and truncated, so any small excess
        ' rounds up. For example 12.345 becomes 1234.5 + 0.9 = 1235.4, giving 12.35, while 12.3404
        ' becomes 1234.94, giving 12.34. Text that is not numeric gives Val 0 and a weight of
        ' 0.00.
        PWeight = (Fix(Val(Text布基礎平家長.Text) * Val(Text布基礎単位重.Text) * 100.0 + 0.9)) / 100.0
        Text布基礎平家重.Text = Format(PWeight, "0.00")

        PWeight = (Fix(Val(Text布基礎２階長.Text) * Val(Text布基礎単位重.Text) * 100.0 + 0.9)) / 100.0
        Text布基礎２階重.Text = Format(PWeight, "0.00")

        PWeight = (Fix(Val(Text布基礎無し長.Text) * Val(Text布基礎単位重.Text) * 100.0 + 0.9)) / 100.0
        Text布基礎無し重.Text = Format(PWeight, "0.00")

        ' The total reads back the formatted text boxes, so it adds the already rounded weights,
        ' not the raw products.
        PWeight = Val(Text布基礎平家重.Text) + Val(Text布基礎２階重.Text) + Val(Text布基礎無し重.Text)
        Text布基礎合計重.Text = Format(PWeight, "0.00")

        建物重量計算()

    End Sub
    '----------------------------------------------------------------------------------
    Private Sub Button印刷_Click(
            ByVal sender As System.Object,
            ByVal e As System.EventArgs) Handles Button印刷.Click

        Dim ii As Integer
        Dim strSETTEx As String = ""
        Dim MySize As System.Drawing.Printing.PaperSize '用紙サイズ

        ' Any runtime error from here on jumps to ERROR_PRINT, shows the printer warning and ends
        ' the handler. This includes errors raised while printing or previewing.
        On Error GoTo ERROR_PRINT

        ' Restarts PrintPage at the cover and the first sub-page, so a run that was cut short
        ' earlier cannot leave the sequence midway.
        INSATUNO = 0
        MMKai = 1
        PrintMaisu = 0

        '部数設定
        If Val(Numeric部数.Text) < 1 Then
            ' A count below 1 is forced to one copy and written back to the control. This includes
            ' empty or non-numeric text, for which Val gives 0.
            Numeric部数.Text = 1
            PrinBusu = 1
        Else
            PrinBusu = Val(Numeric部数.Text)
        End If

        'プリンタ名取得
        Pinsatu = Trim(プリンター選択Combo.Text)
        Pinsatu2 = 給紙選択Combo.Text
        If Pinsatu = "" Then
            MessageBox.Show(
            "プリンターが選択されていません。",
            "注意",
            MessageBoxButtons.OK,
            MessageBoxIcon.Warning)
            Exit Sub
        End If

        'プリンター一覧からプリンター名を検索してプリンター取得
        If プリンター選択Combo.Items.Count > 0 Then '１以上ならプリンターは一台以上
            ' Matching uses InStr, so the first item that contains the selected text is taken.
            ' When nothing matches, the loop leaves ii equal to Items.Count. With an empty list ii
            ' stays 0, which is still greater than Count − 1 = −1, so the check below catches both
            ' cases.
            For ii = 0 To プリンター選択Combo.Items.Count - 1
                If InStr(プリンター選択Combo.Items(ii).ToString, Pinsatu) > 0 Then
                    'プリンターが見つかった場合
                    Exit For
                End If
            Next
        End If
        If ii > プリンター選択Combo.Items.Count - 1 Then
            'プリンターがない場合
            MessageBox.Show(
            "選択されているプリンターがありません。",
            "注意",
            MessageBoxButtons.OK,
            MessageBoxIcon.Warning)
            Exit Sub
        End If


        '給紙選択
        If Pinsatu2 <> "" Then
            If 給紙選択Combo.Items.Count > 0 Then '１以上なら給紙は一つ以上
                For ii = 0 To 給紙選択Combo.Items.Count - 1
                    ' The index found here is applied to 給紙SUBList, so that list must hold
                    ' matching entries in the same order. The paper source object is later taken
                    ' from it.
                    If InStr(給紙選択Combo.Items(ii).ToString, Pinsatu2) > 0 Then
                        '給紙が見つかった場合
                        給紙SUBList.SelectedIndex = ii
                        Exit For
                    End If
                Next
            End If
            If ii > 給紙選択Combo.Items.Count - 1 Then
                '給紙がない場合
                MessageBox.Show(
                "選択されている給紙が出来ません。",
                "注意",
                MessageBoxButtons.OK,
                MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If


        'プリンタ名からプリンタードキュメントを記録
        PrintDocument1.PrinterSettings.PrinterName = Pinsatu
        'プリンタで使用できる用紙を調査する
        用紙選択List.Items.Clear()
        ' The list is refilled from the printer just named, so the A3/A4 search below sees only
        ' sizes that printer reports. Items are PaperSize objects and are matched by their
        ' ToString text.
        For Each MySize In PrintDocument1.PrinterSettings.PaperSizes
            用紙選択List.Items.Add(MySize) '用紙サイズ
        Next

        If RadioＡ３版印刷.Checked = True Then
            '用紙選択
            If 用紙選択List.Items.Count > 0 Then '１以上なら用紙は一つ以上
                For ii = 0 To 用紙選択List.Items.Count - 1
                    ' The first entry whose text contains "A3" is chosen, whichever variant the
                    ' printer lists first.
                    If InStr(用紙選択List.Items(ii).ToString, "A3") > 0 Then
                        '紙サイズが見つかった場合
                        用紙選択List.SelectedIndex = ii
                        Exit For
                    End If
                Next
            End If
            If ii > 用紙選択List.Items.Count - 1 Then
                '用紙がない場合
                MessageBox.Show(
                "用紙が選択できません。" & Chr(13) & "印刷を中止します。",
                "注意",
                MessageBoxButtons.OK,
                MessageBoxIcon.Warning)
                Exit Sub
            End If

            PrOffsetX = 0
            PrOffsetY = 0
            ' The A3 size is applied before PrintableArea is read, so the offsets and sizes below
            ' describe that page.
            PrintDocument1.DefaultPageSettings.PaperSize = 用紙選択List.SelectedItem
            ' PrintableArea is in hundredths of an inch, and multiplying by 0.254 gives
            ' millimetres. For example, a width of 1169 becomes 296.9, which is stored as 297 in
            ' the Integer field.
            PrOffsetX = PrintDocument1.DefaultPageSettings.PrintableArea.X * 0.254
            PrOffsetY = PrintDocument1.DefaultPageSettings.PrintableArea.Y * 0.254
            PrWidth = PrintDocument1.DefaultPageSettings.PrintableArea.Width * 0.254
            PrHeight = PrintDocument1.DefaultPageSettings.PrintableArea.Height * 0.254
        Else

            '用紙選択
            If 用紙選択List.Items.Count > 0 Then '１以上なら用紙は一つ以上
                For ii = 0 To 用紙選択List.Items.Count - 1
                    If InStr(用紙選択List.Items(ii).ToString, "A4") > 0 Then
                        '紙サイズが見つかった場合
                        用紙選択List.SelectedIndex = ii
                        Exit For
                    End If
                Next
            End If
            If ii > 用紙選択List.Items.Count - 1 Then
                '用紙がない場合
                MessageBox.Show(
                "用紙が選択できません。" & Chr(13) & "印刷を中止します。",
                "注意",
                MessageBoxButtons.OK,
                MessageBoxIcon.Warning)
                Exit Sub
            End If

            PrOffsetX = 0
            PrOffsetY = 0
            ' The page settings are read as they stand here. The A4 size is assigned to
            ' DefaultPageSettings only after this block.
            PrOffsetX = PrintDocument1.DefaultPageSettings.PrintableArea.X * 0.254
            PrOffsetY = PrintDocument1.DefaultPageSettings.PrintableArea.Y * 0.254
            PrWidth = PrintDocument1.DefaultPageSettings.PrintableArea.Width * 0.254
            PrHeight = PrintDocument1.DefaultPageSettings.PrintableArea.Height * 0.254

        End If
        ' The copy count goes to the printer settings, so every page of the sequence is repeated
        ' PrinBusu times.
        PrintDocument1.PrinterSettings.Copies = PrinBusu
        PrintDocument1.DefaultPageSettings.PaperSize = 用紙選択List.SelectedItem
        PrintDocument1.DefaultPageSettings.Landscape = False

        ' Duplex is set only where the printer supports it; Duplex.Default leaves the choice to
        ' the printer's own setting.
        If PrintDocument1.PrinterSettings.CanDuplex Then
            PrintDocument1.PrinterSettings.Duplex = System.Drawing.Printing.Duplex.Default
        End If
        ' The paper source is overridden only when a feed was named; otherwise the printer's
        ' default source is used.
        If Pinsatu2 <> "" Then
            PrintDocument1.DefaultPageSettings.PaperSource = 給紙SUBList.SelectedItem
        End If

        If Me.Check布基礎概算.Checked = True Then
            PrintDocument1.DocumentName = "布基礎概算必要地耐力印刷"
        Else
            PrintDocument1.DocumentName = "ベタ基礎概算必要地耐力印刷"
        End If

        ' Marks that output is in progress. The direct-print path and the back button clear it
        ' again; the preview path leaves it set.
        PrSyuturyokuChk = True

        ' The chosen printer and feed are stored in entries 60 and 401 of the settings array.
        KankyoSettei(60) = Trim(プリンター選択Combo.Text)
        KankyoSettei(401) = 給紙選択Combo.Text

        If Radio表示印刷.Checked = True Then
            ' Print runs PrintDocument1_PrintPage through every page. The panel is then closed and
            ' the menus are restored, the same way the back button does.
            PrintDocument1.Print()
            Panel印刷.Visible = False
            ファイルToolStripMenuItem.Enabled = True
            If KOJIFOLDACount > 0 Then
                読込履歴ToolStripMenuItem.Enabled = True
            End If
            ツールToolStripMenuItem.Enabled = True
            印刷ToolStripMenuItem.Enabled = True
            環境設定ToolStripMenuItem.Enabled = True
            ヘルプToolStripMenuItem.Enabled = True
            TabControl1.Enabled = True
            ToolStrip1.Enabled = True
            Radio単頁印刷.Checked = True
            PrSyuturyokuChk = False
        ElseIf Radio表示プレビュー.Checked = True Then
            'ＰｒｉｎｔＰｒｅｖｉｅｗＤｉａｌｏｇ1オブジェクトのビジュアル表示を行うためのコード
            PrintPreviewDialog1.PrintPreviewControl.StartPage = 0           '表示開始
            PrintPreviewDialog1.WindowState =
                    System.Windows.Forms.FormWindowState.Maximized          'ウインドウを最大化
            PrintPreviewDialog1.Document = PrintDocument1                   '印刷するドキュメント
            PrintPreviewDialog1.UseAntiAlias = True                         'フォントのスムージングを行うかどうか
            PrintPreviewDialog1.ShowInTaskbar = True                        'タスクバーに表示
            PrintPreviewDialog1.ShowDialog()                                'ダイアログボックスに表示
        End If

        ' Without this exit, the success path would run on into the error message.
        Exit Sub

ERROR_PRINT:
        ' Shown for any error trapped above, whatever its cause.
        MessageBox.Show(
            "プリンターの選択が、できません。" & Chr(13) & Chr(13) & "このＰＣに接続されているプリンターを" & Chr(13) & "見直して下さい。",
            "注意",
            MessageBoxButtons.OK,
            MessageBoxIcon.Warning,
            MessageBoxDefaultButton.Button1)

    End Sub
    '----------------------------------------------------------------------------------
    Private Sub Button戻る_Click(
            ByVal sender As System.Object,
            ByVal e As System.EventArgs) Handles Button戻る.Click
        Dim strSETTEx As String = ""

        ' Closes the print panel and turns the menus, tab control and toolbar back on without
        ' printing.
        Panel印刷.Visible = False
        ファイルToolStripMenuItem.Enabled = True

        ' The history menu is enabled only when KOJIFOLDACount is above zero, the same rule used
        ' after direct printing.
        If KOJIFOLDACount > 0 Then
            読込履歴ToolStripMenuItem.Enabled = True
        End If
        ツールToolStripMenuItem.Enabled = True
        印刷ToolStripMenuItem.Enabled = True
        環境設定ToolStripMenuItem.Enabled = True
        ヘルプToolStripMenuItem.Enabled = True
        TabControl1.Enabled = True
        ToolStrip1.Enabled = True
        Panel詳細建物重量.Select()
        ' Clears the output flag and resets the page-mode radio, so the next visit to the panel
        ' starts in single-page mode.
        PrSyuturyokuChk = False
        Radio単頁印刷.Checked = True
    End Sub
    '----------------------------------------------------------------------------------

    Private Sub PrintDocument1_PrintPage(
                    ByVal sender As Object,
                    ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        ' Kaidate 0 gives 5 pages: the cover, two plan pages in section 1 (MMKai 1, then 4), one
        ' in section 2, and one foundation page. Any other Kaidate outside 0 to 2 draws nothing
        ' and leaves HasMorePages at False, so the job ends after one blank page.
        If Kaidate = 0 Then
            Select Case INSATUNO
                Case 0
                    表紙作成(e.Graphics)
                    INSATUNO = INSATUNO + 1
                    e.HasMorePages = True
                Case 1
                    ' Both sub-pages make the same drawing calls; only the value of MMKai differs
                    ' while they draw.
                    If MMKai = 1 Then
                        Call ヘッダー01作図(e.Graphics)    '配置計画
                        Call 平面図凡例作図(e.Graphics)    '配置計画
                        Call グリッド作図(e.Graphics)
                        Call 一般床作図(e.Graphics)
                        MMKai = 4
                        e.HasMorePages = True
                    ElseIf MMKai = 4 Then
                        Call ヘッダー01作図(e.Graphics)    '配置計画
                        Call 平面図凡例作図(e.Graphics)    '配置計画
                        Call グリッド作図(e.Graphics)
                        Call 一般床作図(e.Graphics)
                        MMKai = 1
                        INSATUNO = INSATUNO + 1
                        e.HasMorePages = True
                    End If
                ' Draws one page with MMKai at 1, as section 1 left it.
                Case 2
                    Call ヘッダー01作図(e.Graphics)    '配置計画
                    Call 平面図凡例作図(e.Graphics)    '配置計画
                    Call グリッド作図(e.Graphics)
                    Call 一般床作図(e.Graphics)
                    MMKai = 1
                    INSATUNO = INSATUNO + 1
                    e.HasMorePages = True
                Case 3
                    プリンタベタ基礎地耐力出力(e.Graphics)
                    e.HasMorePages = False
                    ' Resetting INSATUNO on the last page lets a later run of the same document
                    ' start again at the cover, for example printing from the preview window.
                    INSATUNO = 0
            End Select
        ElseIf Kaidate = 1 Then
            ' Kaidate 1 gives 8 pages: the cover, three plan pages (MMKai 1, 2, 4), two more (1,
            ' 2), and two foundation pages.
            Select Case INSATUNO
                Case 0
                    表紙作成(e.Graphics)
                    INSATUNO = INSATUNO + 1
                    e.HasMorePages = True

                Case 1
                    ' MMKai must be one of the values handled in this section. Any other value
                    ' draws nothing and leaves HasMorePages at False, which ends the job.
                    If MMKai = 1 Then
                        Call ヘッダー01作図(e.Graphics)    '配置計画
                        Call 平面図凡例作図(e.Graphics)    '配置計画
                        Call グリッド作図(e.Graphics)
                        Call 一般床作図(e.Graphics)
                        MMKai = 2
                        e.HasMorePages = True
                    ElseIf MMKai = 2 Then
                        Call ヘッダー01作図(e.Graphics)    '配置計画
                        Call 平面図凡例作図(e.Graphics)    '配置計画
                        Call グリッド作図(e.Graphics)
                        Call 一般床作図(e.Graphics)
                        MMKai = 4
                        e.HasMorePages = True
                    ElseIf MMKai = 4 Then
                        Call ヘッダー01作図(e.Graphics)    '配置計画
                        Call 平面図凡例作図(e.Graphics)    '配置計画
                        Call グリッド作図(e.Graphics)
                        Call 一般床作図(e.Graphics)
                        MMKai = 1
                        INSATUNO = INSATUNO + 1
                        e.HasMorePages = True
                    End If

                Case 2
                    If MMKai = 1 Then
                        Call ヘッダー01作図(e.Graphics)    '配置計画
                        Call 平面図凡例作図(e.Graphics)    '配置計画
                        Call グリッド作図(e.Graphics)
                        Call 一般床作図(e.Graphics)
                        MMKai = 2
                        e.HasMorePages = True
                    ElseIf MMKai = 2 Then
                        Call ヘッダー01作図(e.Graphics)    '配置計画
                        Call 平面図凡例作図(e.Graphics)    '配置計画
                        Call グリッド作図(e.Graphics)
                        Call 一般床作図(e.Graphics)
                        MMKai = 1
                        INSATUNO = INSATUNO + 1
                        e.HasMorePages = True
                    End If


                Case 3
                    プリンタベタ基礎地耐力出力(e.Graphics)
                    INSATUNO = INSATUNO + 1
                    e.HasMorePages = True
                Case 4
                    プリンタベタ基礎地耐力出力(e.Graphics)
                    e.HasMorePages = False
                    INSATUNO = 0
            End Select
        ElseIf Kaidate = 2 Then
            ' Kaidate 2 gives 11 pages: the cover, four plan pages (MMKai 1 to 4), three more (1
            ' to 3), and three foundation pages.
            Select Case INSATUNO
                Case 0
                    表紙作成(e.Graphics)
                    INSATUNO = INSATUNO + 1
                    e.HasMorePages = True

                Case 1

                    If MMKai = 1 Then
                        Call ヘッダー01作図(e.Graphics)    '配置計画
                        Call 平面図凡例作図(e.Graphics)    '配置計画
                        Call グリッド作図(e.Graphics)
                        Call 一般床作図(e.Graphics)
                        MMKai = 2
                        e.HasMorePages = True
                    ElseIf MMKai = 2 Then
                        Call ヘッダー01作図(e.Graphics)    '配置計画
                        Call 平面図凡例作図(e.Graphics)    '配置計画
                        Call グリッド作図(e.Graphics)
                        Call 一般床作図(e.Graphics)
                        MMKai = 3
                        e.HasMorePages = True
                    ElseIf MMKai = 3 Then
                        Call ヘッダー01作図(e.Graphics)    '配置計画
                        Call 平面図凡例作図(e.Graphics)    '配置計画
                        Call グリッド作図(e.Graphics)
                        Call 一般床作図(e.Graphics)
                        MMKai = 4
                        e.HasMorePages = True
                    ElseIf MMKai = 4 Then
                        Call ヘッダー01作図(e.Graphics)    '配置計画
                        Call 平面図凡例作図(e.Graphics)    '配置計画
                        Call グリッド作図(e.Graphics)
                        Call 一般床作図(e.Graphics)
                        MMKai = 1
                        INSATUNO = INSATUNO + 1
                        e.HasMorePages = True
                    End If


                Case 2
                    ' Section 2 here stops at MMKai 3 and returns it to 1, so it produces one page
                    ' fewer than section 1.
                    If MMKai = 1 Then
                        Call ヘッダー01作図(e.Graphics)    '配置計画
                        Call 平面図凡例作図(e.Graphics)    '配置計画
                        Call グリッド作図(e.Graphics)
                        Call 一般床作図(e.Graphics)
                        MMKai = 2
                        e.HasMorePages = True
                    ElseIf MMKai = 2 Then
                        Call ヘッダー01作図(e.Graphics)    '配置計画
                        Call 平面図凡例作図(e.Graphics)    '配置計画
                        Call グリッド作図(e.Graphics)
                        Call 一般床作図(e.Graphics)
                        MMKai = 3
                        e.HasMorePages = True
                    ElseIf MMKai = 3 Then
                        Call ヘッダー01作図(e.Graphics)    '配置計画
                        Call 平面図凡例作図(e.Graphics)    '配置計画
                        Call グリッド作図(e.Graphics)
                        Call 一般床作図(e.Graphics)
                        MMKai = 1
                        INSATUNO = INSATUNO + 1
                        e.HasMorePages = True
                    End If


                Case 3

                    プリンタベタ基礎地耐力出力(e.Graphics)
                    INSATUNO = INSATUNO + 1
                    e.HasMorePages = True


                Case 4

                    プリンタベタ基礎地耐力出力(e.Graphics)
                    INSATUNO = INSATUNO + 1
                    e.HasMorePages = True

                Case 5

                    プリンタベタ基礎地耐力出力(e.Graphics)
                    e.HasMorePages = False
                    ' Last page of the longest sequence; INSATUNO returns to 0 for the next run.
                    INSATUNO = 0
            End Select
        End If

    End Sub
    '-------------------------------------------------------------------------------------

End Class
