' Draws two spec tables onto a page Graphics: a bearing-wall table built from CadData rows of type
' 4 and, when Check特殊壁仕様一覧 is ticked, a fixed ten-row table of special walls A to J read from
' KabeYoso. The bearing-wall part makes two passes over CadData. The first collects distinct
' (column 9, 10, 11) combinations into KabeSiyoDB; the second sets per-floor flags for them in
' KabeSiyoDBichi. It then prints the entries in ascending ratio order, calling SujikaiSiyoHyoji
' for each one's text lines in KabeSiyoList and skipping rows whose printed text repeats. Vertical
' position lives in the shared InjiTop cursor, which moves down as rows are drawn, while InjiWW1
' keeps each table's top so the column rules can be drawn last, from there to the cursor. Any
' runtime error jumps to a handler that stamps "Print Error" on the page over whatever was already
' drawn.
Partial Public Class insatu
    Inherits Form

    ''' <summary>
    ''' Both tables are 180 units wide starting at PLeft, and every body row is 11 units high from
    ''' rule to rule: 3 down to the first text line, 3 to the second, 3 to the third, then 2 to the
    ''' next rule.
    ''' </summary>
    Private Sub 一般特殊壁仕様一覧(ByVal g As Graphics)


        ' The pen is set to width 0.1 before any rule is drawn, so every table line is a hairline.
        Dim dpn As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim SolidBrush2 As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim InjiFontSize As Single = 9.0!
        ' fnt1 is disposed and recreated each time the size changes, so exactly one live font is
        ' held at a time; the last one is released at done_ or err_.
        Dim fnt1 As New Font(InsatuFont, InjiFontSize, FontStyle.Regular)

        ' This default StringFormat is passed to every MeasureString call.
        Dim strFormat As New StringFormat
        Dim size1 As SizeF
        Dim aX As Single
        Dim aY As Single
        Dim MsgBoz As String = ""
        Dim k As Integer = 0
        Dim i As Integer
        Dim j As Integer = 0
        Dim n As Integer = 0
        Dim gyo As Integer = 0

        ' KV keeps one row per printed bearing-wall entry, holding the ratio plus the six
        ' KabeSiyoList texts, so identical rows are printed once. Only indexes 1 to j are used.
        Dim KV(50, 6) As String
        Dim kaisu As Object
        Dim kai1 As Integer
        Dim sjyoken As Object

        ' TS1 holds the floor flags for one special wall, with indexes 0, 1 and 2 standing for
        ' floors 1, 2 and 3.
        Dim TS1(2) As Object

        '------耐力壁仕様一覧------------
        On Error GoTo err_

        ' Clears KV so the duplicate check below starts from empty strings on every call.
        For i = 0 To 50
            For n = 0 To 6
                KV(i, n) = ""
            Next n
        Next i
        ' sjyoken is always 0 here, so the initialisation block further down always runs.
        sjyoken = 0
        KabeSiyoCount = 0
        kaisu = 0

        ' Clears the floor flags for rows 0 to 50, which covers the at most 30 entries kept below.
        For i = 0 To 50 Step 1
            For n = 0 To 2
                KabeSiyoDBichi(i, n) = 0
            Next n
        Next i

        ' First pass: each CAD row of type 4 adds its (column 9, 10, 11) combination once, in the
        ' order the rows first appear.
        For i = 1 To LineCount
            If CadData(i, 0) = 4 Then

                If KabeSiyoCount > 0 Then
                    For kai1 = 1 To KabeSiyoCount
                        ' Column 9 becomes KabeSiyoDB column 0, which is printed as the ratio and
                        ' drives the print order. A combination already stored skips to the next
                        ' row.
                        If KabeSiyoDB(kai1, 0) = CadData(i, 9) And KabeSiyoDB(kai1, 1) = CadData(i, 10) And KabeSiyoDB(kai1, 2) = CadData(i, 11) Then
                            GoTo next_i
                        End If
                    Next kai1
                End If
                W = CadData(i, 10)
                ' Rows with column 10 equal to "30" and a positive column 15 stay out of this
                ' list. The special-wall table below finds wall j by exactly column 10 = 30 and
                ' column 15 = j + 1.
                If W = "30" And Val(CadData(i, 15)) > 0 Then GoTo next_i
                KabeSiyoCount = KabeSiyoCount + 1
                ' The list is capped at 30. For example, the 31st distinct combination raises the
                ' count to 31, which is set back to 30, and the scan stops there, so that row and
                ' all later ones are not listed.
                If KabeSiyoCount > 30 Then
                    KabeSiyoCount = 30
                    Exit For
                Else
                    KabeSiyoDB(KabeSiyoCount, 0) = CadData(i, 9)
                    KabeSiyoDB(KabeSiyoCount, 1) = CadData(i, 10)
                    KabeSiyoDB(KabeSiyoCount, 2) = CadData(i, 11)
                End If
' Duplicates and excluded rows jump here to continue with the next CAD row.
next_i:
            End If
        Next i

        If KabeSiyoCount = 0 Then
        Else

            ' Second pass: every type-4 row whose key matches an entry flags the floor given in
            ' column 8, where 1, 2 and 3 set columns 0, 1 and 2. Other values set nothing, and one
            ' entry can be flagged on several floors.
            For i = 1 To LineCount
                If CadData(i, 0) = 4 Then
                    For kai1 = 1 To KabeSiyoCount
                        If KabeSiyoDB(kai1, 0) = CadData(i, 9) And KabeSiyoDB(kai1, 1) = CadData(i, 10) And KabeSiyoDB(kai1, 2) = CadData(i, 11) Then
                            If CadData(i, 8) = 1 Then
                                KabeSiyoDBichi(kai1, 0) = 1
                            ElseIf CadData(i, 8) = 2 Then
                                KabeSiyoDBichi(kai1, 1) = 1
                            ElseIf CadData(i, 8) = 3 Then
                                KabeSiyoDBichi(kai1, 2) = 1
                            End If
                        End If
                    Next
                End If

            Next i
        End If

        '標題
        InjiFontSize = 12.0#

        fnt1.Dispose()
        fnt1 = New Font(InsatuFont, InjiFontSize, FontStyle.Regular)
        '(測定する文字列,フォント,幅,書式)
        W = "耐 力 壁 仕 様 一 覧"
        ' The 3000 layout width keeps the title on one line while it is measured. The title is
        ' centred over the 180-wide table; for example, a title 60 wide starts at PLeft + 60.
        size1 = g.MeasureString(W, fnt1, 3000, strFormat)
        'TartX = （タテ線から表題までの距離）＋（150 - 表題の幅）/ 2
        '(描く文字列,フォント,描く部分のブラシ,描く四角形RectangleF)
        aX = PLeft + (180 - size1.Width) / 2
        aY = PTop + 2
        g.DrawString(W, fnt1, Brushes.Black, aX, aY)

        InjiFontSize = 8.0#

        fnt1.Dispose()
        fnt1 = New Font(InsatuFont, InjiFontSize, FontStyle.Regular)
        ' Every line drawn in both tables uses this hairline width.
        dpn.Width = 0.1

        ' The header band starts 10 below PTop. InjiWW1 keeps this top edge for the vertical
        ' rules, which are drawn only after the body height is known.
        InjiTop = PTop + 10
        InjiWW1 = InjiTop
        '横１
        g.DrawLine(dpn, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' InjiTop now sits on the text centre line, and each label uses aY = InjiTop - height / 2
        ' to centre vertically on it.
        InjiTop = InjiTop + 3

        W = "壁倍率"
        'TartX = （縦線からタテ線文の中心までの距離）-（タテ線文字の幅／２）
        size1 = g.MeasureString(W, fnt1, 5000, strFormat)
        ' Header x positions are column midpoints: 17.5 for 0–35, 72.5 for 35–110, 127.5 for
        ' 110–145 and 162.5 for 145–180, matching the rules drawn at the end.
        aX = PLeft + 35 / 2 - size1.Width / 2
        aY = InjiTop - size1.Height / 2
        g.DrawString(W, fnt1, Brushes.Black, aX, aY)

        W = "壁仕様"
        'TartX = （縦線からタテ線文の中心までの距離）-（タテ線文字の幅／２）
        size1 = g.MeasureString(W, fnt1, 5000, strFormat)
        aX = PLeft + 145 / 2 - size1.Width / 2
        aY = InjiTop - size1.Height / 2
        g.DrawString(W, fnt1, Brushes.Black, aX, aY)

        W = "内　訳"
        'TartX = （縦線からタテ線文の中心までの距離）-（タテ線文字の幅／２）
        size1 = g.MeasureString(W, fnt1, 5000, strFormat)
        aX = PLeft + 255 / 2 - size1.Width / 2
        aY = InjiTop - size1.Height / 2
        g.DrawString(W, fnt1, Brushes.Black, aX, aY)

        W = "使用階"
        'TartX = （縦線からタテ線文の中心までの距離）-（タテ線文字の幅／２）
        size1 = g.MeasureString(W, fnt1, 5000, strFormat)
        aX = PLeft + 325 / 2 - size1.Width / 2
        aY = InjiTop - size1.Height / 2
        g.DrawString(W, fnt1, Brushes.Black, aX, aY)

        Dim Kumi As Integer
        Dim Kumichi As Single
        Dim km1 As Integer

        ' gyo counts printed body rows, at most 10.
        gyo = 0
        If sjyoken = 0 Then
            ' Kumichi is the ratio currently searched for, stepped 0.5 at a time from 0.5 to 5.0.
            ' km1 is the last matched index, so the next search for the same ratio resumes after
            ' it.
            Kumichi = 0.5
            km1 = 0
            k = 0
            j = 0
            n = 1
        End If

        ' Each pass of kai1 selects the next entry in ratio order. For example, entries with
        ' ratios 2.0, 1.0 and 2.0 are taken as index 2, then 1, then 3.
        For kai1 = 1 To KabeSiyoCount

k1:
            ' An entry whose ratio is not one of 0.5, 1.0 … 5.0 never equals Kumichi and is not
            ' printed. After a failed search the loop leaves through end1 once Kumichi reaches
            ' 5.5, even if kai1 still has passes left.
            For Kumi = km1 + 1 To KabeSiyoCount
                If KabeSiyoDB(Kumi, 0) = Kumichi Then
                    km1 = Kumi
                    MMM = Kumi
                    GoTo j1
                End If
            Next Kumi
            Kumichi = Kumichi + 0.5
            km1 = 0
            ' Adding 0.5 is exact in Single, so Kumichi does reach exactly 5.5 and this test ends
            ' the search.
            If Kumichi = 5.5 Then GoTo end1 Else GoTo k1

j1:

            ' MMM was set to the chosen index just before this call, and the three text lines
            ' printed below are read from KabeSiyoList after it returns.
            SujikaiSiyoHyoji()

            '副所にヒットする組み立て順から表示
            If j <> 0 Then

                ' An entry whose ratio and six list texts equal an earlier printed row is skipped
                ' without using up a row; k counts these skips.
                For i = 1 To j

                    If KV(i, 0) = KabeSiyoDB(Kumi, 0) And KV(i, 1) = KabeSiyoList(0, 0) _
                                And KV(i, 2) = KabeSiyoList(0, 1) _
                                And KV(i, 3) = KabeSiyoList(1, 0) _
                                And KV(i, 4) = KabeSiyoList(1, 1) _
                                And KV(i, 5) = KabeSiyoList(2, 0) _
                                And KV(i, 6) = KabeSiyoList(2, 1) Then
                        k = k + 1
                        GoTo i1
                    End If
                Next i
            End If

            ' A new distinct row is recorded in KV. j can never exceed KabeSiyoCount, which is at
            ' most 30, so it fits within KV.
            j = j + 1
            KV(j, 0) = KabeSiyoDB(Kumi, 0)
            KV(j, 1) = KabeSiyoList(0, 0)
            KV(j, 2) = KabeSiyoList(0, 1)
            KV(j, 3) = KabeSiyoList(1, 0)
            KV(j, 4) = KabeSiyoList(1, 1)
            KV(j, 5) = KabeSiyoList(2, 0)
            KV(j, 6) = KabeSiyoList(2, 1)
            ' The row rule sits 2 below the previous text line, and the first text line sits 3
            ' below the rule.
            InjiTop = InjiTop + 2
            g.DrawLine(dpn, PLeft, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 3

            InjiFontSize = 8.0#

            fnt1.Dispose()
            fnt1 = New Font(InsatuFont, InjiFontSize, FontStyle.Regular)

            '壁倍率
            W = Format(KabeSiyoDB(Kumi, 0), "0.00")
            size1 = g.MeasureString(W, fnt1, 5000, strFormat)
            'TartX = （縦線からタテ線文の中心までの距離）-（タテ線文字の幅／２）
            aX = PLeft + 35 / 2 - size1.Width / 2
            aY = InjiTop - size1.Height / 2
            g.DrawString(W, fnt1, Brushes.Black, aX, aY)

            '使用階  
            W = ""
            ' The floor text is built from the entry's flags; for example, flags 1, 0, 1 give "1F
            ' 3F ".
            If KabeSiyoDBichi(Kumi, 0) = 1 Then W = "1F "
            If KabeSiyoDBichi(Kumi, 1) = 1 Then W = W & "2F "
            If KabeSiyoDBichi(Kumi, 2) = 1 Then W = W & "3F "
            size1 = g.MeasureString(W, fnt1, 5000, strFormat)
            ' The floor text is left-aligned at 158, inside the 145–180 column.
            aX = PLeft + 158
            aY = InjiTop - size1.Height / 2
            g.DrawString(W, fnt1, Brushes.Black, aX, aY)

            ' When Check枠組壁工法 is ticked, only the ratio and floors are printed and the spec and
            ' detail columns stay blank.
            If maincad.Check枠組壁工法.Checked = False Then
                '壁仕様
                W = KabeSiyoList(0, 0)
                If W <> "" Then
                    size1 = g.MeasureString(W, fnt1, 5000, strFormat)
                    aX = PLeft + 45
                    aY = InjiTop - size1.Height / 2
                    g.DrawString(W, fnt1, Brushes.Black, aX, aY)
                End If

                '内訳欄に面材変更がある場合
                If KabeSiyoList(0, 1) = "" And KabeSiyoList(1, 1) = "" And KabeSiyoList(2, 1) = "" Then
                    W = Format(KabeSiyoDB(Kumi, 0), "0.00")
                Else : W = KabeSiyoList(0, 1)
                End If

                If W <> "" Then
                    size1 = g.MeasureString(W, fnt1, 5000, strFormat)
                    'TartX = （縦線からタテ線文の中心までの距離）-（タテ線文字の幅／２）
                    aX = PLeft + 255 / 2 - size1.Width / 2
                    aY = InjiTop - size1.Height / 2
                    g.DrawString(W, fnt1, Brushes.Black, aX, aY)
                End If

                ' The second and third text lines each sit 3 below the line before.
                InjiTop = InjiTop + 3
                W = KabeSiyoList(1, 0)
                If W <> "" Then
                    size1 = g.MeasureString(W, fnt1, 5000, strFormat)
                    aX = PLeft + 45
                    aY = InjiTop - size1.Height / 2
                    g.DrawString(W, fnt1, Brushes.Black, aX, aY)
                End If

                W = KabeSiyoList(1, 1)
                If W <> "" Then
                    size1 = g.MeasureString(W, fnt1, 5000, strFormat)
                    'TartX = （縦線からタテ線文の中心までの距離）-（タテ線文字の幅／２）
                    aX = PLeft + 255 / 2 - size1.Width / 2
                    aY = InjiTop - size1.Height / 2
                    g.DrawString(W, fnt1, Brushes.Black, aX, aY)
                End If

                InjiTop = InjiTop + 3
                W = KabeSiyoList(2, 0)
                If W <> "" Then
                    size1 = g.MeasureString(W, fnt1, 5000, strFormat)
                    aX = PLeft + 45
                    aY = InjiTop - size1.Height / 2
                    g.DrawString(W, fnt1, Brushes.Black, aX, aY)
                End If

                W = KabeSiyoList(2, 1)
                If W <> "" Then
                    size1 = g.MeasureString(W, fnt1, 5000, strFormat)
                    'TartX = （縦線からタテ線文の中心までの距離）-（タテ線文字の幅／２）
                    aX = PLeft + 255 / 2 - size1.Width / 2
                    aY = InjiTop - size1.Height / 2
                    g.DrawString(W, fnt1, Brushes.Black, aX, aY)
                End If

            Else
                ' Advancing 6 matches the two 3-unit steps of the other branch, so every row stays
                ' 11 high.
                InjiTop = InjiTop + 6
            End If
            gyo = gyo + 1
            ' After 10 printed rows, the remaining entries are dropped.
            If gyo = 10 Then GoTo end1
' Skipped duplicates land here without advancing InjiTop or gyo.
i1:
        Next kai1

end1:
        ' Closes the last printed row with its bottom rule.
        InjiTop = InjiTop + 2
        g.DrawLine(dpn, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' Pads the table to 10 body rows; for example, with gyo = 4 it draws 6 more rules 11
        ' apart, so the table height does not depend on the number of entries.
        If gyo < 10 Then
            For i = 1 To 10 - gyo
                InjiTop = InjiTop + 11
                g.DrawLine(dpn, PLeft, InjiTop, PLeft + 180, InjiTop)
            Next i
        End If

        '縦線
        g.DrawLine(dpn, PLeft, InjiWW1, PLeft, InjiTop)
        ' The inner column rules at 35, 110 and 145 run from the header top saved in InjiWW1 down
        ' to the final rule.
        g.DrawLine(dpn, PLeft + 35, InjiWW1, PLeft + 35, InjiTop)
        g.DrawLine(dpn, PLeft + 110, InjiWW1, PLeft + 110, InjiTop)
        g.DrawLine(dpn, PLeft + 145, InjiWW1, PLeft + 145, InjiTop)       '20180817
        g.DrawLine(dpn, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        ' Without the special table, control goes straight to the cleanup at done_.
        If Check特殊壁仕様一覧.Checked = False Then GoTo done_

        '標題
        InjiFontSize = 12.0#

        fnt1.Dispose()
        fnt1 = New Font(InsatuFont, InjiFontSize, FontStyle.Regular)
        W = "特 殊 壁 仕 様 一 覧"
        size1 = g.MeasureString(W, fnt1, 3000, strFormat)
        aX = PLeft + (180 - size1.Width) / 2
        ' The special title starts 9 below the bearing table's last rule, and its header rule
        ' starts 17 below that rule.
        aY = InjiTop + 9
        g.DrawString(W, fnt1, Brushes.Black, aX, aY)

        InjiFontSize = 8.0#

        fnt1.Dispose()
        fnt1 = New Font(InsatuFont, InjiFontSize, FontStyle.Regular)
        dpn.Width = 0.1

        InjiTop = InjiTop + 17
        InjiWW1 = InjiTop
        '横１
        g.DrawLine(dpn, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3

        W = "名　称"
        'TartX = （縦線からタテ線文の中心までの距離）-（タテ線文字の幅／２）
        size1 = g.MeasureString(W, fnt1, 5000, strFormat)
        ' Header x positions are midpoints again: 7.5 for 0–15, 27.5 for 15–40, 90 for 40–140, 150
        ' for 140–160 and 170 for 160–180.
        aX = PLeft + 15 / 2 - size1.Width / 2
        aY = InjiTop - size1.Height / 2
        g.DrawString(W, fnt1, Brushes.Black, aX, aY)

        W = "壁倍率"
        'TartX = （縦線からタテ線文の中心までの距離）-（タテ線文字の幅／２）
        size1 = g.MeasureString(W, fnt1, 5000, strFormat)
        aX = PLeft + 55 / 2 - size1.Width / 2
        aY = InjiTop - size1.Height / 2
        g.DrawString(W, fnt1, Brushes.Black, aX, aY)

        W = "壁仕様"
        'TartX = （縦線からタテ線文の中心までの距離）-（タテ線文字の幅／２）
        size1 = g.MeasureString(W, fnt1, 5000, strFormat)
        aX = PLeft + 180 / 2 - size1.Width / 2
        aY = InjiTop - size1.Height / 2
        g.DrawString(W, fnt1, Brushes.Black, aX, aY)

        W = "内　訳"
        'TartX = （縦線からタテ線文の中心までの距離）-（タテ線文字の幅／２）
        size1 = g.MeasureString(W, fnt1, 5000, strFormat)
        aX = PLeft + 300 / 2 - size1.Width / 2
        aY = InjiTop - size1.Height / 2
        g.DrawString(W, fnt1, Brushes.Black, aX, aY)

        W = "使用階"
        'TartX = （縦線からタテ線文の中心までの距離）-（タテ線文字の幅／２）
        size1 = g.MeasureString(W, fnt1, 5000, strFormat)
        aX = PLeft + 340 / 2 - size1.Width / 2
        aY = InjiTop - size1.Height / 2
        g.DrawString(W, fnt1, Brushes.Black, aX, aY)

        ' Rows A to J are always drawn for KabeYoso rows 0 to 9, even when a row holds no data.
        For j = 0 To 9 Step 1

            InjiTop = InjiTop + 2
            g.DrawLine(dpn, PLeft, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 3

            If j = 0 Then W = "Ａ"
            If j = 1 Then W = "Ｂ"
            If j = 2 Then W = "Ｃ"
            If j = 3 Then W = "Ｄ"
            If j = 4 Then W = "Ｅ"
            If j = 5 Then W = "Ｆ"
            If j = 6 Then W = "Ｇ"
            If j = 7 Then W = "Ｈ"
            If j = 8 Then W = "Ｉ"
            If j = 9 Then W = "Ｊ"

            '種類
            size1 = g.MeasureString(W, fnt1, 5000, strFormat)
            'TartX = （縦線からタテ線文の中心までの距離）-（タテ線文字の幅／２）
            aX = PLeft + 15 / 2 - size1.Width / 2
            aY = InjiTop - size1.Height / 2
            g.DrawString(W, fnt1, Brushes.Black, aX, aY)

            '使用階
            If KabeYoso(j, 6) > 0 And LineCount > 0 Then
                ' The flags are cleared for each wall, so floors from the previous letter do not
                ' carry over.
                TS1(0) = 0
                TS1(1) = 0
                TS1(2) = 0
                For i = 1 To LineCount
                    If CadData(i, 0) = 4 Then
                        If CadData(i, 10) = 30 And CadData(i, 15) = j + 1 Then
                            If CadData(i, 8) = 1 Then
                                TS1(0) = 1
                            ElseIf CadData(i, 8) = 2 Then
                                TS1(1) = 1
                            ElseIf CadData(i, 8) = 3 Then
                                TS1(2) = 1
                            End If
                        End If
                    End If
                Next

                W = ""
                If TS1(0) = 1 Then W = "1F "
                If TS1(1) = 1 Then W = W & "2F "
                If TS1(2) = 1 Then W = W & "3F "
                size1 = g.MeasureString(W, fnt1, 5000, strFormat)
                ' The floor text is left-aligned at 165.5, inside the 160–180 column.
                aX = PLeft + 165.5
                aY = InjiTop - size1.Height / 2
                g.DrawString(W, fnt1, Brushes.Black, aX, aY)

            End If

            ' The ratio column has three layouts; a row with no positive ratio leaves the column
            ' blank.
            If Val(KabeYoso(j, 6)) > 0 Then

                If TokusyuKabeNkeisanChk = True And Val(KabeYoso(j, 8)) > 5 And Nchi50upChk = True And Val(KabeYoso(j, 9)) = 0 Then

                    '倍率
                    W = Format(Val(KabeYoso(j, 6)), "0.00")
                    'TartX = （縦線からタテ線文の中心までの距離）-（タテ線文字の幅／２）
                    size1 = g.MeasureString(W, fnt1, 5000, strFormat)
                    aX = PLeft + 55 / 2 - size1.Width / 2
                    aY = InjiTop - size1.Height / 2
                    g.DrawString(W, fnt1, Brushes.Black, aX, aY)
                    ' The label is drawn smaller because it has to fit the 25-wide column between
                    ' 15 and 40.
                    InjiFontSize = 6.0#
                    fnt1.Dispose()
                    fnt1 = New Font(InsatuFont, InjiFontSize, FontStyle.Regular)
                    ' The longest label needs both calculation flags, both check boxes, and at
                    ' least one true floor flag in each of Bairitu50upChk and Jusoku50upChk.
                    ' Failing that, the eccentricity-only label is tried, then the
                    ' sufficiency-only label, and otherwise the plain label.
                    If TokusyuKabeHkeisanChk = True And TokusyuKabeJkeisanChk = True And Check偏心率.Checked = True And Check壁率比.Checked = True And (Bairitu50upChk(0) = True Or Bairitu50upChk(1) = True Or Bairitu50upChk(2) = True) And (Jusoku50upChk(0) = True Or Jusoku50upChk(1) = True Or Jusoku50upChk(2) = True) Then
                        W = "N値・偏心・充足用 "
                        size1 = g.MeasureString(W, fnt1, 5000, strFormat)
                        aX = PLeft + 55 / 2 - size1.Width / 2
                        aY = InjiTop + 3 - size1.Height / 2
                        g.DrawString(W, fnt1, Brushes.Black, aX, aY)
                    ElseIf TokusyuKabeHkeisanChk = True And Check偏心率.Checked = True And (Bairitu50upChk(0) = True Or Bairitu50upChk(1) = True Or Bairitu50upChk(2) = True) Then
                        W = "N値・偏心計算用 "
                        size1 = g.MeasureString(W, fnt1, 5000, strFormat)
                        aX = PLeft + 55 / 2 - size1.Width / 2
                        aY = InjiTop + 3 - size1.Height / 2
                        g.DrawString(W, fnt1, Brushes.Black, aX, aY)
                    ElseIf TokusyuKabeJkeisanChk = True And Check壁率比.Checked = True And (Jusoku50upChk(0) = True Or Jusoku50upChk(1) = True Or Jusoku50upChk(2) = True) Then
                        W = "N値・充足計算用 "
                        size1 = g.MeasureString(W, fnt1, 5000, strFormat)
                        aX = PLeft + 55 / 2 - size1.Width / 2
                        aY = InjiTop + 3 - size1.Height / 2
                        g.DrawString(W, fnt1, Brushes.Black, aX, aY)
                    Else
                        W = "N値計算用 "
                        size1 = g.MeasureString(W, fnt1, 5000, strFormat)
                        aX = PLeft + 55 / 2 - size1.Width / 2
                        aY = InjiTop + 3 - size1.Height / 2
                        g.DrawString(W, fnt1, Brushes.Black, aX, aY)
                    End If

                    ' Restoring 8 pt here matters because the spec and detail texts later in the
                    ' row reuse fnt1.
                    InjiFontSize = 8.0#
                    fnt1.Dispose()
                    fnt1 = New Font(InsatuFont, InjiFontSize, FontStyle.Regular)
                    W = Format(Val(KabeYoso(j, 8)), "0.00")
                    'TartX = （縦線からタテ線文の中心までの距離）-（タテ線文字の幅／２）
                    size1 = g.MeasureString(W, fnt1, 5000, strFormat)
                    aX = PLeft + 55 / 2 - size1.Width / 2
                    aY = InjiTop + 6 - size1.Height / 2
                    g.DrawString(W, fnt1, Brushes.Black, aX, aY)

                ElseIf Val(KabeYoso(j, 9)) = 1 And Val(KabeYoso(j, 6)) < Val(KabeYoso(j, 13)) And Nchi50upChk = True Then


                    '倍率
                    W = Format(KabeYoso(j, 6), "0.00")
                    'TartX = （縦線からタテ線文の中心までの距離）-（タテ線文字の幅／２）
                    size1 = g.MeasureString(W, fnt1, 5000, strFormat)
                    aX = PLeft + 55 / 2 - size1.Width / 2
                    aY = InjiTop - size1.Height / 2
                    g.DrawString(W, fnt1, Brushes.Black, aX, aY)
                    InjiFontSize = 6.0#
                    fnt1.Dispose()
                    fnt1 = New Font(InsatuFont, InjiFontSize, FontStyle.Regular)
                    If TokusyuKabeHkeisanChk = True And TokusyuKabeJkeisanChk = True And Check偏心率.Checked = True And Check壁率比.Checked = True And (Bairitu50upChk(0) = True Or Bairitu50upChk(1) = True Or Bairitu50upChk(2) = True) And (Jusoku50upChk(0) = True Or Jusoku50upChk(1) = True Or Jusoku50upChk(2) = True) Then
                        W = "N値・偏心・充足用 "
                        size1 = g.MeasureString(W, fnt1, 5000, strFormat)
                        aX = PLeft + 55 / 2 - size1.Width / 2
                        aY = InjiTop + 3 - size1.Height / 2
                        g.DrawString(W, fnt1, Brushes.Black, aX, aY)
                    ElseIf TokusyuKabeHkeisanChk = True And Check偏心率.Checked = True And (Bairitu50upChk(0) = True Or Bairitu50upChk(1) = True Or Bairitu50upChk(2) = True) Then
                        W = "N値・偏心計算用 "
                        size1 = g.MeasureString(W, fnt1, 5000, strFormat)
                        aX = PLeft + 55 / 2 - size1.Width / 2
                        aY = InjiTop + 3 - size1.Height / 2
                        g.DrawString(W, fnt1, Brushes.Black, aX, aY)
                    ElseIf TokusyuKabeJkeisanChk = True And Check壁率比.Checked = True And (Jusoku50upChk(0) = True Or Jusoku50upChk(1) = True Or Jusoku50upChk(2) = True) Then
                        W = "N値・充足計算用 "
                        size1 = g.MeasureString(W, fnt1, 5000, strFormat)
                        aX = PLeft + 55 / 2 - size1.Width / 2
                        aY = InjiTop + 3 - size1.Height / 2
                        g.DrawString(W, fnt1, Brushes.Black, aX, aY)
                    Else
                        W = "N値計算用 "
                        size1 = g.MeasureString(W, fnt1, 5000, strFormat)
                        aX = PLeft + 55 / 2 - size1.Width / 2
                        aY = InjiTop + 3 - size1.Height / 2
                        g.DrawString(W, fnt1, Brushes.Black, aX, aY)
                    End If
                    ' Restores 8 pt before the third line and the rest of the row.
                    InjiFontSize = 8.0#
                    fnt1.Dispose()
                    fnt1 = New Font(InsatuFont, InjiFontSize, FontStyle.Regular)
                    W = Format(Val(KabeYoso(j, 13)), "0.00")
                    'TartX = （縦線からタテ線文の中心までの距離）-（タテ線文字の幅／２）
                    size1 = g.MeasureString(W, fnt1, 5000, strFormat)
                    aX = PLeft + 55 / 2 - size1.Width / 2
                    aY = InjiTop + 6 - size1.Height / 2
                    g.DrawString(W, fnt1, Brushes.Black, aX, aY)

                Else

                    '倍率
                    W = Format(Val(KabeYoso(j, 6)), "0.00")
                    'TartX = （縦線からタテ線文の中心までの距離）-（タテ線文字の幅／２）
                    size1 = g.MeasureString(W, fnt1, 5000, strFormat)
                    ' In every other case only column 6 is printed, on the first line.
                    aX = PLeft + 55 / 2 - size1.Width / 2
                    aY = InjiTop - size1.Height / 2
                    g.DrawString(W, fnt1, Brushes.Black, aX, aY)

                End If
            Else : W = ""
            End If

            ' Spec names come from columns 0, 1 and 2 on the three lines, at x 45, whatever the
            ' ratio column shows.
            W = KabeYoso(j, 0)
            If W <> "" Then
                size1 = g.MeasureString(W, fnt1, 5000, strFormat)
                aX = PLeft + 45
                aY = InjiTop - size1.Height / 2
                g.DrawString(W, fnt1, Brushes.Black, aX, aY)
            End If

            ' Details come from columns 3, 4 and 5 and are shown only when positive. When column 9
            ' is 1, the matching value from column 10, 11 or 12 is added in brackets if positive;
            ' for example, 2.5 and 3 give "2.50 (3.00)".
            If Val(KabeYoso(j, 3)) > 0 Then
                W = Format(Val(KabeYoso(j, 3)), "0.00")
                If Val(KabeYoso(j, 9)) = 1 And Val(KabeYoso(j, 10)) > 0 Then
                    W = W & " (" & Format(Val(KabeYoso(j, 10)), "0.00") & ")"
                End If
                size1 = g.MeasureString(W, fnt1, 5000, strFormat)
                'TartX = （縦線からタテ線文の中心までの距離）-（タテ線文字の幅／２）
                aX = PLeft + 300 / 2 - size1.Width / 2
                aY = InjiTop - size1.Height / 2
                g.DrawString(W, fnt1, Brushes.Black, aX, aY)
            End If

            ' Moves down to the second text line of the row.
            InjiTop = InjiTop + 3


            W = KabeYoso(j, 1)
            If W <> "" Then
                size1 = g.MeasureString(W, fnt1, 5000, strFormat)
                aX = PLeft + 45
                aY = InjiTop - size1.Height / 2
                g.DrawString(W, fnt1, Brushes.Black, aX, aY)
            End If

            If Val(KabeYoso(j, 4)) > 0 Then
                W = Format(Val(KabeYoso(j, 4)), "0.00")
                If Val(KabeYoso(j, 9)) = 1 And Val(KabeYoso(j, 11)) > 0 Then
                    W = W & " (" & Format(Val(KabeYoso(j, 11)), "0.00") & ")"
                End If
                size1 = g.MeasureString(W, fnt1, 5000, strFormat)
                'TartX = （縦線からタテ線文の中心までの距離）-（タテ線文字の幅／２）
                aX = PLeft + 300 / 2 - size1.Width / 2
                aY = InjiTop - size1.Height / 2
                g.DrawString(W, fnt1, Brushes.Black, aX, aY)
            End If

            InjiTop = InjiTop + 3

            W = KabeYoso(j, 2)
            If W <> "" Then
                size1 = g.MeasureString(W, fnt1, 5000, strFormat)
                aX = PLeft + 45
                aY = InjiTop - size1.Height / 2
                g.DrawString(W, fnt1, Brushes.Black, aX, aY)
            End If

            If Val(KabeYoso(j, 5)) > 0 Then
                W = Format((KabeYoso(j, 5)), "0.00")
                If Val(KabeYoso(j, 9)) = 1 And Val(KabeYoso(j, 12)) > 0 Then
                    W = W & " (" & Format(Val(KabeYoso(j, 12)), "0.00") & ")"
                End If
                size1 = g.MeasureString(W, fnt1, 5000, strFormat)
                'TartX = （縦線からタテ線文の中心までの距離）-（タテ線文字の幅／２）
                aX = PLeft + 300 / 2 - size1.Width / 2
                aY = InjiTop - size1.Height / 2
                g.DrawString(W, fnt1, Brushes.Black, aX, aY)
            End If

        Next j


        ' Closes row J, so the special table always has exactly ten body rows.
        InjiTop = InjiTop + 2
        g.DrawLine(dpn, PLeft, InjiTop, PLeft + 180, InjiTop)


        '縦線
        g.DrawLine(dpn, PLeft, InjiWW1, PLeft, InjiTop)
        ' The inner rules at 15, 40, 140 and 160 separate the five special-table columns.
        g.DrawLine(dpn, PLeft + 15, InjiWW1, PLeft + 15, InjiTop)
        g.DrawLine(dpn, PLeft + 40, InjiWW1, PLeft + 40, InjiTop)
        g.DrawLine(dpn, PLeft + 140, InjiWW1, PLeft + 140, InjiTop)
        g.DrawLine(dpn, PLeft + 160, InjiWW1, PLeft + 160, InjiTop)
        g.DrawLine(dpn, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        ' MMkai selects the floor 1 to 3 whose Bairitu50upChk flag (index MMkai - 1) controls the
        ' footnote.
        If (MMkai = 1 And TokusyuKabeHkeisanChk = True And Bairitu50upChk(0) = True) _
            OrElse (MMkai = 2 And TokusyuKabeHkeisanChk = True And Bairitu50upChk(1) = True) _
            OrElse (MMkai = 3 And TokusyuKabeHkeisanChk = True And Bairitu50upChk(2) = True) Then

            ' The footnote sits 3 below the table and is right-aligned to the table edge, because
            ' aX = PLeft + 180 - width.
            InjiTop = InjiTop + 3

            W = "内訳欄()内数値は、Ｎ値用壁倍率を表示する"
            size1 = g.MeasureString(W, fnt1, 3000, strFormat)
            aX = PLeft + 180 - size1.Width
            aY = InjiTop - size1.Height / 2
            g.DrawString(W, fnt1, Brushes.Black, aX, aY)

        End If

done_:
        ' On the normal path the pen, brush and last font are disposed here, and Exit Sub keeps
        ' execution out of the error handler.
        fnt1.Dispose()
        dpn.Dispose()
        SolidBrush2.Dispose()
        Exit Sub
' Reached through On Error from any failing statement, so the tables may be left half drawn
' underneath the stamp.
err_:
        '"Print Error"を表示
        InjiFontSize = 72.0#
        fnt1.Dispose()
        ' The stamp uses a fixed font name at 72-pt bold rather than InsatuFont.
        fnt1 = New Font("ＭＳ ゴシック", InjiFontSize, FontStyle.Bold)

        W = "Print Error"
        size1 = g.MeasureString(W, fnt1, 5000, strFormat)
        ' The stamp is centred on x = 105 without PLeft, and vertically on PTop + 140.
        aX = (210 / 2) - (size1.Width / 2)
        aY = PTop + 140 - size1.Height / 2
        g.DrawString(W, fnt1, Brushes.Silver, aX, aY)
        ' The handler releases the same three objects as the normal exit.
        fnt1.Dispose()
        dpn.Dispose()
        SolidBrush2.Dispose()

    End Sub
End Class
