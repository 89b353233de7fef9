' Adds up, for each group k from 1 to 3 and separately along X and along Y, the balcony
' quadrilateral area that lies outside the middle half of the span set by MaxWidthX1/MaxWidthX2 or
' MaxWidthY1/MaxWidthY2, weighted by 0.4, into JusikuBalMenseki columns 0 and 1 (X) and 2 and 3
' (Y). For each quadrilateral number kk it collects matching line records from CadData into the
' shared corner arrays aaaX/aaaY and a bounding box, evaluating once four have been seen. Each
' side then gets the full area from CadData columns 12 and 13, a clipped polygon area, or nothing.
' For a clipped piece the code sets JPNumber, with the thresholds and corners already in fields,
' calls JusokuKaiten4Zahyo, and uses the two points it leaves in JusokuKotenX/JusokuKotenY as the
' first polygon vertices.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Results are only ever added onto the existing JusikuBalMenseki values and are never cleared
    ''' here, so a caller that wants fresh totals has to reset that array before calling.
    ''' </summary>
    Private Sub JusokuKaitenBalconyMenseki()
        ' jiku/jikuY hold one clipped polygon with its first vertex repeated at the end; six slots
        ' fit the largest case, a pentagon of five vertices plus the closing copy at index 5.
        Dim jiku(5) As Object, jikuY(5) As Object
        ' kk walks the quadrilateral numbers 1 to Kaku4Count, and kz1 counts the matching records
        ' of the current kk seen so far, which decides which corner slot a record fills.
        Dim i As Integer, j As Integer, kk As Integer, kz1 As Integer
        Dim NoBK4 As String = ""

        ' SX1/SX2 become the smallest and largest X endpoint of the records gathered so far; for Y
        ' the naming is reversed, with SY2 the smallest and SY1 the largest endpoint.
        Dim SX2 As Integer = 0
        Dim SX1 As Integer = 0
        Dim SY2 As Integer = 0
        Dim SY1 As Integer = 0
        ' With no quadrilaterals there is nothing to scan, so the method returns before any total
        ' is touched.
        If Kaku4Count = 0 Then Exit Sub
        'X軸方向
        For k As Integer = 1 To 3
            ' Equal widths give a zero span and coinciding thresholds, so this group is skipped
            ' and adds nothing.
            If MaxWidthX1(k) = MaxWidthX2(k) Then
                Continue For
            ElseIf MaxWidthX1(k) < MaxWidthX2(k) Then
                ' The thresholds sit one quarter of the span in from each end, whichever width is
                ' larger: MaxWidthX1=0, MaxWidthX2=8000 gives Jusoku1=2000 and jusoku2=6000, and
                ' the Else branch gives the same pair for 8000 and 0. They differ by half the
                ' span, so Jusoku1 is below jusoku2 whenever this point is reached.
                Jusoku1 = (MaxWidthX2(k) - MaxWidthX1(k)) / 4 + MaxWidthX1(k)
                jusoku2 = MaxWidthX2(k) - (MaxWidthX2(k) - MaxWidthX1(k)) / 4
            Else
                Jusoku1 = (MaxWidthX1(k) - MaxWidthX2(k)) / 4 + MaxWidthX2(k)
                jusoku2 = MaxWidthX1(k) - (MaxWidthX1(k) - MaxWidthX2(k)) / 4
            End If
            ' kz1 restarts at 0 for every quadrilateral number so corner slots fill afresh; values
            ' left from a previous kk stay in aaaX/aaaY until overwritten.
            For kk = 1 To Kaku4Count
                kz1 = 0
                For j = 1 To LineCount
                    ' NoBK4 is cleared for every record so a "Bal" tag seen on an earlier line
                    ' cannot carry over to this one.
                    NoBK4 = ""
                    ' Val returns 0 for text that does not start with a number, so such values are
                    ' copied; a column 5 value that reads as a nonzero number leaves NoBK4 empty
                    ' and can never match "Bal" below.
                    If CadData(j, 9) = kk And CadData(j, 0) = 2 And Val(CadData(j, 5)) = 0 Then
                        NoBK4 = CadData(j, 5)
                    End If
                    ' A record counts only if it is type 2, belongs to quadrilateral kk, is tagged
                    ' "Bal", has a nonzero column 11 and is assigned to group k in column 8;
                    ' records are taken in CadData order.
                    If CadData(j, 9) = kk And CadData(j, 0) = 2 And NoBK4 = "Bal" And CadData(j, 11) <> 0 _
                        And CadData(j, 8) = k Then
                        kz1 = kz1 + 1
                        ' The first matching record opens the bounding box from its own two
                        ' endpoints and supplies corner 0 from its start point in columns 1 and 2.
                        If kz1 = 1 Then
                            If CadData(j, 1) <= CadData(j, 3) Then
                                SX1 = CadData(j, 1)
                                SX2 = CadData(j, 3)
                            Else
                                SX2 = CadData(j, 1)
                                SX1 = CadData(j, 3)
                            End If
                            ' SY2 takes the smaller and SY1 the larger Y endpoint, the opposite of
                            ' how SX1/SX2 are ordered.
                            If CadData(j, 2) <= CadData(j, 4) Then
                                SY2 = CadData(j, 2)
                                SY1 = CadData(j, 4)
                            Else
                                SY1 = CadData(j, 2)
                                SY2 = CadData(j, 4)
                            End If
                            ' Corner 0 is also written to slot 4, a closing copy of the first
                            ' corner after the four corners.
                            aaaX(0) = CadData(j, 1)
                            aaaY(0) = CadData(j, 2)
                            aaaX(4) = CadData(j, 1)
                            aaaY(4) = CadData(j, 2)
                        ElseIf kz1 = 2 Then
                            If CadData(j, 1) <= CadData(j, 3) Then
                                If SX1 > CadData(j, 1) Then SX1 = CadData(j, 1)
                                If SX2 < CadData(j, 3) Then SX2 = CadData(j, 3)
                            Else
                                If SX1 > CadData(j, 3) Then SX1 = CadData(j, 3)
                                If SX2 < CadData(j, 1) Then SX2 = CadData(j, 1)
                            End If
                            If CadData(j, 2) <= CadData(j, 4) Then
                                If SY2 > CadData(j, 2) Then SY2 = CadData(j, 2)
                                If SY1 < CadData(j, 4) Then SY1 = CadData(j, 4)
                            Else
                                If SY2 > CadData(j, 4) Then SY2 = CadData(j, 4)
                                If SY1 < CadData(j, 2) Then SY1 = CadData(j, 2)
                            End If
                            aaaX(1) = CadData(j, 1)
                            aaaY(1) = CadData(j, 2)
                        ElseIf kz1 = 3 Then
                            If CadData(j, 1) <= CadData(j, 3) Then
                                If SX1 > CadData(j, 1) Then SX1 = CadData(j, 1)
                                If SX2 < CadData(j, 3) Then SX2 = CadData(j, 3)
                            Else
                                If SX1 > CadData(j, 3) Then SX1 = CadData(j, 3)
                                If SX2 < CadData(j, 1) Then SX2 = CadData(j, 1)
                            End If
                            If CadData(j, 2) <= CadData(j, 4) Then
                                If SY2 > CadData(j, 2) Then SY2 = CadData(j, 2)
                                If SY1 < CadData(j, 4) Then SY1 = CadData(j, 4)
                            Else
                                If SY2 > CadData(j, 4) Then SY2 = CadData(j, 4)
                                If SY1 < CadData(j, 2) Then SY1 = CadData(j, 2)
                            End If
                            aaaX(2) = CadData(j, 1)
                            aaaY(2) = CadData(j, 2)
                        Else
                            ' This Else runs for the fourth matching record and, if more records
                            ' of the same kk match, for each later one; only the fourth updates
                            ' the box and corner 3, so the evaluation below always works on the
                            ' first four corners.
                            If kz1 = 4 Then
                                If CadData(j, 1) <= CadData(j, 3) Then
                                    If SX1 > CadData(j, 1) Then SX1 = CadData(j, 1)
                                    If SX2 < CadData(j, 3) Then SX2 = CadData(j, 3)
                                Else
                                    If SX1 > CadData(j, 3) Then SX1 = CadData(j, 3)
                                    If SX2 < CadData(j, 1) Then SX2 = CadData(j, 1)
                                End If
                                If CadData(j, 2) <= CadData(j, 4) Then
                                    If SY2 > CadData(j, 2) Then SY2 = CadData(j, 2)
                                    If SY1 < CadData(j, 4) Then SY1 = CadData(j, 4)
                                Else
                                    If SY2 > CadData(j, 4) Then SY2 = CadData(j, 4)
                                    If SY1 < CadData(j, 2) Then SY1 = CadData(j, 2)
                                End If
                                aaaX(3) = CadData(j, 1)
                                aaaY(3) = CadData(j, 2)
                            End If
                            ' Because the Dim has an initializer, S is reset to 0 on every pass;
                            ' it first carries the low-side sum and is cleared again before the
                            ' high side.
                            Dim S As Object = 0
                            ' A quadrilateral whose whole X extent lies between the two thresholds
                            ' adds nothing to either side; Exit For leaves the j loop, so the
                            ' remaining records of this kk are not scanned and the next kk starts.
                            If Jusoku1 <= SX1 And SX2 <= jusoku2 Then Exit For
                            ' When the right edge of the box is at or left of Jusoku1 the whole
                            ' quadrilateral lies in the low quarter, so its full area comes from
                            ' the product of columns 12 and 13 rather than from the corners.
                            If SX2 <= Jusoku1 Then
                                S = CadData(j, 12) * CadData(j, 13) / 1000000
                                ' The product is divided by 1,000,000, weighted by 0.4 and
                                ' truncated, not rounded, to four decimals: 1234 × 1111 =
                                ' 1,370,974 gives 1.370974, times 0.4 is 0.5483896, and
                                ' Fix(5483.896)/10000 adds 0.5483.
                                JusikuBalMenseki(k, 0) = JusikuBalMenseki(k, 0) + Fix(0.4 * S * 10000) / 10000
                            ElseIf (aaaX(0) < Jusoku1 And Jusoku1 <= aaaX(1) And Jusoku1 < aaaX(2) And Jusoku1 <= aaaX(3)) _
                                Or (aaaX(3) < Jusoku1 And Jusoku1 <= aaaX(0) And Jusoku1 < aaaX(1) And Jusoku1 <= aaaX(2)) Then
                                ' JPNumber 1 is the case where exactly one corner, corner 0 or
                                ' corner 3, lies strictly left of Jusoku1 and the rest are at or
                                ' right of it; the low-side piece is a triangle.
                                JPNumber = 1
                                Call JusokuKaiten4Zahyo()
                                ' The two points JusokuKaiten4Zahyo leaves at index 0 and 1 of
                                ' JusokuKotenX/JusokuKotenY become the first two vertices; the low
                                ' corners follow, and vertex 0 is repeated to close the polygon.
                                jiku(0) = JusokuKotenX(0)
                                jikuY(0) = JusokuKotenY(0)
                                jiku(1) = JusokuKotenX(1)
                                jikuY(1) = JusokuKotenY(1)
                                ' The two patterns are retested to tell which one matched: corner
                                ' 0 is used when it is the lone low corner, otherwise corner 3.
                                If aaaX(0) < Jusoku1 And Jusoku1 <= aaaX(1) And Jusoku1 < aaaX(2) And Jusoku1 <= aaaX(3) Then
                                    jiku(2) = aaaX(0)
                                    jikuY(2) = aaaY(0)
                                    jiku(3) = jiku(0)
                                    jikuY(3) = jikuY(0)
                                ElseIf aaaX(3) < Jusoku1 And Jusoku1 <= aaaX(0) And Jusoku1 < aaaX(1) And Jusoku1 <= aaaX(2) Then
                                    jiku(2) = aaaX(3)
                                    jikuY(2) = aaaY(3)
                                    jiku(3) = jiku(0)
                                    jikuY(3) = jikuY(0)
                                End If
                                ' Shoelace sum over the three edges of the closed triangle: each
                                ' term (x next + x) × (y next − y) is divided by 1,000,000 and the
                                ' total is twice the signed area. Vertices (500,1500), (500,500),
                                ' (0,1000) give −1 + 0.25 + 0.25 = −0.5.
                                For i = 0 To 2
                                    S = S + (jiku(i + 1) + jiku(i)) * (jikuY(i + 1) - jikuY(i)) / 1000000
                                Next
                                ' The sign depends on vertex order, so Math.Abs is taken before
                                ' halving; in the example 0.4 × 0.5 / 2 = 0.1 is added after
                                ' truncation to four decimals.
                                JusikuBalMenseki(k, 0) = JusikuBalMenseki(k, 0) + Fix(0.4 * Math.Abs(S) * 10000 / 2) / 10000
                            ElseIf (aaaX(0) < Jusoku1 And aaaX(2) < Jusoku1 And aaaX(3) < Jusoku1 And Jusoku1 < aaaX(1)) _
                                Or (aaaX(0) < Jusoku1 And aaaX(1) < Jusoku1 And aaaX(3) < Jusoku1 And Jusoku1 < aaaX(2)) Then
                                ' JPNumber 2 is the case of three corners left of Jusoku1 with
                                ' only corner 1 or only corner 2 strictly right of it; the
                                ' low-side piece is a pentagon.
                                JPNumber = 2
                                Call JusokuKaiten4Zahyo()
                                jiku(0) = JusokuKotenX(0)
                                jikuY(0) = JusokuKotenY(0)
                                jiku(1) = JusokuKotenX(1)
                                jikuY(1) = JusokuKotenY(1)
                                ' The three low corners are listed in cyclic order starting just
                                ' after the high corner, 2, 3, 0 when corner 1 is high and 3, 0, 1
                                ' when corner 2 is high, so the boundary is followed without
                                ' crossing itself.
                                If aaaX(0) < Jusoku1 And aaaX(2) < Jusoku1 And aaaX(3) < Jusoku1 And Jusoku1 < aaaX(1) Then
                                    jiku(2) = aaaX(2)
                                    jikuY(2) = aaaY(2)
                                    jiku(3) = aaaX(3)
                                    jikuY(3) = aaaY(3)
                                    jiku(4) = aaaX(0)
                                    jikuY(4) = aaaY(0)
                                    jiku(5) = jiku(0)
                                    jikuY(5) = jikuY(0)
                                ElseIf aaaX(0) < Jusoku1 And aaaX(1) < Jusoku1 And aaaX(3) < Jusoku1 And Jusoku1 < aaaX(2) Then
                                    jiku(2) = aaaX(3)
                                    jikuY(2) = aaaY(3)
                                    jiku(3) = aaaX(0)
                                    jikuY(3) = aaaY(0)
                                    jiku(4) = aaaX(1)
                                    jikuY(4) = aaaY(1)
                                    jiku(5) = jiku(0)
                                    jikuY(5) = jikuY(0)
                                End If
                                ' Five edges are summed; the fifth runs back to jiku(5), the copy
                                ' of vertex 0.
                                For i = 0 To 4
                                    S = S + (jiku(i + 1) + jiku(i)) * (jikuY(i + 1) - jikuY(i)) / 1000000
                                Next
                                JusikuBalMenseki(k, 0) = JusikuBalMenseki(k, 0) + Fix(0.4 * Math.Abs(S) * 10000 / 2) / 10000
                            ElseIf (aaaX(0) < Jusoku1 And aaaX(3) < Jusoku1 And Jusoku1 <= aaaX(1) And Jusoku1 <= aaaX(2)) _
                                Or (aaaX(0) < Jusoku1 And aaaX(1) < Jusoku1 And Jusoku1 <= aaaX(2) And Jusoku1 <= aaaX(3)) _
                                Or (aaaX(2) < Jusoku1 And aaaX(3) < Jusoku1 And Jusoku1 <= aaaX(0) And Jusoku1 <= aaaX(1)) Then
                                ' JPNumber 3 is the case of two adjacent corners left of Jusoku1,
                                ' the pair 3 and 0, 0 and 1, or 2 and 3, with the other two at or
                                ' right of it; the piece has four sides.
                                JPNumber = 3
                                Call JusokuKaiten4Zahyo()
                                jiku(0) = JusokuKotenX(0)
                                jikuY(0) = JusokuKotenY(0)
                                jiku(1) = JusokuKotenX(1)
                                jikuY(1) = JusokuKotenY(1)
                                ' The patterns are retested in the same order as the ElseIf, and
                                ' the first that holds puts its low pair into slots 2 and 3 in
                                ' cyclic order.
                                If aaaX(0) < Jusoku1 And aaaX(3) < Jusoku1 And Jusoku1 <= aaaX(1) And Jusoku1 <= aaaX(2) Then
                                    jiku(2) = aaaX(3)
                                    jikuY(2) = aaaY(3)
                                    jiku(3) = aaaX(0)
                                    jikuY(3) = aaaY(0)
                                    jiku(4) = jiku(0)
                                    jikuY(4) = jikuY(0)
                                ElseIf aaaX(0) < Jusoku1 And aaaX(1) < Jusoku1 And Jusoku1 <= aaaX(2) And Jusoku1 <= aaaX(3) Then
                                    jiku(2) = aaaX(0)
                                    jikuY(2) = aaaY(0)
                                    jiku(3) = aaaX(1)
                                    jikuY(3) = aaaY(1)
                                    jiku(4) = jiku(0)
                                    jikuY(4) = jikuY(0)
                                ElseIf aaaX(2) < Jusoku1 And aaaX(3) < Jusoku1 And Jusoku1 <= aaaX(0) And Jusoku1 <= aaaX(1) Then
                                    jiku(2) = aaaX(2)
                                    jikuY(2) = aaaY(2)
                                    jiku(3) = aaaX(3)
                                    jikuY(3) = aaaY(3)
                                    jiku(4) = jiku(0)
                                    jikuY(4) = jikuY(0)
                                End If
                                ' Four edges close the polygon through jiku(4).
                                For i = 0 To 3
                                    S = S + (jiku(i + 1) + jiku(i)) * (jikuY(i + 1) - jikuY(i)) / 1000000
                                Next
                                JusikuBalMenseki(k, 0) = JusikuBalMenseki(k, 0) + Fix(0.4 * Math.Abs(S) * 10000 / 2) / 10000
                            End If
                            ' The high side is tested independently of the low side, so a
                            ' quadrilateral crossing both thresholds can add to both column 0 and
                            ' column 1; clearing S keeps the low-side sum out of it.
                            S = 0
                            ' When the left edge of the box is at or beyond jusoku2 the whole
                            ' quadrilateral lies in the high quarter, and the full column 12 ×
                            ' column 13 area, weighted and truncated as above, goes into column 1.
                            If jusoku2 <= SX1 Then
                                S = CadData(j, 12) * CadData(j, 13) / 1000000
                                JusikuBalMenseki(k, 1) = JusikuBalMenseki(k, 1) + Fix(0.4 * S * 10000) / 10000
                            ElseIf (aaaX(0) <= jusoku2 And aaaX(2) <= jusoku2 And aaaX(3) < jusoku2 And jusoku2 < aaaX(1)) _
                                Or (aaaX(0) < jusoku2 And aaaX(1) <= jusoku2 And aaaX(3) <= jusoku2 And jusoku2 < aaaX(2)) Then
                                ' JPNumber 11 mirrors case 1: only corner 1 or only corner 2 lies
                                ' strictly right of jusoku2, and the high-side piece is a triangle
                                ' of the two returned points and that corner.
                                JPNumber = 11
                                Call JusokuKaiten4Zahyo()
                                jiku(0) = JusokuKotenX(0)
                                jikuY(0) = JusokuKotenY(0)
                                jiku(1) = JusokuKotenX(1)
                                jikuY(1) = JusokuKotenY(1)
                                ' Corner 1 is taken when it is the lone high corner, otherwise
                                ' corner 2.
                                If aaaX(0) <= jusoku2 And aaaX(2) <= jusoku2 And aaaX(3) < jusoku2 And jusoku2 < aaaX(1) Then
                                    jiku(2) = aaaX(1)
                                    jikuY(2) = aaaY(1)
                                    jiku(3) = jiku(0)
                                    jikuY(3) = jikuY(0)
                                ElseIf aaaX(0) < jusoku2 And aaaX(1) <= jusoku2 And aaaX(3) <= jusoku2 And jusoku2 < aaaX(2) Then
                                    jiku(2) = aaaX(2)
                                    jikuY(2) = aaaY(2)
                                    jiku(3) = jiku(0)
                                    jikuY(3) = jikuY(0)
                                End If
                                For i = 0 To 2
                                    S = S + (jiku(i + 1) + jiku(i)) * (jikuY(i + 1) - jikuY(i)) / 1000000
                                Next
                                JusikuBalMenseki(k, 1) = JusikuBalMenseki(k, 1) + Fix(0.4 * Math.Abs(S) * 10000 / 2) / 10000
                            ElseIf (aaaX(0) < jusoku2 And jusoku2 < aaaX(1) And jusoku2 < aaaX(2) And jusoku2 < aaaX(3)) _
                                Or (aaaX(3) < jusoku2 And jusoku2 < aaaX(0) And jusoku2 < aaaX(1) And jusoku2 < aaaX(2)) Then
                                ' JPNumber 12 is the case of three corners right of jusoku2 with
                                ' only corner 0 or only corner 3 strictly left of it; the piece is
                                ' a pentagon.
                                JPNumber = 12
                                Call JusokuKaiten4Zahyo()
                                jiku(0) = JusokuKotenX(0)
                                jikuY(0) = JusokuKotenY(0)
                                jiku(1) = JusokuKotenX(1)
                                jikuY(1) = JusokuKotenY(1)
                                ' The high corners follow in reverse cyclic order, 3, 2, 1 when
                                ' corner 0 is low and 2, 1, 0 when corner 3 is low.
                                If aaaX(0) < jusoku2 And jusoku2 < aaaX(1) And jusoku2 < aaaX(2) And jusoku2 < aaaX(3) Then
                                    jiku(2) = aaaX(3)
                                    jikuY(2) = aaaY(3)
                                    jiku(3) = aaaX(2)
                                    jikuY(3) = aaaY(2)
                                    jiku(4) = aaaX(1)
                                    jikuY(4) = aaaY(1)
                                    jiku(5) = jiku(0)
                                    jikuY(5) = jikuY(0)
                                ElseIf aaaX(3) < jusoku2 And jusoku2 < aaaX(0) And jusoku2 < aaaX(1) And jusoku2 < aaaX(2) Then
                                    jiku(2) = aaaX(2)
                                    jikuY(2) = aaaY(2)
                                    jiku(3) = aaaX(1)
                                    jikuY(3) = aaaY(1)
                                    jiku(4) = aaaX(0)
                                    jikuY(4) = aaaY(0)
                                    jiku(5) = jiku(0)
                                    jikuY(5) = jikuY(0)
                                End If
                                For i = 0 To 4
                                    S = S + (jiku(i + 1) + jiku(i)) * (jikuY(i + 1) - jikuY(i)) / 1000000
                                Next
                                JusikuBalMenseki(k, 1) = JusikuBalMenseki(k, 1) + Fix(0.4 * Math.Abs(S) * 10000 / 2) / 10000
                            ElseIf (aaaX(0) <= jusoku2 And aaaX(3) <= jusoku2 And jusoku2 < aaaX(1) And jusoku2 < aaaX(2)) _
                                Or (aaaX(0) <= jusoku2 And aaaX(1) <= jusoku2 And jusoku2 < aaaX(2) And jusoku2 < aaaX(3)) _
                                Or (aaaX(2) <= jusoku2 And aaaX(3) <= jusoku2 And jusoku2 < aaaX(0) And jusoku2 < aaaX(1)) Then
                                ' JPNumber 13 is the case of two adjacent corners right of
                                ' jusoku2, the pair 1 and 2, 2 and 3, or 0 and 1; the piece has
                                ' four sides.
                                JPNumber = 13
                                Call JusokuKaiten4Zahyo()
                                jiku(0) = JusokuKotenX(0)
                                jikuY(0) = JusokuKotenY(0)
                                jiku(1) = JusokuKotenX(1)
                                jikuY(1) = JusokuKotenY(1)
                                ' The first matching pattern fixes the pair and lists it in
                                ' reverse cyclic order: 2, 1 or 3, 2 or 1, 0.
                                If aaaX(0) <= jusoku2 And aaaX(3) <= jusoku2 And jusoku2 < aaaX(1) And jusoku2 < aaaX(2) Then
                                    jiku(2) = aaaX(2)
                                    jikuY(2) = aaaY(2)
                                    jiku(3) = aaaX(1)
                                    jikuY(3) = aaaY(1)
                                    jiku(4) = jiku(0)
                                    jikuY(4) = jikuY(0)
                                ElseIf aaaX(0) <= jusoku2 And aaaX(1) <= jusoku2 And jusoku2 < aaaX(2) And jusoku2 < aaaX(3) Then
                                    jiku(2) = aaaX(3)
                                    jikuY(2) = aaaY(3)
                                    jiku(3) = aaaX(2)
                                    jikuY(3) = aaaY(2)
                                    jiku(4) = jiku(0)
                                    jikuY(4) = jikuY(0)
                                ElseIf aaaX(2) <= jusoku2 And aaaX(3) <= jusoku2 And jusoku2 < aaaX(0) And jusoku2 < aaaX(1) Then
                                    jiku(2) = aaaX(1)
                                    jikuY(2) = aaaY(1)
                                    jiku(3) = aaaX(0)
                                    jikuY(3) = aaaY(0)
                                    jiku(4) = jiku(0)
                                    jikuY(4) = jikuY(0)
                                End If
                                For i = 0 To 3
                                    S = S + (jiku(i + 1) + jiku(i)) * (jikuY(i + 1) - jikuY(i)) / 1000000
                                Next
                                ' The halved absolute shoelace sum, weighted by 0.4 and truncated
                                ' to four decimals, is added to the high-side X total.
                                JusikuBalMenseki(k, 1) = JusikuBalMenseki(k, 1) + Fix(0.4 * Math.Abs(S) * 10000 / 2) / 10000
                            End If
                        End If
                    End If
                Next
            Next
        Next
        'Y軸方向
        For k As Integer = 1 To 3
            ' The Y half repeats the X logic on MaxWidthY1/MaxWidthY2 and the vertical extent,
            ' writes to columns 2 (low side) and 3 (high side), and uses its own JPNumber values
            ' 21 to 23 and 31 to 33.
            If MaxWidthY1(k) = MaxWidthY2(k) Then
                Continue For
            ElseIf MaxWidthY1(k) < MaxWidthY2(k) Then
                Jusoku1 = (MaxWidthY2(k) - MaxWidthY1(k)) / 4 + MaxWidthY1(k)
                jusoku2 = MaxWidthY2(k) - (MaxWidthY2(k) - MaxWidthY1(k)) / 4
            Else
                ' MaxWidthY1=10000 and MaxWidthY2=4000 take this branch: Jusoku1 = 6000/4 + 4000 =
                ' 5500 and jusoku2 = 10000 − 1500 = 8500.
                Jusoku1 = (MaxWidthY1(k) - MaxWidthY2(k)) / 4 + MaxWidthY2(k)
                jusoku2 = MaxWidthY1(k) - (MaxWidthY1(k) - MaxWidthY2(k)) / 4
            End If
            For kk = 1 To Kaku4Count
                ' Corners and box are rebuilt from scratch for each kk in the Y pass; nothing
                ' gathered during the X pass is reused.
                kz1 = 0
                For j = 1 To LineCount
                    NoBK4 = ""
                    ' Same Val guard as in the X pass, so only text-like column 5 values can match
                    ' "Bal".
                    If CadData(j, 9) = kk And CadData(j, 0) = 2 And Val(CadData(j, 5)) = 0 Then
                        NoBK4 = CadData(j, 5)
                    End If
                    ' The record filter is identical to the X pass, so the same four records of
                    ' each kk supply the corners here.
                    If CadData(j, 9) = kk And CadData(j, 0) = 2 And NoBK4 = "Bal" And CadData(j, 11) <> 0 _
                        And CadData(j, 8) = k Then
                        kz1 = kz1 + 1
                        If kz1 = 1 Then
                            If CadData(j, 1) <= CadData(j, 3) Then
                                SX1 = CadData(j, 1)
                                SX2 = CadData(j, 3)
                            Else
                                SX2 = CadData(j, 1)
                                SX1 = CadData(j, 3)
                            End If
                            ' As in the X pass, SY2 ends up as the smallest and SY1 as the largest
                            ' Y endpoint, and the tests below rely on that order.
                            If CadData(j, 2) <= CadData(j, 4) Then
                                SY2 = CadData(j, 2)
                                SY1 = CadData(j, 4)
                            Else
                                SY1 = CadData(j, 2)
                                SY2 = CadData(j, 4)
                            End If
                            aaaX(0) = CadData(j, 1)
                            aaaY(0) = CadData(j, 2)
                            aaaX(4) = CadData(j, 1)
                            aaaY(4) = CadData(j, 2)
                        ElseIf kz1 = 2 Then
                            If CadData(j, 1) <= CadData(j, 3) Then
                                If SX1 > CadData(j, 1) Then SX1 = CadData(j, 1)
                                If SX2 < CadData(j, 3) Then SX2 = CadData(j, 3)
                            Else
                                If SX1 > CadData(j, 3) Then SX1 = CadData(j, 3)
                                If SX2 < CadData(j, 1) Then SX2 = CadData(j, 1)
                            End If
                            If CadData(j, 2) <= CadData(j, 4) Then
                                If SY2 > CadData(j, 2) Then SY2 = CadData(j, 2)
                                If SY1 < CadData(j, 4) Then SY1 = CadData(j, 4)
                            Else
                                If SY2 > CadData(j, 4) Then SY2 = CadData(j, 4)
                                If SY1 < CadData(j, 2) Then SY1 = CadData(j, 2)
                            End If
                            aaaX(1) = CadData(j, 1)
                            aaaY(1) = CadData(j, 2)
                        ElseIf kz1 = 3 Then
                            If CadData(j, 1) <= CadData(j, 3) Then
                                If SX1 > CadData(j, 1) Then SX1 = CadData(j, 1)
                                If SX2 < CadData(j, 3) Then SX2 = CadData(j, 3)
                            Else
                                If SX1 > CadData(j, 3) Then SX1 = CadData(j, 3)
                                If SX2 < CadData(j, 1) Then SX2 = CadData(j, 1)
                            End If
                            If CadData(j, 2) <= CadData(j, 4) Then
                                If SY2 > CadData(j, 2) Then SY2 = CadData(j, 2)
                                If SY1 < CadData(j, 4) Then SY1 = CadData(j, 4)
                            Else
                                If SY2 > CadData(j, 4) Then SY2 = CadData(j, 4)
                                If SY1 < CadData(j, 2) Then SY1 = CadData(j, 2)
                            End If
                            aaaX(2) = CadData(j, 1)
                            aaaY(2) = CadData(j, 2)
                        Else
                            ' The Y evaluation also runs for the fourth matching record and any
                            ' later one of the same kk, always on the first four corners.
                            If kz1 = 4 Then
                                If CadData(j, 1) <= CadData(j, 3) Then
                                    If SX1 > CadData(j, 1) Then SX1 = CadData(j, 1)
                                    If SX2 < CadData(j, 3) Then SX2 = CadData(j, 3)
                                Else
                                    If SX1 > CadData(j, 3) Then SX1 = CadData(j, 3)
                                    If SX2 < CadData(j, 1) Then SX2 = CadData(j, 1)
                                End If
                                If CadData(j, 2) <= CadData(j, 4) Then
                                    If SY2 > CadData(j, 2) Then SY2 = CadData(j, 2)
                                    If SY1 < CadData(j, 4) Then SY1 = CadData(j, 4)
                                Else
                                    If SY2 > CadData(j, 4) Then SY2 = CadData(j, 4)
                                    If SY1 < CadData(j, 2) Then SY1 = CadData(j, 2)
                                End If
                                aaaX(3) = CadData(j, 1)
                                aaaY(3) = CadData(j, 2)
                            End If
                            Dim S As Object = 0
                            ' The quadrilateral lies within the middle band when its smallest Y
                            ' (SY2) is at or above Jusoku1 and its largest Y (SY1) is at or below
                            ' jusoku2; Exit For then ends the scan for this kk.
                            If Jusoku1 <= SY2 And SY1 <= jusoku2 Then Exit For
                            ' A largest Y at or below Jusoku1 puts the whole quadrilateral in the
                            ' low quarter, and its full area goes into column 2.
                            If SY1 <= Jusoku1 Then
                                S = CadData(j, 12) * CadData(j, 13) / 1000000
                                JusikuBalMenseki(k, 2) = JusikuBalMenseki(k, 2) + Fix(0.4 * S * 10000) / 10000
                            ElseIf (aaaY(2) < Jusoku1 And Jusoku1 < aaaY(0) And Jusoku1 <= aaaY(1) And Jusoku1 <= aaaY(3)) _
                                Or (aaaY(3) < Jusoku1 And Jusoku1 <= aaaY(0) And Jusoku1 < aaaY(1) And Jusoku1 <= aaaY(2)) Then
                                ' JPNumber 21 is the case where exactly one corner, corner 2 or
                                ' corner 3, lies strictly below Jusoku1; the piece is a triangle.
                                JPNumber = 21
                                Call JusokuKaiten4Zahyo()
                                jiku(0) = JusokuKotenX(0)
                                jikuY(0) = JusokuKotenY(0)
                                jiku(1) = JusokuKotenX(1)
                                jikuY(1) = JusokuKotenY(1)
                                ' Corner 2 is used when it is the lone low corner, otherwise
                                ' corner 3; the X value of the corner pairs with its Y value as in
                                ' the X pass.
                                If aaaY(2) < Jusoku1 And Jusoku1 < aaaY(0) And Jusoku1 <= aaaY(1) And Jusoku1 <= aaaY(3) Then
                                    jiku(2) = aaaX(2)
                                    jikuY(2) = aaaY(2)
                                    jiku(3) = jiku(0)
                                    jikuY(3) = jikuY(0)
                                ElseIf aaaY(3) < Jusoku1 And Jusoku1 <= aaaY(0) And Jusoku1 < aaaY(1) And Jusoku1 <= aaaY(2) Then
                                    jiku(2) = aaaX(3)
                                    jikuY(2) = aaaY(3)
                                    jiku(3) = jiku(0)
                                    jikuY(3) = jikuY(0)
                                End If
                                ' Same shoelace form as the X pass: x sums times y differences,
                                ' each divided by 1,000,000, halved after Math.Abs below.
                                For i = 0 To 2
                                    S = S + (jiku(i + 1) + jiku(i)) * (jikuY(i + 1) - jikuY(i)) / 1000000
                                Next
                                JusikuBalMenseki(k, 2) = JusikuBalMenseki(k, 2) + Fix(0.4 * Math.Abs(S) * 10000 / 2) / 10000
                            ElseIf (aaaY(1) < Jusoku1 And aaaY(2) < Jusoku1 And aaaY(3) < Jusoku1 And Jusoku1 < aaaY(0)) _
                                 Or (aaaY(0) < Jusoku1 And aaaY(2) < Jusoku1 And aaaY(3) < Jusoku1 And Jusoku1 < aaaY(1)) Then
                                ' JPNumber 22 is the case of three corners below Jusoku1 with only
                                ' corner 0 or only corner 1 strictly above it; the piece is a
                                ' pentagon.
                                JPNumber = 22
                                Call JusokuKaiten4Zahyo()
                                jiku(0) = JusokuKotenX(0)
                                jikuY(0) = JusokuKotenY(0)
                                jiku(1) = JusokuKotenX(1)
                                jikuY(1) = JusokuKotenY(1)
                                ' The low corners are listed in cyclic order after the high one:
                                ' 1, 2, 3 when corner 0 is high and 2, 3, 0 when corner 1 is high.
                                If aaaY(1) < Jusoku1 And aaaY(2) < Jusoku1 And aaaY(3) < Jusoku1 And Jusoku1 < aaaY(0) Then
                                    jiku(2) = aaaX(1)
                                    jikuY(2) = aaaY(1)
                                    jiku(3) = aaaX(2)
                                    jikuY(3) = aaaY(2)
                                    jiku(4) = aaaX(3)
                                    jikuY(4) = aaaY(3)
                                    jiku(5) = jiku(0)
                                    jikuY(5) = jikuY(0)
                                ElseIf aaaY(0) < Jusoku1 And aaaY(2) < Jusoku1 And aaaY(3) < Jusoku1 And Jusoku1 < aaaY(1) Then
                                    jiku(2) = aaaX(2)
                                    jikuY(2) = aaaY(2)
                                    jiku(3) = aaaX(3)
                                    jikuY(3) = aaaY(3)
                                    jiku(4) = aaaX(0)
                                    jikuY(4) = aaaY(0)
                                    jiku(5) = jiku(0)
                                    jikuY(5) = jikuY(0)
                                End If
                                For i = 0 To 4
                                    S = S + (jiku(i + 1) + jiku(i)) * (jikuY(i + 1) - jikuY(i)) / 1000000
                                Next
                                JusikuBalMenseki(k, 2) = JusikuBalMenseki(k, 2) + Fix(0.4 * Math.Abs(S) * 10000 / 2) / 10000
                            ElseIf (aaaY(1) < Jusoku1 And aaaY(2) < Jusoku1 And Jusoku1 <= aaaY(0) And Jusoku1 <= aaaY(3)) _
                                Or (aaaY(0) < Jusoku1 And aaaY(3) < Jusoku1 And Jusoku1 <= aaaY(1) And Jusoku1 <= aaaY(2)) _
                                Or (aaaY(2) < Jusoku1 And aaaY(3) < Jusoku1 And Jusoku1 <= aaaY(0) And Jusoku1 <= aaaY(1)) Then
                                ' JPNumber 23 is the case of two adjacent corners below Jusoku1,
                                ' the pair 1 and 2, 3 and 0, or 2 and 3; the piece has four sides.
                                JPNumber = 23
                                Call JusokuKaiten4Zahyo()
                                jiku(0) = JusokuKotenX(0)
                                jikuY(0) = JusokuKotenY(0)
                                jiku(1) = JusokuKotenX(1)
                                jikuY(1) = JusokuKotenY(1)
                                If aaaY(1) < Jusoku1 And aaaY(2) < Jusoku1 And Jusoku1 <= aaaY(0) And Jusoku1 <= aaaY(3) Then
                                    jiku(2) = aaaX(1)
                                    jikuY(2) = aaaY(1)
                                    jiku(3) = aaaX(2)
                                    jikuY(3) = aaaY(2)
                                    jiku(4) = jiku(0)
                                    jikuY(4) = jikuY(0)
                                ElseIf aaaY(0) < Jusoku1 And aaaY(3) < Jusoku1 And Jusoku1 <= aaaY(1) And Jusoku1 <= aaaY(2) Then
                                    jiku(2) = aaaX(3)
                                    jikuY(2) = aaaY(3)
                                    jiku(3) = aaaX(0)
                                    jikuY(3) = aaaY(0)
                                    jiku(4) = jiku(0)
                                    jikuY(4) = jikuY(0)
                                ElseIf aaaY(2) < Jusoku1 And aaaY(3) < Jusoku1 And Jusoku1 <= aaaY(0) And Jusoku1 <= aaaY(1) Then
                                    jiku(2) = aaaX(2)
                                    jikuY(2) = aaaY(2)
                                    jiku(3) = aaaX(3)
                                    jikuY(3) = aaaY(3)
                                    jiku(4) = jiku(0)
                                    jikuY(4) = jikuY(0)
                                End If
                                ' Four edges close the polygon through jiku(4); the result feeds
                                ' column 2.
                                For i = 0 To 3
                                    S = S + (jiku(i + 1) + jiku(i)) * (jikuY(i + 1) - jikuY(i)) / 1000000
                                Next
                                JusikuBalMenseki(k, 2) = JusikuBalMenseki(k, 2) + Fix(0.4 * Math.Abs(S) * 10000 / 2) / 10000
                            End If
                            ' The Y high side is evaluated independently of the low side, so one
                            ' quadrilateral can add to both column 2 and column 3.
                            S = 0
                            ' A smallest Y at or above jusoku2 puts the whole quadrilateral in the
                            ' high quarter, and its full area goes into column 3.
                            If jusoku2 <= SY2 Then
                                S = CadData(j, 12) * CadData(j, 13) / 1000000
                                JusikuBalMenseki(k, 3) = JusikuBalMenseki(k, 3) + Fix(0.4 * S * 10000) / 10000
                            ElseIf (aaaY(1) <= jusoku2 And aaaY(2) < jusoku2 And aaaY(3) <= jusoku2 And jusoku2 < aaaY(0)) _
                                Or (aaaY(0) <= jusoku2 And aaaY(2) <= jusoku2 And aaaY(3) < jusoku2 And jusoku2 < aaaY(1)) Then
                                ' JPNumber 31 is the case where exactly one corner, corner 0 or
                                ' corner 1, lies strictly above jusoku2; the piece is a triangle
                                ' with that corner.
                                JPNumber = 31
                                Call JusokuKaiten4Zahyo()
                                jiku(0) = JusokuKotenX(0)
                                jikuY(0) = JusokuKotenY(0)
                                jiku(1) = JusokuKotenX(1)
                                jikuY(1) = JusokuKotenY(1)
                                If aaaY(1) <= jusoku2 And aaaY(2) < jusoku2 And aaaY(3) <= jusoku2 And jusoku2 < aaaY(0) Then
                                    jiku(2) = aaaX(0)
                                    jikuY(2) = aaaY(0)
                                    jiku(3) = jiku(0)
                                    jikuY(3) = jikuY(0)
                                ElseIf aaaY(0) <= jusoku2 And aaaY(2) <= jusoku2 And aaaY(3) < jusoku2 And jusoku2 < aaaY(1) Then
                                    jiku(2) = aaaX(1)
                                    jikuY(2) = aaaY(1)
                                    jiku(3) = jiku(0)
                                    jikuY(3) = jikuY(0)
                                End If
                                For i = 0 To 2
                                    S = S + (jiku(i + 1) + jiku(i)) * (jikuY(i + 1) - jikuY(i)) / 1000000
                                Next
                                JusikuBalMenseki(k, 3) = JusikuBalMenseki(k, 3) + Fix(0.4 * Math.Abs(S) * 10000 / 2) / 10000
                            ElseIf (aaaY(2) < jusoku2 And jusoku2 < aaaY(0) And jusoku2 < aaaY(1) And jusoku2 < aaaY(3)) _
                                Or (aaaY(3) < jusoku2 And jusoku2 < aaaY(0) And jusoku2 < aaaY(1) And jusoku2 < aaaY(2)) Then
                                ' JPNumber 32 is the case of three corners above jusoku2 with only
                                ' corner 2 or only corner 3 strictly below it; the piece is a
                                ' pentagon.
                                JPNumber = 32
                                Call JusokuKaiten4Zahyo()
                                jiku(0) = JusokuKotenX(0)
                                jikuY(0) = JusokuKotenY(0)
                                jiku(1) = JusokuKotenX(1)
                                jikuY(1) = JusokuKotenY(1)
                                ' The high corners follow in reverse cyclic order: 1, 0, 3 when
                                ' corner 2 is low and 2, 1, 0 when corner 3 is low.
                                If aaaY(2) < jusoku2 And jusoku2 < aaaY(0) And jusoku2 < aaaY(1) And jusoku2 < aaaY(3) Then
                                    jiku(2) = aaaX(1)
                                    jikuY(2) = aaaY(1)
                                    jiku(3) = aaaX(0)
                                    jikuY(3) = aaaY(0)
                                    jiku(4) = aaaX(3)
                                    jikuY(4) = aaaY(3)
                                    jiku(5) = jiku(0)
                                    jikuY(5) = jikuY(0)
                                ElseIf aaaY(3) < jusoku2 And jusoku2 < aaaY(0) And jusoku2 < aaaY(1) And jusoku2 < aaaY(2) Then
                                    jiku(2) = aaaX(2)
                                    jikuY(2) = aaaY(2)
                                    jiku(3) = aaaX(1)
                                    jikuY(3) = aaaY(1)
                                    jiku(4) = aaaX(0)
                                    jikuY(4) = aaaY(0)
                                    jiku(5) = jiku(0)
                                    jikuY(5) = jikuY(0)
                                End If
                                For i = 0 To 4
                                    S = S + (jiku(i + 1) + jiku(i)) * (jikuY(i + 1) - jikuY(i)) / 1000000
                                Next
                                JusikuBalMenseki(k, 3) = JusikuBalMenseki(k, 3) + Fix(0.4 * Math.Abs(S) * 10000 / 2) / 10000
                            ElseIf (aaaY(1) <= jusoku2 And aaaY(2) <= jusoku2 And jusoku2 < aaaY(0) And jusoku2 < aaaY(3)) _
                                Or (aaaY(0) <= jusoku2 And aaaY(3) <= jusoku2 And jusoku2 < aaaY(1) And jusoku2 < aaaY(2)) _
                                Or (aaaY(2) <= jusoku2 And aaaY(3) <= jusoku2 And jusoku2 < aaaY(0) And jusoku2 < aaaY(1)) Then
                                ' JPNumber 33 is the case of two adjacent corners above jusoku2,
                                ' the pair 0 and 3, 1 and 2, or 0 and 1; the piece has four sides.
                                JPNumber = 33
                                Call JusokuKaiten4Zahyo()
                                jiku(0) = JusokuKotenX(0)
                                jikuY(0) = JusokuKotenY(0)
                                jiku(1) = JusokuKotenX(1)
                                jikuY(1) = JusokuKotenY(1)
                                ' The first matching pattern fixes the pair and lists it in
                                ' reverse cyclic order: 0, 3 or 2, 1 or 1, 0.
                                If aaaY(1) <= jusoku2 And aaaY(2) <= jusoku2 And jusoku2 < aaaY(0) And jusoku2 < aaaY(3) Then
                                    jiku(2) = aaaX(0)
                                    jikuY(2) = aaaY(0)
                                    jiku(3) = aaaX(3)
                                    jikuY(3) = aaaY(3)
                                    jiku(4) = jiku(0)
                                    jikuY(4) = jikuY(0)
                                ElseIf aaaY(0) <= jusoku2 And aaaY(3) <= jusoku2 And jusoku2 < aaaY(1) And jusoku2 < aaaY(2) Then
                                    jiku(2) = aaaX(2)
                                    jikuY(2) = aaaY(2)
                                    jiku(3) = aaaX(1)
                                    jikuY(3) = aaaY(1)
                                    jiku(4) = jiku(0)
                                    jikuY(4) = jikuY(0)
                                ElseIf aaaY(2) <= jusoku2 And aaaY(3) <= jusoku2 And jusoku2 < aaaY(0) And jusoku2 < aaaY(1) Then
                                    jiku(2) = aaaX(1)
                                    jikuY(2) = aaaY(1)
                                    jiku(3) = aaaX(0)
                                    jikuY(3) = aaaY(0)
                                    jiku(4) = jiku(0)
                                    jikuY(4) = jikuY(0)
                                End If
                                For i = 0 To 3
                                    S = S + (jiku(i + 1) + jiku(i)) * (jikuY(i + 1) - jikuY(i)) / 1000000
                                Next
                                ' The last accumulation; as everywhere else, the value is halved,
                                ' weighted by 0.4 and truncated to four decimals before being
                                ' added.
                                JusikuBalMenseki(k, 3) = JusikuBalMenseki(k, 3) + Fix(0.4 * Math.Abs(S) * 10000 / 2) / 10000
                            End If
                        End If
                    End If
                Next
            Next
        Next
    End Sub

End Class
