' Measures where drawing lines from CadData cross one or two measuring segments, and reduces those
' crossings to at most four labelled spans. For each segment, stored as a point pair in XWidth3
' and YWidth3, each CadData line of type 13 with the current Kaisu is intersected with the
' segment's infinite line, one group number at a time, and maincad.ListBox2 holds the encoded
' crossing coordinates as a scratch list. Consecutive crossings become pairs, and each pair is
' kept with the label from column 10 and the rate from column 6 of the CadData line. When the
' first segment is horizontal, pairs with the same label are merged into one span per label. The
' two segments are then compared by rate-weighted total length, and the smaller set is written to
' the shared XWidth1, YukaBango and YukaGoseiBairitu arrays.
Imports System.Runtime.InteropServices
Imports System.Math

Partial Module Module1

    ''' <summary>
    ''' Reads XWidth3/YWidth3 points 0 to 3, CadData rows 1 to LineCount, YukaGoseiCount and Kaisu.
    ''' The result is left in XWidth1(0..7) as four coordinate pairs, with the matching labels in
    ''' YukaBango(0..3) and the rates in YukaGoseiBairitu(0..3). When points 0 and 1 are not
    ''' horizontal, only the resets at the start take effect.
    ''' </summary>
    Public Sub YukaHaniSanteiXhoko()
        Dim a As Double
        Dim b As Double
        Dim c As Double
        Dim d As Double
        Dim i As Double
        Dim j As Double
        Dim k As Double
        Dim m As Single = 0
        Dim geno As String = ""
        ' Ten slots per segment, one per crossing pair: the suffix-less arrays and
        ' tata/tatb/tatc/tatd hold segment 0 (LP = 0), and the "2" arrays and tatxc/tatyc hold
        ' segment 1. Slots that are never filled stay Nothing.
        Dim Yukamoji1(9) As Object
        Dim tYuka_goseibairitu(9) As Object
        Dim Yukamoji2(9) As Object
        Dim tYuka_goseibairitu2(9) As Object
        Dim tata(9) As Object
        Dim tatb(9) As Object
        Dim tatc(9) As Object
        Dim tatd(9) As Object
        Dim tatxc1(9) As Object
        Dim tatyc1(9) As Object
        Dim tatxc2(9) As Object
        Dim tatyc2(9) As Object
        Dim dx1 As Double
        Dim dy1 As Double
        Dim dx2 As Double
        Dim dy2 As Double
        Dim LL As Integer
        Dim LP As Integer
        Dim Kk As Integer
        Dim jj As Integer
        Dim masuno As Integer
        Dim lnn As Integer
        ' Counts the distinct labels already given a group slot, from 1 to 4, while the pairs of
        ' one segment are merged.
        Dim kosu As Object
        Dim xc As Double
        Dim yc As Double
        Dim x1 As Object
        Dim y1 As Object
        Dim x2 As Object
        Dim y2 As Object
        Dim x3 As Object
        Dim y3 As Object
        Dim x4 As Object
        Dim y4 As Object
        ' Four group slots per segment, for the label and rate of each merged span. Group n uses
        ' coordinate pair 2n and 2n+1 of XWidth1 (segment 0) or XWidth2 (segment 1).
        Dim YukamojixA(3) As Object
        Dim YukaGoseiBairituX(3) As Object
        Dim YukamojixB(3) As Object
        Dim YukaGoseiBairituY(3) As Object

        ' LLL and MMM are only reset here, so callers that read them after this call see zero.
        LLL = 0
        MMM = 0
        masuno = 0

        ' Clearing all eight entries means any group slot that no pair fills reads as a
        ' zero-length span (0, 0) in the comparison near the end.
        For LL = 0 To 7
            XWidth1(LL) = 0
            YWidth1(LL) = 0
            XWidth2(LL) = 0
            YWidth2(LL) = 0
        Next LL

        For LL = 0 To 3
            YukamojixA(LL) = 0
            YukaGoseiBairituX(LL) = 0
            YukamojixB(LL) = 0
            YukaGoseiBairituY(LL) = 0
        Next LL

        ' Tolerance on the determinant below; anything smaller counts as parallel lines, which
        ' have no single crossing point.
        Dim EPS As Double = 0.000001

        '垂直線判定
        For LP = 0 To 1

            ' lnn restarts only per segment, not per group number Kk, so pairs from every Kk pass
            ' fill the same ten slots one after another until the cap is reached.
            lnn = 0
            '点を二つ取り出し
            x1 = XWidth3(LP * 2)
            y1 = YWidth3(LP * 2)
            x2 = XWidth3(LP * 2 + 1)
            y2 = YWidth3(LP * 2 + 1)

            ' The measuring line is taken as a*x + c*y + i = 0. Here a = -dy1 and c = dx1, and i
            ' is the cross product of the two end points, so both points satisfy the equation.
            dx1 = x2 - x1
            dy1 = y2 - y1
            a = -dy1
            c = dx1
            i = x1 * y2 - x2 * y1

            ' Crossings are gathered separately for each group number from 1 to YukaGoseiCount, so
            ' a pair is never formed from lines with different numbers in column 9.
            For Kk = 1 To YukaGoseiCount

                ' ListBox2 is cleared at the start of every pass, which keeps the crossings of one
                ' group number apart from the next.
                maincad.ListBox2.Refresh()
                maincad.ListBox2.Items.Clear()

                For LL = 1 To LineCount

                    ' Only rows whose column 0 is 13, column 8 equals Kaisu and column 9 equals
                    ' the current group number take part. Every other row falls through to
                    ' NextLine.
                    If CadData(LL, 0) = 13 And CadData(LL, 8) = Kaisu And CadData(LL, 9) = Kk Then

                        x3 = CadData(LL, 1)
                        y3 = CadData(LL, 2)
                        x4 = CadData(LL, 3)
                        y4 = CadData(LL, 4)

                        dx2 = x4 - x3
                        dy2 = y4 - y3
                        ' The drawing line is written the same way, as b*x + d*y + j = 0, so the
                        ' two equations form a 2x2 system with determinant k.
                        b = -dy2
                        d = dx2
                        j = x3 * y4 - x4 * y3
                        '行列式
                        k = a * d - b * c

                        ' A determinant near zero means the lines are parallel or coincide. The
                        ' row is skipped, because the division below would have no meaningful
                        ' result.
                        If Abs(k) < EPS Then
                            GoTo NextLine
                        End If

                        '交点座標を求めます。
                        xc = Fix((c * j - d * i) / k)
                        ' Cramer's rule on the two line equations, with Fix truncating toward
                        ' zero. For example, lines y = 0 (through (0,0),(10,0)) and x = 5 (through
                        ' (5,-3),(5,3)) give k = -60 and xc = -300 / -60 = 5, yc = 0.
                        yc = Fix((b * i - a * j) / k)

                        'Line 上にある点をListBox2 に登録(個数が偶数)
                        If CadData(LL, 1) < CadData(LL, 3) Then
                            ' The crossing must lie strictly between the drawing line's end x
                            ' values, so a crossing exactly at an end point is dropped. When both
                            ' ends share one x, no x test is made. Only the drawing line's extent
                            ' is tested; the measuring line is treated as unbounded.
                            If xc <= CadData(LL, 1) Or CadData(LL, 3) <= xc Then
                                GoTo NextLine
                            End If
                        ElseIf CadData(LL, 1) > CadData(LL, 3) Then
                            If xc <= CadData(LL, 3) Or CadData(LL, 1) <= xc Then
                                GoTo NextLine
                            End If
                        End If

                        ' The same strict test for y. A horizontal drawing line skips this check,
                        ' just as a vertical one skips the x check.
                        If CadData(LL, 2) < CadData(LL, 4) Then
                            If yc <= CadData(LL, 2) Or CadData(LL, 4) <= yc Then
                                GoTo NextLine
                            End If
                        ElseIf CadData(LL, 2) > CadData(LL, 4) Then
                            If yc <= CadData(LL, 4) Or CadData(LL, 2) <= yc Then
                                GoTo NextLine
                            End If
                        End If

                        ' These are overwritten by each accepted row, so every pair stored from
                        ' this pass gets the label and rate of the last accepted row.
                        geno = CadData(LL, 10)
                        m = CadData(LL, 6)

                        '建具幅(ドア幅)
                        If YWidth3(0) = YWidth3(1) Then
                            ' The orientation test always uses points 0 and 1, for both segments.
                            ' A horizontal first segment records x and a vertical one records y,
                            ' while a slanted one records nothing. The value is stored as
                            ' coordinate*10 + 500000, for example xc = 1234 becomes 512340, and is
                            ' decoded when read back.
                            maincad.ListBox2.Items.Add(xc * 10 + 500000)
                        ElseIf XWidth3(0) = XWidth3(1) Then
                            maincad.ListBox2.Items.Add(yc * 10 + 500000)
                        End If
                    End If
NextLine:
                Next LL

                ' Fewer than two crossings cannot form a span, so this pass adds nothing. With an
                ' odd count the last crossing is ignored, for example 5 items give Fix(5/2) = 2
                ' pairs.
                If maincad.ListBox2.Items.Count >= 2 Then

                    masuno = Fix(maincad.ListBox2.Items.Count / 2)

                    'ListBox2 からデータをtata(I),tatb(I)に取り出し
                    For jj = 1 To masuno
                        ' Pair jj uses items jj*2-2 and jj*2-1, so items (0,1), (2,3) and so on
                        ' become the two ends of one span, in the order ListBox2 holds them.
                        If LP = 0 Then
                            ' At most ten pairs are kept per segment; any further pairs, whatever
                            ' their group number, are dropped.
                            If lnn < 10 Then
                                Yukamoji1(lnn) = geno
                                tYuka_goseibairitu(lnn) = m

                                If YWidth3(0) = YWidth3(1) Then
                                    ' Reverses the encoding, for example Val("512340") = 512340,
                                    ' then (512340 - 500000) / 10 = 1234.
                                    tata(lnn) = (Val(maincad.ListBox2.Items(jj * 2 - 2).ToString()) - 500000) / 10
                                    tatb(lnn) = (Val(maincad.ListBox2.Items(jj * 2 - 1).ToString()) - 500000) / 10
                                ElseIf XWidth3(0) = XWidth3(1) Then
                                    tatc(lnn) = (Val(maincad.ListBox2.Items(jj * 2 - 2).ToString()) - 500000) / 10
                                    tatd(lnn) = (Val(maincad.ListBox2.Items(jj * 2 - 1).ToString()) - 500000) / 10
                                End If
                                lnn = lnn + 1
                            End If
                        ElseIf LP = 1 Then
                            ' Segment 1 fills its own arrays with the same ten-slot cap, and
                            ' starts again at slot 0 because lnn was reset at the top of the LP
                            ' loop.
                            If lnn < 10 Then
                                Yukamoji2(lnn) = geno
                                tYuka_goseibairitu2(lnn) = m

                                If YWidth3(0) = YWidth3(1) Then
                                    ' With a horizontal first segment, segment 1's pairs go into
                                    ' tatxc1/tatyc1, which the merge step further down reads.
                                    tatxc1(lnn) = (Val(maincad.ListBox2.Items(jj * 2 - 2).ToString()) - 500000) / 10
                                    tatyc1(lnn) = (Val(maincad.ListBox2.Items(jj * 2 - 1).ToString()) - 500000) / 10
                                ElseIf XWidth3(0) = XWidth3(1) Then
                                    tatxc2(lnn) = (Val(maincad.ListBox2.Items(jj * 2 - 2).ToString()) - 500000) / 10
                                    tatyc2(lnn) = (Val(maincad.ListBox2.Items(jj * 2 - 1).ToString()) - 500000) / 10
                                End If
                                lnn = lnn + 1
                            End If
                        End If
                    Next jj
                End If

            Next Kk

        Next LP


        '建具幅(ドア幅)
        If YWidth3(0) = YWidth3(1) Then

            ' The merge runs only for a horizontal first segment. Entry 0 always opens group 0,
            ' and its start and end are copied as they are.
            XWidth1(0) = tata(0)
            XWidth1(1) = tatb(0)
            YukamojixA(0) = Yukamoji1(0)
            YukaGoseiBairituX(0) = tYuka_goseibairitu(0)
            ' kosu records how many group slots are taken; the branches below use it to pick the
            ' next free slot.
            kosu = 1
            ' Later entries with the same label add their lengths to the end coordinate of group
            ' 0. For example, entry 0 = 100..300 and entry 3 = 500..650 with the same label give
            ' XWidth1(1) = 300 + 150 = 450, so |100 - 450| = 350 is the combined length.
            For LP = 1 To 9
                If Yukamoji1(0) = Yukamoji1(LP) Then
                    '幅1
                    XWidth1(1) = XWidth1(1) + Abs(tata(LP) - tatb(LP))
                End If
            Next LP

            '異なるなら幅2保存
            If Yukamoji1(0) = Yukamoji1(1) Then
            ElseIf Yukamoji1(1) = 0 Then
            Else
                ' Entry 1 opens group 1 only when its label differs from entry 0 and is not 0. An
                ' unfilled slot holds Nothing, which compares equal to 0 and is skipped. Only
                ' slots after it are summed, because any earlier slot with its label would have
                ' opened the group instead.
                XWidth1(2) = tata(1)
                XWidth1(3) = tatb(1)
                YukamojixA(1) = Yukamoji1(1)
                YukaGoseiBairituX(1) = tYuka_goseibairitu(1)
                kosu = kosu + 1

                For LP = 2 To 9
                    If Yukamoji1(1) = Yukamoji1(LP) Then
                        '幅1
                        XWidth1(3) = XWidth1(3) + Abs(tata(LP) - tatb(LP))
                    End If
                Next LP
            End If

            ' Entry 2 opens a group only if no earlier entry has its label, and it goes into
            ' whichever slot comes next: slot 1 if entry 1 was skipped, otherwise slot 2.
            If Yukamoji1(0) = Yukamoji1(2) Then
            ElseIf Yukamoji1(1) = Yukamoji1(2) Then
            ElseIf Yukamoji1(2) = 0 Then
            ElseIf kosu = 1 Then
                '幅3　3個目の幅データを登録
                XWidth1(2) = tata(2)
                XWidth1(3) = tatb(2)
                YukamojixA(1) = Yukamoji1(2)
                YukaGoseiBairituX(1) = tYuka_goseibairitu(2)
                kosu = kosu + 1

                For LP = 3 To 9
                    If Yukamoji1(2) = Yukamoji1(LP) Then
                        '幅1
                        XWidth1(3) = XWidth1(3) + Abs(tata(LP) - tatb(LP))
                    End If
                Next LP
            ElseIf kosu = 2 Then
                '幅3　3個目の幅データを登録
                XWidth1(4) = tata(2)
                XWidth1(5) = tatb(2)
                YukamojixA(2) = Yukamoji1(2)
                YukaGoseiBairituX(2) = tYuka_goseibairitu(2)
                kosu = kosu + 1

                For LP = 3 To 9
                    If Yukamoji1(2) = Yukamoji1(LP) Then
                        '幅1
                        XWidth1(5) = XWidth1(5) + Abs(tata(LP) - tatb(LP))
                    End If
                Next LP
            End If

            ' Entry 3 can reach kosu = 3 and fill the last slot, group 3 at XWidth1(6..7).
            If Yukamoji1(0) = Yukamoji1(3) Then
            ElseIf Yukamoji1(1) = Yukamoji1(3) Then
            ElseIf Yukamoji1(2) = Yukamoji1(3) Then
            ElseIf Yukamoji1(3) = 0 Then
            ElseIf kosu = 1 Then
                '幅3　3個目の幅データを登録
                XWidth1(2) = tata(3)
                XWidth1(3) = tatb(3)
                YukamojixA(1) = Yukamoji1(3)
                YukaGoseiBairituX(1) = tYuka_goseibairitu(3)
                kosu = kosu + 1

                For LP = 4 To 9
                    If Yukamoji1(3) = Yukamoji1(LP) Then
                        '幅1
                        XWidth1(3) = XWidth1(3) + Abs(tata(LP) - tatb(LP))
                    End If
                Next LP
            ElseIf kosu = 2 Then
                '幅3　3個目の幅データを登録
                XWidth1(4) = tata(3)
                XWidth1(5) = tatb(3)
                YukamojixA(2) = Yukamoji1(3)
                YukaGoseiBairituX(2) = tYuka_goseibairitu(3)
                kosu = kosu + 1

                For LP = 4 To 9
                    If Yukamoji1(3) = Yukamoji1(LP) Then
                        '幅1
                        XWidth1(5) = XWidth1(5) + Abs(tata(LP) - tatb(LP))
                    End If
                Next LP
            ElseIf kosu = 3 Then
                '幅3　3個目の幅データを登録
                XWidth1(6) = tata(3)
                XWidth1(7) = tatb(3)
                YukamojixA(3) = Yukamoji1(3)
                YukaGoseiBairituX(3) = tYuka_goseibairitu(3)
                kosu = kosu + 1

                For LP = 4 To 9
                    If Yukamoji1(3) = Yukamoji1(LP) Then
                        '幅1
                        XWidth1(7) = XWidth1(7) + Abs(tata(LP) - tatb(LP))
                    End If
                Next LP
            End If

            ' Entries 4 to 6 follow the same pattern. Once kosu is 4 no branch matches, so a fifth
            ' distinct label is dropped.
            If Yukamoji1(0) = Yukamoji1(4) Then
            ElseIf Yukamoji1(1) = Yukamoji1(4) Then
            ElseIf Yukamoji1(2) = Yukamoji1(4) Then
            ElseIf Yukamoji1(3) = Yukamoji1(4) Then
            ElseIf Yukamoji1(4) = 0 Then
            ElseIf kosu = 1 Then
                '幅3　3個目の幅データを登録
                XWidth1(2) = tata(4)
                XWidth1(3) = tatb(4)
                YukamojixA(1) = Yukamoji1(4)
                YukaGoseiBairituX(1) = tYuka_goseibairitu(4)
                kosu = kosu + 1

                For LP = 5 To 9
                    If Yukamoji1(4) = Yukamoji1(LP) Then
                        '幅1
                        XWidth1(3) = XWidth1(3) + Abs(tata(LP) - tatb(LP))
                    End If
                Next LP
            ElseIf kosu = 2 Then
                '幅3　3個目の幅データを登録
                XWidth1(4) = tata(4)
                XWidth1(5) = tatb(4)
                YukamojixA(2) = Yukamoji1(4)
                YukaGoseiBairituX(2) = tYuka_goseibairitu(4)
                kosu = kosu + 1

                For LP = 5 To 9
                    If Yukamoji1(4) = Yukamoji1(LP) Then
                        '幅1
                        XWidth1(5) = XWidth1(5) + Abs(tata(LP) - tatb(LP))
                    End If
                Next LP
            ElseIf kosu = 3 Then
                '幅3　3個目の幅データを登録
                XWidth1(6) = tata(4)
                XWidth1(7) = tatb(4)
                YukamojixA(3) = Yukamoji1(4)
                YukaGoseiBairituX(3) = tYuka_goseibairitu(4)
                kosu = kosu + 1

                For LP = 5 To 9
                    If Yukamoji1(4) = Yukamoji1(LP) Then
                        '幅1
                        XWidth1(7) = XWidth1(7) + Abs(tata(LP) - tatb(LP))
                    End If
                Next LP
            End If

            If Yukamoji1(0) = Yukamoji1(5) Then
            ElseIf Yukamoji1(1) = Yukamoji1(5) Then
            ElseIf Yukamoji1(2) = Yukamoji1(5) Then
            ElseIf Yukamoji1(3) = Yukamoji1(5) Then
            ElseIf Yukamoji1(4) = Yukamoji1(5) Then
            ElseIf Yukamoji1(5) = 0 Then
            ElseIf kosu = 1 Then
                '幅3　3個目の幅データを登録
                XWidth1(2) = tata(5)
                XWidth1(3) = tatb(5)
                YukamojixA(1) = Yukamoji1(5)
                YukaGoseiBairituX(1) = tYuka_goseibairitu(5)
                kosu = kosu + 1

                For LP = 6 To 9
                    If Yukamoji1(5) = Yukamoji1(LP) Then
                        '幅1
                        XWidth1(3) = XWidth1(3) + Abs(tata(LP) - tatb(LP))
                    End If
                Next LP
            ElseIf kosu = 2 Then
                '幅3　3個目の幅データを登録
                XWidth1(4) = tata(5)
                XWidth1(5) = tatb(5)
                YukamojixA(2) = Yukamoji1(5)
                YukaGoseiBairituX(2) = tYuka_goseibairitu(5)
                kosu = kosu + 1

                For LP = 6 To 9
                    If Yukamoji1(5) = Yukamoji1(LP) Then
                        '幅1
                        XWidth1(5) = XWidth1(5) + Abs(tata(LP) - tatb(LP))
                    End If
                Next LP
            ElseIf kosu = 3 Then
                '幅3　3個目の幅データを登録
                XWidth1(6) = tata(5)
                XWidth1(7) = tatb(5)
                YukamojixA(3) = Yukamoji1(5)
                YukaGoseiBairituX(3) = tYuka_goseibairitu(5)
                kosu = kosu + 1

                For LP = 6 To 9
                    If Yukamoji1(5) = Yukamoji1(LP) Then
                        '幅1
                        XWidth1(7) = XWidth1(7) + Abs(tata(LP) - tatb(LP))
                    End If
                Next LP
            End If

            ' Entry 6 is the last entry that can open a group. Entries 7 to 9 are only counted
            ' through the summing loops of an earlier entry with the same label.
            If Yukamoji1(0) = Yukamoji1(6) Then
            ElseIf Yukamoji1(1) = Yukamoji1(6) Then
            ElseIf Yukamoji1(2) = Yukamoji1(6) Then
            ElseIf Yukamoji1(3) = Yukamoji1(6) Then
            ElseIf Yukamoji1(4) = Yukamoji1(6) Then
            ElseIf Yukamoji1(5) = Yukamoji1(6) Then
            ElseIf Yukamoji1(6) = 0 Then
            ElseIf kosu = 1 Then
                '幅3　3個目の幅データを登録
                XWidth1(2) = tata(6)
                XWidth1(3) = tatb(6)
                YukamojixA(1) = Yukamoji1(6)
                YukaGoseiBairituX(1) = tYuka_goseibairitu(6)
                kosu = kosu + 1

                For LP = 7 To 9
                    If Yukamoji1(6) = Yukamoji1(LP) Then
                        '幅1
                        XWidth1(3) = XWidth1(3) + Abs(tata(LP) - tatb(LP))
                    End If
                Next LP
            ElseIf kosu = 2 Then
                '幅3　3個目の幅データを登録
                XWidth1(4) = tata(6)
                XWidth1(5) = tatb(6)
                YukamojixA(2) = Yukamoji1(6)
                YukaGoseiBairituX(2) = tYuka_goseibairitu(6)
                kosu = kosu + 1

                For LP = 7 To 9
                    If Yukamoji1(6) = Yukamoji1(LP) Then
                        '幅1
                        XWidth1(5) = XWidth1(5) + Abs(tata(LP) - tatb(LP))
                    End If
                Next LP
            ElseIf kosu = 3 Then
                '幅3　3個目の幅データを登録
                XWidth1(6) = tata(6)
                XWidth1(7) = tatb(6)
                YukamojixA(3) = Yukamoji1(6)
                YukaGoseiBairituX(3) = tYuka_goseibairitu(6)
                kosu = kosu + 1

                For LP = 7 To 9
                    If Yukamoji1(6) = Yukamoji1(LP) Then
                        '幅1
                        XWidth1(7) = XWidth1(7) + Abs(tata(LP) - tatb(LP))
                    End If
                Next LP
            End If


            ' Segment 1's pairs are merged the same way into XWidth2, YukamojixB and
            ' YukaGoseiBairituY, so both segments can be compared slot for slot.
            XWidth2(0) = tatxc1(0)
            XWidth2(1) = tatyc1(0)
            YukamojixB(0) = Yukamoji2(0)
            YukaGoseiBairituY(0) = tYuka_goseibairitu2(0)

            ' kosu is reset because segment 1 fills its four group slots independently of segment
            ' 0.
            kosu = 1
            For LP = 1 To 9
                If Yukamoji2(0) = Yukamoji2(LP) Then
                    '幅4(壁と同方向)
                    XWidth2(1) = XWidth2(1) + Abs(tatxc1(LP) - tatyc1(LP))
                End If
            Next LP

            '幅4　2個目の幅データを登録
            If Yukamoji2(0) = Yukamoji2(1) Then
            ElseIf Yukamoji2(1) = 0 Then
            ElseIf kosu = 1 Then
                XWidth2(2) = tatxc1(1)
                XWidth2(3) = tatyc1(1)
                YukamojixB(1) = Yukamoji2(1)
                YukaGoseiBairituY(1) = tYuka_goseibairitu2(1)
                kosu = kosu + 1

                For LP = 2 To 9
                    If Yukamoji2(1) = Yukamoji2(LP) Then
                        '幅4(壁と同方向)
                        XWidth2(3) = XWidth2(3) + Abs(tatxc1(LP) - tatyc1(LP))
                    End If
                Next LP
            End If

            ' Entry 2 of segment 1 takes slot 1 or 2 depending on whether entry 1 opened a group.
            If Yukamoji2(0) = Yukamoji2(2) Then
            ElseIf Yukamoji2(1) = Yukamoji2(2) Then
            ElseIf Yukamoji2(2) = 0 Then
            ElseIf kosu = 1 Then
                '幅4　3個目の幅データを登録
                XWidth2(2) = tatxc1(2)
                XWidth2(3) = tatyc1(2)
                YukamojixB(1) = Yukamoji2(2)
                YukaGoseiBairituY(1) = tYuka_goseibairitu2(2)
                kosu = kosu + 1

                For LP = 3 To 9
                    If Yukamoji2(2) = Yukamoji2(LP) Then
                        '幅4(壁と同方向)
                        XWidth2(3) = XWidth2(3) + Abs(tatxc1(LP) - tatyc1(LP))
                    End If
                Next LP
            ElseIf kosu = 2 Then
                '幅4　3個目の幅データを登録
                XWidth2(4) = tatxc1(2)
                XWidth2(5) = tatyc1(2)
                YukamojixB(2) = Yukamoji2(2)
                YukaGoseiBairituY(2) = tYuka_goseibairitu2(2)
                kosu = kosu + 1

                For LP = 3 To 9
                    If Yukamoji2(2) = Yukamoji2(LP) Then
                        '幅4(壁と同方向)
                        XWidth2(5) = XWidth2(5) + Abs(tatxc1(LP) - tatyc1(LP))
                    End If
                Next LP
            End If

            ' Entry 3 of segment 1 can fill the last slot, XWidth2(6..7), once three groups exist.
            If Yukamoji2(0) = Yukamoji2(3) Then
            ElseIf Yukamoji2(1) = Yukamoji2(3) Then
            ElseIf Yukamoji2(2) = Yukamoji2(3) Then
            ElseIf Yukamoji2(3) = 0 Then
            ElseIf kosu = 1 Then
                '幅4　3個目の幅データを登録
                XWidth2(2) = tatxc1(3)
                XWidth2(3) = tatyc1(3)
                YukamojixB(1) = Yukamoji2(3)
                YukaGoseiBairituY(1) = tYuka_goseibairitu2(3)
                kosu = kosu + 1

                For LP = 4 To 9
                    If Yukamoji2(3) = Yukamoji2(LP) Then
                        '幅4(壁と同方向)
                        XWidth2(3) = XWidth2(3) + Abs(tatxc1(LP) - tatyc1(LP))
                    End If
                Next LP
            ElseIf kosu = 2 Then
                '幅4　3個目の幅データを登録
                XWidth2(4) = tatxc1(3)
                XWidth2(5) = tatyc1(3)
                YukamojixB(2) = Yukamoji2(3)
                YukaGoseiBairituY(2) = tYuka_goseibairitu2(3)
                kosu = kosu + 1

                For LP = 4 To 9
                    If Yukamoji2(3) = Yukamoji2(LP) Then
                        '幅4(壁と同方向)
                        XWidth2(5) = XWidth2(5) + Abs(tatxc1(LP) - tatyc1(LP))
                    End If
                Next LP
            ElseIf kosu = 3 Then
                '幅4　3個目の幅データを登録
                XWidth2(6) = tatxc1(3)
                XWidth2(7) = tatyc1(3)
                YukamojixB(3) = Yukamoji2(3)
                YukaGoseiBairituY(3) = tYuka_goseibairitu2(3)
                kosu = kosu + 1

                For LP = 4 To 9
                    If Yukamoji2(3) = Yukamoji2(LP) Then
                        '幅4(壁と同方向)
                        XWidth2(7) = XWidth2(7) + Abs(tatxc1(LP) - tatyc1(LP))
                    End If
                Next LP
            End If

            ' Entries 4 to 6 of segment 1 repeat the pattern; with all four slots taken, their
            ' labels are dropped.
            If Yukamoji2(0) = Yukamoji2(4) Then
            ElseIf Yukamoji2(1) = Yukamoji2(4) Then
            ElseIf Yukamoji2(2) = Yukamoji2(4) Then
            ElseIf Yukamoji2(3) = Yukamoji2(4) Then
            ElseIf Yukamoji2(4) = 0 Then
            ElseIf kosu = 1 Then
                '幅4　3個目の幅データを登録
                XWidth2(2) = tatxc1(4)
                XWidth2(3) = tatyc1(4)
                YukamojixB(1) = Yukamoji2(4)
                YukaGoseiBairituY(1) = tYuka_goseibairitu2(4)
                kosu = kosu + 1

                For LP = 5 To 9
                    If Yukamoji2(4) = Yukamoji2(LP) Then
                        '幅4(壁と同方向)
                        XWidth2(3) = XWidth2(3) + Abs(tatxc1(LP) - tatyc1(LP))
                    End If
                Next LP
            ElseIf kosu = 2 Then
                '幅4　3個目の幅データを登録
                XWidth2(4) = tatxc1(4)
                XWidth2(5) = tatyc1(4)
                YukamojixB(2) = Yukamoji2(4)
                YukaGoseiBairituY(2) = tYuka_goseibairitu2(4)
                kosu = kosu + 1

                For LP = 5 To 9
                    If Yukamoji2(4) = Yukamoji2(LP) Then
                        '幅4(壁と同方向)
                        XWidth2(5) = XWidth2(5) + Abs(tatxc1(LP) - tatyc1(LP))
                    End If
                Next LP
            ElseIf kosu = 3 Then
                '幅4　3個目の幅データを登録
                XWidth2(6) = tatxc1(4)
                XWidth2(7) = tatyc1(4)
                YukamojixB(3) = Yukamoji2(4)
                YukaGoseiBairituY(3) = tYuka_goseibairitu2(4)
                kosu = kosu + 1

                For LP = 5 To 9
                    If Yukamoji2(4) = Yukamoji2(LP) Then
                        '幅4(壁と同方向)
                        XWidth2(7) = XWidth2(7) + Abs(tatxc1(LP) - tatyc1(LP))
                    End If
                Next LP
            End If

            If Yukamoji2(0) = Yukamoji2(5) Then
            ElseIf Yukamoji2(1) = Yukamoji2(5) Then
            ElseIf Yukamoji2(2) = Yukamoji2(5) Then
            ElseIf Yukamoji2(3) = Yukamoji2(5) Then
            ElseIf Yukamoji2(4) = Yukamoji2(5) Then
            ElseIf Yukamoji2(5) = 0 Then
            ElseIf kosu = 1 Then
                '幅4　3個目の幅データを登録
                XWidth2(2) = tatxc1(5)
                XWidth2(3) = tatyc1(5)
                YukamojixB(1) = Yukamoji2(5)
                YukaGoseiBairituY(1) = tYuka_goseibairitu2(5)
                kosu = kosu + 1

                For LP = 6 To 9
                    If Yukamoji2(5) = Yukamoji2(LP) Then
                        '幅4(壁と同方向)
                        XWidth2(3) = XWidth2(3) + Abs(tatxc1(LP) - tatyc1(LP))
                    End If
                Next LP
            ElseIf kosu = 2 Then
                '幅4　3個目の幅データを登録
                XWidth2(4) = tatxc1(5)
                XWidth2(5) = tatyc1(5)
                YukamojixB(2) = Yukamoji2(5)
                YukaGoseiBairituY(2) = tYuka_goseibairitu2(5)
                kosu = kosu + 1

                For LP = 6 To 9
                    If Yukamoji2(5) = Yukamoji2(LP) Then
                        '幅4(壁と同方向)
                        XWidth2(5) = XWidth2(5) + Abs(tatxc1(LP) - tatyc1(LP))
                    End If
                Next LP
            ElseIf kosu = 3 Then
                '幅4　3個目の幅データを登録
                XWidth2(6) = tatxc1(5)
                XWidth2(7) = tatyc1(5)
                YukamojixB(3) = Yukamoji2(5)
                YukaGoseiBairituY(3) = tYuka_goseibairitu2(5)
                kosu = kosu + 1

                For LP = 6 To 9
                    If Yukamoji2(5) = Yukamoji2(LP) Then
                        '幅4(壁と同方向)
                        XWidth2(7) = XWidth2(7) + Abs(tatxc1(LP) - tatyc1(LP))
                    End If
                Next LP
            End If

            If Yukamoji2(0) = Yukamoji2(6) Then
            ElseIf Yukamoji2(1) = Yukamoji2(6) Then
            ElseIf Yukamoji2(2) = Yukamoji2(6) Then
            ElseIf Yukamoji2(3) = Yukamoji2(6) Then
            ElseIf Yukamoji2(4) = Yukamoji2(6) Then
            ElseIf Yukamoji2(5) = Yukamoji2(6) Then
            ElseIf Yukamoji2(6) = 0 Then
            ElseIf kosu = 1 Then
                '幅4　3個目の幅データを登録
                XWidth2(2) = tatxc1(6)
                XWidth2(3) = tatyc1(6)
                YukamojixB(1) = Yukamoji2(6)
                YukaGoseiBairituY(1) = tYuka_goseibairitu2(6)
                kosu = kosu + 1

                For LP = 7 To 9
                    If Yukamoji2(6) = Yukamoji2(LP) Then
                        '幅4(壁と同方向)
                        XWidth2(3) = XWidth2(3) + Abs(tatxc1(LP) - tatyc1(LP))
                    End If
                Next LP
            ElseIf kosu = 2 Then
                '幅4　3個目の幅データを登録
                XWidth2(4) = tatxc1(6)
                XWidth2(5) = tatyc1(6)
                YukamojixB(2) = Yukamoji2(6)
                YukaGoseiBairituY(2) = tYuka_goseibairitu2(6)
                kosu = kosu + 1

                For LP = 7 To 9
                    If Yukamoji2(6) = Yukamoji2(LP) Then
                        '幅4(壁と同方向)
                        XWidth2(5) = XWidth2(5) + Abs(tatxc1(LP) - tatyc1(LP))
                    End If
                Next LP
            ElseIf kosu = 3 Then
                '幅4　3個目の幅データを登録
                XWidth2(6) = tatxc1(6)
                XWidth2(7) = tatyc1(6)
                YukamojixB(3) = Yukamoji2(6)
                YukaGoseiBairituY(3) = tYuka_goseibairitu2(6)
                kosu = kosu + 1

                For LP = 7 To 9
                    If Yukamoji2(6) = Yukamoji2(LP) Then
                        '幅4(壁と同方向)
                        XWidth2(7) = XWidth2(7) + Abs(tatxc1(LP) - tatyc1(LP))
                    End If
                Next LP
            End If


            '壁があればチェック
            If YukaGoseiBairituX(0) * Abs(XWidth1(0) - XWidth1(1)) + YukaGoseiBairituX(1) * Abs(XWidth1(2) - XWidth1(3)) _
             + YukaGoseiBairituX(2) * Abs(XWidth1(4) - XWidth1(5)) + YukaGoseiBairituX(3) * Abs(XWidth1(6) - XWidth1(7)) _
             <= YukaGoseiBairituY(0) * Abs(XWidth2(0) - XWidth2(1)) + YukaGoseiBairituY(1) * Abs(XWidth2(2) - XWidth2(3)) _
             + YukaGoseiBairituY(2) * Abs(XWidth2(4) - XWidth2(5)) + YukaGoseiBairituY(3) * Abs(XWidth2(6) - XWidth2(7)) Then

                ' Reached when segment 0's rate-weighted total is less than or equal to segment
                ' 1's, so a tie keeps segment 0. For example, a span of 350 at rate 1 gives 350,
                ' and a span of 300 at rate 1.5 gives 450, so segment 0 wins. Group 0 is copied
                ' whatever its length.
                YukaBango(0) = YukamojixA(0)
                YukaGoseiBairitu(0) = YukaGoseiBairituX(0)
                ' A group with zero length is cleared in every output array, so callers can treat
                ' label 0 and coordinates (0, 0) as an empty slot.
                If Abs(XWidth1(2) - XWidth1(3)) > 0 Then
                    YukaBango(1) = YukamojixA(1)
                    YukaGoseiBairitu(1) = YukaGoseiBairituX(1)
                Else
                    YukaBango(1) = 0
                    YukaGoseiBairitu(1) = 0
                    XWidth1(2) = 0
                    XWidth1(3) = 0
                End If

                ' Same clearing rule for group 2.
                If Abs(XWidth1(4) - XWidth1(5)) > 0 Then
                    YukaBango(2) = YukamojixA(2)
                    YukaGoseiBairitu(2) = YukaGoseiBairituX(2)
                Else
                    YukaBango(2) = 0
                    YukaGoseiBairitu(2) = 0
                    XWidth1(4) = 0
                    XWidth1(5) = 0
                End If

                ' Same clearing rule for group 3, the last slot.
                If Abs(XWidth1(6) - XWidth1(7)) > 0 Then
                    YukaBango(3) = YukamojixA(3)
                    YukaGoseiBairitu(3) = YukaGoseiBairituX(3)
                Else
                    YukaBango(3) = 0
                    YukaGoseiBairitu(3) = 0
                    XWidth1(6) = 0
                    XWidth1(7) = 0
                End If

            Else
                ' Segment 1 wins here, so its groups are copied into XWidth1. Callers therefore
                ' always read the chosen spans from XWidth1, whichever segment produced them.
                YukaBango(0) = YukamojixB(0)
                YukaGoseiBairitu(0) = YukaGoseiBairituY(0)

                ' Group 0 is copied without a length check, just as in the branch above.
                XWidth1(0) = XWidth2(0)
                XWidth1(1) = XWidth2(1)

                ' Groups 1 to 3 are copied only when their length is above zero. Otherwise they
                ' are cleared, following the same rule as for segment 0.
                If Abs(XWidth2(2) - XWidth2(3)) > 0 Then
                    YukaBango(1) = YukamojixB(1)
                    YukaGoseiBairitu(1) = YukaGoseiBairituY(1)
                    XWidth1(2) = XWidth2(2)
                    XWidth1(3) = XWidth2(3)
                Else
                    YukaBango(1) = 0
                    YukaGoseiBairitu(1) = 0
                    XWidth1(2) = 0
                    XWidth1(3) = 0
                End If

                If Abs(XWidth2(4) - XWidth2(5)) > 0 Then
                    YukaBango(2) = YukamojixB(2)
                    YukaGoseiBairitu(2) = YukaGoseiBairituY(2)
                    XWidth1(4) = XWidth2(4)
                    XWidth1(5) = XWidth2(5)
                Else
                    YukaBango(2) = 0
                    YukaGoseiBairitu(2) = 0
                    XWidth1(4) = 0
                    XWidth1(5) = 0
                End If

                If Abs(XWidth2(6) - XWidth2(7)) > 0 Then
                    YukaBango(3) = YukamojixB(3)
                    YukaGoseiBairitu(3) = YukaGoseiBairituY(3)
                    XWidth1(6) = XWidth2(6)
                    XWidth1(7) = XWidth2(7)
                Else
                    YukaBango(3) = 0
                    YukaGoseiBairitu(3) = 0
                    XWidth1(6) = 0
                    XWidth1(7) = 0
                End If

            End If

        End If

    End Sub

End Module
