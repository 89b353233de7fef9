' Finds, for the axis row picked from SinData by JikuHyoji and XTori or YTori, how far the CAD
' lines on floors 1 to 3 reach along that axis. It stores the smallest and largest coordinate per
' floor in XWidth1 to XWidth3 (JikuHyoji 1) or YWidth1 to YWidth3 (JikuHyoji 2), with index 0
' holding the minimum and index 1 the maximum. A first pass takes the coordinate of each line
' endpoint that lies within SakuzuGosa of the axis. A second pass treats the axis as an infinite
' line, intersects it with each segment, and widens the same ranges with crossings that fall
' strictly inside the segment. Both passes use only CadData rows whose column 0 is 2, 5 or 500 and
' whose column 5 is not "Bal"; ranges that nothing reached end as 0 to 0, and when Kaidate is
' non-zero a kind 7 floor-2 line along the axis sets HariXWidth2 or HariYWidth2 to 1.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Partial Module Module1
    ''' <summary>
    ''' Reads SinData rows 1 to SinCount and CadData rows 1 to LineCount, and returns nothing. Its
    ''' results are left only in the module-level width arrays and the two Hari flags, which are
    ''' overwritten on every call.
    ''' </summary>
    Public Sub WidthSantei()

        Dim i, j, k As Integer
        ' a, c and e describe the axis as a*x + c*y + e = 0, and b, d and f describe the current
        ' segment the same way. g is the determinant of that pair, and h is the threshold below
        ' which they count as parallel.
        Dim a, b, c, d, e, f, g, h As Double
        Dim Sx, Sy As Double
        Dim X1, Y1, X2, Y2 As Double
        Dim L3No As Integer
        Dim Tmp As String
        ' sx1 to sy2 are the current segment's end coordinates, pdx and pdy are the axis
        ' direction, and qdx and qdy are the segment direction.
        Dim sx1, sy1, sx2, sy2, pdx, pdy, qdx, qdy As Double
        '*************
        X1 = 0
        Y1 = 0
        X2 = 0
        Y2 = 0
        sx1 = 0
        sy1 = 0
        sx2 = 0
        sy2 = 0

        Tmp = ""
        ' LLL, MMM and L3No are first-hit flags for floors 1, 2 and 3. While a flag is 0, the next
        ' accepted endpoint seeds both the minimum and the maximum of that floor's range.
        LLL = 0
        MMM = 0
        L3No = 0

        'Cad
        'ピッチライン抽出
        XWidth1(0) = 100000
        XWidth1(1) = -100000
        XWidth2(0) = 100000
        XWidth2(1) = -100000
        XWidth3(0) = 100000
        XWidth3(1) = -100000
        YWidth1(0) = 100000
        YWidth1(1) = -100000
        YWidth2(0) = 100000
        YWidth2(1) = -100000
        YWidth3(0) = 100000
        YWidth3(1) = -100000

        ' First pass: only endpoints that lie on the selected axis within tolerance are collected.
        For i = 1 To SinCount
            ' JikuHyoji 1 uses a type 2 axis row whose column 9 equals YTori. It matches endpoints
            ' by Y and records their X.
            If JikuHyoji = 1 And SinData(i, 0) = 2 And SinData(i, 9) = YTori Then
                For j = 1 To LineCount
                    Tmp = ""
                    ' Tmp receives column 5 as text only when Val reads it as 0, that is when it
                    ' does not start with a number. A numeric column 5 leaves Tmp empty, so the
                    ' "Bal" exclusion below can only drop non-numeric entries.
                    If (CadData(j, 0) = 2 Or CadData(j, 0) = 5 Or CadData(j, 0) = 500) And Val(CadData(j, 5)) = 0 Then
                        Tmp = CStr(CadData(j, 5))
                    End If
                    If (CadData(j, 0) = 2 Or CadData(j, 0) = 5 Or CadData(j, 0) = 500) And Tmp <> "Bal" Then
                        If CadData(j, 8) = 1 Then       '1F
                            ' The axis is compared by its start Y, SinData(i,2). For example, with
                            ' axis Y 3000 and SakuzuGosa 5, an endpoint Y from 2995 to 3005 is
                            ' accepted, and that endpoint's X (column 1) widens the floor-1 range.
                            If (CadData(j, 2) >= SinData(i, 2) - SakuzuGosa And CadData(j, 2) <= SinData(i, 2) + SakuzuGosa) Then
                                ' The first accepted endpoint replaces both sentinels. Later
                                ' endpoints can only push the minimum down or the maximum up.
                                If LLL = 0 Then
                                    XWidth1(0) = CadData(j, 1)
                                    XWidth1(1) = CadData(j, 1)
                                    LLL = 1
                                Else
                                    If XWidth1(0) > CadData(j, 1) Then
                                        XWidth1(0) = CadData(j, 1)
                                    End If
                                    If XWidth1(1) < CadData(j, 1) Then
                                        XWidth1(1) = CadData(j, 1)
                                    End If
                                End If
                            End If
                            ' The second endpoint (X in column 3, Y in column 4) is tested on its
                            ' own, so a line with both ends on the axis adds both X values.
                            If (CadData(j, 4) >= SinData(i, 2) - SakuzuGosa And CadData(j, 4) <= SinData(i, 2) + SakuzuGosa) Then
                                If LLL = 0 Then
                                    XWidth1(0) = CadData(j, 3)
                                    XWidth1(1) = CadData(j, 3)
                                    LLL = 1
                                Else
                                    If XWidth1(0) > CadData(j, 3) Then
                                        XWidth1(0) = CadData(j, 3)
                                    End If
                                    If XWidth1(1) < CadData(j, 3) Then
                                        XWidth1(1) = CadData(j, 3)
                                    End If
                                End If
                            End If
                        ElseIf CadData(j, 8) = 2 Then   '2F
                            ' Same endpoint test as for floor 1, feeding XWidth2 and guarded by
                            ' MMM.
                            If (CadData(j, 2) >= SinData(i, 2) - SakuzuGosa And CadData(j, 2) <= SinData(i, 2) + SakuzuGosa) Then
                                If MMM = 0 Then
                                    XWidth2(0) = CadData(j, 1)
                                    XWidth2(1) = CadData(j, 1)
                                    MMM = 1
                                Else
                                    If XWidth2(0) > CadData(j, 1) Then
                                        XWidth2(0) = CadData(j, 1)
                                    End If
                                    If XWidth2(1) < CadData(j, 1) Then
                                        XWidth2(1) = CadData(j, 1)
                                    End If
                                End If
                            End If
                            If (CadData(j, 4) >= SinData(i, 2) - SakuzuGosa And CadData(j, 4) <= SinData(i, 2) + SakuzuGosa) Then
                                If MMM = 0 Then
                                    XWidth2(0) = CadData(j, 3)
                                    XWidth2(1) = CadData(j, 3)
                                    MMM = 1
                                Else
                                    If XWidth2(0) > CadData(j, 3) Then
                                        XWidth2(0) = CadData(j, 3)
                                    End If
                                    If XWidth2(1) < CadData(j, 3) Then
                                        XWidth2(1) = CadData(j, 3)
                                    End If
                                End If
                            End If
                        ElseIf CadData(j, 8) = 3 Then   '3F
                            ' Same endpoint test again, feeding XWidth3 and guarded by L3No.
                            If (CadData(j, 2) >= SinData(i, 2) - SakuzuGosa And CadData(j, 2) <= SinData(i, 2) + SakuzuGosa) Then
                                If L3No = 0 Then
                                    XWidth3(0) = CadData(j, 1)
                                    XWidth3(1) = CadData(j, 1)
                                    L3No = 1
                                Else
                                    If XWidth3(0) > CadData(j, 1) Then
                                        XWidth3(0) = CadData(j, 1)
                                    End If
                                    If XWidth3(1) < CadData(j, 1) Then
                                        XWidth3(1) = CadData(j, 1)
                                    End If
                                End If
                            End If
                            If (CadData(j, 4) >= SinData(i, 2) - SakuzuGosa And CadData(j, 4) <= SinData(i, 2) + SakuzuGosa) Then
                                If L3No = 0 Then
                                    XWidth3(0) = CadData(j, 3)
                                    XWidth3(1) = CadData(j, 3)
                                    L3No = 1
                                Else
                                    If XWidth3(0) > CadData(j, 3) Then
                                        XWidth3(0) = CadData(j, 3)
                                    End If
                                    If XWidth3(1) < CadData(j, 3) Then
                                        XWidth3(1) = CadData(j, 3)
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next j
                ' Only the first SinData row that matches is used; any later matching rows are
                ' ignored.
                Exit For
            ElseIf JikuHyoji = 2 And SinData(i, 0) = 1 And SinData(i, 9) = XTori Then
                ' JikuHyoji 2 mirrors the case above with X and Y swapped. Endpoint X values
                ' (columns 1 and 3) are compared with the axis start X, SinData(i,1), and their Y
                ' values (columns 2 and 4) fill the YWidth ranges.
                For j = 1 To LineCount
                    Tmp = ""
                    If (CadData(j, 0) = 2 Or CadData(j, 0) = 5 Or CadData(j, 0) = 500) And Val(CadData(j, 5)) = 0 Then
                        Tmp = CStr(CadData(j, 5))
                    End If
                    If (CadData(j, 0) = 2 Or CadData(j, 0) = 5 Or CadData(j, 0) = 500) And Tmp <> "Bal" Then
                        If CadData(j, 8) = 1 Then       '1F
                            ' For example, with axis X 6000 and SakuzuGosa 5, an endpoint X from
                            ' 5995 to 6005 is accepted, and its Y widens YWidth1.
                            If (CadData(j, 1) >= SinData(i, 1) - SakuzuGosa And CadData(j, 1) <= SinData(i, 1) + SakuzuGosa) Then
                                If LLL = 0 Then
                                    YWidth1(0) = CadData(j, 2)
                                    YWidth1(1) = CadData(j, 2)
                                    LLL = 1
                                Else
                                    If YWidth1(0) > CadData(j, 2) Then
                                        YWidth1(0) = CadData(j, 2)
                                    End If
                                    If YWidth1(1) < CadData(j, 2) Then
                                        YWidth1(1) = CadData(j, 2)
                                    End If
                                End If
                            End If
                            If (CadData(j, 3) >= SinData(i, 1) - SakuzuGosa And CadData(j, 3) <= SinData(i, 1) + SakuzuGosa) Then
                                If LLL = 0 Then
                                    YWidth1(0) = CadData(j, 4)
                                    YWidth1(1) = CadData(j, 4)
                                    LLL = 1
                                Else
                                    If YWidth1(0) > CadData(j, 4) Then
                                        YWidth1(0) = CadData(j, 4)
                                    End If
                                    If YWidth1(1) < CadData(j, 4) Then
                                        YWidth1(1) = CadData(j, 4)
                                    End If
                                End If
                            End If
                        ElseIf CadData(j, 8) = 2 Then   '2F
                            If (CadData(j, 1) >= SinData(i, 1) - SakuzuGosa And CadData(j, 1) <= SinData(i, 1) + SakuzuGosa) Then
                                If MMM = 0 Then
                                    YWidth2(0) = CadData(j, 2)
                                    YWidth2(1) = CadData(j, 2)
                                    MMM = 1
                                Else
                                    If YWidth2(0) > CadData(j, 2) Then
                                        YWidth2(0) = CadData(j, 2)
                                    End If
                                    If YWidth2(1) < CadData(j, 2) Then
                                        YWidth2(1) = CadData(j, 2)
                                    End If
                                End If
                            End If
                            If (CadData(j, 3) >= SinData(i, 1) - SakuzuGosa And CadData(j, 3) <= SinData(i, 1) + SakuzuGosa) Then
                                If MMM = 0 Then
                                    YWidth2(0) = CadData(j, 4)
                                    YWidth2(1) = CadData(j, 4)
                                    MMM = 1
                                Else
                                    If YWidth2(0) > CadData(j, 4) Then
                                        YWidth2(0) = CadData(j, 4)
                                    End If
                                    If YWidth2(1) < CadData(j, 4) Then
                                        YWidth2(1) = CadData(j, 4)
                                    End If
                                End If
                            End If
                        ElseIf CadData(j, 8) = 3 Then   '3F
                            If (CadData(j, 1) >= SinData(i, 1) - SakuzuGosa And CadData(j, 1) <= SinData(i, 1) + SakuzuGosa) Then
                                If L3No = 0 Then
                                    YWidth3(0) = CadData(j, 2)
                                    YWidth3(1) = CadData(j, 2)
                                    L3No = 1
                                Else
                                    If YWidth3(0) > CadData(j, 2) Then
                                        YWidth3(0) = CadData(j, 2)
                                    End If
                                    If YWidth3(1) < CadData(j, 2) Then
                                        YWidth3(1) = CadData(j, 2)
                                    End If
                                End If
                            End If
                            If (CadData(j, 3) >= SinData(i, 1) - SakuzuGosa And CadData(j, 3) <= SinData(i, 1) + SakuzuGosa) Then
                                If L3No = 0 Then
                                    YWidth3(0) = CadData(j, 4)
                                    YWidth3(1) = CadData(j, 4)
                                    L3No = 1
                                Else
                                    If YWidth3(0) > CadData(j, 4) Then
                                        YWidth3(0) = CadData(j, 4)
                                    End If
                                    If YWidth3(1) < CadData(j, 4) Then
                                        YWidth3(1) = CadData(j, 4)
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next j
                ' As in the other branch, the first matching axis row ends the search.
                Exit For
            End If
        Next i

        '2015/5　ADD START

        h = 0.000001
        '********************************************************************
        '         芯線スタート
        '********************************************************************
        For i = 1 To SinCount
            ' The second pass selects the axis row with the same test as the first pass, so X1 to
            ' Y2 are the full endpoints of the same row. Val converts the stored values to
            ' numbers.
            If JikuHyoji = 1 And SinData(i, 0) = 2 And SinData(i, 9) = YTori Then
                X1 = Val(SinData(i, 1))
                Y1 = Val(SinData(i, 2))
                X2 = Val(SinData(i, 3))
                Y2 = Val(SinData(i, 4))
                Exit For
            ElseIf JikuHyoji = 2 And SinData(i, 0) = 1 And SinData(i, 9) = XTori Then
                X1 = Val(SinData(i, 1))
                Y1 = Val(SinData(i, 2))
                X2 = Val(SinData(i, 3))
                Y2 = Val(SinData(i, 4))
                Exit For
            End If
        Next i
        ' The axis through (X1,Y1) and (X2,Y2) is written as a*x + c*y + e = 0. Substituting
        ' (X1,Y1) gives -pdy*X1 + pdx*Y1 = X2*Y1 - X1*Y2 = -e, so both endpoints satisfy the
        ' equation.
        pdx = X2 - X1
        pdy = Y2 - Y1
        a = -(pdy)
        c = pdx
        e = X1 * Y2 - X2 * Y1

        '***********************************************************************
        For j = 1 To LineCount
            Tmp = ""
            If (CadData(j, 0) = 2 Or CadData(j, 0) = 5 Or CadData(j, 0) = 500) And Val(CadData(j, 5)) = 0 Then
                Tmp = CStr(CadData(j, 5))
            End If
            ' The same line filter as in the first pass is applied, but here the floor is not
            ' tested before the intersection.
            If (CadData(j, 0) = 2 Or CadData(j, 0) = 5 Or CadData(j, 0) = 500) And Tmp <> "Bal" Then
                sx1 = CadData(j, 1)
                sy1 = CadData(j, 2)
                sx2 = CadData(j, 3)
                sy2 = CadData(j, 4)
                qdx = sx2 - sx1
                qdy = sy2 - sy1
                ' Each segment is rewritten as b*x + d*y + f = 0, built the same way as the axis
                ' equation.
                b = -(qdy)
                d = qdx
                f = sx1 * sy2 - sx2 * sy1
                ' When g is near zero the two lines are parallel or one of them has zero length,
                ' and they have no single crossing.
                g = a * d - b * c


                ' Such segments are skipped through the loop's end label.
                If Math.Abs(g) < h Then GoTo Next_j
                ' Cramer's rule solves the two line equations. For example, axis (0,0)-(1000,0)
                ' gives a=0, c=1000, e=0, and segment (500,-200)-(500,300) gives b=-500, d=0,
                ' f=250000, g=500000. That yields Sx=500 and Sy=0. Fix truncates toward zero.
                Sx = Fix((c * f - d * e) / g)
                Sy = Fix((b * e - a * f) / g)


                '***************************************************************
                If CadData(j, 1) < CadData(j, 3) Then
                    If (Sx <= CadData(j, 1) Or CadData(j, 3) <= Sx) Then
                        GoTo Next_j
                    End If
                ElseIf CadData(j, 1) > CadData(j, 3) Then
                    If (Sx <= CadData(j, 3) Or CadData(j, 1) <= Sx) Then
                        GoTo Next_j
                    End If
                End If

                ' The same strict test applies on Y. In the example, the segment's X ends are both
                ' 500, so only this test runs, and Sy=0 lies inside -200..300, so the crossing is
                ' kept.
                If CadData(j, 2) < CadData(j, 4) Then
                    If (Sy <= CadData(j, 2) Or CadData(j, 4) <= Sy) Then
                        GoTo Next_j
                    End If
                ElseIf CadData(j, 2) > CadData(j, 4) Then
                    If (Sy <= CadData(j, 4) Or CadData(j, 2) <= Sy) Then
                        GoTo Next_j
                    End If
                End If

                ' Crossings are compared directly with the current bounds. An untouched range
                ' still holds its sentinels, so the first crossing replaces both bounds without a
                ' first-hit flag. Floors other than 1 to 3 record nothing.
                If JikuHyoji = 1 Then
                    If CadData(j, 8) = 1 Then
                        If XWidth1(0) > Sx Then
                            XWidth1(0) = Sx
                        End If
                        If XWidth1(1) < Sx Then
                            XWidth1(1) = Sx
                        End If
                    ElseIf CadData(j, 8) = 2 Then
                        If XWidth2(0) > Sx Then
                            XWidth2(0) = Sx
                        End If
                        If XWidth2(1) < Sx Then
                            XWidth2(1) = Sx
                        End If
                    ElseIf CadData(j, 8) = 3 Then
                        If XWidth3(0) > Sx Then
                            XWidth3(0) = Sx
                        End If
                        If XWidth3(1) < Sx Then
                            XWidth3(1) = Sx
                        End If
                    End If
                ElseIf JikuHyoji = 2 Then
                    ' JikuHyoji 2 records the crossing's Y in the YWidth range for the segment's
                    ' floor. Any other JikuHyoji value records nothing.
                    If CadData(j, 8) = 1 Then
                        If YWidth1(0) > Sy Then
                            YWidth1(0) = Sy
                        End If
                        If YWidth1(1) < Sy Then
                            YWidth1(1) = Sy
                        End If
                    ElseIf CadData(j, 8) = 2 Then
                        If YWidth2(0) > Sy Then
                            YWidth2(0) = Sy
                        End If
                        If YWidth2(1) < Sy Then
                            YWidth2(1) = Sy
                        End If
                    ElseIf CadData(j, 8) = 3 Then
                        If YWidth3(0) > Sy Then
                            YWidth3(0) = Sy
                        End If
                        If YWidth3(1) < Sy Then
                            YWidth3(1) = Sy
                        End If
                    End If
                End If
            End If
' Every skipped segment jumps here so the loop moves to the next row.
Next_j:
        Next j

        ' A bound still at its sentinel means no endpoint or crossing reached it, and it is
        ' reported as 0. For JikuHyoji 1 the Y ranges always end as 0, because nothing writes
        ' them, and the reverse holds for JikuHyoji 2.
        If XWidth1(0) = 100000 Then XWidth1(0) = 0
        If XWidth1(1) = -100000 Then XWidth1(1) = 0
        If XWidth2(0) = 100000 Then XWidth2(0) = 0
        If XWidth2(1) = -100000 Then XWidth2(1) = 0
        If XWidth3(0) = 100000 Then XWidth3(0) = 0
        If XWidth3(1) = -100000 Then XWidth3(1) = 0
        If YWidth1(0) = 100000 Then YWidth1(0) = 0
        If YWidth1(1) = -100000 Then YWidth1(1) = 0
        If YWidth2(0) = 100000 Then YWidth2(0) = 0
        If YWidth2(1) = -100000 Then YWidth2(1) = 0
        If YWidth3(0) = 100000 Then YWidth3(0) = 0
        If YWidth3(1) = -100000 Then YWidth3(1) = 0

        ' Both flags are cleared before the Kaidate test, so the early exit still leaves them at
        ' 0.
        HariXWidth2 = 0
        HariYWidth2 = 0
        ' When Kaidate is 0, the routine stops here and both flags stay 0.
        If Kaidate = 0 Then Exit Sub
        If JikuHyoji = 1 Then
            ' Unlike the width passes, this loop keeps checking every matching axis row, not just
            ' the first one.
            For i = 1 To SinCount
                If SinData(i, 0) = 2 And SinData(i, 9) = YTori Then
                    For j = 1 To LineCount
                        ' A kind 7 line on floor 2 counts only if both of its Y ends (columns 2
                        ' and 4) lie within SakuzuGosa of the axis Y. A line with just one end on
                        ' the axis is not enough.
                        If CadData(j, 0) = 7 And CadData(j, 8) = 2 And _
                        (CadData(j, 2) >= SinData(i, 2) - SakuzuGosa And CadData(j, 2) <= SinData(i, 2) + SakuzuGosa) And _
                        (CadData(j, 4) >= SinData(i, 2) - SakuzuGosa And CadData(j, 4) <= SinData(i, 2) + SakuzuGosa) Then
                            ' The first such line is enough, so the routine ends at once and
                            ' HariYWidth2 stays 0.
                            HariXWidth2 = 1
                            Exit Sub
                        End If
                    Next j
                End If
            Next i
        ElseIf JikuHyoji = 2 Then
            For i = 1 To SinCount
                If SinData(i, 0) = 1 And SinData(i, 9) = XTori Then
                    For j = 1 To LineCount
                        ' This mirrors the check above: both X ends (columns 1 and 3) must lie
                        ' within SakuzuGosa of the axis X, SinData(i,1).
                        If CadData(j, 0) = 7 And CadData(j, 8) = 2 And _
                        (CadData(j, 1) >= SinData(i, 1) - SakuzuGosa And CadData(j, 1) <= SinData(i, 1) + SakuzuGosa) And _
                        (CadData(j, 3) >= SinData(i, 1) - SakuzuGosa And CadData(j, 3) <= SinData(i, 1) + SakuzuGosa) Then
                            ' The first hit ends the routine and leaves HariXWidth2 at 0.
                            HariYWidth2 = 1
                            Exit Sub
                        End If
                    Next j
                End If
            Next i
        End If

    End Sub
End Module
