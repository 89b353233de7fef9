' Computes, for each floor and each axis direction, how much wall stands on each grid line, then
' decides which lines qualify as bearing wall lines and records the spacing between them. A single
' procedure runs the same sequence in a fixed order. First it extracts grid lines from SinData
' into the TairyokuKabeSen1X, 1Y, 2X and 2Y tables. It then sums matching CadData segments into
' each row, and merges neighbour totals into the target lines named in SinData columns 5 and 6.
' Finally it classifies every row and writes flags back into SinData. Positions pass between
' stages through maincad.ListBox2, encoded as position×10+500000, so the contents and order of
' that list at each stage shape the result. WidthSantei, RenkabeChk and RenkabeChk2 exchange data
' with it only through shared module fields such as YTori, XTori, XWidth1, RenkabeDATAChk and
' Renkabe.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Module Module1
	
    ''' <summary>
    ''' Takes no arguments and returns nothing. Input comes from SinData and SinCount (grid line
    ''' rows), CadData and LineCount (drawn segments), SakuzuGosa (position tolerance), and the
    ''' flags Miman900Chk and DFRenkabe. Output goes to the four TairyokuKabeSen tables, the four
    ''' KabeSenCount counters and SinData columns 5, 6, 10 and 11. Along the way it can show up to
    ''' eight information boxes, and on return ListBox2 holds the floor-2 vertical positions.
    ''' </summary>
    Sub TairyokukabeSantei()
        ' In VB.NET a and b are both declared as Object. With Option Strict Off they hold the
        ' upper and lower ends of the current wall's span during the summing passes, and are
        ' compared late-bound against CadData values.
        Dim a, b As Object
        Dim c, d, f, g As Integer
        ' Renkabehyoji and Naganzyo are raised to 1 during a merge pass when a merge is refused.
        ' The first means the neighbour's total is not smaller; the second means the two lines are
        ' more than 1000 apart. Each pass resets both flags and shows one message for each flag
        ' that was raised.
        Dim Renkabehyoji As Integer
        Dim Naganzyo As Integer
        ' Tyusyutu(f) marks SinData row f as already taken within one extraction pass. ReDim
        ' clears it to False before each pass. This matters because a row with column 8 = 5 must
        ' be taken by both the floor-1 and floor-2 passes.
        Dim Tyusyutu() As Boolean

        Renkabehyoji = 0
        Naganzyo = 0

        'リセット
        For c = 0 To 50
            ' Clears rows 0 to 50, columns 0 to 11, of all four tables, so the running sums in
            ' columns 2, 3 and 8 start at zero. A zero in column 8 is later read as "no merge
            ' recorded yet", and a zero in column 10 as "no spacing found".
            For d = 0 To 11
                TairyokuKabeSen1X(c, d) = 0
                TairyokuKabeSen1Y(c, d) = 0
                TairyokuKabeSen2X(c, d) = 0
                TairyokuKabeSen2Y(c, d) = 0
            Next
        Next

        'X軸実存壁線
        maincad.ListBox2.Refresh()
        ' ListBox2 serves as a work list of positions encoded as value×10+500000 and decoded later
        ' with (Val(text)−500000)/10. For example, 3640 is stored as 536400 and −910 as 490900,
        ' and both decode back unchanged. The offset keeps the stored numbers positive for any
        ' position above −50000.
        maincad.ListBox2.Items.Clear()

        For f = 1 To SinCount
            ' Only rows with column 0 = 2 are listed here; these rows keep their position in
            ' column 2. Two rows at the same position give two identical entries, and Tyusyutu
            ' below stops the second entry from picking the same rows again.
            If SinData(f, 0) = 2 Then
                maincad.ListBox2.Items.Add(SinData(f, 2) * 10 + 500000)
            End If
        Next

        '存在壁線リストボックスが空白でない場合処理する
        If maincad.ListBox2.Items.Count <> 0 Then
            ' JikuHyoji = 1 stays set for every WidthSantei call in the two passes that follow.
            ' The vertical passes further down set it to 2 instead.
            JikuHyoji = 1
            ReDim Tyusyutu(SinCount)
            '壁線抽出
            c = 0

            ' Rows are produced in list order, and within one entry in SinData order. A row whose
            ' position lies within SakuzuGosa of several entries is filed under the first of them.
            ' If SakuzuGosa were 5, an entry of 3640 would take rows at 3635 through 3645. The
            ' running index c becomes the table row and, at the end, KabeSenCount1X.
            For d = 0 To maincad.ListBox2.Items.Count - 1
                ' Every axis row within SakuzuGosa of a listed position is taken, once only. Column 8 value 5
                ' is accepted by both the floor-1 and floor-2 passes.
                For f = 1 To SinCount
                    'X軸芯にあたっているかチェックし無ければ抽出する
                    If SinData(f, 0) = 2 _
                    And (SinData(f, 8) = 1 Or SinData(f, 8) = 5) _
                    And Not Tyusyutu(f) _
                    And SinData(f, 2) >= ((Val(maincad.ListBox2.Items(d).ToString) - 500000) / 10 - SakuzuGosa) _
                    And SinData(f, 2) <= ((Val(maincad.ListBox2.Items(d).ToString) - 500000) / 10 + SakuzuGosa) Then


                        ' YTori carries this row's column 9 into WidthSantei. After the call,
                        ' XWidth1(0) and XWidth1(1) are read as the two ends of the floor-1 wall
                        ' whenever column 12 gives no length.
                        YTori = SinData(f, 9)
                        WidthSantei()
                        Tyusyutu(f) = True
                        ' Table row layout used throughout: 0 is the line's id from SinData column
                        ' 9; 1 is the truncated position; 2 and 3 are two running sums; 4 is their
                        ' total; 5 is the length divided by 10; 6 is the threshold; 7 and 9 hold
                        ' the classification; 8 is the merged total; 10 is the spacing divided by
                        ' 1000; 11 is the start of the span.
                        TairyokuKabeSen1X(c, 0) = SinData(f, 9)                           '区別信号
                        ' Fix drops any fraction, so 3640.5 is stored as 3640. The write-back
                        ' stage compares this value exactly with SinData column 2, so only integer
                        ' positions find their SinData row again there.
                        TairyokuKabeSen1X(c, 1) = Fix(SinData(f, 2))                      '位置信号

                        '検索壁線に対応するCAD壁線中央Y値か幅Ｙ座標に格納されている時
                        If SinData(f, 12) > 0 Then
                            ' A positive column 12 supplies the floor-1 length directly, with its
                            ' start in column 16. Column 5 keeps the length divided by 10, so 9100
                            ' is stored as 910 and restored by ×10 in the summing stage.
                            TairyokuKabeSen1X(c, 5) = SinData(f, 12) / 10                 '壁の長さ
                            TairyokuKabeSen1X(c, 11) = SinData(f, 16)                     '黄色壁開始点位置
                        Else
                            ' Without column 12, the length is the distance between the two
                            ' XWidth1 ends, truncated and divided by 10, and the start is the
                            ' smaller end. For ends 4550 and 1820 this gives Fix(2730)/10 = 273,
                            ' with the start at 1820.
                            TairyokuKabeSen1X(c, 5) = Fix(Math.Abs(XWidth1(0) - XWidth1(1))) / 10        '壁の長さ
                            If XWidth1(0) < XWidth1(1) Then
                                TairyokuKabeSen1X(c, 11) = XWidth1(0)                 '黄色壁開始点位置
                            Else
                                TairyokuKabeSen1X(c, 11) = XWidth1(1)                 '黄色壁開始点位置
                            End If
                        End If

                        ' Column 6 is 0.6 times column 5, truncated to one decimal: column 5 = 273
                        ' gives Fix(1638)/10 = 163.8. The classification stage requires a line's
                        ' total to reach both this value and 400, so column 6 only decides the
                        ' outcome when column 5 exceeds about 666.
                        TairyokuKabeSen1X(c, 6) = Fix(TairyokuKabeSen1X(c, 5) * 6) / 10      '長さで鋸歯状に計算された１/４倍の長さ
                        '斜め壁が表在する場合
                        If SinData(f, 20) > 0 Or SinData(f, 21) > 0 Then

                            '上側の斜めがある場合
                            If SinData(f, 20) > 0 Then
                                '幅の加算　上下足し上げたり斜め壁分ひいたり後程
                                TairyokuKabeSen1X(c, 2) = TairyokuKabeSen1X(c, 2) + NanameSinData(Val(SinData(f, 20)), 6)
                                '長さの加算　上下足し上げたり斜め壁分ひいたり後程
                                TairyokuKabeSen1X(c, 3) = TairyokuKabeSen1X(c, 3) + NanameSinData(Val(SinData(f, 20)), 7)
                            End If

                            '下側の斜めがある場合
                            If SinData(f, 21) > 0 Then
                                '幅の加算　上下足し上げたり斜め壁分ひいたり後程
                                TairyokuKabeSen1X(c, 2) = TairyokuKabeSen1X(c, 2) + NanameSinData(Val(SinData(f, 21)), 6)
                                '長さの加算　上下足し上げたり斜め壁分ひいたり後程
                                TairyokuKabeSen1X(c, 3) = TairyokuKabeSen1X(c, 3) + NanameSinData(Val(SinData(f, 21)), 7)
                            End If

                        End If
                        ' c advances only when a row is taken, so rows skipped in SinData leave no
                        ' gaps in the table.
                        c += 1
                    End If
                Next
            Next

            ' This count bounds every later floor-1 horizontal loop, including the merge and
            ' classification stages.
            KabeSenCount1X = c
            ' Clearing the flags lets rows with column 8 = 5, already taken for floor 1, be taken
            ' again by the floor-2 pass.
            ReDim Tyusyutu(SinCount)





            c = 0


            ' The floor-2 pass matches rows with column 8 equal to 2 or 5. It takes the length
            ' from column 13 and the start from column 17, falls back to the XWidth2 ends, and
            ' reads diagonals from columns 22 and 23 using NanameSinData columns 8 and 9.
            For d = 0 To maincad.ListBox2.Items.Count - 1
                For f = 1 To SinCount
                    'X軸芯にあたっているかチェックし無ければ抽出する
                    If SinData(f, 0) = 2 _
                    And (SinData(f, 8) = 2 Or SinData(f, 8) = 5) _
                    And Not Tyusyutu(f) _
                    And SinData(f, 2) >= ((Val(maincad.ListBox2.Items(d).ToString) - 500000) / 10 - SakuzuGosa) _
                    And SinData(f, 2) <= ((Val(maincad.ListBox2.Items(d).ToString) - 500000) / 10 + SakuzuGosa) Then


                        ' WidthSantei is called again for the floor-2 row; only XWidth2 is read
                        ' afterwards.
                        YTori = SinData(f, 9)
                        WidthSantei()
                        Tyusyutu(f) = True
                        TairyokuKabeSen2X(c, 0) = SinData(f, 9)                           '区別信号
                        TairyokuKabeSen2X(c, 1) = Fix(SinData(f, 2))                      '位置信号

                        '検索壁線に対応するCAD壁線中央Y値か幅Ｙ座標に格納されている時
                        If SinData(f, 13) > 0 Then
                            TairyokuKabeSen2X(c, 5) = SinData(f, 13) / 10               '壁の長さ
                            TairyokuKabeSen2X(c, 11) = SinData(f, 17)                   '黄色壁開始点位置
                        Else
                            ' With XWidth2 ends at 910 and 3640, the length becomes Fix(2730)/10 =
                            ' 273 and the start becomes 910, the smaller end.
                            TairyokuKabeSen2X(c, 5) = Fix(Math.Abs(XWidth2(0) - XWidth2(1))) / 10 '壁の長さ
                            If XWidth2(0) < XWidth2(1) Then
                                TairyokuKabeSen2X(c, 11) = XWidth2(0)                 '黄色壁開始点位置
                            Else
                                TairyokuKabeSen2X(c, 11) = XWidth2(1)                 '黄色壁開始点位置
                            End If
                        End If

                        ' Uses the same 0.6 factor as floor 1; for example, 182 gives Fix(1092)/10
                        ' = 109.2.
                        TairyokuKabeSen2X(c, 6) = Fix(TairyokuKabeSen2X(c, 5) * 6) / 10      '長さで鋸歯状に計算された１/４倍の長さ
                        '斜め壁が表在する場合
                        If SinData(f, 22) > 0 Or SinData(f, 23) > 0 Then

                            '上側の斜めがある場合
                            If SinData(f, 22) > 0 Then
                                '幅の加算　上下足し上げたり斜め壁分ひいたり後程
                                TairyokuKabeSen2X(c, 2) = TairyokuKabeSen2X(c, 2) + NanameSinData(Val(SinData(f, 22)), 8)
                                '長さの加算　上下足し上げたり斜め壁分ひいたり後程
                                TairyokuKabeSen2X(c, 3) = TairyokuKabeSen2X(c, 3) + NanameSinData(Val(SinData(f, 22)), 9)
                            End If

                            '下側の斜めがある場合
                            If SinData(f, 23) > 0 Then
                                '幅の加算　上下足し上げたり斜め壁分ひいたり後程
                                TairyokuKabeSen2X(c, 2) = TairyokuKabeSen2X(c, 2) + NanameSinData(Val(SinData(f, 23)), 8)
                                '長さの加算　上下足し上げたり斜め壁分ひいたり後程
                                TairyokuKabeSen2X(c, 3) = TairyokuKabeSen2X(c, 3) + NanameSinData(Val(SinData(f, 23)), 9)
                            End If

                        End If
                        c += 1
                    End If
                Next
            Next

            ' The floor-2 horizontal row count, used by the floor-2 summing, merge and
            ' classification stages below.
            KabeSenCount2X = c
        End If


        'Ｙ軸実存壁線
        maincad.ListBox2.Refresh()
        maincad.ListBox2.Items.Clear()

        For f = 1 To SinCount
            If SinData(f, 0) = 1 Then
                ' Vertical rows (column 0 = 1) keep their position in column 1. Unlike the
                ' horizontal list, the product is truncated before the offset is added, so 1820.25
                ' is listed as 518202 and decodes to 1820.2.
                maincad.ListBox2.Items.Add(Fix(SinData(f, 1) * 10) + 500000)
            End If
        Next

        '存在壁線リストボックスが空白でない場合処理する
        If maincad.ListBox2.Items.Count <> 0 Then
            ' JikuHyoji = 2 holds for both vertical passes. Here XTori, not YTori, carries column
            ' 9 into WidthSantei, and YWidth1 and YWidth2 are read back afterwards.
            JikuHyoji = 2
            ReDim Tyusyutu(SinCount)
            '壁線抽出
            c = 0

            ' Same extraction as the floor-1 horizontal pass, except that rows are matched on
            ' column 1 against the vertical list.
            For d = 0 To maincad.ListBox2.Items.Count - 1
                For f = 1 To SinCount
                    'Y軸芯にあたっているかチェックし無ければ抽出する
                    If SinData(f, 0) = 1 _
                    And (SinData(f, 8) = 1 Or SinData(f, 8) = 5) _
                    And Not Tyusyutu(f) _
                    And SinData(f, 1) >= ((Val(maincad.ListBox2.Items(d).ToString) - 500000) / 10 - SakuzuGosa) _
                    And SinData(f, 1) <= ((Val(maincad.ListBox2.Items(d).ToString) - 500000) / 10 + SakuzuGosa) Then


                        XTori = SinData(f, 9)
                        WidthSantei()
                        Tyusyutu(f) = True
                        TairyokuKabeSen1Y(c, 0) = SinData(f, 9)                           '区別信号
                        TairyokuKabeSen1Y(c, 1) = Fix(SinData(f, 1))                      '位置信号

                        '検索壁線に対応するCAD壁線中央Y値か幅Ｙ座標に格納されている時
                        If SinData(f, 12) > 0 Then
                            ' Same rule as the horizontal pass: a positive column 12 gives the
                            ' length, and column 16 gives the start.
                            TairyokuKabeSen1Y(c, 5) = SinData(f, 12) / 10             '壁の長さ
                            TairyokuKabeSen1Y(c, 11) = SinData(f, 16)                 '黄色壁開始点位置
                        Else
                            ' For YWidth1 ends of 2730 and 0, the length is Fix(2730)/10 = 273 and
                            ' the start is 0.
                            TairyokuKabeSen1Y(c, 5) = Fix(Math.Abs(YWidth1(0) - YWidth1(1))) / 10 '壁の長さ
                            If YWidth1(0) < YWidth1(1) Then
                                TairyokuKabeSen1Y(c, 11) = YWidth1(0)                 '黄色壁開始点位置
                            Else
                                TairyokuKabeSen1Y(c, 11) = YWidth1(1)                 '黄色壁開始点位置
                            End If
                        End If

                        ' Same threshold rule as the horizontal rows: 0.6 times column 5,
                        ' truncated to one decimal.
                        TairyokuKabeSen1Y(c, 6) = Fix(TairyokuKabeSen1Y(c, 5) * 6) / 10      '長さで鋸歯状に計算された１/４倍の長さ

                        '斜め壁が表在する場合
                        If SinData(f, 20) > 0 Or SinData(f, 21) > 0 Then

                            '上側の斜めがある場合
                            If SinData(f, 20) > 0 Then
                                '幅の加算　上下足し上げたり斜め壁分ひいたり後程
                                TairyokuKabeSen1Y(c, 2) = TairyokuKabeSen1Y(c, 2) + NanameSinData(Val(SinData(f, 20)), 6)
                                '長さの加算　上下足し上げたり斜め壁分ひいたり後程
                                TairyokuKabeSen1Y(c, 3) = TairyokuKabeSen1Y(c, 3) + NanameSinData(Val(SinData(f, 20)), 7)
                            End If

                            '下側の斜めがある場合
                            If SinData(f, 21) > 0 Then
                                '幅の加算　上下足し上げたり斜め壁分ひいたり後程
                                TairyokuKabeSen1Y(c, 2) = TairyokuKabeSen1Y(c, 2) + NanameSinData(Val(SinData(f, 21)), 6)
                                '長さの加算　上下足し上げたり斜め壁分ひいたり後程
                                TairyokuKabeSen1Y(c, 3) = TairyokuKabeSen1Y(c, 3) + NanameSinData(Val(SinData(f, 21)), 7)
                            End If

                        End If
                        c += 1
                    End If
                Next
            Next

            ' Row count for floor-1 vertical lines; the flags are then cleared so rows with column
            ' 8 = 5 can be taken again for floor 2.
            KabeSenCount1Y = c
            ReDim Tyusyutu(SinCount)

            c = 0


            ' The floor-2 vertical pass uses column 13 for the length, column 17 for the start,
            ' YWidth2 as the fallback, and diagonal columns 22 and 23 with NanameSinData columns 8
            ' and 9.
            For d = 0 To maincad.ListBox2.Items.Count - 1
                For f = 1 To SinCount
                    'Y軸芯にあたっているかチェックし無ければ抽出する
                    If SinData(f, 0) = 1 _
                    And (SinData(f, 8) = 2 Or SinData(f, 8) = 5) _
                    And Not Tyusyutu(f) _
                    And SinData(f, 1) >= ((Val(maincad.ListBox2.Items(d).ToString) - 500000) / 10 - SakuzuGosa) _
                    And SinData(f, 1) <= ((Val(maincad.ListBox2.Items(d).ToString) - 500000) / 10 + SakuzuGosa) Then


                        XTori = SinData(f, 9)
                        WidthSantei()
                        Tyusyutu(f) = True
                        TairyokuKabeSen2Y(c, 0) = SinData(f, 9)                           '区別信号
                        TairyokuKabeSen2Y(c, 1) = Fix(SinData(f, 1))                      '位置信号

                        '検索壁線に対応するCAD壁線中央Y値か幅Ｙ座標に格納されている時
                        If SinData(f, 13) > 0 Then
                            TairyokuKabeSen2Y(c, 5) = SinData(f, 13) / 10             '壁の長さ
                            TairyokuKabeSen2Y(c, 11) = SinData(f, 17)                 '黄色壁開始点位置
                        Else
                            ' With YWidth2 ends of 5460 and 3640, the length is Fix(1820)/10 = 182
                            ' and the start is 3640.
                            TairyokuKabeSen2Y(c, 5) = Fix(Math.Abs(YWidth2(0) - YWidth2(1))) / 10  '壁の長さ
                            If YWidth2(0) < YWidth2(1) Then
                                TairyokuKabeSen2Y(c, 11) = YWidth2(0)                 '黄色壁開始点位置
                            Else
                                TairyokuKabeSen2Y(c, 11) = YWidth2(1)                 '黄色壁開始点位置
                            End If
                        End If

                        TairyokuKabeSen2Y(c, 6) = Fix(TairyokuKabeSen2Y(c, 5) * 6) / 10      '長さで鋸歯状に計算された１/４倍の長さ

                        '斜め壁が表在する場合
                        If SinData(f, 22) > 0 Or SinData(f, 23) > 0 Then

                            '上側の斜めがある場合
                            If SinData(f, 22) > 0 Then
                                '幅の加算　上下足し上げたり斜め壁分ひいたり後程
                                TairyokuKabeSen2Y(c, 2) = TairyokuKabeSen2Y(c, 2) + NanameSinData(Val(SinData(f, 22)), 8)
                                '長さの加算　上下足し上げたり斜め壁分ひいたり後程
                                TairyokuKabeSen2Y(c, 3) = TairyokuKabeSen2Y(c, 3) + NanameSinData(Val(SinData(f, 22)), 9)
                            End If

                            '下側の斜めがある場合
                            If SinData(f, 23) > 0 Then
                                '幅の加算　上下足し上げたり斜め壁分ひいたり後程
                                TairyokuKabeSen2Y(c, 2) = TairyokuKabeSen2Y(c, 2) + NanameSinData(Val(SinData(f, 23)), 8)
                                '長さの加算　上下足し上げたり斜め壁分ひいたり後程
                                TairyokuKabeSen2Y(c, 3) = TairyokuKabeSen2Y(c, 3) + NanameSinData(Val(SinData(f, 23)), 9)
                            End If

                        End If
                        c += 1
                    End If
                Next
            Next

            ' Row count for floor-2 vertical lines. From here on, each of the four tables is
            ' processed using only its own count.
            KabeSenCount2Y = c
        End If



        '１階X軸名通り芯間隔を加算　
        '通り芯間隔を加算　X軸が短い方が横方向へ移動した時
        For d = 0 To KabeSenCount1X - 1
            ' The span starts at column 11 and runs for column 5×10, which restores the length
            ' that was stored divided by 10. When column 5 is positive, b is the start and a the
            ' far end; otherwise a takes the start, so b ≤ a holds in both cases. Example: start
            ' 1820 with column 5 = 273 gives b = 1820 and a = 4550.
            If (TairyokuKabeSen1X(d, 11) + (TairyokuKabeSen1X(d, 5) * 10)) > TairyokuKabeSen1X(d, 11) Then
                b = TairyokuKabeSen1X(d, 11)                                  '黄色壁距離
                a = TairyokuKabeSen1X(d, 11) + (TairyokuKabeSen1X(d, 5) * 10)    '黄色壁始点位置
            Else
                a = TairyokuKabeSen1X(d, 11)                                  '黄色壁距離
                b = TairyokuKabeSen1X(d, 11) + (TairyokuKabeSen1X(d, 5) * 10)    '黄色壁始点位置
            End If
            ' Every CAD segment is tested against this wall row. Any rejection jumps to ItiTireru,
            ' just before Next, skipping the segment. An accepted segment adds only when both of
            ' its x ends lie between b−SakuzuGosa and a+SakuzuGosa, so a segment overhanging the
            ' span by more than the tolerance adds nothing rather than a part of its length.
            For c = 1 To LineCount

                '通り芯に重なったCADデータを検索
                If CadData(c, 0) = 4 _
                And CadData(c, 8) = 1 _
                And CadData(c, 2) = CadData(c, 4) _
                And (CadData(c, 2) >= (TairyokuKabeSen1X(d, 1) - SakuzuGosa) _
                And CadData(c, 2) <= (TairyokuKabeSen1X(d, 1) + SakuzuGosa)) Then
                    ' A segment counts as wall for a floor-1 horizontal line when it has type 4,
                    ' column 8 = 1, is horizontal (y1 = y2), and lies within SakuzuGosa of the
                    ' line. While Miman900Chk is False, segments shorter than 899 need the
                    ' DFRenkabe and RenkabeChk approval below. While it is True, length is not
                    ' checked.
                    If Miman900Chk = False Then
                        ' Because the segment is horizontal, this reduces to |x2−x1| truncated: a
                        ' length of 899 passes the next test and 898 does not.
                        SumSyahen = Fix(Math.Sqrt(((CadData(c, 3) - CadData(c, 1)) ^ 2) + ((CadData(c, 4) - CadData(c, 2)) ^ 2)))
                        If SumSyahen < 899 Then
                            '黄色壁線が近接している時で連檣フラグがＴｒｕｅの時
                            If DFRenkabe = True Then
                                ' RenkabeChk receives the segment only through RenkabeDATAChk
                                ' (type, both end points, column 8 and column 12) and answers only
                                ' through Renkabe. All seven fields are therefore filled before
                                ' the call.
                                RenkabeDATAChk(0) = CadData(c, 0)                         '区別信号
                                RenkabeDATAChk(1) = CadData(c, 1)                         'ｘ１座標
                                RenkabeDATAChk(2) = CadData(c, 2)                         'ｙ１座標
                                RenkabeDATAChk(3) = CadData(c, 3)                         'ｘ２座標
                                RenkabeDATAChk(4) = CadData(c, 4)                         'ｙ２座標
                                RenkabeDATAChk(5) = CadData(c, 8)                         'Ｘ,Ｙ軸芯区別
                                RenkabeDATAChk(6) = CadData(c, 12)                        '色情報
                                '連壁とみなす
                                RenkabeChk()
                                ' When Renkabe is True, the short segment falls through to the
                                ' span test. There it adds Fix(|x1−x2|×column 9×10)/100 to column
                                ' 2: a length of 910 with column 9 = 2.5 adds Fix(22750)/100 =
                                ' 227.5.
                                If Renkabe = False Then
                                    GoTo ItiTireru
                                End If
                            Else
                                ' With DFRenkabe False, every type-4 segment shorter than 899 is
                                ' dropped, whatever RenkabeChk would have said.
                                GoTo ItiTireru
                            End If
                        End If
                    End If
                    '黄色壁の中に含まれているかをチェック
                    If CadData(c, 1) >= (b - SakuzuGosa) _
                        And CadData(c, 3) >= (b - SakuzuGosa) _
                        And CadData(c, 1) <= (a + SakuzuGosa) _
                        And CadData(c, 3) <= (a + SakuzuGosa) Then

                        '壁線の長さを計算し加算
                        TairyokuKabeSen1X(d, 2) = TairyokuKabeSen1X(d, 2) + Fix(Math.Abs(CadData(c, 1) - CadData(c, 3)) * CadData(c, 9) * 10) / 100

                    End If

                Else
                    'ドレーンチェック
                    '通り芯に重なったドレーンを検索
                    If CadData(c, 0) = 41 _
                   And CadData(c, 8) = 1 _
                   And CadData(c, 2) = CadData(c, 4) _
                   And (CadData(c, 2) >= (TairyokuKabeSen1X(d, 1) - SakuzuGosa) _
                   And CadData(c, 2) <= (TairyokuKabeSen1X(d, 1) + SakuzuGosa)) Then

                    Else
                        ' A segment that is neither a matching type 4 nor a matching type 41 (the
                        ' drain case named in the comments above) is skipped here. The empty Then
                        ' branch is the path that accepts the segment.
                        GoTo ItiTireru
                    End If

                    SumSyahen = Fix(Math.Sqrt(((CadData(c, 3) - CadData(c, 1)) ^ 2) + ((CadData(c, 4) - CadData(c, 2)) ^ 2)))
                    ' Type-41 segments use their own length filter. When column 9 exceeds 1, only
                    ' lengths from 899 to 2001 inclusive are kept, regardless of Miman900Chk.
                    ' Otherwise the same short-segment rule as type 4 applies, but approval comes
                    ' from RenkabeChk2.
                    If CadData(c, 9) > 1 Then
                        If SumSyahen < 899 Then
                            GoTo ItiTireru
                        ElseIf SumSyahen > 2001 Then
                            GoTo ItiTireru
                        End If
                    Else
                        If Miman900Chk = False Then

                            If SumSyahen < 899 Then

                                '黄色壁線が近接している時で連檣フラグがＴｒｕｅの時
                                If DFRenkabe = True Then
                                    ' Same hand-off through RenkabeDATAChk and Renkabe as for type
                                    ' 4, but judged by RenkabeChk2.
                                    RenkabeDATAChk(0) = CadData(c, 0)                         '区別信号
                                    RenkabeDATAChk(1) = CadData(c, 1)                         'ｘ１座標
                                    RenkabeDATAChk(2) = CadData(c, 2)                         'ｙ１座標
                                    RenkabeDATAChk(3) = CadData(c, 3)                         'ｘ２座標
                                    RenkabeDATAChk(4) = CadData(c, 4)                         'ｙ２座標
                                    RenkabeDATAChk(5) = CadData(c, 8)                         'Ｘ,Ｙ軸芯区別
                                    RenkabeDATAChk(6) = CadData(c, 12)                         '色情報
                                    '連壁とみなす
                                    RenkabeChk2()
                                    ' A surviving type-41 segment adds Fix(|x1−x2|×column
                                    ' 5×10)/100 to column 3. The factor comes from column 5, while
                                    ' column 9 only chose the filter above. For example, a length
                                    ' of 1820 with column 5 = 1 adds 182.
                                    If Renkabe = False Then
                                        GoTo ItiTireru
                                    End If
                                Else
                                    GoTo ItiTireru
                                End If
                            End If
                        End If
                    End If


                    '黄色壁の中に含まれているかをチェック
                    If CadData(c, 1) >= (b - SakuzuGosa) _
                        And CadData(c, 3) >= (b - SakuzuGosa) _
                        And CadData(c, 1) <= (a + SakuzuGosa) _
                        And CadData(c, 3) <= (a + SakuzuGosa) Then

                        '壁線の長さを計算し加算
                        TairyokuKabeSen1X(d, 3) = TairyokuKabeSen1X(d, 3) + Fix(Math.Abs(CadData(c, 1) - CadData(c, 3)) * CadData(c, 5) * 10) / 100
                    End If
                End If
' After the last segment, column 4 becomes column 2 plus column 3. This total therefore includes
' the diagonal seeds from extraction as well as both segment sums, and it is what the merge and
' classification stages compare.
ItiTireru:
            Next
            '幅と山を加算して合算する　幅は代用　後であらためて山の加算を行う
            TairyokuKabeSen1X(d, 4) = TairyokuKabeSen1X(d, 2) + TairyokuKabeSen1X(d, 3)
        Next


        'ＸＬ２Xのリスト作成
        Renkabehyoji = 0
        ' The flags are reset so each message reflects only this merge pass.
        Naganzyo = 0
        For f = 1 To SinCount

            ' For floor-1 horizontal rows, a nonzero SinData column 5 names, by id, the target
            ' line that should absorb this line's amount; zero means there is no request.
            If SinData(f, 0) = 2 _
                And (SinData(f, 8) = 1 Or SinData(f, 8) = 5) _
                And SinData(f, 5) <> 0 Then


                '壁線表示位置位置が上方にあるかチェック
                For d = 0 To KabeSenCount1X - 1
                    ' d is the table row whose id equals the requested target, and c is the row
                    ' carrying this SinData line's own id from column 9. If several rows share an
                    ' id, every pairing is tried.
                    If TairyokuKabeSen1X(d, 0) = SinData(f, 5) Then
                        '対象地を越していたら判定する
                        For c = 0 To KabeSenCount1X - 1
                            If TairyokuKabeSen1X(c, 0) = SinData(f, 9) Then
                                ' The merge is refused when the target's own total is not larger
                                ' than the neighbour's; equal totals also refuse. Example: target
                                ' 500 against neighbour 600 refuses. The request in column 5 is
                                ' then cleared, so the write-back and later passes no longer see
                                ' it.
                                If TairyokuKabeSen1X(d, 4) <= TairyokuKabeSen1X(c, 4) Then
                                    Renkabehyoji = 1
                                    SinData(f, 5) = 0
                                ElseIf Math.Abs(TairyokuKabeSen1X(d, 1) - TairyokuKabeSen1X(c, 1)) > 1000 Then
                                    Naganzyo = 1
                                    SinData(f, 5) = 0
                                Else
                                    ' A zero in column 8 means no merge has been recorded. The
                                    ' first merge stores target plus neighbour (500 + 300 = 800),
                                    ' and each later merge adds only the neighbour (800 + 200 =
                                    ' 1000), so the target's own total is counted once.
                                    If TairyokuKabeSen1X(d, 8) = 0 Then
                                        '壁量の加算をそのまま移す
                                        TairyokuKabeSen1X(d, 8) = TairyokuKabeSen1X(d, 4) + TairyokuKabeSen1X(c, 4)

                                    Else
                                        TairyokuKabeSen1X(d, 8) = TairyokuKabeSen1X(d, 8) + TairyokuKabeSen1X(c, 4)

                                    End If
                                End If
                            End If
                        Next
                    End If
                Next
            End If
        Next


        ' The message appears once after the whole pass and does not say which lines were refused.
        ' Its text calls these horizontal lines Y-named grid lines.
        If Renkabehyoji = 1 Then
            MessageBox.Show("１階Ｙ軸名通り芯（横線）" + vbCr + _
                "耐力壁線と見なしたい通りより、" + vbCr + _
                "隣の壁線の壁量が大きいので、" + vbCr + _
                "存在壁量の合算を行わない通りがあります。", "情報", _
                MessageBoxButtons.OK, MessageBoxIcon.Information, _
                MessageBoxDefaultButton.Button1)

        End If

        ' Reports the more-than-1000 refusals for the same horizontal lines, once per pass.
        If Naganzyo = 1 Then
            MessageBox.Show("１階Ｙ軸名通り芯（横線）" + vbCr + _
                "耐力壁線と見なしたい通りより、" + vbCr + _
                "隣の壁線の位置が１ｍを超えているので、" + vbCr + _
                "存在壁量の合算を行わない通りがあります。", "情報", _
                MessageBoxButtons.OK, MessageBoxIcon.Information, _
                MessageBoxDefaultButton.Button1)

        End If

        '１階Y軸名通り芯間隔を加算　
        '通り芯間隔を加算　
        For d = 0 To KabeSenCount1Y - 1
            ' Same span rule as the horizontal pass, applied to the floor-1 vertical rows; the y
            ' ends of each segment are tested against the span.
            If (TairyokuKabeSen1Y(d, 11) + (TairyokuKabeSen1Y(d, 5) * 10)) > TairyokuKabeSen1Y(d, 11) Then
                b = TairyokuKabeSen1Y(d, 11)                                  '黄色壁距離
                a = TairyokuKabeSen1Y(d, 11) + (TairyokuKabeSen1Y(d, 5) * 10)    '黄色壁始点位置
            Else
                a = TairyokuKabeSen1Y(d, 11)                                  '黄色壁距離
                b = TairyokuKabeSen1Y(d, 11) + (TairyokuKabeSen1Y(d, 5) * 10)    '黄色壁始点位置
            End If
            ' Label ItiTirey is the skip exit for this pass, as ItiTireru was above.
            For c = 1 To LineCount

                '通り芯に重なったCADデータを検索
                If CadData(c, 0) = 4 _
                And CadData(c, 8) = 1 _
                And CadData(c, 1) = CadData(c, 3) _
                And (CadData(c, 1) >= (TairyokuKabeSen1Y(d, 1) - SakuzuGosa) _
                And CadData(c, 1) <= (TairyokuKabeSen1Y(d, 1) + SakuzuGosa)) Then
                    ' Vertical matching: type 4, column 8 = 1, x1 = x2, and x within SakuzuGosa of
                    ' column 1. The same under-899 rule applies, with DFRenkabe and RenkabeChk
                    ' deciding.
                    If Miman900Chk = False Then
                        SumSyahen = Fix(Math.Sqrt(((CadData(c, 3) - CadData(c, 1)) ^ 2) + ((CadData(c, 4) - CadData(c, 2)) ^ 2)))
                        If SumSyahen < 899 Then
                            '黄色壁線が近接している時で連檣フラグがＴｒｕｅの時
                            If DFRenkabe = True Then
                                RenkabeDATAChk(0) = CadData(c, 0)                         '区別信号
                                RenkabeDATAChk(1) = CadData(c, 1)                         'ｘ１座標
                                RenkabeDATAChk(2) = CadData(c, 2)                         'ｙ１座標
                                RenkabeDATAChk(3) = CadData(c, 3)                         'ｘ２座標
                                RenkabeDATAChk(4) = CadData(c, 4)                         'ｙ２座標
                                RenkabeDATAChk(5) = CadData(c, 8)                         'Ｘ,Ｙ軸芯区別
                                RenkabeDATAChk(6) = CadData(c, 12)                        '色情報
                                '連壁とみなす
                                RenkabeChk()
                                ' An approved segment adds Fix(|y1−y2|×column 9×10)/100 to column
                                ' 2 if both y ends lie in the span: a length of 1820 with factor 1
                                ' adds 182.
                                If Renkabe = False Then
                                    GoTo ItiTirey
                                End If
                            Else
                                GoTo ItiTirey
                            End If
                        End If
                    End If
                    '黄色壁の中に含まれているかをチェック
                    If CadData(c, 2) >= (b - SakuzuGosa) _
                        And CadData(c, 4) >= (b - SakuzuGosa) _
                        And CadData(c, 2) <= (a + SakuzuGosa) _
                        And CadData(c, 4) <= (a + SakuzuGosa) Then

                        '壁線の長さを計算し加算
                        TairyokuKabeSen1Y(d, 2) = TairyokuKabeSen1Y(d, 2) + Fix(Math.Abs(CadData(c, 2) - CadData(c, 4)) * CadData(c, 9) * 10) / 100

                    End If
                Else
                    'ドレーンチェック
                    '通り芯に重なったドレーンを検索
                    If CadData(c, 0) = 41 _
                   And CadData(c, 8) = 1 _
                   And CadData(c, 1) = CadData(c, 3) _
                   And (CadData(c, 1) >= (TairyokuKabeSen1Y(d, 1) - SakuzuGosa) _
                   And CadData(c, 1) <= (TairyokuKabeSen1Y(d, 1) + SakuzuGosa)) Then

                    Else
                        GoTo ItiTirey
                    End If

                    ' Type-41 vertical segments use the same 899 to 2001 window when column 9
                    ' exceeds 1; otherwise they use the short-segment rule with RenkabeChk2.
                    SumSyahen = Fix(Math.Sqrt(((CadData(c, 3) - CadData(c, 1)) ^ 2) + ((CadData(c, 4) - CadData(c, 2)) ^ 2)))
                    If CadData(c, 9) > 1 Then
                        If SumSyahen < 899 Then
                            GoTo ItiTirey
                        ElseIf SumSyahen > 2001 Then
                            GoTo ItiTirey
                        End If
                    Else
                        If Miman900Chk = False Then

                            If SumSyahen < 899 Then

                                '黄色壁線が近接している時で連檣フラグがＴｒｕｅの時
                                If DFRenkabe = True Then
                                    RenkabeDATAChk(0) = CadData(c, 0)                         '区別信号
                                    RenkabeDATAChk(1) = CadData(c, 1)                         'ｘ１座標
                                    RenkabeDATAChk(2) = CadData(c, 2)                         'ｙ１座標
                                    RenkabeDATAChk(3) = CadData(c, 3)                         'ｘ２座標
                                    RenkabeDATAChk(4) = CadData(c, 4)                         'ｙ２座標
                                    RenkabeDATAChk(5) = CadData(c, 8)                         'Ｘ,Ｙ軸芯区別
                                    RenkabeDATAChk(6) = CadData(c, 12)                         '色情報
                                    '連壁とみなす
                                    RenkabeChk2()
                                    ' An approved type-41 segment adds Fix(|y1−y2|×column
                                    ' 5×10)/100 to column 3, which later joins column 2 in column
                                    ' 4.
                                    If Renkabe = False Then
                                        GoTo ItiTirey
                                    End If
                                Else
                                    GoTo ItiTirey
                                End If
                            End If
                        End If
                    End If

                    '黄色壁の中に含まれているかをチェック
                    If CadData(c, 2) >= (b - SakuzuGosa) _
                        And CadData(c, 4) >= (b - SakuzuGosa) _
                        And CadData(c, 2) <= (a + SakuzuGosa) _
                        And CadData(c, 4) <= (a + SakuzuGosa) Then

                        '壁線の長さを計算し加算
                        TairyokuKabeSen1Y(d, 3) = TairyokuKabeSen1Y(d, 3) + Fix(Math.Abs(CadData(c, 2) - CadData(c, 4)) * CadData(c, 5) * 10) / 100
                    End If
                End If
ItiTirey:
            Next
            '幅と山を加算して合算する　幅は代用　後であらためて山の加算を行う
            TairyokuKabeSen1Y(d, 4) = TairyokuKabeSen1Y(d, 2) + TairyokuKabeSen1Y(d, 3)
        Next


        'ＸＬ１Ｙのリスト作成
        Renkabehyoji = 0
        ' The floor-1 vertical merge pass reads SinData column 5, like the floor-1 horizontal
        ' pass, but only for rows with column 0 = 1.
        Naganzyo = 0
        For f = 1 To SinCount

            ' Only floor-1 or shared (5) vertical rows with a pending request in column 5 are
            ' considered.
            If SinData(f, 0) = 1 _
                And (SinData(f, 8) = 1 Or SinData(f, 8) = 5) _
                And SinData(f, 5) <> 0 Then


                '壁線表示位置位置が左方にあるかチェック
                For d = 0 To KabeSenCount1Y - 1
                    If TairyokuKabeSen1Y(d, 0) = SinData(f, 5) Then
                        '対象地を越していたら判定する
                        For c = 0 To KabeSenCount1Y - 1
                            If TairyokuKabeSen1Y(c, 0) = SinData(f, 9) Then
                                ' Same rules as the horizontal merge: refuse when the neighbour's
                                ' total is not smaller, or when the positions are more than 1000
                                ' apart, and clear the request in either case.
                                If TairyokuKabeSen1Y(d, 4) <= TairyokuKabeSen1Y(c, 4) Then
                                    Renkabehyoji = 1
                                    SinData(f, 5) = 0
                                ElseIf Math.Abs(TairyokuKabeSen1Y(d, 1) - TairyokuKabeSen1Y(c, 1)) > 1000 Then
                                    Naganzyo = 1
                                    SinData(f, 5) = 0
                                Else
                                    ' Column 8 accumulates the target's total once, plus each
                                    ' accepted neighbour.
                                    If TairyokuKabeSen1Y(d, 8) = 0 Then
                                        '壁量の加算をそのまま移す
                                        TairyokuKabeSen1Y(d, 8) = TairyokuKabeSen1Y(d, 4) + TairyokuKabeSen1Y(c, 4)

                                    Else
                                        TairyokuKabeSen1Y(d, 8) = TairyokuKabeSen1Y(d, 8) + TairyokuKabeSen1Y(c, 4)

                                    End If
                                End If
                            End If
                        Next
                    End If
                Next
            End If
        Next

        ' The message text for these rows calls them X-named grid lines (vertical lines).
        If Renkabehyoji = 1 Then
            MessageBox.Show("１階Ｘ軸名通り芯（縦線）" + vbCr + _
                "耐力壁線と見なしたい通りより、" + vbCr + _
                "隣の壁線の壁量が大きいので、" + vbCr + _
                "存在壁量の合算を行わない通りがあります。", "情報", _
                MessageBoxButtons.OK, MessageBoxIcon.Information, _
                MessageBoxDefaultButton.Button1)

        End If

        If Naganzyo = 1 Then
            MessageBox.Show("１階Ｘ軸名通り芯（縦線）" + vbCr + _
                "耐力壁線と見なしたい通りより、" + vbCr + _
                "隣の壁線の位置が１ｍを超えているので、" + vbCr + _
                "存在壁量の合算を行わない通りがあります。", "情報", _
                MessageBoxButtons.OK, MessageBoxIcon.Information, _
                MessageBoxDefaultButton.Button1)

        End If
        '２階X軸名通り芯間隔を加算　
        '通り芯間隔を加算　X軸が短い方が横方向へ移動した時
        For d = 0 To KabeSenCount2X - 1
            ' Floor-2 horizontal summing uses the same span rule as floor 1. Only segments with
            ' column 8 = 2 count below, so floor-1 drawing lines never add to floor-2 totals.
            If (TairyokuKabeSen2X(d, 11) + (TairyokuKabeSen2X(d, 5) * 10)) > TairyokuKabeSen2X(d, 11) Then
                b = TairyokuKabeSen2X(d, 11)                                  '黄色壁距離
                a = TairyokuKabeSen2X(d, 11) + (TairyokuKabeSen2X(d, 5) * 10)    '黄色壁始点位置
            Else
                a = TairyokuKabeSen2X(d, 11)                                  '黄色壁距離
                b = TairyokuKabeSen2X(d, 11) + (TairyokuKabeSen2X(d, 5) * 10)    '黄色壁始点位置
            End If
            ' The label NikaiTireru is the skip exit for this pass.
            For c = 1 To LineCount

                '通り芯に重なったCADデータを検索
                If CadData(c, 0) = 4 _
                And CadData(c, 8) = 2 _
                And CadData(c, 2) = CadData(c, 4) _
                And (CadData(c, 2) >= (TairyokuKabeSen2X(d, 1) - SakuzuGosa) _
                And CadData(c, 2) <= (TairyokuKabeSen2X(d, 1) + SakuzuGosa)) Then
                    ' Short type-4 segments need DFRenkabe and RenkabeChk approval, exactly as on
                    ' floor 1, unless Miman900Chk is True.
                    If Miman900Chk = False Then
                        SumSyahen = Fix(Math.Sqrt(((CadData(c, 3) - CadData(c, 1)) ^ 2) + ((CadData(c, 4) - CadData(c, 2)) ^ 2)))
                        If SumSyahen < 899 Then
                            '黄色壁線が近接している時で連檣フラグがＴｒｕｅの時
                            If DFRenkabe = True Then
                                RenkabeDATAChk(0) = CadData(c, 0)                         '区別信号
                                RenkabeDATAChk(1) = CadData(c, 1)                         'ｘ１座標
                                RenkabeDATAChk(2) = CadData(c, 2)                         'ｙ１座標
                                RenkabeDATAChk(3) = CadData(c, 3)                         'ｘ２座標
                                RenkabeDATAChk(4) = CadData(c, 4)                         'ｙ２座標
                                RenkabeDATAChk(5) = CadData(c, 8)                         'Ｘ,Ｙ軸芯区別
                                RenkabeDATAChk(6) = CadData(c, 12)                        '色情報
                                '連壁とみなす
                                RenkabeChk()
                                If Renkabe = False Then
                                    GoTo NikaiTireru
                                End If
                            Else
                                GoTo NikaiTireru
                            End If
                        End If
                    End If
                    '黄色壁の中に含まれているかをチェック
                    If CadData(c, 1) >= (b - SakuzuGosa) _
                        And CadData(c, 3) >= (b - SakuzuGosa) _
                        And CadData(c, 1) <= (a + SakuzuGosa) _
                        And CadData(c, 3) <= (a + SakuzuGosa) Then

                        '壁線の長さを計算し加算
                        TairyokuKabeSen2X(d, 2) = TairyokuKabeSen2X(d, 2) + Fix(Math.Abs(CadData(c, 1) - CadData(c, 3)) * CadData(c, 9) * 10) / 100

                    End If

                Else
                    'ドレーンチェック
                    '通り芯に重なったドレーンを検索
                    If CadData(c, 0) = 41 _
                   And CadData(c, 8) = 2 _
                   And CadData(c, 2) = CadData(c, 4) _
                   And (CadData(c, 2) >= (TairyokuKabeSen2X(d, 1) - SakuzuGosa) _
                   And CadData(c, 2) <= (TairyokuKabeSen2X(d, 1) + SakuzuGosa)) Then

                    Else
                        GoTo NikaiTireru
                    End If

                    ' Type-41 floor-2 segments: the 899 to 2001 window when column 9 exceeds 1,
                    ' otherwise the short-segment rule with RenkabeChk2.
                    SumSyahen = Fix(Math.Sqrt(((CadData(c, 3) - CadData(c, 1)) ^ 2) + ((CadData(c, 4) - CadData(c, 2)) ^ 2)))
                    If CadData(c, 9) > 1 Then
                        If SumSyahen < 899 Then
                            GoTo NikaiTireru
                        ElseIf SumSyahen > 2001 Then
                            GoTo NikaiTireru
                        End If
                    Else
                        If Miman900Chk = False Then

                            If SumSyahen < 899 Then

                                '黄色壁線が近接している時で連檣フラグがＴｒｕｅの時
                                If DFRenkabe = True Then
                                    RenkabeDATAChk(0) = CadData(c, 0)                         '区別信号
                                    RenkabeDATAChk(1) = CadData(c, 1)                         'ｘ１座標
                                    RenkabeDATAChk(2) = CadData(c, 2)                         'ｙ１座標
                                    RenkabeDATAChk(3) = CadData(c, 3)                         'ｘ２座標
                                    RenkabeDATAChk(4) = CadData(c, 4)                         'ｙ２座標
                                    RenkabeDATAChk(5) = CadData(c, 8)                         'Ｘ,Ｙ軸芯区別
                                    RenkabeDATAChk(6) = CadData(c, 12)                         '色情報
                                    '連壁とみなす
                                    RenkabeChk2()
                                    If Renkabe = False Then
                                        GoTo NikaiTireru
                                    End If
                                Else
                                    GoTo NikaiTireru
                                End If
                            End If
                        End If
                    End If

                    '黄色壁の中に含まれているかをチェック
                    If CadData(c, 1) >= (b - SakuzuGosa) _
                        And CadData(c, 3) >= (b - SakuzuGosa) _
                        And CadData(c, 1) <= (a + SakuzuGosa) _
                        And CadData(c, 3) <= (a + SakuzuGosa) Then

                        '壁線の長さを計算し加算
                        TairyokuKabeSen2X(d, 3) = TairyokuKabeSen2X(d, 3) + Fix(Math.Abs(CadData(c, 1) - CadData(c, 3)) * CadData(c, 5) * 10) / 100
                    End If
                End If
NikaiTireru:
            Next
            '幅と山を加算して合算する　幅は代用　後であらためて山の加算を行う
            TairyokuKabeSen2X(d, 4) = TairyokuKabeSen2X(d, 2) + TairyokuKabeSen2X(d, 3)
        Next
        'ＸＬ２Xのリスト作成
        Renkabehyoji = 0
        ' The floor-2 merges read and clear SinData column 6 instead of column 5. This keeps the
        ' floor-1 and floor-2 requests of a shared row independent.
        Naganzyo = 0
        For f = 1 To SinCount

            If SinData(f, 0) = 2 _
                And (SinData(f, 8) = 2 Or SinData(f, 8) = 5) _
                And SinData(f, 6) <> 0 Then


                '壁線表示位置位置が上方にあるかチェック
                For d = 0 To KabeSenCount2X - 1
                    If TairyokuKabeSen2X(d, 0) = SinData(f, 6) Then
                        '対象地を越していたら判定する
                        For c = 0 To KabeSenCount2X - 1
                            If TairyokuKabeSen2X(c, 0) = SinData(f, 9) Then
                                ' Same refusal order as floor 1: amount first, then the 1000
                                ' distance limit.
                                If TairyokuKabeSen2X(d, 4) <= TairyokuKabeSen2X(c, 4) Then
                                    Renkabehyoji = 1
                                    SinData(f, 6) = 0
                                ElseIf Math.Abs(TairyokuKabeSen2X(d, 1) - TairyokuKabeSen2X(c, 1)) > 1000 Then
                                    Naganzyo = 1
                                    SinData(f, 6) = 0
                                Else
                                    ' The first merge stores target plus neighbour, and later
                                    ' merges add only the neighbour.
                                    If TairyokuKabeSen2X(d, 8) = 0 Then
                                        '壁量の加算をそのまま移す
                                        TairyokuKabeSen2X(d, 8) = TairyokuKabeSen2X(d, 4) + TairyokuKabeSen2X(c, 4)

                                    Else
                                        TairyokuKabeSen2X(d, 8) = TairyokuKabeSen2X(d, 8) + TairyokuKabeSen2X(c, 4)

                                    End If
                                End If
                            End If
                        Next
                    End If
                Next
            End If
        Next

        If Renkabehyoji = 1 Then
            MessageBox.Show("２階Ｙ軸名通り芯（横線）" + vbCr + _
                "耐力壁線と見なしたい通りより、" + vbCr + _
                "隣の壁線の壁量が大きいので、" + vbCr + _
                "存在壁量の合算を行わない通りがあります。", "情報", _
                MessageBoxButtons.OK, MessageBoxIcon.Information, _
                MessageBoxDefaultButton.Button1)

        End If

        If Naganzyo = 1 Then
            MessageBox.Show("２階Ｙ軸名通り芯（横線）" + vbCr + _
                "耐力壁線と見なしたい通りより、" + vbCr + _
                "隣の壁線の位置が１ｍを超えているので、" + vbCr + _
                "存在壁量の合算を行わない通りがあります。", "情報", _
                MessageBoxButtons.OK, MessageBoxIcon.Information, _
                MessageBoxDefaultButton.Button1)

        End If
        '２階Y軸名通り芯間隔を加算　
        '通り芯間隔を加算　
        For d = 0 To KabeSenCount2Y - 1
            ' Floor-2 vertical summing: the span rule, then vertical type 4 and type 41 segments
            ' with column 8 = 2.
            If (TairyokuKabeSen2Y(d, 11) + (TairyokuKabeSen2Y(d, 5) * 10)) > TairyokuKabeSen2Y(d, 11) Then
                b = TairyokuKabeSen2Y(d, 11)                                  '黄色壁距離
                a = TairyokuKabeSen2Y(d, 11) + (TairyokuKabeSen2Y(d, 5) * 10)    '黄色壁始点位置
            Else
                a = TairyokuKabeSen2Y(d, 11)                                  '黄色壁距離
                b = TairyokuKabeSen2Y(d, 11) + (TairyokuKabeSen2Y(d, 5) * 10)    '黄色壁始点位置
            End If
            ' The label NikaiTiterey is the skip exit for this pass.
            For c = 1 To LineCount

                '通り芯に重なったCADデータを検索
                If CadData(c, 0) = 4 _
                And CadData(c, 8) = 2 _
                And CadData(c, 1) = CadData(c, 3) _
                And (CadData(c, 1) >= (TairyokuKabeSen2Y(d, 1) - SakuzuGosa) _
                And CadData(c, 1) <= (TairyokuKabeSen2Y(d, 1) + SakuzuGosa)) Then
                    ' Same short-segment rule as the other three passes.
                    If Miman900Chk = False Then
                        SumSyahen = Fix(Math.Sqrt(((CadData(c, 3) - CadData(c, 1)) ^ 2) + ((CadData(c, 4) - CadData(c, 2)) ^ 2)))
                        If SumSyahen < 899 Then
                            '黄色壁線が近接している時で連檣フラグがＴｒｕｅの時
                            If DFRenkabe = True Then
                                RenkabeDATAChk(0) = CadData(c, 0)                         '区別信号
                                RenkabeDATAChk(1) = CadData(c, 1)                         'ｘ１座標
                                RenkabeDATAChk(2) = CadData(c, 2)                         'ｙ１座標
                                RenkabeDATAChk(3) = CadData(c, 3)                         'ｘ２座標
                                RenkabeDATAChk(4) = CadData(c, 4)                         'ｙ２座標
                                RenkabeDATAChk(5) = CadData(c, 8)                         'Ｘ,Ｙ軸芯区別
                                RenkabeDATAChk(6) = CadData(c, 12)                        '色情報
                                '連壁とみなす
                                RenkabeChk()
                                If Renkabe = False Then
                                    GoTo NikaiTiterey
                                End If
                            Else
                                GoTo NikaiTiterey
                            End If
                        End If
                    End If
                    '黄色壁の中に含まれているかをチェック
                    If CadData(c, 2) >= (b - SakuzuGosa) _
                        And CadData(c, 4) >= (b - SakuzuGosa) _
                        And CadData(c, 2) <= (a + SakuzuGosa) _
                        And CadData(c, 4) <= (a + SakuzuGosa) Then

                        '壁線の長さを計算し加算
                        TairyokuKabeSen2Y(d, 2) = TairyokuKabeSen2Y(d, 2) + Fix(Math.Abs(CadData(c, 2) - CadData(c, 4)) * CadData(c, 9) * 10) / 100

                    End If
                Else
                    'ドレーンチェック
                    '通り芯に重なったドレーンを検索
                    If CadData(c, 0) = 41 _
                   And CadData(c, 8) = 2 _
                   And CadData(c, 1) = CadData(c, 3) _
                   And (CadData(c, 1) >= (TairyokuKabeSen2Y(d, 1) - SakuzuGosa) _
                   And CadData(c, 1) <= (TairyokuKabeSen2Y(d, 1) + SakuzuGosa)) Then

                    Else
                        GoTo NikaiTiterey
                    End If

                    ' Same 899 to 2001 window for type-41 segments with column 9 above 1.
                    SumSyahen = Fix(Math.Sqrt(((CadData(c, 3) - CadData(c, 1)) ^ 2) + ((CadData(c, 4) - CadData(c, 2)) ^ 2)))
                    If CadData(c, 9) > 1 Then
                        If SumSyahen < 899 Then
                            GoTo NikaiTiterey
                        ElseIf SumSyahen > 2001 Then
                            GoTo NikaiTiterey
                        End If
                    Else
                        If Miman900Chk = False Then

                            If SumSyahen < 899 Then

                                '黄色壁線が近接している時で連檣フラグがＴｒｕｅの時
                                If DFRenkabe = True Then
                                    RenkabeDATAChk(0) = CadData(c, 0)                         '区別信号
                                    RenkabeDATAChk(1) = CadData(c, 1)                         'ｘ１座標
                                    RenkabeDATAChk(2) = CadData(c, 2)                         'ｙ１座標
                                    RenkabeDATAChk(3) = CadData(c, 3)                         'ｘ２座標
                                    RenkabeDATAChk(4) = CadData(c, 4)                         'ｙ２座標
                                    RenkabeDATAChk(5) = CadData(c, 8)                         'Ｘ,Ｙ軸芯区別
                                    RenkabeDATAChk(6) = CadData(c, 12)                         '色情報
                                    '連壁とみなす
                                    RenkabeChk2()
                                    If Renkabe = False Then
                                        GoTo NikaiTiterey
                                    End If
                                Else
                                    GoTo NikaiTiterey
                                End If
                            End If
                        End If
                    End If

                    '黄色壁の中に含まれているかをチェック
                    If CadData(c, 2) >= (b - SakuzuGosa) _
                        And CadData(c, 4) >= (b - SakuzuGosa) _
                        And CadData(c, 2) <= (a + SakuzuGosa) _
                        And CadData(c, 4) <= (a + SakuzuGosa) Then

                        '壁線の長さを計算し加算
                        TairyokuKabeSen2Y(d, 3) = TairyokuKabeSen2Y(d, 3) + Fix(Math.Abs(CadData(c, 2) - CadData(c, 4)) * CadData(c, 5) * 10) / 100
                    End If
                End If
NikaiTiterey:
            Next
            '幅と山を加算して合算する　幅は代用　後であらためて山の加算を行う
            TairyokuKabeSen2Y(d, 4) = TairyokuKabeSen2Y(d, 2) + TairyokuKabeSen2Y(d, 3)
        Next
        'ＸＬ１Ｙのリスト作成
        Renkabehyoji = 0
        ' The floor-2 vertical merge pass uses SinData column 6 and rows with column 0 = 1.
        Naganzyo = 0
        For f = 1 To SinCount

            If SinData(f, 0) = 1 _
                And (SinData(f, 8) = 2 Or SinData(f, 8) = 5) _
                And SinData(f, 6) <> 0 Then


                '壁線表示位置位置が左方にあるかチェック
                For d = 0 To KabeSenCount2Y - 1
                    If TairyokuKabeSen2Y(d, 0) = SinData(f, 6) Then
                        '対象地を越していたら判定する
                        For c = 0 To KabeSenCount2Y - 1
                            If TairyokuKabeSen2Y(c, 0) = SinData(f, 9) Then
                                ' Refuse when the neighbour's total is not smaller, or when the
                                ' lines are more than 1000 apart; clear column 6 in either case.
                                If TairyokuKabeSen2Y(d, 4) <= TairyokuKabeSen2Y(c, 4) Then
                                    Renkabehyoji = 1
                                    SinData(f, 6) = 0
                                ElseIf Math.Abs(TairyokuKabeSen2Y(d, 1) - TairyokuKabeSen2Y(c, 1)) > 1000 Then
                                    Naganzyo = 1
                                    SinData(f, 6) = 0
                                Else
                                    If TairyokuKabeSen2Y(d, 8) = 0 Then
                                        '壁量の加算をそのまま移す
                                        TairyokuKabeSen2Y(d, 8) = TairyokuKabeSen2Y(d, 4) + TairyokuKabeSen2Y(c, 4)

                                    Else
                                        TairyokuKabeSen2Y(d, 8) = TairyokuKabeSen2Y(d, 8) + TairyokuKabeSen2Y(c, 4)

                                    End If
                                End If
                            End If
                        Next
                    End If
                Next
            End If
        Next
        If Renkabehyoji = 1 Then
            MessageBox.Show("２階Ｘ軸名通り芯（縦線）" + vbCr + _
                "耐力壁線と見なしたい通りより、" + vbCr + _
                "隣の壁線の壁量が大きいので、" + vbCr + _
                "存在壁量の合算を行わない通りがあります。", "情報", _
                MessageBoxButtons.OK, MessageBoxIcon.Information, _
                MessageBoxDefaultButton.Button1)

        End If

        If Naganzyo = 1 Then
            MessageBox.Show("２階Ｘ軸名通り芯（縦線）" + vbCr + _
                "耐力壁線と見なしたい通りより、" + vbCr + _
                "隣の壁線の位置が１ｍを超えているので、" + vbCr + _
                "存在壁量の合算を行わない通りがあります。", "情報", _
                MessageBoxButtons.OK, MessageBoxIcon.Information, _
                MessageBoxDefaultButton.Button1)

        End If
        'リストに世話に登録
        '１階X軸壁線
        maincad.ListBox2.Refresh()
        ' ListBox2 is refilled with this table's positions in row order. Items(0) and the last
        ' item are therefore the first and last rows extracted, and the end-line test below
        ' depends on that order.
        maincad.ListBox2.Items.Clear()

        ' Positions are re-encoded as column 1×10+500000 and decoded below with exact equality;
        ' this works because column 1 is already a whole number.
        For d = 0 To KabeSenCount1X - 1
            maincad.ListBox2.Items.Add(TairyokuKabeSen1X(d, 1) * 10 + 500000)
        Next


        'ＸＬ２の場合
        For d = 0 To KabeSenCount1X - 1
            ' A line qualifies on its own when column 4 reaches both column 6 and 400. Example:
            ' column 5 = 273 gives column 6 = 163.8, so a total of 450 qualifies and 380 does not.
            If TairyokuKabeSen1X(d, 4) >= TairyokuKabeSen1X(d, 6) And TairyokuKabeSen1X(d, 4) >= 400 Then
                ' Column 9 = 1 marks a qualifying line. Column 7 records 1 here because the line
                ' qualified on its own amount.
                TairyokuKabeSen1X(d, 7) = 1                                 '端壁かどうか ' ２状態　１：スタンダードタイプの中表　２：スタンダードタイプの端
                TairyokuKabeSen1X(d, 9) = 1
            ElseIf TairyokuKabeSen1X(d, 8) >= TairyokuKabeSen1X(d, 6) And TairyokuKabeSen1X(d, 8) >= 400 Then  '壁量に足し上げ表示
                ' A line that qualifies only through its merged total in column 8 still gets
                ' column 9 = 1. Column 7 becomes 2 when its position equals the first or last
                ' listed position, and 3 otherwise.
                If TairyokuKabeSen1X(d, 1) = ((Val(maincad.ListBox2.Items(0).ToString) - 500000) / 10) _
                    Or TairyokuKabeSen1X(d, 1) = ((Val(maincad.ListBox2.Items(maincad.ListBox2.Items.Count - 1).ToString) - 500000) / 10) Then
                    TairyokuKabeSen1X(d, 7) = 2
                Else
                    TairyokuKabeSen1X(d, 7) = 3
                End If
                TairyokuKabeSen1X(d, 9) = 1
            ElseIf TairyokuKabeSen1X(d, 1) = ((Val(maincad.ListBox2.Items(0).ToString) - 500000) / 10) _
                    Or TairyokuKabeSen1X(d, 1) = ((Val(maincad.ListBox2.Items(maincad.ListBox2.Items.Count - 1).ToString) - 500000) / 10) Then
                ' A non-qualifying line at either end of the list gets 2 in both columns 7 and 9.
                ' Every other non-qualifying line gets 3 in both. Column 9 is therefore 1 for
                ' qualifying lines, 2 for failing end lines, and 3 for failing interior lines.
                TairyokuKabeSen1X(d, 7) = 2                                 '端壁かどうか ' ２状態　１：スタンダードタイプの中表　２：スタンダードタイプの端
                TairyokuKabeSen1X(d, 9) = 2
            Else
                TairyokuKabeSen1X(d, 7) = 3
                TairyokuKabeSen1X(d, 9) = 3
            End If
        Next


        'ＸＬ１が数あればリストから消す
        For d = 0 To KabeSenCount1X - 1
            ' For lines with column 9 of 1 or 2, every horizontal SinData row at exactly this
            ' position gets column 10 = 1 and has its floor-1 merge request in column 5 cleared.
            ' Rows at other lines get column 10 = 0, and their requests are left as they are.
            If TairyokuKabeSen1X(d, 9) = 1 Or TairyokuKabeSen1X(d, 9) = 2 Then
                For f = 1 To SinCount
                    If SinData(f, 0) = 2 And TairyokuKabeSen1X(d, 1) = SinData(f, 2) Then
                        SinData(f, 10) = 1            'X軸名通り用　ＸＬ１無し
                        SinData(f, 5) = 0             '線の加算リセット
                    End If
                Next
            Else
                For f = 1 To SinCount
                    If SinData(f, 0) = 2 And TairyokuKabeSen1X(d, 1) = SinData(f, 2) Then
                        SinData(f, 10) = 0            'X軸名通り用　ＸＬ１無し
                    End If
                Next

            End If
        Next


        '存在壁線近接計算　不要な壁線の排除
        For c = maincad.ListBox2.Items.Count - 1 To 1 Step -1
            ' Spacing search for horizontal lines. For each list item, from the last down to the
            ' second, the first qualifying row at that position looks backwards through earlier
            ' items for the nearest qualifying line. Item 0 is never searched from, so its column
            ' 10 stays 0.
            For d = 0 To KabeSenCount1X - 1
                If TairyokuKabeSen1X(d, 1) = ((Val(maincad.ListBox2.Items(c).ToString) - 500000) / 10) _
                    And (TairyokuKabeSen1X(d, 9) = 1 Or TairyokuKabeSen1X(d, 9) = 2) Then
                    For f = c - 1 To 0 Step -1
                        For g = 0 To KabeSenCount1X - 1
                            If TairyokuKabeSen1X(g, 1) = ((Val(maincad.ListBox2.Items(f).ToString) - 500000) / 10) _
                                And (TairyokuKabeSen1X(g, 9) = 1 Or TairyokuKabeSen1X(g, 9) = 2) Then
                                ' Column 10 holds the spacing divided by 1000: positions 3640 and
                                ' 1820 give 1.82. Two qualifying rows at the same position give 0.
                                TairyokuKabeSen1X(d, 10) = Math.Abs(TairyokuKabeSen1X(d, 1) - TairyokuKabeSen1X(g, 1)) / 1000
                                ' The GoTo leaves both inner searches and the row loop at once.
                                ' Only one row per list item receives a spacing, and the next item
                                ' is then processed.
                                GoTo NikaiTireru1X
                            End If
                        Next
                    Next
                End If
            Next
NikaiTireru1X:
        Next


        'リストに世話に登録
        '１階Y軸壁線
        maincad.ListBox2.Refresh()
        maincad.ListBox2.Items.Clear()

        ' Rebuilds the list with the floor-1 vertical positions, in row order, for the end-line
        ' tests and the spacing search below.
        For d = 0 To KabeSenCount1Y - 1
            maincad.ListBox2.Items.Add(TairyokuKabeSen1Y(d, 1) * 10 + 500000)
        Next


        'ＸＬ２の場合
        For d = 0 To KabeSenCount1Y - 1
            ' Same thresholds: the line's own total, or failing that its merged total, must reach
            ' both column 6 and 400.
            If TairyokuKabeSen1Y(d, 4) >= TairyokuKabeSen1Y(d, 6) And TairyokuKabeSen1Y(d, 4) >= 400 Then
                TairyokuKabeSen1Y(d, 7) = 1                                 '端壁かどうか ' ２状態　１：スタンダードタイプの中表　２：スタンダードタイプの端
                TairyokuKabeSen1Y(d, 9) = 1
            ElseIf TairyokuKabeSen1Y(d, 8) >= TairyokuKabeSen1Y(d, 6) And TairyokuKabeSen1Y(d, 8) >= 400 Then  '壁量に足し上げ表示
                If TairyokuKabeSen1Y(d, 1) = ((Val(maincad.ListBox2.Items(0).ToString) - 500000) / 10) _
                    Or TairyokuKabeSen1Y(d, 1) = ((Val(maincad.ListBox2.Items(maincad.ListBox2.Items.Count - 1).ToString) - 500000) / 10) Then
                    TairyokuKabeSen1Y(d, 7) = 2
                Else
                    TairyokuKabeSen1Y(d, 7) = 3
                End If
                TairyokuKabeSen1Y(d, 9) = 1
            ElseIf TairyokuKabeSen1Y(d, 1) = ((Val(maincad.ListBox2.Items(0).ToString) - 500000) / 10) _
                    Or TairyokuKabeSen1Y(d, 1) = ((Val(maincad.ListBox2.Items(maincad.ListBox2.Items.Count - 1).ToString) - 500000) / 10) Then
                TairyokuKabeSen1Y(d, 7) = 2                                 '端壁かどうか ' ２状態　１：スタンダードタイプの中表　２：スタンダードタイプの端
                TairyokuKabeSen1Y(d, 9) = 2
            Else
                TairyokuKabeSen1Y(d, 7) = 3
                TairyokuKabeSen1Y(d, 9) = 3
            End If
        Next


        'ＸＬ１が数あればリストから消す
        For d = 0 To KabeSenCount1Y - 1
            ' Qualifying or end vertical lines set SinData column 10 = 1 and clear column 5 on
            ' rows at exactly this column-1 position.
            If TairyokuKabeSen1Y(d, 9) = 1 Or TairyokuKabeSen1Y(d, 9) = 2 Then
                For f = 1 To SinCount
                    If SinData(f, 0) = 1 And TairyokuKabeSen1Y(d, 1) = SinData(f, 1) Then
                        SinData(f, 10) = 1            'Y軸名通り用　ＸＬ１無し
                        SinData(f, 5) = 0             '線の加算リセット
                    End If
                Next
            Else
                For f = 1 To SinCount
                    If SinData(f, 0) = 1 And TairyokuKabeSen1Y(d, 1) = SinData(f, 1) Then
                        SinData(f, 10) = 0            'X軸名通り用　ＸＬ１無し
                    End If
                Next

            End If
        Next


        '存在壁線近接計算　不要な壁線の排除
        For c = 0 To maincad.ListBox2.Items.Count - 2
            ' Vertical lines search forward instead. Each list item, from the first up to the
            ' second last, looks through later items, so each qualifying line gets the distance to
            ' the next qualifying line after it, and the last item keeps 0.
            For d = 0 To KabeSenCount1Y - 1
                If TairyokuKabeSen1Y(d, 1) = ((Val(maincad.ListBox2.Items(c).ToString) - 500000) / 10) _
                    And (TairyokuKabeSen1Y(d, 9) = 1 Or TairyokuKabeSen1Y(d, 9) = 2) Then
                    For f = c + 1 To maincad.ListBox2.Items.Count - 1
                        For g = 0 To KabeSenCount1Y - 1
                            If TairyokuKabeSen1Y(g, 1) = ((Val(maincad.ListBox2.Items(f).ToString) - 500000) / 10) _
                                And (TairyokuKabeSen1Y(g, 9) = 1 Or TairyokuKabeSen1Y(g, 9) = 2) Then
                                ' For example, positions 0 and 2730 give 2.73.
                                TairyokuKabeSen1Y(d, 10) = Math.Abs(TairyokuKabeSen1Y(d, 1) - TairyokuKabeSen1Y(g, 1)) / 1000
                                GoTo NikaiTireru1Y
                            End If
                        Next
                    Next
                End If
            Next
NikaiTireru1Y:
        Next

        'リストに世話に登録
        '２階X軸壁線
        maincad.ListBox2.Refresh()
        maincad.ListBox2.Items.Clear()

        ' Rebuilds the list with the floor-2 horizontal positions for the tests below.
        For d = 0 To KabeSenCount2X - 1
            maincad.ListBox2.Items.Add(TairyokuKabeSen2X(d, 1) * 10 + 500000)
        Next


        'ＸＬ２の場合
        For d = 0 To KabeSenCount2X - 1
            ' Same classification as floor 1, applied to floor-2 totals and merged totals.
            If TairyokuKabeSen2X(d, 4) >= TairyokuKabeSen2X(d, 6) And TairyokuKabeSen2X(d, 4) >= 400 Then
                TairyokuKabeSen2X(d, 7) = 1                                 '端壁かどうか ' ２状態　１：スタンダードタイプの中表　２：スタンダードタイプの端
                TairyokuKabeSen2X(d, 9) = 1
            ElseIf TairyokuKabeSen2X(d, 8) >= TairyokuKabeSen2X(d, 6) And TairyokuKabeSen2X(d, 8) >= 400 Then  '壁量に足し上げ表示
                If TairyokuKabeSen2X(d, 1) = ((Val(maincad.ListBox2.Items(0).ToString) - 500000) / 10) _
                    Or TairyokuKabeSen2X(d, 1) = ((Val(maincad.ListBox2.Items(maincad.ListBox2.Items.Count - 1).ToString) - 500000) / 10) Then
                    TairyokuKabeSen2X(d, 7) = 2
                Else
                    TairyokuKabeSen2X(d, 7) = 3
                End If
                TairyokuKabeSen2X(d, 9) = 1
            ElseIf TairyokuKabeSen2X(d, 1) = ((Val(maincad.ListBox2.Items(0).ToString) - 500000) / 10) _
                    Or TairyokuKabeSen2X(d, 1) = ((Val(maincad.ListBox2.Items(maincad.ListBox2.Items.Count - 1).ToString) - 500000) / 10) Then
                TairyokuKabeSen2X(d, 7) = 2                                 '端壁かどうか ' ２状態　１：スタンダードタイプの中表　２：スタンダードタイプの端
                TairyokuKabeSen2X(d, 9) = 2
            Else
                TairyokuKabeSen2X(d, 7) = 3
                TairyokuKabeSen2X(d, 9) = 3
            End If
        Next


        'ＸＬ１が数あればリストから消す
        For d = 0 To KabeSenCount2X - 1
            ' Floor-2 results go to SinData column 11, and the floor-2 merge request in column 6
            ' is cleared. Floor-1 columns 10 and 5 are untouched.
            If TairyokuKabeSen2X(d, 9) = 1 Or TairyokuKabeSen2X(d, 9) = 2 Then
                For f = 1 To SinCount
                    If SinData(f, 0) = 2 And TairyokuKabeSen2X(d, 1) = SinData(f, 2) Then
                        SinData(f, 11) = 1            'X軸名通り用　ＸＬ１無し
                        SinData(f, 6) = 0             '線の加算リセット
                    End If
                Next
            Else
                For f = 1 To SinCount
                    If SinData(f, 0) = 2 And TairyokuKabeSen2X(d, 1) = SinData(f, 2) Then
                        SinData(f, 11) = 0            'X軸名通り用　ＸＬ１無し
                    End If
                Next

            End If
        Next


        '存在壁線近接計算　不要な壁線の排除
        For c = maincad.ListBox2.Items.Count - 1 To 1 Step -1
            ' Backward search, as for floor-1 horizontal lines: the distance to the nearest
            ' qualifying earlier item, divided by 1000.
            For d = 0 To KabeSenCount2X - 1
                If TairyokuKabeSen2X(d, 1) = ((Val(maincad.ListBox2.Items(c).ToString) - 500000) / 10) _
                    And (TairyokuKabeSen2X(d, 9) = 1 Or TairyokuKabeSen2X(d, 9) = 2) Then
                    For f = c - 1 To 0 Step -1
                        For g = 0 To KabeSenCount2X - 1
                            If TairyokuKabeSen2X(g, 1) = ((Val(maincad.ListBox2.Items(f).ToString) - 500000) / 10) _
                                And (TairyokuKabeSen2X(g, 9) = 1 Or TairyokuKabeSen2X(g, 9) = 2) Then
                                TairyokuKabeSen2X(d, 10) = Math.Abs(TairyokuKabeSen2X(d, 1) - TairyokuKabeSen2X(g, 1)) / 1000
                                GoTo NikaiTireru2X
                            End If
                        Next
                    Next
                End If
            Next
NikaiTireru2X:
        Next


        'リストに世話に登録
        '２階Y軸壁線
        maincad.ListBox2.Refresh()
        maincad.ListBox2.Items.Clear()

        ' The final refill leaves ListBox2 holding the floor-2 vertical positions when the
        ' procedure returns.
        For d = 0 To KabeSenCount2Y - 1
            maincad.ListBox2.Items.Add(TairyokuKabeSen2Y(d, 1) * 10 + 500000)
        Next


        'ＸＬ２の場合
        For d = 0 To KabeSenCount2Y - 1
            ' Same two thresholds and the same end-line test, applied to the floor-2 vertical
            ' rows.
            If TairyokuKabeSen2Y(d, 4) >= TairyokuKabeSen2Y(d, 6) And TairyokuKabeSen2Y(d, 4) >= 400 Then
                TairyokuKabeSen2Y(d, 7) = 1                                 '端壁かどうか ' ２状態　１：スタンダードタイプの中表　２：スタンダードタイプの端
                TairyokuKabeSen2Y(d, 9) = 1
            ElseIf TairyokuKabeSen2Y(d, 8) >= TairyokuKabeSen2Y(d, 6) And TairyokuKabeSen2Y(d, 8) >= 400 Then  '壁量に足し上げ表示
                If TairyokuKabeSen2Y(d, 1) = ((Val(maincad.ListBox2.Items(0).ToString) - 500000) / 10) _
                    Or TairyokuKabeSen2Y(d, 1) = ((Val(maincad.ListBox2.Items(maincad.ListBox2.Items.Count - 1).ToString) - 500000) / 10) Then
                    TairyokuKabeSen2Y(d, 7) = 2
                Else
                    TairyokuKabeSen2Y(d, 7) = 3
                End If
                TairyokuKabeSen2Y(d, 9) = 1
            ElseIf TairyokuKabeSen2Y(d, 1) = ((Val(maincad.ListBox2.Items(0).ToString) - 500000) / 10) _
                    Or TairyokuKabeSen2Y(d, 1) = ((Val(maincad.ListBox2.Items(maincad.ListBox2.Items.Count - 1).ToString) - 500000) / 10) Then
                TairyokuKabeSen2Y(d, 7) = 2                                 '端壁かどうか ' ２状態　１：スタンダードタイプの中表　２：スタンダードタイプの端
                TairyokuKabeSen2Y(d, 9) = 2
            Else
                TairyokuKabeSen2Y(d, 7) = 3
                TairyokuKabeSen2Y(d, 9) = 3
            End If
        Next


        'ＸＬ１が数あればリストから消す
        For d = 0 To KabeSenCount2Y - 1
            ' Qualifying or end floor-2 vertical lines set SinData column 11 = 1 and clear column
            ' 6 at exactly matching column-1 positions.
            If TairyokuKabeSen2Y(d, 9) = 1 Or TairyokuKabeSen2Y(d, 9) = 2 Then
                For f = 1 To SinCount
                    If SinData(f, 0) = 1 And TairyokuKabeSen2Y(d, 1) = SinData(f, 1) Then
                        SinData(f, 11) = 1            'Y軸名通り用　ＸＬ１無し
                        SinData(f, 6) = 0             '線の加算リセット
                    End If
                Next
            Else
                For f = 1 To SinCount
                    If SinData(f, 0) = 1 And TairyokuKabeSen2Y(d, 1) = SinData(f, 1) Then
                        SinData(f, 11) = 0            'X軸名通り用　ＸＬ１無し
                    End If
                Next

            End If
        Next

        '存在壁線近接計算　不要な壁線の排除
        For c = 0 To maincad.ListBox2.Items.Count - 2
            ' Forward search, as for floor-1 vertical lines: the distance to the next qualifying
            ' later item, divided by 1000. The last item keeps 0.
            For d = 0 To KabeSenCount2Y - 1
                If TairyokuKabeSen2Y(d, 1) = ((Val(maincad.ListBox2.Items(c).ToString) - 500000) / 10) _
                    And (TairyokuKabeSen2Y(d, 9) = 1 Or TairyokuKabeSen2Y(d, 9) = 2) Then
                    For f = c + 1 To maincad.ListBox2.Items.Count - 1
                        For g = 0 To KabeSenCount2Y - 1
                            If TairyokuKabeSen2Y(g, 1) = ((Val(maincad.ListBox2.Items(f).ToString) - 500000) / 10) _
                                And (TairyokuKabeSen2Y(g, 9) = 1 Or TairyokuKabeSen2Y(g, 9) = 2) Then
                                TairyokuKabeSen2Y(d, 10) = Math.Abs(TairyokuKabeSen2Y(d, 1) - TairyokuKabeSen2Y(g, 1)) / 1000
                                GoTo NikaiTireru2Y
                            End If
                        Next
                    Next
                End If
            Next
NikaiTireru2Y:
        Next

    End Sub



End Module
