' Lets the user choose a printer, paper tray, print font and date stamp, and draws the cover page
' of a printout. On load it fills the controls from shared values (Pinsatu, KankyoSettei,
' InsatuFont, DATEinsatuCHK, DATEinsatu). On closing it writes the choices back into KankyoSettei
' and sets Enabled to True on the main window's tab control and tool strip. Picking a printer
' fills a hidden list of PaperSource objects and a combo of tray names in the same order, so a
' combo index finds its PaperSource. The cover routine draws in millimetres from margins derived
' from the printer offsets and lays out the Komoku texts.
Imports System.Drawing.Printing

Partial Public Class insatu
    Inherits System.Windows.Forms.Form


    Private Sub insatu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Places the form 110 pixels right of and 75 pixels below the main window's top-left
        ' corner.
        Me.Left = KukiMain.Left + 110
        Me.Top = KukiMain.Top + 75

        ' This flag is True from load until FormClosing sets it back to False.
        InsatuFormChk = True

        PrintPreviewDialog1.Icon = Me.Icon

        'プリンター列挙リストボックスを空にする
        プリンター列挙List.Items.Clear()

        'オブジェクト
        Dim obj As Object
        'プリンタ名
        Dim PrinterName As String
        ' Printer names pass through the list box before reaching the combo, and the list box is
        ' emptied again afterwards, so it holds nothing once loading ends.
        Dim i As Integer
        'プリンタ名をリストボックスにセットする
        For Each PrinterName In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            'プリンタ名をListBoxに追加する

            プリンター列挙List.Items.Add(PrinterName)
        Next

        'プリンターコンボボックスに値をセット
        For i = 0 To プリンター列挙List.Items.Count - 1
            '１つずつオブジェクトに格納する
            obj = プリンター列挙List.Items(i).ToString
            'コンボボックスに追加
            Me.Comboプリンター.Items.Add(obj)
        Next

        'プリンター列挙リストボックスを空にする
        プリンター列挙List.Items.Clear()

        ' Setting the printer text raises the TextChanged handler, which reloads that printer's
        ' trays and blanks the tray text, so the saved tray name must be set after this line or it
        ' would be wiped.
        Comboプリンター.Text = Pinsatu

        Combo給紙.Text = KankyoSettei(24)

        ' Only an exact match with the full-width gothic font name checks the gothic button; any
        ' other value, including an empty one, checks 明朝.
        If InsatuFont = "ＭＳ ゴシック" Then
            Radioゴシック.Checked = True
        Else
            Radio明朝.Checked = True
        End If

        ' Only a value of 1 turns date printing on; then DATEinsatu 0 checks 日時, 1 checks 日付, and
        ' any other value leaves both unchecked. Otherwise DATEinsatu becomes 99, which
        ' FormClosing stores in KankyoSettei(22).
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
            DATEinsatu = 99
        End If

        ' Both boxes start checked on every opening, whatever was chosen before.
        Check表紙.Checked = True
        Check空気環境.Checked = True

        ' The warning is only informational; the form stays open with an empty printer choice.
        If Pinsatu = "" Then
            MessageBox.Show("プリンターが設定されていません。" + vbCr + vbCr + "プレビューする場合でも、プリンターの設定が必要です。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub insatu_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Pinsatu is reloaded from slot 20 so the global and the settings array agree; the date
        ' and font values are saved as the globals hold them, not read from the controls.
        KankyoSettei(20) = Comboプリンター.Text
        Pinsatu = KankyoSettei(20)
        KankyoSettei(21) = DATEinsatuCHK
        KankyoSettei(22) = DATEinsatu
        KankyoSettei(24) = Combo給紙.Text
        KankyoSettei(25) = InsatuFont

        KukiMain.TabControl1.Enabled = True
        KukiMain.ToolStrip1.Enabled = True
        InsatuFormChk = False

    End Sub

    ''' <summary>
    ''' Reloads the trays for the chosen printer and blanks the tray choice, since a tray name only
    ''' makes sense for one printer.
    ''' </summary>
    ' Mono raises no TextChanged when a drop-down list's choice changes, so SelectedIndexChanged runs it too.
    Private Sub プリンター選択_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Comboプリンター.TextChanged, Comboプリンター.SelectedIndexChanged

        ' 選択されたプリンタを取得する
        PrintDocument1.PrinterSettings.PrinterName = Comboプリンター.Text

        '用紙トレイリストボックスを空にする
        給紙SUBList.Items.Clear()
        Combo給紙.Items.Clear()
        Combo給紙.Text = ""
        'オブジェクト
        Dim psrc As PaperSource
        Dim i As Integer
        Dim PaperName As String
        'PaperSourceオブジェクトのコレクションから必要な情報の一覧を取得する
        For Each psrc In PrintDocument1.PrinterSettings.PaperSources
            'PaperSourceの情報をリストボックスに追加する

            給紙SUBList.Items.Add(psrc)
        Next

        ' Each tray name is cut from the PaperSource text: everything after the first space and
        ' before "Kind=", trimmed. For example "[PaperSource Tray 1 Kind=Upper]" becomes "Tray 1
        ' Kind=Upper]", then "Tray 1 ", then "Tray 1". The text must contain "Kind=", since
        ' otherwise InStr returns 0 and Left is given a length of -1.
        For i = 0 To 給紙SUBList.Items.Count - 1
            PaperName = Me.給紙SUBList.Items(i).ToString
            PaperName = Mid(PaperName, InStr(PaperName, " ") + 1)
            PaperName = Microsoft.VisualBasic.Left(PaperName, InStr(PaperName, "Kind=") - 1)
            PaperName = Trim(PaperName)
            Combo給紙.Items.Add(PaperName)
        Next

    End Sub

    ''' <summary>
    ''' Selects in the hidden list the PaperSource of the chosen tray.
    ''' </summary>
    Private Sub 給紙選択_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo給紙.SelectedIndexChanged

        Dim i As Integer

        For i = 0 To Me.給紙SUBList.Items.Count - 1
            ' Both lists hold the trays in the same order, so the entry at the combo's index is
            ' the chosen tray; with no selection none is matched.
            If i = Me.Combo給紙.SelectedIndex Then
                給紙SUBList.SelectedIndex = i
                Exit For
            End If

        Next

    End Sub

    ''' <summary>
    ''' Draws the cover page onto g and leaves the shared PLeft, PTop, InjiTop and W holding the
    ''' values it set. Centred items are placed within a 180 mm wide area starting at PLeft.
    ''' </summary>
    Private Sub 表紙作成(ByVal g As Graphics)

        Dim myPen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))

        Dim PITCH As Single = 20
        Dim PFONT As New Font(InsatuFont, PITCH, FontStyle.Regular)
        Dim RECT As Rectangle
        Dim X As Single
        Dim Y As Single
        Dim sf As New StringFormat()
        Dim sz As SizeF
        Dim GyouTop(4) As Single

        ' From here every position and width is in millimetres, while font sizes stay in points.
        g.PageUnit = GraphicsUnit.Millimeter

        ' Margins shrink by the printer's hard offset up to 5 mm and stay fixed above it; for
        ' example PrOffsetX 3 gives PLeft 17, and PrOffsetY 4 gives PTop 11. At exactly 5 both
        ' branches agree (15 and 10), so the margin has no jump.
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

        ' The date text is drawn in 8 point type, 10 mm above the top margin.
        W = DATEprint
        PITCH = 8
        PFONT.Dispose()
        PFONT = New Font(InsatuFont, PITCH, FontStyle.Regular)
        X = PLeft
        Y = PTop - 10
        g.DrawString(W, PFONT, Brushes.Black, X, Y)

        ' A black box shifted 1 mm right and down, then a white box of the same size over it,
        ' leaves a 1 mm shadow on the right and bottom; a thin frame 1 mm inside follows.
        RECT.X = PLeft + 31
        RECT.Y = PTop + 31
        RECT.Width = 119
        RECT.Height = 29
        g.FillRectangle(Brushes.Black, RECT)

        RECT.X = PLeft + 30
        RECT.Y = PTop + 30
        RECT.Width = 119
        RECT.Height = 29
        g.FillRectangle(Brushes.White, RECT)

        myPen.Width = 0.3
        g.DrawRectangle(myPen, RECT)

        RECT.X = PLeft + 31
        RECT.Y = PTop + 31
        RECT.Width = 117
        RECT.Height = 27
        myPen.Width = 0.1
        g.DrawRectangle(myPen, RECT)

        PITCH = 20
        PFONT.Dispose()
        PFONT = New Font(InsatuFont, PITCH, FontStyle.Regular)
        W = "空　気　環　境"

        ' Text is centred by its measured width: a 60 mm wide title gives X = PLeft + 60, and Y is
        ' shifted up by half the height so the line centres on PTop + 40.
        sz = g.MeasureString(W, PFONT, 5000, sf)
        X = PLeft + ((180 - sz.Width) / 2)
        Y = PTop + 40 - (sz.Height / 2)
        g.DrawString(W, PFONT, Brushes.Black, X, Y)

        PITCH = 10.5
        PFONT.Dispose()
        PFONT = New Font(InsatuFont, PITCH, FontStyle.Regular)
        W = "空気Ｃｈｅｃｋ５　ver" & VERSION

        sz = g.MeasureString(W, PFONT, 5000, sf)
        X = PLeft + ((180 - sz.Width) / 2)
        Y = PTop + 50 - (sz.Height / 2)
        g.DrawString(W, PFONT, Brushes.Black, X, Y)

        PITCH = 15
        PFONT.Dispose()
        PFONT = New Font(InsatuFont, PITCH, FontStyle.Regular)
        W = Komoku(0)

        sz = g.MeasureString(W, PFONT, 5000, sf)
        X = PLeft + ((180 - sz.Width) / 2)
        Y = PTop + 90
        g.DrawString(W, PFONT, Brushes.Black, X, Y)

        ' The underline is at least 100 mm long: a 50 mm title gives 60 < 100, so a fixed bar from
        ' PLeft + 40 to PLeft + 140 is used; a 120 mm title gives a 130 mm bar from PLeft + 25 to
        ' PLeft + 155. A 1 mm thick bar at 98 mm is followed by a thin line at 100 mm.
        If (sz.Width + 10) < 100 Then

            RECT.X = PLeft + 40
            RECT.Y = PTop + 98
            RECT.Width = 100
            RECT.Height = 1
            g.FillRectangle(Brushes.Black, RECT)

            myPen.Width = 0.1

            GyouTop(1) = PLeft + 40
            GyouTop(2) = PTop + 100
            GyouTop(3) = PLeft + 140
            GyouTop(4) = PTop + 100

            g.DrawLine(myPen, GyouTop(1), GyouTop(2), GyouTop(3), GyouTop(4))

        Else

            RECT.X = PLeft + ((180 - (sz.Width + 10)) / 2)
            RECT.Y = PTop + 98
            RECT.Width = CInt(sz.Width + 10)
            RECT.Height = 1
            g.FillRectangle(Brushes.Black, RECT)

            myPen.Width = 0.1

            GyouTop(1) = PLeft + ((180 - (sz.Width + 10)) / 2)
            GyouTop(2) = PTop + 100
            GyouTop(3) = PLeft + ((180 + (sz.Width + 10)) / 2)
            GyouTop(4) = PTop + 100

            g.DrawLine(myPen, GyouTop(1), GyouTop(2), GyouTop(3), GyouTop(4))

        End If

        ' Here InjiTop already includes PTop, so the lines below use it as Y directly.
        InjiTop = (PTop + 90)
        InjiTop = InjiTop + 20

        PITCH = 10.5
        PFONT.Dispose()
        PFONT = New Font(InsatuFont, PITCH, FontStyle.Regular)

        ' An optional line moves down 5 mm to its underline and then 10 mm more; the location line
        ' after it adds only the 5 mm, since nothing follows it in this block.
        If Komoku(9) <> "" Then

            W = Komoku(9)

            sz = g.MeasureString(W, PFONT, 5000, sf)
            X = PLeft + ((180 - sz.Width) / 2)
            Y = InjiTop
            g.DrawString(W, PFONT, Brushes.Black, X, Y)

            InjiTop = InjiTop + 5

            RECT.X = PLeft + ((180 - (sz.Width + 10)) / 2)
            RECT.Y = CInt(InjiTop)
            RECT.Width = CInt(sz.Width + 10)
            RECT.Height = 1
            g.FillRectangle(Brushes.Black, RECT)

            InjiTop = InjiTop + 10

        End If

        If Komoku(8) <> "" Then
            W = "工事場所：　" & Komoku(8)

            sz = g.MeasureString(W, PFONT, 5000, sf)
            X = PLeft + ((180 - sz.Width) / 2)
            Y = InjiTop
            g.DrawString(W, PFONT, Brushes.Black, X, Y)

            InjiTop = InjiTop + 5

            RECT.X = PLeft + ((180 - (sz.Width + 10)) / 2)
            RECT.Y = CInt(InjiTop)
            RECT.Width = CInt(sz.Width + 10)
            RECT.Height = 1
            g.FillRectangle(Brushes.Black, RECT)

        End If

        ' InjiTop is reset to an offset measured from PTop, unlike above. Each present item adds 6
        ' mm and each continuation line (Komoku 10 or 11) adds 4 mm, and empty items take no
        ' space. For example Komoku(1) and Komoku(2) with Komoku(10) give rows at 200, 206 and 210
        ' mm below PTop. Labels sit at PLeft + 50 and values at PLeft + 75.
        InjiTop = 194
        If Komoku(1) <> "" Then

            InjiTop = InjiTop + 6

            W = "郵便番号"
            sz = g.MeasureString(W, PFONT, 1000, sf)
            X = PLeft + 50
            Y = PTop + InjiTop
            g.DrawString(W, PFONT, Brushes.Black, X, Y)

            W = Komoku(1)
            sz = g.MeasureString(W, PFONT, 1000, sf)
            X = PLeft + 75
            Y = PTop + InjiTop
            g.DrawString(W, PFONT, Brushes.Black, X, Y)

        End If

        If Komoku(2) <> "" Then

            InjiTop = InjiTop + 6

            W = "住　　所"
            sz = g.MeasureString(W, PFONT, 1000, sf)
            X = PLeft + 50
            Y = PTop + InjiTop
            g.DrawString(W, PFONT, Brushes.Black, X, Y)

            W = Komoku(2)
            sz = g.MeasureString(W, PFONT, 1000, sf)
            X = PLeft + 75
            Y = PTop + InjiTop
            g.DrawString(W, PFONT, Brushes.Black, X, Y)

            If Komoku(10) <> "" Then

                InjiTop = InjiTop + 4

                W = Komoku(10)
                sz = g.MeasureString(W, PFONT, 1000, sf)
                X = PLeft + 75
                Y = PTop + InjiTop
                g.DrawString(W, PFONT, Brushes.Black, X, Y)

            End If

        End If

        If Komoku(6) <> "" Then

            InjiTop = InjiTop + 6

            W = "事務所登録"
            sz = g.MeasureString(W, PFONT, 1000, sf)
            X = PLeft + 50
            Y = PTop + InjiTop
            g.DrawString(W, PFONT, Brushes.Black, X, Y)

            W = Komoku(6)
            sz = g.MeasureString(W, PFONT, 1000, sf)
            X = PLeft + 75
            Y = PTop + InjiTop
            g.DrawString(W, PFONT, Brushes.Black, X, Y)

        End If

        If Komoku(3) <> "" Then

            InjiTop = InjiTop + 6

            W = "事務所名"
            sz = g.MeasureString(W, PFONT, 1000, sf)
            X = PLeft + 50
            Y = PTop + InjiTop
            g.DrawString(W, PFONT, Brushes.Black, X, Y)

            W = Komoku(3)
            sz = g.MeasureString(W, PFONT, 1000, sf)
            X = PLeft + 75
            Y = PTop + InjiTop
            g.DrawString(W, PFONT, Brushes.Black, X, Y)


            If Komoku(11) <> "" Then

                InjiTop = InjiTop + 4

                W = Komoku(11)
                sz = g.MeasureString(W, PFONT, 1000, sf)
                X = PLeft + 75
                Y = PTop + InjiTop
                g.DrawString(W, PFONT, Brushes.Black, X, Y)

            End If

        End If

        If Komoku(7) <> "" Then

            InjiTop = InjiTop + 6

            W = "資　　格"
            sz = g.MeasureString(W, PFONT, 1000, sf)
            X = PLeft + 50
            Y = PTop + InjiTop
            g.DrawString(W, PFONT, Brushes.Black, X, Y)

            W = Komoku(7)
            sz = g.MeasureString(W, PFONT, 1000, sf)
            X = PLeft + 75
            Y = PTop + InjiTop
            g.DrawString(W, PFONT, Brushes.Black, X, Y)

        End If

        If Komoku(4) <> "" Then

            InjiTop = InjiTop + 6

            W = "氏　　名"
            sz = g.MeasureString(W, PFONT, 1000, sf)
            X = PLeft + 50
            Y = PTop + InjiTop
            g.DrawString(W, PFONT, Brushes.Black, X, Y)

            W = Komoku(4)
            sz = g.MeasureString(W, PFONT, 1000, sf)
            X = PLeft + 75
            Y = PTop + InjiTop
            g.DrawString(W, PFONT, Brushes.Black, X, Y)

        End If

        If Komoku(5) <> "" Then

            InjiTop = InjiTop + 6

            W = "電話番号"
            sz = g.MeasureString(W, PFONT, 1000, sf)
            X = PLeft + 50
            Y = PTop + InjiTop
            g.DrawString(W, PFONT, Brushes.Black, X, Y)

            W = Komoku(5)
            sz = g.MeasureString(W, PFONT, 1000, sf)
            X = PLeft + 75
            Y = PTop + InjiTop
            g.DrawString(W, PFONT, Brushes.Black, X, Y)

        End If

        ' Only the font, string format and pen created here are disposed; g is left for the
        ' caller.
        PFONT.Dispose()
        sf.Dispose()
        myPen.Dispose()
    End Sub

End Class
