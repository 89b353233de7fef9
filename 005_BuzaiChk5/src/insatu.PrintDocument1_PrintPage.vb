' A print-preview form checks the user's section, printer and paper-source choices, then sets up
' PrintDocument1 for A4 portrait. It converts the printable area to millimetres and shows
' PrintPreviewDialog1. Printing is driven by PrintDocument1_PrintPage, a state machine over the
' shared counters INSATUNO (which section) and INSATUKURUKAESI (which page within a multi-page
' section). Each call draws exactly one page and decides HasMorePages. The preview button must
' reset both counters to 1 before the dialog runs, and the handler resets them again after the
' last page so a later print run starts from the cover.
Imports System.Drawing.Printing

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub Buttonプレビュー_Click(sender As Object, e As EventArgs) Handles Buttonプレビュー.Click
        Dim CCC As Integer
        Dim プリンター選択 As String
        Dim 給紙選択 As String
        プリンター選択 = Comboプリンター.Text
        給紙選択 = Combo給紙.Text

        '○用紙・方向を設定、印刷範囲を取得 
        Dim s As PaperSize
        Dim K As String = ""

        ' With all three sections unchecked there is nothing to draw, so the preview is refused
        ' before any printer setup.
        If Check表紙.Checked = False And Check設計概要.Checked = False And Check部材表.Checked = False Then
            MessageBox.Show("印刷する項目が、選択されていません。", _
                       "確認", _
                       MessageBoxButtons.OK, _
                       MessageBoxIcon.Information)
            Exit Sub
        End If
        ' DATEinsatuCHK 1 means a date is printed: DATEinsatu 0 gives Now (date and time), any
        ' other value gives Today (date only); otherwise DATEprint is cleared.
        If DATEinsatuCHK = 1 Then
            If DATEinsatu = 0 Then
                DATEprint = Now()
            Else
                DATEprint = Today
            End If
        Else
            DATEprint = ""
        End If
        'プリンターと給紙が設定されているため、チエック
        プリンター選択 = Comboプリンター.Text
        給紙選択 = Combo給紙.Text
        If プリンター選択 = "" Then
            MessageBox.Show("プリンターが選択されていません。", _
                       "注意", _
                       MessageBoxButtons.OK, _
                       MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' InStr matches a substring, so the typed text only needs to appear inside some item's
        ' text. If no item matches, the loop runs out and leaves CCC equal to Items.Count (for
        ' example 3 items, no match, CCC = 3), which the test below treats as not found.
        For CCC = 0 To Comboプリンター.Items.Count - 1
            If InStr(Comboプリンター.Items(CCC).ToString, プリンター選択) > 0 Then Exit For
        Next CCC
        If CCC >= Comboプリンター.Items.Count Then
            MessageBox.Show("選択されているプリンターがありません。", _
                       "注意", _
                       MessageBoxButtons.OK, _
                       MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Same substring search and run-out test as for the printer, applied to the paper-source
        ' list.
        For CCC = 0 To Combo給紙.Items.Count - 1
            If InStr(Combo給紙.Items(CCC).ToString, 給紙選択) > 0 Then Exit For
        Next CCC
        If CCC >= Combo給紙.Items.Count Then
            MessageBox.Show("選択されている給紙が出来ません。", _
                       "注意", _
                       MessageBoxButtons.OK, _
                       MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        '給紙選択の設定
        PrintDocument1.PrinterSettings.PrinterName = プリンター選択
        用紙選択List.Items.Clear()

        For Each s In PrintDocument1.PrinterSettings.PaperSizes
            用紙選択List.Items.Add(s)
        Next
        ' The first size whose text contains "A4" is selected. If none matches, the list was just
        ' cleared and no item is selected.
        For CCC = 0 To 用紙選択List.Items.Count - 1
            If InStr(用紙選択List.Items(CCC).ToString, "A4") > 0 Then
                用紙選択List.SelectedIndex = CCC
                Exit For
            End If
        Next CCC


        PrintDocument1.DefaultPageSettings.PaperSize = 用紙選択List.SelectedItem
        PrintDocument1.DefaultPageSettings.Landscape = False
        ' The paper source comes from the selection in 給紙SUBList, not from Combo給紙, whose text was
        ' only checked above.
        PrintDocument1.DefaultPageSettings.PaperSource = 給紙SUBList.SelectedItem

        PrOffsetX = 0
        PrOffsetY = 0
        '   ○印刷可能範囲を1/100インチからミリ単位へ変換 

        PrOffsetX = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.X * 0.254, 0)
        PrOffsetY = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.Y * 0.254, 0)
        PrWidth = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.Width * 0.254, 0)
        PrHeight = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.Height * 0.254, 0)
        ' Both counters start at 1 so the first PrintPage call begins at the cover section and at
        ' the first page of any multi-page section.
        INSATUNO = 1
        INSATUKURUKAESI = 1
        PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
        PrintDocument1.DefaultPageSettings.Landscape = False
        PrintDocument1.DocumentName = Komoku(0)
        PrintPreviewDialog1.Document = PrintDocument1

        PrintPreviewDialog1.UseAntiAlias = True
        PrintPreviewDialog1.ShowInTaskbar = True
        PrintPreviewDialog1.ShowDialog()
    End Sub

    Private Sub Buttonキャンセル_Click(sender As Object, e As EventArgs) Handles Buttonキャンセル.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Turning dates off also clears both radio buttons and sets DATEinsatu to 99, which is neither
    ''' 0 nor 1. The preview click tests DATEinsatuCHK first, so the 99 is never read there.
    ''' </summary>
    Private Sub Check日付印刷_CheckedChanged(sender As Object, e As EventArgs) Handles Check日付印刷.CheckedChanged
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
    ''' One handler serves both radio buttons and fires for the one being unchecked too. When both
    ''' end up unchecked (the date checkbox off), neither branch runs and DATEinsatu keeps its
    ''' value.
    ''' </summary>
    Private Sub Radio日時_CheckedChanged(sender As Object, e As EventArgs) Handles Radio日時.CheckedChanged, _
                                                      Radio日付.CheckedChanged
        If Radio日時.Checked = True Then
            DATEinsatu = 0
        ElseIf Radio日付.Checked = True Then
            DATEinsatu = 1
        End If
    End Sub

    Private Sub PrintPreviewDialog1_Load(sender As Object, e As EventArgs) Handles PrintPreviewDialog1.Load
        ' The print button is found by control name. Where the dialog has no tool strip of that
        ' name (Mono), the first button of its tool bar, the print button, is disabled.
        If YukoKigenChk2 = False Then
            Dim ts As ToolStrip = TryCast(PrintPreviewDialog1.Controls("toolStrip1"), ToolStrip)
            If ts IsNot Nothing Then
                ts.Items("printToolStripButton").Enabled = False
            Else
                For Each previewToolBar As ToolBar In Me.PrintPreviewDialog1.Controls.OfType(Of ToolBar)()
                    previewToolBar.Buttons(0).Enabled = False
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each call draws one page. Control loops through MODORI, stepping INSATUNO past every
    ''' unselected section until it reaches one that is selected.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
MODORI:
        ' Sections: 1 cover, 2 overview (two pages, INSATUKURUKAESI 1 and 2), 3 to 7 one page
        ' each, 8 three pages (INSATUKURUKAESI 1 to 3).
        Select Case INSATUNO
            Case 1
                If Check表紙.Checked Then
                    GoTo HYOUSI
                End If
                INSATUNO = INSATUNO + 1
                GoTo MODORI
            Case 2
                If Check設計概要.Checked Then
                    If INSATUKURUKAESI = 1 Then GoTo GAIYOU
                    If INSATUKURUKAESI = 2 Then GoTo GAIYOU2
                Else
                    INSATUNO = INSATUNO + 1
                    GoTo MODORI
                End If
            Case 3
                ' Each parts section needs both Check部材表 on this form and its own display checkbox
                ' on BuzaiMain.
                If Check部材表.Checked And BuzaiMain.Check表示基礎.Checked Then
                    GoTo KISO
                Else
                    INSATUNO = INSATUNO + 1
                    GoTo MODORI
                End If
            Case 4
                If Check部材表.Checked And BuzaiMain.Check表示根太小梁.Checked Then
                    GoTo NETA
                Else
                    INSATUNO = INSATUNO + 1
                    GoTo MODORI
                End If
            Case 5
                If Check部材表.Checked And BuzaiMain.Check表示大梁垂木.Checked Then
                    GoTo TARUKI
                Else
                    INSATUNO = INSATUNO + 1
                    GoTo MODORI
                End If
            Case 6
                If Check部材表.Checked And BuzaiMain.Check表示母屋小屋梁.Checked Then
                    GoTo YAHARI
                Else
                    INSATUNO = INSATUNO + 1
                    GoTo MODORI
                End If
            Case 7
                If Check部材表.Checked And BuzaiMain.Check表示軒桁.Checked Then
                    GoTo NOKI
                Else
                    INSATUNO = INSATUNO + 1
                    GoTo MODORI
                End If
            Case 8
                If Check部材表.Checked And BuzaiMain.Check表示胴差.Checked Then
                    If INSATUKURUKAESI = 1 Then GoTo DOSASI1
                    If INSATUKURUKAESI = 2 Then GoTo DOSASI2
                    If INSATUKURUKAESI = 3 Then GoTo DOSASI3
                Else
                    ' No sections are left, so the counters return to 1 and the page run ends
                    ' without drawing.
                    INSATUNO = 1
                    INSATUKURUKAESI = 1
                    e.HasMorePages = False
                    Exit Sub
                End If
        End Select
        GoTo MODORI
HYOUSI:
        表紙作成(e.Graphics)
        ' HasMorePages is found by looking ahead: it is False only when no later section would
        ' print, so no blank page is added. For example, with the cover and only 胴差 selected it is
        ' True, and the next call skips sections 2 to 7 and lands on section 8.
        If Check設計概要.Checked = False And (Check部材表.Checked = False Or _
            (BuzaiMain.Check表示基礎.Checked = False And BuzaiMain.Check表示根太小梁.Checked = False _
            And BuzaiMain.Check表示大梁垂木.Checked = False And BuzaiMain.Check表示母屋小屋梁.Checked = False _
            And BuzaiMain.Check表示軒桁.Checked = False And BuzaiMain.Check表示胴差.Checked = False)) Then
            INSATUNO = 1
            e.HasMorePages = False
            Exit Sub
        Else
            INSATUNO = INSATUNO + 1
            e.HasMorePages = True
            Exit Sub
        End If

GAIYOU:
        概要作成(e.Graphics)
        ' INSATUNO is left at 2, so the next call returns to case 2 and takes GAIYOU2 for the
        ' second overview page.
        INSATUKURUKAESI = 2
        e.HasMorePages = True
        Exit Sub
GAIYOU2:
        概要作成２(e.Graphics)
        If Check部材表.Checked = False Or _
            (BuzaiMain.Check表示基礎.Checked = False And BuzaiMain.Check表示根太小梁.Checked = False _
            And BuzaiMain.Check表示大梁垂木.Checked = False And BuzaiMain.Check表示母屋小屋梁.Checked = False _
            And BuzaiMain.Check表示軒桁.Checked = False And BuzaiMain.Check表示胴差.Checked = False) Then
            INSATUNO = 1
            INSATUKURUKAESI = 1
            e.HasMorePages = False
            Exit Sub
        Else
            INSATUNO = INSATUNO + 1
            ' The sub-page counter goes back to 1 because section 8 reuses it for its own three
            ' pages.
            INSATUKURUKAESI = 1
            e.HasMorePages = True
            Exit Sub

        End If
KISO:
        基礎出力(e.Graphics)
        ' Check部材表 is not tested again because reaching KISO already required it. Later sections
        ' only need their own BuzaiMain checkbox.
        If BuzaiMain.Check表示根太小梁.Checked = False And BuzaiMain.Check表示大梁垂木.Checked = False _
            And BuzaiMain.Check表示母屋小屋梁.Checked = False And BuzaiMain.Check表示軒桁.Checked = False _
            And BuzaiMain.Check表示胴差.Checked = False Then

            INSATUNO = 1
            e.HasMorePages = False
            Exit Sub
        Else
            INSATUNO = INSATUNO + 1
            e.HasMorePages = True
            Exit Sub
        End If


NETA:
        根太床小梁(e.Graphics)
        If BuzaiMain.Check表示大梁垂木.Checked = False And BuzaiMain.Check表示母屋小屋梁.Checked = False _
            And BuzaiMain.Check表示軒桁.Checked = False And BuzaiMain.Check表示胴差.Checked = False Then
            INSATUNO = 1
            e.HasMorePages = False
            Exit Sub
        Else
            INSATUNO = INSATUNO + 1
            e.HasMorePages = True
            Exit Sub
        End If

TARUKI:
        床大梁垂木(e.Graphics)
        If BuzaiMain.Check表示母屋小屋梁.Checked = False _
            And BuzaiMain.Check表示軒桁.Checked = False And BuzaiMain.Check表示胴差.Checked = False Then
            INSATUNO = 1
            e.HasMorePages = False
            Exit Sub
        Else
            INSATUNO = INSATUNO + 1
            e.HasMorePages = True
            Exit Sub
        End If

YAHARI:
        母屋小屋梁(e.Graphics)
        ' Only sections 7 and 8 remain after this page, so only their checkboxes decide whether
        ' another page follows.
        If BuzaiMain.Check表示軒桁.Checked = False And BuzaiMain.Check表示胴差.Checked = False Then
            INSATUNO = 1
            e.HasMorePages = False
            Exit Sub
        Else
            INSATUNO = INSATUNO + 1
            e.HasMorePages = True
            Exit Sub
        End If

NOKI:
        軒桁(e.Graphics)
        If BuzaiMain.Check表示胴差.Checked = False Then
            INSATUNO = 1
            e.HasMorePages = False
            Exit Sub
        Else
            INSATUNO = INSATUNO + 1
            e.HasMorePages = True
            Exit Sub
        End If

DOSASI1:
        胴差１(e.Graphics)
        ' INSATUNO stays at 8 while INSATUKURUKAESI steps 1 to 2 to 3 across the three 胴差 pages.
        INSATUKURUKAESI = 2
        e.HasMorePages = True
        Exit Sub
DOSASI2:
        胴差２(e.Graphics)
        INSATUKURUKAESI = 3
        e.HasMorePages = True
        Exit Sub
DOSASI3:
        胴差３(e.Graphics)
        ' Section 8's third page is always the last, so both counters reset for the next print
        ' run.
        INSATUNO = 1
        INSATUKURUKAESI = 1
        e.HasMorePages = False

    End Sub
   
    Private Sub Radioフォント_CheckedChanged(sender As Object, e As EventArgs) Handles Radioゴシック.CheckedChanged, _
                                                                                       Radio明朝.CheckedChanged
        ' Any state other than ゴシック checked, including the moment of switching, sets 明朝, so
        ' InsatuFont always holds one of the two names.
        If Radioゴシック.Checked = True Then
            InsatuFont = "ＭＳ ゴシック"
        Else
            InsatuFont = "ＭＳ 明朝"
        End If
    End Sub
End Class
