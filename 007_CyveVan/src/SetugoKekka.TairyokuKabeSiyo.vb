' Draws the wall specification sheet into PictureBox1 as a bitmap. The sheet has a table of the
' distinct bearing-wall entries found among CadData lines whose column 0 is 4. When any such line
' points to a special wall symbol, a second table follows with the twenty KabeYoso rows, Ａ to Ｔ.
' The routine first gathers distinct triples of columns 9, 10 and 11 into KabeSiyoDB and records
' in KabeSiyoDBichi the floors each entry is used on and a circled label. It then draws the
' entries ordered by wall ratio, calling SujikaiSiyoHyoji for each and printing the KabeSiyoList
' values that follow, and skips entries whose printed text repeats an earlier row. The box height
' is trimmed to the drawn content at the end.
Partial Public Class SetugoKekka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads CadData, LineCount, KabeYoso and the three Tokusyu flags, and rebuilds KabeSiyoDB,
    ''' KabeSiyoDBichi and KabeSiyoCount. Entries are indexed from 1, and MMM is left at the index
    ''' of the last entry found by the ratio search.
    ''' </summary>
    Private Sub TairyokuKabeSiyo()

        Dim Bmp As System.Drawing.Bitmap
        Dim gra As System.Drawing.Graphics
        Dim myFont As Font = New Font("ＭＳ ゴシック", 9, FontStyle.Regular)
        Dim sf As New System.Drawing.StringFormat
        Dim i, i3, ii As Integer
        Dim MojiW As SizeF
        Dim StrPrint As String
        Dim YYLine As Single
        Dim TairyokuDanCount As Integer
        Dim YY, XX, YY1 As Single
        Dim l As Integer
        ' Ratio currently being searched for in the ordered drawing loop, stepped by 0.5.
        Dim KabeIchi As Object
        Dim MoJisizeDai As String
        Dim LineTateCount As Integer
        ' One row per drawn standard entry, rows 1 to 30. Column 0 is the ratio and columns 1 to 6
        ' are the six KabeSiyoList strings, kept so that a later entry with identical printed text
        ' is not drawn twice.
        Dim Q(30, 6) As String
        Dim TokuhenYosoPrintChk As Boolean
        ' One flag per floor, index 0 for 1F, for the special wall row being drawn; it is reset
        ' before each row is scanned.
        Dim TokuhenYosoPrintFloor(2)
#If DEBUG Then
#Else
        ' In release builds any runtime error moves on to the next statement, so a failure leaves
        ' a partly drawn sheet instead of an exception; debug builds let the exception surface.
        On Error Resume Next
#End If

        MoJisizeDai = ""

        ' Clears the floor flags, columns 0 to 2, and the circled label in column 3.
        For i = 0 To 50
            For l = 0 To 2
                KabeSiyoDBichi(i, l) = 0
            Next
            KabeSiyoDBichi(i, 3) = ""
        Next

        ' Entries are compared as whole triples, so two lines that differ only in column 11 give
        ' two separate entries.
        KabeSiyoCount = 0
        For i = 1 To LineCount
            If CadData(i, 0) = 4 Then
                If KabeSiyoCount > 0 Then
                    For l = 1 To KabeSiyoCount
                        If KabeSiyoDB(l, 0) = CadData(i, 9) And KabeSiyoDB(l, 1) = CadData(i, 10) And KabeSiyoDB(l, 2) = CadData(i, 11) Then
                            GoTo NextSen
                        End If
                    Next
                End If
                ' Lines with code 30 in column 10 and a positive column 15 refer to a special wall
                ' symbol: the special table below matches column 15 against its row index plus
                ' one, so 1 means Ａ. Those lines stay out of the standard list.
                MoJisizeDai = CadData(i, 10)
                If MoJisizeDai = "30" And Val(CadData(i, 15)) > 0 Then
                    GoTo NextSen
                End If
                KabeSiyoCount = KabeSiyoCount + 1
                ' The cap matches the 30 rows of Q. The 31st new triple ends the scan with the
                ' count held at 30, so lines after it are not examined for new entries either.
                If KabeSiyoCount > 30 Then
                    KabeSiyoCount = 30
                    Exit For
                End If
                KabeSiyoDB(KabeSiyoCount, 0) = CadData(i, 9)
                KabeSiyoDB(KabeSiyoCount, 1) = CadData(i, 10)
                KabeSiyoDB(KabeSiyoCount, 2) = CadData(i, 11)
NextSen:
            End If
        Next

        '該当耐力壁無しの場合
        If KabeSiyoCount = 0 Then
            GoTo SkipKaiFlag
        End If

        '階でのフラグ
        For i = 1 To LineCount
            If CadData(i, 0) = 4 Then
                For l = 1 To KabeSiyoCount
                    If KabeSiyoDB(l, 0) = CadData(i, 9) And KabeSiyoDB(l, 1) = CadData(i, 10) And KabeSiyoDB(l, 2) = CadData(i, 11) Then

                        '筋交い仕様入力情報から
                        If CadData(i, 8) = 1 Then
                            KabeSiyoDBichi(l, 0) = 1
                        ElseIf CadData(i, 8) = 2 Then
                            KabeSiyoDBichi(l, 1) = 1
                        ElseIf CadData(i, 8) = 3 Then
                            KabeSiyoDBichi(l, 2) = 1
                        End If

                        ' Labels are assigned only when this checkbox is unchecked, and the same
                        ' check at drawing time decides whether they are appended to the ratio.
                        If My.Forms.maincad.Check枠組壁工法.Checked = False Then      '軸組工法の時

                            ' The label depends on the ratio in column 9 and the code in column
                            ' 10. For example, ratio 2 with code 3 gives ②, and ratio 3.5 with
                            ' code 4 gives ⑧. A pair not listed leaves the label as the empty
                            ' string set at the start.
                            If Val(CadData(i, 9)) = 1 Then
                                If CadData(i, 10) = 1 Or CadData(i, 10) = 2 Then
                                    KabeSiyoDBichi(l, 3) = "①"
                                ElseIf CadData(i, 10) = 4 Then
                                    KabeSiyoDBichi(l, 3) = "②"
                                End If

                            ElseIf Val(CadData(i, 9)) = 1.5 Then
                                If CadData(i, 10) = 1 Or CadData(i, 10) = 2 Then
                                    KabeSiyoDBichi(l, 3) = "①"
                                ElseIf CadData(i, 10) = 4 Then
                                    KabeSiyoDBichi(l, 3) = "②"
                                ElseIf CadData(i, 10) = 5 Or CadData(i, 10) = 6 Then
                                    KabeSiyoDBichi(l, 3) = "③"
                                ElseIf CadData(i, 10) = 8 Then
                                    KabeSiyoDBichi(l, 3) = "④"
                                End If

                            ElseIf Val(CadData(i, 9)) = 2 Then
                                If CadData(i, 10) = 1 Or CadData(i, 10) = 2 Then
                                    KabeSiyoDBichi(l, 3) = "①"
                                ElseIf CadData(i, 10) = 3 Then
                                    KabeSiyoDBichi(l, 3) = "②"
                                ElseIf CadData(i, 10) = 4 Then
                                    KabeSiyoDBichi(l, 3) = "③"
                                ElseIf CadData(i, 10) = 5 Or CadData(i, 10) = 6 Then
                                    KabeSiyoDBichi(l, 3) = "④"
                                ElseIf CadData(i, 10) = 8 Then
                                    KabeSiyoDBichi(l, 3) = "⑤"
                                End If

                            ElseIf Val(CadData(i, 9)) = 2.5 Then
                                If CadData(i, 10) = 4 Then
                                    KabeSiyoDBichi(l, 3) = "①"
                                ElseIf CadData(i, 10) = 5 Or CadData(i, 10) = 6 Then
                                    KabeSiyoDBichi(l, 3) = "②"
                                ElseIf CadData(i, 10) = 7 Then
                                    KabeSiyoDBichi(l, 3) = "③"
                                ElseIf CadData(i, 10) = 8 Then
                                    KabeSiyoDBichi(l, 3) = "④"
                                ElseIf CadData(i, 10) = 9 Or CadData(i, 10) = 10 Then
                                    KabeSiyoDBichi(l, 3) = "⑤"
                                End If

                            ElseIf Val(CadData(i, 9)) = 3 Then
                                If CadData(i, 10) = 1 Or CadData(i, 10) = 2 Then
                                    KabeSiyoDBichi(l, 3) = "①"
                                ElseIf CadData(i, 10) = 3 Then
                                    KabeSiyoDBichi(l, 3) = "②"
                                ElseIf CadData(i, 10) = 4 Then
                                    KabeSiyoDBichi(l, 3) = "③"
                                ElseIf CadData(i, 10) = 8 Then
                                    KabeSiyoDBichi(l, 3) = "④"
                                ElseIf CadData(i, 10) = 9 Or CadData(i, 10) = 10 Then
                                    KabeSiyoDBichi(l, 3) = "⑤"
                                ElseIf CadData(i, 10) = 12 Or CadData(i, 10) = 13 Then
                                    KabeSiyoDBichi(l, 3) = "⑥"
                                ElseIf CadData(i, 10) = 14 Or CadData(i, 10) = 15 Then
                                    KabeSiyoDBichi(l, 3) = "⑦"
                                End If

                            ElseIf Val(CadData(i, 9)) = 3.5 Then
                                If CadData(i, 10) = 5 Or CadData(i, 10) = 6 Then
                                    KabeSiyoDBichi(l, 3) = "①"
                                ElseIf CadData(i, 10) = 7 Then
                                    KabeSiyoDBichi(l, 3) = "②"
                                ElseIf CadData(i, 10) = 8 Then
                                    KabeSiyoDBichi(l, 3) = "③"
                                ElseIf CadData(i, 10) = 9 Or CadData(i, 10) = 10 Then
                                    KabeSiyoDBichi(l, 3) = "④"
                                ElseIf CadData(i, 10) = 12 Or CadData(i, 10) = 13 Then
                                    KabeSiyoDBichi(l, 3) = "⑤"
                                ElseIf CadData(i, 10) = 14 Or CadData(i, 10) = 15 Then
                                    KabeSiyoDBichi(l, 3) = "⑥"
                                ElseIf CadData(i, 10) = 16 Or CadData(i, 10) = 17 Then
                                    KabeSiyoDBichi(l, 3) = "⑦"
                                ElseIf CadData(i, 10) = 4 Then
                                    KabeSiyoDBichi(l, 3) = "⑧"
                                End If

                            ElseIf Val(CadData(i, 9)) = 4 Then
                                If CadData(i, 10) = 3 Then
                                    KabeSiyoDBichi(l, 3) = "①"
                                ElseIf CadData(i, 10) = 4 Then
                                    KabeSiyoDBichi(l, 3) = "②"
                                ElseIf CadData(i, 10) = 8 Then
                                    KabeSiyoDBichi(l, 3) = "③"
                                ElseIf CadData(i, 10) = 9 Or CadData(i, 10) = 10 Then
                                    KabeSiyoDBichi(l, 3) = "④"
                                ElseIf CadData(i, 10) = 11 Then
                                    KabeSiyoDBichi(l, 3) = "⑤"
                                ElseIf CadData(i, 10) = 12 Or CadData(i, 10) = 13 Then
                                    KabeSiyoDBichi(l, 3) = "⑥"
                                ElseIf CadData(i, 10) = 14 Or CadData(i, 10) = 15 Then
                                    KabeSiyoDBichi(l, 3) = "⑦"
                                ElseIf CadData(i, 10) = 16 Or CadData(i, 10) = 17 Then
                                    KabeSiyoDBichi(l, 3) = "⑧"
                                End If

                            ElseIf Val(CadData(i, 9)) = 4.5 Then
                                If CadData(i, 10) = 7 Then
                                    KabeSiyoDBichi(l, 3) = "①"
                                ElseIf CadData(i, 10) = 8 Then
                                    KabeSiyoDBichi(l, 3) = "②"
                                ElseIf CadData(i, 10) = 9 Or CadData(i, 10) = 10 Then
                                    KabeSiyoDBichi(l, 3) = "③"
                                ElseIf CadData(i, 10) = 11 Then
                                    KabeSiyoDBichi(l, 3) = "④"
                                ElseIf CadData(i, 10) = 12 Or CadData(i, 10) = 13 Then
                                    KabeSiyoDBichi(l, 3) = "⑤"
                                End If

                            ElseIf Val(CadData(i, 9)) = 5 Then
                                If CadData(i, 10) = 3 Then
                                    KabeSiyoDBichi(l, 3) = "①"
                                ElseIf CadData(i, 10) = 4 Then
                                    KabeSiyoDBichi(l, 3) = "②"
                                ElseIf CadData(i, 10) = 8 Then
                                    KabeSiyoDBichi(l, 3) = "③"
                                ElseIf CadData(i, 10) = 9 Or CadData(i, 10) = 10 Then
                                    KabeSiyoDBichi(l, 3) = "④"
                                ElseIf CadData(i, 10) = 11 Then
                                    KabeSiyoDBichi(l, 3) = "⑤"
                                ElseIf CadData(i, 10) = 12 Or CadData(i, 10) = 13 Then
                                    KabeSiyoDBichi(l, 3) = "⑥"
                                ElseIf CadData(i, 10) = 14 Or CadData(i, 10) = 15 Then
                                    KabeSiyoDBichi(l, 3) = "⑦"
                                ElseIf CadData(i, 10) = 18 Then
                                    KabeSiyoDBichi(l, 3) = "⑧"
                                End If
                            End If

                        End If

                    End If
                Next
            End If
        Next
SkipKaiFlag:

        '特殊壁仕様かチェック
        TokuhenYosoPrintChk = False
        ' Checked in a separate pass because the first pass skipped these lines. One such line is
        ' enough to draw the special table.
        For i = 1 To LineCount
            MoJisizeDai = CadData(i, 10)
            If CadData(i, 0) = 4 And MoJisizeDai = "30" And Val(CadData(i, 15)) > 0 Then
                TokuhenYosoPrintChk = True
                Exit For
            End If
        Next

        ' The bitmap is 615 wide and tall enough for every type row (47 each), the headers and
        ' frames (80) and the special table (1020). The box height is reset at the end.
        PictureBox1.Width = 615
        PictureBox1.Height = 80 + 47 * KabeSiyoCount + 1020
        If PictureBox1.Width < 10 Then
            Exit Sub
        End If
        If PictureBox1.Height < 10 Then
            Exit Sub
        End If
        ' The new bitmap is assigned before the old image is disposed, so the box never holds a
        ' disposed image.
        Bmp = New System.Drawing.Bitmap(PictureBox1.Width, PictureBox1.Height)
        Dim OldImage As System.Drawing.Image = PictureBox1.Image
        PictureBox1.Image = Bmp
        If OldImage IsNot Nothing Then OldImage.Dispose()
        gra = System.Drawing.Graphics.FromImage(PictureBox1.Image)
        gra.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit

        YY = 20   ' 2行目のテキストの座標
        StrPrint = "耐 力 壁 仕 様 一 覧"
        myFont.Dispose()
        myFont = New Font("ＭＳ ゴシック", 12, FontStyle.Bold)
        MojiW = gra.MeasureString(StrPrint, myFont, 1000, sf)
        ' Centres the title on x = 305. A title measured 160 wide starts at 305 - 80 = 225, and
        ' YY1 likewise puts its vertical middle on YY.
        XX = 305 - Int((MojiW.Width) / 2)   ' 2行目のテキストの座標
        YY1 = YY - Int((MojiW.Height) / 2)
        gra.DrawString(StrPrint, myFont, Brushes.Blue, XX, YY1)

        YY = YY + 20    '次行

        ' Remembers the top rule so the vertical column lines can later be drawn down from it,
        ' once the table's bottom is known.
        YYLine = YY
        gra.DrawLine(Pens.Black, 10, YY, 610, YY)
        YY = YY + 10    '次行

        StrPrint = "壁倍率"
        myFont.Dispose()
        myFont = New Font("ＭＳ ゴシック", 9, FontStyle.Regular)
        MojiW = gra.MeasureString(StrPrint, myFont, 1000, sf)
        ' The header centres 60, 260, 460 and 560 are the midpoints of the column rules drawn
        ' later at 10, 110, 410, 510 and 610.
        XX = 60 - Int((MojiW.Width) / 2)   ' 2行目のテキストの座標
        YY1 = YY - Int((MojiW.Height) / 2)
        gra.DrawString(StrPrint, myFont, Brushes.Black, XX, YY1)

        StrPrint = "壁仕様"
        MojiW = gra.MeasureString(StrPrint, myFont, 1000, sf)
        XX = 260 - Int((MojiW.Width) / 2)   ' 2行目のテキストの座標
        YY1 = YY - Int((MojiW.Height) / 2)
        gra.DrawString(StrPrint, myFont, Brushes.Black, XX, YY1)

        StrPrint = "内　訳"
        MojiW = gra.MeasureString(StrPrint, myFont, 1000, sf)
        XX = 460 - Int((MojiW.Width) / 2)   ' 2行目のテキストの座標
        YY1 = YY - Int((MojiW.Height) / 2)
        gra.DrawString(StrPrint, myFont, Brushes.Black, XX, YY1)

        StrPrint = "使用階"
        MojiW = gra.MeasureString(StrPrint, myFont, 1000, sf)
        XX = 560 - Int((MojiW.Width) / 2)   ' 2行目のテキストの座標
        YY1 = YY - Int((MojiW.Height) / 2)
        gra.DrawString(StrPrint, myFont, Brushes.Black, XX, YY1)

        ' Together with TairyokuDanCount, the last index printed at the current ratio, this orders
        ' the output by ratio in 0.5 steps from 0.5 to 5.0. Within one ratio, entries appear in
        ' the order they were collected.
        KabeIchi = 0.5
        TairyokuDanCount = 0
        LineTateCount = 0

        '壁仕様リスト開始
        For i = 1 To KabeSiyoCount
SiyoSagasi:
            For l = (1 + TairyokuDanCount) To KabeSiyoCount
                If KabeSiyoDB(l, 0) = KabeIchi Then
                    TairyokuDanCount = l
                    MMM = l
                    GoTo SiyoHensyu
                End If
            Next
            ' A failed search moves on to the next ratio and restarts from entry 1. Once the ratio
            ' passes 5.0 the list ends, even if the outer loop still has passes left.
            KabeIchi = KabeIchi + 0.5
            TairyokuDanCount = 0
            If KabeIchi = 5.5 Then
                GoTo Neosu
            End If
            GoTo SiyoSagasi

SiyoHensyu:
            ' The KabeSiyoList values read after this call are the ones compared against Q and
            ' printed for entry MMM.
            SujikaiSiyoHyoji()
            ''''表中にデータの追加（ Q 表記 ****）
            If LineTateCount = 0 Then
                GoTo SkipQtext
            End If
            ' A row with the same ratio and the same six list strings as one already drawn is not
            ' drawn again, and 47, the height reserved for one row, is taken back from the box.
            For ii = 1 To LineTateCount
                If Q(ii, 0) = KabeSiyoDB(MMM, 0) And Q(ii, 1) = KabeSiyoList(0, 0) And Q(ii, 2) = KabeSiyoList(0, 1) And _
                Q(ii, 3) = KabeSiyoList(1, 0) And Q(ii, 4) = KabeSiyoList(1, 1) And _
                Q(ii, 5) = KabeSiyoList(2, 0) And Q(ii, 6) = KabeSiyoList(2, 1) Then
                    PictureBox1.Height = PictureBox1.Height - 47
                    GoTo SkipQZumiHyoji
                End If
            Next
SkipQtext:
            LineTateCount = LineTateCount + 1
            Q(LineTateCount, 0) = KabeSiyoDB(MMM, 0)        '壁倍率の記録
            Q(LineTateCount, 1) = KabeSiyoList(0, 0)        '1F取付筋交い
            Q(LineTateCount, 2) = KabeSiyoList(0, 1)        '1F取付筋交い
            Q(LineTateCount, 3) = KabeSiyoList(1, 0)        '2F取付筋交い
            Q(LineTateCount, 4) = KabeSiyoList(1, 1)        '2F取付筋交い
            Q(LineTateCount, 5) = KabeSiyoList(2, 0)        '3F取付筋交い
            Q(LineTateCount, 6) = KabeSiyoList(2, 1)        '3F取付筋交い

            ' Each drawn row advances YY by 10 here, 10 below and 27 at its end, 47 in all, which
            ' is the per-entry allowance used when the bitmap height was set.
            YY = YY + 10   ' 壁面毎前詰なし
            gra.DrawLine(Pens.Black, 10, YY, 610, YY)
            YY = YY + 10  'La 壁倍率などの書き込み座標

            ' l still holds the found index because the search loop was left by GoTo before its
            ' Next, and the duplicate check used ii.
            StrPrint = Format(KabeSiyoDB(l, 0), "0.00")

            If My.Forms.maincad.Check枠組壁工法.Checked = False Then      '軸組工法の時
                StrPrint = StrPrint & "  " & KabeSiyoDBichi(l, 3)
            End If

            ''''' 壁倍率表示
            MojiW = gra.MeasureString(StrPrint, myFont, 1000, sf)
            XX = 60 - Int((MojiW.Width) / 2)   ' 2行目のテキストの座標
            YY1 = YY - Int((MojiW.Height) / 2)
            gra.DrawString(StrPrint, myFont, Brushes.Black, XX, YY1)

            '使用階表示
            StrPrint = ""
            ' Floors are listed in 1F, 2F, 3F order, each followed by a space; an entry with no
            ' flags prints an empty string.
            If KabeSiyoDBichi(l, 0) = 1 Then
                StrPrint = "1F "
            End If
            If KabeSiyoDBichi(l, 1) = 1 Then
                StrPrint = StrPrint & "2F "
            End If
            If KabeSiyoDBichi(l, 2) = 1 Then
                StrPrint = StrPrint & "3F "
            End If
            MojiW = gra.MeasureString(StrPrint, myFont, 1000, sf)
            ' The floor text is left-aligned at 540, while its header is centred on 560.
            XX = 540                                        ' 2行目のテキストの座標
            YY1 = YY - Int((MojiW.Height) / 2)
            gra.DrawString(StrPrint, myFont, Brushes.Black, XX, YY1)

            If My.Forms.maincad.Check枠組壁工法.Checked = False Then      '軸組工法の時
                '''''' 壁き書き表示
                For i3 = 0 To 2
                    StrPrint = KabeSiyoList(i3, 0)
                    MojiW = gra.MeasureString(StrPrint, myFont, 1000, sf)
                    XX = 140
                    YY1 = YY + (14 * i3) - Int((MojiW.Height) / 2)
                    gra.DrawString(StrPrint, myFont, Brushes.Black, XX, YY1)

                    StrPrint = KabeSiyoList(i3, 1)
                    MojiW = gra.MeasureString(StrPrint, myFont, 1000, sf)
                    XX = 460 - Int((MojiW.Width) / 2)
                    YY1 = YY + (14 * i3) - Int((MojiW.Height) / 2)   ' 2行目のテキストの座標
                    gra.DrawString(StrPrint, myFont, Brushes.Black, XX, YY1)
                Next
            End If
            '壁仕様表示枠
            YY = YY + 27
SkipQZumiHyoji:
        Next
Neosu:

        ''''最後の壁仕様表の下枠（区切線）

        YY = YY + 10

        ' Closes the standard table; the vertical rules run from the top rule at YYLine down to
        ' this line.
        gra.DrawLine(Pens.Black, 10, YY, 610, YY)

        gra.DrawLine(Pens.Black, 10, YYLine, 10, YY)
        gra.DrawLine(Pens.Black, 110, YYLine, 110, YY)
        gra.DrawLine(Pens.Black, 410, YYLine, 410, YY)
        gra.DrawLine(Pens.Black, 510, YYLine, 510, YY)
        gra.DrawLine(Pens.Black, 610, YYLine, 610, YY)

        '更に仕様表があれば表示（Q 表記 ****）
        If TokuhenYosoPrintChk = False Then GoTo SkipIchiran '特殊な壁仕様がないとき一覧を省略
        YY = YY + 20
        StrPrint = "特 殊 壁 仕 様 一 覧"
        myFont.Dispose()
        myFont = New Font("ＭＳ ゴシック", 12, FontStyle.Bold)
        MojiW = gra.MeasureString(StrPrint, myFont, 1000, sf)
        XX = 305 - Int((MojiW.Width) / 2)   ' 2行目のテキストの座標
        YY1 = YY - Int((MojiW.Height) / 2)
        gra.DrawString(StrPrint, myFont, Brushes.Blue, XX, YY1)

        YY = YY + 20    '次行
        YYLine = YY
        gra.DrawLine(Pens.Black, 10, YY, 610, YY)
        YY = YY + 10    '次行壁倍率の見出し座標

        StrPrint = "名称"
        myFont.Dispose()
        myFont = New Font("ＭＳ ゴシック", 9, FontStyle.Regular)
        MojiW = gra.MeasureString(StrPrint, myFont, 1000, sf)
        ' These headers use unrounded half widths, so they may land on fractional positions. The
        ' centres 35, 110 and 285 are the midpoints of the rules at 10, 60, 160 and 410.
        XX = 35 - (MojiW.Width) / 2                             ' 2行目のテキストの座標
        YY1 = YY - ((MojiW.Height) / 2)
        gra.DrawString(StrPrint, myFont, Brushes.Black, XX, YY1)

        StrPrint = "壁倍率"
        MojiW = gra.MeasureString(StrPrint, myFont, 1000, sf)
        XX = 110 - (MojiW.Width) / 2                             ' 2行目のテキストの座標
        YY1 = YY - ((MojiW.Height) / 2)

        gra.DrawString(StrPrint, myFont, Brushes.Black, XX, YY1)

        StrPrint = "壁仕様"
        MojiW = gra.MeasureString(StrPrint, myFont, 1000, sf)
        XX = 285 - (MojiW.Width) / 2
        YY1 = YY - ((MojiW.Height) / 2)
        gra.DrawString(StrPrint, myFont, Brushes.Black, XX, YY1)

        StrPrint = "内　訳"
        MojiW = gra.MeasureString(StrPrint, myFont, 1000, sf)
        XX = 460 - (MojiW.Width) / 2
        YY1 = YY - ((MojiW.Height) / 2)
        gra.DrawString(StrPrint, myFont, Brushes.Black, XX, YY1)

        StrPrint = "使用階"
        MojiW = gra.MeasureString(StrPrint, myFont, 1000, sf)
        XX = 560 - Int((MojiW.Width) / 2)
        YY1 = YY - Int((MojiW.Height) / 2)
        gra.DrawString(StrPrint, myFont, Brushes.Black, XX, YY1)

        ' All 20 rows are drawn even when a symbol is unused. Each takes 10 + 10 + 14 + 14 = 48,
        ' so the rows need 960 of the 1020 reserved for this table.
        For i = 0 To 19
            YY = YY + 10   ' 壁面毎前詰なし
            gra.DrawLine(Pens.Black, 10, YY, 610, YY)
            YY = YY + 10  'La 壁倍率などの書き込み座標

            '壁記号の表示
            If i = 0 Then StrPrint = "Ａ"
            If i = 1 Then StrPrint = "Ｂ"
            If i = 2 Then StrPrint = "Ｃ"
            If i = 3 Then StrPrint = "Ｄ"
            If i = 4 Then StrPrint = "Ｅ"
            If i = 5 Then StrPrint = "Ｆ"
            If i = 6 Then StrPrint = "Ｇ"
            If i = 7 Then StrPrint = "Ｈ"
            If i = 8 Then StrPrint = "Ｉ"
            If i = 9 Then StrPrint = "Ｊ"
            If i = 10 Then StrPrint = "Ｋ"
            If i = 11 Then StrPrint = "Ｌ"
            If i = 12 Then StrPrint = "Ｍ"
            If i = 13 Then StrPrint = "Ｎ"
            If i = 14 Then StrPrint = "Ｏ"
            If i = 15 Then StrPrint = "Ｐ"
            If i = 16 Then StrPrint = "Ｑ"
            If i = 17 Then StrPrint = "Ｒ"
            If i = 18 Then StrPrint = "Ｓ"
            If i = 19 Then StrPrint = "Ｔ"

            MojiW = gra.MeasureString(StrPrint, myFont, 1000, sf)
            XX = 35 - Int((MojiW.Width) / 2)   ' 2行目のテキストの座標
            YY1 = YY - Int((MojiW.Height) / 2)
            gra.DrawString(StrPrint, myFont, Brushes.Black, XX, YY1)

            ''壁仕様を参照し，記号があればその箇所に（筋交いシンボルとともに）表示
            If KabeYoso(i, 6) > 0 And LineCount > 0 Then
                TokuhenYosoPrintFloor(0) = 0
                TokuhenYosoPrintFloor(1) = 0
                TokuhenYosoPrintFloor(2) = 0
                For l = 1 To LineCount
                    If CadData(l, 0) = 4 Then
                        If CadData(l, 10) = 30 And CadData(l, 15) = (i + 1) Then
                            If CadData(l, 8) = 1 Then '壁記号指定で筋交いの経年がある場合の階
                                TokuhenYosoPrintFloor(0) = 1
                            ElseIf CadData(l, 8) = 2 Then
                                TokuhenYosoPrintFloor(1) = 1
                            ElseIf CadData(l, 8) = 3 Then
                                TokuhenYosoPrintFloor(2) = 1
                            End If
                        End If
                    End If
                Next

                StrPrint = ""
                If TokuhenYosoPrintFloor(0) = 1 Then
                    StrPrint = "1F "
                End If
                If TokuhenYosoPrintFloor(1) = 1 Then
                    StrPrint = StrPrint & "2F "
                End If
                If TokuhenYosoPrintFloor(2) = 1 Then
                    StrPrint = StrPrint & "3F "
                End If
                MojiW = gra.MeasureString(StrPrint, myFont, 1000, sf)
                XX = 540                                        ' 2行目のテキストの座標
                YY1 = YY - Int((MojiW.Height) / 2)
                gra.DrawString(StrPrint, myFont, Brushes.Black, XX, YY1)

            End If

            '壁倍率の表示
            StrPrint = ""
            ' A zero or negative ratio prints as an empty string, so that cell stays blank.
            If KabeYoso(i, 6) > 0 Then      '壁仕様の壁倍率記載がある場合
                StrPrint = Format(KabeYoso(i, 6), "0.00")
            End If

            MojiW = gra.MeasureString(StrPrint, myFont, 1000, sf)
            XX = 110 - Int((MojiW.Width) / 2)
            YY1 = YY - Int((MojiW.Height) / 2)
            gra.DrawString(StrPrint, myFont, Brushes.Black, XX, YY1)

            '名称（軸組）内容枠）の表示
            StrPrint = KabeYoso(i, 0)
            MojiW = gra.MeasureString(StrPrint, myFont, 1000, sf)
            XX = 190                                        ' 2行目のテキストの座標
            YY1 = YY - Int((MojiW.Height) / 2)
            gra.DrawString(StrPrint, myFont, Brushes.Black, XX, YY1)

            '内訳の表示
            If KabeYoso(i, 3) > 0 Then
                StrPrint = Format(KabeYoso(i, 3), "0.00")
            Else
                StrPrint = ""
            End If

            MojiW = gra.MeasureString(StrPrint, myFont, 1000, sf)
            XX = 460 - Int((MojiW.Width) / 2)
            YY1 = YY - Int((MojiW.Height) / 2)
            gra.DrawString(StrPrint, myFont, Brushes.Black, XX, YY1)

            YY = YY + 14
            StrPrint = KabeYoso(i, 1)
            MojiW = gra.MeasureString(StrPrint, myFont, 1000, sf)
            XX = 190                                        ' 2行目のテキストの座標
            YY1 = YY - Int((MojiW.Height) / 2)
            gra.DrawString(StrPrint, myFont, Brushes.Black, XX, YY1)

            '内訳(値2）の表示
            If KabeYoso(i, 4) > 0 Then
                StrPrint = Format(KabeYoso(i, 4), "0.00")
            Else
                StrPrint = ""
            End If
            MojiW = gra.MeasureString(StrPrint, myFont, 1000, sf)
            XX = 460 - Int((MojiW.Width) / 2)
            YY1 = YY - Int((MojiW.Height) / 2)
            gra.DrawString(StrPrint, myFont, Brushes.Black, XX, YY1)

            YY = YY + 14

            '_____  Ｎ値・偏心、充足を表示
            If TokusyuKabeHkeisanChk And TokusyuKabeJkeisanChk And TokusyuKabeNkeisanChk And KabeYoso(i, 8) > 5 Then
                StrPrint = "Ｎ値・偏心・充足 " & Format(KabeYoso(i, 8), "0.00")
            ElseIf TokusyuKabeHkeisanChk And TokusyuKabeNkeisanChk And KabeYoso(i, 8) > 5 Then
                StrPrint = "Ｎ値・偏心計算 " & Format(KabeYoso(i, 8), "0.00")
            ElseIf TokusyuKabeJkeisanChk And TokusyuKabeNkeisanChk And KabeYoso(i, 8) > 5 Then
                StrPrint = "Ｎ値・充足計算 " & Format(KabeYoso(i, 8), "0.00")
            ElseIf TokusyuKabeNkeisanChk And KabeYoso(i, 8) > 5 Then
                StrPrint = "Ｎ値計算 " & Format(KabeYoso(i, 8), "0.00")
            Else
                GoTo SkipNhensyu
            End If
            MojiW = gra.MeasureString(StrPrint, myFont, 1000, sf)
            XX = 110 - Int((MojiW.Width) / 2)
            YY1 = YY - Int((MojiW.Height) / 2)
            gra.DrawString(StrPrint, myFont, Brushes.Black, XX, YY1)
SkipNhensyu:

            StrPrint = KabeYoso(i, 2)
            MojiW = gra.MeasureString(StrPrint, myFont, 1000, sf)
            XX = 190                                        ' 2行目のテキストの座標
            YY1 = YY - Int((MojiW.Height) / 2)
            gra.DrawString(StrPrint, myFont, Brushes.Black, XX, YY1)

            '内訳(値2）の表示
            If KabeYoso(i, 5) > 0 Then
                StrPrint = Format(KabeYoso(i, 5), "0.00")
            Else
                StrPrint = ""
            End If
            MojiW = gra.MeasureString(StrPrint, myFont, 1000, sf)
            XX = 460 - Int((MojiW.Width) / 2)
            YY1 = YY - Int((MojiW.Height) / 2)
            gra.DrawString(StrPrint, myFont, Brushes.Black, XX, YY1)
        Next

        YY = YY + 10

        gra.DrawLine(Pens.Black, 10, YY, 610, YY)

        gra.DrawLine(Pens.Black, 10, YYLine, 10, YY)
        gra.DrawLine(Pens.Black, 60, YYLine, 60, YY)
        gra.DrawLine(Pens.Black, 160, YYLine, 160, YY)
        gra.DrawLine(Pens.Black, 410, YYLine, 410, YY)
        gra.DrawLine(Pens.Black, 510, YYLine, 510, YY)
        gra.DrawLine(Pens.Black, 610, YYLine, 610, YY)

SkipIchiran:
        ' The box is cut to the drawn content plus 20, which replaces both the first estimate and
        ' any 47 subtractions; the bitmap keeps the size it was created with.
        PictureBox1.Height = YY + 20 '描画枠の下部に余裕
        ' The graphics, font and string format are released here, while the bitmap stays with
        ' PictureBox1 as its image.
        gra.Dispose()
        myFont.Dispose()
        sf.Dispose()

    End Sub

End Class
