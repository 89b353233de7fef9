' Print dialog for OtoMain. It lists the installed printers and their paper sources, keeps the
' font and date-stamp choices in Module1 fields, and previews a cover page and a results page.
' Choosing a printer refills Combo給紙 and the hidden 給紙SUBList with that printer's PaperSource
' objects in the same order. Buttonプレビュー checks the choices, sets the printer, A4 paper, source
' and printable offsets, then opens the preview. The preview's PrintPage handler uses INSATUNO to
' draw 表紙作成 and KeisanBordHyo as the check boxes ask. Closing writes the choices back into
' KankyoSettei and Pinsatu.
Imports System.Drawing.Printing


Public Class insatu
    ''' <summary>
    ''' INSATUNO is the next page to draw: 1 is the cover and 2 the results. PrintMaisu is the
    ''' number printed as "- n". Both return to 1 at the end of each run.
    ''' </summary>
    Dim PrintMaisu, INSATUNO As Integer
    ''' <summary>
    ''' Margins in millimetres, computed from the printer offsets at the start of each page routine.
    ''' </summary>
    Dim PLeft, PTop As Object
    ''' <summary>
    ''' Printable area of the default page settings, in whole millimetres. Only the two offsets feed
    ''' the margins.
    ''' </summary>
    Dim PrWidth, PrHeight, PrOffsetX, PrOffsetY As Integer
    ''' <summary>
    ''' Now, Today or an empty string, fixed when preview is pressed and printed at the top of each
    ''' page.
    ''' </summary>
    Dim DATEprint As Object
    ''' <summary>
    ''' Scratch text shared by every drawing routine, 等級行 included.
    ''' </summary>
    Dim W As String = ""
    ''' <summary>
    ''' InjiTop is the running vertical position in millimetres. InjiWW1 keeps the top edge of the
    ''' results table.
    ''' </summary>
    Dim InjiLeft, InjiTop, InjiWW1, InjiWW2, InjiWW3, InjiWW4, InjiWW5 As Single


    Private Sub insatu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Left = OtoMain.Left + 110
        Me.Top = OtoMain.Top + 75

        InsatuFormChk = True
        PrintPreviewDialog1.Icon = Me.Icon

        プリンター列挙List.Items.Clear()
        ' Printer names pass through the hidden list into Comboプリンター, and the list is emptied
        ' afterwards.
        For Each プリンター名 As String In PrinterSettings.InstalledPrinters
            プリンター列挙List.Items.Add(プリンター名)
        Next
        Dim I As Integer
        For I = 0 To プリンター列挙List.Items.Count - 1
            Dim PN
            PN = プリンター列挙List.Items(I).ToString
            Comboプリンター.Items.Add(PN)
        Next
        プリンター列挙List.Items.Clear()
        '
        Comboプリンター.Text = Pinsatu
        ' Set after the printer: assigning Comboプリンター.Text runs プリンター選択_TextChanged, which clears
        ' Combo給紙, so a source set any earlier would be wiped.
        Combo給紙.Text = KankyoSettei(24)

        ' Any saved font other than the gothic name, an empty one included, selects 明朝. The radio
        ' change then rewrites InsatuFont through Radioフォント_CheckedChanged.
        If InsatuFont = "ＭＳ ゴシック" Then
            Radioゴシック.Checked = True
        Else
            Radio明朝.Checked = True
        End If

        If DATEinsatuCHK = 1 Then
            ' The saved mode is kept before ticking the box, because a change to the tick runs
            ' Check日付印刷_CheckedChanged, which forces DATEinsatu to 0 and checks Radio日時. Checking
            ' Radio日付 for a saved 1 then sets it back through Radio日時_CheckedChanged.
            Dim 記録日付 As Integer = DATEinsatu
            Check日付印刷.Checked = True
            If 記録日付 = 0 Then
                Radio日時.Checked = True
            ElseIf 記録日付 = 1 Then
                Radio日付.Checked = True
            End If
        Else
            Check日付印刷.Checked = False
            Group日付印刷.Enabled = False
            Radio日時.Checked = False
            Radio日付.Checked = False
            ' 99 stands for no date mode, as in Check日付印刷_CheckedChanged.
            DATEinsatu = 99
        End If

        Check表紙.Checked = True
        Check音環境.Checked = True

        If Pinsatu = "" Then
            MessageBox.Show("プリンターが設定されていません。" & Chr(13) & Chr(13) & _
                "プレビューする場合でも、プリンターの設定が必要です。", "情報", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Stores the choices in KankyoSettei slots 20, 21, 22, 24 and 25 and in Pinsatu; the Integer
    ''' date values are stored as text. This runs on every close, Buttonキャンセル included.
    ''' </summary>
    Private Sub insatu_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        KankyoSettei(20) = Comboプリンター.Text
        Pinsatu = KankyoSettei(20)
        KankyoSettei(21) = DATEinsatuCHK
        KankyoSettei(22) = DATEinsatu
        KankyoSettei(24) = Combo給紙.Text
        KankyoSettei(25) = InsatuFont
        OtoMain.GroupBox3.Enabled = True
        OtoMain.ToolStrip1.Enabled = True

        InsatuFormChk = False

    End Sub


    ' Mono raises no TextChanged when a drop-down list's choice changes, so SelectedIndexChanged runs it too.
    Private Sub プリンター選択_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Comboプリンター.TextChanged, Comboプリンター.SelectedIndexChanged

        ' The name is set first, so PaperSources lists that printer's trays.
        PrintDocument1.PrinterSettings.PrinterName = Comboプリンター.Text

        給紙SUBList.Items.Clear()
        Combo給紙.Items.Clear()
        Combo給紙.Text = ""

        ' The objects stay in 給紙SUBList so Buttonプレビュー can assign one; Combo給紙 holds only their
        ' names, at the same indexes.
        For Each 給紙 As PaperSource In PrintDocument1.PrinterSettings.PaperSources
            給紙SUBList.Items.Add(給紙)
        Next
        Dim I As Integer
        ' PaperSource.ToString gives "[PaperSource name Kind=kind]". The name is the text after
        ' the first space and before "Kind=", trimmed, so "[PaperSource Tray 1 Kind=Upper]"
        ' becomes "Tray 1".
        For I = 0 To 給紙SUBList.Items.Count - 1
            Dim 給紙1 As String
            給紙1 = 給紙SUBList.Items(I).ToString
            給紙1 = Mid(給紙1, InStr(給紙1, " ") + 1)
            給紙1 = Strings.Left(給紙1, InStr(給紙1, "Kind=") - 1)
            給紙1 = Trim(給紙1)

            Combo給紙.Items.Add(給紙1)
        Next


    End Sub

    Private Sub 給紙選択_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo給紙.SelectedIndexChanged

        Dim I As Integer
        ' 給紙SUBList holds the PaperSources in the combo's order, so the one at the combo's
        ' index is the chosen tray.
        For I = 0 To 給紙SUBList.Items.Count - 1
            ' With no selection, SelectedIndex is -1, no row matches, and 給紙SUBList keeps its
            ' previous selection.
            If I = Combo給紙.SelectedIndex Then
                給紙SUBList.SelectedIndex = I
                Exit For
            End If
        Next

    End Sub


    ''' <summary>
    ''' Draws the cover in millimetres: the date, the boxed title, the version, Komoku(0)
    ''' underlined, the optional Komoku lines, and a block of labelled fields.
    ''' </summary>
    Private Sub 表紙作成(ByVal g As Graphics)

        Dim p As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim StrFont1, StrFont2 As Single
        StrFont1 = 20

        Dim fnt As New Font(InsatuFont, StrFont1, FontStyle.Regular)
        Dim s As New StringFormat
        Dim rect As Rectangle
        Dim layout_w, layout_h As Single
        '座標をミリ単位に
        g.PageUnit = GraphicsUnit.Millimeter
        Dim TI(4) As Single

        ' Small offsets come off a 20 mm left and 15 mm top base, so offset plus margin stays
        ' fixed: an X offset of 4 gives PLeft 16. Offsets over 5 mm use 15 and 10 mm.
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
        StrFont2 = 8
        fnt = New Font(InsatuFont, StrFont2, FontStyle.Regular)
        layout_w = PLeft
        layout_h = PTop - 10
        '日付時間
        g.DrawString(W, fnt, Brushes.Black, layout_w, layout_h)

        ' Drop shadow: a black box 1 mm right and down, then a white box over it, leaves a black
        ' edge on the right and bottom. Borders of 0.3 mm and 0.1 mm follow.
        rect.X = PLeft + 31
        rect.Y = PTop + 31
        rect.Width = 119
        rect.Height = 29
        g.FillRectangle(Brushes.Black, rect)
        rect.X = PLeft + 30
        rect.Y = PTop + 30
        rect.Width = 119
        rect.Height = 29
        g.FillRectangle(Brushes.White, rect)


        p.Width = 0.3
        g.DrawRectangle(p, rect)
        rect.X = PLeft + 31
        rect.Y = PTop + 31
        rect.Width = 117
        rect.Height = 27
        p.Width = 0.1
        g.DrawRectangle(p, rect)

        StrFont1 = 20
        fnt = New Font(InsatuFont, StrFont1, FontStyle.Regular)
        W = "音　環　境"
        ' Centred in a 180 mm column from PLeft, so 60 mm of text starts at PLeft + 60. Half the
        ' height is taken off to centre the line on PTop + 40.
        Dim sizef = g.MeasureString(W, fnt, 5000, s)
        layout_w = PLeft + ((180 - sizef.Width) / 2)
        layout_h = PTop + 40 - (sizef.Height / 2)
        'タイトル
        g.DrawString(W, fnt, Brushes.Black, layout_w, layout_h)

        StrFont1 = 10.5
        fnt = New Font(InsatuFont, StrFont1, FontStyle.Regular)
        W = "音Ｃｈｅｃｋ５　ver" & VERSION
        sizef = g.MeasureString(W, fnt, 5000, s)
        layout_w = PLeft + ((180 - sizef.Width) / 2)
        layout_h = PTop + 50 - (sizef.Height / 2)

        'タイトル
        g.DrawString(W, fnt, Brushes.Black, layout_w, layout_h)

        StrFont1 = 15
        fnt = New Font(InsatuFont, StrFont1, FontStyle.Regular)
        W = Komoku(0)
        sizef = g.MeasureString(W, fnt, 5000, s)
        layout_w = PLeft + ((180 - sizef.Width) / 2)
        layout_h = PTop + 90
        '工事物件
        g.DrawString(W, fnt, Brushes.Black, layout_w, layout_h)

        ' The underline is at least 100 mm, from PLeft + 40 to PLeft + 140. Text 90 mm or wider
        ' gets its width plus 10, centred: 120 mm of text gets a 130 mm line from PLeft + 25.
        ' Rectangle holds integers, so the bar is rounded to whole millimetres.
        If sizef.Width + 10 < 100 Then

            rect.X = PLeft + 40
            rect.Y = PTop + 98
            rect.Width = 100
            rect.Height = 1
            g.FillRectangle(Brushes.Black, rect)

            p.Width = 0.1

            TI(1) = PLeft + 40
            TI(2) = PTop + 100
            TI(3) = PLeft + 140
            TI(4) = PTop + 100

            g.DrawLine(p, TI(1), TI(2), TI(3), TI(4))

        Else
            'アンダーライン
            rect.X = PLeft + ((180 - (sizef.Width + 10)) / 2)
            rect.Y = PTop + 98
            rect.Width = sizef.Width + 10
            rect.Height = 1
            g.FillRectangle(Brushes.Black, rect)

            p.Width = 0.1

            TI(1) = PLeft + ((180 - (sizef.Width + 10)) / 2)
            TI(2) = PTop + 100
            TI(3) = PLeft + ((180 + (sizef.Width + 10)) / 2)
            TI(4) = PTop + 100

            g.DrawLine(p, TI(1), TI(2), TI(3), TI(4))
        End If



        ' Komoku(9) starts at PTop + 110. Each optional centred line takes 5 mm to its underline,
        ' and Komoku(9) then adds 10 mm more.
        InjiTop = PTop + 90

        InjiTop = InjiTop + 20

        StrFont1 = 10.5
        fnt = New Font(InsatuFont, StrFont1, FontStyle.Regular)
        If Komoku(9) <> "" Then
            W = Komoku(9)
            sizef = g.MeasureString(W, fnt, 5000, s)
            '名称ＣＯＭＰ
            layout_w = PLeft + ((180 - sizef.Width) / 2)
            layout_h = InjiTop
            g.DrawString(W, fnt, Brushes.Black, layout_w, layout_h)

            InjiTop = InjiTop + 5

            rect.X = PLeft + ((180 - (sizef.Width + 10)) / 2)
            rect.Y = InjiTop
            rect.Width = sizef.Width + 10
            rect.Height = 1
            g.FillRectangle(Brushes.Black, rect)

            InjiTop = InjiTop + 10
        End If

        If Komoku(8) <> "" Then
            W = "工事場所：　" & Komoku(8)
            sizef = g.MeasureString(W, fnt, 5000, s)
            '工事場所
            layout_w = PLeft + ((180 - sizef.Width) / 2)
            layout_h = InjiTop
            g.DrawString(W, fnt, Brushes.Black, layout_w, layout_h)

            InjiTop = InjiTop + 5
            rect.X = PLeft + ((180 - (sizef.Width + 10)) / 2)
            rect.Y = InjiTop
            rect.Width = sizef.Width + 10
            rect.Height = 1
            g.FillRectangle(Brushes.Black, rect)
        End If

        InjiTop = 194


        If Komoku(1) <> "" Then
            InjiTop = InjiTop + 6
            '郵便番号タイトル
            W = "郵便番号"
            sizef = g.MeasureString(W, fnt, 1000, s)
            layout_w = PLeft + 50
            layout_h = PTop + InjiTop
            g.DrawString(W, fnt, Brushes.Black, layout_w, layout_h)
            W = Komoku(1)
            sizef = g.MeasureString(W, fnt, 1000, s)
            layout_w = PLeft + 75
            layout_h = PTop + InjiTop
            '郵便番号
            g.DrawString(W, fnt, Brushes.Black, layout_w, layout_h)
        End If

        If Komoku(2) <> "" Then
            InjiTop = InjiTop + 6
            '住所タイトル
            W = "住　　所"
            sizef = g.MeasureString(W, fnt, 1000, s)
            layout_w = PLeft + 50
            layout_h = PTop + InjiTop
            g.DrawString(W, fnt, Brushes.Black, layout_w, layout_h)
            W = Komoku(2)
            sizef = g.MeasureString(W, fnt, 1000, s)
            layout_w = PLeft + 75
            layout_h = PTop + InjiTop
            '住所
            g.DrawString(W, fnt, Brushes.Black, layout_w, layout_h)

            ' Komoku(10) prints only together with Komoku(2), as the line under it.
            If Komoku(10) <> "" Then

                InjiTop = InjiTop + 4
                W = Komoku(10)
                sizef = g.MeasureString(W, fnt, 1000, s)
                layout_w = PLeft + 75
                layout_h = PTop + InjiTop
                '建物名
                g.DrawString(W, fnt, Brushes.Black, layout_w, layout_h)

            End If

        End If

        If Komoku(6) <> "" Then
            InjiTop = InjiTop + 6
            '事務所登録
            W = "事務所登録"
            sizef = g.MeasureString(W, fnt, 1000, s)
            layout_w = PLeft + 50
            layout_h = PTop + InjiTop
            g.DrawString(W, fnt, Brushes.Black, layout_w, layout_h)
            W = Komoku(6)
            sizef = g.MeasureString(W, fnt, 1000, s)
            layout_w = PLeft + 75
            layout_h = PTop + InjiTop
            '事務所登録
            g.DrawString(W, fnt, Brushes.Black, layout_w, layout_h)
        End If

        If Komoku(3) <> "" Then
            InjiTop = InjiTop + 6
            '事務所名タイトル
            W = "事務所名"
            sizef = g.MeasureString(W, fnt, 1000, s)
            layout_w = PLeft + 50
            layout_h = PTop + InjiTop
            g.DrawString(W, fnt, Brushes.Black, layout_w, layout_h)
            W = Komoku(3)
            sizef = g.MeasureString(W, fnt, 1000, s)
            layout_w = PLeft + 75
            layout_h = PTop + InjiTop
            '事務所名
            g.DrawString(W, fnt, Brushes.Black, layout_w, layout_h)

            If Komoku(11) <> "" Then
                InjiTop = InjiTop + 4
                W = Komoku(11)
                sizef = g.MeasureString(W, fnt, 1000, s)
                layout_w = PLeft + 75
                layout_h = PTop + InjiTop
                '事務所名ＣＯＭＰ
                g.DrawString(W, fnt, Brushes.Black, layout_w, layout_h)
            End If
        End If

        If Komoku(7) <> "" Then
            InjiTop = InjiTop + 6
            '資格
            W = "資　　格"
            sizef = g.MeasureString(W, fnt, 1000, s)
            layout_w = PLeft + 50
            layout_h = PTop + InjiTop
            g.DrawString(W, fnt, Brushes.Black, layout_w, layout_h)
            W = Komoku(7)
            sizef = g.MeasureString(W, fnt, 1000, s)
            layout_w = PLeft + 75
            layout_h = PTop + InjiTop
            '資格
            g.DrawString(W, fnt, Brushes.Black, layout_w, layout_h)
        End If

        If Komoku(4) <> "" Then
            InjiTop = InjiTop + 6
            '氏名
            W = "氏　　名"
            sizef = g.MeasureString(W, fnt, 1000, s)
            layout_w = PLeft + 50
            layout_h = PTop + InjiTop
            g.DrawString(W, fnt, Brushes.Black, layout_w, layout_h)
            W = Komoku(4)
            sizef = g.MeasureString(W, fnt, 1000, s)
            layout_w = PLeft + 75
            layout_h = PTop + InjiTop
            '氏名
            g.DrawString(W, fnt, Brushes.Black, layout_w, layout_h)
        End If

        If Komoku(5) <> "" Then
            InjiTop = InjiTop + 6
            '電話番号タイトル
            W = "電話番号"
            sizef = g.MeasureString(W, fnt, 1000, s)
            layout_w = PLeft + 50
            layout_h = PTop + InjiTop
            g.DrawString(W, fnt, Brushes.Black, layout_w, layout_h)
            W = Komoku(5)
            sizef = g.MeasureString(W, fnt, 1000, s)
            layout_w = PLeft + 75
            layout_h = PTop + InjiTop
            '電話番号
            g.DrawString(W, fnt, Brushes.Black, layout_w, layout_h)
        End If


    End Sub


    ''' <summary>
    ''' Validates the choices, sets up PrintDocument1 and opens the preview; pages are drawn only
    ''' when the dialog asks for them.
    ''' </summary>
    Private Sub Buttonプレビュー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonプレビュー.Click

        Dim I As Integer
        Dim PSize As PaperSize
        Dim Kami As String = ""

        Dim PrinterN As String = Comboプリンター.Text
        Dim 給紙名 As String = Combo給紙.Text

        If Check表紙.Checked = False And Check音環境.Checked = False Then
            MessageBox.Show("印刷する項目が、選択されていません。", "確認", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If


        ' The stamp is taken now. With the box ticked, any DATEinsatu other than 0 gives the date
        ' only.
        If DATEinsatuCHK = 1 Then
            If DATEinsatu = 0 Then
                DATEprint = Now
            Else
                DATEprint = Today
            End If
        Else
            DATEprint = ""

        End If


        PrinterN = Comboプリンター.Text
        給紙名 = Combo給紙.Text
        If PrinterN = "" Then
            MessageBox.Show("プリンターが選択されていません。", "注意", MessageBoxButtons.OK, _
                            MessageBoxIcon.Warning)
            Exit Sub
        End If
        For I = 0 To Comboプリンター.Items.Count - 1
            If InStr(Comboプリンター.Items(I).ToString, PrinterN) > 0 Then Exit For
        Next
        If I > Comboプリンター.Items.Count - 1 Then
            MessageBox.Show("選択されているプリンターがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        For I = 0 To Combo給紙.Items.Count - 1
            If InStr(Combo給紙.Items(I).ToString, 給紙名) > 0 Then Exit For
        Next
        If I > Combo給紙.Items.Count - 1 Then
            MessageBox.Show("選択されている給紙が出来ません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        PrintDocument1.PrinterSettings.PrinterName = PrinterN

        用紙選択List.Items.Clear()

        For Each PSize In PrintDocument1.PrinterSettings.PaperSizes
            用紙選択List.Items.Add(PSize)
        Next

        ' The first size whose text contains "A4" is selected and later assigned as the paper
        ' size.
        For I = 0 To 用紙選択List.Items.Count - 1
            If InStr(用紙選択List.Items(I).ToString, "A4") > 0 Then
                用紙選択List.SelectedIndex = I
                Exit For
            End If
        Next

        ' PrintableArea is in hundredths of an inch, so multiplying by 0.254 gives millimetres:
        ' 16.7 becomes 4.24, rounded to 4. The values are read before the size and source below
        ' are set.
        PrOffsetX = 0
        PrOffsetY = 0
        PrOffsetX = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.X * 0.254, 0)
        PrOffsetY = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.Y * 0.254, 0)
        PrWidth = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.Width * 0.254, 0)
        PrHeight = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.Height * 0.254, 0)

        PrintDocument1.DefaultPageSettings.PaperSize = 用紙選択List.SelectedItem

        PrintDocument1.DefaultPageSettings.Landscape = False

        ' The object chosen through Combo給紙, kept selected by 給紙選択_SelectedIndexChanged.
        PrintDocument1.DefaultPageSettings.PaperSource = 給紙SUBList.SelectedItem

        ' Each preview starts again at the cover and page number 1.
        INSATUNO = 1
        PrintMaisu = 1

        PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized

        PrintDocument1.DefaultPageSettings.Landscape = False

        PrintDocument1.DocumentName = Komoku(0)

        PrintPreviewDialog1.Document = PrintDocument1
        'プレビューダイアログにドキュメントを設定する
        PrintPreviewDialog1.UseAntiAlias = True
        'アンチエイリアスを有効にする
        PrintPreviewDialog1.ShowInTaskbar = True
        'タスクバーにアイコンを表示する
        PrintPreviewDialog1.ShowDialog()

    End Sub

    Private Sub Buttonキャンセル_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonキャンセル.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Ticking defaults to date and time (0). Unticking disables the group and sets 99; Buttonプレビュー
    ''' then prints no stamp because DATEinsatuCHK is 0.
    ''' </summary>
    Private Sub Check日付印刷_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check日付印刷.CheckedChanged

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
    ''' Shared by both radios. When both are unchecked neither branch runs, so a 99 set by unticking
    ''' stays.
    ''' </summary>
    Private Sub Radio日時_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio日時.CheckedChanged, Radio日付.CheckedChanged

        If Radio日時.Checked = True Then
            DATEinsatu = 0
        ElseIf Radio日付.Checked = True Then
            DATEinsatu = 1
        End If

    End Sub

    Private Sub PrintPreviewDialog1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewDialog1.Load

        ' With YukoKigenChk2 set, the preview keeps its print button.
        If YukoKigenChk2 Then Exit Sub

        Dim ToolStrip As System.Windows.Forms.ToolStrip
        ' The lookup relies on the internal control names of PrintPreviewDialog's toolbar. Where
        ' the dialog has no tool strip of that name (Mono), the first button of its tool bar, the
        ' print button, is disabled.
        ToolStrip = TryCast(Me.PrintPreviewDialog1.Controls.Item("toolStrip1"), System.Windows.Forms.ToolStrip)
        If Not ToolStrip Is Nothing Then
            '印刷ボタンを無効にします
            ToolStrip.Items.Item("printToolStripButton").Enabled = False
        Else
            For Each previewToolBar As ToolBar In Me.PrintPreviewDialog1.Controls.OfType(Of ToolBar)()
                previewToolBar.Buttons(0).Enabled = False
            Next
        End If


    End Sub

    ''' <summary>
    ''' INSATUNO steps through the pages, and the loop skips unticked ones within one call. With
    ''' both ticked, the first call draws the cover and asks for more, and the second draws the
    ''' results. With the cover unticked, Case 1 moves to 2 in the same call.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Do
            Select Case INSATUNO
                Case 1
                    If Check表紙.Checked = True Then
                        表紙作成(e.Graphics)
                        If Check音環境.Checked = False Then
                            INSATUNO = 1
                            PrintMaisu = 1
                            e.HasMorePages = False
                            Exit Sub
                        End If
                        INSATUNO = INSATUNO + 1
                        e.HasMorePages = True
                        Exit Sub
                    End If
                    INSATUNO = INSATUNO + 1
                Case 2
                    If Check音環境.Checked = True Then
                        KeisanBordHyo(e.Graphics)
                        INSATUNO = 1
                        PrintMaisu = 1
                        e.HasMorePages = False
                        Exit Sub
                    End If
                    INSATUNO = 1
                    PrintMaisu = 1
                    e.HasMorePages = False

            End Select
        Loop
    End Sub

    Private Sub Radioフォント_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radioゴシック.CheckedChanged, Radio明朝.CheckedChanged

        If Radioゴシック.Checked Then
            InsatuFont = "ＭＳ ゴシック"
        Else
            InsatuFont = "ＭＳ 明朝"
        End If

    End Sub


    ''' <summary>
    ''' Draws the results page: a header with the date, Komoku(0) and the page number, the watermark
    ''' when YukoKigenChk2 is False, the title, and a five-row grade table.
    ''' </summary>
    Private Sub KeisanBordHyo(ByVal g As Graphics)
        Dim p As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim StrFont1, StrFont2 As Single
        StrFont1 = 20

        Dim fnt As New Font(InsatuFont, StrFont1, FontStyle.Regular)
        Dim s As New StringFormat
        Dim layout_w, layout_h As Single
        '座標をミリ単位に
        g.PageUnit = GraphicsUnit.Millimeter

        InjiTop = 0 : InjiWW1 = 0 : InjiWW2 = 0 : InjiWW3 = 0


        ' Same margin rule as the cover.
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

        '上にそのまま出力
        W = DATEprint
        StrFont2 = 8
        fnt = New Font(InsatuFont, StrFont2, FontStyle.Regular)

        layout_w = PLeft
        layout_h = PTop - 10
        g.DrawString(W, fnt, Brushes.Black, layout_w, layout_h)

        W = Komoku(0)
        layout_w = PLeft
        layout_h = PTop - 7
        g.DrawString(W, fnt, Brushes.Black, layout_w, layout_h)

        StrFont2 = 10.5
        fnt = New Font(InsatuFont, StrFont2, FontStyle.Regular)

        ' Right-aligned so the text ends at PLeft + 175. PrintMaisu rises each time this page is
        ' drawn.
        W = "- " & PrintMaisu
        PrintMaisu = PrintMaisu + 1
        Dim sizef = g.MeasureString(W, fnt, 1000, s)
        layout_w = PLeft + 175 - sizef.Width
        layout_h = PTop - 10
        g.DrawString(W, fnt, Brushes.Black, layout_w, layout_h)

        If YukoKigenChk2 = False Then

            StrFont2 = 72
            fnt = New Font("ＭＳ ゴシック", StrFont2, FontStyle.Bold)
            W = "体験版"
            sizef = g.MeasureString(W, fnt, 5000, s)


            ' Centred on x = 105 mm, the middle of a 210 mm A4 width, regardless of PLeft. The
            ' five copies run every 50 mm from PTop + 40 and are drawn before the table, which
            ' lies over them.
            layout_w = 105 - (sizef.Width / 2)
            layout_h = PTop + 40 - (sizef.Height / 2)
            g.DrawString(W, fnt, Brushes.Silver, layout_w, layout_h)
            layout_w = 105 - (sizef.Width / 2)
            layout_h = PTop + 90 - (sizef.Height / 2)
            g.DrawString(W, fnt, Brushes.Silver, layout_w, layout_h)
            layout_w = 105 - (sizef.Width / 2)
            layout_h = PTop + 140 - (sizef.Height / 2)
            g.DrawString(W, fnt, Brushes.Silver, layout_w, layout_h)
            layout_w = 105 - (sizef.Width / 2)
            layout_h = PTop + 190 - (sizef.Height / 2)
            g.DrawString(W, fnt, Brushes.Silver, layout_w, layout_h)
            layout_w = 105 - (sizef.Width / 2)
            layout_h = PTop + 240 - (sizef.Height / 2)
            g.DrawString(W, fnt, Brushes.Silver, layout_w, layout_h)

        End If

        StrFont2 = 12
        fnt = New Font(InsatuFont, StrFont2, FontStyle.Regular)

        W = "音　環　境"
        sizef = g.MeasureString(W, fnt, 5000, s)
        layout_w = PLeft + ((180 - sizef.Width) / 2)
        layout_h = PTop + 5
        g.DrawString(W, fnt, Brushes.Black, layout_w, layout_h)

        p.Width = 0.1
        StrFont2 = 9
        fnt = New Font(InsatuFont, StrFont2, FontStyle.Regular)

        ' "*" is measured only for its height, which centres each row's text.
        W = "*"
        sizef = g.MeasureString(W, fnt, 5000, s)
        InjiTop = PTop + 15

        W = "概　要"
        layout_w = PLeft + 10
        layout_h = InjiTop - (sizef.Height / 2)
        g.DrawString(W, fnt, Brushes.Black, layout_w, layout_h)
        InjiTop = InjiTop + 4

        InjiWW1 = InjiTop
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' Rows in the order savefile keeps the grades; the overall grade is the lowest of the four.
        等級行(g, fnt, p, sizef.Height, "東側開口部", HigasiTokyu)
        等級行(g, fnt, p, sizef.Height, "南側開口部", MinamiTokyu)
        等級行(g, fnt, p, sizef.Height, "西側開口部", NisiTokyu)
        等級行(g, fnt, p, sizef.Height, "北側開口部", KitaTokyu)
        等級行(g, fnt, p, sizef.Height, "全　体", ZentaiTokyu)

        ' The edges and the divider at PLeft + 60 run from the table top to the last row line.
        ' Five 7 mm rows make 35 mm below the header line.
        g.DrawLine(p, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(p, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        g.DrawLine(p, PLeft + 60, InjiWW1, PLeft + 60, InjiTop)

    End Sub

    ''' <summary>
    ''' One 7 mm row: the label, "等級　ｎ" and the caption of that grade's radio button on OtoMain.
    ''' A grade outside 1 to 3 prints no value.
    ''' </summary>
    Private Sub 等級行(ByVal g As Graphics, ByVal fnt As Font, ByVal p As Pen, ByVal RowHeight As Single, ByVal Midasi As String, ByVal Tokyu As Object)
        Dim layout_h As Single

        ' Moves 3.5 mm to the row's middle, where the text is centred, then 3.5 mm more to the
        ' bottom for the separator.
        InjiTop = InjiTop + 3.5
        layout_h = InjiTop - (RowHeight / 2)
        g.DrawString(Midasi, fnt, Brushes.Black, PLeft + 10, layout_h)

        ' Values 1 to 3 choose the description. Any other value leaves W empty, and the row shows
        ' only its label.
        Select Case Tokyu
            Case 1
                W = "下記以外の窓等"
            Case 2
                W = "平均透過損失２０ｄB以上又は遮音等級Ｔ－１以上"
            Case 3
                W = "平均透過損失２５ｄB以上又は遮音等級Ｔ－２以上"
            Case Else
                W = ""
        End Select
        If W <> "" Then
            g.DrawString("等級　" & StrConv(Tokyu, VbStrConv.Wide), fnt, Brushes.Black, PLeft + 70, layout_h)
            g.DrawString(W, fnt, Brushes.Black, PLeft + 90, layout_h)
        End If

        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)
    End Sub

End Class
