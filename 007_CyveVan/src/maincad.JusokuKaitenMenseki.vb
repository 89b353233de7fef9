Partial Public Class maincad
    Inherits Form

    ''' <summary>
    ''' Adds up the floor area of every drawn quadrilateral that lies in the outer quarter strips of
    ''' the plan. The X pass (Hikaku3 loop below) runs first, then the Y pass. Results are only
    ''' added to JusokuTakakuMenseki, JusikuKaiMenseki1 and JusikuKaiMenseki2 and never reset here,
    ''' so those arrays must be zeroed before the call.
    ''' </summary>
    Private Sub JusokuKaitenMenseki()
        ' All six names are Integer, because As Integer applies to the whole list. Hikaku3 is the
        ' group number (1 to 3) in both passes, and Count is the quadrilateral number matched
        ' against column 9. Count2 is the CadData row, Count3 the number of matching edges seen so
        ' far for Count, JPNCount the side index in the ring sums, and i the offset (1 or 2) from
        ' Hikaku3 to the group read in the frontage parts.
        Dim Hikaku3, Count, Count2, Count3, JPNCount, i As Integer
        ' Filled per row only when column 5 has no leading number, and compared with "Bal" so that
        ' such rows are left out of every pass. It starts empty, so the first row is judged on its
        ' own text like every later one.
        Dim JPNLineType As String = ""
        ' JusokuX/JusokuY hold one clipped ring: two cut points, up to three original vertices,
        ' and a repeat of the first point to close it, six slots in all (indexes 0 to 5).
        Dim JusokuX(5), JusokuY(5)

        ' The bounding box of the quadrilateral being collected. Because it is As Integer, any
        ' fractional coordinate read from CadData is rounded to a whole number when stored here.
        ' The middle test and the full-area tests compare these stored values with the quarter
        ' lines, while the clipping cases compare aaaX/aaaY directly.
        Dim xmax, xmin, ymax, ymin As Integer
        ' Running area of one strip for one shape. Being As Object, it holds the Integer 0 after
        ' each reset and whatever type the arithmetic yields afterwards. Every expression that
        ' uses it is therefore resolved at run time.
        Dim Senken As Object

        ' These start values are never used for a result, because the first edge of each
        ' quadrilateral overwrites all four.
        xmax = 0
        xmin = 0
        ymax = 0
        ymin = 0

        'Kaku4Lineループ
        If Kaku4Count = 0 Then Exit Sub

        ' One pass per group number 1 to 3, matched against CadData(,8). Each pass uses its own
        ' quarter lines from MaxWidthX1/MaxWidthX2 and writes to row Hikaku3 of
        ' JusokuTakakuMenseki.
        For Hikaku3 = 1 To 3

            '直接入力の寸法線の場合ここから

            '座標の大きい順に１と２にソート
            If MaxWidthX1(Hikaku3) = MaxWidthX2(Hikaku3) Then GoTo LabelJusokukaitenKirimen2
            ' The quarter lines sit a quarter of the span in from each end, whichever end is
            ' larger. For ends 8000 and 0, Jusoku1 = 2000 and jusoku2 = 6000. Equal ends were
            ' already sent to the label above, which also skips the frontage part for this group.
            If MaxWidthX1(Hikaku3) < MaxWidthX2(Hikaku3) Then
                'Y1<Y2の場合（表示方向が下という前提で大きい座標から振り分け）
                Jusoku1 = (MaxWidthX2(Hikaku3) - MaxWidthX1(Hikaku3)) / 4 + MaxWidthX1(Hikaku3)
                ' Jusoku1 and jusoku2 are not locals, so their values outlast this call. The Y
                ' pass assigns them again, so whatever remains afterwards comes from the last
                ' group whose two ends differ. For ends 1000 (X1) and 9000 (X2), this branch gives
                ' Jusoku1 = 8000 / 4 + 1000 = 3000 and jusoku2 = 9000 - 2000 = 7000.
                jusoku2 = MaxWidthX2(Hikaku3) - (MaxWidthX2(Hikaku3) - MaxWidthX1(Hikaku3)) / 4
            Else
                ' Here MaxWidthX2 is the smaller end. For ends 9000 (X1) and 1000 (X2), Jusoku1 =
                ' 8000 / 4 + 1000 = 3000, the same value the swapped pair gives in the other
                ' branch, so Jusoku1 is always the quarter line next to the smaller end.
                Jusoku1 = (MaxWidthX1(Hikaku3) - MaxWidthX2(Hikaku3)) / 4 + MaxWidthX2(Hikaku3)
                ' jusoku2 = 9000 - 2000 = 7000. Because the ends differ, Jusoku1 < jusoku2 holds
                ' after either branch, and the strip tests below depend on it. For example, a
                ' shape with xmax <= Jusoku1 can then never also have jusoku2 <= xmin.
                jusoku2 = MaxWidthX1(Hikaku3) - (MaxWidthX1(Hikaku3) - MaxWidthX2(Hikaku3)) / 4
            End If

            '傾き４ラインの中心座標ループ
            For Count = 1 To Kaku4Count
                ' Count3 counts the edges collected so far for quadrilateral Count. It must
                ' restart at zero so that the 1st to 4th matching rows fill aaaX(0) to aaaX(3).
                Count3 = 0
                '全データループ
                For Count2 = 1 To LineCount
                    ' Cleared for every row, so the "Bal" exclusion below depends only on the
                    ' current row's own column 5. It is filled only when that text has no leading
                    ' number (Val gives 0).
                    JPNLineType = ""

                    'レイヤー名がKakutyouで5曲線の場合はJPNLayerを保存（壁芯位置指定用）
                    If CadData(Count2, 9) = Count And CadData(Count2, 0) = 2 And Val(CadData(Count2, 5)) = 0 Then
                        ' Val("Bal") is 0, so a row whose column 5 reads "Bal" is stored here and
                        ' then refused by the next test. This check looks only at Count, column 0
                        ' = 2 and column 5, not at the group in column 8.
                        JPNLineType = CadData(Count2, 5)
                    End If

                    '選択レイヤーでJPNLayerと同じ曲線名ならば計算対象
                    If CadData(Count2, 9) = Count And CadData(Count2, 8) = Hikaku3 And CadData(Count2, 0) = 2 And JPNLineType <> "Bal" And CadData(Count2, 11) <> 0 Then
                        'CadData(M,11)はFillofの有無（0が閉）

                        Count3 = Count3 + 1

                        '４辺の外郭を求める
                        If Count3 = 1 Then
                            'まず１座標目の最小値（ｘ）・最大値（X），最小値（ｙ）・最大値（ｙ）を代入する
                            If CadData(Count2, 1) <= CadData(Count2, 3) Then
                                ' The first edge seeds the bounding box with its own two ends.
                                ' Later edges can only widen it.
                                xmin = CadData(Count2, 1)
                                ' xmax takes the larger X end of the first edge. For an edge from
                                ' (500, 0) to (3500, 0), the box starts as xmin 500 and xmax 3500.
                                xmax = CadData(Count2, 3)
                            Else
                                ' This edge runs right to left, so its start X in column 1 is the
                                ' larger end and seeds xmax.
                                xmax = CadData(Count2, 1)
                                ' Its end X in column 3 seeds xmin. An edge from (3500, 0) to
                                ' (500, 0) therefore gives the same box, 500 to 3500, as the
                                ' reversed edge.
                                xmin = CadData(Count2, 3)
                            End If
                            ' The Y range is seeded the same way from columns 2 (start) and 4
                            ' (end), independently of which X branch ran.
                            If CadData(Count2, 2) <= CadData(Count2, 4) Then
                                ymin = CadData(Count2, 2)
                                ymax = CadData(Count2, 4)
                            Else
                                ymax = CadData(Count2, 2)
                                ' For an edge from (0, 2000) to (0, 500), ymax becomes 2000 and
                                ' ymin 500.
                                ymin = CadData(Count2, 4)
                            End If

                            ' aaaX(k)/aaaY(k) is the start point of the (k+1)th matching row. The
                            ' vertex order therefore follows the order the edges are stored in
                            ' CadData, and every ring built below relies on that order.
                            aaaX(0) = CadData(Count2, 1)
                            ' Only each edge's start point (columns 1 and 2) becomes a vertex,
                            ' while end points feed only the box. In a closed outline each start
                            ' is the previous edge's end, so the four starts name the four
                            ' corners.
                            aaaY(0) = CadData(Count2, 2)

                            ' Slot 4 repeats vertex 0, so aaaX/aaaY hold a closed ring of five
                            ' entries. The case tests and rings in this routine read only slots 0
                            ' to 3.
                            aaaX(4) = CadData(Count2, 1)
                            aaaY(4) = CadData(Count2, 2)
                        ElseIf Count3 = 2 Then

                            ' Both ends of each later edge are tested, so the box covers the whole
                            ' outline even when an edge runs backwards.
                            If CadData(Count2, 1) <= CadData(Count2, 3) Then
                                '始点１が２より小さい場合
                                If xmin > CadData(Count2, 1) Then xmin = CadData(Count2, 1)
                                ' xmax is raised only when this edge reaches further right than
                                ' every edge so far. With a box of 500 to 3500 and an edge from
                                ' 3500 to 3500, nothing changes.
                                If xmax < CadData(Count2, 3) Then xmax = CadData(Count2, 3)
                            Else
                                ' For an edge stored right to left, column 3 is its left end, so
                                ' column 3 is the value tested against xmin.
                                If xmin > CadData(Count2, 3) Then xmin = CadData(Count2, 3)
                                ' Column 1 is then the right end and is tested against xmax.
                                If xmax < CadData(Count2, 1) Then xmax = CadData(Count2, 1)
                            End If
                            If CadData(Count2, 2) <= CadData(Count2, 4) Then
                                '始点２が４より小さい場合
                                If ymin > CadData(Count2, 2) Then ymin = CadData(Count2, 2)
                                ' For a box of Y 0 to 1000 and an edge from (3500, 0) to (3500,
                                ' 1000), ymax stays 1000 and ymin stays 0.
                                If ymax < CadData(Count2, 4) Then ymax = CadData(Count2, 4)
                            Else
                                If ymin > CadData(Count2, 4) Then ymin = CadData(Count2, 4)
                                If ymax < CadData(Count2, 2) Then ymax = CadData(Count2, 2)
                            End If

                            ' The second matching row's start becomes vertex 1. Rows between
                            ' matching rows that belong to other Count values or groups are passed
                            ' over without touching Count3, so they do not shift the slots.
                            aaaX(1) = CadData(Count2, 1)
                            aaaY(1) = CadData(Count2, 2)
                        ElseIf Count3 = 3 Then

                            ' The third edge widens the box by the same two-ended rules as the
                            ' second.
                            If CadData(Count2, 1) <= CadData(Count2, 3) Then
                                '始点１が２より小さい場合
                                If xmin > CadData(Count2, 1) Then xmin = CadData(Count2, 1)
                                If xmax < CadData(Count2, 3) Then xmax = CadData(Count2, 3)
                            Else
                                If xmin > CadData(Count2, 3) Then xmin = CadData(Count2, 3)
                                If xmax < CadData(Count2, 1) Then xmax = CadData(Count2, 1)
                            End If

                            If CadData(Count2, 2) <= CadData(Count2, 4) Then
                                '始点２が４より小さい場合
                                If ymin > CadData(Count2, 2) Then ymin = CadData(Count2, 2)
                                If ymax < CadData(Count2, 4) Then ymax = CadData(Count2, 4)
                            Else
                                If ymin > CadData(Count2, 4) Then ymin = CadData(Count2, 4)
                                If ymax < CadData(Count2, 2) Then ymax = CadData(Count2, 2)
                            End If
                            ' The third matching row's start becomes vertex 2, the corner opposite
                            ' vertex 0 in a four-sided outline.
                            aaaX(2) = CadData(Count2, 1)
                            aaaY(2) = CadData(Count2, 2)

                        Else
                            ' Count3 is 4 or more here. Only the fourth matching row updates the
                            ' box and vertex 3. A fifth or later matching row of the same Count
                            ' skips this block but runs the classification below again, with the
                            ' same four vertices and its own columns 12 and 13. A Count with fewer
                            ' than four matching rows never reaches the classification and adds
                            ' nothing.
                            If Count3 = 4 Then
                                If CadData(Count2, 1) <= CadData(Count2, 3) Then
                                    '始点１が２より小さい場合
                                    If xmin > CadData(Count2, 1) Then xmin = CadData(Count2, 1)
                                    If xmax < CadData(Count2, 3) Then xmax = CadData(Count2, 3)
                                Else
                                    If xmin > CadData(Count2, 3) Then xmin = CadData(Count2, 3)
                                    If xmax < CadData(Count2, 1) Then xmax = CadData(Count2, 1)
                                End If
                                ' The Y range is kept current here too, although this X pass
                                ' decides strips from xmin and xmax only.
                                If CadData(Count2, 2) <= CadData(Count2, 4) Then
                                    '始点２が４より小さい場合
                                    If ymin > CadData(Count2, 2) Then ymin = CadData(Count2, 2)
                                    If ymax < CadData(Count2, 4) Then ymax = CadData(Count2, 4)
                                Else
                                    If ymin > CadData(Count2, 4) Then ymin = CadData(Count2, 4)
                                    If ymax < CadData(Count2, 2) Then ymax = CadData(Count2, 2)
                                End If

                                ' The fourth edge completes the outline. Only from here on is the
                                ' shape classified against the quarter lines.
                                aaaX(3) = CadData(Count2, 1)
                                ' Vertex 3 is the start of the fourth edge. Together with vertices
                                ' 0 to 2 it fixes the outline order that every case test below
                                ' reads.
                                aaaY(3) = CadData(Count2, 2)
                            End If

                            '傾きの３パターン
                            Senken = 0
                            ' A shape lying wholly between the two quarter lines adds nothing to
                            ' either strip. Because of the <= test, a shape that only touches a
                            ' quarter line counts as middle. Exit For leaves the Count2 scan, so
                            ' later rows of this same Count are not visited.
                            If Jusoku1 <= xmin And xmax <= jusoku2 Then  '直接記入は<=に変更した
                                ' This test comes before both strip tests, so a middle shape adds
                                ' to neither column 0 nor column 1. With Jusoku1 = 3000 and
                                ' jusoku2 = 7000, a box of 3000 to 7000 is skipped, while a box of
                                ' 2999 to 7000 goes on to the strip tests.
                                Exit For
                            End If

                            ' The whole shape lies on the low side of Jusoku1, including a right
                            ' edge exactly on the line. Its full area is taken from columns 12 and
                            ' 13 instead of being clipped.
                            If xmax <= Jusoku1 Then
                                ' The product is divided by 1,000,000. For example, 910 and 1820
                                ' give 1,656,200 / 1,000,000 = 1.6562.
                                Senken = (CadData(Count2, 12) * CadData(Count2, 13)) / 1000000
                                ' Truncation toward zero keeps four decimals. For example, 1.23456
                                ' becomes 1.2345. Each shape is truncated before it is added, so
                                ' the total is a sum of truncated parts.
                                JusokuTakakuMenseki(Hikaku3, 0) = JusokuTakakuMenseki(Hikaku3, 0) + Fix(Senken * 10000) / 10000

                            ElseIf (aaaX(0) < Jusoku1 And Jusoku1 <= aaaX(1) And Jusoku1 < aaaX(2) And Jusoku1 <= aaaX(3)) Or (aaaX(3) < Jusoku1 And Jusoku1 <= aaaX(0) And Jusoku1 < aaaX(1) And Jusoku1 <= aaaX(2)) Then
                                '切り面なし
                                JPNumber = 1
                                ' Only vertex 0 or only vertex 3 lies below Jusoku1, so the
                                ' clipped part is a triangle. JPNumber is set immediately before
                                ' the call, and JusokuKotenX/Y(0..1) are read as the two cut
                                ' points right after it.
                                JusokuKaiten4Zahyo()
                                ' The cut points are copied into ring slots 0 and 1 in the order
                                ' they come back. Each case appends its vertices from slot 2
                                ' onward and closes on slot 0, so the ring always runs cut 0, cut
                                ' 1, the vertices, then cut 0 again.
                                JusokuX(0) = JusokuKotenX(0)
                                JusokuY(0) = JusokuKotenY(0)
                                JusokuX(1) = JusokuKotenX(1)
                                JusokuY(1) = JusokuKotenY(1)

                                ' The lone vertex inside the strip goes between the two cut
                                ' points, and the ring closes on cut point 0.
                                If aaaX(0) < Jusoku1 And Jusoku1 <= aaaX(1) And Jusoku1 < aaaX(2) And Jusoku1 <= aaaX(3) Then
                                    ' Vertex 0 alone is strictly left of Jusoku1, with vertices 1
                                    ' and 3 at or right of it and vertex 2 strictly right. The
                                    ' outer ElseIf is the Or of these two inner tests, so one of
                                    ' them always runs.
                                    JusokuX(2) = aaaX(0)
                                    JusokuY(2) = aaaY(0)
                                    ' Slot 3 closes the triangle. Slots 4 and 5 may still hold
                                    ' values from an earlier shape, but the three-side loop reads
                                    ' only slots 0 to 3.
                                    JusokuX(3) = JusokuX(0)
                                    JusokuY(3) = JusokuY(0)
                                ElseIf aaaX(3) < Jusoku1 And Jusoku1 <= aaaX(0) And Jusoku1 < aaaX(1) And Jusoku1 <= aaaX(2) Then
                                    ' Vertex 3 alone is left of Jusoku1 here, with vertex 0 at or
                                    ' right of it.
                                    JusokuX(2) = aaaX(3)
                                    JusokuY(2) = aaaY(3)
                                    JusokuX(3) = JusokuX(0)
                                    JusokuY(3) = JusokuY(0)
                                End If

                                ' Shoelace sum over the closed ring (3 sides for a triangle). Each
                                ' term is (x(k+1) + x(k)) * (y(k+1) - y(k)) / 1,000,000. For the
                                ' points (0,0), (2000,0), (0,1000) the terms are 0, 2 and 0, so
                                ' the sum is 2 and half of it is 1.
                                For JPNCount = 0 To 2
                                    ' Each term is divided by 1,000,000 before it is summed.
                                    ' Senken therefore comes out on the same scale as the
                                    ' full-area product of columns 12 and 13 divided by 1,000,000,
                                    ' so clipped and whole shapes can share one total.
                                    Senken = Senken + (JusokuX(JPNCount + 1) + JusokuX(JPNCount)) * (JusokuY(JPNCount + 1) - JusokuY(JPNCount)) / 1000000
                                Next JPNCount

                                ' The sum is twice the signed area, so it is halved. Math.Abs
                                ' drops the sign that depends on whether the ring runs clockwise.
                                JusokuTakakuMenseki(Hikaku3, 0) = JusokuTakakuMenseki(Hikaku3, 0) + Fix(Math.Abs(Senken) * 10000 / 2) / 10000

                            ElseIf (aaaX(0) < Jusoku1 And aaaX(2) < Jusoku1 And aaaX(3) < Jusoku1 And Jusoku1 < aaaX(1)) Or (aaaX(0) < Jusoku1 And aaaX(1) < Jusoku1 And aaaX(3) < Jusoku1 And Jusoku1 < aaaX(2)) Then
                                '切り面1個
                                '四角全体の面積を求める
                                JPNumber = 2
                                ' Three vertices lie below Jusoku1 and one lies beyond it, so the
                                ' kept part is a pentagon: two cut points plus three vertices.
                                JusokuKaiten4Zahyo()
                                ' The pentagon also starts from the two cut points returned for
                                ' JPNumber 2, in slots 0 and 1.
                                JusokuX(0) = JusokuKotenX(0)
                                JusokuY(0) = JusokuKotenY(0)
                                JusokuX(1) = JusokuKotenX(1)
                                JusokuY(1) = JusokuKotenY(1)
                                ' The three inside vertices are listed in outline order after the
                                ' cut points, so that the ring does not cross itself. The fifth
                                ' slot closes it on cut point 0.
                                If aaaX(0) < Jusoku1 And aaaX(2) < Jusoku1 And aaaX(3) < Jusoku1 And Jusoku1 < aaaX(1) Then
                                    ' Vertex 1 is the only corner right of Jusoku1, so the kept
                                    ' vertices run 2, 3, 0, going on around the outline from
                                    ' vertex 2 back to vertex 0.
                                    JusokuX(2) = aaaX(2)
                                    JusokuY(2) = aaaY(2)
                                    JusokuX(3) = aaaX(3)
                                    JusokuY(3) = aaaY(3)
                                    JusokuX(4) = aaaX(0)
                                    JusokuY(4) = aaaY(0)
                                    ' Slot 5 closes the pentagon, and the five-side loop reads all
                                    ' six slots.
                                    JusokuX(5) = JusokuX(0)
                                    JusokuY(5) = JusokuY(0)
                                ElseIf aaaX(0) < Jusoku1 And aaaX(1) < Jusoku1 And aaaX(3) < Jusoku1 And Jusoku1 < aaaX(2) Then
                                    ' Vertex 2 is the only corner right of Jusoku1, so the kept
                                    ' vertices run 3, 0, 1, continuing the outline past vertex 2.
                                    JusokuX(2) = aaaX(3)
                                    JusokuY(2) = aaaY(3)
                                    JusokuX(3) = aaaX(0)
                                    JusokuY(3) = aaaY(0)
                                    JusokuX(4) = aaaX(1)
                                    JusokuY(4) = aaaY(1)
                                    JusokuX(5) = JusokuX(0)
                                    JusokuY(5) = JusokuY(0)
                                End If
                                ' Five sides for the pentagon ring, slots 0 to 5.
                                For JPNCount = 0 To 4
                                    ' The sign of each term depends on the direction the ring
                                    ' runs. A ring walked the other way gives the same terms
                                    ' negated, for example -4 instead of 4, and Math.Abs later
                                    ' turns that back into 4.
                                    Senken = Senken + (JusokuX(JPNCount + 1) + JusokuX(JPNCount)) * (JusokuY(JPNCount + 1) - JusokuY(JPNCount)) / 1000000
                                Next JPNCount
                                ' Halving comes before truncation. A ring sum of 3.00003 gives
                                ' 30000.3 / 2 = 15000.15, which truncates to 15000, so 1.5 is
                                ' added rather than 1.500015.
                                JusokuTakakuMenseki(Hikaku3, 0) = JusokuTakakuMenseki(Hikaku3, 0) + Fix(Math.Abs(Senken) * 10000 / 2) / 10000

                            ElseIf (aaaX(0) < Jusoku1 And aaaX(3) < Jusoku1 And Jusoku1 <= aaaX(1) And Jusoku1 <= aaaX(2)) Or (aaaX(0) < Jusoku1 And aaaX(1) < Jusoku1 And Jusoku1 <= aaaX(2) And Jusoku1 <= aaaX(3)) Or (aaaX(2) < Jusoku1 And aaaX(3) < Jusoku1 And Jusoku1 <= aaaX(0) And Jusoku1 <= aaaX(1)) Then
                                '切り面1個
                                '四角全体の面積を求める（□-○）
                                JPNumber = 3
                                ' Two vertices lie below Jusoku1, so the kept part is a
                                ' quadrilateral: two cut points plus two vertices.
                                JusokuKaiten4Zahyo()
                                JusokuX(0) = JusokuKotenX(0)
                                JusokuY(0) = JusokuKotenY(0)
                                JusokuX(1) = JusokuKotenX(1)
                                JusokuY(1) = JusokuKotenY(1)
                                ' The two inside vertices follow in outline order, and slot 4
                                ' closes the ring.
                                If aaaX(0) < Jusoku1 And aaaX(3) < Jusoku1 And Jusoku1 <= aaaX(1) And Jusoku1 <= aaaX(2) Then
                                    ' Vertices 0 and 3 are left of Jusoku1. For example, take
                                    ' vertices (0,0), (4000,0), (4000,1000) and (0,1000) with
                                    ' Jusoku1 = 2000, and cut points (2000,0) then (2000,1000).
                                    ' The ring is then (2000,0), (2000,1000), (0,1000), (0,0),
                                    ' (2000,0). Its terms are 4, 0, 0 and 0, so 4 / 2 = 2 is
                                    ' added.
                                    JusokuX(2) = aaaX(3)
                                    JusokuY(2) = aaaY(3)
                                    JusokuX(3) = aaaX(0)
                                    JusokuY(3) = aaaY(0)
                                    JusokuX(4) = JusokuX(0)
                                    JusokuY(4) = JusokuY(0)
                                ElseIf aaaX(0) < Jusoku1 And aaaX(1) < Jusoku1 And Jusoku1 <= aaaX(2) And Jusoku1 <= aaaX(3) Then
                                    ' Vertices 0 and 1 are left of Jusoku1 and are listed in that
                                    ' order after the cut points.
                                    JusokuX(2) = aaaX(0)
                                    JusokuY(2) = aaaY(0)
                                    JusokuX(3) = aaaX(1)
                                    JusokuY(3) = aaaY(1)
                                    JusokuX(4) = JusokuX(0)
                                    JusokuY(4) = JusokuY(0)
                                ElseIf aaaX(2) < Jusoku1 And aaaX(3) < Jusoku1 And Jusoku1 <= aaaX(0) And Jusoku1 <= aaaX(1) Then
                                    ' Vertices 2 and 3 are left of Jusoku1 and are listed 2 then
                                    ' 3. The three inner tests are the parts of the outer Or and
                                    ' exclude one another, so exactly one of them runs.
                                    JusokuX(2) = aaaX(2)
                                    JusokuY(2) = aaaY(2)
                                    JusokuX(3) = aaaX(3)
                                    JusokuY(3) = aaaY(3)
                                    JusokuX(4) = JusokuX(0)
                                    JusokuY(4) = JusokuY(0)
                                End If
                                ' Four sides for the quadrilateral ring, slots 0 to 4.
                                For JPNCount = 0 To 3
                                    Senken = Senken + (JusokuX(JPNCount + 1) + JusokuX(JPNCount)) * (JusokuY(JPNCount + 1) - JusokuY(JPNCount)) / 1000000
                                Next JPNCount
                                ' If the corners left of Jusoku1 fit none of the listed patterns,
                                ' column 0 gets nothing for this shape. Examples are vertex 1
                                ' alone, or vertices 1 and 2 together.
                                JusokuTakakuMenseki(Hikaku3, 0) = JusokuTakakuMenseki(Hikaku3, 0) + Fix(Math.Abs(Senken) * 10000 / 2) / 10000
                            End If
                            ' Senken is reset before the high-side strip. Otherwise the low-side
                            ' sum just added would be counted again in column 1.
                            Senken = 0
                            '１側が完全に短い場合は除く処理
                            If jusoku2 <= xmin Then
                                ' The whole shape lies at or beyond jusoku2, so its full area goes
                                ' to column 1, the far strip.
                                Senken = (CadData(Count2, 12) * CadData(Count2, 13)) / 1000000
                                ' No Math.Abs is applied in the full-area form, so the sign of the
                                ' product of columns 12 and 13 carries into column 1. The value is
                                ' truncated to four decimals, as in column 0.
                                JusokuTakakuMenseki(Hikaku3, 1) = JusokuTakakuMenseki(Hikaku3, 1) + Fix(Senken * 10000) / 10000
                            ElseIf (aaaX(0) <= jusoku2 And aaaX(2) <= jusoku2 And aaaX(3) < jusoku2 And jusoku2 < aaaX(1)) Or (aaaX(0) < jusoku2 And aaaX(1) <= jusoku2 And aaaX(3) <= jusoku2 And jusoku2 < aaaX(2)) Then
                                '切り面1個
                                'X座標１と２の線をMaxX1で半分に切る

                                JPNumber = 11
                                ' Exactly one vertex lies beyond jusoku2, so the far-side part is
                                ' a triangle of that vertex and the two cut points.
                                JusokuKaiten4Zahyo()
                                ' The high side is tested whatever the low side did. A shape that
                                ' crosses both quarter lines can therefore add to column 0 and
                                ' column 1 in one visit.
                                JusokuX(0) = JusokuKotenX(0)
                                JusokuY(0) = JusokuKotenY(0)
                                JusokuX(1) = JusokuKotenX(1)
                                JusokuY(1) = JusokuKotenY(1)

                                ' Vertex 1 alone is right of jusoku2, with vertex 3 strictly left
                                ' and vertices 0 and 2 at or left. One of the two inner tests
                                ' always runs, because they are the parts of the outer Or.
                                If aaaX(0) <= jusoku2 And aaaX(2) <= jusoku2 And aaaX(3) < jusoku2 And jusoku2 < aaaX(1) Then
                                    ' The ring runs cut 0, cut 1, vertex 1, then cut 0 again.
                                    JusokuX(2) = aaaX(1)
                                    JusokuY(2) = aaaY(1)
                                    JusokuX(3) = JusokuX(0)
                                    JusokuY(3) = JusokuY(0)
                                ElseIf aaaX(0) < jusoku2 And aaaX(1) <= jusoku2 And aaaX(3) <= jusoku2 And jusoku2 < aaaX(2) Then
                                    ' Vertex 2 alone is right of jusoku2 here.
                                    JusokuX(2) = aaaX(2)
                                    JusokuY(2) = aaaY(2)
                                    JusokuX(3) = JusokuX(0)
                                    JusokuY(3) = JusokuY(0)
                                End If

                                ' Same shoelace step as the low side, written to column 1.
                                For JPNCount = 0 To 2
                                    Senken = Senken + (JusokuX(JPNCount + 1) + JusokuX(JPNCount)) * (JusokuY(JPNCount + 1) - JusokuY(JPNCount)) / 1000000
                                Next JPNCount
                                ' Column 1 halves before truncating, as column 0 does. A ring sum
                                ' of -2.50001 becomes 2.50001, then 25000.1 / 2 = 12500.05, which
                                ' truncates to 12500, so 1.25 is added.
                                JusokuTakakuMenseki(Hikaku3, 1) = JusokuTakakuMenseki(Hikaku3, 1) + Fix(Math.Abs(Senken) * 10000 / 2) / 10000

                            ElseIf (aaaX(0) < jusoku2 And jusoku2 < aaaX(1) And jusoku2 < aaaX(2) And jusoku2 < aaaX(3)) Or (aaaX(3) < jusoku2 And jusoku2 < aaaX(0) And jusoku2 < aaaX(1) And jusoku2 < aaaX(2)) Then
                                '４角換算
                                JPNumber = 12
                                ' Three vertices lie beyond jusoku2, so the far-side part is a
                                ' pentagon.
                                JusokuKaiten4Zahyo()
                                ' The pentagon ring also begins with the two cut points returned
                                ' for JPNumber 12.
                                JusokuX(0) = JusokuKotenX(0)
                                JusokuY(0) = JusokuKotenY(0)
                                JusokuX(1) = JusokuKotenX(1)
                                JusokuY(1) = JusokuKotenY(1)

                                ' The outside vertices are listed so that they run back toward cut
                                ' point 0. This keeps the pentagon ring simple.
                                If aaaX(0) < jusoku2 And jusoku2 < aaaX(1) And jusoku2 < aaaX(2) And jusoku2 < aaaX(3) Then
                                    ' Vertex 0 alone is left of jusoku2. The far vertices are
                                    ' therefore listed 3, 2, 1, walking the outline backwards from
                                    ' vertex 3.
                                    JusokuX(2) = aaaX(3)
                                    JusokuY(2) = aaaY(3)
                                    JusokuX(3) = aaaX(2)
                                    JusokuY(3) = aaaY(2)
                                    JusokuX(4) = aaaX(1)
                                    JusokuY(4) = aaaY(1)
                                    JusokuX(5) = JusokuX(0)
                                    JusokuY(5) = JusokuY(0)
                                ElseIf aaaX(3) < jusoku2 And jusoku2 < aaaX(0) And jusoku2 < aaaX(1) And jusoku2 < aaaX(2) Then
                                    ' Vertex 3 alone is left of jusoku2, so the far vertices are
                                    ' listed 2, 1, 0.
                                    JusokuX(2) = aaaX(2)
                                    JusokuY(2) = aaaY(2)
                                    JusokuX(3) = aaaX(1)
                                    JusokuY(3) = aaaY(1)
                                    JusokuX(4) = aaaX(0)
                                    JusokuY(4) = aaaY(0)
                                    JusokuX(5) = JusokuX(0)
                                    JusokuY(5) = JusokuY(0)
                                End If
                                ' Five sides, reading all six slots written just above.
                                For JPNCount = 0 To 4
                                    Senken = Senken + (JusokuX(JPNCount + 1) + JusokuX(JPNCount)) * (JusokuY(JPNCount + 1) - JusokuY(JPNCount)) / 1000000
                                Next JPNCount
                                ' The pentagon's area goes to column 1 by the same
                                ' halve-then-truncate rule.
                                JusokuTakakuMenseki(Hikaku3, 1) = JusokuTakakuMenseki(Hikaku3, 1) + Fix(Math.Abs(Senken) * 10000 / 2) / 10000
                            ElseIf (aaaX(0) <= jusoku2 And aaaX(3) <= jusoku2 And jusoku2 < aaaX(1) And jusoku2 < aaaX(2)) Or (aaaX(0) <= jusoku2 And aaaX(1) <= jusoku2 And jusoku2 < aaaX(2) And jusoku2 < aaaX(3)) Or (aaaX(2) <= jusoku2 And aaaX(3) <= jusoku2 And jusoku2 < aaaX(0) And jusoku2 < aaaX(1)) Then
                                '２角換算
                                JPNumber = 13
                                ' Two vertices lie beyond jusoku2, so the far-side part is a
                                ' quadrilateral.
                                JusokuKaiten4Zahyo()
                                JusokuX(0) = JusokuKotenX(0)
                                JusokuY(0) = JusokuKotenY(0)
                                JusokuX(1) = JusokuKotenX(1)
                                JusokuY(1) = JusokuKotenY(1)
                                If aaaX(0) <= jusoku2 And aaaX(3) <= jusoku2 And jusoku2 < aaaX(1) And jusoku2 < aaaX(2) Then
                                    ' Vertices 0 and 3 are at or left of jusoku2, so the far
                                    ' corners are listed 2 then 1.
                                    JusokuX(2) = aaaX(2)
                                    JusokuY(2) = aaaY(2)
                                    JusokuX(3) = aaaX(1)
                                    JusokuY(3) = aaaY(1)
                                    JusokuX(4) = JusokuX(0)
                                    JusokuY(4) = JusokuY(0)
                                ElseIf aaaX(0) <= jusoku2 And aaaX(1) <= jusoku2 And jusoku2 < aaaX(2) And jusoku2 < aaaX(3) Then
                                    ' Vertices 0 and 1 are at or left of jusoku2, so the far
                                    ' corners are listed 3 then 2.
                                    JusokuX(2) = aaaX(3)
                                    JusokuY(2) = aaaY(3)
                                    JusokuX(3) = aaaX(2)
                                    JusokuY(3) = aaaY(2)
                                    JusokuX(4) = JusokuX(0)
                                    JusokuY(4) = JusokuY(0)
                                ElseIf aaaX(2) <= jusoku2 And aaaX(3) <= jusoku2 And jusoku2 < aaaX(0) And jusoku2 < aaaX(1) Then
                                    ' Vertices 2 and 3 are at or left of jusoku2, so the far
                                    ' corners are listed 1 then 0. The three inner tests exclude
                                    ' one another, so exactly one of them fills slots 2 to 4.
                                    JusokuX(2) = aaaX(1)
                                    JusokuY(2) = aaaY(1)
                                    JusokuX(3) = aaaX(0)
                                    JusokuY(3) = aaaY(0)
                                    JusokuX(4) = JusokuX(0)
                                    JusokuY(4) = JusokuY(0)
                                End If
                                ' Four sides for the far quadrilateral, over slots 0 to 4.
                                For JPNCount = 0 To 3
                                    Senken = Senken + (JusokuX(JPNCount + 1) + JusokuX(JPNCount)) * (JusokuY(JPNCount + 1) - JusokuY(JPNCount)) / 1000000
                                Next JPNCount
                                ' Corner patterns that are not listed add nothing to column 1 for
                                ' this shape, for example vertex 0 or vertex 3 alone beyond
                                ' jusoku2.
                                JusokuTakakuMenseki(Hikaku3, 1) = JusokuTakakuMenseki(Hikaku3, 1) + Fix(Math.Abs(Senken) * 10000 / 2) / 10000
                            End If
                        End If
                    End If
                Next Count2
            Next Count

            ' Group 3 has no frontage part. Leaving here also ends the X loop, because 3 is its
            ' last value.
            If Hikaku3 = 3 Then Exit For

            '間口但し書き部分につき処理
            i = 1
            ' Frontage part: shapes of the higher groups (CadData(,8) = Hikaku3 + i) are measured
            ' against this group's quarter lines. Group 1 runs i = 1 and i = 2 (groups 2 and 3),
            ' and group 2 runs only i = 1 (group 3).
            Do

                '傾き４ラインの中心座標ループ
                For Count = 1 To Kaku4Count
                    ' The edge collection and classification repeat the main pass. The only
                    ' difference is the extra group filter on the row condition.
                    Count3 = 0
                    '全データループ
                    For Count2 = 1 To LineCount
                        ' Cleared per row here too, so "Bal" is judged on the row's own column 5.
                        JPNLineType = ""

                        'レイヤー名がKakutyouで5曲線の場合はJPNLayerを保存（壁芯位置指定用）
                        If CadData(Count2, 9) = Count And CadData(Count2, 0) = 2 And Val(CadData(Count2, 5)) = 0 Then
                            ' The "Bal" capture runs before the group filter, as in the main pass,
                            ' so a "Bal" row is dropped whatever its group.
                            JPNLineType = CadData(Count2, 5)
                        End If

                        '選択レイヤーでJPNLayerと同じ曲線名ならば計算対象
                        If CadData(Count2, 9) = Count And CadData(Count2, 0) = 2 And JPNLineType <> "Bal" And CadData(Count2, 11) <> 0 And CadData(Count2, 8) = Hikaku3 + i Then
                            'CadData(M,11)はFillofの有無（0が閉）

                            Count3 = Count3 + 1

                            '４辺の外郭を求める
                            If Count3 = 1 Then
                                'まず１座標目の最小値（ｘ）・最大値（X），最小値（ｙ）・最大値（ｙ）を代入する
                                If CadData(Count2, 1) <= CadData(Count2, 3) Then
                                    ' The box is reseeded from this Count's first matching row of
                                    ' group Hikaku3 + i. Nothing from the main pass or from the
                                    ' previous value of i carries over.
                                    xmin = CadData(Count2, 1)
                                    xmax = CadData(Count2, 3)
                                Else
                                    xmax = CadData(Count2, 1)
                                    xmin = CadData(Count2, 3)
                                End If
                                If CadData(Count2, 2) <= CadData(Count2, 4) Then
                                    ymin = CadData(Count2, 2)
                                    ymax = CadData(Count2, 4)
                                Else
                                    ymax = CadData(Count2, 2)
                                    ymin = CadData(Count2, 4)
                                End If
                                ' The vertex order again follows row order within this Count.
                                aaaX(0) = CadData(Count2, 1)
                                aaaY(0) = CadData(Count2, 2)

                                ' Slot 4 is again the closing copy of vertex 0.
                                aaaX(4) = CadData(Count2, 1)
                                aaaY(4) = CadData(Count2, 2)
                            ElseIf Count3 = 2 Then
                                If CadData(Count2, 1) <= CadData(Count2, 3) Then
                                    '始点１が２より小さい場合
                                    If xmin > CadData(Count2, 1) Then xmin = CadData(Count2, 1)
                                    ' The box grows only when this second edge reaches past the
                                    ' first on the right.
                                    If xmax < CadData(Count2, 3) Then xmax = CadData(Count2, 3)
                                Else
                                    If xmin > CadData(Count2, 3) Then xmin = CadData(Count2, 3)
                                    If xmax < CadData(Count2, 1) Then xmax = CadData(Count2, 1)
                                End If
                                If CadData(Count2, 2) <= CadData(Count2, 4) Then
                                    '始点２が４より小さい場合
                                    If ymin > CadData(Count2, 2) Then ymin = CadData(Count2, 2)
                                    If ymax < CadData(Count2, 4) Then ymax = CadData(Count2, 4)
                                Else
                                    If ymin > CadData(Count2, 4) Then ymin = CadData(Count2, 4)
                                    If ymax < CadData(Count2, 2) Then ymax = CadData(Count2, 2)
                                End If

                                ' The second matching row of group Hikaku3 + i gives vertex 1.
                                aaaX(1) = CadData(Count2, 1)
                                aaaY(1) = CadData(Count2, 2)
                            ElseIf Count3 = 3 Then

                                If CadData(Count2, 1) <= CadData(Count2, 3) Then
                                    '始点１が２より小さい場合
                                    If xmin > CadData(Count2, 1) Then xmin = CadData(Count2, 1)
                                    If xmax < CadData(Count2, 3) Then xmax = CadData(Count2, 3)
                                Else
                                    If xmin > CadData(Count2, 3) Then xmin = CadData(Count2, 3)
                                    If xmax < CadData(Count2, 1) Then xmax = CadData(Count2, 1)
                                End If

                                If CadData(Count2, 2) <= CadData(Count2, 4) Then
                                    '始点２が４より小さい場合
                                    If ymin > CadData(Count2, 2) Then ymin = CadData(Count2, 2)
                                    If ymax < CadData(Count2, 4) Then ymax = CadData(Count2, 4)
                                Else
                                    If ymin > CadData(Count2, 4) Then ymin = CadData(Count2, 4)
                                    If ymax < CadData(Count2, 2) Then ymax = CadData(Count2, 2)
                                End If
                                ' The third matching row gives vertex 2.
                                aaaX(2) = CadData(Count2, 1)
                                aaaY(2) = CadData(Count2, 2)

                            Else
                                ' A fifth or later matching row of this group and Count also
                                ' arrives here. It repeats the classification with the unchanged
                                ' vertices.
                                If Count3 = 4 Then
                                    If CadData(Count2, 1) <= CadData(Count2, 3) Then
                                        '始点１が２より小さい場合
                                        If xmin > CadData(Count2, 1) Then xmin = CadData(Count2, 1)
                                        If xmax < CadData(Count2, 3) Then xmax = CadData(Count2, 3)
                                    Else
                                        If xmin > CadData(Count2, 3) Then xmin = CadData(Count2, 3)
                                        If xmax < CadData(Count2, 1) Then xmax = CadData(Count2, 1)
                                    End If
                                    If CadData(Count2, 2) <= CadData(Count2, 4) Then
                                        '始点２が４より小さい場合
                                        If ymin > CadData(Count2, 2) Then ymin = CadData(Count2, 2)
                                        If ymax < CadData(Count2, 4) Then ymax = CadData(Count2, 4)
                                    Else
                                        If ymin > CadData(Count2, 4) Then ymin = CadData(Count2, 4)
                                        If ymax < CadData(Count2, 2) Then ymax = CadData(Count2, 2)
                                    End If

                                    ' Vertex 3, from the fourth matching row, completes the
                                    ' outline that the case tests read.
                                    aaaX(3) = CadData(Count2, 1)
                                    aaaY(3) = CadData(Count2, 2)
                                End If

                                '傾きの３パターン
                                Senken = 0
                                ' As in the main pass, a shape wholly in the middle is skipped,
                                ' and the rest of this Count's rows are left unread.
                                If Jusoku1 <= xmin And xmax <= jusoku2 Then  '直接記入は<=に変更した
                                    ' Only the Count2 loop is left. The next Count begins again
                                    ' with Count3 = 0.
                                    Exit For
                                End If

                                ' Totals go to row i - 1 of the array for this group:
                                ' JusikuKaiMenseki1 when Hikaku3 = 1, JusikuKaiMenseki2 when
                                ' Hikaku3 = 2. Column 0 is the low X strip.
                                If xmax <= Jusoku1 Then
                                    ' The full area comes from the current row, as in the main
                                    ' pass. Hikaku3 is 1 or 2 here, because group 3 leaves the For
                                    ' before reaching the Do, so one of the two branches below
                                    ' always runs.
                                    Senken = (CadData(Count2, 12) * CadData(Count2, 13)) / 1000000
                                    If Hikaku3 = 1 Then
                                        ' With Hikaku3 = 1, i = 1 writes row 0 (shapes of group 2)
                                        ' and i = 2 writes row 1 (shapes of group 3).
                                        JusikuKaiMenseki1(i - 1, 0) = JusikuKaiMenseki1(i - 1, 0) + Fix(Senken * 10000) / 10000
                                    ElseIf Hikaku3 = 2 Then
                                        ' With Hikaku3 = 2 only i = 1 runs, so only row 0 of
                                        ' JusikuKaiMenseki2 is used, for shapes of group 3.
                                        JusikuKaiMenseki2(i - 1, 0) = JusikuKaiMenseki2(i - 1, 0) + Fix(Senken * 10000) / 10000
                                    End If

                                ElseIf (aaaX(0) < Jusoku1 And Jusoku1 <= aaaX(1) And Jusoku1 < aaaX(2) And Jusoku1 <= aaaX(3)) Or (aaaX(3) < Jusoku1 And Jusoku1 <= aaaX(0) And Jusoku1 < aaaX(1) And Jusoku1 <= aaaX(2)) Then
                                    '切り面なし
                                    JPNumber = 1
                                    ' Triangle case, the same geometry as JPNumber 1 in the main
                                    ' pass.
                                    JusokuKaiten4Zahyo()
                                    ' The cut points for JPNumber 1 go into slots 0 and 1 before
                                    ' the lone vertex is added.
                                    JusokuX(0) = JusokuKotenX(0)
                                    JusokuY(0) = JusokuKotenY(0)
                                    JusokuX(1) = JusokuKotenX(1)
                                    JusokuY(1) = JusokuKotenY(1)
                                    ' Vertex 0 alone is left of Jusoku1. One of the two inner
                                    ' tests always runs.
                                    If aaaX(0) < Jusoku1 And Jusoku1 <= aaaX(1) And Jusoku1 < aaaX(2) And Jusoku1 <= aaaX(3) Then
                                        JusokuX(2) = aaaX(0)
                                        JusokuY(2) = aaaY(0)
                                        JusokuX(3) = JusokuX(0)
                                        JusokuY(3) = JusokuY(0)
                                    ElseIf aaaX(3) < Jusoku1 And Jusoku1 <= aaaX(0) And Jusoku1 < aaaX(1) And Jusoku1 <= aaaX(2) Then
                                        ' Vertex 3 alone is left of Jusoku1.
                                        JusokuX(2) = aaaX(3)
                                        JusokuY(2) = aaaY(3)
                                        JusokuX(3) = JusokuX(0)
                                        JusokuY(3) = JusokuY(0)
                                    End If

                                    ' The ring sum matches the main pass. The result is halved and
                                    ' truncated to four decimals before it is added.
                                    For JPNCount = 0 To 2
                                        ' The terms are scaled by 1,000,000, as in the main pass.
                                        Senken = Senken + (JusokuX(JPNCount + 1) + JusokuX(JPNCount)) * (JusokuY(JPNCount + 1) - JusokuY(JPNCount)) / 1000000
                                    Next JPNCount

                                    If Hikaku3 = 1 Then
                                        ' The result goes, by Hikaku3, to row i - 1, column 0.
                                        JusikuKaiMenseki1(i - 1, 0) = JusikuKaiMenseki1(i - 1, 0) + Fix(Math.Abs(Senken) * 10000 / 2) / 10000
                                    ElseIf Hikaku3 = 2 Then
                                        JusikuKaiMenseki2(i - 1, 0) = JusikuKaiMenseki2(i - 1, 0) + Fix(Math.Abs(Senken) * 10000 / 2) / 10000
                                    End If

                                ElseIf (aaaX(0) < Jusoku1 And aaaX(2) < Jusoku1 And aaaX(3) < Jusoku1 And Jusoku1 < aaaX(1)) Or (aaaX(0) < Jusoku1 And aaaX(1) < Jusoku1 And aaaX(3) < Jusoku1 And Jusoku1 < aaaX(2)) Then
                                    '切り面1個
                                    '四角全体の面積を求める
                                    JPNumber = 2
                                    ' Pentagon case, the same geometry as JPNumber 2.
                                    JusokuKaiten4Zahyo()
                                    JusokuX(0) = JusokuKotenX(0)
                                    JusokuY(0) = JusokuKotenY(0)
                                    JusokuX(1) = JusokuKotenX(1)
                                    JusokuY(1) = JusokuKotenY(1)
                                    ' Vertex 1 alone is right of Jusoku1, so the kept vertices are
                                    ' 2, 3, 0.
                                    If aaaX(0) < Jusoku1 And aaaX(2) < Jusoku1 And aaaX(3) < Jusoku1 And Jusoku1 < aaaX(1) Then
                                        JusokuX(2) = aaaX(2)
                                        JusokuY(2) = aaaY(2)
                                        JusokuX(3) = aaaX(3)
                                        JusokuY(3) = aaaY(3)
                                        JusokuX(4) = aaaX(0)
                                        JusokuY(4) = aaaY(0)
                                        JusokuX(5) = JusokuX(0)
                                        JusokuY(5) = JusokuY(0)
                                    ElseIf aaaX(0) < Jusoku1 And aaaX(1) < Jusoku1 And aaaX(3) < Jusoku1 And Jusoku1 < aaaX(2) Then
                                        ' Vertex 2 alone is right of Jusoku1, so the kept vertices
                                        ' are 3, 0, 1.
                                        JusokuX(2) = aaaX(3)
                                        JusokuY(2) = aaaY(3)
                                        JusokuX(3) = aaaX(0)
                                        JusokuY(3) = aaaY(0)
                                        JusokuX(4) = aaaX(1)
                                        JusokuY(4) = aaaY(1)
                                        JusokuX(5) = JusokuX(0)
                                        JusokuY(5) = JusokuY(0)
                                    End If
                                    ' Five sides, over slots 0 to 5.
                                    For JPNCount = 0 To 4
                                        Senken = Senken + (JusokuX(JPNCount + 1) + JusokuX(JPNCount)) * (JusokuY(JPNCount + 1) - JusokuY(JPNCount)) / 1000000
                                    Next JPNCount

                                    ' Either array takes the pentagon in column 0 of row i - 1.
                                    If Hikaku3 = 1 Then
                                        JusikuKaiMenseki1(i - 1, 0) = JusikuKaiMenseki1(i - 1, 0) + Fix(Math.Abs(Senken) * 10000 / 2) / 10000
                                    ElseIf Hikaku3 = 2 Then
                                        JusikuKaiMenseki2(i - 1, 0) = JusikuKaiMenseki2(i - 1, 0) + Fix(Math.Abs(Senken) * 10000 / 2) / 10000
                                    End If

                                ElseIf (aaaX(0) < Jusoku1 And aaaX(3) < Jusoku1 And Jusoku1 <= aaaX(1) And Jusoku1 <= aaaX(2)) Or (aaaX(0) < Jusoku1 And aaaX(1) < Jusoku1 And Jusoku1 <= aaaX(2) And Jusoku1 <= aaaX(3)) Or (aaaX(2) < Jusoku1 And aaaX(3) < Jusoku1 And Jusoku1 <= aaaX(0) And Jusoku1 <= aaaX(1)) Then
                                    '切り面1個
                                    '四角全体の面積を求める（□-○）
                                    JPNumber = 3
                                    ' Quadrilateral case, the same geometry as JPNumber 3.
                                    JusokuKaiten4Zahyo()
                                    JusokuX(0) = JusokuKotenX(0)
                                    JusokuY(0) = JusokuKotenY(0)
                                    JusokuX(1) = JusokuKotenX(1)
                                    JusokuY(1) = JusokuKotenY(1)
                                    ' Vertices 0 and 3 are left of Jusoku1. Exactly one of the
                                    ' three inner tests runs.
                                    If aaaX(0) < Jusoku1 And aaaX(3) < Jusoku1 And Jusoku1 <= aaaX(1) And Jusoku1 <= aaaX(2) Then
                                        JusokuX(2) = aaaX(3)
                                        JusokuY(2) = aaaY(3)
                                        JusokuX(3) = aaaX(0)
                                        JusokuY(3) = aaaY(0)
                                        JusokuX(4) = JusokuX(0)
                                        JusokuY(4) = JusokuY(0)
                                    ElseIf aaaX(0) < Jusoku1 And aaaX(1) < Jusoku1 And Jusoku1 <= aaaX(2) And Jusoku1 <= aaaX(3) Then
                                        ' Vertices 0 and 1 are left of Jusoku1.
                                        JusokuX(2) = aaaX(0)
                                        JusokuY(2) = aaaY(0)
                                        JusokuX(3) = aaaX(1)
                                        JusokuY(3) = aaaY(1)
                                        JusokuX(4) = JusokuX(0)
                                        JusokuY(4) = JusokuY(0)
                                    ElseIf aaaX(2) < Jusoku1 And aaaX(3) < Jusoku1 And Jusoku1 <= aaaX(0) And Jusoku1 <= aaaX(1) Then
                                        ' Vertices 2 and 3 are left of Jusoku1.
                                        JusokuX(2) = aaaX(2)
                                        JusokuY(2) = aaaY(2)
                                        JusokuX(3) = aaaX(3)
                                        JusokuY(3) = aaaY(3)
                                        JusokuX(4) = JusokuX(0)
                                        JusokuY(4) = JusokuY(0)
                                    End If
                                    ' Four sides, over slots 0 to 4.
                                    For JPNCount = 0 To 3
                                        Senken = Senken + (JusokuX(JPNCount + 1) + JusokuX(JPNCount)) * (JusokuY(JPNCount + 1) - JusokuY(JPNCount)) / 1000000
                                    Next JPNCount

                                    ' This quadrilateral's area is added to column 0 of row i - 1.
                                    If Hikaku3 = 1 Then
                                        JusikuKaiMenseki1(i - 1, 0) = JusikuKaiMenseki1(i - 1, 0) + Fix(Math.Abs(Senken) * 10000 / 2) / 10000
                                    ElseIf Hikaku3 = 2 Then
                                        JusikuKaiMenseki2(i - 1, 0) = JusikuKaiMenseki2(i - 1, 0) + Fix(Math.Abs(Senken) * 10000 / 2) / 10000
                                    End If

                                End If

                                ' Senken is reset so the far-strip total in column 1 starts clean.
                                Senken = 0
                                '１側が完全に短い場合は除く処理
                                If jusoku2 <= xmin Then
                                    ' The whole shape is beyond jusoku2 and is added in full to
                                    ' column 1 of the frontage arrays.
                                    Senken = (CadData(Count2, 12) * CadData(Count2, 13)) / 1000000
                                    ' Hikaku3 picks the array and i - 1 picks the row. Column 1 is
                                    ' the far X strip.
                                    If Hikaku3 = 1 Then
                                        ' For example, Hikaku3 = 1 with i = 2 adds to
                                        ' JusikuKaiMenseki1(1, 1).
                                        JusikuKaiMenseki1(i - 1, 1) = JusikuKaiMenseki1(i - 1, 1) + Fix(Senken * 10000) / 10000
                                    ElseIf Hikaku3 = 2 Then
                                        JusikuKaiMenseki2(i - 1, 1) = JusikuKaiMenseki2(i - 1, 1) + Fix(Senken * 10000) / 10000
                                    End If

                                ElseIf (aaaX(0) <= jusoku2 And aaaX(2) <= jusoku2 And aaaX(3) < jusoku2 And jusoku2 < aaaX(1)) Or (aaaX(0) < jusoku2 And aaaX(1) <= jusoku2 And aaaX(3) <= jusoku2 And jusoku2 < aaaX(2)) Then
                                    '切り面1個
                                    'X座標１と２の線をMaxX1で半分に切る
                                    JPNumber = 11
                                    ' Triangle beyond jusoku2, the same as JPNumber 11 in the main
                                    ' pass.
                                    JusokuKaiten4Zahyo()
                                    JusokuX(0) = JusokuKotenX(0)
                                    JusokuY(0) = JusokuKotenY(0)
                                    JusokuX(1) = JusokuKotenX(1)
                                    JusokuY(1) = JusokuKotenY(1)

                                    ' Vertex 1 alone is right of jusoku2. The ring runs cut 0, cut
                                    ' 1, vertex 1, then cut 0 again.
                                    If aaaX(0) <= jusoku2 And aaaX(2) <= jusoku2 And aaaX(3) < jusoku2 And jusoku2 < aaaX(1) Then
                                        JusokuX(2) = aaaX(1)
                                        JusokuY(2) = aaaY(1)
                                        JusokuX(3) = JusokuX(0)
                                        JusokuY(3) = JusokuY(0)
                                    ElseIf aaaX(0) < jusoku2 And aaaX(1) <= jusoku2 And aaaX(3) <= jusoku2 And jusoku2 < aaaX(2) Then
                                        ' Vertex 2 alone is right of jusoku2.
                                        JusokuX(2) = aaaX(2)
                                        JusokuY(2) = aaaY(2)
                                        JusokuX(3) = JusokuX(0)
                                        JusokuY(3) = JusokuY(0)
                                    End If

                                    ' Three sides for the far triangle.
                                    For JPNCount = 0 To 2
                                        Senken = Senken + (JusokuX(JPNCount + 1) + JusokuX(JPNCount)) * (JusokuY(JPNCount + 1) - JusokuY(JPNCount)) / 1000000
                                    Next JPNCount

                                    ' The triangle's area goes to column 1 of row i - 1.
                                    If Hikaku3 = 1 Then
                                        JusikuKaiMenseki1(i - 1, 1) = JusikuKaiMenseki1(i - 1, 1) + Fix(Math.Abs(Senken) * 10000 / 2) / 10000
                                    ElseIf Hikaku3 = 2 Then
                                        JusikuKaiMenseki2(i - 1, 1) = JusikuKaiMenseki2(i - 1, 1) + Fix(Math.Abs(Senken) * 10000 / 2) / 10000
                                    End If

                                ElseIf (aaaX(0) < jusoku2 And jusoku2 < aaaX(1) And jusoku2 < aaaX(2) And jusoku2 < aaaX(3)) Or (aaaX(3) < jusoku2 And jusoku2 < aaaX(0) And jusoku2 < aaaX(1) And jusoku2 < aaaX(2)) Then
                                    '４角換算
                                    JPNumber = 12
                                    ' Pentagon beyond jusoku2, the same as JPNumber 12.
                                    JusokuKaiten4Zahyo()
                                    JusokuX(0) = JusokuKotenX(0)
                                    JusokuY(0) = JusokuKotenY(0)
                                    JusokuX(1) = JusokuKotenX(1)
                                    JusokuY(1) = JusokuKotenY(1)
                                    ' Vertex 0 alone is left of jusoku2, so the far corners are
                                    ' listed 3, 2, 1.
                                    If aaaX(0) < jusoku2 And jusoku2 < aaaX(1) And jusoku2 < aaaX(2) And jusoku2 < aaaX(3) Then
                                        JusokuX(2) = aaaX(3)
                                        JusokuY(2) = aaaY(3)
                                        JusokuX(3) = aaaX(2)
                                        JusokuY(3) = aaaY(2)
                                        JusokuX(4) = aaaX(1)
                                        JusokuY(4) = aaaY(1)
                                        JusokuX(5) = JusokuX(0)
                                        JusokuY(5) = JusokuY(0)
                                    ElseIf aaaX(3) < jusoku2 And jusoku2 < aaaX(0) And jusoku2 < aaaX(1) And jusoku2 < aaaX(2) Then
                                        JusokuX(2) = aaaX(2)
                                        JusokuY(2) = aaaY(2)
                                        JusokuX(3) = aaaX(1)
                                        JusokuY(3) = aaaY(1)
                                        JusokuX(4) = aaaX(0)
                                        JusokuY(4) = aaaY(0)
                                        JusokuX(5) = JusokuX(0)
                                        JusokuY(5) = JusokuY(0)
                                    End If
                                    ' Five sides for the far pentagon.
                                    For JPNCount = 0 To 4
                                        Senken = Senken + (JusokuX(JPNCount + 1) + JusokuX(JPNCount)) * (JusokuY(JPNCount + 1) - JusokuY(JPNCount)) / 1000000
                                    Next JPNCount

                                    ' The pentagon's area goes to column 1 of row i - 1.
                                    If Hikaku3 = 1 Then
                                        JusikuKaiMenseki1(i - 1, 1) = JusikuKaiMenseki1(i - 1, 1) + Fix(Math.Abs(Senken) * 10000 / 2) / 10000
                                    ElseIf Hikaku3 = 2 Then
                                        JusikuKaiMenseki2(i - 1, 1) = JusikuKaiMenseki2(i - 1, 1) + Fix(Math.Abs(Senken) * 10000 / 2) / 10000
                                    End If

                                ElseIf (aaaX(0) <= jusoku2 And aaaX(3) <= jusoku2 And jusoku2 < aaaX(1) And jusoku2 < aaaX(2)) Or (aaaX(0) <= jusoku2 And aaaX(1) <= jusoku2 And jusoku2 < aaaX(2) And jusoku2 < aaaX(3)) Or (aaaX(2) <= jusoku2 And aaaX(3) <= jusoku2 And jusoku2 < aaaX(0) And jusoku2 < aaaX(1)) Then
                                    '２角換算
                                    JPNumber = 13
                                    ' Quadrilateral beyond jusoku2, the same as JPNumber 13.
                                    JusokuKaiten4Zahyo()
                                    JusokuX(0) = JusokuKotenX(0)
                                    JusokuY(0) = JusokuKotenY(0)
                                    JusokuX(1) = JusokuKotenX(1)
                                    JusokuY(1) = JusokuKotenY(1)

                                    ' Vertices 0 and 3 are at or left of jusoku2, so the far
                                    ' corners are listed 2 then 1.
                                    If aaaX(0) <= jusoku2 And aaaX(3) <= jusoku2 And jusoku2 < aaaX(1) And jusoku2 < aaaX(2) Then
                                        JusokuX(2) = aaaX(2)
                                        JusokuY(2) = aaaY(2)
                                        JusokuX(3) = aaaX(1)
                                        JusokuY(3) = aaaY(1)
                                        JusokuX(4) = JusokuX(0)
                                        JusokuY(4) = JusokuY(0)
                                    ElseIf aaaX(0) <= jusoku2 And aaaX(1) <= jusoku2 And jusoku2 < aaaX(2) And jusoku2 < aaaX(3) Then
                                        ' Vertices 0 and 1 are at or left of jusoku2, so the far
                                        ' corners are listed 3 then 2.
                                        JusokuX(2) = aaaX(3)
                                        JusokuY(2) = aaaY(3)
                                        JusokuX(3) = aaaX(2)
                                        JusokuY(3) = aaaY(2)
                                        JusokuX(4) = JusokuX(0)
                                        JusokuY(4) = JusokuY(0)
                                    ElseIf aaaX(2) <= jusoku2 And aaaX(3) <= jusoku2 And jusoku2 < aaaX(0) And jusoku2 < aaaX(1) Then
                                        ' Vertices 2 and 3 are at or left of jusoku2, so the far
                                        ' corners are listed 1 then 0.
                                        JusokuX(2) = aaaX(1)
                                        JusokuY(2) = aaaY(1)
                                        JusokuX(3) = aaaX(0)
                                        JusokuY(3) = aaaY(0)
                                        JusokuX(4) = JusokuX(0)
                                        JusokuY(4) = JusokuY(0)
                                    End If
                                    ' Four sides for the far quadrilateral.
                                    For JPNCount = 0 To 3
                                        Senken = Senken + (JusokuX(JPNCount + 1) + JusokuX(JPNCount)) * (JusokuY(JPNCount + 1) - JusokuY(JPNCount)) / 1000000
                                    Next JPNCount

                                    ' Totals for group Hikaku3 + i land in column 1 of row i - 1.
                                    ' These rows are only added to here, so each call adds on top
                                    ' of what they already hold.
                                    If Hikaku3 = 1 Then
                                        JusikuKaiMenseki1(i - 1, 1) = JusikuKaiMenseki1(i - 1, 1) + Fix(Math.Abs(Senken) * 10000 / 2) / 10000
                                    ElseIf Hikaku3 = 2 Then
                                        JusikuKaiMenseki2(i - 1, 1) = JusikuKaiMenseki2(i - 1, 1) + Fix(Math.Abs(Senken) * 10000 / 2) / 10000
                                    End If
                                End If
                            End If
                        End If
                    Next Count2
                Next Count

                ' Only group 1 makes a second round (i = 2). Every other case leaves the loop
                ' after i = 1.
                If i = 1 And Hikaku3 = 1 Then
                    ' With i = 2 the Do loop runs once more. It now matches CadData(,8) = 3
                    ' against group 1's X quarter lines and writes row 1 of JusikuKaiMenseki1.
                    i = 2
                Else
                    ' Exit Do leaves the frontage loop, and control falls through to the label and
                    ' Next Hikaku3.
                    Exit Do
                End If

            Loop

' Target of the equal-ends jump. Both the main and frontage parts of this group are skipped, and
' the group's totals stay as they were.
LabelJusokukaitenKirimen2:
        Next Hikaku3


        '横幅と同じブロックを求める
        For Hikaku3 = 1 To 3

            '直接入力の寸法線の場合ここから

            '座標の大きい順に１と２にソート
            If MaxWidthY1(Hikaku3) = MaxWidthY2(Hikaku3) Then GoTo LabelJusokukaitenKirimen3
            ' For ends 0 and 12000, Jusoku1 = 3000 and jusoku2 = 9000. In this pass they are
            ' compared with ymin/ymax and aaaY.
            If MaxWidthY1(Hikaku3) < MaxWidthY2(Hikaku3) Then
                'Y1<Y2の場合（表示方向が下という前提で大きい座標から振り分け）
                Jusoku1 = (MaxWidthY2(Hikaku3) - MaxWidthY1(Hikaku3)) / 4 + MaxWidthY1(Hikaku3)
                ' For ends 2000 (Y1) and 10000 (Y2), Jusoku1 = 8000 / 4 + 2000 = 4000 and jusoku2
                ' = 10000 - 2000 = 8000. These values replace the X quarter lines for all of this
                ' group's Y work.
                jusoku2 = MaxWidthY2(Hikaku3) - (MaxWidthY2(Hikaku3) - MaxWidthY1(Hikaku3)) / 4
            Else
                ' MaxWidthY2 is the smaller end here. Ends 10000 (Y1) and 2000 (Y2) give the same
                ' Jusoku1 of 4000.
                Jusoku1 = (MaxWidthY1(Hikaku3) - MaxWidthY2(Hikaku3)) / 4 + MaxWidthY2(Hikaku3)
                ' jusoku2 becomes 8000, so Jusoku1 < jusoku2 holds again.
                jusoku2 = MaxWidthY1(Hikaku3) - (MaxWidthY1(Hikaku3) - MaxWidthY2(Hikaku3)) / 4
            End If

            '傾き４ラインの中心座標ループ
            For Count = 1 To Kaku4Count
                ' Restarted per quadrilateral so that the four edges land in slots 0 to 3.
                Count3 = 0
                '全データループ
                For Count2 = 1 To LineCount
                    ' Reset per row, as in the X pass.
                    JPNLineType = ""

                    'レイヤー名がKakutyouで5曲線の場合はJPNLayerを保存（壁芯位置指定用）
                    If CadData(Count2, 9) = Count And CadData(Count2, 0) = 2 And Val(CadData(Count2, 5)) = 0 Then
                        ' This is the same "Bal" capture as in the X pass.
                        JPNLineType = CadData(Count2, 5)
                    End If

                    '選択レイヤーでJPNLayerと同じ曲線名ならば計算対象
                    If CadData(Count2, 9) = Count And CadData(Count2, 8) = Hikaku3 And CadData(Count2, 0) = 2 And JPNLineType <> "Bal" And CadData(Count2, 11) <> 0 Then
                        'CadData(M,11)はFillofの有無（0が閉）

                        Count3 = Count3 + 1

                        '４辺の外郭を求める
                        If Count3 = 1 Then
                            'まず１座標目の最小値（ｘ）・最大値（X），最小値（ｙ）・最大値（ｙ）を代入する
                            If CadData(Count2, 1) <= CadData(Count2, 3) Then
                                ' The X box is still built, but only ymin/ymax decide the strips
                                ' in this pass.
                                xmin = CadData(Count2, 1)
                                xmax = CadData(Count2, 3)
                            Else
                                xmax = CadData(Count2, 1)
                                xmin = CadData(Count2, 3)
                            End If
                            If CadData(Count2, 2) <= CadData(Count2, 4) Then
                                ' In this pass ymin and ymax, not the X box, decide the middle
                                ' test and the full-area tests.
                                ymin = CadData(Count2, 2)
                                ymax = CadData(Count2, 4)
                            Else
                                ymax = CadData(Count2, 2)
                                ymin = CadData(Count2, 4)
                            End If
                            ' Vertex slots follow row order. The Y cases below pick vertices by
                            ' position in this order.
                            aaaX(0) = CadData(Count2, 1)
                            aaaY(0) = CadData(Count2, 2)

                            ' Slot 4 is the closing copy of vertex 0. The Y cases do not read it.
                            aaaX(4) = CadData(Count2, 1)
                            aaaY(4) = CadData(Count2, 2)
                        ElseIf Count3 = 2 Then

                            If CadData(Count2, 1) <= CadData(Count2, 3) Then
                                '始点１が２より小さい場合
                                If xmin > CadData(Count2, 1) Then xmin = CadData(Count2, 1)
                                If xmax < CadData(Count2, 3) Then xmax = CadData(Count2, 3)
                            Else
                                If xmin > CadData(Count2, 3) Then xmin = CadData(Count2, 3)
                                If xmax < CadData(Count2, 1) Then xmax = CadData(Count2, 1)
                            End If
                            If CadData(Count2, 2) <= CadData(Count2, 4) Then
                                '始点２が４より小さい場合
                                If ymin > CadData(Count2, 2) Then ymin = CadData(Count2, 2)
                                If ymax < CadData(Count2, 4) Then ymax = CadData(Count2, 4)
                            Else
                                If ymin > CadData(Count2, 4) Then ymin = CadData(Count2, 4)
                                If ymax < CadData(Count2, 2) Then ymax = CadData(Count2, 2)
                            End If

                            ' Vertex 1 comes from the second matching row, by the same slot rule
                            ' as in the X pass.
                            aaaX(1) = CadData(Count2, 1)
                            aaaY(1) = CadData(Count2, 2)
                        ElseIf Count3 = 3 Then

                            If CadData(Count2, 1) <= CadData(Count2, 3) Then
                                '始点１が２より小さい場合
                                If xmin > CadData(Count2, 1) Then xmin = CadData(Count2, 1)
                                If xmax < CadData(Count2, 3) Then xmax = CadData(Count2, 3)
                            Else
                                If xmin > CadData(Count2, 3) Then xmin = CadData(Count2, 3)
                                If xmax < CadData(Count2, 1) Then xmax = CadData(Count2, 1)
                            End If

                            If CadData(Count2, 2) <= CadData(Count2, 4) Then
                                '始点２が４より小さい場合
                                If ymin > CadData(Count2, 2) Then ymin = CadData(Count2, 2)
                                If ymax < CadData(Count2, 4) Then ymax = CadData(Count2, 4)
                            Else
                                If ymin > CadData(Count2, 4) Then ymin = CadData(Count2, 4)
                                If ymax < CadData(Count2, 2) Then ymax = CadData(Count2, 2)
                            End If
                            ' Vertex 2 comes from the third matching row.
                            aaaX(2) = CadData(Count2, 1)
                            aaaY(2) = CadData(Count2, 2)

                        Else
                            ' Count3 is 4 or more here. Later matching rows repeat the Y
                            ' classification with the same vertices.
                            If Count3 = 4 Then
                                If CadData(Count2, 1) <= CadData(Count2, 3) Then
                                    '始点１が２より小さい場合
                                    If xmin > CadData(Count2, 1) Then xmin = CadData(Count2, 1)
                                    If xmax < CadData(Count2, 3) Then xmax = CadData(Count2, 3)
                                Else
                                    If xmin > CadData(Count2, 3) Then xmin = CadData(Count2, 3)
                                    If xmax < CadData(Count2, 1) Then xmax = CadData(Count2, 1)
                                End If
                                If CadData(Count2, 2) <= CadData(Count2, 4) Then
                                    '始点２が４より小さい場合
                                    If ymin > CadData(Count2, 2) Then ymin = CadData(Count2, 2)
                                    If ymax < CadData(Count2, 4) Then ymax = CadData(Count2, 4)
                                Else
                                    If ymin > CadData(Count2, 4) Then ymin = CadData(Count2, 4)
                                    If ymax < CadData(Count2, 2) Then ymax = CadData(Count2, 2)
                                End If

                                ' Fourth edge. Classification on the Y coordinates follows.
                                aaaX(3) = CadData(Count2, 1)
                                ' Vertex 3's Y value, together with the other three, drives every
                                ' Y case test below.
                                aaaY(3) = CadData(Count2, 2)
                            End If

                            '傾きの３パターン
                            Senken = 0
                            ' A shape wholly between the Y quarter lines, or just touching them,
                            ' adds nothing. Exit For ends this Count's row scan.
                            If Jusoku1 <= ymin And ymax <= jusoku2 Then  '直接記入は<=に変更した
                                Exit For
                            End If

                            ' The whole shape lies at or below Jusoku1 on Y, and its full area
                            ' goes to column 2.
                            If ymax <= Jusoku1 Then
                                ' Columns 12 and 13 of the current row give the full area, as in
                                ' the X pass. For example, 1000 and 3000 give 3.
                                Senken = (CadData(Count2, 12) * CadData(Count2, 13)) / 1000000
                                ' Column 2 is the low Y strip of this group. No Math.Abs is
                                ' applied here.
                                JusokuTakakuMenseki(Hikaku3, 2) = JusokuTakakuMenseki(Hikaku3, 2) + Fix(Senken * 10000) / 10000

                            ElseIf (aaaY(2) < Jusoku1 And Jusoku1 < aaaY(0) And Jusoku1 <= aaaY(1) And Jusoku1 <= aaaY(3)) Or (aaaY(3) < Jusoku1 And Jusoku1 <= aaaY(0) And Jusoku1 < aaaY(1) And Jusoku1 <= aaaY(2)) Then
                                '切り面なし（ｙ軸）

                                JPNumber = 21
                                ' One vertex (index 2 or 3) lies below Jusoku1, so the part is a
                                ' triangle. JusokuKaiten4Zahyo is called with JPNumber 21 already
                                ' set.
                                JusokuKaiten4Zahyo()
                                ' The Y pass sets codes 21 to 23 and 31 to 33 where the X pass set
                                ' 1 to 3 and 11 to 13, one code for each strip and clipped shape.
                                JusokuX(0) = JusokuKotenX(0)
                                JusokuY(0) = JusokuKotenY(0)
                                JusokuX(1) = JusokuKotenX(1)
                                JusokuY(1) = JusokuKotenY(1)

                                ' In the first test vertex 2 alone lies below Jusoku1, and in the
                                ' second vertex 3 alone. One of the two always runs, because they
                                ' are the parts of the outer Or.
                                If aaaY(2) < Jusoku1 And Jusoku1 < aaaY(0) And Jusoku1 <= aaaY(1) And Jusoku1 <= aaaY(3) Then
                                    JusokuX(2) = aaaX(2)
                                    JusokuY(2) = aaaY(2)
                                    JusokuX(3) = JusokuX(0)
                                    JusokuY(3) = JusokuY(0)
                                ElseIf aaaY(3) < Jusoku1 And Jusoku1 <= aaaY(0) And Jusoku1 < aaaY(1) And Jusoku1 <= aaaY(2) Then
                                    ' The ring runs cut 0, cut 1, vertex 3, then cut 0 again.
                                    JusokuX(2) = aaaX(3)
                                    JusokuY(2) = aaaY(3)
                                    JusokuX(3) = JusokuX(0)
                                    JusokuY(3) = JusokuY(0)
                                End If

                                ' Shoelace over the triangle ring. The formula is the same in
                                ' either pass, because the area does not depend on which axis was
                                ' cut.
                                For JPNCount = 0 To 2
                                    Senken = Senken + (JusokuX(JPNCount + 1) + JusokuX(JPNCount)) * (JusokuY(JPNCount + 1) - JusokuY(JPNCount)) / 1000000
                                Next JPNCount
                                ' The triangle is halved and truncated to four decimals, then
                                ' added to column 2.
                                JusokuTakakuMenseki(Hikaku3, 2) = JusokuTakakuMenseki(Hikaku3, 2) + Fix(Math.Abs(Senken) * 10000 / 2) / 10000

                            ElseIf (aaaY(1) < Jusoku1 And aaaY(2) < Jusoku1 And aaaY(3) < Jusoku1 And Jusoku1 < aaaY(0)) Or (aaaY(0) < Jusoku1 And aaaY(2) < Jusoku1 And aaaY(3) < Jusoku1 And Jusoku1 < aaaY(1)) Then
                                '切り面1個
                                JPNumber = 22
                                ' Three vertices below Jusoku1 give a pentagon. The vertex order
                                ' is chosen so that the ring runs on from cut point 1 and back to
                                ' cut point 0.
                                JusokuKaiten4Zahyo()
                                JusokuX(0) = JusokuKotenX(0)
                                JusokuY(0) = JusokuKotenY(0)
                                JusokuX(1) = JusokuKotenX(1)
                                JusokuY(1) = JusokuKotenY(1)

                                ' Vertex 0 alone is above Jusoku1, so the kept corners are listed
                                ' 1, 2, 3.
                                If aaaY(1) < Jusoku1 And aaaY(2) < Jusoku1 And aaaY(3) < Jusoku1 And Jusoku1 < aaaY(0) Then
                                    JusokuX(2) = aaaX(1)
                                    JusokuY(2) = aaaY(1)
                                    JusokuX(3) = aaaX(2)
                                    JusokuY(3) = aaaY(2)
                                    JusokuX(4) = aaaX(3)
                                    JusokuY(4) = aaaY(3)
                                    JusokuX(5) = JusokuX(0)
                                    JusokuY(5) = JusokuY(0)
                                ElseIf aaaY(0) < Jusoku1 And aaaY(2) < Jusoku1 And aaaY(3) < Jusoku1 And Jusoku1 < aaaY(1) Then
                                    ' Vertex 1 alone is above Jusoku1, so the kept corners are
                                    ' listed 2, 3, 0.
                                    JusokuX(2) = aaaX(2)
                                    JusokuY(2) = aaaY(2)
                                    JusokuX(3) = aaaX(3)
                                    JusokuY(3) = aaaY(3)
                                    JusokuX(4) = aaaX(0)
                                    JusokuY(4) = aaaY(0)
                                    JusokuX(5) = JusokuX(0)
                                    JusokuY(5) = JusokuY(0)
                                End If

                                ' Five sides for the pentagon.
                                For JPNCount = 0 To 4
                                    Senken = Senken + (JusokuX(JPNCount + 1) + JusokuX(JPNCount)) * (JusokuY(JPNCount + 1) - JusokuY(JPNCount)) / 1000000
                                Next JPNCount

                                ' The pentagon's area goes into column 2.
                                JusokuTakakuMenseki(Hikaku3, 2) = JusokuTakakuMenseki(Hikaku3, 2) + Fix(Math.Abs(Senken) * 10000 / 2) / 10000

                            ElseIf (aaaY(1) < Jusoku1 And aaaY(2) < Jusoku1 And Jusoku1 <= aaaY(0) And Jusoku1 <= aaaY(3)) Or (aaaY(0) < Jusoku1 And aaaY(3) < Jusoku1 And Jusoku1 <= aaaY(1) And Jusoku1 <= aaaY(2)) Or (aaaY(2) < Jusoku1 And aaaY(3) < Jusoku1 And Jusoku1 <= aaaY(0) And Jusoku1 <= aaaY(1)) Then
                                '切り面1個
                                JPNumber = 23
                                ' Two vertices below Jusoku1 give a quadrilateral of two cut
                                ' points and two vertices.
                                JusokuKaiten4Zahyo()
                                JusokuX(0) = JusokuKotenX(0)
                                JusokuY(0) = JusokuKotenY(0)
                                JusokuX(1) = JusokuKotenX(1)
                                JusokuY(1) = JusokuKotenY(1)

                                ' Vertices 1 and 2 are below Jusoku1 and are listed 1 then 2. The
                                ' three inner tests exclude one another.
                                If aaaY(1) < Jusoku1 And aaaY(2) < Jusoku1 And Jusoku1 <= aaaY(0) And Jusoku1 <= aaaY(3) Then
                                    JusokuX(2) = aaaX(1)
                                    JusokuY(2) = aaaY(1)
                                    JusokuX(3) = aaaX(2)
                                    JusokuY(3) = aaaY(2)
                                    JusokuX(4) = JusokuX(0)
                                    JusokuY(4) = JusokuY(0)
                                ElseIf aaaY(0) < Jusoku1 And aaaY(3) < Jusoku1 And Jusoku1 <= aaaY(1) And Jusoku1 <= aaaY(2) Then
                                    ' Vertices 0 and 3 are below Jusoku1 and are listed 3 then 0.
                                    JusokuX(2) = aaaX(3)
                                    JusokuY(2) = aaaY(3)
                                    JusokuX(3) = aaaX(0)
                                    JusokuY(3) = aaaY(0)
                                    JusokuX(4) = JusokuX(0)
                                    JusokuY(4) = JusokuY(0)
                                ElseIf aaaY(2) < Jusoku1 And aaaY(3) < Jusoku1 And Jusoku1 <= aaaY(0) And Jusoku1 <= aaaY(1) Then
                                    ' Vertices 2 and 3 are below Jusoku1 and are listed 2 then 3.
                                    JusokuX(2) = aaaX(2)
                                    JusokuY(2) = aaaY(2)
                                    JusokuX(3) = aaaX(3)
                                    JusokuY(3) = aaaY(3)
                                    JusokuX(4) = JusokuX(0)
                                    JusokuY(4) = JusokuY(0)
                                End If

                                ' Four sides for the quadrilateral.
                                For JPNCount = 0 To 3
                                    Senken = Senken + (JusokuX(JPNCount + 1) + JusokuX(JPNCount)) * (JusokuY(JPNCount + 1) - JusokuY(JPNCount)) / 1000000
                                Next JPNCount

                                ' Corner patterns that are not listed add nothing to column 2 for
                                ' this shape. Examples are vertex 0 or vertex 1 alone below
                                ' Jusoku1, or vertices 0 and 1 together.
                                JusokuTakakuMenseki(Hikaku3, 2) = JusokuTakakuMenseki(Hikaku3, 2) + Fix(Math.Abs(Senken) * 10000 / 2) / 10000
                            End If

                            ' Senken is reset before the far Y strip so that column 3 does not
                            ' carry the column 2 sum.
                            Senken = 0
                            '１側が完全に短い場合は除く処理
                            If jusoku2 <= ymin Then
                                ' The whole shape is at or beyond jusoku2 on Y, and its full area
                                ' goes to column 3.
                                Senken = (CadData(Count2, 12) * CadData(Count2, 13)) / 1000000
                                ' The full area goes into column 3, the far Y strip. A shape that
                                ' crosses both Y quarter lines can add to columns 2 and 3 in one
                                ' visit.
                                JusokuTakakuMenseki(Hikaku3, 3) = JusokuTakakuMenseki(Hikaku3, 3) + Fix(Senken * 10000) / 10000

                            ElseIf (aaaY(1) <= jusoku2 And aaaY(2) < jusoku2 And aaaY(3) <= jusoku2 And jusoku2 < aaaY(0)) Or (aaaY(0) <= jusoku2 And aaaY(2) <= jusoku2 And aaaY(3) < jusoku2 And jusoku2 < aaaY(1)) Then
                                '切り面1個
                                'X座標１と２の線をMaxX1で半分に切る

                                JPNumber = 31
                                ' One vertex (index 0 or 1) lies beyond jusoku2, so the part is a
                                ' triangle.
                                JusokuKaiten4Zahyo()
                                JusokuX(0) = JusokuKotenX(0)
                                JusokuY(0) = JusokuKotenY(0)
                                JusokuX(1) = JusokuKotenX(1)
                                JusokuY(1) = JusokuKotenY(1)

                                ' Vertex 0 alone is above jusoku2, with vertex 2 strictly below
                                ' and vertices 1 and 3 at or below. The other inner test covers
                                ' vertex 1 alone.
                                If aaaY(1) <= jusoku2 And aaaY(2) < jusoku2 And aaaY(3) <= jusoku2 And jusoku2 < aaaY(0) Then
                                    JusokuX(2) = aaaX(0)
                                    JusokuY(2) = aaaY(0)
                                    JusokuX(3) = JusokuX(0)
                                    JusokuY(3) = JusokuY(0)
                                ElseIf aaaY(0) <= jusoku2 And aaaY(2) <= jusoku2 And aaaY(3) < jusoku2 And jusoku2 < aaaY(1) Then
                                    ' Vertex 1 alone is above jusoku2.
                                    JusokuX(2) = aaaX(1)
                                    JusokuY(2) = aaaY(1)
                                    JusokuX(3) = JusokuX(0)
                                    JusokuY(3) = JusokuY(0)
                                End If

                                For JPNCount = 0 To 2
                                    Senken = Senken + (JusokuX(JPNCount + 1) + JusokuX(JPNCount)) * (JusokuY(JPNCount + 1) - JusokuY(JPNCount)) / 1000000
                                Next JPNCount
                                ' The far triangle goes into column 3.
                                JusokuTakakuMenseki(Hikaku3, 3) = JusokuTakakuMenseki(Hikaku3, 3) + Fix(Math.Abs(Senken) * 10000 / 2) / 10000

                            ElseIf (aaaY(2) < jusoku2 And jusoku2 < aaaY(0) And jusoku2 < aaaY(1) And jusoku2 < aaaY(3)) Or (aaaY(3) < jusoku2 And jusoku2 < aaaY(0) And jusoku2 < aaaY(1) And jusoku2 < aaaY(2)) Then
                                '４角換算

                                JPNumber = 32
                                ' Three vertices lie beyond jusoku2, so the part is a pentagon.
                                JusokuKaiten4Zahyo()
                                JusokuX(0) = JusokuKotenX(0)
                                JusokuY(0) = JusokuKotenY(0)
                                JusokuX(1) = JusokuKotenX(1)
                                JusokuY(1) = JusokuKotenY(1)

                                ' Vertex 2 alone is below jusoku2, so the far corners are listed
                                ' 1, 0, 3.
                                If aaaY(2) < jusoku2 And jusoku2 < aaaY(0) And jusoku2 < aaaY(1) And jusoku2 < aaaY(3) Then
                                    JusokuX(2) = aaaX(1)
                                    JusokuY(2) = aaaY(1)
                                    JusokuX(3) = aaaX(0)
                                    JusokuY(3) = aaaY(0)
                                    JusokuX(4) = aaaX(3)
                                    JusokuY(4) = aaaY(3)
                                    JusokuX(5) = JusokuX(0)
                                    JusokuY(5) = JusokuY(0)
                                ElseIf aaaY(3) < jusoku2 And jusoku2 < aaaY(0) And jusoku2 < aaaY(1) And jusoku2 < aaaY(2) Then
                                    ' Vertex 3 alone is below jusoku2, so the far corners are
                                    ' listed 2, 1, 0.
                                    JusokuX(2) = aaaX(2)
                                    JusokuY(2) = aaaY(2)
                                    JusokuX(3) = aaaX(1)
                                    JusokuY(3) = aaaY(1)
                                    JusokuX(4) = aaaX(0)
                                    JusokuY(4) = aaaY(0)
                                    JusokuX(5) = JusokuX(0)
                                    JusokuY(5) = JusokuY(0)
                                End If
                                For JPNCount = 0 To 4
                                    Senken = Senken + (JusokuX(JPNCount + 1) + JusokuX(JPNCount)) * (JusokuY(JPNCount + 1) - JusokuY(JPNCount)) / 1000000
                                Next JPNCount
                                ' The far pentagon goes into column 3.
                                JusokuTakakuMenseki(Hikaku3, 3) = JusokuTakakuMenseki(Hikaku3, 3) + Fix(Math.Abs(Senken) * 10000 / 2) / 10000

                            ElseIf (aaaY(1) <= jusoku2 And aaaY(2) <= jusoku2 And jusoku2 < aaaY(0) And jusoku2 < aaaY(3)) Or (aaaY(0) <= jusoku2 And aaaY(3) <= jusoku2 And jusoku2 < aaaY(1) And jusoku2 < aaaY(2)) Or (aaaY(2) <= jusoku2 And aaaY(3) <= jusoku2 And jusoku2 < aaaY(0) And jusoku2 < aaaY(1)) Then
                                '２角換算
                                JPNumber = 33
                                ' Two vertices lie beyond jusoku2, so the part is a quadrilateral.
                                JusokuKaiten4Zahyo()
                                JusokuX(0) = JusokuKotenX(0)
                                JusokuY(0) = JusokuKotenY(0)
                                JusokuX(1) = JusokuKotenX(1)
                                JusokuY(1) = JusokuKotenY(1)
                                ' Vertices 1 and 2 are at or below jusoku2, so the far corners are
                                ' listed 0 then 3.
                                If aaaY(1) <= jusoku2 And aaaY(2) <= jusoku2 And jusoku2 < aaaY(0) And jusoku2 < aaaY(3) Then
                                    JusokuX(2) = aaaX(0)
                                    JusokuY(2) = aaaY(0)
                                    JusokuX(3) = aaaX(3)
                                    JusokuY(3) = aaaY(3)
                                    JusokuX(4) = JusokuX(0)
                                    JusokuY(4) = JusokuY(0)
                                ElseIf aaaY(0) <= jusoku2 And aaaY(3) <= jusoku2 And jusoku2 < aaaY(1) And jusoku2 < aaaY(2) Then
                                    ' Vertices 0 and 3 are at or below jusoku2, so the far corners
                                    ' are listed 2 then 1.
                                    JusokuX(2) = aaaX(2)
                                    JusokuY(2) = aaaY(2)
                                    JusokuX(3) = aaaX(1)
                                    JusokuY(3) = aaaY(1)
                                    JusokuX(4) = JusokuX(0)
                                    JusokuY(4) = JusokuY(0)
                                ElseIf aaaY(2) <= jusoku2 And aaaY(3) <= jusoku2 And jusoku2 < aaaY(0) And jusoku2 < aaaY(1) Then
                                    ' Vertices 2 and 3 are at or below jusoku2, so the far corners
                                    ' are listed 1 then 0.
                                    JusokuX(2) = aaaX(1)
                                    JusokuY(2) = aaaY(1)
                                    JusokuX(3) = aaaX(0)
                                    JusokuY(3) = aaaY(0)
                                    JusokuX(4) = JusokuX(0)
                                    JusokuY(4) = JusokuY(0)
                                End If

                                For JPNCount = 0 To 3
                                    Senken = Senken + (JusokuX(JPNCount + 1) + JusokuX(JPNCount)) * (JusokuY(JPNCount + 1) - JusokuY(JPNCount)) / 1000000
                                Next JPNCount
                                ' Patterns that are not listed add nothing to column 3 for this
                                ' shape, for example vertex 2 or vertex 3 alone above jusoku2.
                                JusokuTakakuMenseki(Hikaku3, 3) = JusokuTakakuMenseki(Hikaku3, 3) + Fix(Math.Abs(Senken) * 10000 / 2) / 10000
                            End If
                        End If
                    End If
                Next Count2
            Next Count

            ' Group 3 has no frontage part, and this also ends the Y loop.
            If Hikaku3 = 3 Then Exit For
            '間口但し書き部分につき処理
            i = 1
            ' Frontage part for Y: groups Hikaku3 + i are measured against this group's Y quarter
            ' lines. The results go to columns 2 and 3 of JusikuKaiMenseki1/2, row i - 1.
            Do


                '傾き４ラインの中心座標ループ
                For Count = 1 To Kaku4Count
                    ' Edge collection restarts for each quadrilateral number.
                    Count3 = 0
                    '全データループ
                    For Count2 = 1 To LineCount
                        ' Reset per row, as in every other pass.
                        JPNLineType = ""

                        'レイヤー名がKakutyouで5曲線の場合はJPNLayerを保存（壁芯位置指定用）
                        If CadData(Count2, 9) = Count And CadData(Count2, 0) = 2 And Val(CadData(Count2, 5)) = 0 Then
                            ' "Bal" rows are dropped here too, before the group filter.
                            JPNLineType = CadData(Count2, 5)
                        End If

                        '選択レイヤーでJPNLayerと同じ曲線名ならば計算対象
                        If CadData(Count2, 9) = Count And CadData(Count2, 0) = 2 And JPNLineType <> "Bal" And CadData(Count2, 11) <> 0 And CadData(Count2, 8) = Hikaku3 + i Then
                            'CadData(M,11)はFillofの有無（0が閉）

                            Count3 = Count3 + 1

                            '４辺の外郭を求める
                            If Count3 = 1 Then
                                'まず１座標目の最小値（ｘ）・最大値（X），最小値（ｙ）・最大値（ｙ）を代入する
                                If CadData(Count2, 1) <= CadData(Count2, 3) Then
                                    ' The box is reseeded from this Count's first matching row of
                                    ' group Hikaku3 + i.
                                    xmin = CadData(Count2, 1)
                                    xmax = CadData(Count2, 3)
                                Else
                                    xmax = CadData(Count2, 1)
                                    xmin = CadData(Count2, 3)
                                End If
                                If CadData(Count2, 2) <= CadData(Count2, 4) Then
                                    ymin = CadData(Count2, 2)
                                    ymax = CadData(Count2, 4)
                                Else
                                    ymax = CadData(Count2, 2)
                                    ymin = CadData(Count2, 4)
                                End If
                                ' The vertex order follows row order, as above.
                                aaaX(0) = CadData(Count2, 1)
                                aaaY(0) = CadData(Count2, 2)

                                ' Slot 4 is the closing copy of vertex 0.
                                aaaX(4) = CadData(Count2, 1)
                                aaaY(4) = CadData(Count2, 2)
                            ElseIf Count3 = 2 Then

                                If CadData(Count2, 1) <= CadData(Count2, 3) Then
                                    '始点１が２より小さい場合
                                    If xmin > CadData(Count2, 1) Then xmin = CadData(Count2, 1)
                                    If xmax < CadData(Count2, 3) Then xmax = CadData(Count2, 3)
                                Else
                                    If xmin > CadData(Count2, 3) Then xmin = CadData(Count2, 3)
                                    If xmax < CadData(Count2, 1) Then xmax = CadData(Count2, 1)
                                End If
                                If CadData(Count2, 2) <= CadData(Count2, 4) Then
                                    '始点２が４より小さい場合
                                    If ymin > CadData(Count2, 2) Then ymin = CadData(Count2, 2)
                                    If ymax < CadData(Count2, 4) Then ymax = CadData(Count2, 4)
                                Else
                                    If ymin > CadData(Count2, 4) Then ymin = CadData(Count2, 4)
                                    If ymax < CadData(Count2, 2) Then ymax = CadData(Count2, 2)
                                End If

                                ' The second matching row gives vertex 1.
                                aaaX(1) = CadData(Count2, 1)
                                aaaY(1) = CadData(Count2, 2)
                            ElseIf Count3 = 3 Then

                                If CadData(Count2, 1) <= CadData(Count2, 3) Then
                                    '始点１が２より小さい場合
                                    If xmin > CadData(Count2, 1) Then xmin = CadData(Count2, 1)
                                    If xmax < CadData(Count2, 3) Then xmax = CadData(Count2, 3)
                                Else
                                    If xmin > CadData(Count2, 3) Then xmin = CadData(Count2, 3)
                                    If xmax < CadData(Count2, 1) Then xmax = CadData(Count2, 1)
                                End If

                                If CadData(Count2, 2) <= CadData(Count2, 4) Then
                                    '始点２が４より小さい場合
                                    If ymin > CadData(Count2, 2) Then ymin = CadData(Count2, 2)
                                    If ymax < CadData(Count2, 4) Then ymax = CadData(Count2, 4)
                                Else
                                    If ymin > CadData(Count2, 4) Then ymin = CadData(Count2, 4)
                                    If ymax < CadData(Count2, 2) Then ymax = CadData(Count2, 2)
                                End If
                                ' The third matching row gives vertex 2.
                                aaaX(2) = CadData(Count2, 1)
                                aaaY(2) = CadData(Count2, 2)

                            Else
                                ' A fifth or later matching row repeats the classification with
                                ' the same vertices.
                                If Count3 = 4 Then
                                    If CadData(Count2, 1) <= CadData(Count2, 3) Then
                                        '始点１が２より小さい場合
                                        If xmin > CadData(Count2, 1) Then xmin = CadData(Count2, 1)
                                        If xmax < CadData(Count2, 3) Then xmax = CadData(Count2, 3)
                                    Else
                                        If xmin > CadData(Count2, 3) Then xmin = CadData(Count2, 3)
                                        If xmax < CadData(Count2, 1) Then xmax = CadData(Count2, 1)
                                    End If
                                    If CadData(Count2, 2) <= CadData(Count2, 4) Then
                                        '始点２が４より小さい場合
                                        If ymin > CadData(Count2, 2) Then ymin = CadData(Count2, 2)
                                        If ymax < CadData(Count2, 4) Then ymax = CadData(Count2, 4)
                                    Else
                                        If ymin > CadData(Count2, 4) Then ymin = CadData(Count2, 4)
                                        If ymax < CadData(Count2, 2) Then ymax = CadData(Count2, 2)
                                    End If

                                    ' Vertex 3 completes the outline for the Y frontage tests.
                                    aaaX(3) = CadData(Count2, 1)
                                    aaaY(3) = CadData(Count2, 2)
                                End If

                                '傾きの３パターン
                                Senken = 0
                                ' A shape wholly in the middle on Y is skipped, and the remaining
                                ' rows of this Count are left unread.
                                If Jusoku1 <= ymin And ymax <= jusoku2 Then  '直接記入は<=に変更した
                                    ' Only the Count2 loop is left, and the next Count restarts
                                    ' its edge count.
                                    Exit For
                                End If

                                If ymax <= Jusoku1 Then
                                    ' Full area to column 2 of the frontage array chosen by
                                    ' Hikaku3.
                                    Senken = (CadData(Count2, 12) * CadData(Count2, 13)) / 1000000
                                    ' Hikaku3 is 1 or 2 here. The value goes to column 2 of row i
                                    ' - 1.
                                    If Hikaku3 = 1 Then
                                        JusikuKaiMenseki1(i - 1, 2) = JusikuKaiMenseki1(i - 1, 2) + Fix(Senken * 10000) / 10000
                                    ElseIf Hikaku3 = 2 Then
                                        ' JusikuKaiMenseki2 only ever receives row 0 from this
                                        ' part, for shapes of group 3.
                                        JusikuKaiMenseki2(i - 1, 2) = JusikuKaiMenseki2(i - 1, 2) + Fix(Senken * 10000) / 10000
                                    End If

                                ElseIf (aaaY(2) < Jusoku1 And Jusoku1 < aaaY(0) And Jusoku1 <= aaaY(1) And Jusoku1 <= aaaY(3)) Or (aaaY(3) < Jusoku1 And Jusoku1 <= aaaY(0) And Jusoku1 < aaaY(1) And Jusoku1 <= aaaY(2)) Then
                                    '切り面なし（ｙ軸）

                                    JPNumber = 21
                                    ' Triangle case, the same as JPNumber 21 in the main Y pass.
                                    JusokuKaiten4Zahyo()
                                    JusokuX(0) = JusokuKotenX(0)
                                    JusokuY(0) = JusokuKotenY(0)
                                    JusokuX(1) = JusokuKotenX(1)
                                    JusokuY(1) = JusokuKotenY(1)
                                    ' Vertex 2 or vertex 3 alone lies below Jusoku1. One of these
                                    ' inner tests always runs.
                                    If aaaY(2) < Jusoku1 And Jusoku1 < aaaY(0) And Jusoku1 <= aaaY(1) And Jusoku1 <= aaaY(3) Then
                                        JusokuX(2) = aaaX(2)
                                        JusokuY(2) = aaaY(2)
                                        JusokuX(3) = JusokuX(0)
                                        JusokuY(3) = JusokuY(0)
                                    ElseIf aaaY(3) < Jusoku1 And Jusoku1 <= aaaY(0) And Jusoku1 < aaaY(1) And Jusoku1 <= aaaY(2) Then
                                        JusokuX(2) = aaaX(3)
                                        JusokuY(2) = aaaY(3)
                                        JusokuX(3) = JusokuX(0)
                                        JusokuY(3) = JusokuY(0)
                                    End If

                                    ' Three sides for the triangle.
                                    For JPNCount = 0 To 2
                                        Senken = Senken + (JusokuX(JPNCount + 1) + JusokuX(JPNCount)) * (JusokuY(JPNCount + 1) - JusokuY(JPNCount)) / 1000000
                                    Next JPNCount

                                    ' The triangle is halved and truncated, then goes to column 2
                                    ' of row i - 1.
                                    If Hikaku3 = 1 Then
                                        JusikuKaiMenseki1(i - 1, 2) = JusikuKaiMenseki1(i - 1, 2) + Fix(Math.Abs(Senken) * 10000 / 2) / 10000
                                    ElseIf Hikaku3 = 2 Then
                                        JusikuKaiMenseki2(i - 1, 2) = JusikuKaiMenseki2(i - 1, 2) + Fix(Math.Abs(Senken) * 10000 / 2) / 10000
                                    End If

                                ElseIf (aaaY(1) < Jusoku1 And aaaY(2) < Jusoku1 And aaaY(3) < Jusoku1 And Jusoku1 < aaaY(0)) Or (aaaY(0) < Jusoku1 And aaaY(2) < Jusoku1 And aaaY(3) < Jusoku1 And Jusoku1 < aaaY(1)) Then
                                    '切り面1個
                                    JPNumber = 22
                                    ' Pentagon case, the same as JPNumber 22.
                                    JusokuKaiten4Zahyo()
                                    JusokuX(0) = JusokuKotenX(0)
                                    JusokuY(0) = JusokuKotenY(0)
                                    JusokuX(1) = JusokuKotenX(1)
                                    JusokuY(1) = JusokuKotenY(1)

                                    ' Vertex 0 alone is above Jusoku1, so the kept corners are 1,
                                    ' 2, 3.
                                    If aaaY(1) < Jusoku1 And aaaY(2) < Jusoku1 And aaaY(3) < Jusoku1 And Jusoku1 < aaaY(0) Then
                                        JusokuX(2) = aaaX(1)
                                        JusokuY(2) = aaaY(1)
                                        JusokuX(3) = aaaX(2)
                                        JusokuY(3) = aaaY(2)
                                        JusokuX(4) = aaaX(3)
                                        JusokuY(4) = aaaY(3)
                                        JusokuX(5) = JusokuX(0)
                                        JusokuY(5) = JusokuY(0)
                                    ElseIf aaaY(0) < Jusoku1 And aaaY(2) < Jusoku1 And aaaY(3) < Jusoku1 And Jusoku1 < aaaY(1) Then
                                        ' Vertex 1 alone is above Jusoku1, so the kept corners are
                                        ' 2, 3, 0.
                                        JusokuX(2) = aaaX(2)
                                        JusokuY(2) = aaaY(2)
                                        JusokuX(3) = aaaX(3)
                                        JusokuY(3) = aaaY(3)
                                        JusokuX(4) = aaaX(0)
                                        JusokuY(4) = aaaY(0)
                                        JusokuX(5) = JusokuX(0)
                                        JusokuY(5) = JusokuY(0)
                                    End If

                                    ' Five sides for the pentagon.
                                    For JPNCount = 0 To 4
                                        Senken = Senken + (JusokuX(JPNCount + 1) + JusokuX(JPNCount)) * (JusokuY(JPNCount + 1) - JusokuY(JPNCount)) / 1000000
                                    Next JPNCount
                                    ' The pentagon goes to column 2 of row i - 1.
                                    If Hikaku3 = 1 Then
                                        JusikuKaiMenseki1(i - 1, 2) = JusikuKaiMenseki1(i - 1, 2) + Fix(Math.Abs(Senken) * 10000 / 2) / 10000
                                    ElseIf Hikaku3 = 2 Then
                                        JusikuKaiMenseki2(i - 1, 2) = JusikuKaiMenseki2(i - 1, 2) + Fix(Math.Abs(Senken) * 10000 / 2) / 10000
                                    End If

                                ElseIf (aaaY(1) < Jusoku1 And aaaY(2) < Jusoku1 And Jusoku1 <= aaaY(0) And Jusoku1 <= aaaY(3)) Or (aaaY(0) < Jusoku1 And aaaY(3) < Jusoku1 And Jusoku1 <= aaaY(1) And Jusoku1 <= aaaY(2)) Or (aaaY(2) < Jusoku1 And aaaY(3) < Jusoku1 And Jusoku1 <= aaaY(0) And Jusoku1 <= aaaY(1)) Then
                                    '切り面1個
                                    JPNumber = 23
                                    ' Quadrilateral case, the same as JPNumber 23.
                                    JusokuKaiten4Zahyo()
                                    JusokuX(0) = JusokuKotenX(0)
                                    JusokuY(0) = JusokuKotenY(0)
                                    JusokuX(1) = JusokuKotenX(1)
                                    JusokuY(1) = JusokuKotenY(1)
                                    ' Vertices 1 and 2 are below Jusoku1.
                                    If aaaY(1) < Jusoku1 And aaaY(2) < Jusoku1 And Jusoku1 <= aaaY(0) And Jusoku1 <= aaaY(3) Then
                                        JusokuX(2) = aaaX(1)
                                        JusokuY(2) = aaaY(1)
                                        JusokuX(3) = aaaX(2)
                                        JusokuY(3) = aaaY(2)
                                        JusokuX(4) = JusokuX(0)
                                        JusokuY(4) = JusokuY(0)
                                    ElseIf aaaY(0) < Jusoku1 And aaaY(3) < Jusoku1 And Jusoku1 <= aaaY(1) And Jusoku1 <= aaaY(2) Then
                                        ' Vertices 0 and 3 are below Jusoku1.
                                        JusokuX(2) = aaaX(3)
                                        JusokuY(2) = aaaY(3)
                                        JusokuX(3) = aaaX(0)
                                        JusokuY(3) = aaaY(0)
                                        JusokuX(4) = JusokuX(0)
                                        JusokuY(4) = JusokuY(0)
                                    ElseIf aaaY(2) < Jusoku1 And aaaY(3) < Jusoku1 And Jusoku1 <= aaaY(0) And Jusoku1 <= aaaY(1) Then
                                        ' Vertices 2 and 3 are below Jusoku1.
                                        JusokuX(2) = aaaX(2)
                                        JusokuY(2) = aaaY(2)
                                        JusokuX(3) = aaaX(3)
                                        JusokuY(3) = aaaY(3)
                                        JusokuX(4) = JusokuX(0)
                                        JusokuY(4) = JusokuY(0)
                                    End If

                                    ' Four sides for the quadrilateral.
                                    For JPNCount = 0 To 3
                                        Senken = Senken + (JusokuX(JPNCount + 1) + JusokuX(JPNCount)) * (JusokuY(JPNCount + 1) - JusokuY(JPNCount)) / 1000000
                                    Next JPNCount
                                    ' The quadrilateral goes to column 2 of row i - 1.
                                    If Hikaku3 = 1 Then
                                        JusikuKaiMenseki1(i - 1, 2) = JusikuKaiMenseki1(i - 1, 2) + Fix(Math.Abs(Senken) * 10000 / 2) / 10000
                                    ElseIf Hikaku3 = 2 Then
                                        JusikuKaiMenseki2(i - 1, 2) = JusikuKaiMenseki2(i - 1, 2) + Fix(Math.Abs(Senken) * 10000 / 2) / 10000
                                    End If

                                End If

                                ' Senken is reset before the far Y strip.
                                Senken = 0
                                '１側が完全に短い場合は除く処理
                                If jusoku2 <= ymin Then
                                    ' Full area to column 3 of the frontage array.
                                    Senken = (CadData(Count2, 12) * CadData(Count2, 13)) / 1000000
                                    ' The full area goes to column 3 of row i - 1. For example,
                                    ' Hikaku3 = 1 with i = 2 adds to JusikuKaiMenseki1(1, 3).
                                    If Hikaku3 = 1 Then
                                        JusikuKaiMenseki1(i - 1, 3) = JusikuKaiMenseki1(i - 1, 3) + Fix(Senken * 10000) / 10000
                                    ElseIf Hikaku3 = 2 Then
                                        JusikuKaiMenseki2(i - 1, 3) = JusikuKaiMenseki2(i - 1, 3) + Fix(Senken * 10000) / 10000
                                    End If

                                ElseIf (aaaY(1) <= jusoku2 And aaaY(2) < jusoku2 And aaaY(3) <= jusoku2 And jusoku2 < aaaY(0)) Or (aaaY(0) <= jusoku2 And aaaY(2) <= jusoku2 And aaaY(3) < jusoku2 And jusoku2 < aaaY(1)) Then
                                    '切り面1個
                                    '２座標目がXで座標１と２の線をMaxX1で半分に切る
                                    JPNumber = 31
                                    ' Triangle beyond jusoku2, the same as JPNumber 31.
                                    JusokuKaiten4Zahyo()
                                    JusokuX(0) = JusokuKotenX(0)
                                    JusokuY(0) = JusokuKotenY(0)
                                    JusokuX(1) = JusokuKotenX(1)
                                    JusokuY(1) = JusokuKotenY(1)

                                    ' Vertex 0 alone is above jusoku2.
                                    If aaaY(1) <= jusoku2 And aaaY(2) < jusoku2 And aaaY(3) <= jusoku2 And jusoku2 < aaaY(0) Then
                                        JusokuX(2) = aaaX(0)
                                        JusokuY(2) = aaaY(0)
                                        JusokuX(3) = JusokuX(0)
                                        JusokuY(3) = JusokuY(0)
                                    ElseIf aaaY(0) <= jusoku2 And aaaY(2) <= jusoku2 And aaaY(3) < jusoku2 And jusoku2 < aaaY(1) Then
                                        ' Vertex 1 alone is above jusoku2.
                                        JusokuX(2) = aaaX(1)
                                        JusokuY(2) = aaaY(1)
                                        JusokuX(3) = JusokuX(0)
                                        JusokuY(3) = JusokuY(0)
                                    End If

                                    ' Three sides for the far triangle.
                                    For JPNCount = 0 To 2
                                        Senken = Senken + (JusokuX(JPNCount + 1) + JusokuX(JPNCount)) * (JusokuY(JPNCount + 1) - JusokuY(JPNCount)) / 1000000
                                    Next JPNCount
                                    ' The far triangle goes to column 3 of row i - 1.
                                    If Hikaku3 = 1 Then
                                        JusikuKaiMenseki1(i - 1, 3) = JusikuKaiMenseki1(i - 1, 3) + Fix(Math.Abs(Senken) * 10000 / 2) / 10000
                                    ElseIf Hikaku3 = 2 Then
                                        JusikuKaiMenseki2(i - 1, 3) = JusikuKaiMenseki2(i - 1, 3) + Fix(Math.Abs(Senken) * 10000 / 2) / 10000
                                    End If

                                ElseIf (aaaY(2) < jusoku2 And jusoku2 < aaaY(0) And jusoku2 < aaaY(1) And jusoku2 < aaaY(3)) Or (aaaY(3) < jusoku2 And jusoku2 < aaaY(0) And jusoku2 < aaaY(1) And jusoku2 < aaaY(2)) Then
                                    '４角換算

                                    JPNumber = 32
                                    ' Pentagon beyond jusoku2, the same as JPNumber 32.
                                    JusokuKaiten4Zahyo()
                                    JusokuX(0) = JusokuKotenX(0)
                                    JusokuY(0) = JusokuKotenY(0)
                                    JusokuX(1) = JusokuKotenX(1)
                                    JusokuY(1) = JusokuKotenY(1)

                                    ' Vertex 2 alone is below jusoku2, so the far corners are
                                    ' listed 1, 0, 3.
                                    If aaaY(2) < jusoku2 And jusoku2 < aaaY(0) And jusoku2 < aaaY(1) And jusoku2 < aaaY(3) Then
                                        JusokuX(2) = aaaX(1)
                                        JusokuY(2) = aaaY(1)
                                        JusokuX(3) = aaaX(0)
                                        JusokuY(3) = aaaY(0)
                                        JusokuX(4) = aaaX(3)
                                        JusokuY(4) = aaaY(3)
                                        JusokuX(5) = JusokuX(0)
                                        JusokuY(5) = JusokuY(0)
                                    ElseIf aaaY(3) < jusoku2 And jusoku2 < aaaY(0) And jusoku2 < aaaY(1) And jusoku2 < aaaY(2) Then
                                        ' Vertex 3 alone is below jusoku2, so the far corners are
                                        ' listed 2, 1, 0.
                                        JusokuX(2) = aaaX(2)
                                        JusokuY(2) = aaaY(2)
                                        JusokuX(3) = aaaX(1)
                                        JusokuY(3) = aaaY(1)
                                        JusokuX(4) = aaaX(0)
                                        JusokuY(4) = aaaY(0)
                                        JusokuX(5) = JusokuX(0)
                                        JusokuY(5) = JusokuY(0)
                                    End If
                                    ' Five sides for the far pentagon.
                                    For JPNCount = 0 To 4
                                        Senken = Senken + (JusokuX(JPNCount + 1) + JusokuX(JPNCount)) * (JusokuY(JPNCount + 1) - JusokuY(JPNCount)) / 1000000
                                    Next JPNCount
                                    ' The far pentagon goes to column 3 of row i - 1.
                                    If Hikaku3 = 1 Then
                                        JusikuKaiMenseki1(i - 1, 3) = JusikuKaiMenseki1(i - 1, 3) + Fix(Math.Abs(Senken) * 10000 / 2) / 10000
                                    ElseIf Hikaku3 = 2 Then
                                        JusikuKaiMenseki2(i - 1, 3) = JusikuKaiMenseki2(i - 1, 3) + Fix(Math.Abs(Senken) * 10000 / 2) / 10000
                                    End If

                                ElseIf (aaaY(1) <= jusoku2 And aaaY(2) <= jusoku2 And jusoku2 < aaaY(0) And jusoku2 < aaaY(3)) Or (aaaY(0) <= jusoku2 And aaaY(3) <= jusoku2 And jusoku2 < aaaY(1) And jusoku2 < aaaY(2)) Or (aaaY(2) <= jusoku2 And aaaY(3) <= jusoku2 And jusoku2 < aaaY(0) And jusoku2 < aaaY(1)) Then
                                    '２角換算
                                    JPNumber = 33
                                    ' Quadrilateral beyond jusoku2, the same as JPNumber 33.
                                    JusokuKaiten4Zahyo()
                                    JusokuX(0) = JusokuKotenX(0)
                                    JusokuY(0) = JusokuKotenY(0)
                                    JusokuX(1) = JusokuKotenX(1)
                                    JusokuY(1) = JusokuKotenY(1)


                                    ' Vertices 1 and 2 are at or below jusoku2, so the far corners
                                    ' are listed 0 then 3.
                                    If aaaY(1) <= jusoku2 And aaaY(2) <= jusoku2 And jusoku2 < aaaY(0) And jusoku2 < aaaY(3) Then
                                        JusokuX(2) = aaaX(0)
                                        JusokuY(2) = aaaY(0)
                                        JusokuX(3) = aaaX(3)
                                        JusokuY(3) = aaaY(3)
                                        JusokuX(4) = JusokuX(0)
                                        JusokuY(4) = JusokuY(0)
                                    ElseIf aaaY(0) <= jusoku2 And aaaY(3) <= jusoku2 And jusoku2 < aaaY(1) And jusoku2 < aaaY(2) Then
                                        ' Vertices 0 and 3 are at or below jusoku2, so the far
                                        ' corners are listed 2 then 1.
                                        JusokuX(2) = aaaX(2)
                                        JusokuY(2) = aaaY(2)
                                        JusokuX(3) = aaaX(1)
                                        JusokuY(3) = aaaY(1)
                                        JusokuX(4) = JusokuX(0)
                                        JusokuY(4) = JusokuY(0)
                                    ElseIf aaaY(2) <= jusoku2 And aaaY(3) <= jusoku2 And jusoku2 < aaaY(0) And jusoku2 < aaaY(1) Then
                                        ' Vertices 2 and 3 are at or below jusoku2, so the far
                                        ' corners are listed 1 then 0.
                                        JusokuX(2) = aaaX(1)
                                        JusokuY(2) = aaaY(1)
                                        JusokuX(3) = aaaX(0)
                                        JusokuY(3) = aaaY(0)
                                        JusokuX(4) = JusokuX(0)
                                        JusokuY(4) = JusokuY(0)
                                    End If

                                    ' Four sides for the far quadrilateral.
                                    For JPNCount = 0 To 3
                                        Senken = Senken + (JusokuX(JPNCount + 1) + JusokuX(JPNCount)) * (JusokuY(JPNCount + 1) - JusokuY(JPNCount)) / 1000000
                                    Next JPNCount
                                    ' The far quadrilateral goes to column 3 of row i - 1.
                                    If Hikaku3 = 1 Then
                                        JusikuKaiMenseki1(i - 1, 3) = JusikuKaiMenseki1(i - 1, 3) + Fix(Math.Abs(Senken) * 10000 / 2) / 10000
                                    ElseIf Hikaku3 = 2 Then
                                        JusikuKaiMenseki2(i - 1, 3) = JusikuKaiMenseki2(i - 1, 3) + Fix(Math.Abs(Senken) * 10000 / 2) / 10000
                                    End If
                                End If
                            End If

                        End If
                    Next Count2
                Next Count

                ' As in the X pass, a second round is made only for group 1.
                If i = 1 And Hikaku3 = 1 Then
                    ' With i = 2 the Y frontage runs again for group 3 shapes against group 1's Y
                    ' quarter lines, writing row 1.
                    i = 2
                Else
                    ' Exit Do falls through to the label and Next Hikaku3.
                    Exit Do
                End If

            Loop

' Target of the equal-ends jump for Y. This group's Y totals and its frontage totals are left
' unchanged.
LabelJusokukaitenKirimen3:
        Next Hikaku3

    End Sub

End Class
