' Finds the points where straight segments from one of three coordinate tables cross one another,
' and appends them to the shared KotenData table. Kaisu picks the table (DxfData1, DxfData2 or
' DxfData3) together with its row count; any other value leaves everything untouched. Each
' unordered pair of rows is tested once: the two infinite lines are solved by Cramer's rule, the
' result is truncated to one decimal, and the point is kept only if it lies strictly inside both
' segments' coordinate ranges. KotenCount is read and raised but never reset here, so results from
' repeated calls pile up unless a caller clears it first.
Imports System
Imports System.Windows.Forms
Imports System.Drawing.Imaging
Partial Public Class maincad
    Inherits Form

#Region "定数"
#End Region

#Region "交点検出処理"
    ''' <summary>
    ''' Rows are read from index 1, with columns 1 to 4 holding start x, start y, end x and end y of
    ''' a segment. A new point is never compared with those already stored, so three segments
    ''' meeting at one spot yield three rows, one for each pair.
    ''' </summary>
    Private Sub KohTenSerchDXF()
        Dim delA As Double
        Dim delB As Double
        Dim delC As Double
        Dim delD As Double
        Dim delE As Double
        Dim delF As Double
        Dim delG As Double
        Dim delH As Double
        Dim delJ As Double
        Dim delKx As Double
        Dim delKy As Double
        Dim i As Int32
        Dim j As Int32
        Dim delX As Double
        Dim delY As Double
        Dim X0 As Double = 0
        Dim Y0 As Double = 0
        Dim X1 As Double = 0
        Dim Y1 As Double = 0
        Dim X2 As Double = 0
        Dim Y2 As Double = 0
        Dim X3 As Double = 0
        Dim Y3 As Double = 0
        Dim wk As Double
        ' Threshold on the determinant below which two lines are treated as parallel.
        wk = 0.000001
        If Kaisu = 1 Then
            ' With fewer than two segments there is no pair to test.
            If DxfData1count = 0 Or DxfData1count = 1 Then Exit Sub
            ' The outer index stops at count - 1 and the inner row i + j runs from i + 1 to count,
            ' so each pair is visited once and no row meets itself; with 4 rows the pairs are
            ' (1,2), (1,3), (1,4), (2,3), (2,4), (3,4).
            For i = 1 To DxfData1count - 1
                X0 = DxfData1(i, 1)
                Y0 = DxfData1(i, 2)
                X1 = DxfData1(i, 3)
                Y1 = DxfData1(i, 4)
                delA = X1 - X0
                delB = Y1 - Y0
                ' Builds the line through the first segment as C*x + D*y + E = 0 with (C, D) =
                ' (-dy, dx); putting the start point into C*x + D*y gives x1*y0 - x0*y1, which is
                ' -delE, so E has this sign.
                delC = -delB
                delD = delA
                delE = X0 * Y1 - X1 * Y0
                For j = 1 To DxfData1count - i
                    X2 = DxfData1(i + j, 1)
                    Y2 = DxfData1(i + j, 2)
                    X3 = DxfData1(i + j, 3)
                    Y3 = DxfData1(i + j, 4)
                    delX = X3 - X2
                    delY = Y3 - Y2
                    delF = -delY
                    delG = delX
                    ' Same form, F*x + G*y + H = 0, for the second segment of the pair.
                    delH = X2 * Y3 - X3 * Y2
                    ' Determinant of the 2x2 system made from the two line equations.
                    delJ = delC * delG - delF * delD
                    ' Parallel or collinear pairs give a determinant near zero and are skipped, so
                    ' overlapping collinear segments produce no point. A zero-length segment has
                    ' both coefficients zero and is skipped the same way.
                    If Math.Abs(delJ) < wk Then Continue For
                    ' Cramer's rule solution, then Fix(v*10)/10 truncates toward zero to one
                    ' decimal: 3.47 becomes 3.4 and -3.47 becomes -3.4. Example: (0,0)-(10,10)
                    ' against (0,10)-(10,0) gives C=-10, D=10, E=0, F=10, G=10, H=-100, J=-200, so
                    ' x = (10*-100 - 0)/-200 = 5, and y works out to 5 as well.
                    delKx = Fix((delD * delH - delG * delE) / delJ * 10) / 10
                    delKy = Fix((delF * delE - delC * delH) / delJ * 10) / 10
                    ' The range tests use the truncated point and strict comparisons, so a
                    ' crossing that lands exactly on an end coordinate is rejected. When both x
                    ' values are equal (a vertical segment) neither branch runs and the x test is
                    ' skipped. The y test below is skipped in the same way for horizontal
                    ' segments.
                    If DxfData1(i, 1) < DxfData1(i, 3) Then
                        If delKx <= DxfData1(i, 1) Or DxfData1(i, 3) <= delKx Then
                            Continue For
                        End If
                    ElseIf DxfData1(i, 1) > DxfData1(i, 3) Then
                        If delKx <= DxfData1(i, 3) Or DxfData1(i, 1) <= delKx Then
                            Continue For
                        End If
                    End If
                    If DxfData1(i, 2) < DxfData1(i, 4) Then
                        If delKy <= DxfData1(i, 2) Or DxfData1(i, 4) <= delKy Then
                            Continue For
                        End If
                    ElseIf DxfData1(i, 2) > DxfData1(i, 4) Then
                        If delKy <= DxfData1(i, 4) Or DxfData1(i, 2) <= delKy Then
                            Continue For
                        End If
                    End If
                    ' Same strict bound checks, this time against the second segment of the pair.
                    If DxfData1(i + j, 1) < DxfData1(i + j, 3) Then
                        If delKx <= DxfData1(i + j, 1) Or DxfData1(i + j, 3) <= delKx Then
                            Continue For
                        End If
                    ElseIf DxfData1(i + j, 1) > DxfData1(i + j, 3) Then
                        If delKx <= DxfData1(i + j, 3) Or DxfData1(i + j, 1) <= delKx Then
                            Continue For
                        End If
                    End If
                    If DxfData1(i + j, 2) < DxfData1(i + j, 4) Then
                        If delKy <= DxfData1(i + j, 2) Or DxfData1(i + j, 4) <= delKy Then
                            Continue For
                        End If
                    ElseIf DxfData1(i + j, 2) > DxfData1(i + j, 4) Then
                        If delKy <= DxfData1(i + j, 4) Or DxfData1(i + j, 2) <= delKy Then
                            Continue For
                        End If
                    End If
                    ' The cap is tested before the count rises. When a 4001st crossing is found, the
                    ' routine leaves with KotenCount at 4000, rows 1 to 4000 filled and all
                    ' remaining pairs untested.
                    If KotenCount >= 4000 Then
                        Exit Sub
                    End If
                    ' KotenData rows are filled from 1, with column 0 holding x and column 1
                    ' holding y.
                    KotenCount = KotenCount + 1
                    KotenData(KotenCount, 0) = delKx
                    KotenData(KotenCount, 1) = delKy
                Next j
            Next i
        ElseIf Kaisu = 2 Then
            ' Same steps as the first branch, applied to DxfData2 with DxfData2count as the row
            ' count.
            If DxfData2count = 0 Or DxfData2count = 1 Then Exit Sub
            For i = 1 To DxfData2count - 1
                X0 = DxfData2(i, 1)
                Y0 = DxfData2(i, 2)
                X1 = DxfData2(i, 3)
                Y1 = DxfData2(i, 4)
                delA = X1 - X0
                delB = Y1 - Y0
                delC = -delB
                delD = delA
                delE = X0 * Y1 - X1 * Y0
                For j = 1 To DxfData2count - i
                    X2 = DxfData2(i + j, 1)
                    Y2 = DxfData2(i + j, 2)
                    X3 = DxfData2(i + j, 3)
                    Y3 = DxfData2(i + j, 4)
                    delX = X3 - X2
                    delY = Y3 - Y2
                    delF = -delY
                    delG = delX
                    delH = X2 * Y3 - X3 * Y2
                    ' Determinant of the two line equations; a near-zero value marks parallel or
                    ' degenerate pairs.
                    delJ = delC * delG - delF * delD
                    If Math.Abs(delJ) < wk Then Continue For
                    ' Truncated to one decimal toward zero, exactly as in the first branch.
                    delKx = Fix((delD * delH - delG * delE) / delJ * 10) / 10
                    delKy = Fix((delF * delE - delC * delH) / delJ * 10) / 10
                    ' Strict bound checks with the same skip for vertical or horizontal segments.
                    If DxfData2(i, 1) < DxfData2(i, 3) Then
                        If delKx <= DxfData2(i, 1) Or DxfData2(i, 3) <= delKx Then
                            Continue For
                        End If
                    ElseIf DxfData2(i, 1) > DxfData2(i, 3) Then
                        If delKx <= DxfData2(i, 3) Or DxfData2(i, 1) <= delKx Then
                            Continue For
                        End If
                    End If
                    If DxfData2(i, 2) < DxfData2(i, 4) Then
                        If delKy <= DxfData2(i, 2) Or DxfData2(i, 4) <= delKy Then
                            Continue For
                        End If
                    ElseIf DxfData2(i, 2) > DxfData2(i, 4) Then
                        If delKy <= DxfData2(i, 4) Or DxfData2(i, 2) <= delKy Then
                            Continue For
                        End If
                    End If
                    If DxfData2(i + j, 1) < DxfData2(i + j, 3) Then
                        If delKx <= DxfData2(i + j, 1) Or DxfData2(i + j, 3) <= delKx Then
                            Continue For
                        End If
                    ElseIf DxfData2(i + j, 1) > DxfData2(i + j, 3) Then
                        If delKx <= DxfData2(i + j, 3) Or DxfData2(i + j, 1) <= delKx Then
                            Continue For
                        End If
                    End If
                    If DxfData2(i + j, 2) < DxfData2(i + j, 4) Then
                        If delKy <= DxfData2(i + j, 2) Or DxfData2(i + j, 4) <= delKy Then
                            Continue For
                        End If
                    ElseIf DxfData2(i + j, 2) > DxfData2(i + j, 4) Then
                        If delKy <= DxfData2(i + j, 4) Or DxfData2(i + j, 2) <= delKy Then
                            Continue For
                        End If
                    End If
                    ' All three branches raise the same KotenCount, so the 4000 cap covers the
                    ' running total from any earlier calls too.
                    If KotenCount >= 4000 Then
                        Exit Sub
                    End If
                    KotenCount = KotenCount + 1
                    KotenData(KotenCount, 0) = delKx
                    KotenData(KotenCount, 1) = delKy
                Next j
            Next i
        ElseIf Kaisu = 3 Then
            ' Same steps again, applied to DxfData3 with DxfData3count as the row count.
            If DxfData3count = 0 Or DxfData3count = 1 Then Exit Sub
            For i = 1 To DxfData3count - 1
                X0 = DxfData3(i, 1)
                Y0 = DxfData3(i, 2)
                X1 = DxfData3(i, 3)
                Y1 = DxfData3(i, 4)
                delA = X1 - X0
                delB = Y1 - Y0
                delC = -delB
                delD = delA
                delE = X0 * Y1 - X1 * Y0
                For j = 1 To DxfData3count - i
                    X2 = DxfData3(i + j, 1)
                    Y2 = DxfData3(i + j, 2)
                    X3 = DxfData3(i + j, 3)
                    Y3 = DxfData3(i + j, 4)
                    delX = X3 - X2
                    delY = Y3 - Y2
                    delF = -delY
                    delG = delX
                    delH = X2 * Y3 - X3 * Y2
                    ' Determinant used for the parallel test and as the Cramer divisor.
                    delJ = delC * delG - delF * delD
                    If Math.Abs(delJ) < wk Then Continue For
                    ' One-decimal truncation toward zero, as in the other branches.
                    delKx = Fix((delD * delH - delG * delE) / delJ * 10) / 10
                    delKy = Fix((delF * delE - delC * delH) / delJ * 10) / 10
                    ' Strict range checks on both segments; equal end coordinates skip that axis.
                    If DxfData3(i, 1) < DxfData3(i, 3) Then
                        If delKx <= DxfData3(i, 1) Or DxfData3(i, 3) <= delKx Then
                            Continue For
                        End If
                    ElseIf DxfData3(i, 1) > DxfData3(i, 3) Then
                        If delKx <= DxfData3(i, 3) Or DxfData3(i, 1) <= delKx Then
                            Continue For
                        End If
                    End If
                    If DxfData3(i, 2) < DxfData3(i, 4) Then
                        If delKy <= DxfData3(i, 2) Or DxfData3(i, 4) <= delKy Then
                            Continue For
                        End If
                    ElseIf DxfData3(i, 2) > DxfData3(i, 4) Then
                        If delKy <= DxfData3(i, 4) Or DxfData3(i, 2) <= delKy Then
                            Continue For
                        End If
                    End If
                    If DxfData3(i + j, 1) < DxfData3(i + j, 3) Then
                        If delKx <= DxfData3(i + j, 1) Or DxfData3(i + j, 3) <= delKx Then
                            Continue For
                        End If
                    ElseIf DxfData3(i + j, 1) > DxfData3(i + j, 3) Then
                        If delKx <= DxfData3(i + j, 3) Or DxfData3(i + j, 1) <= delKx Then
                            Continue For
                        End If
                    End If
                    If DxfData3(i + j, 2) < DxfData3(i + j, 4) Then
                        If delKy <= DxfData3(i + j, 2) Or DxfData3(i + j, 4) <= delKy Then
                            Continue For
                        End If
                    ElseIf DxfData3(i + j, 2) > DxfData3(i + j, 4) Then
                        If delKy <= DxfData3(i + j, 4) Or DxfData3(i + j, 2) <= delKy Then
                            Continue For
                        End If
                    End If
                    ' Stops the whole routine rather than only this loop, leaving later pairs
                    ' untested.
                    If KotenCount >= 4000 Then
                        Exit Sub
                    End If
                    KotenCount = KotenCount + 1
                    KotenData(KotenCount, 0) = delKx
                    KotenData(KotenCount, 1) = delKy
                Next j
            Next i
        End If
    End Sub
#End Region

End Class
