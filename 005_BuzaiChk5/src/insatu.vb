' Runs the print-setup form where the user picks a printer, paper tray, typeface and date stamp,
' and draws the cover page of the printout. On load it fills the printer combo from the installed
' printers and restores the saved choices. Changing the printer rebuilds the tray list from that
' printer's paper sources, and picking a tray selects the matching PaperSource in a parallel list.
' On closing it writes the choices back into KankyoSettei and Pinsatu, re-enables the main form's
' tab control and tool strip, and clears InsatuFormChk. 表紙作成 lays out the cover in millimetres
' from margins derived from the offset fields, using InjiTop as a running vertical position.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Math

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Friend WithEvents Combo給紙 As System.Windows.Forms.ComboBox
    Friend WithEvents Comboプリンター As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Holds the current printer's PaperSource objects in the same order as the names shown in
    ''' Combo給紙, so a combo index maps straight to a tray.
    ''' </summary>
    Friend WithEvents 給紙SUBList As System.Windows.Forms.ListBox
    ''' <summary>
    ''' Scratch buffer used only during load: installed printer names pass through it into
    ''' Comboプリンター, and it is then cleared.
    ''' </summary>
    Friend WithEvents プリンター列挙List As System.Windows.Forms.ListBox
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents Check部材表 As System.Windows.Forms.CheckBox
    Friend WithEvents Check設計概要 As System.Windows.Forms.CheckBox
    Friend WithEvents Check表紙 As System.Windows.Forms.CheckBox
    Friend WithEvents Group日付印刷 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio日付 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio日時 As System.Windows.Forms.RadioButton
    Friend WithEvents Check日付印刷 As System.Windows.Forms.CheckBox
    Friend WithEvents Radio明朝 As System.Windows.Forms.RadioButton
    Friend WithEvents Radioゴシック As System.Windows.Forms.RadioButton

    '余白用
    Dim PLeft, PTop As Object
    ''' <summary>
    ''' Offsets read by 表紙作成: a value of 5 or less is subtracted from the default margin, and a
    ''' larger one switches to a fixed smaller margin.
    ''' </summary>
    Dim PrOffsetX As Integer    '余白オフセット値
    Dim PrOffsetY As Integer
    ''' <summary>
    ''' Text that 表紙作成 prints in small type above the top margin of the cover.
    ''' </summary>
    Dim DATEprint As Object     '日付印刷用

    ''' <summary>
    ''' Running vertical print position in millimetres, advanced after each cover line so that later
    ''' items stack below it.
    ''' </summary>
    Dim InjiTop As Single

    '----------ロード-----------
    Private Sub insatu_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Places the form at a fixed offset from the main window.
        Me.Left = BuzaiMain.Left + 110
        Me.Top = BuzaiMain.Top + 75

        ' Flag raised while this form is open; FormClosing lowers it again.
        InsatuFormChk = True

        PrintPreviewDialog1.Icon = Me.Icon

        Dim カウント As Integer
        Dim 一時保存 As Object
        Dim NAME As String = ""

        プリンター列挙List.Items.Clear() '削除
        For Each NAME In PrinterSettings.InstalledPrinters()  '列挙
            プリンター列挙List.Items.Add(NAME)
        Next

        'ComboPRINTERにリスト追加
        For カウント = 0 To プリンター列挙List.Items.Count - 1
            一時保存 = プリンター列挙List.Items(カウント).ToString
            Comboプリンター.Items.Add(一時保存)
        Next

        プリンター列挙List.Items.Clear()  '削除

        ' Setting the printer text fires プリンター選択_TextChanged, which rebuilds and blanks the tray
        ' combo, so the saved tray name has to be restored after this line, not before.
        Comboプリンター.Text = Pinsatu
        Combo給紙.Text = KankyoSettei(24)

        ' Only this exact font name selects the Gothic button; any other value, including an empty
        ' one, falls back to Mincho.
        If InsatuFont = "ＭＳ ゴシック" Then
            Radioゴシック.Checked = True
        Else
            Radio明朝.Checked = True
        End If

        '日付印刷選択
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
        ' All three sections start ticked on every open; their state is not restored from the
        ' settings.
        Check表紙.Checked = True
        Check設計概要.Checked = True
        Check部材表.Checked = True

        ' The form still opens without a saved printer; the message only warns that previewing
        ' needs one too.
        If Pinsatu = "" Then
            Dim MSG As String
            MSG = "プリンターが設定されていません。" & vbCr & vbCr & _
                  "プレビューする場合でも、プリンターの設定が必要です。"
            MessageBox.Show(MSG, _
                            "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

    End Sub

    '-------------フォームクローズ------------
    Private Sub insatu_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Settings slots: 20 printer name, 21 date-on flag, 22 date mode, 24 tray name, 25 font
        ' name. Pinsatu is kept equal to slot 20.
        KankyoSettei(20) = Comboプリンター.Text
        Pinsatu = KankyoSettei(20)
        KankyoSettei(21) = DATEinsatuCHK '日付印刷
        KankyoSettei(22) = DATEinsatu
        KankyoSettei(24) = Combo給紙.Text   '給紙
        KankyoSettei(25) = InsatuFont       'モジ

        ' Hands control back to the main form by enabling its tab control and tool strip.
        BuzaiMain.TabControl1.Enabled = True
        BuzaiMain.ToolStrip1.Enabled = True
        InsatuFormChk = False
    End Sub

    '------------印刷機選択-------------
    Private Sub プリンター選択_TextChanged(sender As Object, e As System.EventArgs) Handles Comboプリンター.TextChanged, Comboプリンター.SelectedIndexChanged

        ' Handles both typing and list selection; pointing PrintDocument1 at the named printer
        ' makes PaperSources below return that printer's trays.
        PrintDocument1.PrinterSettings.PrinterName = Comboプリンター.Text

        Dim 給紙 As PaperSource
        Dim 給紙名 As String
        Dim カウント As Integer

        ' ComboBox に用紙リストをセット
        給紙SUBList.Items.Clear() '削除
        Combo給紙.Items.Clear()
        Combo給紙.Text = ""

        For Each 給紙 In PrintDocument1.PrinterSettings.PaperSources   ' 取得
            給紙SUBList.Items.Add(給紙)
        Next

        ' The tray name is cut out of PaperSource.ToString, e.g. "[PaperSource Tray 1
        ' Kind=Upper]": text after the first space is "Tray 1 Kind=Upper]", the part before
        ' "Kind=" is "Tray 1 ", and Trim leaves "Tray 1".
        For カウント = 0 To 給紙SUBList.Items.Count - 1
            給紙名 = 給紙SUBList.Items(カウント).ToString
            給紙名 = Mid(給紙名, InStr(給紙名, " ") + 1) '前
            給紙名 = Strings.Left(給紙名, InStr(給紙名, "Kind=") - 1) '後
            給紙名 = Trim(給紙名) '空白
            Combo給紙.Items.Add((給紙名))
        Next

    End Sub

    '--------------給紙選択------------
    Private Sub 給紙選択_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles Combo給紙.SelectedIndexChanged

        Dim カウント As Integer

        ' With nothing selected, SelectedIndex is -1, no index matches, and the list selection is
        ' left unchanged.
        For カウント = 0 To 給紙SUBList.Items.Count - 1
            ' Combo給紙 lists the names in the same order as 給紙SUBList, so the entry at the
            ' combo's index is the chosen tray.
            If カウント = Combo給紙.SelectedIndex Then
                給紙SUBList.SelectedIndex = カウント
                Exit For
            End If
        Next

    End Sub

    '----------表紙作成------------
    Private Sub 表紙作成(ByVal g As Graphics)
        Dim Pen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim FontSize As Single = 20
        Dim FONT = New Font(InsatuFont, FontSize, FontStyle.Regular)
        Dim Rectan As Rectangle
        Dim X, Y As Single
        Dim sf As New StringFormat
        Dim H(4) As Single

        ' From here on, all coordinates, sizes and pen widths are in millimetres.
        g.PageUnit = GraphicsUnit.Millimeter

        '左余白
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        '上余白
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If

        W = DATEprint '日付
        FontSize = 8
        FONT.Dispose()
        FONT = New Font(InsatuFont, FontSize, FontStyle.Regular)
        X = PLeft
        ' The date sits 10 mm above the top margin.
        Y = PTop - 10
        '描画
        g.DrawString(W, FONT, Brushes.Black, X, Y)

        '黒枠表示
        Rectan.X = PLeft + 31
        Rectan.Y = PTop + 31
        Rectan.Width = 119
        Rectan.Height = 29
        '描画
        g.FillRectangle(Brushes.Black, Rectan)

        '白背景
        Rectan.X = PLeft + 30
        Rectan.Y = PTop + 30
        Rectan.Width = 119
        Rectan.Height = 29
        g.FillRectangle(Brushes.White, Rectan)

        Pen.Width = 0.3
        '描画
        g.DrawRectangle(Pen, Rectan)

        '白塗り後　線０.１（黒）Rectan
        '黒枠表示
        Rectan.X = PLeft + 31
        Rectan.Y = PTop + 31
        Rectan.Width = 117
        Rectan.Height = 27
        '描画
        Pen.Width = 0.1
        g.DrawRectangle(Pen, Rectan)

        FontSize = 20
        FONT.Dispose()
        FONT = New Font(InsatuFont, FontSize, FontStyle.Regular)
        W = "横架材及び基礎のスパン表"
        ' The 5000 mm layout width keeps the string on one line, so sz is its single-line width.
        Dim sz As SizeF = g.MeasureString(W, FONT, 5000, sf)
        ' Centres within a 180 mm text width: a 120 mm wide string gives X = PLeft + 30, and
        ' subtracting half the height centres the line vertically on PTop + 40.
        X = PLeft + ((180 - sz.Width) / 2)
        Y = PTop + 40 - (sz.Height / 2)

        '描画
        g.DrawString(W, FONT, Brushes.Black, X, Y)

        FontSize = 10.5
        FONT.Dispose()
        FONT = New Font(InsatuFont, FontSize, FontStyle.Regular)
        W = "部材Ｃｈｅｃｋ５　ver" & VERSION
        sz = g.MeasureString(W, FONT, 5000, sf)
        X = PLeft + ((180 - sz.Width) / 2)
        Y = PTop + 50 - (sz.Height / 2)

        '描画
        g.DrawString(W, FONT, Brushes.Black, X, Y)

        'タイトル
        FontSize = 15
        FONT.Dispose()
        FONT = New Font(InsatuFont, FontSize, FontStyle.Regular)
        W = Komoku(0)
        sz = g.MeasureString(W, FONT, 5000, sf)
        X = PLeft + ((180 - sz.Width) / 2)
        Y = PTop + 90
        '描画
        g.DrawString(W, FONT, Brushes.Black, X, Y)

        '線
        If (sz.Width + 10) < 100 Then
            Rectan.X = PLeft + 40
            Rectan.Y = PTop + 98
            Rectan.Width = 100
            Rectan.Height = 1
            '描画
            g.FillRectangle(Brushes.Black, Rectan)
            Pen.Width = 0.1
            H(1) = PLeft + 40               '点X
            H(2) = PTop + 100                  '点Y
            H(3) = PLeft + 140
            H(4) = PTop + 100
            '描画
            g.DrawLine(Pen, H(1), H(2), H(3), H(4))
        Else
            ' Rectangle fields are Integer, so the bar's position and width are rounded to whole
            ' millimetres, while the thin line keeps exact Single values.
            Rectan.X = PLeft + ((180 - (sz.Width + 10)) / 2)
            Rectan.Y = PTop + 98
            Rectan.Width = sz.Width + 10
            Rectan.Height = 1
            '描画
            g.FillRectangle(Brushes.Black, Rectan)
            Pen.Width = 0.1
            H(1) = PLeft + ((180 - (sz.Width + 10)) / 2)               '点X
            H(2) = PTop + 100                  '点Y
            H(3) = PLeft + ((180 + (sz.Width + 10)) / 2)
            H(4) = PTop + 100
            '描画
            g.DrawLine(Pen, H(1), H(2), H(3), H(4))
        End If
        ' Text below the title starts 20 mm below the title's top.
        InjiTop = PTop + 90
        InjiTop = InjiTop + 20

        FontSize = 10.5
        FONT.Dispose()
        FONT = New Font(InsatuFont, FontSize, FontStyle.Regular)

        'タイトル2
        If Komoku(9) <> "" Then
            W = Komoku(9)
            sz = g.MeasureString(W, FONT, 5000, sf)
            X = PLeft + ((180 - sz.Width) / 2)
            Y = InjiTop
            '描画
            g.DrawString(W, FONT, Brushes.Black, X, Y)
            InjiTop = InjiTop + 5

            Rectan.X = PLeft + ((180 - (sz.Width + 10)) / 2)
            Rectan.Y = InjiTop
            Rectan.Width = sz.Width + 10
            Rectan.Height = 1
            '描画
            g.FillRectangle(Brushes.Black, Rectan)

            InjiTop = InjiTop + 10
        End If

        ' InjiTop is not advanced after this item because the block below starts from a fixed
        ' position.
        If Komoku(8) <> "" Then
            W = "工事場所：　" & Komoku(8)
            sz = g.MeasureString(W, FONT, 5000, sf)
            X = PLeft + ((180 - sz.Width) / 2)
            Y = InjiTop

            '描画
            g.DrawString(W, FONT, Brushes.Black, X, Y)
            InjiTop = InjiTop + 5
            Rectan.X = PLeft + ((180 - (sz.Width + 10)) / 2)
            Rectan.Y = InjiTop
            Rectan.Width = sz.Width + 10
            Rectan.Height = 1
            '描画
            g.FillRectangle(Brushes.Black, Rectan)

        End If

        '住所
        InjiTop = 194
        If Komoku(1) <> "" Then
            InjiTop = InjiTop + 6
            W = "郵便番号"
            sz = g.MeasureString(W, FONT, 1000, sf)
            ' Labels are drawn at PLeft+50 and their values at PLeft+75 on the same row.
            X = PLeft + 50
            Y = PTop + InjiTop
            '描画
            g.DrawString(W, FONT, Brushes.Black, X, Y)

            W = Komoku(1)
            sz = g.MeasureString(W, FONT, 1000, sf)
            X = PLeft + 75
            Y = PTop + InjiTop
            '描画
            g.DrawString(W, FONT, Brushes.Black, X, Y)
        End If

        If Komoku(2) <> "" Then
            InjiTop = InjiTop + 6
            W = "住　　所"
            sz = g.MeasureString(W, FONT, 1000, sf)
            X = PLeft + 50
            Y = PTop + InjiTop
            '描画
            g.DrawString(W, FONT, Brushes.Black, X, Y)

            W = Komoku(2)
            sz = g.MeasureString(W, FONT, 1000, sf)
            X = PLeft + 75
            Y = PTop + InjiTop
            '描画
            g.DrawString(W, FONT, Brushes.Black, X, Y)

            ' The second address line is printed only when the first one is present, and only 4 mm
            ' below it.
            If Komoku(10) <> "" Then
                InjiTop = InjiTop + 4
                W = Komoku(10)
                sz = g.MeasureString(W, FONT, 1000, sf)
                X = PLeft + 75
                Y = PTop + InjiTop
                '描画
                g.DrawString(W, FONT, Brushes.Black, X, Y)
            End If

        End If

        If Komoku(6) <> "" Then
            InjiTop = InjiTop + 6
            W = "事務所登録"
            sz = g.MeasureString(W, FONT, 1000, sf)
            X = PLeft + 50
            Y = PTop + InjiTop
            '描画
            g.DrawString(W, FONT, Brushes.Black, X, Y)

            W = Komoku(6)
            sz = g.MeasureString(W, FONT, 1000, sf)
            X = PLeft + 75
            Y = PTop + InjiTop
            '描画
            g.DrawString(W, FONT, Brushes.Black, X, Y)
        End If

        If Komoku(3) <> "" Then
            InjiTop = InjiTop + 6
            W = "事務所名"
            sz = g.MeasureString(W, FONT, 1000, sf)
            X = PLeft + 50
            Y = PTop + InjiTop
            '描画
            g.DrawString(W, FONT, Brushes.Black, X, Y)

            W = Komoku(3)
            sz = g.MeasureString(W, FONT, 1000, sf)
            X = PLeft + 75
            Y = PTop + InjiTop
            '描画
            g.DrawString(W, FONT, Brushes.Black, X, Y)
            ' The office-name continuation line likewise appears only under a present office name,
            ' 4 mm below it.
            If Komoku(11) <> "" Then
                InjiTop = InjiTop + 4
                W = Komoku(11)
                sz = g.MeasureString(W, FONT, 1000, sf)
                X = PLeft + 75
                Y = PTop + InjiTop
                '描画
                g.DrawString(W, FONT, Brushes.Black, X, Y)
            End If

        End If

        If Komoku(7) <> "" Then
            InjiTop = InjiTop + 6
            W = "資　　格"
            sz = g.MeasureString(W, FONT, 1000, sf)
            X = PLeft + 50
            Y = PTop + InjiTop
            '描画
            g.DrawString(W, FONT, Brushes.Black, X, Y)

            W = Komoku(7)
            sz = g.MeasureString(W, FONT, 1000, sf)
            X = PLeft + 75
            Y = PTop + InjiTop
            '描画
            g.DrawString(W, FONT, Brushes.Black, X, Y)

        End If

        If Komoku(4) <> "" Then
            InjiTop = InjiTop + 6
            W = "氏　　名"
            sz = g.MeasureString(W, FONT, 1000, sf)
            X = PLeft + 50
            Y = PTop + InjiTop
            '描画
            g.DrawString(W, FONT, Brushes.Black, X, Y)

            W = Komoku(4)
            sz = g.MeasureString(W, FONT, 1000, sf)
            X = PLeft + 75
            Y = PTop + InjiTop
            '描画
            g.DrawString(W, FONT, Brushes.Black, X, Y)
        End If

        If Komoku(5) <> "" Then
            InjiTop = InjiTop + 6
            W = "電話番号"
            sz = g.MeasureString(W, FONT, 1000, sf)
            X = PLeft + 50
            Y = PTop + InjiTop
            '描画
            g.DrawString(W, FONT, Brushes.Black, X, Y)

            W = Komoku(5)
            sz = g.MeasureString(W, FONT, 1000, sf)
            X = PLeft + 75
            Y = PTop + InjiTop
            '描画
            g.DrawString(W, FONT, Brushes.Black, X, Y)
        End If
        ' Each earlier font was disposed before being replaced; the last font, the pen and the
        ' format are released here.
        FONT.Dispose()
        Pen.Dispose()
        sf.Dispose()
    End Sub


End Class
