' Estimates, for three strips in each of the X and Y directions, 40 percent of the area of "Bal"
' triangles from the shared CadData table that falls in the outer quarter at either end of the
' strip's width, and adds it into JusikuBalMenseki. The sub reads form-level state (CadData,
' LineCount, Kaku3Count, MaxWidthX1/X2, MaxWidthY1/Y2). Before each call to JusokuKAIBETU3Menseki
' it writes shared fields aaaX/aaaY, Jusoku1/jusoku2 and JPNumber, and afterwards it reads that
' routine's cut points back from JusokuKotenX/JusokuKotenY. A triangle wholly past a quarter line
' is taken whole, and a triangle crossing it is clipped into a triangle or quadrilateral. All
' totals are rounded to hundredths at the end.
Partial Public Class maincad
    Inherits Form

    ''' <summary>
    ''' Columns of JusikuBalMenseki: 0 and 1 take the low and high ends of X strip i1, and 2 and 3
    ''' take the low and high ends of Y strip j1. Values are added onto whatever the array already
    ''' holds, because nothing in this sub zeroes it first.
    ''' </summary>
    Private Sub JusokuBal3Menseki()

        ' KotenX/KotenY hold the clipped polygon: two cut points, up to two kept vertices, and a
        ' repeat of the first point to close it, so at most five of the six slots sized below are
        ' used.
        Dim KotenX(), KotenY() As Object
        Dim Kaku3, Line3, i, j, Count, KotenCount, P1 As Integer
        Dim JusokuMenseki As Object
        Dim jusoku As String
        jusoku = ""

        ReDim KotenX(5)
        ReDim KotenY(5)
        ' With no triangle groups the strip loops are skipped, but the rounding at Exit_Sub still
        ' runs over the existing totals.
        If Kaku3Count = 0 Then GoTo Exit_Sub

        'x座標の確認
        For i1 = 1 To 3
            ' A strip with zero width has no quarter lines and contributes nothing.
            If MaxWidthX1(i1) = MaxWidthX2(i1) Then GoTo Next_i1
            If MaxWidthX1(i1) < MaxWidthX2(i1) Then
                ' Jusoku1 and jusoku2 are the lines one quarter of the width in from the lower and
                ' upper bound, whichever of the two bounds is smaller. Example: bounds 1000 and
                ' 5000 give 2000 and 4000 in either order.
                Jusoku1 = (MaxWidthX2(i1) - MaxWidthX1(i1)) / 4 + MaxWidthX1(i1)
                jusoku2 = MaxWidthX2(i1) - (MaxWidthX2(i1) - MaxWidthX1(i1)) / 4
            Else
                Jusoku1 = (MaxWidthX1(i1) - MaxWidthX2(i1)) / 4 + MaxWidthX2(i1)
                jusoku2 = MaxWidthX1(i1) - (MaxWidthX1(i1) - MaxWidthX2(i1)) / 4
            End If
            Rem X方向下側|
            For Kaku3 = 1 To Kaku3Count
                ' Count numbers the matching records of the current group, so the group's first
                ' three records become the triangle's vertices.
                Count = 0
                For Line3 = 1 To LineCount
                    jusoku = ""
                    ' jusoku keeps the text of column 5 only when that text does not start with a
                    ' number; otherwise it stays empty and the Bal test below fails.
                    If CadData(Line3, 9) = Kaku3 And CadData(Line3, 0) = 5 And Val(CadData(Line3, 5)) = 0 Then
                        jusoku = CadData(Line3, 5)
                    End If
                    ' A record qualifies when it belongs to group Kaku3, is of kind 5, is assigned
                    ' to strip i1 and is labelled Bal.
                    If CadData(Line3, 9) = Kaku3 And CadData(Line3, 8) = i1 And CadData(Line3, 0) = 5 And jusoku = "Bal" Then
                        Count = Count + 1
                        If Count = 1 Then
                            ' Slot 3 repeats the first vertex, which closes the ring in the shared
                            ' arrays; this sub itself reads only slots 0 to 2.
                            aaaX(0) = CadData(Line3, 1)
                            aaaY(0) = CadData(Line3, 2)
                            aaaX(3) = CadData(Line3, 1)
                            aaaY(3) = CadData(Line3, 2)
                        ElseIf Count = 2 Then
                            aaaX(1) = CadData(Line3, 1)
                            aaaY(1) = CadData(Line3, 2)
                        Else
                            ' Only the third record fills vertex 2, and any later record of the
                            ' group reruns the area steps with the vertices already held.
                            If Count = 3 Then
                                aaaX(2) = CadData(Line3, 1)
                                aaaY(2) = CadData(Line3, 2)
                            End If

                            JusokuMenseki = 0
                            ' A triangle lying wholly between the two quarter lines adds nothing.
                            ' Exit For then leaves the Line3 loop, so no later record of this
                            ' group is examined for this strip.
                            If Jusoku1 <= aaaX(0) And Jusoku1 <= aaaX(1) And Jusoku1 <= aaaX(2) And jusoku2 >= aaaX(0) And jusoku2 >= aaaX(1) And jusoku2 >= aaaX(2) Then
                                Exit For
                            ElseIf Jusoku1 >= aaaX(0) And Jusoku1 >= aaaX(1) And Jusoku1 >= aaaX(2) Then
                                ' All vertices at or below Jusoku1, so the whole triangle area
                                ' comes from the cross product, halved and divided by 1,000,000.
                                ' Example: (0,0), (2000,0), (0,2000) gives 4,000,000 / 2,000,000 =
                                ' 2.
                                JusokuMenseki = Math.Abs((aaaX(1) - aaaX(0)) * (aaaY(2) - aaaY(0)) - (aaaX(2) - aaaX(0)) * (aaaY(1) - aaaY(0))) / (2.0F * 1000.0F * 1000.0F)
                                ' Adds 40 percent truncated to four decimals; the example adds
                                ' Fix(0.4 * 2 * 10000) / 10000 = 0.8.
                                JusikuBalMenseki(i1, 0) = JusikuBalMenseki(i1, 0) + Fix(0.4 * JusokuMenseki * 10000) / 10000
                            ElseIf Jusoku1 > aaaX(0) Or Jusoku1 > aaaX(1) Or Jusoku1 > aaaX(2) Then
                                ' Partly below Jusoku1: JPNumber 1 selects the lower X line for
                                ' JusokuKAIBETU3Menseki. The two cut points it leaves in
                                ' JusokuKotenX/Y become corners 0 and 1, with the lower Y first.
                                JPNumber = 1 : JusokuKAIBETU3Menseki()
                                If JusokuKotenY(0) < JusokuKotenY(1) Then
                                    KotenX(0) = JusokuKotenX(0) : KotenY(0) = JusokuKotenY(0)
                                    KotenX(1) = JusokuKotenX(1) : KotenY(1) = JusokuKotenY(1)
                                Else
                                    KotenX(0) = JusokuKotenX(1) : KotenY(0) = JusokuKotenY(1)
                                    KotenX(1) = JusokuKotenX(0) : KotenY(1) = JusokuKotenY(0)
                                End If
                                ' Vertices left of Jusoku1 are gathered into corners 2 and 3. The
                                ' first fills both slots, and a second replaces corner 2 if its Y
                                ' is larger, otherwise corner 3. This puts the corners in one
                                ' consistent order around the clipped piece: lower cut, upper cut,
                                ' upper vertex, lower vertex.
                                KotenCount = 0
                                For i = 0 To 2
                                    If Jusoku1 > aaaX(i) Then
                                        If KotenCount = 0 Then
                                            KotenX(2) = aaaX(i) : KotenY(2) = aaaY(i)
                                            KotenX(3) = aaaX(i) : KotenY(3) = aaaY(i)
                                            KotenCount = 1
                                        ElseIf KotenCount = 1 Then
                                            If KotenY(2) < aaaY(i) Then
                                                KotenX(2) = aaaX(i) : KotenY(2) = aaaY(i)
                                            Else
                                                KotenX(3) = aaaX(i) : KotenY(3) = aaaY(i)
                                            End If
                                            KotenCount = 2
                                        End If
                                    End If
                                Next i
                                ' The closing point goes right after the last real corner. That is
                                ' index 3 for one kept vertex (a triangle), overwriting the
                                ' duplicate placed there, or index 4 for two (a quadrilateral).
                                KotenX(2 + KotenCount) = KotenX(0) : KotenY(2 + KotenCount) = KotenY(0)
                                ' The sum of (x1+x0)(y1-y0) over each edge is twice the signed
                                ' area, and Abs with / 2 below turns it into the area. Example:
                                ' corners (1000,0), (1000,2000), (0,0) give (4,000,000 - 2,000,000
                                ' + 0) / 1,000,000 = 2, halved to 1.
                                For P1 = 0 To KotenCount + 1
                                    JusokuMenseki = JusokuMenseki + ((KotenX(P1 + 1) + KotenX(P1)) * (KotenY(P1 + 1) - KotenY(P1))) / (1000 * 1000)
                                Next P1
                                ' Uses the same 40 percent and four-decimal truncation as the
                                ' whole-triangle case.
                                JusikuBalMenseki(i1, 0) = JusikuBalMenseki(i1, 0) + Fix(0.4 * Math.Abs(JusokuMenseki) * 10000 / 2) / 10000
                            End If

                            ' The upper-end test runs regardless of the lower-end result, so a
                            ' triangle spanning both quarter lines adds to both column 0 and
                            ' column 1.
                            If jusoku2 <= aaaX(0) And jusoku2 <= aaaX(1) And jusoku2 <= aaaX(2) Then
                                JusokuMenseki = Math.Abs((aaaX(1) - aaaX(0)) * (aaaY(2) - aaaY(0)) - (aaaX(2) - aaaX(0)) * (aaaY(1) - aaaY(0))) / (2.0F * 1000.0F * 1000.0F)
                                JusikuBalMenseki(i1, 1) = JusikuBalMenseki(i1, 1) + Fix(0.4 * JusokuMenseki * 10000) / 10000
                            ElseIf jusoku2 < aaaX(0) Or jusoku2 < aaaX(1) Or jusoku2 < aaaX(2) Then
                                ' Mirrors the lower case with JPNumber 2, keeping vertices above
                                ' jusoku2. The sum is reset after the call because the lower-end
                                ' step may have left its area in JusokuMenseki.
                                JPNumber = 2 : JusokuKAIBETU3Menseki()
                                JusokuMenseki = 0
                                If JusokuKotenY(0) < JusokuKotenY(1) Then
                                    KotenX(0) = JusokuKotenX(0) : KotenY(0) = JusokuKotenY(0)
                                    KotenX(1) = JusokuKotenX(1) : KotenY(1) = JusokuKotenY(1)
                                Else
                                    KotenX(0) = JusokuKotenX(1) : KotenY(0) = JusokuKotenY(1)
                                    KotenX(1) = JusokuKotenX(0) : KotenY(1) = JusokuKotenY(0)
                                End If
                                KotenCount = 0
                                For i = 0 To 2
                                    If jusoku2 < aaaX(i) Then
                                        If KotenCount = 0 Then
                                            KotenX(2) = aaaX(i) : KotenY(2) = aaaY(i)
                                            KotenX(3) = aaaX(i) : KotenY(3) = aaaY(i)
                                            KotenCount = 1
                                        ElseIf KotenCount = 1 Then
                                            If KotenY(2) < aaaY(i) Then
                                                KotenX(2) = aaaX(i) : KotenY(2) = aaaY(i)
                                            Else
                                                KotenX(3) = aaaX(i) : KotenY(3) = aaaY(i)
                                            End If
                                            KotenCount = 2
                                        End If
                                    End If
                                Next i
                                KotenX(2 + KotenCount) = KotenX(0) : KotenY(2 + KotenCount) = KotenY(0)
                                For P1 = 0 To KotenCount + 1
                                    JusokuMenseki = JusokuMenseki + ((KotenX(P1 + 1) + KotenX(P1)) * (KotenY(P1 + 1) - KotenY(P1))) / (1000 * 1000)
                                Next P1
                                JusikuBalMenseki(i1, 1) = JusikuBalMenseki(i1, 1) + Fix(0.4 * Math.Abs(JusokuMenseki) * 10000 / 2) / 10000
                            End If

                        End If 'If Count = 1 Then 
                    End If
                Next Line3
            Next Kaku3
Next_i1:
        Next i1

        'y座標の確認
        For j1 = 1 To 3
            ' The Y strips repeat the X logic on Y coordinates, using JPNumber 3 and 4 and writing
            ' to columns 2 and 3.
            If MaxWidthY1(j1) = MaxWidthY2(j1) Then GoTo Next_j1
            If MaxWidthY1(j1) < MaxWidthY2(j1) Then
                Jusoku1 = (MaxWidthY2(j1) - MaxWidthY1(j1)) / 4 + MaxWidthY1(j1)
                jusoku2 = MaxWidthY2(j1) - (MaxWidthY2(j1) - MaxWidthY1(j1)) / 4
            Else
                Jusoku1 = (MaxWidthY1(j1) - MaxWidthY2(j1)) / 4 + MaxWidthY2(j1)
                jusoku2 = MaxWidthY1(j1) - (MaxWidthY1(j1) - MaxWidthY2(j1)) / 4
            End If
            For Kaku3 = 1 To Kaku3Count
                Count = 0
                For Line3 = 1 To LineCount
                    jusoku = ""
                    If CadData(Line3, 9) = Kaku3 And CadData(Line3, 0) = 5 And Val(CadData(Line3, 5)) = 0 Then
                        jusoku = CadData(Line3, 5)
                    End If
                    If CadData(Line3, 9) = Kaku3 And CadData(Line3, 8) = j1 And CadData(Line3, 0) = 5 And jusoku = "Bal" Then
                        Count = Count + 1
                        If Count = 1 Then
                            aaaX(0) = CadData(Line3, 1)
                            aaaY(0) = CadData(Line3, 2)
                            aaaX(3) = CadData(Line3, 1)
                            aaaY(3) = CadData(Line3, 2)
                        ElseIf Count = 2 Then
                            aaaX(1) = CadData(Line3, 1)
                            aaaY(1) = CadData(Line3, 2)
                        Else
                            If Count = 3 Then
                                aaaX(2) = CadData(Line3, 1)
                                aaaY(2) = CadData(Line3, 2)
                            End If

                            JusokuMenseki = 0
                            If Jusoku1 <= aaaY(0) And Jusoku1 <= aaaY(1) And Jusoku1 <= aaaY(2) And jusoku2 >= aaaY(0) And jusoku2 >= aaaY(1) And jusoku2 >= aaaY(2) Then
                                Exit For
                            ElseIf Jusoku1 >= aaaY(0) And Jusoku1 >= aaaY(1) And Jusoku1 >= aaaY(2) Then
                                JusokuMenseki = Math.Abs((aaaX(1) - aaaX(0)) * (aaaY(2) - aaaY(0)) - (aaaX(2) - aaaX(0)) * (aaaY(1) - aaaY(0))) / (2.0F * 1000.0F * 1000.0F)
                                JusikuBalMenseki(j1, 2) = JusikuBalMenseki(j1, 2) + Fix(0.4 * JusokuMenseki * 10000) / 10000
                            ElseIf Jusoku1 > aaaY(0) Or Jusoku1 > aaaY(1) Or Jusoku1 > aaaY(2) Then
                                JPNumber = 3 : JusokuKAIBETU3Menseki()
                                ' For a cut along a horizontal line the cut points are ordered by
                                ' X, and corner 2 keeps the kept vertex with the larger X. This is
                                ' the same arrangement as the X case, rotated.
                                If JusokuKotenX(0) < JusokuKotenX(1) Then
                                    KotenX(0) = JusokuKotenX(0) : KotenY(0) = JusokuKotenY(0)
                                    KotenX(1) = JusokuKotenX(1) : KotenY(1) = JusokuKotenY(1)
                                Else
                                    KotenX(0) = JusokuKotenX(1) : KotenY(0) = JusokuKotenY(1)
                                    KotenX(1) = JusokuKotenX(0) : KotenY(1) = JusokuKotenY(0)
                                End If
                                KotenCount = 0
                                For i = 0 To 2
                                    If Jusoku1 > aaaY(i) Then
                                        If KotenCount = 0 Then
                                            KotenX(2) = aaaX(i) : KotenY(2) = aaaY(i)
                                            KotenX(3) = aaaX(i) : KotenY(3) = aaaY(i)
                                            KotenCount = 1
                                        ElseIf KotenCount = 1 Then
                                            If KotenX(2) < aaaX(i) Then
                                                KotenX(2) = aaaX(i) : KotenY(2) = aaaY(i)
                                            Else
                                                KotenX(3) = aaaX(i) : KotenY(3) = aaaY(i)
                                            End If
                                            KotenCount = 2
                                        End If
                                    End If
                                Next i
                                KotenX(2 + KotenCount) = KotenX(0) : KotenY(2 + KotenCount) = KotenY(0)
                                For P1 = 0 To KotenCount + 1
                                    JusokuMenseki = JusokuMenseki + ((KotenX(P1 + 1) + KotenX(P1)) * (KotenY(P1 + 1) - KotenY(P1))) / (1000 * 1000)
                                Next P1
                                JusikuBalMenseki(j1, 2) = JusikuBalMenseki(j1, 2) + Fix(0.4 * Math.Abs(JusokuMenseki) * 10000 / 2) / 10000
                            End If

                            If jusoku2 <= aaaY(0) And jusoku2 <= aaaY(1) And jusoku2 <= aaaY(2) Then
                                JusokuMenseki = Math.Abs((aaaX(1) - aaaX(0)) * (aaaY(2) - aaaY(0)) - (aaaX(2) - aaaX(0)) * (aaaY(1) - aaaY(0))) / (2.0F * 1000.0F * 1000.0F)
                                JusikuBalMenseki(j1, 3) = JusikuBalMenseki(j1, 3) + Fix(0.4 * JusokuMenseki * 10000) / 10000
                            ElseIf jusoku2 < aaaY(0) Or jusoku2 < aaaY(1) Or jusoku2 < aaaY(2) Then
                                JPNumber = 4 : JusokuKAIBETU3Menseki()
                                JusokuMenseki = 0
                                If JusokuKotenX(0) < JusokuKotenX(1) Then
                                    KotenX(0) = JusokuKotenX(0) : KotenY(0) = JusokuKotenY(0)
                                    KotenX(1) = JusokuKotenX(1) : KotenY(1) = JusokuKotenY(1)
                                Else
                                    KotenX(0) = JusokuKotenX(1) : KotenY(0) = JusokuKotenY(1)
                                    KotenX(1) = JusokuKotenX(0) : KotenY(1) = JusokuKotenY(0)
                                End If
                                KotenCount = 0
                                For i = 0 To 2
                                    ' Keeps the vertices above jusoku2 and orders them as in the
                                    ' lower Y case before summing into column 3.
                                    If jusoku2 < aaaY(i) Then
                                        If KotenCount = 0 Then
                                            KotenX(2) = aaaX(i) : KotenY(2) = aaaY(i)
                                            KotenX(3) = aaaX(i) : KotenY(3) = aaaY(i)
                                            KotenCount = 1
                                        ElseIf KotenCount = 1 Then
                                            If KotenX(2) < aaaX(i) Then
                                                KotenX(2) = aaaX(i) : KotenY(2) = aaaY(i)
                                            Else
                                                KotenX(3) = aaaX(i) : KotenY(3) = aaaY(i)
                                            End If
                                            KotenCount = 2
                                        End If
                                    End If
                                Next i
                                KotenX(2 + KotenCount) = KotenX(0) : KotenY(2 + KotenCount) = KotenY(0)
                                For P1 = 0 To KotenCount + 1
                                    JusokuMenseki = JusokuMenseki + ((KotenX(P1 + 1) + KotenX(P1)) * (KotenY(P1 + 1) - KotenY(P1))) / (1000 * 1000)
                                Next P1
                                JusikuBalMenseki(j1, 3) = JusikuBalMenseki(j1, 3) + Fix(0.4 * Math.Abs(JusokuMenseki) * 10000 / 2) / 10000
                            End If

                        End If 'If Count = 1 Then 
                    End If
                Next Line3
            Next Kaku3
Next_j1:
        Next j1

' Reached after both passes, or directly when there are no groups. Rounds every cell of the 4 by 4
' range, including row 0, which the strip loops never touch.
Exit_Sub:
        For i = 0 To 3
            For j = 0 To 3
                ' Adding 0.9 before Fix rounds up to hundredths unless the remainder past
                ' hundredths is under 0.1 of a hundredth. For example, 0.8123 gives Fix(82.13) /
                ' 100 = 0.82, 0.8105 gives Fix(81.95) / 100 = 0.81, and 0.8 stays 0.8.
                JusikuBalMenseki(i, j) = Fix((JusikuBalMenseki(i, j) * 100) + 0.9) / 100
            Next j
        Next i

    End Sub

End Class
