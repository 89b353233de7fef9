' Previews the print form's output. The preview button checks the selections, points
' PrintDocument1 at the chosen printer, A4 paper and feed, and opens PrintPreviewDialog1. The
' PrintPage handler then draws up to three pages, one call per page. It moves through them using
' the shared counters INSATUNO and INSATUKURUKAESI and resets them to 1 on the last page, so a
' later print run starts again at the cover. The checkbox and radio handlers store the date mode
' and font name in shared fields for the drawing routines to read.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub Buttonプレビュー_Click(sender As System.Object, e As System.EventArgs) Handles Buttonプレビュー.Click

        Dim i As Integer
        Dim PrName As String = Comboプリンター.Text
        Dim PrKami As String = Combo給紙.Text
        Dim ps As PaperSize
        Dim ps_Kami As String = ""
        Dim ps_KamiNo As Integer


        If Check表紙.Checked = False And Check空気環境.Checked = False Then
            MessageBox.Show("印刷する項目が、選択されていません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' DATEinsatu is 0 for date and time and 1 for date only, as set by the radio handler. When
        ' date printing is off, DATEprint is emptied.
        If DATEinsatuCHK = 1 Then
            If DATEinsatu = 0 Then
                DATEprint = Now
            Else
                DATEprint = Today
            End If
        Else
            DATEprint = ""
        End If


        PrName = Comboプリンター.Text
        PrKami = Combo給紙.Text

        'プリンタ・給紙については、とりあえず使うプリンタ、給紙が
        'あれば良い。ただし既定の紙サイズは、その給紙に応じて
        ' その場で変えてやる。

        If PrName = "" Then
            MessageBox.Show("プリンターが選択されていません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' InStr returns a position above 0 when the item text contains the typed text. If nothing
        ' matches, the For loop ends with i equal to Count, which the next test catches. An empty
        ' list also fails, since i stays 0 and 0 > -1. In VB, InStr with an empty search text
        ' returns 1, so an empty feed text matches the first feed item.
        For i = 0 To Comboプリンター.Items.Count - 1
            If InStr(Comboプリンター.Items(i).ToString, PrName) > 0 Then
                Exit For
            End If
        Next
        If i > Comboプリンター.Items.Count - 1 Then
            MessageBox.Show("選択されているプリンターがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        For i = 0 To Combo給紙.Items.Count - 1
            If InStr(Combo給紙.Items(i).ToString, PrKami) > 0 Then
                Exit For
            End If
        Next
        If i > Combo給紙.Items.Count - 1 Then
            MessageBox.Show("選択されている給紙が出来ません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        PrintDocument1.PrinterSettings.PrinterName = PrName

        用紙選択List.Items.Clear()
        ' The paper list is refilled from the sizes reported by the printer just assigned, so it
        ' must follow the PrinterName assignment.
        For Each ps In PrintDocument1.PrinterSettings.PaperSizes

            用紙選択List.Items.Add(ps)

        Next

        ' The first size whose text contains "A4" is selected. If none does, the list stays
        ' unselected after Clear.
        For i = 0 To 用紙選択List.Items.Count - 1
            If InStr(用紙選択List.Items(i).ToString, "A4") > 0 Then
                用紙選択List.SelectedIndex = i
                Exit For
            End If
        Next

        PrOffsetX = 0
        PrOffsetY = 0

        ' PrintableArea is in hundredths of an inch, so multiplying by 0.254 gives millimetres.
        ' For example, X = 25 gives 6.35 and rounds to 6. These values are read before the paper
        ' size below is assigned.
        PrOffsetX = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.X * 0.254, 0)
        PrOffsetY = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.Y * 0.254, 0)
        PrWidth = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.Width * 0.254, 0)
        PrHeight = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.Height * 0.254, 0)

        PrintDocument1.DefaultPageSettings.PaperSize = 用紙選択List.SelectedItem

        PrintDocument1.DefaultPageSettings.Landscape = False

        PrintDocument1.DefaultPageSettings.PaperSource = 給紙SUBList.SelectedItem

        ' The page counters start at 1 so that PrintPage begins with the cover.
        INSATUNO = 1
        PrintMaisu = 1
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

    Private Sub Buttonキャンセル_Click(sender As System.Object, e As System.EventArgs) Handles Buttonキャンセル.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Turning date printing on also selects the date-and-time radio (mode 0). Turning it off
    ''' clears both radios and stores 99.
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
            Radio日時.Checked = False
            Radio日付.Checked = False
            DATEinsatu = 99
        End If

    End Sub

    ''' <summary>
    ''' Both radios share this handler. When neither is checked, as after the date checkbox is
    ''' cleared, DATEinsatu is left as it was.
    ''' </summary>
    Private Sub Radio日時_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Radio日時.CheckedChanged, Radio日付.CheckedChanged
        If Radio日時.Checked = True Then
            DATEinsatu = 0
        ElseIf Radio日付.Checked = True Then
            DATEinsatu = 1
        End If

    End Sub

    Private Sub PrintPreviewDialog1_Load(sender As Object, e As System.EventArgs) Handles PrintPreviewDialog1.Load
        If YukoKigenChk2 = True Then

        Else
            ' The preview's toolbar and print button are found by their control names. Where the
            ' dialog has no tool strip of that name (Mono), the first button of its tool bar, the
            ' print button, is disabled.
            Dim toolStrip = TryCast(Me.PrintPreviewDialog1.Controls("toolStrip1"), ToolStrip)
            If toolStrip IsNot Nothing Then

                toolStrip.Items("printToolStripButton").Enabled = False
            Else
                For Each previewToolBar As ToolBar In Me.PrintPreviewDialog1.Controls.OfType(Of ToolBar)()
                    previewToolBar.Buttons(0).Enabled = False
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' The sequence runs as follows when both items are checked. Call 1 draws the cover and sets
    ''' INSATUNO to 2 with more pages. Call 2 runs KeisanBordHyo and sets INSATUKURUKAESI to 2. Call
    ''' 3 runs KeisanBordHyo1 and resets every counter. With the cover unchecked, case 1 moves
    ''' straight on to case 2 through LL200 without drawing.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

LL200:

        Select Case INSATUNO

            Case 1
                If Check表紙.Checked Then
                Else
                    INSATUNO += 1
                    GoTo LL200
                End If

                表紙作成(e.Graphics)

                ' When only the cover is wanted, the counters are reset here so that the job ends
                ' after one page.
                If Check空気環境.Checked = False Then
                    INSATUNO = 1
                    PrintMaisu = 1
                    INSATUKURUKAESI = 1
                    e.HasMorePages = False
                Else
                    INSATUNO += 1
                    e.HasMorePages = True
                End If
                Exit Sub

            Case 2
                If Check空気環境.Checked Then
                Else
                    ' Resetting here keeps a later run starting at 1 if the air-environment item
                    ' was cleared between pages.
                    INSATUNO = 1
                    PrintMaisu = 1
                    INSATUKURUKAESI = 1
                    e.HasMorePages = False
                    GoTo LL200
                End If
                Select Case INSATUKURUKAESI

                    Case 1

                        KeisanBordHyo(e.Graphics)
                        INSATUKURUKAESI = 2
                        e.HasMorePages = True
                        Exit Sub

                    Case 2

                        KeisanBordHyo1(e.Graphics)

                        INSATUNO = 1
                        PrintMaisu = 1
                        INSATUKURUKAESI = 1
                        e.HasMorePages = False
                        Exit Sub

                End Select

        End Select

        GoTo LL200

    End Sub

    ''' <summary>
    ''' Both font radios fire this handler, and only the Gothic radio's state decides which family
    ''' name is stored in InsatuFont.
    ''' </summary>
    Private Sub Radioフォント_CheckedChanged(sender As Object, e As System.EventArgs) Handles Radioゴシック.CheckedChanged, Radio明朝.CheckedChanged
        If Radioゴシック.Checked = True Then
            InsatuFont = "ＭＳ ゴシック"
        Else
            InsatuFont = "ＭＳ 明朝"
        End If
    End Sub

End Class
