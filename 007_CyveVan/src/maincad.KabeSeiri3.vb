' Finds wall rows in the CadData table that lie over another wall row of the same group, and
' clears the later copy. KabeSeiri3 compares each pair of rows that have code 41 in column 0,
' working from the last row downward. Only rows that agree in column 8 and in the class stored in
' column 12 are compared. The class picks the geometry test: a shared y for class 1, a shared x
' for class 2, and a matching slope with points on the other line for classes 3 and 4, all within
' a tolerance. Each overlapping row is counted by its column 8 value into JuhukuJunkabeMaisu1 to 3
' and then zeroed.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rows run from 1 to LineCount. By how they are compared, columns 1 and 3 hold x values and
    ''' columns 2 and 4 hold y values.
    ''' </summary>
    Private Sub KabeSeiri3() '//重複した壁の壁データ全部ゼロにする

        '連続した壁でも、重複した部分も考慮する

        Dim i As Integer
        Dim j As Integer

        ' o is the tolerance in drawing units used by every comparison below. A larger value makes
        ' walls that lie further apart count as overlapping.
        Dim o As Integer = 1

        ' The counters are reset before the early exits, so a call that finds nothing leaves them
        ' at zero and they hold only this call's results.
        JuhukuJunkabeMaisu1 = 0
        JuhukuJunkabeMaisu2 = 0
        JuhukuJunkabeMaisu3 = 0

        If LineCount < 2 Then Exit Sub '2本以上ないと判定できない

        ' Looks for at least one row with code 41. If there is none, the pair loops are skipped
        ' entirely.
        For i = 1 To LineCount

            If CadData(i, 0) = 41 Then
                GoTo kabeari
            End If

        Next

        Exit Sub

kabeari:

        ' i runs from the last row down and j only over rows below i, so of each overlapping pair
        ' the higher-numbered row is cleared and the lower one kept. With three identical walls in
        ' rows 1 to 3, row 3 is cleared against row 2, row 2 against row 1, and row 1 survives.
        For i = LineCount To 2 Step -1

            For j = i - 1 To 1 Step -1

                ' Rows with different column 8 values or, on the next line, different column 12
                ' classes are never compared with each other.
                If CadData(i, 0) = 41 And CadData(j, 0) = 41 And CadData(i, 8) = CadData(j, 8) Then

                    If CadData(i, 12) = CadData(j, 12) Then

                        ' Class 1: the y values in column 2 must be within o. The span tests treat
                        ' column 1 as the smaller x and column 3 as the larger.
                        If CadData(i, 12) = 1 And CadData(i, 2) >= CadData(j, 2) - o And CadData(i, 2) <= CadData(j, 2) + o Then

                            ' i's whole x span lies inside j's span widened by o on both sides.
                            If CadData(i, 1) >= CadData(j, 1) - o And CadData(i, 1) <= CadData(j, 3) + o And CadData(i, 3) >= CadData(j, 1) - o And CadData(i, 3) <= CadData(j, 3) + o Then

                                GoTo mano

                            End If
                            ' The same test with the roles swapped: j's span lies inside i's.
                            If CadData(j, 1) >= CadData(i, 1) - o And CadData(j, 1) <= CadData(i, 3) + o And CadData(j, 3) >= CadData(i, 1) - o And CadData(j, 3) <= CadData(i, 3) + o Then

                                GoTo mano

                            End If

                            ' Either end of i lying strictly inside j's span, shrunk by o, catches
                            ' partial overlaps. With j from x 0 to 100, an i from 80 to 200 has
                            ' its start in 1..99 and is cleared. An i from 100 to 200 only touches
                            ' j's end, fails all four tests and is kept.
                            If CadData(i, 1) >= CadData(j, 1) + o And CadData(i, 1) <= CadData(j, 3) - o Then
                                GoTo mano
                            End If
                            If CadData(i, 3) >= CadData(j, 1) + o And CadData(i, 3) <= CadData(j, 3) - o Then
                                GoTo mano
                            End If

                        ElseIf CadData(i, 12) = 2 And CadData(i, 1) >= CadData(j, 1) - o And CadData(i, 1) <= CadData(j, 1) + o Then

                            ' Class 2 mirrors class 1 with the axes swapped: the x values in
                            ' column 1 must match within o, and the y spans in columns 2 and 4 get
                            ' the same four tests.
                            If CadData(i, 2) >= CadData(j, 2) - o And CadData(i, 2) <= CadData(j, 4) + o And CadData(i, 4) >= CadData(j, 2) - o And CadData(i, 4) <= CadData(j, 4) + o Then

                                GoTo mano

                            End If

                            If CadData(j, 2) >= CadData(i, 2) - o And CadData(j, 2) <= CadData(i, 4) + o And CadData(j, 4) >= CadData(i, 2) - o And CadData(j, 4) <= CadData(i, 4) + o Then

                                GoTo mano

                            End If

                            If CadData(i, 2) >= CadData(j, 2) + o And CadData(i, 2) <= CadData(j, 4) - o Then

                                GoTo mano

                            End If

                            If CadData(i, 4) >= CadData(j, 2) + o And CadData(i, 4) <= CadData(j, 4) - o Then
                                GoTo mano
                            End If

                        ElseIf CadData(i, 12) = 3 Then


                            Dim k As Object = 0
                            Dim l As Object = 0

                            ' k and l are the slopes of i and j, rise over run from the start
                            ' point to the end point.
                            k = (CadData(i, 4) - CadData(i, 2)) / (CadData(i, 3) - CadData(i, 1))
                            l = (CadData(j, 4) - CadData(j, 2)) / (CadData(j, 3) - CadData(j, 1))

                            ' The slopes must agree within 0.1 before any point test is made.
                            If (k >= l - 0.1 And k <= l + 0.1) Or (k <= l - 0.1 And k >= l + 0.1) Then

                                ' Both ends of i must lie strictly inside j's x span, and at 97
                                ' each end's y must be within o of j's line projected from j's
                                ' start point with slope l. Example: j from (0,0) to (100,100)
                                ' gives l = 1. i from (10,10.5) to (50,50) gives k ≈ 0.99. At x 10
                                ' the line gives y 10, and 10.5 is within 9..11, so i is cleared.
                                If (CadData(i, 1) >= CadData(j, 1) + o And CadData(i, 1) <= CadData(j, 3) - o) And (CadData(i, 3) >= CadData(j, 1) + o And CadData(i, 3) <= CadData(j, 3) - o) Then

                                    If (CadData(i, 2) >= (CadData(i, 1) - CadData(j, 1)) * l + CadData(j, 2) - o And CadData(i, 2) <= (CadData(i, 1) - CadData(j, 1)) * l + CadData(j, 2) + o) And (CadData(i, 4) >= (CadData(i, 3) - CadData(j, 1)) * l + CadData(j, 2) - o And CadData(i, 4) <= (CadData(i, 3) - CadData(j, 1)) * l + CadData(j, 2) + o) Then

                                        GoTo mano

                                    End If

                                End If

                                ' The reverse containment still uses j's slope l, projected from
                                ' i's start point. The slope check above keeps this close to i's
                                ' own line.
                                If (CadData(j, 1) >= CadData(i, 1) + o And CadData(j, 1) <= CadData(i, 3) - o) And (CadData(j, 3) >= CadData(i, 1) + o And CadData(j, 3) <= CadData(i, 3) - o) Then

                                    If (CadData(j, 2) >= (CadData(j, 1) - CadData(i, 1)) * l + CadData(i, 2) - o And CadData(j, 2) <= (CadData(j, 1) - CadData(i, 1)) * l + CadData(i, 2) + o) And (CadData(j, 4) >= (CadData(j, 3) - CadData(i, 1)) * l + CadData(i, 2) - o And CadData(j, 4) <= (CadData(j, 3) - CadData(i, 1)) * l + CadData(i, 2) + o) Then

                                        GoTo mano

                                    End If

                                End If

                                ' A single end of i inside j's span that also lies on j's line is
                                ' enough, so partial overlaps along a sloped wall are caught too.
                                If CadData(i, 1) >= CadData(j, 1) + o And CadData(i, 1) <= CadData(j, 3) - o Then
                                    If CadData(i, 2) >= (CadData(i, 1) - CadData(j, 1)) * l + CadData(j, 2) - o And CadData(i, 2) <= (CadData(i, 1) - CadData(j, 1)) * l + CadData(j, 2) + o Then

                                        GoTo mano

                                    End If
                                End If
                                If CadData(i, 3) >= CadData(j, 1) + o And CadData(i, 3) <= CadData(j, 3) - o Then
                                    If CadData(i, 4) >= (CadData(i, 3) - CadData(j, 1)) * l + CadData(j, 2) - o And CadData(i, 4) <= (CadData(i, 3) - CadData(j, 1)) * l + CadData(j, 2) + o Then

                                        GoTo mano

                                    End If
                                End If

                            End If

                        ElseIf CadData(i, 12) = 4 Then 'X軸反転してただけだった

                            Dim k As Object = 0
                            Dim l As Object = 0

                            ' Class 4 compares only walls drawn in the same x direction. If one
                            ' runs with x rising and the other with x falling, no branch applies
                            ' and the pair is left alone.
                            If CadData(i, 1) < CadData(i, 3) And CadData(j, 1) < CadData(j, 3) Then

                                ' Both walls have x rising, so the tests are the same as for class
                                ' 3.
                                k = (CadData(i, 4) - CadData(i, 2)) / (CadData(i, 3) - CadData(i, 1))
                                l = (CadData(j, 4) - CadData(j, 2)) / (CadData(j, 3) - CadData(j, 1))


                                If (k >= l - 0.1 And k <= l + 0.1) Or (k <= l - 0.1 And k >= l + 0.1) Then

                                    If (CadData(i, 1) >= CadData(j, 1) + o And CadData(i, 1) <= CadData(j, 3) - o) And (CadData(i, 3) >= CadData(j, 1) + o And CadData(i, 3) <= CadData(j, 3) - o) Then

                                        If (CadData(i, 2) >= (CadData(i, 1) - CadData(j, 1)) * l + CadData(j, 2) - o And CadData(i, 2) <= (CadData(i, 1) - CadData(j, 1)) * l + CadData(j, 2) + o) And (CadData(i, 4) >= (CadData(i, 3) - CadData(j, 1)) * l + CadData(j, 2) - o And CadData(i, 4) <= (CadData(i, 3) - CadData(j, 1)) * l + CadData(j, 2) + o) Then

                                            GoTo mano

                                        End If

                                    End If

                                    If (CadData(j, 1) >= CadData(i, 1) + o And CadData(j, 1) <= CadData(i, 3) - o) And (CadData(j, 3) >= CadData(i, 1) + o And CadData(j, 3) <= CadData(i, 3) - o) Then

                                        If (CadData(j, 2) >= (CadData(j, 1) - CadData(i, 1)) * l + CadData(i, 2) - o And CadData(j, 2) <= (CadData(j, 1) - CadData(i, 1)) * l + CadData(i, 2) + o) And (CadData(j, 4) >= (CadData(j, 3) - CadData(i, 1)) * l + CadData(i, 2) - o And CadData(j, 4) <= (CadData(j, 3) - CadData(i, 1)) * l + CadData(i, 2) + o) Then

                                            GoTo mano

                                        End If

                                    End If

                                    If CadData(i, 1) >= CadData(j, 1) + o And CadData(i, 1) <= CadData(j, 3) - o Then
                                        If CadData(i, 2) >= (CadData(i, 1) - CadData(j, 1)) * l + CadData(j, 2) - o And CadData(i, 2) <= (CadData(i, 1) - CadData(j, 1)) * l + CadData(j, 2) + o Then

                                            GoTo mano

                                        End If
                                    End If
                                    If CadData(i, 3) >= CadData(j, 1) + o And CadData(i, 3) <= CadData(j, 3) - o Then
                                        If CadData(i, 4) >= (CadData(i, 3) - CadData(j, 1)) * l + CadData(j, 2) - o And CadData(i, 4) <= (CadData(i, 3) - CadData(j, 1)) * l + CadData(j, 2) + o Then

                                            GoTo mano

                                        End If
                                    End If

                                End If

                            ElseIf CadData(i, 1) > CadData(i, 3) And CadData(j, 1) > CadData(j, 3) Then

                                ' Both walls have x falling, so the slope is taken from end to
                                ' start. The end point in columns 3 and 4 serves as the left-hand
                                ' base, and the class 3 tests are mirrored.
                                k = (CadData(i, 2) - CadData(i, 4)) / (CadData(i, 1) - CadData(i, 3))
                                l = (CadData(j, 2) - CadData(j, 4)) / (CadData(j, 1) - CadData(j, 3))

                                If (k >= l - 0.1 And k <= l + 0.1) Or (k <= l - 0.1 And k >= l + 0.1) Then

                                    If (CadData(i, 3) >= CadData(j, 3) + o And CadData(i, 3) <= CadData(j, 1) - o) And (CadData(i, 1) >= CadData(j, 3) + o And CadData(i, 1) <= CadData(j, 1) - o) Then

                                        If (CadData(i, 4) >= (CadData(i, 3) - CadData(j, 3)) * l + CadData(j, 4) - o And CadData(i, 4) <= (CadData(i, 3) - CadData(j, 3)) * l + CadData(j, 4) + o) And (CadData(i, 2) >= (CadData(i, 1) - CadData(j, 3)) * l + CadData(j, 4) - o And CadData(i, 2) <= (CadData(i, 1) - CadData(j, 3)) * l + CadData(j, 4) + o) Then

                                            GoTo mano

                                        End If

                                    End If

                                    If (CadData(j, 3) >= CadData(i, 3) + o And CadData(j, 3) <= CadData(i, 1) - o) And (CadData(j, 1) >= CadData(i, 3) + o And CadData(j, 1) <= CadData(i, 1) - o) Then

                                        If (CadData(j, 4) >= (CadData(j, 3) - CadData(i, 3)) * l + CadData(i, 4) - o And CadData(j, 4) <= (CadData(j, 3) - CadData(i, 3)) * l + CadData(i, 4) + o) And (CadData(j, 2) >= (CadData(j, 1) - CadData(i, 3)) * l + CadData(i, 4) - o And CadData(j, 2) <= (CadData(j, 1) - CadData(i, 3)) * l + CadData(i, 4) + o) Then

                                            GoTo mano

                                        End If

                                    End If

                                    ' Single-end tests for the falling direction catch partial
                                    ' overlaps.
                                    If CadData(i, 3) >= CadData(j, 3) + o And CadData(i, 3) <= CadData(j, 1) - o Then
                                        If CadData(i, 4) >= (CadData(i, 3) - CadData(j, 3)) * l + CadData(j, 4) - o And CadData(i, 4) <= (CadData(i, 3) - CadData(j, 3)) * l + CadData(j, 4) + o Then

                                            GoTo mano

                                        End If
                                    End If
                                    If CadData(i, 1) >= CadData(j, 3) + o And CadData(i, 1) <= CadData(j, 1) - o Then
                                        If CadData(i, 2) >= (CadData(i, 1) - CadData(j, 3)) * l + CadData(j, 4) - o And CadData(i, 2) <= (CadData(i, 1) - CadData(j, 3)) * l + CadData(j, 4) + o Then

                                            GoTo mano

                                        End If
                                    End If

                                End If

                            End If

                        End If

                    End If

                End If

            Next

            ' Reached only when no lower row matched, so the clearing step below is skipped for
            ' this i.
            Continue For

            'JuhukuJunkabeMaisuも数える

mano:

            ' Counting uses column 8 before the row is zeroed. Values other than 1, 2 or 3 clear
            ' the row without being counted.
            If CadData(i, 8) = 1 Then
                JuhukuJunkabeMaisu1 = JuhukuJunkabeMaisu1 + 1
            End If

            If CadData(i, 8) = 2 Then
                JuhukuJunkabeMaisu2 = JuhukuJunkabeMaisu2 + 1
            End If

            If CadData(i, 8) = 3 Then
                JuhukuJunkabeMaisu3 = JuhukuJunkabeMaisu3 + 1
            End If

            ' Zeroing columns 0 to 15 also sets column 0 to zero, so the row no longer carries
            ' code 41. j can be reused here because the jump to mano already left the inner loop.
            For j = 0 To 15
                CadData(i, j) = 0
            Next

        Next
    End Sub

End Class
