' Lets the user pick a printer, paper tray, font and date-stamp option, and draws a title page. On
' load, the form fills the printer combo from the installed printers and restores earlier choices
' from shared globals. Changing the printer refills the tray combo from PrintDocument1's paper
' sources through the hidden 給紙SUBList, and the tray handler relies on both lists keeping the same
' order. On closing, the choices are written back into KankyoSettei slots 20–22, 24 and 25, and
' the main form's controls are enabled again. 表紙作成 draws the page in millimetres onto a Graphics
' it is given, using margins it derives from the printer offsets.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub insatu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Y As Object
        Dim S1 As String
        Dim i As Integer

        ' Places the dialog at a fixed offset from the main window's top-left corner.
        Me.Left = KoreiMain.Left + 110
        Me.Top = KoreiMain.Top + 75

        ' Shared flag that stays True while this form is open; FormClosing clears it.
        InsatuFormChk = True
        PrintPreviewDialog1.Icon = Me.Icon

        プリンター列挙List.Items.Clear()

        ' Printer names go into the hidden list first, then the next loop copies them into the
        ' combo as strings.
        For Each S1 In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            プリンター列挙List.Items.Add(S1)
        Next S1
        For i = 0 To プリンター列挙List.Items.Count - 1
            Y = プリンター列挙List.Items.Item(i).ToString
            Comboプリンター.Items.Add(Y)
        Next i
        プリンター列挙List.Items.Clear()

        ' Setting the printer text raises the printer handler, which clears and refills the tray
        ' combo and blanks its text. The saved tray must therefore be restored after this line; in
        ' the other order it would be wiped.
        Comboプリンター.Text = Pinsatu
        Combo給紙.Text = KankyoSettei(24)

        ' Only this exact font name selects Gothic; any other value, including an empty one,
        ' selects Mincho.
        If InsatuFont = "ＭＳ ゴシック" Then
            Radioゴシック.Checked = True
        Else
            Radio明朝.Checked = True
        End If

        ' DATEinsatuCHK = 1 turns date printing on. DATEinsatu 0 ticks date-and-time, 1 ticks
        ' date-only, and any other value leaves both radios unticked.
        If DATEinsatuCHK = 1 Then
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
            ' 99 is the "no date" value that FormClosing then stores in KankyoSettei(22).
            DATEinsatu = 99
        End If

        ' These two boxes are ticked on every open, whatever was chosen last time.
        Check表紙.Checked = True
        Check高齢者.Checked = True

        ' With no saved printer the form still opens; the message only warns that preview also
        ' needs a printer.
        If Pinsatu = "" Then
            MessageBox.Show("プリンターが設定されていません。" + vbCr + vbCr + "プレビューする場合でも、プリンターの設定が必要です。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Copies the current choices back into KankyoSettei. DATEinsatuCHK, DATEinsatu and InsatuFont
    ''' are saved as they stand, so any change to them must happen before the form closes.
    ''' </summary>
    Private Sub insatu_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        KankyoSettei(20) = Comboプリンター.Text
        ' Pinsatu is updated too, so the next load restores this printer.
        Pinsatu = KankyoSettei(20)
        KankyoSettei(21) = DATEinsatuCHK
        KankyoSettei(22) = DATEinsatu
        KankyoSettei(24) = Combo給紙.Text
        KankyoSettei(25) = InsatuFont

        ' Re-enables the main form's controls so the user can work there again.
        KoreiMain.GroupBox3.Enabled = True
        KoreiMain.ToolStrip1.Enabled = True

        InsatuFormChk = False

    End Sub

    ' Mono raises no TextChanged when a drop-down list's choice changes, so SelectedIndexChanged runs it too.
    Private Sub プリンター選択_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Comboプリンター.TextChanged, Comboプリンター.SelectedIndexChanged
        Dim i As Integer
        Dim X As System.Drawing.Printing.PaperSource
        Dim PrinterName As String

        ' The printer must be set first, because PaperSources lists the trays of whichever printer
        ' PrinterSettings names.
        PrintDocument1.PrinterSettings.PrinterName = Comboプリンター.Text

        給紙SUBList.Items.Clear()
        ' Both lists are cleared so trays from the previously chosen printer do not linger.
        Combo給紙.Items.Clear()
        Combo給紙.Text = ""

        For Each X In PrintDocument1.PrinterSettings.PaperSources
            給紙SUBList.Items.Add(X)
        Next X

        ' Each PaperSource is reduced to its tray name, and the combo index then matches the
        ' hidden list index.
        For i = 0 To 給紙SUBList.Items.Count - 1
            PrinterName = 給紙SUBList.Items.Item(i).ToString
            ' Trace: "[PaperSource Tray 1 Kind=Upper]" becomes "Tray 1 Kind=Upper]" after the
            ' first space, then "Tray 1 " before "Kind=", then "Tray 1" after Trim.
            PrinterName = Mid(PrinterName, InStr(PrinterName, " ") + 1)
            PrinterName = Strings.Left(PrinterName, InStr(PrinterName, "Kind=") - 1)
            PrinterName = Trim(PrinterName)
            Combo給紙.Items.Add(PrinterName)
        Next i

    End Sub

    Private Sub 給紙選択_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo給紙.SelectedIndexChanged
        Dim i As Integer

        ' When the combo has no selection (SelectedIndex -1), no index matches and the hidden
        ' list's selection is left unchanged.
        For i = 0 To 給紙SUBList.Items.Count - 1
            ' The hidden list keeps the same order as the combo, so the entry at the combo's
            ' index is the chosen tray.
            If i = Combo給紙.SelectedIndex Then
                給紙SUBList.SelectedIndex = i
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Draws the title page onto g: a boxed heading with version, the Komoku(0) title with an
    ''' underline, optional lines from Komoku(9) and Komoku(8), and then label/value rows. PLeft,
    ''' PTop, W and InjiTop are shared variables that this method overwrites.
    ''' </summary>
    Private Sub 表紙作成(ByVal g As System.Drawing.Graphics)
        Dim mojiPen As System.Drawing.Pen = New System.Drawing.Pen _
            (System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim mojisize As Single = 20
        Dim moji As New System.Drawing.Font _
            (InsatuFont, mojisize, System.Drawing.FontStyle.Regular)
        Dim paintRect As Rectangle
        Dim Mx, My As Single
        Dim Mojistyle As New System.Drawing.StringFormat 'StringFormatオブジェクトの作成()
        Dim szBox As SizeF
        Dim PGpw() As Single

        ' Only indices 1–4 of PGpw hold line endpoints; index 0 stays unused.
        ReDim PGpw(4)

        ' From here on, every coordinate and size passed to g is in millimetres.
        g.PageUnit = GraphicsUnit.Millimeter

        ' A small printer offset is subtracted from a base margin. For example, PrOffsetX 3 gives
        ' PLeft 17, and PrOffsetY 4 gives PTop 11. Offsets above 5 fall back to fixed margins of
        ' 15 and 10.
        If PrOffsetX <= 5 Then PLeft = 20 - PrOffsetX Else PLeft = 15
        If PrOffsetY <= 5 Then PTop = 15 - PrOffsetY Else PTop = 10

        ' The 8-point date text is printed 10 mm above the top margin.
        W = DATEprint
        mojisize = 8
        moji.Dispose()
        moji = New System.Drawing.Font(InsatuFont, mojisize, System.Drawing.FontStyle.Regular)
        Mx = PLeft
        My = PTop - 10
        g.DrawString(W, moji, _
            System.Drawing.Brushes.Black, Mx, My)

        ' A black rectangle shifted 1 mm down and right, covered by the white framed one, leaves a
        ' drop shadow. The inner frame drawn next makes a double border.
        paintRect.X = PLeft + 31
        paintRect.Y = PTop + 31
        paintRect.Width = 119
        paintRect.Height = 29
        g.FillRectangle(Brushes.Black, paintRect)

        paintRect.X = PLeft + 30
        paintRect.Y = PTop + 30
        paintRect.Width = 119
        paintRect.Height = 29
        g.FillRectangle(Brushes.White, paintRect)
        mojiPen.Width = 0.3
        g.DrawRectangle(mojiPen, paintRect)

        paintRect.X = PLeft + 31
        paintRect.Y = PTop + 31
        paintRect.Width = 117
        paintRect.Height = 27
        mojiPen.Width = 0.1
        g.DrawRectangle(mojiPen, paintRect)

        mojisize = 20
        moji.Dispose()
        moji = New System.Drawing.Font(InsatuFont, mojisize, System.Drawing.FontStyle.Regular)
        W = "高齢者の配慮"
        szBox = g.MeasureString(W, moji, 5000, Mojistyle)
        ' Centres text across a 180 mm width: text 60 mm wide gives Mx = PLeft + 60.
        Mx = PLeft + ((180 - szBox.Width) / 2)
        ' Centres the heading vertically on PTop + 40, the middle of the box that spans PTop + 30
        ' to PTop + 59.
        My = PTop + 40 - (szBox.Height / 2)
        g.DrawString(W, moji, _
            System.Drawing.Brushes.Black, Mx, My)

        mojisize = 10.5
        moji.Dispose()
        moji = New System.Drawing.Font(InsatuFont, mojisize, System.Drawing.FontStyle.Regular)
        W = "高齢者Ｃｈｅｃｋ５　ver" + VERSION
        szBox = g.MeasureString(W, moji, 5000, Mojistyle)
        Mx = PLeft + ((180 - szBox.Width) / 2)
        My = PTop + 50 - (szBox.Height / 2)
        g.DrawString(W, moji, _
            System.Drawing.Brushes.Black, Mx, My)

        mojisize = 15
        moji.Dispose()
        moji = New System.Drawing.Font(InsatuFont, mojisize, System.Drawing.FontStyle.Regular)
        W = Komoku(0)
        szBox = g.MeasureString(W, moji, 5000, Mojistyle)
        Mx = PLeft + ((180 - szBox.Width) / 2)
        My = PTop + 90
        g.DrawString(W, moji, _
            System.Drawing.Brushes.Black, Mx, My)
        ' The underline is at least 100 mm long. A short title gets a fixed bar from PLeft + 40 to
        ' PLeft + 140. Otherwise the bar is the text width plus 10, centred: a 120 mm title gives
        ' a bar from PLeft + 25 that is 130 mm wide. A thin line follows 1 mm below the bar.
        If (szBox.Width + 10) < 100 Then
            paintRect.X = PLeft + 40
            paintRect.Y = PTop + 98
            paintRect.Width = 100
            paintRect.Height = 1
            g.FillRectangle(Brushes.Black, paintRect)
            mojiPen.Width = 0.1
            PGpw(1) = PLeft + 40
            PGpw(2) = PTop + 100
            PGpw(3) = PLeft + 140
            PGpw(4) = PTop + 100
            g.DrawLine(mojiPen, PGpw(1), PGpw(2), PGpw(3), PGpw(4))
        Else
            paintRect.X = PLeft + ((180 - (szBox.Width + 10)) / 2)
            paintRect.Y = PTop + 98
            paintRect.Width = szBox.Width + 10
            paintRect.Height = 1
            g.FillRectangle(Brushes.Black, paintRect)
            mojiPen.Width = 0.1
            PGpw(1) = PLeft + ((180 - (szBox.Width + 10)) / 2)
            PGpw(2) = PTop + 100
            PGpw(3) = PLeft + ((180 + (szBox.Width + 10)) / 2)
            PGpw(4) = PTop + 100
            g.DrawLine(mojiPen, PGpw(1), PGpw(2), PGpw(3), PGpw(4))
        End If

        ' In this block InjiTop holds a full page coordinate that starts at PTop + 110.
        InjiTop = PTop + 90
        InjiTop = InjiTop + 20
        mojisize = 10.5
        moji.Dispose()
        moji = New System.Drawing.Font(InsatuFont, mojisize, System.Drawing.FontStyle.Regular)
        ' Each optional line is centred, then underlined 5 mm below its top. Komoku(9) moves the
        ' next line down a further 10 mm.
        If Komoku(9) <> "" Then
            W = Komoku(9)
            szBox = g.MeasureString(W, moji, 5000, Mojistyle)
            Mx = PLeft + ((180 - szBox.Width) / 2)
            My = InjiTop
            g.DrawString(W, moji, _
                System.Drawing.Brushes.Black, Mx, My)
            InjiTop = InjiTop + 5
            paintRect.X = PLeft + ((180 - (szBox.Width + 10)) / 2)
            paintRect.Y = InjiTop
            paintRect.Width = szBox.Width + 10
            paintRect.Height = 1
            g.FillRectangle(Brushes.Black, paintRect)
            InjiTop = InjiTop + 10
        End If
        If Komoku(8) <> "" Then
            W = "工事場所：" & "　" & Komoku(8)
            szBox = g.MeasureString(W, moji, 5000, Mojistyle)
            Mx = PLeft + ((180 - szBox.Width) / 2)
            My = InjiTop
            g.DrawString(W, moji, _
                System.Drawing.Brushes.Black, Mx, My)
            InjiTop = InjiTop + 5
            paintRect.X = PLeft + ((180 - (szBox.Width + 10)) / 2)
            paintRect.Y = InjiTop
            paintRect.Width = szBox.Width + 10
            paintRect.Height = 1
            g.FillRectangle(Brushes.Black, paintRect)
        End If

        ' From here InjiTop is an offset that is added to PTop. Each present field adds 6 mm, and
        ' the extra lines from Komoku(10) and Komoku(11) add 4 mm. If only Komoku(1) and Komoku(4)
        ' are set, their rows land at PTop + 200 and PTop + 206.
        InjiTop = 194

        If Komoku(1) <> "" Then
            InjiTop = InjiTop + 6
            W = "郵便番号"
            szBox = g.MeasureString(W, moji, 1000, Mojistyle)
            ' Labels start at PLeft + 50 and values at PLeft + 75, so the rows form two aligned
            ' columns.
            Mx = PLeft + 50
            My = PTop + InjiTop
            g.DrawString(W, moji, _
                System.Drawing.Brushes.Black, Mx, My)
            W = Komoku(1)
            szBox = g.MeasureString(W, moji, 1000, Mojistyle)
            Mx = PLeft + 75
            My = PTop + InjiTop
            g.DrawString(W, moji, _
                System.Drawing.Brushes.Black, Mx, My)
        End If
        If Komoku(2) <> "" Then
            InjiTop = InjiTop + 6
            W = "住　　所"
            szBox = g.MeasureString(W, moji, 1000, Mojistyle)
            Mx = PLeft + 50
            My = PTop + InjiTop
            g.DrawString(W, moji, _
                System.Drawing.Brushes.Black, Mx, My)
            W = Komoku(2)
            szBox = g.MeasureString(W, moji, 1000, Mojistyle)
            Mx = PLeft + 75
            My = PTop + InjiTop
            g.DrawString(W, moji, _
                System.Drawing.Brushes.Black, Mx, My)
            If Komoku(10) <> "" Then
                InjiTop = InjiTop + 4
                W = Komoku(10)
                szBox = g.MeasureString(W, moji, 1000, Mojistyle)
                Mx = PLeft + 75
                My = PTop + InjiTop
                g.DrawString(W, moji, _
                    System.Drawing.Brushes.Black, Mx, My)
            End If
        End If
        If Komoku(6) <> "" Then
            InjiTop = InjiTop + 6
            W = "事務所登録"
            szBox = g.MeasureString(W, moji, 1000, Mojistyle)
            Mx = PLeft + 50
            My = PTop + InjiTop
            g.DrawString(W, moji, _
                System.Drawing.Brushes.Black, Mx, My)
            W = Komoku(6)
            szBox = g.MeasureString(W, moji, 1000, Mojistyle)
            Mx = PLeft + 75
            My = PTop + InjiTop
            g.DrawString(W, moji, _
                System.Drawing.Brushes.Black, Mx, My)
        End If
        If Komoku(3) <> "" Then
            InjiTop = InjiTop + 6
            W = "事務所名"
            szBox = g.MeasureString(W, moji, 1000, Mojistyle)
            Mx = PLeft + 50
            My = PTop + InjiTop
            g.DrawString(W, moji, _
                System.Drawing.Brushes.Black, Mx, My)
            W = Komoku(3)
            szBox = g.MeasureString(W, moji, 1000, Mojistyle)
            Mx = PLeft + 75
            My = PTop + InjiTop
            g.DrawString(W, moji, _
                System.Drawing.Brushes.Black, Mx, My)
            If Komoku(11) <> "" Then
                InjiTop = InjiTop + 4
                W = Komoku(11)
                szBox = g.MeasureString(W, moji, 1000, Mojistyle)
                Mx = PLeft + 75
                My = PTop + InjiTop
                g.DrawString(W, moji, _
                    System.Drawing.Brushes.Black, Mx, My)
            End If
        End If
        If Komoku(7) <> "" Then
            InjiTop = InjiTop + 6
            W = "資　　格"
            szBox = g.MeasureString(W, moji, 1000, Mojistyle)
            Mx = PLeft + 50
            My = PTop + InjiTop
            g.DrawString(W, moji, _
                System.Drawing.Brushes.Black, Mx, My)
            W = Komoku(7)
            szBox = g.MeasureString(W, moji, 1000, Mojistyle)
            Mx = PLeft + 75
            My = PTop + InjiTop
            g.DrawString(W, moji, _
                System.Drawing.Brushes.Black, Mx, My)
        End If
        If Komoku(4) <> "" Then
            InjiTop = InjiTop + 6
            W = "氏　　名"
            szBox = g.MeasureString(W, moji, 1000, Mojistyle)
            Mx = PLeft + 50
            My = PTop + InjiTop
            g.DrawString(W, moji, _
                System.Drawing.Brushes.Black, Mx, My)
            W = Komoku(4)
            szBox = g.MeasureString(W, moji, 1000, Mojistyle)
            Mx = PLeft + 75
            My = PTop + InjiTop
            g.DrawString(W, moji, _
                System.Drawing.Brushes.Black, Mx, My)
        End If
        If Komoku(5) <> "" Then
            InjiTop = InjiTop + 6
            W = "電話番号"
            szBox = g.MeasureString(W, moji, 1000, Mojistyle)
            Mx = PLeft + 50
            My = PTop + InjiTop
            g.DrawString(W, moji, _
                System.Drawing.Brushes.Black, Mx, My)
            W = Komoku(5)
            szBox = g.MeasureString(W, moji, 1000, Mojistyle)
            Mx = PLeft + 75
            My = PTop + InjiTop
            g.DrawString(W, moji, _
                System.Drawing.Brushes.Black, Mx, My)
        End If

        ' Releases the font, pen and StringFormat this method created; g belongs to the caller and
        ' is left open.
        moji.Dispose()
        mojiPen.Dispose()
        Mojistyle.Dispose()

    End Sub

End Class
