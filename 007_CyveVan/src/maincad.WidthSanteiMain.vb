' Measures how far the CAD segments lying on or crossing one selected grid line extend, and draws
' the result on gSub together with that line's title and the labels of the crossing grid lines.
' The selected SinData row is the first one whose column 0 and column 9 match JikuHyoji and YTori
' or XTori. Its segment extents are gathered into three min/max pairs (XWidth1–3 or YWidth1–3)
' according to CadData column 8: first from endpoints lying on the line, then from intersections
' with the line. Rectangles are then drawn for bucket 1, then buckets 2 and 3 depending on
' Kaidate, preferring code-7 CadData rows over the computed ranges. The form fields LLL, the width
' arrays and HariXWidth2/HariYWidth2 are overwritten, and brushes, fonts and the pen are created
' and disposed here.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub WidthSanteiMain()
        Dim i As Integer
        Dim j As Integer
        Dim kx1 As Double
        Dim ky1 As Double
        Dim kx2 As Double
        Dim ky2 As Double
        Dim lx1 As Double
        Dim ly1 As Double
        Dim lx2 As Double
        Dim ly2 As Double
        ' Holds CadData column 5 only when that text has numeric value 0, so that rows marked
        ' "Bal" can be excluded; it is cleared for each row so one row's text never leaks into the
        ' next.
        Dim DXFDataPhase0 As String
        ' Captures column 18 of the selected grid row, which later becomes the custom title text.
        Dim ZenkakuPhase As String
        Dim SF As System.Drawing.StringFormat
        Dim BrushCol As System.Drawing.SolidBrush
        ' Local first-hit flag for bucket 3, playing the same role that the form fields LLL and
        ' MMM play for buckets 1 and 2.
        Dim TTT0 As Integer
        Dim ssFont As System.Drawing.Font
        Dim ssPen As System.Drawing.Pen
        Dim ssHeight As Integer
        Dim ssx As Double
        Dim ssy As Double
        Dim ssl As Double
        Dim ssm As Double
        Dim ssn As Double
        Dim ssa As Double
        Dim ssb As Double
        Dim ssc As Double
        Dim ssd As Double
        Dim sse As Double
        Dim ssf As Double
        Dim ssdet1 As Double
        Dim strZenkaku As String
        Dim ssi As Integer
        Dim ssj As Integer
        Dim XhoujiRet As Single
        Dim YhoujiRet As Single
        Dim ssStringSize As SizeF

        lx1 = 0.0#
        ly1 = 0.0#
        lx2 = 0.0#
        ly2 = 0.0#
        kx1 = 0.0#
        ky1 = 0.0#
        kx2 = 0.0#
        ky2 = 0.0#
        DXFDataPhase0 = ""
        ZenkakuPhase = ""
        ' LLL and MMM are form-level fields reused as first-hit flags; they must be reset here or
        ' a value left from an earlier call would skip the seeding step and compare against stale
        ' extents.
        LLL = 0
        MMM = 0
        TTT0 = 0

        ' Each pair is (minimum, maximum) seeded with opposite sentinels so the first real
        ' coordinate replaces both; this assumes drawing coordinates stay within ±100000, and any
        ' pair still holding a sentinel is mapped back to 0 after collection.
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

        'CADデータのリピート
        For i = 1 To SinCount
            'CADデータのリピート
            '縦通芯
            If JikuHyoji = 1 And SinData(i, 0) = 2 And SinData(i, 9) = YTori Then
                ' Only the first row with column 0 equal to 2 and column 9 equal to YTori is used;
                ' the Exit For below stops the outer loop after it.
                ZenkakuPhase = SinData(i, 18)
                For j = 1 To LineCount
                    DXFDataPhase0 = ""
                    ' Val returns 0 for non-numeric text such as "Bal", so only such text is
                    ' copied; a row whose column 5 holds a nonzero number keeps an empty marker
                    ' and is always accepted.
                    If (CadData(j, 0) = 2 Or CadData(j, 0) = 5 Or CadData(j, 0) = 500) And Val(CadData(j, 5)) = 0 Then DXFDataPhase0 = CadData(j, 5)
                    ' Rows with codes 2, 5 or 500 are measured, except those marked "Bal"; every
                    ' other code is ignored in this pass.
                    If (CadData(j, 0) = 2 Or CadData(j, 0) = 5 Or CadData(j, 0) = 500) And DXFDataPhase0 <> "Bal" Then
                        'X方向
                        '延長線上に線が存在するかどうかを、X範囲の大小関係に着目して判断する
                        'Measure vertical
                        If CadData(j, 8) = 1 Then
                            ' The start point counts as lying on the line when its y (column 2) is
                            ' within ±SakuzuGosa of the grid's y (SinData column 2); for example a
                            ' grid y of 3000 with a tolerance of 5 accepts 2995 to 3005,
                            ' inclusive. Its x (column 1) is then recorded.
                            If CadData(j, 2) >= SinData(i, 2) - SakuzuGosa And CadData(j, 2) <= SinData(i, 2) + SakuzuGosa Then
                                ' The first hit sets both minimum and maximum to the same x; later
                                ' hits only widen the range.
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
                            ' The end point (columns 3 and 4) is tested separately, so a segment
                            ' can contribute one, both or neither of its x values.
                            If CadData(j, 4) >= SinData(i, 2) - SakuzuGosa And CadData(j, 4) <= SinData(i, 2) + SakuzuGosa Then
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
                        ElseIf CadData(j, 8) = 2 Then
                            ' Bucket 2 uses the same endpoint rule, with MMM as its first-hit flag
                            ' and XWidth2 as its range.
                            If CadData(j, 2) >= SinData(i, 2) - SakuzuGosa And CadData(j, 2) <= SinData(i, 2) + SakuzuGosa Then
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
                            If CadData(j, 4) >= SinData(i, 2) - SakuzuGosa And CadData(j, 4) <= SinData(i, 2) + SakuzuGosa Then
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
                        ElseIf CadData(j, 8) = 3 Then
                            ' Bucket 3 uses the same endpoint rule, with TTT0 and XWidth3; rows
                            ' with any other column 8 value add nothing.
                            If CadData(j, 2) >= SinData(i, 2) - SakuzuGosa And CadData(j, 2) <= SinData(i, 2) + SakuzuGosa Then
                                If TTT0 = 0 Then
                                    XWidth3(0) = CadData(j, 1)
                                    XWidth3(1) = CadData(j, 1)
                                    TTT0 = 1
                                Else
                                    If XWidth3(0) > CadData(j, 1) Then
                                        XWidth3(0) = CadData(j, 1)
                                    End If
                                    If XWidth3(1) < CadData(j, 1) Then
                                        XWidth3(1) = CadData(j, 1)
                                    End If
                                End If
                            End If
                            If CadData(j, 4) >= SinData(i, 2) - SakuzuGosa And CadData(j, 4) <= SinData(i, 2) + SakuzuGosa Then
                                If TTT0 = 0 Then
                                    XWidth3(0) = CadData(j, 3)
                                    XWidth3(1) = CadData(j, 3)
                                    TTT0 = 1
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
                Next
                ' Leaves the grid loop, so duplicate rows carrying the same number are ignored and
                ' the horizontal branch below cannot run in the same call.
                Exit For
            End If
            'CADデータのリピート
            '横通芯
            If JikuHyoji = 2 And SinData(i, 0) = 1 And SinData(i, 9) = XTori Then
                ' Mirror of the branch above: x coordinates (columns 1 and 3) are compared with
                ' the grid's x (SinData column 1), and the matching y values (columns 2 and 4) are
                ' recorded into YWidth1–3.
                ZenkakuPhase = SinData(i, 18)
                For j = 1 To LineCount
                    DXFDataPhase0 = ""
                    If (CadData(j, 0) = 2 Or CadData(j, 0) = 5 Or CadData(j, 0) = 500) And Val(CadData(j, 5)) = 0 Then DXFDataPhase0 = CadData(j, 5)
                    If (CadData(j, 0) = 2 Or CadData(j, 0) = 5 Or CadData(j, 0) = 500) And DXFDataPhase0 <> "Bal" Then
                        'Y方向
                        '延長線上に線が存在するかどうかを、Y範囲の大小関係に着目して判断する
                        'Measure horizontal
                        If CadData(j, 8) = 1 Then
                            ' Start point on the line: its x must be within ±SakuzuGosa of the
                            ' grid's x, and its y then goes into bucket 1.
                            If CadData(j, 1) >= SinData(i, 1) - SakuzuGosa And CadData(j, 1) <= SinData(i, 1) + SakuzuGosa Then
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
                            If CadData(j, 3) >= SinData(i, 1) - SakuzuGosa And CadData(j, 3) <= SinData(i, 1) + SakuzuGosa Then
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
                        ElseIf CadData(j, 8) = 2 Then
                            If CadData(j, 1) >= SinData(i, 1) - SakuzuGosa And CadData(j, 1) <= SinData(i, 1) + SakuzuGosa Then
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
                            If CadData(j, 3) >= SinData(i, 1) - SakuzuGosa And CadData(j, 3) <= SinData(i, 1) + SakuzuGosa Then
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
                        ElseIf CadData(j, 8) = 3 Then
                            If CadData(j, 1) >= SinData(i, 1) - SakuzuGosa And CadData(j, 1) <= SinData(i, 1) + SakuzuGosa Then
                                If TTT0 = 0 Then
                                    YWidth3(0) = CadData(j, 2)
                                    YWidth3(1) = CadData(j, 2)
                                    TTT0 = 1
                                Else
                                    If YWidth3(0) > CadData(j, 2) Then
                                        YWidth3(0) = CadData(j, 2)
                                    End If
                                    If YWidth3(1) < CadData(j, 2) Then
                                        YWidth3(1) = CadData(j, 2)
                                    End If
                                End If
                            End If
                            If CadData(j, 3) >= SinData(i, 1) - SakuzuGosa And CadData(j, 3) <= SinData(i, 1) + SakuzuGosa Then
                                If TTT0 = 0 Then
                                    YWidth3(0) = CadData(j, 4)
                                    YWidth3(1) = CadData(j, 4)
                                    TTT0 = 1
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
                Next
                ' Stops after the first matching row, as in the vertical branch.
                Exit For
            End If
        Next

        '2010/03/15 追加ここから

        'CADデータのリピート
        ssl = 0.000001
        '縦通芯
        For i = 1 To SinCount
            ' Finds the same grid row again, this time to take its two endpoints for the
            ' intersection test below.
            If JikuHyoji = 1 And SinData(i, 0) = 2 And SinData(i, 9) = YTori Then
                lx1 = Val(SinData(i, 1))
                ly1 = Val(SinData(i, 2))
                lx2 = Val(SinData(i, 3))
                ly2 = Val(SinData(i, 4))
                Exit For
                '横通芯
            ElseIf JikuHyoji = 2 And SinData(i, 0) = 1 And SinData(i, 9) = XTori Then
                lx1 = Val(SinData(i, 1))
                ly1 = Val(SinData(i, 2))
                lx2 = Val(SinData(i, 3))
                ly2 = Val(SinData(i, 4))
                Exit For
            End If
        Next
        ' Builds the grid line as ssa·x + ssc·y + sse = 0, using ssa = −(ly2−ly1), ssc = lx2−lx1
        ' and sse = lx1·ly2 − lx2·ly1. ssa, ssc and sse must be set before the loop, because the
        ' loop reuses ssd and ssf for the segment.
        ssf = lx2 - lx1
        ssd = ly2 - ly1
        ssa = -ssd
        ssc = ssf
        ' When no row matched, all four endpoints stay 0, so ssa and ssc are 0; the determinant is
        ' then always 0 and every segment is skipped.
        sse = lx1 * ly2 - lx2 * ly1

        'CADデータのリピート
        For i = 1 To LineCount
            ' Same code and "Bal" filter as the endpoint pass, so both passes measure the same set
            ' of segments.
            DXFDataPhase0 = ""
            If (CadData(i, 0) = 2 Or CadData(i, 0) = 5 Or CadData(i, 0) = 500) And Val(CadData(i, 5)) = 0 Then DXFDataPhase0 = CadData(i, 5)
            If (CadData(i, 0) = 2 Or CadData(i, 0) = 5 Or CadData(i, 0) = 500) And DXFDataPhase0 <> "Bal" Then
                '通芯との交点もとめ
                kx1 = CadData(i, 1)
                ky1 = CadData(i, 2)
                kx2 = CadData(i, 3)
                ky2 = CadData(i, 4)
                'Variables
                ssm = kx2 - kx1
                ssn = ky2 - ky1
                ssb = -ssn
                ssd = ssm
                ssf = kx1 * ky2 - kx2 * ky1
                'Determinants
                ssdet1 = ssa * ssd - ssb * ssc
                If (Math.Abs(ssdet1) < ssl) Then
                    GoTo JKR9030
                End If

                ' Cramer's rule solves the two line equations, and Fix(v·10)/10 cuts the result
                ' toward zero to one decimal (123.48 → 123.4, −2.37 → −2.3). Example: grid
                ' (1000,0)–(1000,5000) gives ssa = −5000, ssc = 0, sse = 5,000,000; segment
                ' (0,2000)–(3000,2000) gives ssb = 0, ssd = 3000, ssf = −6,000,000; det =
                ' −15,000,000, so ssx = 1000 and ssy = 2000.
                ssx = Fix((ssc * ssf - ssd * sse) / ssdet1 * 10) / 10
                ssy = Fix((ssb * sse - ssa * ssf) / ssdet1 * 10) / 10
                'Check For Line Intersection
                If CadData(i, 1) < CadData(i, 3) Then
                    If ssx <= CadData(i, 1) Or CadData(i, 3) <= ssx Then
                        GoTo JKR9030
                    End If
                ElseIf CadData(i, 1) > CadData(i, 3) Then
                    If ssx <= CadData(i, 3) Or CadData(i, 1) <= ssx Then
                        GoTo JKR9030
                    End If

                End If

                ' Same strict test on y. In the example above, y1 = y2 = 2000, so only the x test
                ' (0 < 1000 < 3000) applies and the point is accepted.
                If CadData(i, 2) < CadData(i, 4) Then
                    If ssy <= CadData(i, 2) Or CadData(i, 4) <= ssy Then
                        GoTo JKR9030
                    End If

                ElseIf CadData(i, 2) > CadData(i, 4) Then
                    If ssy <= CadData(i, 4) Or CadData(i, 2) <= ssy Then
                        GoTo JKR9030
                    End If
                End If

                ' Accepted crossings widen the range of the bucket given by column 8; no first-hit
                ' flag is needed because the sentinels, or the values from the first pass, already
                ' give a starting range.
                If JikuHyoji = 1 Then
                    If CadData(i, 8) = 1 Then
                        If XWidth1(0) > ssx Then
                            XWidth1(0) = ssx
                        End If
                        If XWidth1(1) < ssx Then
                            XWidth1(1) = ssx
                        End If
                    ElseIf CadData(i, 8) = 2 Then
                        If XWidth2(0) > ssx Then
                            XWidth2(0) = ssx
                        End If
                        If XWidth2(1) < ssx Then
                            XWidth2(1) = ssx
                        End If
                    ElseIf CadData(i, 8) = 3 Then
                        If XWidth3(0) > ssx Then
                            XWidth3(0) = ssx
                        End If
                        If XWidth3(1) < ssx Then
                            XWidth3(1) = ssx
                        End If
                    End If
                ElseIf JikuHyoji = 2 Then
                    If CadData(i, 8) = 1 Then
                        If YWidth1(0) > ssy Then
                            YWidth1(0) = ssy
                        End If
                        If YWidth1(1) < ssy Then
                            YWidth1(1) = ssy
                        End If
                    ElseIf CadData(i, 8) = 2 Then
                        If YWidth2(0) > ssy Then
                            YWidth2(0) = ssy
                        End If
                        If YWidth2(1) < ssy Then
                            YWidth2(1) = ssy
                        End If
                    ElseIf CadData(i, 8) = 3 Then
                        If YWidth3(0) > ssy Then
                            YWidth3(0) = ssy
                        End If
                        If YWidth3(1) < ssy Then
                            YWidth3(1) = ssy
                        End If
                    End If
                End If
            End If
JKR9030:
        Next

        ' Any pair never touched returns to 0, which leaves minimum equal to maximum, so the
        ' drawing code below skips that bucket. A bucket with only one distinct coordinate is
        ' skipped in the same way.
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
        '基本線塗る

        ssPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
        ' LLL now records whether a code-7 row was found for bucket 1, which decides whether the
        ' computed range is drawn.
        LLL = 0
        If JikuHyoji = 1 Then
            For i = 1 To SinCount
                ' Unlike the measuring passes, this loop does not stop at the first matching row,
                ' so every row with this type and number is scanned.
                If SinData(i, 0) = 2 And SinData(i, 9) = YTori Then
                    For j = 1 To LineCount
                        ' Code-7 rows in bucket 1 are used only when both endpoints' y values are
                        ' within the tolerance of the grid's y.
                        If CadData(j, 0) = 7 And CadData(j, 8) = 1 And CadData(j, 2) >= SinData(i, 2) - SakuzuGosa And CadData(j, 2) <= SinData(i, 2) + SakuzuGosa And CadData(j, 4) >= SinData(i, 2) - SakuzuGosa And CadData(j, 4) <= SinData(i, 2) + SakuzuGosa Then
                            Dim hRect1_0 As Rectangle
                            ' The rectangle spans the segment with 50 units of margin on each
                            ' side: for x values 4000 and 1000, X = 950 and Width = 3100. Fix
                            ' truncates the result to whole units.
                            hRect1_0.X = Fix(Math.Min(Val(CadData(j, 1)), Val(CadData(j, 3))) - 50)
                            hRect1_0.Y = 400
                            hRect1_0.Width = Fix(Math.Abs(Val(CadData(j, 3)) - Val(CadData(j, 1))) + 100)
                            hRect1_0.Height = 100
                            ' Each hit draws a band at Y 400 with height 100 and a second band at
                            ' Y 3000 with height 300, sharing the same X and width.
                            gSub.DrawRectangle(ssPen, hRect1_0)
                            hRect1_0.Y = 3000
                            hRect1_0.Height = 300
                            gSub.DrawRectangle(ssPen, hRect1_0)
                            LLL = 1
                        End If
                    Next
                    ' When any code-7 row was drawn, the computed-range fallback is skipped and
                    ' control jumps to the bucket 2 and 3 section.
                    If LLL = 1 Then
                        GoTo JKR5
                    End If
                End If
            Next
            ' Fallback from the measured range, drawn only when the range is not empty: min 1000
            ' and max 4000 give X 950 and width |4050 − 950| = 3100, with the same two bands.
            If XWidth1(0) <> XWidth1(1) Then
                Dim hRect1 As Rectangle
                hRect1.X = Fix(XWidth1(0) - 50)
                hRect1.Y = 400
                hRect1.Width = Fix(Math.Abs(XWidth1(1) + 50 - (XWidth1(0) - 50)))
                hRect1.Height = 100
                gSub.DrawRectangle(ssPen, hRect1)
                hRect1.Y = 3000
                hRect1.Height = 300
                gSub.DrawRectangle(ssPen, hRect1)
            End If

        ElseIf JikuHyoji = 2 Then
            'CADデータのリピート
            '横通芯
            For i = 1 To SinCount
                If SinData(i, 0) = 1 And SinData(i, 9) = XTori Then
                    For j = 1 To LineCount
                        ' Horizontal mirror: the x values of the code-7 row are tested against the
                        ' grid's x, and the rectangle is built from the segment's y values.
                        If CadData(j, 0) = 7 And CadData(j, 8) = 1 And CadData(j, 1) >= SinData(i, 1) - SakuzuGosa And CadData(j, 1) <= SinData(i, 1) + SakuzuGosa And CadData(j, 3) >= SinData(i, 1) - SakuzuGosa And CadData(j, 3) <= SinData(i, 1) + SakuzuGosa Then
                            Dim hRect2_0 As Rectangle
                            hRect2_0.X = Fix(Math.Min(Val(CadData(j, 2)), Val(CadData(j, 4))) - 50)
                            hRect2_0.Y = 400
                            hRect2_0.Width = Fix(Math.Abs(Val(CadData(j, 4)) - Val(CadData(j, 2))) + 100)
                            hRect2_0.Height = 100
                            gSub.DrawRectangle(ssPen, hRect2_0)
                            hRect2_0.Y = 3000
                            hRect2_0.Height = 300
                            gSub.DrawRectangle(ssPen, hRect2_0)
                            LLL = 1
                        End If
                    Next
                    If LLL = 1 Then
                        GoTo JKR5
                    End If
                End If
            Next
            ' Horizontal fallback from YWidth1, using the same margins and bands.
            If YWidth1(0) <> YWidth1(1) Then
                Dim hRect2 As Rectangle
                hRect2.X = Fix(YWidth1(0) - 50)
                hRect2.Y = 400
                hRect2.Width = Fix(Math.Abs(YWidth1(1) + 50 - (YWidth1(0) - 50)))
                hRect2.Height = 100
                gSub.DrawRectangle(ssPen, hRect2)
                hRect2.Y = 3000
                hRect2.Height = 300
                gSub.DrawRectangle(ssPen, hRect2)
            End If
        End If
JKR5:
        '開き寸法ここから

        HariXWidth2 = 0
        HariYWidth2 = 0
        LLL = 0

        ' With Kaidate 0, neither bucket 2 nor bucket 3 is drawn.
        If Kaidate = 0 Then
            GoTo JKR8
        End If

        If JikuHyoji = 1 Then
            For i = 1 To SinCount
                If SinData(i, 0) = 2 And SinData(i, 9) = YTori Then
                    For j = 1 To LineCount
                        ' Bucket 2 code-7 rows must have both endpoints on the grid line, as for
                        ' bucket 1.
                        If CadData(j, 0) = 7 And CadData(j, 8) = 2 And CadData(j, 2) >= SinData(i, 2) - SakuzuGosa And CadData(j, 2) <= SinData(i, 2) + SakuzuGosa And CadData(j, 4) >= SinData(i, 2) - SakuzuGosa And CadData(j, 4) <= SinData(i, 2) + SakuzuGosa Then
                            Dim hRect3_0 As Rectangle
                            hRect3_0.X = Fix(Math.Min(Val(CadData(j, 1)), Val(CadData(j, 3))) - 50)
                            hRect3_0.Y = 6000
                            hRect3_0.Width = Fix(Math.Abs(Val(CadData(j, 3)) - Val(CadData(j, 1))) + 100)
                            hRect3_0.Height = 300
                            gSub.DrawRectangle(ssPen, hRect3_0)
                            ' HariXWidth2 becomes 1 only when a code-7 row drew bucket 2; the
                            ' computed fallback leaves it 0.
                            HariXWidth2 = 1
                            LLL = 1
                        End If
                    Next
                    If LLL = 1 Then
                        GoTo Jkr7
                    End If
                End If
            Next
            ' Bucket 2 fallback draws a single band at Y 6000 with height 300.
            If XWidth2(0) <> XWidth2(1) Then
                Dim hRect3 As Rectangle
                hRect3.X = Fix(XWidth2(0) - 50)
                hRect3.Y = 6000
                hRect3.Width = Fix(Math.Abs(XWidth2(1) + 50 - (XWidth2(0) - 50)))
                hRect3.Height = 300
                gSub.DrawRectangle(ssPen, hRect3)
            End If
        ElseIf JikuHyoji = 2 Then
            'CADデータのリピート
            '横通芯
            For i = 1 To SinCount
                If SinData(i, 0) = 1 And SinData(i, 9) = XTori Then
                    For j = 1 To LineCount
                        If CadData(j, 0) = 7 And CadData(j, 8) = 2 And CadData(j, 1) >= SinData(i, 1) - SakuzuGosa And CadData(j, 1) <= SinData(i, 1) + SakuzuGosa And CadData(j, 3) >= SinData(i, 1) - SakuzuGosa And CadData(j, 3) <= SinData(i, 1) + SakuzuGosa Then
                            Dim hRect4_0 As Rectangle
                            hRect4_0.X = Fix(Math.Min(Val(CadData(j, 2)), Val(CadData(j, 4))) - 50)
                            hRect4_0.Y = 6000
                            hRect4_0.Width = Fix(Math.Abs(Val(CadData(j, 4)) - Val(CadData(j, 2))) + 100)
                            hRect4_0.Height = 300
                            gSub.DrawRectangle(ssPen, hRect4_0)
                            ' Horizontal counterpart: HariYWidth2 is set only when a code-7 row
                            ' drew bucket 2.
                            HariYWidth2 = 1
                            LLL = 1
                        End If
                    Next
                    If LLL = 1 Then
                        GoTo Jkr7
                    End If
                End If
            Next
            If YWidth2(0) <> YWidth2(1) Then
                Dim hRect4 As Rectangle
                hRect4.X = Fix(YWidth2(0) - 50)
                hRect4.Y = 6000
                hRect4.Width = Fix(Math.Abs(YWidth2(1) + 50 - (YWidth2(0) - 50)))
                hRect4.Height = 300
                gSub.DrawRectangle(ssPen, hRect4)
            End If
        End If
Jkr7:
        ' The flag is reset so that bucket 2's result does not suppress bucket 3.
        LLL = 0
        ' Kaidate 1 stops after bucket 2, so bucket 3 is drawn only for nonzero Kaidate values
        ' other than 1.
        If Kaidate = 1 Then
            GoTo JKR8
        End If
        If JikuHyoji = 1 Then
            For i = 1 To SinCount
                If SinData(i, 0) = 2 And SinData(i, 9) = YTori Then
                    For j = 1 To LineCount
                        If CadData(j, 0) = 7 And CadData(j, 8) = 3 And CadData(j, 2) >= SinData(i, 2) - SakuzuGosa And CadData(j, 2) <= SinData(i, 2) + SakuzuGosa And CadData(j, 4) >= SinData(i, 2) - SakuzuGosa And CadData(j, 4) <= SinData(i, 2) + SakuzuGosa Then
                            Dim hRect5_0 As Rectangle
                            hRect5_0.X = Fix(Math.Min(Val(CadData(j, 1)), Val(CadData(j, 3))) - 50)
                            ' Bucket 3 bands sit at Y 9000 with height 300.
                            hRect5_0.Y = 9000
                            hRect5_0.Width = Fix(Math.Abs(Val(CadData(j, 3)) - Val(CadData(j, 1))) + 100)
                            hRect5_0.Height = 300
                            gSub.DrawRectangle(ssPen, hRect5_0)
                            LLL = 1
                        End If
                    Next
                    If LLL = 1 Then
                        GoTo JKR8
                    End If
                End If
            Next
            ' Bucket 3 fallback from XWidth3, drawn only for a non-empty range.
            If XWidth3(0) <> XWidth3(1) Then
                Dim hRect5 As Rectangle
                hRect5.X = Fix(XWidth3(0) - 50)
                hRect5.Y = 9000
                hRect5.Width = Fix(Math.Abs(XWidth3(1) + 50 - (XWidth3(0) - 50)))
                hRect5.Height = 300
                gSub.DrawRectangle(ssPen, hRect5)
            End If
        ElseIf JikuHyoji = 2 Then
            'CADデータのリピート
            '横通芯
            For i = 1 To SinCount
                If SinData(i, 0) = 1 And SinData(i, 9) = XTori Then
                    For j = 1 To LineCount
                        If CadData(j, 0) = 7 And CadData(j, 8) = 3 And CadData(j, 1) >= SinData(i, 1) - SakuzuGosa And CadData(j, 1) <= SinData(i, 1) + SakuzuGosa And CadData(j, 3) >= SinData(i, 1) - SakuzuGosa And CadData(j, 3) <= SinData(i, 1) + SakuzuGosa Then
                            Dim hRect6_0 As Rectangle
                            hRect6_0.X = Fix(Math.Min(Val(CadData(j, 2)), Val(CadData(j, 4))) - 50)
                            hRect6_0.Y = 9000
                            hRect6_0.Width = Fix(Math.Abs(Val(CadData(j, 4)) - Val(CadData(j, 2))) + 100)
                            hRect6_0.Height = 300
                            gSub.DrawRectangle(ssPen, hRect6_0)
                            LLL = 1
                        End If
                    Next
                    If LLL = 1 Then
                        GoTo JKR8
                    End If
                End If
            Next
            ' Horizontal bucket 3 fallback from YWidth3.
            If YWidth3(0) <> YWidth3(1) Then
                Dim hRect6 As Rectangle
                hRect6.X = Fix(YWidth3(0) - 50)
                hRect6.Y = 9000
                hRect6.Width = Fix(Math.Abs(YWidth3(1) + 50 - (YWidth3(0) - 50)))
                hRect6.Height = 300
                gSub.DrawRectangle(ssPen, hRect6)
            End If
        End If
        '開き寸法ここまで
JKR8:
        strZenkaku = ""
        ' Assigning to an Integer rounds the result, so the font size keeps a fixed on-screen
        ' size: with scaleFactor 0.5 the size is 24.
        ssHeight = 12 / scaleFactor
        ssFont = New System.Drawing.Font("ＭＳ Ｐゴシック", ssHeight, System.Drawing.FontStyle.Bold)
        SF = New System.Drawing.StringFormat()
        BrushCol = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 125, 0)))
        ' wSub is the board width in drawing units, and ssi is its left edge after shifting by the
        ' origin ratio GentenX; with wSub 2000 and GentenX 0, ssi is −1000.
        wSub = Int(sub_bord.Width / scaleFactor)
        ssi = Int(-wSub / 2 - (wSub * GentenX))
        ssj = Int(wSub / 2 - (wSub * GentenX))

        If JikuHyoji = 1 Then
            ' Title text priority: the custom-name menu item, then the default item, then YJikumei
            ' (0 gives a "Y" prefix, 3 gives the bare number, any other value calls JikumeiHenko).
            If 任意軸名ToolStripMenuItem.Checked = True Then
                ' A stored "0" means the row has no custom name, so only the suffix is shown.
                If ZenkakuPhase = "0" Then
                    strZenkaku = "通"
                Else
                    strZenkaku = ZenkakuPhase & "通"
                End If
            ElseIf デフォルトToolStripMenuItem.Checked = True Then
                strZenkaku = ("Y" & YTori & "通")
            Else
                If YJikumei = 0 Then
                    strZenkaku = "Y" & YTori & "通"
                ElseIf YJikumei = 3 Then
                    strZenkaku = YTori & "通"
                Else
                    ' JikumeiHenko takes its input from the fields JikumeiHoko and JikumeiSuji and
                    ' returns its result in JikuNameHen, so both fields must be set before the
                    ' call and JikuNameHen read right after it.
                    JikumeiHoko = 2
                    JikumeiSuji = YTori
                    JikumeiHenko()
                    strZenkaku = JikuNameHen
                    strZenkaku = strZenkaku & "通"
                End If
            End If
        ElseIf JikuHyoji = 2 Then
            If 任意軸名ToolStripMenuItem.Checked = True Then
                If ZenkakuPhase = "0" Then
                    strZenkaku = "通"
                Else
                    strZenkaku = ZenkakuPhase & "通"
                End If
            ElseIf デフォルトToolStripMenuItem.Checked = True Then
                strZenkaku = ("X" & XTori & "通")
            Else
                If XJikumei = 0 Then
                    strZenkaku = "X" & XTori & "通"
                ElseIf XJikumei = 3 Then
                    strZenkaku = XTori & "通"
                Else
                    ' The horizontal case passes direction 1 and XTori instead.
                    JikumeiHoko = 1
                    JikumeiSuji = XTori
                    JikumeiHenko()
                    strZenkaku = JikuNameHen
                    strZenkaku = strZenkaku & "通"
                End If
            End If
        End If
        ' The y axis is flipped so the text is drawn upright, then flipped back after DrawString;
        ' the calls must stay paired, because two flips cancel out and a missing one would leave
        ' later drawing inverted.
        gSub.ScaleTransform(1, -1)
        ssStringSize = gSub.MeasureString(strZenkaku, ssFont, 5000, SF)
        ' The title sits 30 screen units in from the left edge computed above, 3 screen units from
        ' the flipped axis.
        XhoujiRet = ssi + 30 / scaleFactor
        YhoujiRet = 3 / scaleFactor
        gSub.DrawString(strZenkaku, ssFont, BrushCol, XhoujiRet, YhoujiRet)
        gSub.ScaleTransform(1, -1)
        ' Labels use a smaller size, and the old font is disposed before it is replaced.
        ssHeight = 10 / scaleFactor
        'Set font
        ssFont.Dispose()
        ssFont = New System.Drawing.Font("ＭＳ Ｐゴシック", ssHeight, System.Drawing.FontStyle.Bold)
        If JikuHyoji = 1 Then
            For i = 1 To SinCount
                ' With JikuHyoji 1, every grid row of type 1 is labelled, whatever its number,
                ' using the same naming priority with XJikumei.
                If SinData(i, 0) = 1 Then
                    If 任意軸名ToolStripMenuItem.Checked = True Then
                        If SinData(i, 18) = "0" Then
                            strZenkaku = ""
                        Else
                            strZenkaku = SinData(i, 18)
                        End If
                    ElseIf デフォルトToolStripMenuItem.Checked = True Then
                        strZenkaku = "X" & SinData(i, 9)
                    Else
                        If XJikumei = 0 Then
                            strZenkaku = "X" & SinData(i, 9)
                        ElseIf XJikumei = 3 Then
                            strZenkaku = SinData(i, 9)
                        Else
                            JikumeiHoko = 1
                            JikumeiSuji = SinData(i, 9)
                            JikumeiHenko()
                            strZenkaku = JikuNameHen
                        End If
                    End If
                    ' Column 7 value 9 selects green and 2 selects red; any other value keeps
                    ' whatever brush the previous row left, so colours can carry over between
                    ' rows.
                    If SinData(i, 7) = 9 Then
                        BrushCol.Dispose()
                        BrushCol = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 125, 0)))
                    End If
                    If SinData(i, 7) = 2 Then
                        BrushCol.Dispose()
                        BrushCol = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
                    End If
                    ' Each label repeats the paired flip around its measurement and drawing.
                    gSub.ScaleTransform(1, -1)
                    'Measure string.
                    ssStringSize = gSub.MeasureString(strZenkaku, ssFont, 5000, SF)
                    'Draw string to screen.
                    XhoujiRet = Math.Round(Val(SinData(i, 1)) + 30 - (ssStringSize.Width / 2), 0)
                    YhoujiRet = Int(3 / scaleFactor)
                    gSub.DrawString(strZenkaku, ssFont, BrushCol, XhoujiRet, YhoujiRet)
                    gSub.ScaleTransform(1, -1)
                End If
            Next
        ElseIf JikuHyoji = 2 Then
            For i = 1 To SinCount
                ' With JikuHyoji 2, grid rows of type 2 are labelled, centred on their column 2
                ' coordinate and named through YJikumei.
                If SinData(i, 0) = 2 Then
                    If 任意軸名ToolStripMenuItem.Checked = True Then
                        If SinData(i, 18) = "0" Then
                            strZenkaku = ""
                        Else
                            strZenkaku = SinData(i, 18)
                        End If
                    ElseIf デフォルトToolStripMenuItem.Checked = True Then
                        strZenkaku = "Y" & SinData(i, 9)
                    Else
                        If YJikumei = 0 Then
                            strZenkaku = "Y" & SinData(i, 9)
                        ElseIf YJikumei = 3 Then
                            strZenkaku = SinData(i, 9)
                        Else
                            JikumeiHoko = 2
                            JikumeiSuji = SinData(i, 9)
                            JikumeiHenko()
                            strZenkaku = JikuNameHen
                        End If
                    End If
                    ' The same colour rule applies, again carrying over for other column 7 values.
                    If SinData(i, 7) = 9 Then
                        BrushCol.Dispose()
                        BrushCol = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 125, 0)))
                    End If
                    If SinData(i, 7) = 2 Then
                        BrushCol.Dispose()
                        BrushCol = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
                    End If
                    gSub.ScaleTransform(1, -1)
                    'Measure string.
                    ssStringSize = gSub.MeasureString(strZenkaku, ssFont, 5000, SF)
                    'Draw string to screen.
                    XhoujiRet = Math.Round(Val(SinData(i, 2)) + 30 - (ssStringSize.Width / 2), 0)
                    YhoujiRet = Int(3 / scaleFactor)
                    gSub.DrawString(strZenkaku, ssFont, BrushCol, XhoujiRet, YhoujiRet)
                    gSub.ScaleTransform(1, -1)
                End If
            Next
        End If

        '******描画終了****

        '2010/03/15 追加ここまで

        BrushCol.Dispose()
        ssFont.Dispose()
        SF.Dispose()
        ssPen.Dispose()
        Exit Sub
    End Sub

End Class
