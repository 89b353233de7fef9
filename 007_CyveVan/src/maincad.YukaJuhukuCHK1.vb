' Detects overlap between the line table CadData and a check region, and sets YukaJuhukuUMU to
' True on the first hit found. YukaJuhukuCHK1 takes the start points of the first three lines in
' each group as a triangle, where a group is the lines of type 5 or 51 that share a column 9
' number. It then asks whether the point (J_ZahyoX, J_ZahyoY) lies inside that triangle by
' crossing a long horizontal line through it with each edge. YukaJuhukuCHK2 walks the edges of the
' region and flags any CAD line of type 2, 21, 5 or 51 that crosses one away from both ends. The
' region is a rectangle, a four-corner outline or the SankakuX/SankakuY triangle, chosen from
' JuhukuYukaSeiri, WorkStyle and SutiNyurokuData. Both methods use JuhukuGosa as an end margin,
' solve line pairs written as A*x + B*y + C = 0 by Cramer's rule, and never set the flag back to
' False, so a True from an earlier call stays.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Margin taken off each end of a range before the strict comparisons in both methods, so a
    ''' crossing within this distance of an end does not count; with 0.5, a span from 10 to 20
    ''' accepts only values above 10.5 and below 19.5.
    ''' </summary>
    Private JuhukuGosa As Object

    ''' <summary>
    ''' Only lines whose column 8 equals Kaisu and whose type is 5 or 51 are used; once a group has
    ''' given three points, every further line of that group repeats the same test on the same
    ''' triangle.
    ''' </summary>
    Private Sub YukaJuhukuCHK1()
        Dim I As Integer
        Dim N As Integer
        Dim vsa, vsb As Object
        Dim I_count, N_count As Integer
        Dim P1(1), P2(1) As Double
        Dim LP1X, LP1Y As Double
        Dim XXx, YYy, XX, YY, A, B, C, D, E, F As Double
        Dim S As Double
        Dim J_Kaisu As Integer
        Dim P3x, P3y, P3h, P3yh As Double

        Dim ga As Double = 1.0E-06

        ' Guards the group loop, whose bound is derived from Kaku3Count, and avoids scanning an
        ' empty table.
        If LineCount = 0 Or Kaku3Count = 0 Then Exit Sub

        w = Int(main_bord.Width / scaleFactor)

        N_count = 0
        J_Kaisu = 0
        Dim YY_MIN As Integer = -100000
        Dim YY_MAX As Integer = 100000

        ' The modes set to Kaku3Count - 1 leave the last group out; any combination not listed
        ' keeps J_Kaisu at 0, so no group is scanned.
        If ((JuhukuYukaSeiri = 0 And WorkStyle = 3) Or _
        JuhukuYukaSeiri = 41 Or _
        JuhukuYukaSeiri = 42 Or _
        JuhukuYukaSeiri = 30) Then
            J_Kaisu = Kaku3Count
        ElseIf JuhukuYukaSeiri = 0 And WorkStyle = 7 Then
            J_Kaisu = Kaku3Count - 1
        ElseIf (JuhukuYukaSeiri = 0 And WorkStyle = 35) And SutiNyurokuData(16) = 0 Then
            J_Kaisu = Kaku3Count
        ElseIf (JuhukuYukaSeiri = 0 And WorkStyle = 35) And SutiNyurokuData(16) > 0 Then
            J_Kaisu = Kaku3Count - 1
        End If

        For N = 1 To J_Kaisu
            I_count = 0
            For I = 1 To LineCount

                '階数、始点ＮＯ、線の種類が天端以降
                If (CadData(I, 9) = N) And (CadData(I, 8) = Kaisu) And _
                   (CadData(I, 0) = 5 Or CadData(I, 0) = 51) Then
                    ' In mode 30 the group numbered JuhukuKobetuNo is skipped entirely by leaving
                    ' the line loop for that group.
                    If JuhukuYukaSeiri = 30 And JuhukuKobetuNo = N Then Exit For
                    I_count = I_count + 1
                    ' Point 0 is also copied into slot 3 so edge ii always runs from slot ii to
                    ' slot ii + 1, and edge 2 closes the triangle.
                    If I_count = 1 Then
                        aaaX(0) = CadData(I, 1)
                        aaaY(0) = CadData(I, 2)
                        aaaX(3) = CadData(I, 1)
                        aaaY(3) = CadData(I, 2)
                    ElseIf I_count = 2 Then
                        aaaX(1) = CadData(I, 1)
                        aaaY(1) = CadData(I, 2)
                    Else
                        If I_count = 3 Then
                            aaaX(2) = CadData(I, 1)
                            aaaY(2) = CadData(I, 2)
                        End If
                        vsa = aaaY(0)
                        If vsa < aaaY(1) Then
                            vsa = aaaY(1)
                        End If
                        If vsa < aaaY(2) Then
                            vsa = aaaY(2)
                        End If

                        vsb = aaaY(0)
                        If vsb > aaaY(1) Then
                            vsb = aaaY(1)
                        End If
                        If vsb > aaaY(2) Then
                            vsb = aaaY(2)
                        End If

                        '点zx-1,zx-2を通る直線を求める
                        XX = YY_MIN
                        ' The test line is horizontal at J_ZahyoY from x = -100000 to x = 100000,
                        ' so it reaches any edge within that span at the height of the tested
                        ' point.
                        YY = J_ZahyoY

                        LP1X = YY_MAX
                        LP1Y = J_ZahyoY

                        '直線の公式  Ax + By = C
                        XXx = LP1X - XX
                        YYy = LP1Y - YY
                        ' With these coefficients A*x + B*y + C = 0 holds at both end points; here
                        ' A is 0 and B is 200000, so the solved crossing Y works out to J_ZahyoY.
                        A = -YYy
                        B = XXx
                        C = XX * LP1Y - LP1X * YY

                        ' P2 collects up to two crossing X values; the count starts again on every
                        ' pass over the triangle's edges.
                        Dim P2_Count As Integer = 0
                        Dim ii As Integer = 0
                        Do
                            P3x = aaaX(ii)
                            P3y = aaaY(ii)
                            P3h = aaaX(ii + 1)
                            P3yh = aaaY(ii + 1)

                            ' In WorkStyle 3 a triangle vertex strictly inside the VWxx1..VWxx3 by
                            ' VWyy1..VWyy3 rectangle is itself an overlap, checked with no margin
                            ' before that vertex's edge is crossed.
                            If WorkStyle = 3 Then
                                If P3x > VWxx1 And P3x < VWxx3 And P3y > VWyy1 And P3y < VWyy3 Then
                                    YukaJuhukuUMU = True
                                    Exit Sub
                                End If
                            End If

                            '壁ライン
                            XXx = P3h - P3x
                            YYy = P3yh - P3y
                            D = -YYy
                            E = XXx
                            F = P3x * P3yh - P3h * P3y

                            ' S is the determinant of the two equations; below ga the lines count
                            ' as parallel and the edge gives no crossing, which covers every
                            ' horizontal edge.
                            S = A * E - D * B

                            If Math.Abs(S) < ga Then
                            Else
                                ' Cramer's rule result truncated toward zero to one decimal: 12.37
                                ' becomes 12.3 and -12.37 becomes -12.3.
                                aaaX(4) = Fix((B * F - C * E) / S * 10) / 10
                                aaaY(4) = Fix((D * C - A * F) / S * 10) / 10
                                ' A vertical edge needs only the Y range check, since the crossing
                                ' lies at the edge's own X.
                                If aaaX(ii) = aaaX(ii + 1) Then
                                    ' Each edge includes its lower end and excludes its upper
                                    ' end.
                                    If aaaY(ii) <= aaaY(ii + 1) And aaaY(ii) <= aaaY(4) And aaaY(4) < aaaY(ii + 1) Then
                                        GoTo SEC10
                                    ElseIf aaaY(ii) > aaaY(ii + 1) And aaaY(ii) > aaaY(4) And aaaY(4) >= aaaY(ii + 1) Then
                                        GoTo SEC10
                                    Else
                                        GoTo SEC20
                                    End If
SEC10:
                                    ' Through a vertex at the test height, the half-open rule
                                    ' counts it once where one edge rises and the other falls,
                                    ' twice at a lowest vertex (two equal X values that no point
                                    ' lies strictly between) and not at all at a highest one.
                                    P2(P2_Count) = aaaX(4)
                                    P1(P2_Count) = aaaY(4)
                                    P2_Count = P2_Count + 1
                                    ' The point is inside when J_ZahyoX lies strictly between the
                                    ' two crossing X values, each pulled inward by JuhukuGosa;
                                    ' crossings at 10 and 30 with margin 1 flag X = 20 but not X =
                                    ' 10.5, in either crossing order.
                                    If P2_Count = 2 Then
                                        If P2(0) < P2(1) Then
                                            If J_ZahyoX > P2(0) + JuhukuGosa And J_ZahyoX < P2(1) - JuhukuGosa Then
                                                YukaJuhukuUMU = True
                                                Exit Sub
                                            End If
                                        Else
                                            If J_ZahyoX < P2(0) - JuhukuGosa And J_ZahyoX > P2(1) + JuhukuGosa Then
                                                YukaJuhukuUMU = True
                                                Exit Sub
                                            End If
                                        End If
                                        ' Two crossings end the pass whether or not the point was
                                        ' inside; the remaining edges are not examined.
                                        Exit Do
                                    End If
SEC20:
                                Else
                                    ' A sloped edge running left to right must also contain the
                                    ' crossing X, ends included; the ElseIf below handles edges
                                    ' running right to left.
                                    If aaaX(ii) <= aaaX(ii + 1) And aaaX(ii) <= aaaX(4) And aaaX(4) <= aaaX(ii + 1) Then
                                        'x座標が間にあるか？
                                        If aaaY(ii) <= aaaY(ii + 1) And aaaY(ii) <= aaaY(4) And aaaY(4) < aaaY(ii + 1) Then
                                            GoTo SEC30
                                        ElseIf aaaY(ii) > aaaY(ii + 1) And aaaY(ii) > aaaY(4) And aaaY(4) >= aaaY(ii + 1) Then
                                            GoTo SEC30
                                        Else
                                            GoTo SEC40
                                        End If
SEC30:
                                        ' Same recording and inside test as for vertical edges.
                                        P2(P2_Count) = aaaX(4)
                                        P1(P2_Count) = aaaY(4)
                                        P2_Count = P2_Count + 1
                                        If P2_Count = 2 Then
                                            If P2(0) < P2(1) Then
                                                If J_ZahyoX > P2(0) + JuhukuGosa And J_ZahyoX < P2(1) - JuhukuGosa Then
                                                    YukaJuhukuUMU = True
                                                    Exit Sub
                                                End If
                                            Else
                                                If J_ZahyoX < P2(0) - JuhukuGosa And J_ZahyoX > P2(1) + JuhukuGosa Then
                                                    YukaJuhukuUMU = True
                                                    Exit Sub
                                                End If
                                            End If
                                            Exit Do
                                        End If
SEC40:
                                    ElseIf (aaaX(ii) > aaaX(ii + 1) And aaaX(ii) >= aaaX(4) And aaaX(4) >= aaaX(ii + 1)) Then
                                        ' Right-to-left edge: same half-open Y rule, recording and
                                        ' inside test as above.
                                        If aaaY(ii) <= aaaY(ii + 1) And aaaY(ii) <= aaaY(4) And aaaY(4) < aaaY(ii + 1) Then
                                            GoTo SEC50
                                        ElseIf aaaY(ii) > aaaY(ii + 1) And aaaY(ii) > aaaY(4) And aaaY(4) >= aaaY(ii + 1) Then
                                            GoTo SEC50
                                        Else
                                            GoTo SEC60
                                        End If
SEC50:
                                        P2(P2_Count) = aaaX(4)
                                        P1(P2_Count) = aaaY(4)
                                        P2_Count = P2_Count + 1
                                        If P2_Count = 2 Then
                                            If P2(0) < P2(1) Then
                                                If J_ZahyoX > P2(0) + JuhukuGosa And J_ZahyoX < P2(1) - JuhukuGosa Then
                                                    YukaJuhukuUMU = True
                                                    Exit Sub
                                                End If
                                            Else
                                                If J_ZahyoX < P2(0) - JuhukuGosa And J_ZahyoX > P2(1) + JuhukuGosa Then
                                                    YukaJuhukuUMU = True
                                                    Exit Sub
                                                End If
                                            End If
                                            Exit Do
                                        End If
SEC60:
                                    End If
                                End If
                            End If
SEC70:
                            ' Three edges per pass; after edge 2, whose end is slot 3, ii reaches
                            ' 3 and the pass ends.
                            ii += 1
                            If ii = 3 Then Exit Do
                        Loop
                    End If
                End If
            Next
        Next
    End Sub


    ''' <summary>
    ''' Tests up to four region edges against the same line table, and returns at the first CAD line
    ''' that crosses an edge away from both segments' ends.
    ''' </summary>
    Private Sub YukaJuhukuCHK2()
        Dim J As Integer
        Dim A, B, C, D, E, F As Double
        Dim PX1, PY1, PX2, PY2, ANG1 As Double
        Dim XXx, YYy, LL, MM, NN As Double
        Dim Px, Py As Double
        Dim XX1, YY1, XX2, YY2 As Double
        Dim II As Integer
        Dim S As Double
        Dim ga As Double = 1.0E-06

        'vwのループ
        For II = 1 To 4
            'vwのポイント
            If (JuhukuYukaSeiri = 0 And (WorkStyle = 3 Or (WorkStyle = 35 And SutiNyurokuData(16) = 0 And _
    SutiNyurokuData(17) = 0))) Or JuhukuYukaSeiri = 41 Then
                '１領線地規制法２点見える）
                If II = 1 Then
                    ' Rectangle from two opposite corners: passes 1 and 2 are the vertical sides
                    ' at VWxx1 and VWxx3, and passes 3 and 4 are the horizontal sides at VWyy1 and
                    ' VWyy3.
                    XX1 = VWxx1 : YY1 = VWyy1
                    XX2 = VWxx1 : YY2 = VWyy3
                ElseIf II = 2 Then
                    XX1 = VWxx3 : YY1 = VWyy1
                    XX2 = VWxx3 : YY2 = VWyy3
                ElseIf II = 3 Then
                    XX1 = VWxx1 : YY1 = VWyy1
                    XX2 = VWxx3 : YY2 = VWyy1
                ElseIf II = 4 Then
                    XX1 = VWxx1 : YY1 = VWyy3
                    XX2 = VWxx3 : YY2 = VWyy3
                End If
            ElseIf (JuhukuYukaSeiri = 0 And WorkStyle = 35 And SutiNyurokuData(16) = 0 And _
    SutiNyurokuData(17) <> 0) Or JuhukuYukaSeiri = 42 Then
                '対面地規制区間（2点)
                If II = 1 Then
                    ' Four corners joined in order 1-2-3-4 and back to 1.
                    XX1 = VWxx1 : YY1 = VWyy1
                    XX2 = VWxx2 : YY2 = VWyy2
                ElseIf II = 2 Then
                    XX1 = VWxx2 : YY1 = VWyy2
                    XX2 = VWxx3 : YY2 = VWyy3
                ElseIf II = 3 Then
                    XX1 = VWxx3 : YY1 = VWyy3
                    XX2 = VWxx4 : YY2 = VWyy4
                ElseIf II = 4 Then
                    XX1 = VWxx4 : YY1 = VWyy4
                    XX2 = VWxx1 : YY2 = VWyy1
                End If
            ElseIf (JuhukuYukaSeiri = 0 And (WorkStyle = 7 Or (WorkStyle = 35 And SutiNyurokuData(16) > 0))) Or _
JuhukuYukaSeiri = 30 Then
                '三角地三辺地規制区間（2点)
                If II = 1 Then
                    ' Triangle edges 0-1, 1-2 and 0-2; the fourth pass leaves the method with no
                    ' crossing found.
                    XX1 = SankakuX(0) : YY1 = SankakuY(0)
                    XX2 = SankakuX(1) : YY2 = SankakuY(1)
                ElseIf II = 2 Then
                    XX1 = SankakuX(1) : YY1 = SankakuY(1)
                    XX2 = SankakuX(2) : YY2 = SankakuY(2)
                ElseIf II = 3 Then
                    XX1 = SankakuX(0) : YY1 = SankakuY(0)
                    XX2 = SankakuX(2) : YY2 = SankakuY(2)
                ElseIf II = 4 Then
                    Exit Sub
                End If
            End If

            '直線の公式  Ax + By = C
            XXx = XX2 - XX1
            YYy = YY2 - YY1
            ' Same coefficient form as in YukaJuhukuCHK1, so the same Cramer solution applies
            ' below.
            A = -YYy
            B = XXx
            C = XX1 * YY2 - XX2 * YY1

            'y面積最大線があるか？（1点毎）
            For J = 1 To LineCount
                ' Columns 1 to 4 are read as the line's start and end points; candidates are lines
                ' whose column 8 equals Kaisu and whose type is 2, 21, 5 or 51.
                If (CadData(J, 8) = Kaisu) And _
                                    (CadData(J, 0) = 2 Or _
                                    CadData(J, 0) = 21 Or _
                                    CadData(J, 0) = 5 Or _
                                    CadData(J, 0) = 51) Then
                    ' Each of these four checks leaves out one group in one mode, so those lines
                    ' never count as crossings: types 2/21 of group Kaku4Count, types 2/21 of
                    ' group JuhukuKobetuNo, types 5/51 of group Kaku3Count, or types 5/51 of group
                    ' JuhukuKobetuNo.
                    If ((JuhukuYukaSeiri = 0 And (WorkStyle = 3 Or (WorkStyle = 35 And SutiNyurokuData(16) = 0))) And _
    (CadData(J, 0) = 2 Or CadData(J, 0) = 21) And CadData(J, 9) = Kaku4Count) Then
                        Continue For
                    End If
                    If ((JuhukuYukaSeiri = 41 Or JuhukuYukaSeiri = 42) And _
    (CadData(J, 0) = 2 Or CadData(J, 0) = 21) And CadData(J, 9) = JuhukuKobetuNo) Then    '壁（外）限定
                        Continue For
                    End If
                    If ((JuhukuYukaSeiri = 0 And (WorkStyle = 7 Or (WorkStyle = 35 And SutiNyurokuData(16) > 0))) And _
    (CadData(J, 0) = 5 Or CadData(J, 0) = 51) And CadData(J, 9) = Kaku3Count) Then
                        Continue For
                    End If
                    If (JuhukuYukaSeiri = 30 And (CadData(J, 0) = 5 Or CadData(J, 0) = 51) And _
    CadData(J, 9) = JuhukuKobetuNo) Then
                        Continue For
                    End If

                    PX1 = CadData(J, 1)
                    PY1 = CadData(J, 2)
                    PX2 = CadData(J, 3)
                    PY2 = CadData(J, 4)
                    Px = 0 : Py = 0

                    '直線の公式  Ax + By = D
                    LL = PX2 - PX1
                    MM = PY2 - PY1
                    ANG1 = -MM
                    NN = LL
                    D = ANG1
                    E = NN
                    F = PX1 * PY2 - PX2 * PY1

                    ' Parallel or collinear lines have no single crossing and are skipped.
                    S = A * E - D * B
                    If Math.Abs(S) < ga Then
                        Continue For
                    Else
                        Px = Fix((B * F - C * E) / S * 10) / 10
                        Py = Fix((D * C - A * F) / S * 10) / 10
                    End If

                    ' The crossing must lie strictly inside the edge's X range with JuhukuGosa cut
                    ' from both ends; an edge whose two X values are equal skips this check. The
                    ' next three blocks apply the same rule to the edge's Y range and to the CAD
                    ' line's X and Y ranges.
                    If XX1 < XX2 Then
                        If Px <= XX1 + JuhukuGosa Or XX2 - JuhukuGosa <= Px Then
                            Continue For
                        End If
                    ElseIf XX1 > XX2 Then
                        If Px <= XX2 + JuhukuGosa Or XX1 - JuhukuGosa <= Px Then
                            Continue For
                        End If
                    End If

                    If YY1 < YY2 Then
                        If Py <= YY1 + JuhukuGosa Or YY2 - JuhukuGosa <= Py Then
                            Continue For
                        End If
                    ElseIf YY1 > YY2 Then
                        If Py <= YY2 + JuhukuGosa Or YY1 - JuhukuGosa <= Py Then
                            Continue For
                        End If
                    End If

                    If PX1 < PX2 Then
                        If Px <= PX1 + JuhukuGosa Or PX2 - JuhukuGosa <= Px Then
                            Continue For
                        End If
                    ElseIf PX1 > PX2 Then
                        If Px <= PX2 + JuhukuGosa Or PX1 - JuhukuGosa <= Px Then
                            Continue For
                        End If
                    End If

                    If PY1 < PY2 Then
                        If Py <= PY1 + JuhukuGosa Or PY2 - JuhukuGosa <= Py Then
                            Continue For
                        End If
                    ElseIf PY1 > PY2 Then
                        If Py <= PY2 + JuhukuGosa Or PY1 - JuhukuGosa <= Py Then
                            Continue For
                        End If
                    End If

                    ' Worked case with JuhukuGosa 1: edge (0,0)-(0,100) and line (-50,40)-(50,40)
                    ' meet at (0,40). The edge X check and the line Y check are skipped for equal
                    ' ends, while 1 < 40 < 99 and -49 < 0 < 49 pass, so this is flagged; lines
                    ' meeting within JuhukuGosa of an end are not.
                    YukaJuhukuUMU = True
                    Exit Sub
                End If
            Next
        Next
        Exit Sub

    End Sub

End Class
