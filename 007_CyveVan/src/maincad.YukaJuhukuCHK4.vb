' Checks whether given points fall inside the three-sided and four-sided areas stored in CadData,
' and sets the shared flag YukaJuhukuUMU to True when one does. YukaJuhukuCHK4 takes the first
' three vertex rows of each three-sided area for the current Kaisu and, depending on
' JuhukuYukaSeiri, WorkStyle and SutiNyurokuData, tests two or four points (VWxxN, VWyyN).
' YukaJuhukuCHK5 takes four vertex rows per four-sided area and tests the single point (J_ZahyoX,
' J_ZahyoY). Both intersect a horizontal line through the point with each polygon edge, keep the
' first two crossings, and ask whether the point's x lies between them with more than JuhukuGosa
' to spare. Both use the form's shared aaaX/aaaY arrays as vertex and scratch storage and return
' at the first hit; neither clears YukaJuhukuUMU, so the caller must reset it.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.Windows.Forms
Imports System.Math

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Tests the VW points against every three-sided area; aaaX/aaaY indices 0..2 hold the
    ''' vertices, 3 repeats vertex 0 to close the edge list, and 4 holds each computed crossing.
    ''' </summary>
    Private Sub YukaJuhukuCHK4()

        Dim wC, wD, wE, wF As Double
        Dim wDelete As Integer = 0

        'VWyy1,VWyy2,VWyy3,VWyy4
        'VWxx1,VWxx2,VWxx3,VWxx4
        'aaaX(n), aaaY(n)

        Dim k1, k2, k3, k4, k5, k6, v2, deltaX, deltaY, kk1, kk2, kk3, kk4, kk5, kk6 As Double
        Dim kai_flg, ii, n1, kai_Kaku_R, kai_Kaku_L As Integer
        Dim kai_Kaku_U, kai_Kaku_D As Integer
        Dim kai_R, kai_L, kai_U, kai_D As Integer
        Dim kai_RR, kai_UU, kai_LL, kai_DD As Integer

        Dim xx(1), yy(1) As Double ' 交点 
        Dim m1, x1, y1, x2, y2, x3, y3, x4, y4 As Double ' 始点・終点座標 
        Dim a1, b1, c1, d1, e1, f1, s1 As Double ' 解析用 


        ' Tolerance for treating the test line and an edge as parallel. Because the test line is
        ' 200000 units long, s1 equals the edge's y-span times 200000, so only edges with a y-span
        ' under 5e-12 (effectively horizontal edges) are skipped.
        v2 = 0.000001

        ' Mode 30 is handled only by YukaJuhukuCHK5; here it returns with the flag untouched.
        If JuhukuYukaSeiri = 30 Then Exit Sub
        ' Returns when there are no areas of either kind; if only four-sided areas exist, the
        ' Kaku3Count check below skips all the work.
        If Kaku4Count + Kaku3Count < 1 Then Exit Sub

        ' Overwrites the form-level w with the board width in drawing units, floored by Int; for
        ' example, a width of 1000 at scaleFactor 2.5 gives 400.
        w = Int(main_bord.Width / scaleFactor)

        ' Ends of the horizontal test line. The crossing is solved for infinite lines and only the
        ' polygon edge's range is checked, so these ends only scale the coefficients; they do not
        ' limit where a crossing may be.
        kai_L = -100000
        kai_R = 100000

        If Kaku3Count > 0 Then

            ' Area numbers run from 1 to Kaku3Count and are matched against column 9 of each
            ' CadData row.
            For kai_Kaku_R = 1 To Kaku3Count
                kai_flg = 0
                For n1 = 1 To LineCount
                    ' A vertex row belongs to this area, to the current Kaisu, and has type 5 or
                    ' 51 in column 0. The rows are read in table order, so their order defines the
                    ' edge order.
                    If (CadData(n1, 9) = kai_Kaku_R And CadData(n1, 8) = Kaisu And _
                    (CadData(n1, 0) = 5 Or CadData(n1, 0) = 51)) Then
                        kai_flg = kai_flg + 1

                        ' The first vertex is also copied to index 3, so edge ii always runs from
                        ' index ii to ii+1 and the third edge closes the triangle.
                        If kai_flg = 1 Then
                            aaaX(0) = CadData(n1, 1)
                            aaaY(0) = CadData(n1, 2)
                            aaaX(3) = CadData(n1, 1)
                            aaaY(3) = CadData(n1, 2)
                        ElseIf kai_flg = 2 Then
                            aaaX(1) = CadData(n1, 1)
                            aaaY(1) = CadData(n1, 2)
                        ElseIf kai_flg = 3 Then
                            aaaX(2) = CadData(n1, 1)
                            aaaY(2) = CadData(n1, 2)

                            ' And binds tighter than Or, so this reads (mode 0 And (WorkStyle 3 Or
                            ' WorkStyle 35 with entries 16 and 17 both zero)) Or mode 41; only the
                            ' two points 1 and 3 are tested.
                            If JuhukuYukaSeiri = 0 And (WorkStyle = 3 Or _
                                (WorkStyle = 35 And SutiNyurokuData(16) = 0 And _
                                SutiNyurokuData(17) = 0)) Or JuhukuYukaSeiri = 41 Then

                                ' Pass 0 tests point (VWxx1, VWyy1); pass 1 tests (VWxx3, VWyy3).
                                For kai_RR = 0 To 1

                                    If kai_RR = 0 Then ' 上 水平 

                                        x1 = kai_L
                                        y1 = VWyy1
                                        x2 = kai_R
                                        y2 = VWyy1

                                    Else  ' 下 水平 

                                        x1 = kai_L
                                        y1 = VWyy3
                                        x2 = kai_R
                                        y2 = VWyy3

                                    End If

                                    ' The test line is written as a1*x + c1*y form with constant
                                    ' e1. For y = 5 from -100000 to 100000 this gives a1 = 0, c1 =
                                    ' 200000 and e1 = -1000000.
                                    deltaX = x2 - x1
                                    deltaY = y2 - y1

                                    a1 = -deltaY
                                    c1 = deltaX

                                    e1 = x1 * y2 - x2 * y1
                                    kai_flg = 0

                                    ' Edges 0-1, 1-2 and 2-0, the last using the copy in index 3.
                                    For ii = 0 To 2

                                        kk1 = aaaX(ii)
                                        kk2 = aaaY(ii)
                                        kk3 = aaaX(ii + 1)
                                        kk4 = aaaY(ii + 1)

                                        kk5 = kk3 - kk1
                                        kk6 = kk4 - kk2

                                        ' The edge is written the same way: b1 and d1 from its
                                        ' direction, and f1 as the cross product of its endpoints.
                                        b1 = -kk6
                                        d1 = kk5

                                        f1 = kk1 * kk4 - kk3 * kk2
                                        ' s1 is the determinant of the two line equations; it is
                                        ' zero when they are parallel.
                                        s1 = a1 * d1 - b1 * c1

                                        If Abs(s1) < v2 Then
                                            ' 交点なし (Abs:絶対値を返す) 
                                        Else

                                            ' Cramer's rule, truncated toward zero to one decimal
                                            ' with Fix. For edge (0,0)-(10,10) and the line y = 5,
                                            ' s1 = 2000000, which gives x = 10000000/2000000 = 5
                                            ' and y = 5. A raw 2.37 would become 2.3, and -2.37
                                            ' would become -2.3.
                                            aaaX(4) = Fix((c1 * f1 - d1 * e1) / s1 * 10) / 10
                                            aaaY(4) = Fix((b1 * e1 - a1 * f1) / s1 * 10) / 10

                                            ' 交点があった場合、座標が2線上にあるかチェック 
                                            If aaaX(ii) = aaaX(ii + 1) Then
                                                ' For a vertical edge, only y is checked: inclusive
                                                ' at both ends when the edge rises, strict at both
                                                ' ends when it falls. A miss skips to the next edge.
                                                If aaaY(ii) <= aaaY(ii + 1) And aaaY(ii) <= aaaY(4) And _
                                            aaaY(4) <= aaaY(ii + 1) Then
                                                Else
                                                    If aaaY(ii) > aaaY(ii + 1) And aaaY(ii) > aaaY(4) And _
                                                aaaY(4) > aaaY(ii + 1) Then
                                                    Else
                                                        GoTo nexxxtt
                                                    End If
                                                End If
                                            Else
                                                ' For a non-vertical edge, the crossing must lie
                                                ' inside both the x range and the y range of the
                                                ' edge, with the same inclusive or strict ends by
                                                ' direction.
                                                If aaaX(ii) <= aaaX(ii + 1) And aaaX(ii) <= aaaX(4) And _
                                            aaaX(4) <= aaaX(ii + 1) Then
                                                    If aaaY(ii) <= aaaY(ii + 1) And aaaY(ii) <= aaaY(4) And _
                                               aaaY(4) <= aaaY(ii + 1) Then
                                                    Else
                                                        If aaaY(ii) > aaaY(ii + 1) And aaaY(ii) > aaaY(4) And _
                                                    aaaY(4) > aaaY(ii + 1) Then
                                                        Else
                                                            GoTo nexxxtt
                                                        End If
                                                    End If

                                                Else
                                                    ' An edge running toward smaller x uses strict
                                                    ' bounds on x, so a crossing exactly at one of its
                                                    ' endpoints is rejected.
                                                    If aaaX(ii) > aaaX(ii + 1) And aaaX(ii) > aaaX(4) And _
                                                    aaaX(4) > aaaX(ii + 1) Then
                                                        If aaaY(ii) <= aaaY(ii + 1) And aaaY(ii) <= aaaY(4) And _
                                                   aaaY(4) <= aaaY(ii + 1) Then
                                                        Else
                                                            If aaaY(ii) > aaaY(ii + 1) And aaaY(ii) > aaaY(4) And _
                                                        aaaY(4) > aaaY(ii + 1) Then
                                                            Else
                                                                GoTo nexxxtt
                                                            End If
                                                        End If

                                                    Else
                                                        GoTo nexxxtt
                                                    End If
                                                End If

                                            End If

                                            ' Crossings are kept in the order the edges are
                                            ' visited; only the first two are ever used.
                                            xx(kai_flg) = aaaX(4)
                                            yy(kai_flg) = aaaY(4)

                                            kai_flg = kai_flg + 1

                                            If kai_flg = 2 Then ' 交点が２つ見つかったら終了
                                                If kai_RR = 0 Then

                                                    ' The point is inside when its x lies between the
                                                    ' two crossings with more than JuhukuGosa to spare
                                                    ' on each side. With crossings 2 and 8 and
                                                    ' JuhukuGosa 0.5, x = 5 hits, while x = 2.3 and x =
                                                    ' 7.8 do not.
                                                    If xx(0) < xx(1) Then
                                                        If VWxx1 > xx(0) + JuhukuGosa And _
                                                            VWxx1 < xx(1) - JuhukuGosa Then
                                                            YukaJuhukuUMU = True
                                                            GoTo nexxt
                                                        End If

                                                    ElseIf VWxx1 < xx(0) - JuhukuGosa And _
                                                            VWxx1 > xx(1) + JuhukuGosa Then

                                                        YukaJuhukuUMU = True
                                                        GoTo nexxt
                                                    End If

                                                ElseIf kai_RR = 1 Then


                                                    If xx(0) < xx(1) Then
                                                        If VWxx3 > xx(0) + JuhukuGosa And _
                                                            VWxx3 < xx(1) - JuhukuGosa Then
                                                            YukaJuhukuUMU = True
                                                            GoTo nexxt
                                                        End If

                                                    ElseIf VWxx3 < xx(0) - JuhukuGosa And _
                                                            VWxx3 > xx(1) + JuhukuGosa Then

                                                        YukaJuhukuUMU = True
                                                        GoTo nexxt
                                                    End If

                                                End If
                                                ' Leaves the edge loop once two crossings are known,
                                                ' and moves to the next test point.
                                                Exit For
                                            End If
                                        End If
' Target for rejected crossings; continues with the next edge.
nexxxtt:
                                    Next

                                Next
                                ' Exits the row scan, so each triangle is tested once, right after
                                ' its third vertex, and any further rows of the same area are
                                ' ignored.
                                Exit For


                            Else
                                ' The second mode group: mode 0 with WorkStyle 35, entry 16 zero
                                ' and entry 17 non-zero, or mode 42. Otherwise the row scan ends
                                ' untested, and since nothing here changes these values, no
                                ' triangle is tested.
                                If JuhukuYukaSeiri = 0 And WorkStyle = 35 And _
                                SutiNyurokuData(16) = 0 And SutiNyurokuData(17) <> 0 Or _
                                JuhukuYukaSeiri = 42 Then

                                Else
                                    Exit For
                                End If
                                ' Tests all four points (VWxxN, VWyyN). Each pass uses a
                                ' horizontal line at its own VWyyN, whatever the side label on the
                                ' branch.
                                For kai_RR = 0 To 3

                                    If kai_RR = 0 Then ' 上 水平 

                                        x1 = kai_L
                                        y1 = VWyy1
                                        x2 = kai_R
                                        y2 = VWyy1

                                    ElseIf kai_RR = 1 Then ' 右 

                                        x1 = kai_L
                                        y1 = VWyy2
                                        x2 = kai_R
                                        y2 = VWyy2

                                    ElseIf kai_RR = 2 Then  ' 下 水平  

                                        x1 = kai_L
                                        y1 = VWyy3
                                        x2 = kai_R
                                        y2 = VWyy3

                                    ElseIf kai_RR = 3 Then  ' 左 

                                        x1 = kai_L
                                        y1 = VWyy4
                                        x2 = kai_R
                                        y2 = VWyy4

                                    End If

                                    deltaX = x2 - x1
                                    deltaY = y2 - y1

                                    a1 = -deltaY
                                    c1 = deltaX

                                    e1 = x1 * y2 - x2 * y1
                                    ' kai_flg is reused here as the crossing counter; the vertex
                                    ' count is no longer needed because the row scan ends after
                                    ' this loop.
                                    kai_flg = 0

                                    For ii = 0 To 2

                                        kk1 = aaaX(ii)
                                        kk2 = aaaY(ii)
                                        kk3 = aaaX(ii + 1)
                                        kk4 = aaaY(ii + 1)

                                        kk5 = kk3 - kk1
                                        kk6 = kk4 - kk2

                                        b1 = -kk6
                                        d1 = kk5

                                        f1 = kk1 * kk4 - kk3 * kk2
                                        s1 = a1 * d1 - b1 * c1

                                        If Abs(s1) < v2 Then
                                            ' 交点なし (Abs:絶対値を返す) 
                                        Else
                                            ' Same Cramer solution and one-decimal truncation as
                                            ' in the two-point branch.
                                            aaaX(4) = Fix((c1 * f1 - d1 * e1) / s1 * 10) / 10
                                            aaaY(4) = Fix((b1 * e1 - a1 * f1) / s1 * 10) / 10

                                            ' 交点があった場合、座標が2線上にあるかチェック 
                                            If aaaX(ii) = aaaX(ii + 1) Then
                                                ' Same edge-range rules as above: inclusive ends for
                                                ' rising edges, strict ends for falling ones.
                                                If aaaY(ii) <= aaaY(ii + 1) And aaaY(ii) <= aaaY(4) And _
                                            aaaY(4) <= aaaY(ii + 1) Then
                                                Else
                                                    If aaaY(ii) > aaaY(ii + 1) And aaaY(ii) > aaaY(4) And _
                                                aaaY(4) > aaaY(ii + 1) Then
                                                    Else
                                                        GoTo nextt
                                                    End If
                                                End If
                                            Else
                                                If aaaX(ii) <= aaaX(ii + 1) And aaaX(ii) <= aaaX(4) And _
                                            aaaX(4) <= aaaX(ii + 1) Then
                                                    If aaaY(ii) <= aaaY(ii + 1) And aaaY(ii) <= aaaY(4) And _
                                               aaaY(4) <= aaaY(ii + 1) Then
                                                    Else
                                                        If aaaY(ii) > aaaY(ii + 1) And aaaY(ii) > aaaY(4) And _
                                                    aaaY(4) > aaaY(ii + 1) Then
                                                        Else
                                                            GoTo nextt
                                                        End If
                                                    End If
                                                Else
                                                    If aaaX(ii) > aaaX(ii + 1) And aaaX(ii) > aaaX(4) And _
                                                    aaaX(4) > aaaX(ii + 1) Then
                                                        If aaaY(ii) <= aaaY(ii + 1) And aaaY(ii) <= aaaY(4) And _
                                                   aaaY(4) <= aaaY(ii + 1) Then
                                                        Else
                                                            If aaaY(ii) > aaaY(ii + 1) And aaaY(ii) > aaaY(4) And _
                                                        aaaY(4) > aaaY(ii + 1) Then
                                                            Else
                                                                GoTo nextt
                                                            End If
                                                        End If
                                                    Else
                                                        GoTo nextt
                                                    End If
                                                End If
                                            End If


                                            ' The first two accepted crossings become the interval
                                            ' ends for the current point.
                                            xx(kai_flg) = aaaX(4)
                                            yy(kai_flg) = aaaY(4)

                                            kai_flg = kai_flg + 1

                                            If kai_flg = 2 Then ' 交点が２つ見つかったら終了
                                                If kai_RR = 0 Then

                                                    ' Pass 0 compares VWxx1 with its crossings, with the
                                                    ' same margin test and descending-order fallback as
                                                    ' above.
                                                    If xx(0) < xx(1) Then
                                                        If VWxx1 > xx(0) + JuhukuGosa And _
                                                     VWxx1 < xx(1) - JuhukuGosa Then
                                                            YukaJuhukuUMU = True
                                                            GoTo nexxt
                                                        End If

                                                    ElseIf VWxx1 < xx(0) - JuhukuGosa And _
                                                     VWxx1 > xx(1) + JuhukuGosa Then

                                                        YukaJuhukuUMU = True
                                                        GoTo nexxt
                                                    End If
                                                ElseIf kai_RR = 1 Then
                                                    ' Pass 1 compares VWxx2, paired with the line at
                                                    ' VWyy2.
                                                    If xx(0) < xx(1) Then
                                                        If VWxx2 > xx(0) + JuhukuGosa And _
                                                     VWxx2 < xx(1) - JuhukuGosa Then
                                                            YukaJuhukuUMU = True
                                                            GoTo nexxt
                                                        End If

                                                    ElseIf VWxx2 < xx(0) - JuhukuGosa And _
                                                      VWxx2 > xx(1) + JuhukuGosa Then

                                                        YukaJuhukuUMU = True
                                                        GoTo nexxt
                                                    End If
                                                ElseIf kai_RR = 2 Then


                                                    ' Pass 2 compares VWxx3, paired with the line at
                                                    ' VWyy3.
                                                    If xx(0) < xx(1) Then
                                                        If VWxx3 > xx(0) + JuhukuGosa And _
                                                     VWxx3 < xx(1) - JuhukuGosa Then
                                                            YukaJuhukuUMU = True
                                                            GoTo nexxt
                                                        End If

                                                    ElseIf VWxx3 < xx(0) - JuhukuGosa And _
                                                      VWxx3 > xx(1) + JuhukuGosa Then

                                                        YukaJuhukuUMU = True
                                                        GoTo nexxt
                                                    End If
                                                ElseIf kai_RR = 3 Then
                                                    ' Pass 3 compares VWxx4, paired with the line at
                                                    ' VWyy4.
                                                    If xx(0) < xx(1) Then
                                                        If VWxx4 > xx(0) + JuhukuGosa And _
                                                     VWxx4 < xx(1) - JuhukuGosa Then
                                                            YukaJuhukuUMU = True
                                                            GoTo nexxt
                                                        End If

                                                    ElseIf VWxx4 < xx(0) - JuhukuGosa And _
                                                       VWxx4 > xx(1) + JuhukuGosa Then

                                                        YukaJuhukuUMU = True
                                                        GoTo nexxt
                                                    End If

                                                End If
                                                ' With two crossings and no hit, the remaining edges
                                                ' are skipped for this point.
                                                Exit For
                                            End If
                                        End If
' Target for rejected crossings in the four-point branch.
nextt:
                                    Next

                                Next
                                ' Ends the row scan for this area after its four points have been
                                ' tested.
                                Exit For


                            End If

                        End If


                    End If
                Next
            Next
        End If
' Every hit jumps here and returns at once. YukaJuhukuUMU is only ever set to True here, never
' cleared.
nexxt:
    End Sub


    ''' <summary>
    ''' Tests the point (J_ZahyoX, J_ZahyoY) against four-sided areas; indices 0..3 hold the
    ''' vertices, 4 repeats vertex 0, and 5 holds each crossing, so aaaX/aaaY need at least six
    ''' slots.
    ''' </summary>
    Private Sub YukaJuhukuCHK5()

        Dim wC, wD, wE, wF As Double
        Dim wDelete As Integer = 0

        'VWyy1,VWyy2,VWyy3,VWyy4
        'VWxx1,VWxx2,VWxx3,VWxx4
        'aaaX(n), aaaY(n)

        Dim k1, k2, k3, k4, k5, k6, v2, deltaX, deltaY, kk1, kk2, kk3, kk4, kk5, kk6 As Double
        Dim kai_flg, ii, n1 As Integer
        Dim kai_Kaku_R, kai_Kaku_L, kai_Kaku_U, kai_Kaku_D As Integer
        Dim kai_R, kai_L, kai_U, kai_D, jKaku As Integer
        Dim kai_RR, kai_UU, kai_LL, kai_DD As Integer

        Dim xx(1), yy(1) As Double ' 交点 
        Dim m1, x1, y1, x2, y2, x3, y3, x4, y4 As Double ' 始点・終点座標 
        Dim a1, b1, c1, d1, e1, f1, s1 As Double ' 解析用 

        ' jKaku is the last area number tested. It stays 0, so the loop runs zero times, for any
        ' mode other than 0, 30, 41 and 42.
        jKaku = 0
        v2 = 0.000001

        ' Overwrites the shared w with the floored board width in drawing units, as in
        ' YukaJuhukuCHK4.
        w = Int(main_bord.Width / scaleFactor)

        kai_L = -100000
        kai_R = 100000

        ' In mode 0 the highest-numbered area is left out; with Kaku4Count = 3, only areas 1 and 2
        ' are tested.
        If JuhukuYukaSeiri = 0 Then
            jKaku = Kaku4Count - 1
        End If
        ' In modes 30, 41 and 42, every area from 1 to Kaku4Count is tested.
        If JuhukuYukaSeiri = 41 Or JuhukuYukaSeiri = 42 Or JuhukuYukaSeiri = 30 Then
            jKaku = Kaku4Count
        End If


        ' With no four-sided areas nothing is tested, in every mode.
        If Kaku4Count > 0 Then

            ' Each pass collects one area's vertices and tests the point once.
            For kai_Kaku_R = 1 To jKaku

                kai_flg = 0
                For n1 = 1 To LineCount
                    ' Rows must match this area and Kaisu, have type 2 or 21, and have a non-zero
                    ' column 11; rows failing any of these add no vertex.
                    If CadData(n1, 9) = kai_Kaku_R And CadData(n1, 8) = Kaisu And _
                    (CadData(n1, 0) = 2 Or CadData(n1, 0) = 21) And CadData(n1, 11) <> 0 Then

                        ' In modes 41 and 42 the area numbered JuhukuKobetuNo is skipped: the scan
                        ' stops at its first matching row, before any vertex is stored.
                        If (JuhukuYukaSeiri = 41 Or JuhukuYukaSeiri = 42) And JuhukuKobetuNo = kai_Kaku_R Then
                            Exit For
                        End If

                        kai_flg = kai_flg + 1

                        ' The first vertex is also copied to index 4, so edge 3 runs from vertex 3
                        ' back to vertex 0.
                        If kai_flg = 1 Then
                            aaaX(0) = CadData(n1, 1)
                            aaaY(0) = CadData(n1, 2)
                            aaaX(4) = CadData(n1, 1)
                            aaaY(4) = CadData(n1, 2)
                        ElseIf kai_flg = 2 Then
                            aaaX(1) = CadData(n1, 1)
                            aaaY(1) = CadData(n1, 2)
                        ElseIf kai_flg = 3 Then
                            aaaX(2) = CadData(n1, 1)
                            aaaY(2) = CadData(n1, 2)
                        ElseIf kai_flg = 4 Then
                            aaaX(3) = CadData(n1, 1)
                            aaaY(3) = CadData(n1, 2)

                            ' The test line is horizontal at J_ZahyoY, with the same ±100000 ends
                            ' as in YukaJuhukuCHK4.
                            x1 = kai_L
                            y1 = J_ZahyoY
                            x2 = kai_R
                            y2 = J_ZahyoY

                            deltaX = x2 - x1
                            deltaY = y2 - y1

                            a1 = -deltaY
                            c1 = deltaX

                            e1 = x1 * y2 - x2 * y1
                            ' kai_flg switches from counting vertices to counting crossings.
                            kai_flg = 0

                            ' Edges 0-1, 1-2, 2-3 and 3-0.
                            For ii = 0 To 3

                                kk1 = aaaX(ii)
                                kk2 = aaaY(ii)
                                kk3 = aaaX(ii + 1)
                                kk4 = aaaY(ii + 1)

                                kk5 = kk3 - kk1
                                kk6 = kk4 - kk2

                                b1 = -kk6
                                d1 = kk5

                                f1 = kk1 * kk4 - kk3 * kk2
                                s1 = a1 * d1 - b1 * c1

                                If Abs(s1) < v2 Then
                                    ' 交点なし (Abs:絶対値を返す) 
                                Else
                                    ' The crossing goes to index 5 so that the closing copy in
                                    ' index 4 stays intact; it is truncated to one decimal with
                                    ' Fix.
                                    aaaX(5) = Fix((c1 * f1 - d1 * e1) / s1 * 10) / 10
                                    aaaY(5) = Fix((b1 * e1 - a1 * f1) / s1 * 10) / 10


                                    ' 交点があった場合、座標が2線上にあるかチェック 
                                    If aaaX(ii) = aaaX(ii + 1) Then
                                        ' The y check is half-open: the lower end of every edge is
                                        ' included and the upper end excluded, so a shared vertex
                                        ' is counted once. For the diamond
                                        ' (0,5),(5,10),(10,5),(5,0), the line y = 5 takes (0,5)
                                        ' only from edge 0-1, and the line y = 10 takes no
                                        ' crossing at the top vertex.
                                        If aaaY(ii) <= aaaY(ii + 1) And aaaY(ii) <= aaaY(5) And _
                                    aaaY(5) < aaaY(ii + 1) Then
                                        Else
                                            If aaaY(ii) > aaaY(ii + 1) And aaaY(ii) > aaaY(5) And _
                                        aaaY(5) >= aaaY(ii + 1) Then
                                            Else
                                                GoTo nexttt
                                            End If
                                        End If
                                    Else
                                        ' For non-vertical edges, the crossing must also be inside
                                        ' the edge's x range, inclusive at both ends when x rises.
                                        If aaaX(ii) <= aaaX(ii + 1) And aaaX(ii) <= aaaX(5) And _
                                    aaaX(5) <= aaaX(ii + 1) Then
                                            If aaaY(ii) <= aaaY(ii + 1) And aaaY(ii) <= aaaY(5) And _
                                       aaaY(5) < aaaY(ii + 1) Then
                                            Else
                                                If aaaY(ii) > aaaY(ii + 1) And aaaY(ii) > aaaY(5) And _
                                            aaaY(5) >= aaaY(ii + 1) Then
                                                Else
                                                    GoTo nexttt
                                                End If
                                            End If

                                        Else
                                            ' When x falls along the edge, both x bounds are
                                            ' inclusive here, unlike in YukaJuhukuCHK4.
                                            If aaaX(ii) > aaaX(ii + 1) And aaaX(ii) >= aaaX(5) And _
                                            aaaX(5) >= aaaX(ii + 1) Then
                                                If aaaY(ii) <= aaaY(ii + 1) And aaaY(ii) <= aaaY(5) And _
                                           aaaY(5) < aaaY(ii + 1) Then
                                                Else
                                                    If aaaY(ii) > aaaY(ii + 1) And aaaY(ii) > aaaY(5) And _
                                                aaaY(5) >= aaaY(ii + 1) Then
                                                    Else
                                                        GoTo nexttt
                                                    End If
                                                End If

                                            Else
                                                GoTo nexttt
                                            End If
                                        End If

                                    End If
                                    ' Only the first two accepted crossings form the interval
                                    ' tested below.
                                    xx(kai_flg) = aaaX(5)
                                    yy(kai_flg) = aaaY(5)

                                    kai_flg = kai_flg + 1

                                    If kai_flg = 2 Then ' 交点が２つ見つかったら終了 
                                        ' Hit when J_ZahyoX is more than JuhukuGosa inside both
                                        ' crossings, in either crossing order. With crossings 10
                                        ' and 20 and JuhukuGosa 1, x = 15 hits and x = 10.5 does
                                        ' not.
                                        If xx(0) < xx(1) Then
                                            If J_ZahyoX > xx(0) + JuhukuGosa And _
                                                J_ZahyoX < xx(1) - JuhukuGosa Then
                                                YukaJuhukuUMU = True
                                                GoTo nexxt
                                            End If

                                        ElseIf J_ZahyoX < xx(0) - JuhukuGosa And _
                                                J_ZahyoX > xx(1) + JuhukuGosa Then

                                            YukaJuhukuUMU = True
                                            GoTo nexxt
                                        End If


                                        ' Two crossings without a hit end the edge loop for this
                                        ' area.
                                        Exit For
                                    End If
                                End If
' Target for rejected crossings; continues with the next edge.
nexttt:
                            Next
                            ' Once the fourth vertex has been handled, the rest of this area's
                            ' rows are skipped and the next area begins.
                            GoTo nexxxt

                        End If

                    End If
                Next
' Next area; an area with fewer than four qualifying rows is never tested.
nexxxt:
            Next

        End If
' Reached on the first hit, with YukaJuhukuUMU set, or after the loop ends; the flag is never
' cleared here.
nexxt:
    End Sub

End Class
