' This form lets the user pick a printer, paper source, font and date-printing option, and draws a
' cover page for printing. On load it fills the printer combo from the installed printers and
' restores the previous choices from shared settings. Changing the printer refills the
' paper-source combo and a hidden list of PaperSource objects kept in the same order, and choosing
' a paper entry selects the matching object in that list. On close the choices are written back
' into KankyoSettei slots 20 to 25, the main window's controls are re-enabled, and InsatuFormChk
' is cleared. 表紙作成 draws the cover in millimetres from the Komoku fields, using the shared PLeft,
' PTop, InjiTop and W.
Imports System.Drawing.Printing

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The printer text is set before the paper text because a printer change clears Combo給紙 and
    ''' refills it for the new printer; restoring the paper choice first would lose it.
    ''' </summary>
    Private Sub insatu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '画面表示位置設定
        Me.Left = RekkaMain.Left + 110
        Me.Top = RekkaMain.Top + 75

        '印刷（環境設定）フォームが起動中であることを宣言
        InsatuFormChk = True

        'このフォームのアイコンを設定
        PrintPreviewDialog1.Icon = Me.Icon

        ' プリンタを列挙
        プリンター列挙List.Items.Clear()

        Dim mytempDATA As Object, x As String

        ' Installed printer names are staged in the hidden list, copied into the combo, and the
        ' list is then cleared, so it holds nothing once loading ends.
        For Each x In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            プリンター列挙List.Items.Add(x)
        Next

        Dim i As Integer
        ' ComboBoxに追加
        For i = 0 To プリンター列挙List.Items.Count - 1
            mytempDATA = プリンター列挙List.Items(i).ToString
            Me.Comboプリンター.Items.Add(mytempDATA)
        Next

        プリンター列挙List.Items.Clear()

        '印刷用プリンター（前回起動時に使用した）設定をコンボに設定
        Comboプリンター.Text = Pinsatu

        '前回起動時の給紙設定Item 読込み
        Combo給紙.Text = KankyoSettei(24)

        'フォント
        If InsatuFont = "ＭＳ ゴシック" Then
            ' Only the exact name "ＭＳ ゴシック" selects Gothic; any other stored font name falls back
            ' to Mincho.
            Radioゴシック.Checked = True
        Else
            Radio明朝.Checked = True
        End If

        '日付印刷スイッチの読込み
        If DATEinsatuCHK = 1 Then
            ' A stored value of 0 selects date and time and 1 selects date only; any other value
            ' leaves both options unchecked.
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
            ' 99 marks date printing as off, and this is the value saved to KankyoSettei(22) when
            ' the form closes.
            DATEinsatu = 99
        End If

        ' The cover and 劣化軽減 options are checked on every load, whatever they were before.
        Check表紙.Checked = True

        Check劣化軽減.Checked = True

        ' This message only informs the user; the form still opens with no printer selected.
        If Pinsatu = "" Then
            MessageBox.Show("プリンターが設定されていません。" & Chr(13) & "" _
            & Chr(13) & "プレビューする場合でも、プリンターの設定が必要です。", "情報", _
                MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub insatu_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '現在のプリンタ設定を環境設定に代入
        KankyoSettei(20) = Comboプリンター.Text
        ' Pinsatu is re-read from the slot just written, so both hold the same printer name
        ' afterwards.
        Pinsatu = KankyoSettei(20)

        '日付印刷スイッチ
        KankyoSettei(21) = DATEinsatuCHK
        ' The date switch and mode are saved as they stand at close, including 99 when date
        ' printing was off at load.
        KankyoSettei(22) = DATEinsatu

        '現在の給紙Items設定を格納
        KankyoSettei(24) = Combo給紙.Text

        'フォント
        KankyoSettei(25) = InsatuFont

        '印刷（環境設定）フォームが終了することを宣言
        RekkaMain.GroupBox3.Enabled = True
        ' These main-window controls are turned back on here so the main window is usable again
        ' once this form is gone.
        RekkaMain.ToolStrip1.Enabled = True
        InsatuFormChk = False

    End Sub

    '印刷用プリンタ選択（コンボボックス）が変わったとき
    ' Mono raises no TextChanged when a drop-down list's choice changes, so SelectedIndexChanged runs it too.
    Private Sub プリンター選択_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Comboプリンター.TextChanged, Comboプリンター.SelectedIndexChanged
        Dim i As Integer
        Dim x As System.Drawing.Printing.PaperSource
        Dim y As String

        ' Assigning the name makes PaperSources list that printer's trays; the name comes straight
        ' from the combo text.
        PrintDocument1.PrinterSettings.PrinterName = Comboプリンター.Text
        給紙SUBList.Items.Clear()
        ' Clearing the paper combo and its text on every printer change means a saved paper choice
        ' survives only if it is set after the printer.
        Combo給紙.Items.Clear()
        Combo給紙.Text = ""

        ' The PaperSource objects go into the hidden list in the same order as the display strings
        ' added to Combo給紙 below, so one index refers to the same source in both.
        For Each x In PrintDocument1.PrinterSettings.PaperSources
            給紙SUBList.Items.Add(x)
        Next

        For i = 0 To 給紙SUBList.Items.Count - 1
            y = 給紙SUBList.Items(i).ToString
            ' PaperSource.ToString gives text like "[PaperSource Tray 1 Kind=Upper]". Cutting
            ' after the first space gives "Tray 1 Kind=Upper]", keeping what comes before "Kind="
            ' gives "Tray 1 ", and Trim gives "Tray 1". This relies on "Kind=" appearing in the
            ' text.
            y = Mid(y, InStr(y, " ") + 1)
            y = Microsoft.VisualBasic.Left(y, InStr(y, "Kind=") - 1)
            y = Trim(y)
            Combo給紙.Items.Add(y)
        Next

    End Sub

    '印刷設定（給紙選択）が終わったとき（変わったとき）
    Private Sub 給紙選択_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo給紙.SelectedIndexChanged
        Dim i As Integer
        ' A SelectedIndex of -1 matches no i, so the hidden list's selection stays as it was.
        For i = 0 To 給紙SUBList.Items.Count - 1
            ' The entry at the combo's selected index is chosen. Index i matches the combo
            ' only because both lists were filled in the same order.
            If i = Combo給紙.SelectedIndex Then
                給紙SUBList.SelectedIndex = i
                Exit For
            End If
        Next i

    End Sub


    ''' <summary>
    ''' Draws the cover page on the given Graphics in millimetres. It sets the shared PLeft, PTop, W
    ''' and InjiTop, and reads InsatuFont, DATEprint, VERSION and the Komoku fields.
    ''' </summary>
    Private Sub 表紙作成(ByVal g As System.Drawing.Graphics)

        Dim Pt(4) As Single
        Dim fnt As Font
        Dim pen As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        fnt = New Font(InsatuFont, 20, FontStyle.Regular)

        Dim Rect As Rectangle
        Dim sizeF As SizeF      '文字が納まる用紙上の空間
        Dim sf As New StringFormat

        g.PageUnit = GraphicsUnit.Millimeter        'グラフィックの単位をミリメートルにする

        ' Small printer offsets are subtracted from the margin: an X offset of 4 gives PLeft 16
        ' and a Y offset of 4 gives PTop 11. Offsets above 5 use fixed margins of 15 and 10.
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
        fnt.Dispose()
        fnt = New Font(InsatuFont, 8, FontStyle.Regular)
        ' The date text is printed in 8 pt, 10 mm above the top margin.
        g.DrawString(W, fnt, System.Drawing.Brushes.Black, CSng(PLeft), CSng(PTop - 10))


        'タイトル枠
        Rect.X = PLeft + 31
        Rect.Y = PTop + 31
        Rect.Width = 119
        Rect.Height = 29
        ' A black box drawn 1 mm right and down, with a white box of the same size drawn over it,
        ' leaves a drop shadow on the right and bottom edges.
        g.FillRectangle(System.Drawing.Brushes.Black, Rect)
        Rect.X = PLeft + 30
        Rect.Y = PTop + 30
        Rect.Width = 119
        Rect.Height = 29
        g.FillRectangle(System.Drawing.Brushes.White, Rect)
        pen.Width = 0.3
        g.DrawRectangle(pen, Rect)
        ' A thin frame 1 mm inside the 0.3 mm outline gives the title box a double border.
        Rect.X = PLeft + 31
        Rect.Y = PTop + 31
        Rect.Width = 117
        Rect.Height = 27
        pen.Width = 0.1
        g.DrawRectangle(pen, Rect)
        'タイトル
        fnt.Dispose()
        fnt = New Font(InsatuFont, 20, FontStyle.Regular)
        W = "劣　化　軽　減"
        ' A layout width of 5000 keeps the title from wrapping, so sizeF.Width is the full
        ' single-line width.
        sizeF = g.MeasureString(W, fnt, 5000, sf)
        ' Each title is centred across a 180 mm area from PLeft: a 60 mm wide title starts at
        ' PLeft + 60. It is centred vertically on PTop + 40, the middle of the frame running from
        ' PTop + 30 to PTop + 59.
        g.DrawString(W, fnt, System.Drawing.Brushes.Black, CSng(PLeft + (180 - sizeF.Width) / 2), CSng((PTop + 40) - (sizeF.Height / 2)))
        'タイトル２（バージョン）
        fnt.Dispose()
        fnt = New Font(InsatuFont, 10.5, FontStyle.Regular)
        W = "劣化Ｃｈｅｃｋ５　ver" & VERSION
        sizeF = g.MeasureString(W, fnt, 5000, sf)
        g.DrawString(W, fnt, System.Drawing.Brushes.Black, CSng(PLeft + (180 - sizeF.Width) / 2), CSng((PTop + 50) - (sizeF.Height / 2)))

        'タイトル枠の下の文字作成
        fnt.Dispose()
        fnt = New Font(InsatuFont, 15, FontStyle.Regular)
        W = Komoku(0)
        sizeF = g.MeasureString(W, fnt, 5000, sf)
        g.DrawString(W, fnt, System.Drawing.Brushes.Black, CSng(PLeft + (180 - sizeF.Width) / 2), CSng(PTop + 90))
        '横棒作成
        If sizeF.Width + 10 < 100 Then
            Rect.X = PLeft + 40
            Rect.Y = PTop + 98
            Rect.Width = 100
            Rect.Height = 1
            g.FillRectangle(System.Drawing.Brushes.Black, Rect)
            pen.Width = 0.1
            Pt(1) = PLeft + 40
            Pt(2) = PTop + 100
            Pt(3) = PLeft + 140
            Pt(4) = PTop + 100
            g.DrawLine(pen, Pt(1), Pt(2), Pt(3), Pt(4))
        Else
            Rect.X = PLeft + (180 - (sizeF.Width + 10)) / 2
            Rect.Y = PTop + 98
            Rect.Width = sizeF.Width + 10
            Rect.Height = 1
            g.FillRectangle(System.Drawing.Brushes.Black, Rect)
            pen.Width = 0.1
            Pt(1) = PLeft + (180 - (sizeF.Width + 10)) / 2
            Pt(2) = PTop + 100
            Pt(3) = PLeft + (180 + (sizeF.Width + 10)) / 2
            Pt(4) = PTop + 100
            g.DrawLine(pen, Pt(1), Pt(2), Pt(3), Pt(4))
        End If

        ' Here InjiTop already includes PTop, so the item 9 and site lines below are drawn at
        ' InjiTop directly.
        InjiTop = PTop + 90
        InjiTop += 20       'Ｙ座標の初期化

        '----項目9の表示
        fnt.Dispose()
        fnt = New Font(InsatuFont, 10.5, FontStyle.Regular)
        ' Item 9 moves the position 5 mm down to its underline and another 10 mm before the site
        ' line.
        If Komoku(9) <> "" Then
            W = Komoku(9)
            sizeF = g.MeasureString(W, fnt, 5000, sf)
            g.DrawString(W, fnt, System.Drawing.Brushes.Black, CSng(PLeft + (180 - sizeF.Width) / 2), InjiTop)
            InjiTop += 5
            Rect.X = PLeft + (180 - (sizeF.Width + 10)) / 2
            Rect.Y = InjiTop
            Rect.Width = sizeF.Width + 10
            Rect.Height = 1
            g.FillRectangle(System.Drawing.Brushes.Black, Rect)
            InjiTop += 10
        End If

        '----工事場所の表示
        If Komoku(8) <> "" Then
            W = "工事場所：　" & Komoku(8)
            sizeF = g.MeasureString(W, fnt, 5000, sf)
            g.DrawString(W, fnt, System.Drawing.Brushes.Black, CSng(PLeft + (180 - sizeF.Width) / 2), InjiTop)
            InjiTop += 5
            Rect.X = PLeft + (180 - (sizeF.Width + 10)) / 2
            Rect.Y = InjiTop
            Rect.Width = sizeF.Width + 10
            Rect.Height = 1
            g.FillRectangle(System.Drawing.Brushes.Black, Rect)
        End If


        '下段の項目の開始位置を設定
        InjiTop = 194

        '郵便番号がある場合
        If Komoku(1) <> "" Then
            ' Each field that is present moves down 6 mm from 194, drawn at PTop + InjiTop. The
            ' first present row lands at PTop + 200, and missing fields leave no gap. Labels sit
            ' at PLeft + 50 and values at PLeft + 75.
            InjiTop += 6
            '項目名の文字を描く
            W = "郵便番号"
            sizeF = g.MeasureString(W, fnt, 1000, sf)
            g.DrawString(W, fnt, System.Drawing.Brushes.Black, CSng(PLeft + 50), CSng(PTop + InjiTop))
            W = Komoku(1)
            sizeF = g.MeasureString(W, fnt, 1000, sf)
            g.DrawString(W, fnt, System.Drawing.Brushes.Black, CSng(PLeft + 75), CSng(PTop + InjiTop))
        End If

        '住所がある場合
        If Komoku(2) <> "" Then
            InjiTop += 6
            '項目名の文字を描く
            W = "住　　所"
            sizeF = g.MeasureString(W, fnt, 1000, sf)
            g.DrawString(W, fnt, System.Drawing.Brushes.Black, CSng(PLeft + 50), CSng(PTop + InjiTop))
            W = Komoku(2)
            sizeF = g.MeasureString(W, fnt, 1000, sf)
            g.DrawString(W, fnt, System.Drawing.Brushes.Black, CSng(PLeft + 75), CSng(PTop + InjiTop))

            If Komoku(10) <> "" Then
                ' A continuation line moves down only 4 mm and appears only in the value column.
                InjiTop += 4
                W = Komoku(10)
                sizeF = g.MeasureString(W, fnt, 1000, sf)
                g.DrawString(W, fnt, System.Drawing.Brushes.Black, CSng(PLeft + 75), CSng(PTop + InjiTop))
            End If
        End If

        '事務所登録がある場合
        If Komoku(6) <> "" Then
            InjiTop += 6
            '項目名の文字を描く
            W = "事務所登録"
            sizeF = g.MeasureString(W, fnt, 1000, sf)
            g.DrawString(W, fnt, System.Drawing.Brushes.Black, CSng(PLeft + 50), CSng(PTop + InjiTop))
            W = Komoku(6)
            sizeF = g.MeasureString(W, fnt, 1000, sf)
            g.DrawString(W, fnt, System.Drawing.Brushes.Black, CSng(PLeft + 75), CSng(PTop + InjiTop))
        End If

        '事務所名がある場合
        If Komoku(3) <> "" Then
            InjiTop += 6
            '項目名の文字を描く
            W = "事務所名"
            sizeF = g.MeasureString(W, fnt, 1000, sf)
            g.DrawString(W, fnt, System.Drawing.Brushes.Black, CSng(PLeft + 50), CSng(PTop + InjiTop))
            W = Komoku(3)
            sizeF = g.MeasureString(W, fnt, 1000, sf)
            g.DrawString(W, fnt, System.Drawing.Brushes.Black, CSng(PLeft + 75), CSng(PTop + InjiTop))

            If Komoku(11) <> "" Then
                InjiTop += 4
                W = Komoku(11)
                sizeF = g.MeasureString(W, fnt, 1000, sf)
                g.DrawString(W, fnt, System.Drawing.Brushes.Black, CSng(PLeft + 75), CSng(PTop + InjiTop))
            End If
        End If

        '資格がある場合
        If Komoku(7) <> "" Then
            InjiTop += 6
            '項目名の文字を描く
            W = "資　　格"
            sizeF = g.MeasureString(W, fnt, 1000, sf)
            g.DrawString(W, fnt, System.Drawing.Brushes.Black, CSng(PLeft + 50), CSng(PTop + InjiTop))
            W = Komoku(7)
            sizeF = g.MeasureString(W, fnt, 1000, sf)
            g.DrawString(W, fnt, System.Drawing.Brushes.Black, CSng(PLeft + 75), CSng(PTop + InjiTop))
        End If

        '氏名がある場合
        If Komoku(4) <> "" Then
            InjiTop += 6
            '項目名の文字を描く
            W = "氏　　名"
            sizeF = g.MeasureString(W, fnt, 1000, sf)
            g.DrawString(W, fnt, System.Drawing.Brushes.Black, CSng(PLeft + 50), CSng(PTop + InjiTop))
            W = Komoku(4)
            sizeF = g.MeasureString(W, fnt, 1000, sf)
            g.DrawString(W, fnt, System.Drawing.Brushes.Black, CSng(PLeft + 75), CSng(PTop + InjiTop))
        End If

        '電話番号がある場合
        If Komoku(5) <> "" Then
            InjiTop += 6
            '項目名の文字を描く
            W = "電話番号"
            sizeF = g.MeasureString(W, fnt, 1000, sf)
            g.DrawString(W, fnt, System.Drawing.Brushes.Black, CSng(PLeft + 50), CSng(PTop + InjiTop))
            W = Komoku(5)
            sizeF = g.MeasureString(W, fnt, 1000, sf)
            g.DrawString(W, fnt, System.Drawing.Brushes.Black, CSng(PLeft + 75), CSng(PTop + InjiTop))
        End If

        ' The font, pen and StringFormat created in this method are released here; the Graphics
        ' belongs to the caller.
        fnt.Dispose()
        pen.Dispose()
        sf.Dispose()

    End Sub

End Class
