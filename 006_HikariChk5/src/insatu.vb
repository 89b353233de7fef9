' Lets the user pick a printer, tray, font and date style, then draws a cover sheet and area
' tables into a PrintDocument shown in a preview dialog. Load fills the controls from shared
' settings, and FormClosing writes them back into KankyoSettei. The preview button checks the
' choices, estimates the table height to pick a one-, two- or three-page layout, and sets the
' paper size, tray and margin offsets. PrintPage then steps through pages using INSATUNO. It calls
' drawing routines that share the margin fields and the running vertical cursor InjiTop, so
' KeisanBordHyo must run before the table routines on every table page.
Imports System.Drawing.Printing

''' <summary>
''' The fields below carry state from the preview button into the PrintPage calls, and between the
''' drawing routines of one page.
''' </summary>
Public Class insatu
    ''' <summary>
    ''' Page number that KeisanBordHyo prints in each table page header as "- n". It advances once
    ''' per table page and is reset to 1 before preview and after the last page. The cover page does
    ''' not advance it.
    ''' </summary>
    Dim PrintMaisu As Integer
    ''' <summary>
    ''' Which page PrintPage draws next. 1 is the cover, and higher values are table pages in the
    ''' order of the chosen layout. It is set to 1 before preview and after the last page.
    ''' </summary>
    Dim INSATUNO As Integer
    ''' <summary>
    ''' Layout chosen by the preview button. 1 puts all three tables on one page, 2 splits them over
    ''' two pages, and 3 gives each table its own page.
    ''' </summary>
    Dim INSATUKURUKAESI As Integer
    ''' <summary>
    ''' Left and top origin of the drawing in millimetres, recomputed from PrOffsetX and PrOffsetY
    ''' at the start of the cover and of every table page.
    ''' </summary>
    Dim PLeft
    Dim PTop
    Dim PrWidth As Integer
    Dim PrHeight As Integer
    ''' <summary>
    ''' Offsets of the printable area in the default page settings, converted by the preview button
    ''' from hundredths of an inch to whole millimetres.
    ''' </summary>
    Dim PrOffsetX As Integer
    Dim PrOffsetY As Integer
    ''' <summary>
    ''' Date or date-time value set by the preview button, or an empty string when date printing is
    ''' off. It is drawn as text at the top left of each page.
    ''' </summary>
    Dim DATEprint
    ''' <summary>
    ''' Scratch text shared by every drawing routine; each DrawString draws whatever was assigned to
    ''' it just before.
    ''' </summary>
    Dim W As String = ""
    Dim InjiLeft As Single
    ''' <summary>
    ''' Running vertical position in millimetres. The table routines add row heights to it and leave
    ''' it at their bottom, so the next table on the same page starts where the previous one ended.
    ''' KeisanBordHyo resets it, and the cover uses it partly as an offset from PTop.
    ''' </summary>
    Dim InjiTop As Single
    ''' <summary>
    ''' Top of the current table box, just below its title. The outer and column rules are drawn
    ''' down from here once the table's last row is known.
    ''' </summary>
    Dim InjiWW1 As Single
    ''' <summary>
    ''' Y just below the first header row, where the rules that split a grouped header column begin.
    ''' </summary>
    Dim InjiWW2 As Single
    ''' <summary>
    ''' Y of the total row in the floor table. It is used for the single column rule when only
    ''' totals are printed.
    ''' </summary>
    Dim InjiWW3 As Single
    Dim InjiWW4 As Single
    Dim InjiWW5 As Single
    ''' <summary>
    ''' Places the form relative to the main window and fills the controls from shared settings. The
    ''' order of the steps matters, because several assignments fire change handlers.
    ''' </summary>
    Private Sub insatu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Left = HikariMain.Left + 110
        Me.Top = HikariMain.Top + 75

        ' Flag that is set while this form is open and cleared again in FormClosing.
        InsatuFormChk = True

        PrintPreviewDialog1.Icon = Me.Icon

        プリンター列挙List.Items.Clear()
        ' Installed printer names are first gathered in a helper list and then copied into the
        ' combo; the helper list is emptied again afterwards.
        For Each strPrinter As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            プリンター列挙List.Items.Add(strPrinter)
        Next
        Dim i As Integer
        For i = 0 To (プリンター列挙List.Items.Count - 1) Step 1
            Dim strPrinter
            strPrinter = プリンター列挙List.Items(i).ToString
            Comboプリンター.Items.Add(strPrinter)
        Next
        プリンター列挙List.Items.Clear()

        ' Assigning the saved printer name fires the printer TextChanged handler, which rebuilds
        ' the tray combo and clears its text. The saved tray must therefore be restored after this
        ' line, not before it.
        Comboプリンター.Text = Pinsatu

        ' Restores the saved tray name into the freshly rebuilt tray combo.
        Combo給紙.Text = KankyoSettei(24)
        ' When a radio button's check actually changes, Radioフォント_CheckedChanged fires and writes
        ' InsatuFont back. Any saved value other than the Gothic name therefore ends up as the
        ' Mincho font.
        If InsatuFont = "ＭＳ ゴシック" Then
            Radioゴシック.Checked = True
        Else
            Radio明朝.Checked = True
        End If

        If DATEinsatuCHK = 1 Then
            ' The saved style is copied first because checking the box below fires
            ' Check日付印刷_CheckedChanged, which resets DATEinsatu to 0. The copy restores the
            ' choice: a saved 1 checks Radio日付, and the radio handler then sets DATEinsatu back to
            ' 1.
            Dim 記録日付 As Integer = DATEinsatu
            Check日付印刷.Checked = True
            ' 0 selects date and time and 1 selects date only; any other value leaves both radios
            ' as they are.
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
            ' 99 marks that no date style is chosen. The preview button reads DATEinsatu only when
            ' DATEinsatuCHK is 1.
            DATEinsatu = 99
        End If

        ' Both sections start checked each time the form opens; their state is not saved in
        ' KankyoSettei.
        Check表紙.Checked = True
        Check光視環境表.Checked = True

        ' This is only a warning and the form still opens. The preview button later refuses an
        ' empty printer name.
        If Pinsatu = "" Then 'プリンターが設定になっていない場合
            MessageBox.Show("プリンターが設定されていません。" & Chr(13) &
                            Chr(13) &
                            "プレビューする場合でも、プリンターの設定が必要です。", "情報",
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Saves the print options into KankyoSettei slots 20, 21, 22, 24 and 25, and hands control
    ''' back to the main window.
    ''' </summary>
    Private Sub insatu_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        '印刷設定待避
        KankyoSettei(20) = Comboプリンター.Text
        ' Pinsatu is kept in step with slot 20, so the next Load shows the same printer.
        Pinsatu = KankyoSettei(20)

        KankyoSettei(21) = DATEinsatuCHK
        KankyoSettei(22) = DATEinsatu
        KankyoSettei(24) = Combo給紙.Text
        KankyoSettei(25) = InsatuFont

        ' Re-enables the main window's tab control and tool strip while this form closes.
        HikariMain.TabControl1.Enabled = True
        HikariMain.ToolStrip1.Enabled = True

        InsatuFormChk = False
    End Sub

    ''' <summary>
    ''' Rebuilds the tray lists for the newly chosen printer. Mono raises no TextChanged when a
    ''' drop-down list's choice changes, so SelectedIndexChanged runs it too.
    ''' </summary>
    Private Sub プリンター選択_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Comboプリンター.TextChanged, Comboプリンター.SelectedIndexChanged

        ' The printer name must be set before PaperSources is read, so that the tray list belongs
        ' to this printer.
        PrintDocument1.PrinterSettings.PrinterName = Comboプリンター.Text

        給紙SUBList.Items.Clear()
        ' Both tray lists are rebuilt together, so that index i in Combo給紙 names the PaperSource
        ' at index i in 給紙SUBList.
        Combo給紙.Items.Clear()
        ' Clearing Text drops the tray name of the previously chosen printer.
        Combo給紙.Text = ""

        Dim i As Integer
        Dim objPapers As Printing.PaperSource
        For Each objPapers In PrintDocument1.PrinterSettings.PaperSources
            給紙SUBList.Items.Add(objPapers)
        Next
        ' Display names are cut out of each PaperSource's ToString text: the part after the first
        ' space and before "Kind=", trimmed. For example, "[PaperSource Tray 1 Kind=Upper]"
        ' becomes "Tray 1".
        For i = 0 To (給紙SUBList.Items.Count - 1) Step 1
            Dim strKyuushi As String
            strKyuushi = 給紙SUBList.Items(i).ToString
            strKyuushi = Mid(strKyuushi, InStr(strKyuushi, " ") + 1)
            ' This relies on the text containing "Kind=". InStr gives its 1-based position, so one
            ' less is the length of everything before it.
            strKyuushi = Strings.Left(strKyuushi, InStr(strKyuushi, "Kind=") - 1)
            strKyuushi = Trim(strKyuushi)
            Combo給紙.Items.Add(strKyuushi)
        Next
    End Sub

    ''' <summary>
    ''' The PaperSource objects stay in 給紙SUBList, and the preview button assigns its SelectedItem
    ''' as the tray. This handler is what turns a choice in the combo into the tray that is used.
    ''' </summary>
    Private Sub 給紙選択_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo給紙.SelectedIndexChanged

        Dim i As Integer
        For i = 0 To (給紙SUBList.Items.Count - 1) Step 1
            ' Combo給紙 lists the names in the same order as 給紙SUBList, so the entry at the
            ' combo's index is the chosen tray. With no selection, 給紙SUBList keeps its current
            ' selection.
            If i = Combo給紙.SelectedIndex Then
                給紙SUBList.SelectedIndex = i
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Draws the cover page in millimetre units. It prints the date, a framed title box, the
    ''' heading from Komoku(0) with a double underline, and the non-empty Komoku fields as rows of
    ''' label and value.
    ''' </summary>
    Private Sub 表紙作成(ByVal g As Graphics)
        Dim myPen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim L(4) As Single
        Dim FontSize As Single = 20
        Dim myFont As New Font(InsatuFont, FontSize, FontStyle.Regular)
        Dim myStringFormat As New StringFormat()
        Dim rect As New Rectangle()
        Dim myX, myY As Single

        ' All coordinates below are in millimetres, while font sizes remain in points.
        g.PageUnit = GraphicsUnit.Millimeter

        ' 所定の位置　5mm問題　CM15　CT10　CW170　CH80　BH67　BW162

        If PrOffsetX <= 5 Then
            ' For offsets up to 5 mm, PLeft + PrOffsetX stays at 20; for example, an offset of 4
            ' gives PLeft 16. Larger offsets get a fixed 15.
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        If PrOffsetY <= 5 Then
            ' The same rule applies vertically with 15 as the target: an offset of 3 gives PTop
            ' 12, and an offset of 6 gives 10.
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If

        ' The date line sits 10 mm above PTop at 8 points. When date printing is off, DATEprint is
        ' an empty string and nothing visible is drawn.
        W = DATEprint
        FontSize = 8
        myFont.Dispose()
        myFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        myX = PLeft
        myY = PTop - 10
        g.DrawString(W, myFont, Brushes.Black, myX, myY)

        ' A black rectangle shifted 1 mm right and down is covered by a white one of the same
        ' size. This leaves a 1 mm shadow along the right and bottom edges of the title box.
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
        myPen.Width = 0.3
        g.DrawRectangle(myPen, rect)

        ' A thin inner frame 1 mm inside the 0.3 mm outer border gives the box a double edge.
        rect.X = PLeft + 31
        rect.Y = PTop + 31
        rect.Width = 117
        rect.Height = 27
        myPen.Width = 0.1
        g.DrawRectangle(myPen, rect)

        FontSize = 20
        myFont.Dispose()
        myFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        W = "光　視　環　境"

        ' The layout width of 5000 keeps the text on one line, so the measured width is the full
        ' string width. Centring uses a 180 mm band starting at PLeft: x = PLeft + (180 − width) /
        ' 2, so a 60 mm string starts at PLeft + 60.
        Dim stringSize As SizeF = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + ((180 - stringSize.Width) / 2)
        ' Subtracting half the height centres this line on PTop + 40, in the upper part of the box
        ' that spans PTop + 30 to PTop + 59. The next line is centred on PTop + 50.
        myY = PTop + 40 - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)

        FontSize = 10.5
        myFont.Dispose()
        myFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        W = "光視Ｃｈｅｃｋ５　ver" & VERSION
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + ((180 - stringSize.Width) / 2)
        myY = PTop + 50 - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)

        FontSize = 15
        myFont.Dispose()
        myFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        ' Komoku(0) is the large centred heading below the box. It is also the document name and
        ' the small header text on the table pages.
        W = Komoku(0)
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + ((180 - stringSize.Width) / 2)
        myY = PTop + 90
        g.DrawString(W, myFont, Brushes.Black, myX, myY)

        If stringSize.Width + 10 < 100 Then
            rect.X = PLeft + 40
            rect.Y = PTop + 98
            rect.Width = 100
            rect.Height = 1
            g.FillRectangle(Brushes.Black, rect)
            myPen.Width = 0.1
            L(1) = PLeft + 40
            L(2) = PTop + 100
            L(3) = PLeft + 140
            L(4) = PTop + 100
            g.DrawLine(myPen, L(1), L(2), L(3), L(4))
        Else
            rect.X = PLeft + ((180 - (stringSize.Width + 10)) / 2)
            rect.Y = PTop + 98
            rect.Width = stringSize.Width + 10
            rect.Height = 1
            g.FillRectangle(Brushes.Black, rect)
            myPen.Width = 0.1
            L(1) = PLeft + ((180 - (stringSize.Width + 10)) / 2)
            L(2) = PTop + 100
            L(3) = PLeft + ((180 + (stringSize.Width + 10)) / 2)
            L(4) = PTop + 100
            g.DrawLine(myPen, L(1), L(2), L(3), L(4))
        End If

        ' InjiTop here is an absolute y. The two optional lines start 20 mm below the heading.
        InjiTop = PTop + 90
        InjiTop = InjiTop + 20
        FontSize = 10.5
        myFont.Dispose()
        myFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        ' Komoku(9) is printed only when it is non-empty. A 1 mm bar as wide as the text plus 10
        ' follows 5 mm lower, and the cursor then moves a further 10 mm so that Komoku(8) starts
        ' below it.
        If Komoku(9) <> "" Then
            W = Komoku(9)
            stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
            myX = PLeft + ((180 - stringSize.Width) / 2)
            myY = InjiTop
            g.DrawString(W, myFont, Brushes.Black, myX, myY)
            InjiTop = InjiTop + 5
            rect.X = PLeft + ((180 - (stringSize.Width + 10)) / 2)
            rect.Y = InjiTop
            rect.Width = stringSize.Width + 10
            rect.Height = 1
            g.FillRectangle(Brushes.Black, rect)
            InjiTop = InjiTop + 10
        End If
        ' Komoku(8) gets a fixed label prefix and the same centred bar, but no gap after it,
        ' because the next block resets the cursor.
        If Komoku(8) <> "" Then
            W = "工事場所：　" & Komoku(8)
            stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
            myX = PLeft + ((180 - stringSize.Width) / 2)
            myY = InjiTop
            g.DrawString(W, myFont, Brushes.Black, myX, myY)
            InjiTop = InjiTop + 5
            rect.X = PLeft + ((180 - (stringSize.Width + 10)) / 2)
            rect.Y = InjiTop
            rect.Width = stringSize.Width + 10
            rect.Height = 1
            g.FillRectangle(Brushes.Black, rect)
        End If

        ' From here on, InjiTop is an offset from PTop rather than an absolute y. Each non-empty
        ' field adds 6 mm before its row, so empty fields leave no gap. With only Komoku(1) and
        ' Komoku(4) set, the rows fall at PTop + 200 and PTop + 206.
        InjiTop = 194
        If Komoku(1) <> "" Then
            InjiTop = InjiTop + 6
            W = "郵便番号"
            stringSize = g.MeasureString(W, myFont, 1000, myStringFormat)
            ' Labels start at PLeft + 50 and values at PLeft + 75 on each of these rows.
            myX = PLeft + 50
            myY = PTop + InjiTop
            g.DrawString(W, myFont, Brushes.Black, myX, myY)
            W = Komoku(1)
            stringSize = g.MeasureString(W, myFont, 1000, myStringFormat)
            myX = PLeft + 75
            myY = PTop + InjiTop
            g.DrawString(W, myFont, Brushes.Black, myX, myY)
        End If
        If Komoku(2) <> "" Then
            InjiTop = InjiTop + 6
            W = "住　　所"
            stringSize = g.MeasureString(W, myFont, 1000, myStringFormat)
            myX = PLeft + 50
            myY = PTop + InjiTop
            g.DrawString(W, myFont, Brushes.Black, myX, myY)
            W = Komoku(2)
            stringSize = g.MeasureString(W, myFont, 1000, myStringFormat)
            myX = PLeft + 75
            myY = PTop + InjiTop
            g.DrawString(W, myFont, Brushes.Black, myX, myY)
            ' Komoku(10) is a second value line only 4 mm lower. It is printed only when Komoku(2)
            ' is non-empty.
            If Komoku(10) <> "" Then
                InjiTop = InjiTop + 4
                W = Komoku(10)
                stringSize = g.MeasureString(W, myFont, 1000, myStringFormat)
                myX = PLeft + 75
                myY = PTop + InjiTop
                g.DrawString(W, myFont, Brushes.Black, myX, myY)
            End If

        End If
        If Komoku(6) <> "" Then
            InjiTop = InjiTop + 6
            W = "事務所登録"
            stringSize = g.MeasureString(W, myFont, 1000, myStringFormat)
            myX = PLeft + 50
            myY = PTop + InjiTop
            g.DrawString(W, myFont, Brushes.Black, myX, myY)
            W = Komoku(6)
            stringSize = g.MeasureString(W, myFont, 1000, myStringFormat)
            myX = PLeft + 75
            myY = PTop + InjiTop
            g.DrawString(W, myFont, Brushes.Black, myX, myY)
        End If
        If Komoku(3) <> "" Then
            InjiTop = InjiTop + 6
            W = "事務所名"
            stringSize = g.MeasureString(W, myFont, 1000, myStringFormat)
            myX = PLeft + 50
            myY = PTop + InjiTop
            g.DrawString(W, myFont, Brushes.Black, myX, myY)
            W = Komoku(3)
            stringSize = g.MeasureString(W, myFont, 1000, myStringFormat)
            myX = PLeft + 75
            myY = PTop + InjiTop
            g.DrawString(W, myFont, Brushes.Black, myX, myY)
            ' Komoku(11) follows Komoku(3) in the same way: 4 mm lower, and only when Komoku(3) is
            ' non-empty.
            If Komoku(11) <> "" Then
                InjiTop = InjiTop + 4
                W = Komoku(11)
                stringSize = g.MeasureString(W, myFont, 1000, myStringFormat)
                myX = PLeft + 75
                myY = PTop + InjiTop
                g.DrawString(W, myFont, Brushes.Black, myX, myY)
            End If
        End If

        If Komoku(7) <> "" Then
            InjiTop = InjiTop + 6
            W = "資　　格"
            stringSize = g.MeasureString(W, myFont, 1000, myStringFormat)
            myX = PLeft + 50
            myY = PTop + InjiTop
            g.DrawString(W, myFont, Brushes.Black, myX, myY)
            W = Komoku(7)
            stringSize = g.MeasureString(W, myFont, 1000, myStringFormat)
            myX = PLeft + 75
            myY = PTop + InjiTop
            g.DrawString(W, myFont, Brushes.Black, myX, myY)
        End If

        If Komoku(4) <> "" Then
            InjiTop = InjiTop + 6
            W = "氏　　名"
            stringSize = g.MeasureString(W, myFont, 1000, myStringFormat)
            myX = PLeft + 50
            myY = PTop + InjiTop
            g.DrawString(W, myFont, Brushes.Black, myX, myY)
            W = Komoku(4)
            stringSize = g.MeasureString(W, myFont, 1000, myStringFormat)
            myX = PLeft + 75
            myY = PTop + InjiTop
            g.DrawString(W, myFont, Brushes.Black, myX, myY)
        End If
        If Komoku(5) <> "" Then
            InjiTop = InjiTop + 6
            W = "電話番号"
            stringSize = g.MeasureString(W, myFont, 1000, myStringFormat)
            myX = PLeft + 50
            myY = PTop + InjiTop
            g.DrawString(W, myFont, Brushes.Black, myX, myY)
            W = Komoku(5)
            stringSize = g.MeasureString(W, myFont, 1000, myStringFormat)
            myX = PLeft + 75
            myY = PTop + InjiTop
            g.DrawString(W, myFont, Brushes.Black, myX, myY)
        End If

        ' The font was replaced several times above, each time disposing the previous one, so only
        ' the last font is disposed here.
        myFont.Dispose()
        myPen.Dispose()
        myStringFormat.Dispose()
    End Sub

    ''' <summary>
    ''' Validates the choices, decides the page layout, prepares the PrintDocument and shows it in
    ''' the preview dialog.
    ''' </summary>
    Private Sub Buttonプレビュー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonプレビュー.Click

        Dim i As Integer
        Dim strPrinter As String
        Dim strKyuushi As String
        Dim W1
        Dim W2
        Dim objPapers As Printing.PaperSize

        strPrinter = Comboプリンター.Text
        strKyuushi = Combo給紙.Text

        'チェックがされていない場合は中止
        If Check表紙.Checked = False And Check光視環境表.Checked = False Then
            MessageBox.Show("印刷する項目が、選択されていません。", "確認",
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' One page is the default, and it stays so when the table section is unchecked.
        INSATUKURUKAESI = 1 '一括

        ' Estimates the extra height of the table section in millimetres. Each room or window
        ' beyond the first in a group adds one 3.5 mm row, the row height the table routines use;
        ' a count of 0 or 1 adds nothing. W1 covers the two floor groups and W2 the five window
        ' directions.
        If Check光視環境表.Checked Then
            W1 = 0
            W2 = 0
            If Yuka1Count > 1 Then
                W1 = W1 + ((Yuka1Count - 1) * 3.5)
            End If
            If Yuka2Count > 1 Then
                W1 = W1 + ((Yuka2Count - 1) * 3.5)
            End If
            If HigasiMadoCount > 1 Then
                W2 = W2 + ((HigasiMadoCount - 1) * 3.5)
            End If
            If MinamiMadoCount > 1 Then
                W2 = W2 + ((MinamiMadoCount - 1) * 3.5)
            End If
            If NisiMadoCount > 1 Then
                W2 = W2 + ((NisiMadoCount - 1) * 3.5)
            End If
            If KitaMadoCount > 1 Then
                W2 = W2 + ((KitaMadoCount - 1) * 3.5)
            End If
            If MaueMadoCount > 1 Then
                W2 = W2 + ((MaueMadoCount - 1) * 3.5)
            End If

            ' The extra height is added to fixed base heights and compared with 270 mm. For
            ' example, Yuka1Count 3 and HigasiMadoCount 4, with all other counts at most 1, give 7
            ' + 10.5 = 17.5; 253.5 fits, so one page is used. An extra height of 50 gives 286,
            ' which is too much, but 188 fits, so two pages are used. Above 132, three pages are
            ' used.
            If W1 + W2 + 236 <= 270 Then
                INSATUKURUKAESI = 1 '一括
            ElseIf W1 + W2 + 138 <= 270 Then
                INSATUKURUKAESI = 2
            Else
                INSATUKURUKAESI = 3
            End If
        End If

        ' Now gives date and time, while Today gives only the date. The value becomes text when it
        ' is drawn, in the current culture's format.
        If DATEinsatuCHK = 1 Then
            If DATEinsatu = 0 Then
                DATEprint = Now()
            Else
                DATEprint = Today()
            End If
        Else
            DATEprint = ""
        End If

        strPrinter = Comboプリンター.Text
        strKyuushi = Combo給紙.Text

        ' An empty name is rejected here because the substring check below would match any
        ' printer.
        If strPrinter = "" Then
            MessageBox.Show("プリンターが選択されていません。", "注意",
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The typed name passes when it occurs inside any listed printer name. If no item matches,
        ' the loop ends with i equal to the item count, which the next check detects.
        For i = 0 To (Comboプリンター.Items.Count - 1) Step 1
            If InStr(Comboプリンター.Items(i).ToString, strPrinter) > 0 Then
                Exit For
            End If
        Next
        If i > Comboプリンター.Items.Count - 1 Then
            MessageBox.Show("選択されているプリンターがありません。", "注意",
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The tray gets the same check. An empty tray text matches any non-empty item, and a
        ' printer with no trays always fails.
        For i = 0 To (Combo給紙.Items.Count - 1) Step 1
            If InStr(Combo給紙.Items(i).ToString, strKyuushi) > 0 Then
                Exit For
            End If
        Next
        If i > Combo給紙.Items.Count - 1 Then
            MessageBox.Show("選択されている給紙が出来ません。", "注意",
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Set again so that the paper sizes read below belong to the chosen printer.
        PrintDocument1.PrinterSettings.PrinterName = strPrinter

        用紙選択List.Items.Clear()
        ' The PaperSize objects themselves are kept in 用紙選択List, so the selected one can be
        ' assigned directly to the page settings.
        For Each objPapers In PrintDocument1.PrinterSettings.PaperSizes
            用紙選択List.Items.Add(objPapers)
        Next
        For i = 0 To (用紙選択List.Items.Count - 1) Step 1   'プリンターが持つサイズから標準のA4用紙サイズを検索する
            ' The first size whose text contains "A4" is taken; if none does, the list keeps no
            ' selection.
            If (InStr(用紙選択List.Items(i).ToString, "A4") > 0) Then
                用紙選択List.SelectedIndex = i
                Exit For
            End If
        Next

        PrOffsetX = 0
        PrOffsetY = 0

        ' PrintableArea is measured in hundredths of an inch, so multiplying by 0.254 gives
        ' millimetres, rounded to a whole number with midpoints going to even. For example, X =
        ' 16.67 gives 4.23, stored as 4. These values are read before the paper size and tray are
        ' assigned below.
        PrOffsetX = Math.Round((PrintDocument1.DefaultPageSettings.PrintableArea.X * 0.254), 0)
        PrOffsetY = Math.Round((PrintDocument1.DefaultPageSettings.PrintableArea.Y * 0.254), 0)
        PrWidth = Math.Round((PrintDocument1.DefaultPageSettings.PrintableArea.Width * 0.254), 0)
        PrHeight = Math.Round((PrintDocument1.DefaultPageSettings.PrintableArea.Height * 0.254), 0)
        PrintDocument1.DefaultPageSettings.PaperSize = 用紙選択List.SelectedItem
        PrintDocument1.DefaultPageSettings.Landscape = False
        ' The tray is whichever PaperSource 給紙選択_SelectedIndexChanged last selected in 給紙SUBList.
        PrintDocument1.DefaultPageSettings.PaperSource = 給紙SUBList.SelectedItem

        ' PrintPage advances both fields while it draws, so they are reset before every preview.
        INSATUNO = 1
        PrintMaisu = 1

        PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized

        PrintDocument1.DefaultPageSettings.Landscape = False
        ' Komoku(0) becomes the document name.
        PrintDocument1.DocumentName = Komoku(0)

        PrintPreviewDialog1.Document = PrintDocument1
        PrintPreviewDialog1.UseAntiAlias = True
        PrintPreviewDialog1.ShowInTaskbar = True
        ' The dialog runs the document, which calls PrintDocument1_PrintPage once for each page.
        PrintPreviewDialog1.ShowDialog()

    End Sub

    Private Sub Buttonキャンセル_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonキャンセル.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Turning date printing on selects date and time by default. Turning it off disables the style
    ''' group and stores 99 to mean no style.
    ''' </summary>
    Private Sub Check日付印刷_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check日付印刷.CheckedChanged
        If Check日付印刷.Checked Then
            DATEinsatuCHK = 1
            Group日付印刷.Enabled = True
            ' Checking Radio日時 also fires the radio handler, which sets the same value 0.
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
    ''' Shared by both radios. When neither is checked, as when date printing is off, DATEinsatu
    ''' keeps its value, normally the 99 set by the checkbox handler.
    ''' </summary>
    Private Sub Radio日時_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio日付.CheckedChanged, Radio日時.CheckedChanged

        If Radio日時.Checked Then
            DATEinsatu = 0
        ElseIf Radio日付.Checked Then
            DATEinsatu = 1
        End If
    End Sub

    Private Sub PrintPreviewDialog1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewDialog1.Load

        ' When YukoKigenChk2 is True nothing is changed. Otherwise the preview's print button is
        ' disabled, so trial copies can only be viewed. Where the dialog has no tool strip of that
        ' name (Mono), the first button of its tool bar, the print button, is disabled.
        If YukoKigenChk2 = True Then
            Exit Sub
        End If
        Dim pCtrl As ToolStrip

        ' The controls are looked up by name inside PrintPreviewDialog. TryCast gives Nothing when
        ' no ToolStrip has that name.
        pCtrl = TryCast(PrintPreviewDialog1.Controls.Item("toolStrip1"), ToolStrip)

        If Not (pCtrl Is Nothing) Then
            pCtrl.Items.Item("printToolStripButton").Enabled = False
        Else
            For Each previewToolBar As ToolBar In Me.PrintPreviewDialog1.Controls.OfType(Of ToolBar)()
                previewToolBar.Buttons(0).Enabled = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' Draws one page per call and uses HasMorePages to say whether another call follows. INSATUNO
    ''' records the next page to draw. A Case that ends without Exit Sub lets the Do loop run the
    ''' next Case on the same page, which is how an unchecked cover is skipped without leaving a
    ''' blank page.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        ' Layout 1 prints the cover page, then one page holding the header and all three tables,
        ' each 5 mm apart.
        If INSATUKURUKAESI = 1 Then
            ' 一括

            Do
                Select Case INSATUNO
                    Case 1
                        If Check表紙.Checked = True Then
                            Call 表紙作成(e.Graphics)
                            If Check光視環境表.Checked = True Then
                                INSATUNO = INSATUNO + 1
                                e.HasMorePages = True
                                Exit Sub
                            Else
                                ' Cover only: both counters go back to 1, so a later run of the
                                ' same document starts again with the cover.
                                INSATUNO = 1
                                PrintMaisu = 1
                                e.HasMorePages = False
                                Exit Sub
                            End If
                        End If
                        ' Reached when the cover is unchecked: the loop moves straight to Case 2
                        ' on this same page.
                        INSATUNO = INSATUNO + 1
                    Case 2
                        If Check光視環境表.Checked = True Then
                            ' KeisanBordHyo must come first, because it sets the margins, resets
                            ' InjiTop and draws the header. Each table after it continues from the
                            ' InjiTop left by the previous one.
                            Call KeisanBordHyo(e.Graphics)
                            Call KeisanBordHyo1(e.Graphics)

                            ' Leaves 5 mm of space between tables.
                            InjiTop = InjiTop + 5

                            Call KeisanBordHyo2(e.Graphics)

                            InjiTop = InjiTop + 5
                            Call KeisanBordHyo3(e.Graphics)

                            ' After the last page, both counters are reset so a later run starts
                            ' again from the cover.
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
        ElseIf INSATUKURUKAESI = 2 Then

            ' Layout 2 prints the cover, then a page with the floor and window tables, then a page
            ' with the ratio tables.
            Do
                Select Case INSATUNO
                    Case 1
                        If Check表紙.Checked = True Then
                            Call 表紙作成(e.Graphics)
                            If Check光視環境表.Checked = True Then
                                INSATUNO = INSATUNO + 1
                                e.HasMorePages = True
                                Exit Sub
                            Else
                                INSATUNO = 1
                                PrintMaisu = 1
                                e.HasMorePages = False
                                Exit Sub
                            End If
                        End If
                        INSATUNO = INSATUNO + 1
                    Case 2
                        If Check光視環境表.Checked = True Then
                            Call KeisanBordHyo(e.Graphics)
                            Call KeisanBordHyo1(e.Graphics)
                            InjiTop = InjiTop + 5
                            Call KeisanBordHyo2(e.Graphics)
                            INSATUNO = INSATUNO + 1
                            e.HasMorePages = True
                            Exit Sub
                        Else
                            INSATUNO = 1
                            PrintMaisu = 1
                            e.HasMorePages = False
                        End If
                    Case 3
                        If Check光視環境表.Checked = True Then
                            ' The ratio page gets its own header, so its page number is one higher
                            ' and its table starts again at PTop + 15.
                            Call KeisanBordHyo(e.Graphics)
                            Call KeisanBordHyo3(e.Graphics)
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
        ElseIf INSATUKURUKAESI = 3 Then
            ' Layout 3 prints the cover, then one page each for the floor, window and ratio
            ' tables. With the cover printed this makes four pages, and the page numbers run from
            ' - 1 to - 3.
            Do
                Select Case INSATUNO
                    Case 1
                        If Check表紙.Checked = True Then
                            Call 表紙作成(e.Graphics)
                            If Check光視環境表.Checked = True Then
                                INSATUNO = INSATUNO + 1
                                e.HasMorePages = True
                                Exit Sub
                            Else
                                INSATUNO = 1
                                PrintMaisu = 1
                                e.HasMorePages = False
                                Exit Sub
                            End If
                        End If
                        INSATUNO = INSATUNO + 1
                    Case 2
                        If Check光視環境表.Checked = True Then
                            Call KeisanBordHyo(e.Graphics)
                            Call KeisanBordHyo1(e.Graphics)
                            INSATUNO = INSATUNO + 1
                            e.HasMorePages = True
                            Exit Sub
                        Else
                            INSATUNO = 1
                            PrintMaisu = 1
                            e.HasMorePages = False
                        End If
                    Case 3
                        If Check光視環境表.Checked = True Then
                            Call KeisanBordHyo(e.Graphics)
                            Call KeisanBordHyo2(e.Graphics)
                            INSATUNO = INSATUNO + 1
                            e.HasMorePages = True
                            Exit Sub
                        Else
                            INSATUNO = 1
                            PrintMaisu = 1
                            e.HasMorePages = False
                        End If
                    Case 4
                        If Check光視環境表.Checked = True Then
                            Call KeisanBordHyo(e.Graphics)
                            Call KeisanBordHyo3(e.Graphics)
                            INSATUNO = 1
                            PrintMaisu = 1
                            e.HasMorePages = False
                            Exit Sub
                        Else
                            INSATUNO = 1
                            PrintMaisu = 1
                            e.HasMorePages = False
                        End If
                End Select
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Only two fonts are offered; any state other than Gothic being checked selects Mincho.
    ''' </summary>
    Private Sub Radioフォント_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio明朝.CheckedChanged, Radioゴシック.CheckedChanged

        If Radioゴシック.Checked Then
            InsatuFont = "ＭＳ ゴシック"
        Else
            InsatuFont = "ＭＳ 明朝"
        End If

    End Sub
    ''' <summary>
    ''' Starts every table page. It resets the vertical cursor and rule positions, recomputes the
    ''' margins, and draws the date, Komoku(0), the page number and the heading. It leaves InjiTop
    ''' at PTop + 15 for the first table.
    ''' </summary>
    Private Sub KeisanBordHyo(ByVal g As Graphics)

        Dim myPen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim L(4) As Single
        Dim FontSize As Single = 20
        Dim myFont As New Font(InsatuFont, FontSize, FontStyle.Regular)
        Dim myStringFormat As New StringFormat()
        Dim myX, myY As Single
        ' Reset here because the previous page left InjiTop at its bottom.
        InjiTop = 0
        InjiWW1 = 0
        InjiWW2 = 0
        InjiWW3 = 0
        g.PageUnit = GraphicsUnit.Millimeter

        ' 所定の位置　5mm問題　CM15　CT10　CW170　CH80　BH67　BW162

        If PrOffsetX <= 5 Then
            ' Uses the same margin rule as the cover, so table pages line up with it.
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
        FontSize = 8
        myFont.Dispose()
        myFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        myX = PLeft
        myY = PTop - 10
        g.DrawString(W, myFont, Brushes.Black, myX, myY)

        ' Komoku(0) is printed small, 3 mm below the date line.
        W = Komoku(0)
        myX = PLeft
        myY = PTop - 7
        g.DrawString(W, myFont, Brushes.Black, myX, myY)

        FontSize = 10.5
        myFont.Dispose()
        myFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        ' The page number is read before it is advanced, so the first table page shows "- 1". It
        ' is right-aligned at PLeft + 175 by subtracting its measured width.
        W = "- " & PrintMaisu
        PrintMaisu = PrintMaisu + 1
        Dim stringSize As SizeF = g.MeasureString(W, myFont, 1000, myStringFormat)
        myX = PLeft + 175 - stringSize.Width
        myY = PTop - 10
        g.DrawString(W, myFont, Brushes.Black, myX, myY)

        ' When YukoKigenChk2 is not True, the watermark text is drawn five times, 50 mm apart from
        ' PTop + 40 to PTop + 240, centred on x = 105 mm whatever PLeft is. It is drawn before any
        ' table, so the tables print over it.
        If Not YukoKigenChk2 = True Then
            FontSize = 72
            myFont.Dispose()
            myFont = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)
            W = "体験版"
            stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
            myX = 105 - (stringSize.Width / 2)
            myY = PTop + 40 - (stringSize.Height / 2)
            g.DrawString(W, myFont, Brushes.Silver, myX, myY)

            myX = 105 - (stringSize.Width / 2)
            myY = PTop + 90 - (stringSize.Height / 2)
            g.DrawString(W, myFont, Brushes.Silver, myX, myY)

            myX = 105 - (stringSize.Width / 2)
            myY = PTop + 140 - (stringSize.Height / 2)
            g.DrawString(W, myFont, Brushes.Silver, myX, myY)

            myX = 105 - (stringSize.Width / 2)
            myY = PTop + 190 - (stringSize.Height / 2)
            g.DrawString(W, myFont, Brushes.Silver, myX, myY)

            myX = 105 - (stringSize.Width / 2)
            myY = PTop + 240 - (stringSize.Height / 2)
            g.DrawString(W, myFont, Brushes.Silver, myX, myY)

        End If

        ' A 12-point heading centred in the 180 mm band at PTop + 5.
        FontSize = 12
        myFont.Dispose()
        myFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        W = "光　視　環　境"

        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + ((180 - stringSize.Width) / 2)
        myY = PTop + 5
        g.DrawString(W, myFont, Brushes.Black, myX, myY)

        InjiTop = PTop + 15

        myFont.Dispose()
        myPen.Dispose()
        myStringFormat.Dispose()
    End Sub
    ''' <summary>
    ''' Draws the floor area table. With Radio合計面積 checked on the main window, only the total row is
    ''' printed; otherwise a header row and the rooms of 1階, then 2階, come before it. Rows are 3.5
    ''' mm high, and text is centred on InjiTop by subtracting half its measured height.
    ''' </summary>
    Private Sub KeisanBordHyo1(ByVal g As Graphics)

        Dim myPen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim L(4) As Single
        Dim i, InjiZumi As Integer
        Dim FontSize As Single = 20
        Dim myFont As New Font(InsatuFont, FontSize, FontStyle.Regular)
        Dim myStringFormat As New StringFormat()
        Dim myX, myY As Single

        g.PageUnit = GraphicsUnit.Millimeter

        myPen.Width = 0.1

        FontSize = 9
        myFont.Dispose()
        myFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        ' The height of "*" at 9 points is used to centre the title line on InjiTop.
        W = "*"
        Dim stringSize As SizeF = g.MeasureString(W, myFont, 1000, myStringFormat)

        W = "居室の床面積"
        myX = PLeft + 10
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)

        ' The box starts 4 mm below the title, and InjiWW1 marks its top for the outer rules.
        InjiTop = InjiTop + 4
        If HikariMain.Radio合計面積.Checked Then
            InjiWW1 = InjiTop

        Else
            InjiWW1 = InjiTop
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3.5
            W = "階"
            stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
            myX = PLeft + 10 - (stringSize.Width / 2)
            myY = InjiTop - (stringSize.Height / 2)
            g.DrawString(W, myFont, Brushes.Black, myX, myY)
            W = "室　名"
            stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
            myX = PLeft + 40 - (stringSize.Width / 2)
            myY = InjiTop - (stringSize.Height / 2)
            g.DrawString(W, myFont, Brushes.Black, myX, myY)
            W = "部屋寸法　(m)"
            stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
            myX = PLeft + 100 - (stringSize.Width / 2)
            myY = InjiTop - (stringSize.Height / 2)
            g.DrawString(W, myFont, Brushes.Black, myX, myY)
            W = "面　積　(㎡)"
            stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
            myX = PLeft + 160 - (stringSize.Width / 2)
            myY = InjiTop - (stringSize.Height / 2)
            g.DrawString(W, myFont, Brushes.Black, myX, myY)

            InjiTop = InjiTop + 3.5
            ' InjiWW2 lies under the header, where the rule that splits the dimension column at
            ' PLeft + 100 begins, so the header text spans both cells.
            InjiWW2 = InjiTop
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            ' InjiTop now sits in the middle of the first room row.
            InjiTop = InjiTop + 3.5

            InjiZumi = 0
            ' Only rooms whose Yuka(i, 4) equals the first-floor label are printed in this block;
            ' rooms with any other label appear in neither block. A block with n rooms is 3.5 × (n
            ' + 1) mm tall, and an empty block still takes 7 mm with no label.
            For i = 1 To YukaCount Step 1
                If Yuka(i, 4) = "１階" Then
                    ' InjiZumi marks that the floor label has been printed. Only the first room of
                    ' a floor gets the label, and only later rooms move down.
                    If InjiZumi > 0 Then
                        InjiTop = InjiTop + 3.5
                    End If
                    If InjiZumi = 0 Then
                        W = Yuka(i, 4)
                        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                        myX = PLeft + 10 - (stringSize.Width / 2)
                        myY = InjiTop - (stringSize.Height / 2)
                        g.DrawString(W, myFont, Brushes.Black, myX, myY)
                    End If
                    InjiZumi = 1
                    W = Yuka(i, 0)
                    stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                    myX = PLeft + 24
                    myY = InjiTop - (stringSize.Height / 2)
                    g.DrawString(W, myFont, Brushes.Black, myX, myY)

                    ' Numbers are right-aligned at the column's edge by subtracting their width.
                    ' "##0.00" gives two decimals, so 5.5 prints as 5.50 and 0.3 as 0.30.
                    W = Format(Yuka(i, 1), "##0.00")
                    stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                    myX = PLeft + 86 - stringSize.Width
                    myY = InjiTop - (stringSize.Height / 2)
                    g.DrawString(W, myFont, Brushes.Black, myX, myY)

                    W = Format(Yuka(i, 2), "##0.00")
                    stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                    myX = PLeft + 126 - stringSize.Width
                    myY = InjiTop - (stringSize.Height / 2)
                    g.DrawString(W, myFont, Brushes.Black, myX, myY)

                    W = Format(Yuka(i, 3), "##0.00")
                    stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                    myX = PLeft + 166 - stringSize.Width
                    myY = InjiTop - (stringSize.Height / 2)
                    g.DrawString(W, myFont, Brushes.Black, myX, myY)
                End If
            Next
            InjiTop = InjiTop + 3.5
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            ' The second-floor block starts in the middle of the first row below the separator.
            InjiTop = InjiTop + 3.5

            InjiZumi = 0
            For i = 1 To YukaCount Step 1
                If Yuka(i, 4) = "２階" Then
                    If InjiZumi > 0 Then
                        InjiTop = InjiTop + 3.5
                    End If
                    If InjiZumi = 0 Then
                        W = Yuka(i, 4)
                        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                        myX = PLeft + 10 - (stringSize.Width / 2)
                        myY = InjiTop - (stringSize.Height / 2)
                        g.DrawString(W, myFont, Brushes.Black, myX, myY)
                    End If
                    InjiZumi = 1
                    W = Yuka(i, 0)
                    stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                    myX = PLeft + 24
                    myY = InjiTop - (stringSize.Height / 2)
                    g.DrawString(W, myFont, Brushes.Black, myX, myY)

                    W = Format(Yuka(i, 1), "##0.00")
                    stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                    myX = PLeft + 86 - stringSize.Width
                    myY = InjiTop - (stringSize.Height / 2)
                    g.DrawString(W, myFont, Brushes.Black, myX, myY)

                    W = Format(Yuka(i, 2), "##0.00")
                    stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                    myX = PLeft + 126 - stringSize.Width
                    myY = InjiTop - (stringSize.Height / 2)
                    g.DrawString(W, myFont, Brushes.Black, myX, myY)

                    W = Format(Yuka(i, 3), "##0.00")
                    stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                    myX = PLeft + 166 - stringSize.Width
                    myY = InjiTop - (stringSize.Height / 2)
                    g.DrawString(W, myFont, Brushes.Black, myX, myY)
                End If
            Next
            InjiTop = InjiTop + 3.5
        End If
        ' InjiWW3 is the top of the total row; when only totals are printed, it equals InjiWW1.
        InjiWW3 = InjiTop
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "居室の床面積の合計"
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 70 - (stringSize.Width / 2)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)
        ' The total comes from YukaMenseki, not from adding up the rows printed above.
        W = Format(YukaMenseki, "##0.00")
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 166 - stringSize.Width
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)

        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' The outer verticals run from the box top to the bottom rule. They are drawn after the
        ' rows, once their length is known.
        g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(myPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)


        ' In per-room mode, the room column rules stop 7 mm above the bottom, at the total row, so
        ' its label spans the left columns. The rule at PLeft + 140 runs the full height to
        ' separate the area column.
        If HikariMain.Radio部屋毎面積.Checked Then
            g.DrawLine(myPen, PLeft + 20, InjiWW1, PLeft + 20, InjiTop - 7)
            g.DrawLine(myPen, PLeft + 60, InjiWW1, PLeft + 60, InjiTop - 7)
            g.DrawLine(myPen, PLeft + 100, InjiWW2, PLeft + 100, InjiTop - 7)
            g.DrawLine(myPen, PLeft + 140, InjiWW1, PLeft + 140, InjiTop)
        Else
            ' Totals only: the single rule separating the area column covers just the total row.
            g.DrawLine(myPen, PLeft + 140, InjiWW3, PLeft + 140, InjiTop)
        End If

        myFont.Dispose()
        myPen.Dispose()
        myStringFormat.Dispose()
    End Sub
    ''' <summary>
    ''' Draws the window area table: a two-row header, then one block for each of the labels 東側, 南側,
    ''' 西側, 北側 and 真上, listing matching rows of Mado followed by a subtotal row, and finally a grand
    ''' total row. A double rule 0.5 mm apart separates the blocks.
    ''' </summary>
    Private Sub KeisanBordHyo2(ByVal g As Graphics)
        Dim myPen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim L(4) As Single
        Dim i, InjiZumi As Integer
        Dim MadoMenseki
        Dim FontSize As Single = 20
        Dim myFont As New Font(InsatuFont, FontSize, FontStyle.Regular)
        Dim myStringFormat As New StringFormat()
        Dim myX, myY As Single

        g.PageUnit = GraphicsUnit.Millimeter

        myPen.Width = 0.1
        FontSize = 9
        myFont.Dispose()
        myFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        W = "方位別窓面積"
        Dim stringSize As SizeF = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 10
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)

        ' InjiWW1 marks the top of the box for the outer rules and the first column rules.
        InjiTop = InjiTop + 4
        InjiWW1 = InjiTop

        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "方　位"
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 10 - (stringSize.Width / 2)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)
        W = "室　名"
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 40 - (stringSize.Width / 2)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)
        W = "開口部寸法及び箇所"
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 105 - (stringSize.Width / 2)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)
        W = "面　積　(㎡)"
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 165 - (stringSize.Width / 2)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)

        InjiTop = InjiTop + 3.5
        ' InjiWW2 lies under the first header row. The sub-header rule spans only PLeft + 60 to +
        ' 150, and the rules at + 90 and + 120 start here, so the group heading spans three
        ' sub-columns.
        InjiWW2 = InjiTop
        g.DrawLine(myPen, PLeft + 60, InjiTop, PLeft + 150, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "横　(m)"
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 75 - (stringSize.Width / 2)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)
        W = "縦　(m)"
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 105 - (stringSize.Width / 2)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)
        W = "箇　所"
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 135 - (stringSize.Width / 2)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)

        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "東　側"
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 10 - (stringSize.Width / 2)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)

        ' Rows are chosen by Mado(i, 0). The direction label is printed once, on the block's first
        ' line, and each later row moves the cursor 3.5 mm down. A direction with no windows still
        ' keeps a 7 mm block.
        InjiZumi = 0
        For i = 1 To MadoCount Step 1
            If Mado(i, 0) = "東側" Then
                If InjiZumi > 0 Then
                    InjiTop = InjiTop + 3.5
                End If
                InjiZumi = 1
                W = Mado(i, 4)
                stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                myX = PLeft + 24
                myY = InjiTop - (stringSize.Height / 2)
                g.DrawString(W, myFont, Brushes.Black, myX, myY)

                W = Format(Mado(i, 1), "##0.00")
                stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                myX = PLeft + 80 - stringSize.Width
                myY = InjiTop - (stringSize.Height / 2)
                g.DrawString(W, myFont, Brushes.Black, myX, myY)

                W = Format(Mado(i, 2), "##0.00")
                stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                myX = PLeft + 110 - stringSize.Width
                myY = InjiTop - (stringSize.Height / 2)
                g.DrawString(W, myFont, Brushes.Black, myX, myY)

                ' Mado(i, 3) is printed as stored, without number formatting.
                W = Mado(i, 3)
                stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                myX = PLeft + 135 - stringSize.Width
                myY = InjiTop - (stringSize.Height / 2)
                g.DrawString(W, myFont, Brushes.Black, myX, myY)

                ' Each row's area is width × height × count, truncated rather than rounded to two
                ' decimals by Fix. For example, 1.69 × 1.2 × 2 = 4.056 becomes 405.6, then 405,
                ' then 4.05.
                MadoMenseki = Fix(Mado(i, 1) * Mado(i, 2) * Mado(i, 3) * 100) / 100
                W = Format(MadoMenseki, "##0.00")
                stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                myX = PLeft + 170 - stringSize.Width
                myY = InjiTop - (stringSize.Height / 2)
                g.DrawString(W, myFont, Brushes.Black, myX, myY)
            End If
        Next
        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "合　計"
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 10 - (stringSize.Width / 2)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)
        ' The subtotal is the stored HigasiMadoMenseki, not a sum of the rows above.
        W = Format(HigasiMadoMenseki, "##0.00")
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 170 - stringSize.Width
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)

        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' Moving down 0.5 mm and drawing a second rule gives the double line that separates
        ' direction blocks.
        InjiTop = InjiTop + 0.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "南　側"
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 10 - (stringSize.Width / 2)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)

        InjiZumi = 0
        For i = 1 To MadoCount Step 1
            If Mado(i, 0) = "南側" Then
                If InjiZumi > 0 Then
                    InjiTop = InjiTop + 3.5
                End If
                InjiZumi = 1
                W = Mado(i, 4)
                stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                myX = PLeft + 24
                myY = InjiTop - (stringSize.Height / 2)
                g.DrawString(W, myFont, Brushes.Black, myX, myY)

                W = Format(Mado(i, 1), "##0.00")
                stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                myX = PLeft + 80 - stringSize.Width
                myY = InjiTop - (stringSize.Height / 2)
                g.DrawString(W, myFont, Brushes.Black, myX, myY)

                W = Format(Mado(i, 2), "##0.00")
                stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                myX = PLeft + 110 - stringSize.Width
                myY = InjiTop - (stringSize.Height / 2)
                g.DrawString(W, myFont, Brushes.Black, myX, myY)

                W = Mado(i, 3)
                stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                myX = PLeft + 135 - stringSize.Width
                myY = InjiTop - (stringSize.Height / 2)
                g.DrawString(W, myFont, Brushes.Black, myX, myY)

                MadoMenseki = Fix(Mado(i, 1) * Mado(i, 2) * Mado(i, 3) * 100) / 100
                W = Format(MadoMenseki, "##0.00")
                stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                myX = PLeft + 170 - stringSize.Width
                myY = InjiTop - (stringSize.Height / 2)
                g.DrawString(W, myFont, Brushes.Black, myX, myY)
            End If
        Next
        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "合　計"
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 10 - (stringSize.Width / 2)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)
        W = Format(MinamiMadoMenseki, "##0.00")
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 170 - stringSize.Width
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)

        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 0.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "西　側"
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 10 - (stringSize.Width / 2)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)

        InjiZumi = 0
        For i = 1 To MadoCount Step 1
            If Mado(i, 0) = "西側" Then
                If InjiZumi > 0 Then
                    InjiTop = InjiTop + 3.5
                End If
                InjiZumi = 1
                W = Mado(i, 4)
                stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                myX = PLeft + 24
                myY = InjiTop - (stringSize.Height / 2)
                g.DrawString(W, myFont, Brushes.Black, myX, myY)

                W = Format(Mado(i, 1), "##0.00")
                stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                myX = PLeft + 80 - stringSize.Width
                myY = InjiTop - (stringSize.Height / 2)
                g.DrawString(W, myFont, Brushes.Black, myX, myY)

                W = Format(Mado(i, 2), "##0.00")
                stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                myX = PLeft + 110 - stringSize.Width
                myY = InjiTop - (stringSize.Height / 2)
                g.DrawString(W, myFont, Brushes.Black, myX, myY)

                W = Mado(i, 3)
                stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                myX = PLeft + 135 - stringSize.Width
                myY = InjiTop - (stringSize.Height / 2)
                g.DrawString(W, myFont, Brushes.Black, myX, myY)

                MadoMenseki = Fix(Mado(i, 1) * Mado(i, 2) * Mado(i, 3) * 100) / 100
                W = Format(MadoMenseki, "##0.00")
                stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                myX = PLeft + 170 - stringSize.Width
                myY = InjiTop - (stringSize.Height / 2)
                g.DrawString(W, myFont, Brushes.Black, myX, myY)
            End If
        Next

        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "合　計"
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 10 - (stringSize.Width / 2)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)
        W = Format(NisiMadoMenseki, "##0.00")
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 170 - stringSize.Width
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)

        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 0.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "北　側"
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 10 - (stringSize.Width / 2)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)

        InjiZumi = 0
        For i = 1 To MadoCount Step 1
            If Mado(i, 0) = "北側" Then
                If InjiZumi > 0 Then
                    InjiTop = InjiTop + 3.5
                End If
                InjiZumi = 1
                W = Mado(i, 4)
                stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                myX = PLeft + 24
                myY = InjiTop - (stringSize.Height / 2)
                g.DrawString(W, myFont, Brushes.Black, myX, myY)

                W = Format(Mado(i, 1), "##0.00")
                stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                myX = PLeft + 80 - stringSize.Width
                myY = InjiTop - (stringSize.Height / 2)
                g.DrawString(W, myFont, Brushes.Black, myX, myY)

                W = Format(Mado(i, 2), "##0.00")
                stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                myX = PLeft + 110 - stringSize.Width
                myY = InjiTop - (stringSize.Height / 2)
                g.DrawString(W, myFont, Brushes.Black, myX, myY)

                W = Mado(i, 3)
                stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                myX = PLeft + 135 - stringSize.Width
                myY = InjiTop - (stringSize.Height / 2)
                g.DrawString(W, myFont, Brushes.Black, myX, myY)

                MadoMenseki = Fix(Mado(i, 1) * Mado(i, 2) * Mado(i, 3) * 100) / 100
                W = Format(MadoMenseki, "##0.00")
                stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                myX = PLeft + 170 - stringSize.Width
                myY = InjiTop - (stringSize.Height / 2)
                g.DrawString(W, myFont, Brushes.Black, myX, myY)
            End If
        Next
        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "合　計"
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 10 - (stringSize.Width / 2)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)
        W = Format(KitaMadoMenseki, "##0.00")
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 170 - stringSize.Width
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)

        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 0.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "真　上"
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 10 - (stringSize.Width / 2)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)

        InjiZumi = 0
        For i = 1 To MadoCount Step 1
            If Mado(i, 0) = "真上" Then
                If InjiZumi > 0 Then
                    InjiTop = InjiTop + 3.5
                End If
                InjiZumi = 1
                W = Mado(i, 4)
                stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                myX = PLeft + 24
                myY = InjiTop - (stringSize.Height / 2)
                g.DrawString(W, myFont, Brushes.Black, myX, myY)

                W = Format(Mado(i, 1), "##0.00")
                stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                myX = PLeft + 80 - stringSize.Width
                myY = InjiTop - (stringSize.Height / 2)
                g.DrawString(W, myFont, Brushes.Black, myX, myY)

                W = Format(Mado(i, 2), "##0.00")
                stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                myX = PLeft + 110 - stringSize.Width
                myY = InjiTop - (stringSize.Height / 2)
                g.DrawString(W, myFont, Brushes.Black, myX, myY)

                W = Mado(i, 3)
                stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                myX = PLeft + 135 - stringSize.Width
                myY = InjiTop - (stringSize.Height / 2)
                g.DrawString(W, myFont, Brushes.Black, myX, myY)

                MadoMenseki = Fix(Mado(i, 1) * Mado(i, 2) * Mado(i, 3) * 100) / 100
                W = Format(MadoMenseki, "##0.00")
                stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
                myX = PLeft + 170 - stringSize.Width
                myY = InjiTop - (stringSize.Height / 2)
                g.DrawString(W, myFont, Brushes.Black, myX, myY)
            End If
        Next
        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)


        InjiTop = InjiTop + 3.5
        W = "合　計"
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 10 - (stringSize.Width / 2)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)
        W = Format(MaueMadoMenseki, "##0.00")
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 170 - stringSize.Width
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)

        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 0.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "総合計"
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 10 - (stringSize.Width / 2)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)
        ' MaxMadoMenseki is printed as the grand total of all directions.
        W = Format(MaxMadoMenseki, "##0.00")
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 170 - stringSize.Width
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)

        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(myPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        ' The rules at + 20, + 60, + 90 and + 120 stop 7 mm above the bottom, so the grand total
        ' row spans them. The rule at + 150 separates the area column over the whole height.
        g.DrawLine(myPen, PLeft + 20, InjiWW1, PLeft + 20, InjiTop - 7)
        g.DrawLine(myPen, PLeft + 60, InjiWW1, PLeft + 60, InjiTop - 7)
        g.DrawLine(myPen, PLeft + 90, InjiWW2, PLeft + 90, InjiTop - 7)
        g.DrawLine(myPen, PLeft + 120, InjiWW2, PLeft + 120, InjiTop - 7)
        g.DrawLine(myPen, PLeft + 150, InjiWW1, PLeft + 150, InjiTop)

        myFont.Dispose()
        myPen.Dispose()
        myStringFormat.Dispose()
    End Sub
    ''' <summary>
    ''' Draws two small tables. The first gives the overall ratio of window area to floor area, and
    ''' the second gives each direction's share of the total window area, both as whole percentages.
    ''' </summary>
    Private Sub KeisanBordHyo3(ByVal g As Graphics)
        Dim myPen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim L(4) As Single
        Dim FontSize As Single = 20
        Dim myFont As New Font(InsatuFont, FontSize, FontStyle.Regular)
        Dim myStringFormat As New StringFormat()
        Dim myX, myY As Single

        g.PageUnit = GraphicsUnit.Millimeter

        myPen.Width = 0.1
        FontSize = 9
        myFont.Dispose()
        myFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        W = "単純開口率"
        Dim stringSize As SizeF = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 10
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)
        InjiTop = InjiTop + 4
        ' InjiWW1 is reused for the top of each of the two boxes in turn.
        InjiWW1 = InjiTop

        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "開口部面積の総合計 (㎡)"
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 30 - (stringSize.Width / 2)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)
        W = "居室の床面積の合計 (㎡)"
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 90 - (stringSize.Width / 2)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)
        W = "単純開口率 (％)"
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 150 - (stringSize.Width / 2)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)

        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5
        W = Format(MaxMadoMenseki, "##0.00")
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 30 - (stringSize.Width / 2)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)
        W = Format(YukaMenseki, "##0.00")
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 90 - (stringSize.Width / 2)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)

        ' The percentage is window total × 100 / floor total, truncated by Fix: 12.5 and 80.0 give
        ' 15.625, printed as 15. A zero in either value prints 0, which also avoids dividing by a
        ' zero floor area. The number becomes text when it is assigned to W.
        If MaxMadoMenseki = 0 Or YukaMenseki = 0 Then
            W = "0"
        Else
            W = Fix(MaxMadoMenseki * 100 / YukaMenseki)
        End If

        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 150 - (stringSize.Width / 2)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)
        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(myPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        g.DrawLine(myPen, PLeft + 60, InjiWW1, PLeft + 60, InjiTop)
        g.DrawLine(myPen, PLeft + 120, InjiWW1, PLeft + 120, InjiTop)

        ' The note is right-aligned to the box edge at PLeft + 180.
        InjiTop = InjiTop + 3.5
        W = "(小数点第１位を切り捨て、整数表示)"
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 180 - (stringSize.Width)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)

        ' Leaves a 5 mm gap before the second table.
        InjiTop = InjiTop + 5
        W = "方位別開口比"
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 10
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)

        InjiTop = InjiTop + 4
        InjiWW1 = InjiTop

        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "方　位"
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 15 - (stringSize.Width / 2)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)
        W = "方位別開口部面積 (㎡)"
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 55 - (stringSize.Width / 2)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)
        W = "開口部面積の総合計 (㎡)"
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 105 - (stringSize.Width / 2)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)
        W = "方位別開口比 (％)"
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 155 - (stringSize.Width / 2)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)

        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "東　側"
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 15 - (stringSize.Width / 2)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)
        W = Format(HigasiMadoMenseki, "##0.00")
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 59 - (stringSize.Width)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)
        ' The overall window total is printed once, on the east row. The rules under the following
        ' rows skip PLeft + 80 to + 130, so this column reads as one cell spanning all five rows.
        W = Format(MaxMadoMenseki, "##0.00")
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 109 - (stringSize.Width)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)

        ' The share is direction area × 100 / total window area, truncated: 3.0 out of 12.5 gives
        ' 24. A zero in either value prints 0.
        If HigasiMadoMenseki = 0 Or MaxMadoMenseki = 0 Then
            W = "0"
        Else
            W = Fix(HigasiMadoMenseki * 100 / MaxMadoMenseki)
        End If
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 159 - (stringSize.Width)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)

        InjiTop = InjiTop + 3.5
        ' A row rule with a gap over the merged total column.
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 80, InjiTop)
        g.DrawLine(myPen, PLeft + 130, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "南　側"
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 15 - (stringSize.Width / 2)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)
        W = Format(MinamiMadoMenseki, "##0.00")
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 59 - (stringSize.Width)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)
        If MinamiMadoMenseki = 0 Or MaxMadoMenseki = 0 Then
            W = "0"
        Else
            W = Fix(MinamiMadoMenseki * 100 / MaxMadoMenseki)
        End If
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 159 - (stringSize.Width)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)
        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 80, InjiTop)
        g.DrawLine(myPen, PLeft + 130, InjiTop, PLeft + 180, InjiTop)


        InjiTop = InjiTop + 3.5
        W = "西　側"
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 15 - (stringSize.Width / 2)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)
        W = Format(NisiMadoMenseki, "##0.00")
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 59 - (stringSize.Width)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)
        If NisiMadoMenseki = 0 Or MaxMadoMenseki = 0 Then
            W = "0"
        Else
            W = Fix(NisiMadoMenseki * 100 / MaxMadoMenseki)
        End If
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 159 - (stringSize.Width)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)
        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 80, InjiTop)
        g.DrawLine(myPen, PLeft + 130, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "北　側"
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 15 - (stringSize.Width / 2)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)
        W = Format(KitaMadoMenseki, "##0.00")
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 59 - (stringSize.Width)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)
        If KitaMadoMenseki = 0 Or MaxMadoMenseki = 0 Then
            W = "0"
        Else
            W = Fix(KitaMadoMenseki * 100 / MaxMadoMenseki)
        End If
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 159 - (stringSize.Width)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)

        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 80, InjiTop)
        g.DrawLine(myPen, PLeft + 130, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "真　上"
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 15 - (stringSize.Width / 2)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)
        W = Format(MaueMadoMenseki, "##0.00")
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 59 - (stringSize.Width)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)
        If MaueMadoMenseki = 0 Or MaxMadoMenseki = 0 Then
            W = "0"
        Else
            W = Fix(MaueMadoMenseki * 100 / MaxMadoMenseki)
        End If
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 159 - (stringSize.Width)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)
        InjiTop = InjiTop + 3.5
        ' The last row gets a full-width rule, which closes the merged cell.
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(myPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        ' Column rules at + 30, + 80 and + 130 run the full height of the box.
        g.DrawLine(myPen, PLeft + 30, InjiWW1, PLeft + 30, InjiTop)
        g.DrawLine(myPen, PLeft + 80, InjiWW1, PLeft + 80, InjiTop)
        g.DrawLine(myPen, PLeft + 130, InjiWW1, PLeft + 130, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "(小数点第１位を切り捨て、整数表示)"
        stringSize = g.MeasureString(W, myFont, 5000, myStringFormat)
        myX = PLeft + 180 - (stringSize.Width)
        myY = InjiTop - (stringSize.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, myX, myY)

        myFont.Dispose()
        myPen.Dispose()
        myStringFormat.Dispose()
    End Sub

End Class
