' Finds where a straight reference line, either vertical or horizontal, crosses the outline of a
' four-cornered figure whose corners are in aaaX(0..3) and aaaY(0..3), and stores the two crossing
' points in JusokuKotenX and JusokuKotenY. JLNumber chooses the reference line (x or y equal to
' Jusoku1 or jusoku2) and the expected arrangement of corners around it. Within each case, corner
' comparisons pick the two edges that straddle the line. Each crossing comes from intersecting two
' lines written as a*x + b*y + c = 0, with aaaX(5)/aaaY(5) as a shared slot for the point before
' it is copied out. JLNumber, Jusoku1, jusoku2 and the corner arrays must be set before the call.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs two passes, one per crossing. Each pass either takes a corner the line passes exactly
    ''' through or computes where the line meets one chosen edge, then writes slot i2 of
    ''' JusokuKotenX/Y. Nothing is returned: results live only in those arrays and in
    ''' aaaX(5)/aaaY(5).
    ''' </summary>
    Private Sub JusokuKaiten4Zahyo()

        ' Index 1 is the reference line and index 2 is the edge of the current pass.
        Dim a1, a2, b1, b2, c1, c2 As Double '２直線の係数
        ' delta is the determinant of the two-line system, and g is the size below which the lines
        ' count as parallel.
        Dim delta, g As Double
        Dim dx1, dx2, dy1, dy2 As Double
        Dim i1, i2 As Integer
        Dim TP1(1), TP2(1) As Double
        ' x31,y31 and x41,y41 are two far points that fix the reference line; they stay zero if
        ' JLNumber matches none of the listed values.
        Dim x31 As Double = 0, y31 As Double = 0, x41 As Double = 0, y41 As Double = 0 '端点座標
        ' x32,y32 to x42,y42 are the ends of the edge used in the current pass; on the first pass
        ' they start at zero.
        Dim x32 As Double = 0, y32 As Double = 0, x42 As Double = 0, y42 As Double = 0


        ' Values 1 to 3 use the vertical line x = Jusoku1, spanning y = -100000 to 100000; the
        ' wide span makes delta = -200000 times the edge's x extent, so only edges that are truly
        ' vertical fall under g.
        If JLNumber = 1 Or JLNumber = 2 Or JLNumber = 3 Then
            x31 = Jusoku1 : y31 = -100000 : x41 = Jusoku1 : y41 = 100000

        ElseIf JLNumber = 11 Or JLNumber = 12 Or JLNumber = 13 Then
            ' Values 11 to 13 use the vertical line x = jusoku2.
            x31 = jusoku2 : y31 = -100000 : x41 = jusoku2 : y41 = 100000

        ElseIf JLNumber = 21 Or JLNumber = 22 Or JLNumber = 23 Then
            ' Values 21 to 23 use the horizontal line y = Jusoku1, spanning x = -100000 to 100000.
            x31 = -100000 : y31 = Jusoku1 : x41 = 100000 : y41 = Jusoku1

        ElseIf JLNumber = 31 Or JLNumber = 32 Or JLNumber = 33 Then
            ' Values 31 to 33 use the horizontal line y = jusoku2.
            x31 = -100000 : y31 = jusoku2 : x41 = 100000 : y41 = jusoku2
        End If

        ' Coefficients from two points: a = -(y2 - y1), b = x2 - x1, c = x1*y2 - x2*y1, so both
        ' points satisfy a*x + b*y + c = 0. For x = 5 this gives dx1 = 0, dy1 = 200000, a1 =
        ' -200000, b1 = 0, c1 = 1000000, and -200000*x + 1000000 = 0 gives x = 5.
        dx1 = x41 - x31
        dy1 = y41 - y31
        a1 = -dy1
        b1 = dx1
        c1 = x31 * y41 - x41 * y31

        i1 = 0

        ' Pass 0 and pass 1 take different edges, so the two stored points lie on two different
        ' sides of the outline.
        For i2 = 0 To 1

            ' Vertical cases compare the line value with corner x values, and horizontal cases (21
            ' and up) compare it with corner y values. Each condition states which corners lie on
            ' each side, and the chosen edges join a corner on one side to a corner on the other.
            If JLNumber = 1 Then
                ' Corner 0 lies left of x = Jusoku1 and corners 1, 2, 3 lie on or right of it, so
                ' the line cuts edge 0-1 (pass 0) and edge 3-0 (pass 1). The <= tests let the line
                ' run exactly through corner 1 or 3; corner 2 must be strictly right.
                If aaaX(0) < Jusoku1 And Jusoku1 <= aaaX(1) And Jusoku1 < aaaX(2) And Jusoku1 <= aaaX(3) Then
                    If i2 = 0 Then
                        ' If the line runs through the corner itself, that corner is the crossing.
                        ' The jump to SetKoten skips the intersection arithmetic and its
                        ' truncation, so the corner is stored with its exact coordinates.
                        If Jusoku1 = aaaX(1) Then
                            aaaX(5) = aaaX(1) : aaaY(5) = aaaY(1)
                            GoTo SetKoten
                        End If
                        ' The order of an edge's ends does not move the crossing: swapping them
                        ' negates a2, b2, c2, delta and both numerators together.
                        x32 = aaaX(0) : y32 = aaaY(0) : x42 = aaaX(1) : y42 = aaaY(1)
                    ElseIf i2 = 1 Then
                        If Jusoku1 = aaaX(3) Then
                            aaaX(5) = aaaX(3) : aaaY(5) = aaaY(3)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(3) : y32 = aaaY(3) : x42 = aaaX(0) : y42 = aaaY(0)
                    End If
                ElseIf aaaX(3) < Jusoku1 And Jusoku1 <= aaaX(0) And Jusoku1 < aaaX(1) And Jusoku1 <= aaaX(2) Then
                    ' This is the mirror case, with corner 3 left of the line and corners 0, 1, 2
                    ' on or right of it, so edges 3-0 and 2-3 are used.
                    If i2 = 0 Then
                        If Jusoku1 = aaaX(0) Then
                            aaaX(5) = aaaX(0) : aaaY(5) = aaaY(0)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(3) : y32 = aaaY(3) : x42 = aaaX(0) : y42 = aaaY(0)
                    ElseIf i2 = 1 Then
                        If Jusoku1 = aaaX(2) Then
                            aaaX(5) = aaaX(2) : aaaY(5) = aaaY(2)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(2) : y32 = aaaY(2) : x42 = aaaX(3) : y42 = aaaY(3)
                    End If
                End If

            ElseIf JLNumber = 2 Then
                ' For JLNumber 2, one corner lies strictly right and the other three strictly
                ' left. Corner 1 alone gives edges 0-1 and 1-2; in the next branch, corner 2 alone
                ' gives 1-2 and 2-3. Every test is strict, so no corner sits on the line and no
                ' corner shortcut is needed.
                If aaaX(0) < Jusoku1 And aaaX(2) < Jusoku1 And aaaX(3) < Jusoku1 And Jusoku1 < aaaX(1) Then
                    If i2 = 0 Then
                        x32 = aaaX(0) : y32 = aaaY(0) : x42 = aaaX(1) : y42 = aaaY(1)
                    ElseIf i2 = 1 Then
                        x32 = aaaX(1) : y32 = aaaY(1) : x42 = aaaX(2) : y42 = aaaY(2)
                    End If
                ElseIf aaaX(0) < Jusoku1 And aaaX(1) < Jusoku1 And aaaX(3) < Jusoku1 And Jusoku1 < aaaX(2) Then
                    If i2 = 0 Then
                        x32 = aaaX(1) : y32 = aaaY(1) : x42 = aaaX(2) : y42 = aaaY(2)
                    ElseIf i2 = 1 Then
                        x32 = aaaX(2) : y32 = aaaY(2) : x42 = aaaX(3) : y42 = aaaY(3)
                    End If
                End If

            ElseIf JLNumber = 3 Then
                ' JLNumber 3 splits the corners two and two. Corners 0 and 3 on the left give
                ' edges 0-1 and 2-3, the next branch (0 and 1 left) gives 1-2 and 3-0, and the
                ' last (2 and 3 left) gives 3-0 and 1-2.
                If aaaX(0) < Jusoku1 And aaaX(3) < Jusoku1 And Jusoku1 <= aaaX(1) And Jusoku1 <= aaaX(2) Then
                    If i2 = 0 Then
                        If Jusoku1 = aaaX(1) Then
                            aaaX(5) = aaaX(1) : aaaY(5) = aaaY(1)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(0) : y32 = aaaY(0) : x42 = aaaX(1) : y42 = aaaY(1)
                    ElseIf i2 = 1 Then
                        If Jusoku1 = aaaX(2) Then
                            aaaX(5) = aaaX(2) : aaaY(5) = aaaY(2)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(2) : y32 = aaaY(2) : x42 = aaaX(3) : y42 = aaaY(3)
                    End If
                ElseIf aaaX(0) < Jusoku1 And aaaX(1) < Jusoku1 And Jusoku1 <= aaaX(2) And Jusoku1 <= aaaX(3) Then
                    If i2 = 0 Then
                        If Jusoku1 = aaaX(2) Then
                            aaaX(5) = aaaX(2) : aaaY(5) = aaaY(2)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(1) : y32 = aaaY(1) : x42 = aaaX(2) : y42 = aaaY(2)
                    ElseIf i2 = 1 Then
                        If Jusoku1 = aaaX(3) Then
                            aaaX(5) = aaaX(3) : aaaY(5) = aaaY(3)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(3) : y32 = aaaY(3) : x42 = aaaX(0) : y42 = aaaY(0)
                    End If
                ElseIf aaaX(2) < Jusoku1 And aaaX(3) < Jusoku1 And Jusoku1 <= aaaX(0) And Jusoku1 <= aaaX(1) Then
                    If i2 = 0 Then
                        If Jusoku1 = aaaX(0) Then
                            aaaX(5) = aaaX(0) : aaaY(5) = aaaY(0)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(3) : y32 = aaaY(3) : x42 = aaaX(0) : y42 = aaaY(0)
                    ElseIf i2 = 1 Then
                        If Jusoku1 = aaaX(1) Then
                            aaaX(5) = aaaX(1) : aaaY(5) = aaaY(1)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(1) : y32 = aaaY(1) : x42 = aaaX(2) : y42 = aaaY(2)
                    End If
                End If

            ElseIf JLNumber = 11 Then
                ' Against jusoku2 the inclusive side is reversed: corners 0 and 2 may sit on the
                ' line from the left, corner 3 is strictly left and corner 1 strictly right. That
                ' gives edges 0-1 and 1-2.
                If aaaX(0) <= jusoku2 And aaaX(2) <= jusoku2 And aaaX(3) < jusoku2 And jusoku2 < aaaX(1) Then
                    If i2 = 0 Then
                        If jusoku2 = aaaX(0) Then
                            aaaX(5) = aaaX(0) : aaaY(5) = aaaY(0)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(0) : y32 = aaaY(0) : x42 = aaaX(1) : y42 = aaaY(1)
                    ElseIf i2 = 1 Then
                        If jusoku2 = aaaX(2) Then
                            aaaX(5) = aaaX(2) : aaaY(5) = aaaY(2)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(1) : y32 = aaaY(1) : x42 = aaaX(2) : y42 = aaaY(2)
                    End If
                ElseIf aaaX(0) < jusoku2 And aaaX(1) <= jusoku2 And aaaX(3) <= jusoku2 And jusoku2 < aaaX(2) Then
                    ' Here corner 2 alone is right of x = jusoku2, with corners 1 and 3 allowed on
                    ' the line, giving edges 1-2 and 2-3.
                    If i2 = 0 Then
                        If jusoku2 = aaaX(1) Then
                            aaaX(5) = aaaX(1) : aaaY(5) = aaaY(1)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(1) : y32 = aaaY(1) : x42 = aaaX(2) : y42 = aaaY(2)
                    ElseIf i2 = 1 Then
                        If jusoku2 = aaaX(3) Then
                            aaaX(5) = aaaX(3) : aaaY(5) = aaaY(3)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(2) : y32 = aaaY(2) : x42 = aaaX(3) : y42 = aaaY(3)
                    End If
                End If

            ElseIf JLNumber = 12 Then
                ' For JLNumber 12, one corner is strictly left of x = jusoku2. Corner 0 gives
                ' edges 0-1 and 3-0; corner 3 in the next branch gives 3-0 and 2-3.
                If aaaX(0) < jusoku2 And jusoku2 < aaaX(1) And jusoku2 < aaaX(2) And jusoku2 < aaaX(3) Then
                    If i2 = 0 Then
                        x32 = aaaX(0) : y32 = aaaY(0) : x42 = aaaX(1) : y42 = aaaY(1)
                    ElseIf i2 = 1 Then
                        x32 = aaaX(3) : y32 = aaaY(3) : x42 = aaaX(0) : y42 = aaaY(0)
                    End If
                ElseIf aaaX(3) < jusoku2 And jusoku2 < aaaX(0) And jusoku2 < aaaX(1) And jusoku2 < aaaX(2) Then
                    If i2 = 0 Then
                        x32 = aaaX(3) : y32 = aaaY(3) : x42 = aaaX(0) : y42 = aaaY(0)
                    ElseIf i2 = 1 Then
                        x32 = aaaX(2) : y32 = aaaY(2) : x42 = aaaX(3) : y42 = aaaY(3)
                    End If
                End If

            ElseIf JLNumber = 13 Then
                ' JLNumber 13 is a two-and-two split against jusoku2, with the left corners
                ' allowed on the line. The branches cover the left pairs 0 and 3, then 0 and 1,
                ' then 2 and 3.
                If aaaX(0) <= jusoku2 And aaaX(3) <= jusoku2 And jusoku2 < aaaX(1) And jusoku2 < aaaX(2) Then
                    If i2 = 0 Then
                        If jusoku2 = aaaX(0) Then
                            aaaX(5) = aaaX(0) : aaaY(5) = aaaY(0)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(0) : y32 = aaaY(0) : x42 = aaaX(1) : y42 = aaaY(1)
                    ElseIf i2 = 1 Then
                        If jusoku2 = aaaX(3) Then
                            aaaX(5) = aaaX(3) : aaaY(5) = aaaY(3)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(2) : y32 = aaaY(2) : x42 = aaaX(3) : y42 = aaaY(3)
                    End If
                ElseIf aaaX(0) <= jusoku2 And aaaX(1) <= jusoku2 And jusoku2 < aaaX(2) And jusoku2 < aaaX(3) Then
                    If i2 = 0 Then
                        If jusoku2 = aaaX(1) Then
                            aaaX(5) = aaaX(1) : aaaY(5) = aaaY(1)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(1) : y32 = aaaY(1) : x42 = aaaX(2) : y42 = aaaY(2)
                    ElseIf i2 = 1 Then
                        If jusoku2 = aaaX(0) Then
                            aaaX(5) = aaaX(0) : aaaY(5) = aaaY(0)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(3) : y32 = aaaY(3) : x42 = aaaX(0) : y42 = aaaY(0)
                    End If
                ElseIf aaaX(2) <= jusoku2 And aaaX(3) <= jusoku2 And jusoku2 < aaaX(0) And jusoku2 < aaaX(1) Then
                    If i2 = 0 Then
                        If jusoku2 = aaaX(3) Then
                            aaaX(5) = aaaX(3) : aaaY(5) = aaaY(3)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(3) : y32 = aaaY(3) : x42 = aaaX(0) : y42 = aaaY(0)
                    ElseIf i2 = 1 Then
                        If jusoku2 = aaaX(2) Then
                            aaaX(5) = aaaX(2) : aaaY(5) = aaaY(2)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(1) : y32 = aaaY(1) : x42 = aaaX(2) : y42 = aaaY(2)
                    End If
                End If

            ElseIf JLNumber = 21 Then
                ' The horizontal line y = Jusoku1 is tested against corner y values. Corner 2 is
                ' strictly below, corner 0 strictly above, and corners 1 and 3 on or above, so
                ' edges 2-3 and 1-2 are cut; the next branch has corner 3 alone below (edges 3-0
                ' and 2-3).
                If aaaY(2) < Jusoku1 And Jusoku1 < aaaY(0) And Jusoku1 <= aaaY(1) And Jusoku1 <= aaaY(3) Then
                    If i2 = 0 Then
                        If Jusoku1 = aaaY(3) Then
                            aaaX(5) = aaaX(3) : aaaY(5) = aaaY(3)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(2) : y32 = aaaY(2) : x42 = aaaX(3) : y42 = aaaY(3)
                    ElseIf i2 = 1 Then
                        If Jusoku1 = aaaY(1) Then
                            aaaX(5) = aaaX(1) : aaaY(5) = aaaY(1)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(1) : y32 = aaaY(1) : x42 = aaaX(2) : y42 = aaaY(2)
                    End If
                ElseIf aaaY(3) < Jusoku1 And Jusoku1 <= aaaY(0) And Jusoku1 < aaaY(1) And Jusoku1 <= aaaY(2) Then
                    If i2 = 0 Then
                        If Jusoku1 = aaaY(0) Then
                            aaaX(5) = aaaX(0) : aaaY(5) = aaaY(0)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(3) : y32 = aaaY(3) : x42 = aaaX(0) : y42 = aaaY(0)
                    ElseIf i2 = 1 Then
                        If Jusoku1 = aaaY(2) Then
                            aaaX(5) = aaaX(2) : aaaY(5) = aaaY(2)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(2) : y32 = aaaY(2) : x42 = aaaX(3) : y42 = aaaY(3)
                    End If
                End If

            ElseIf JLNumber = 22 Then
                ' For JLNumber 22, one corner is strictly above y = Jusoku1. Corner 0 gives edges
                ' 3-0 and 0-1; corner 1 gives 0-1 and 1-2.
                If aaaY(1) < Jusoku1 And aaaY(2) < Jusoku1 And aaaY(3) < Jusoku1 And Jusoku1 < aaaY(0) Then
                    If i2 = 0 Then
                        x32 = aaaX(3) : y32 = aaaY(3) : x42 = aaaX(0) : y42 = aaaY(0)
                    ElseIf i2 = 1 Then
                        x32 = aaaX(0) : y32 = aaaY(0) : x42 = aaaX(1) : y42 = aaaY(1)
                    End If
                ElseIf aaaY(0) < Jusoku1 And aaaY(2) < Jusoku1 And aaaY(3) < Jusoku1 And Jusoku1 < aaaY(1) Then
                    If i2 = 0 Then
                        x32 = aaaX(0) : y32 = aaaY(0) : x42 = aaaX(1) : y42 = aaaY(1)
                    ElseIf i2 = 1 Then
                        x32 = aaaX(1) : y32 = aaaY(1) : x42 = aaaX(2) : y42 = aaaY(2)
                    End If
                End If

            ElseIf JLNumber = 23 Then
                ' For JLNumber 23, two corners are below y = Jusoku1 and two are on or above it.
                ' The lower pairs are 1 and 2 (edges 2-3, 0-1), then 0 and 3 (0-1, 2-3), then 2
                ' and 3 (3-0, 1-2).
                If aaaY(1) < Jusoku1 And aaaY(2) < Jusoku1 And Jusoku1 <= aaaY(0) And Jusoku1 <= aaaY(3) Then
                    If i2 = 0 Then
                        If Jusoku1 = aaaY(3) Then
                            aaaX(5) = aaaX(3) : aaaY(5) = aaaY(3)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(2) : y32 = aaaY(2) : x42 = aaaX(3) : y42 = aaaY(3)
                    ElseIf i2 = 1 Then
                        If Jusoku1 = aaaY(0) Then
                            aaaX(5) = aaaX(0) : aaaY(5) = aaaY(0)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(0) : y32 = aaaY(0) : x42 = aaaX(1) : y42 = aaaY(1)
                    End If
                ElseIf aaaY(0) < Jusoku1 And aaaY(3) < Jusoku1 And Jusoku1 <= aaaY(1) And Jusoku1 <= aaaY(2) Then
                    If i2 = 0 Then
                        If Jusoku1 = aaaY(1) Then
                            aaaX(5) = aaaX(1) : aaaY(5) = aaaY(1)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(0) : y32 = aaaY(0) : x42 = aaaX(1) : y42 = aaaY(1)
                    ElseIf i2 = 1 Then
                        If Jusoku1 = aaaY(2) Then
                            aaaX(5) = aaaX(2) : aaaY(5) = aaaY(2)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(2) : y32 = aaaY(2) : x42 = aaaX(3) : y42 = aaaY(3)
                    End If
                ElseIf aaaY(2) < Jusoku1 And aaaY(3) < Jusoku1 And Jusoku1 <= aaaY(0) And Jusoku1 <= aaaY(1) Then
                    If i2 = 0 Then
                        If Jusoku1 = aaaY(0) Then
                            aaaX(5) = aaaX(0) : aaaY(5) = aaaY(0)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(3) : y32 = aaaY(3) : x42 = aaaX(0) : y42 = aaaY(0)
                    ElseIf i2 = 1 Then
                        If Jusoku1 = aaaY(1) Then
                            aaaX(5) = aaaX(1) : aaaY(5) = aaaY(1)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(1) : y32 = aaaY(1) : x42 = aaaX(2) : y42 = aaaY(2)
                    End If
                End If

            ElseIf JLNumber = 31 Then
                ' Against jusoku2 the lower corners may touch the line. Corner 2 is strictly
                ' below, corners 1 and 3 are on or below, and corner 0 is strictly above, giving
                ' edges 3-0 and 0-1. The next branch isolates corner 1 above, giving edges 0-1 and
                ' 1-2.
                If aaaY(1) <= jusoku2 And aaaY(2) < jusoku2 And aaaY(3) <= jusoku2 And jusoku2 < aaaY(0) Then
                    If i2 = 0 Then
                        If jusoku2 = aaaY(3) Then
                            aaaX(5) = aaaX(3) : aaaY(5) = aaaY(3)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(3) : y32 = aaaY(3) : x42 = aaaX(0) : y42 = aaaY(0)
                    ElseIf i2 = 1 Then
                        If jusoku2 = aaaY(1) Then
                            aaaX(5) = aaaX(1) : aaaY(5) = aaaY(1)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(0) : y32 = aaaY(0) : x42 = aaaX(1) : y42 = aaaY(1)
                    End If
                ElseIf aaaY(0) <= jusoku2 And aaaY(2) <= jusoku2 And aaaY(3) < jusoku2 And jusoku2 < aaaY(1) Then
                    If i2 = 0 Then
                        If jusoku2 = aaaY(0) Then
                            aaaX(5) = aaaX(0) : aaaY(5) = aaaY(0)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(0) : y32 = aaaY(0) : x42 = aaaX(1) : y42 = aaaY(1)
                    ElseIf i2 = 1 Then
                        If jusoku2 = aaaY(2) Then
                            aaaX(5) = aaaX(2) : aaaY(5) = aaaY(2)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(1) : y32 = aaaY(1) : x42 = aaaX(2) : y42 = aaaY(2)
                    End If
                End If

            ElseIf JLNumber = 32 Then
                ' For JLNumber 32, one corner is strictly below y = jusoku2. Corner 2 gives edges
                ' 2-3 and 1-2; corner 3 gives 3-0 and 2-3.
                If aaaY(2) < jusoku2 And jusoku2 < aaaY(0) And jusoku2 < aaaY(1) And jusoku2 < aaaY(3) Then
                    If i2 = 0 Then
                        x32 = aaaX(2) : y32 = aaaY(2) : x42 = aaaX(3) : y42 = aaaY(3)
                    ElseIf i2 = 1 Then
                        x32 = aaaX(1) : y32 = aaaY(1) : x42 = aaaX(2) : y42 = aaaY(2)
                    End If
                ElseIf aaaY(3) < jusoku2 And jusoku2 < aaaY(0) And jusoku2 < aaaY(1) And jusoku2 < aaaY(2) Then
                    If i2 = 0 Then
                        x32 = aaaX(3) : y32 = aaaY(3) : x42 = aaaX(0) : y42 = aaaY(0)
                    ElseIf i2 = 1 Then
                        x32 = aaaX(2) : y32 = aaaY(2) : x42 = aaaX(3) : y42 = aaaY(3)
                    End If
                End If

            ElseIf JLNumber = 33 Then
                ' JLNumber 33 is a two-and-two split against jusoku2, with the lower corners
                ' allowed on the line. The lower pairs are 1 and 2, then 0 and 3, then 2 and 3.
                If aaaY(1) <= jusoku2 And aaaY(2) <= jusoku2 And jusoku2 < aaaY(0) And jusoku2 < aaaY(3) Then
                    If i2 = 0 Then
                        If jusoku2 = aaaY(2) Then
                            aaaX(5) = aaaX(2) : aaaY(5) = aaaY(2)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(2) : y32 = aaaY(2) : x42 = aaaX(3) : y42 = aaaY(3)
                    ElseIf i2 = 1 Then
                        If jusoku2 = aaaY(1) Then
                            aaaX(5) = aaaX(1) : aaaY(5) = aaaY(1)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(0) : y32 = aaaY(0) : x42 = aaaX(1) : y42 = aaaY(1)
                    End If
                ElseIf aaaY(0) <= jusoku2 And aaaY(3) <= jusoku2 And jusoku2 < aaaY(1) And jusoku2 < aaaY(2) Then
                    If i2 = 0 Then
                        If jusoku2 = aaaY(0) Then
                            aaaX(5) = aaaX(0) : aaaY(5) = aaaY(0)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(0) : y32 = aaaY(0) : x42 = aaaX(1) : y42 = aaaY(1)
                    ElseIf i2 = 1 Then
                        If jusoku2 = aaaY(3) Then
                            aaaX(5) = aaaX(3) : aaaY(5) = aaaY(3)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(2) : y32 = aaaY(2) : x42 = aaaX(3) : y42 = aaaY(3)
                    End If
                ElseIf aaaY(2) <= jusoku2 And aaaY(3) <= jusoku2 And jusoku2 < aaaY(0) And jusoku2 < aaaY(1) Then
                    If i2 = 0 Then
                        If jusoku2 = aaaY(3) Then
                            aaaX(5) = aaaX(3) : aaaY(5) = aaaY(3)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(3) : y32 = aaaY(3) : x42 = aaaX(0) : y42 = aaaY(0)
                    ElseIf i2 = 1 Then
                        If jusoku2 = aaaY(2) Then
                            aaaX(5) = aaaX(2) : aaaY(5) = aaaY(2)
                            GoTo SetKoten
                        End If
                        x32 = aaaX(1) : y32 = aaaY(1) : x42 = aaaX(2) : y42 = aaaY(2)
                    End If
                End If
            End If

            ' The chosen edge gets the same coefficient rule as the reference line.
            dx2 = x42 - x32
            dy2 = y42 - y32
            a2 = -dy2
            b2 = dx2
            c2 = x32 * y42 - x42 * y32

            ' delta is zero when the edge is parallel to the reference line or its two ends
            ' coincide, as with the all-zero edge of a first pass that matched no branch. In that
            ' case the jump skips storing, and JusokuKotenX/Y(i2) keep their earlier values.
            delta = a1 * b2 - a2 * b1
            g = 0.000001
            If Math.Abs(delta) < g Then GoTo NextKoten
            ' Cramer's rule gives x = (b1*c2 - b2*c1)/delta and y = (a2*c1 - a1*c2)/delta. Fix
            ' after scaling by 10 keeps one decimal, truncating toward zero: 12.37 becomes 12.3
            ' and -12.37 becomes -12.3. Worked case: line x = 5 (a1 = -200000, b1 = 0, c1 =
            ' 1000000) and edge (0,0)-(10,4) (a2 = -4, b2 = 10, c2 = 0) give delta = -2000000, x =
            ' 5 and y = 2.
            aaaX(5) = Fix((b1 * c2 - b2 * c1) / delta * 10) / 10
            aaaY(5) = Fix((a2 * c1 - a1 * c2) / delta * 10) / 10

' Both the corner shortcut and the computed crossing arrive here with the point in
' aaaX(5)/aaaY(5), so that slot is overwritten on every stored pass.
SetKoten:
            JusokuKotenX(i2) = aaaX(5)
            JusokuKotenY(i2) = aaaY(5)
' This is the target of the parallel skip; the result slot for this pass is left untouched.
NextKoten:
        Next i2

    End Sub


End Class
