' Hit-tests the point (WX, WY) against the numbered triangles held as vertex records in CadData,
' for the current Kaisu, and acts on the first triangle that contains it. YukaEriaSerch1 reads
' each triangle's vertices into aaaX/aaaY and casts a horizontal line through WY across its three
' edges. The point is inside when it lies strictly between the two crossings. Depending on
' WorkStyle, the hit triangle's records are moved into ItijiData, or its number is stored in
' SentakuKaku3Count, and it is outlined with g.DrawPolygon or painted through SankakuPaint1.
' SentakuZumiChk and ItijiDataCount report the result.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft
Imports VB = Microsoft.VisualBasic

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads LineCount, Kaku3Count, Kaisu, WorkSentakuSyile, WorkStyle and WX/WY from the form. It
    ''' writes aaaX/aaaY (slots 0 to 2 are vertices, slot 3 repeats slot 0 to close the outline,
    ''' slot 4 holds the current crossing), Situmei and related fields, SentakuKaku3Count,
    ''' ItijiData, ItijiDataCount and SentakuZumiChk. It returns after the first hit.
    ''' </summary>
    Private Sub YukaEriaSerch1()

        ' bx/by hold at most the two crossings of the scan line with one triangle, indexed by i.
        ' minx..maxy define that scan line, and A..F are the line coefficients used in the
        ' intersection.
        Dim bx(1), by(1), fx, fy, minx, miny, maxx, maxy, ss As Double
        Dim p, q, yoko, tate As Double
        Dim yokoK, tateK As Double
        Dim A, B, C, D, E, F As Double
        Dim i, k, lineNo, kakuNo, huk, huk2, lineNo2, col As Integer
        Dim kakuSel As Object
        Dim TenVal As Single

        ' These literal points are never drawn, because the WorkStyle 1 branch resizes the array
        ' with ReDim and fills all three slots before drawing.
        Dim Points() As Point = {New Point(-3000, -3000), New Point(-1000, -3000), New Point(-2500, -500)}
        Dim P13, P23, P33 As Point

        TenVal = VB.DateAndTime.Timer

        ' Zeroed only as a starting state; each triangle test overwrites these bounds with the
        ' scan line's end points.
        minx = 0
        maxx = 0
        maxy = 0
        miny = 0

        ' With no records or no triangles, both loops are skipped and the no-hit reset at the end
        ' runs.
        If LineCount > 0 And Kaku3Count > 0 Then


            ' Triangles are tried from the highest number down, so where triangles overlap, the
            ' highest-numbered one that contains the point is the one selected.
            For kakuNo = Kaku3Count To 1 Step -1

                ' huk counts the matching records seen so far for this triangle, so the first,
                ' second and third records become vertices 0, 1 and 2 in file order.
                huk = 0

                For lineNo = 1 To LineCount
                    ' In mode 0 only type-5 records of this triangle on the current Kaisu count as
                    ' vertices; other records are passed over without touching huk.
                    If WorkSentakuSyile = 0 And CadData(lineNo, 9) = kakuNo And CadData(lineNo, 8) = Kaisu And CadData(lineNo, 0) = 5 Then

                        huk = huk + 1
                        ' The first vertex is also stored in slot 3, so the edge loop k = 0..2
                        ' walks the edges 0-1, 1-2 and 2-0 without wrapping the index.
                        If huk = 1 Then
                            aaaX(0) = Val(CadData(lineNo, 1))
                            aaaY(0) = Val(CadData(lineNo, 2))
                            aaaX(3) = Val(CadData(lineNo, 1))
                            aaaY(3) = Val(CadData(lineNo, 2))
                        ElseIf huk = 2 Then
                            aaaX(1) = Val(CadData(lineNo, 1))
                            aaaY(1) = Val(CadData(lineNo, 2))
                        Else
                            ' The test runs on the third matching record. A fourth or later record
                            ' leaves the vertices unchanged but reruns the test and overwrites
                            ' Situmei and the other fields from that record, while a triangle with
                            ' fewer than three records is never tested.
                            If huk = 3 Then
                                aaaX(2) = Val(CadData(lineNo, 1))
                                aaaY(2) = Val(CadData(lineNo, 2))
                            End If

                            Situmei = CadData(lineNo, 5)

                            SitumeiHyoji = CadData(lineNo, 14)
                            YukaZokuSei = CadData(lineNo, 15)
                            Situmei2 = CadData(lineNo, 5)


                            ' The scan line is the horizontal segment at height WY from x =
                            ' -100000 to 100000, so tate is 0.
                            minx = -100000
                            maxy = WY
                            maxx = 100000
                            miny = WY

                            yoko = maxx - minx
                            tate = maxy - miny

                            ' With tate = 0 this gives A = 0, B = 200000 and C = -200000*WY, so
                            ' A*x + B*y + C = 0 reduces to y = WY.
                            A = -tate
                            B = yoko
                            C = minx * maxy - maxx * miny

                            i = 0
                            k = 0

                            ' Each pass intersects the scan line with the edge from vertex k to
                            ' vertex k+1, and i counts how many edges accepted their crossing.
                            Do

                                p = aaaX(k)
                                q = aaaY(k)

                                fx = aaaX(k + 1)
                                fy = aaaY(k + 1)

                                yokoK = fx - p
                                tateK = fy - q

                                ' D*x + E*y + F = 0 is the edge's line: substituting (p, q) or
                                ' (fx, fy) gives zero.
                                D = -tateK
                                E = yokoK
                                F = p * fy - fx * q

                                ' Because A is 0, ss equals 200000*(fy - q), so it is zero only
                                ' for a horizontal edge, which cannot cross y = WY at a single
                                ' point and adds no crossing.
                                ss = A * E - B * D
                                If Math.Abs(ss) < 0.000001 Then
                                    '点はひとつくらいだろ
                                Else
                                    ' Cramer's rule solves both line equations. Both coordinates
                                    ' are then cut to one decimal toward zero: 12.37 becomes 12.3
                                    ' and -12.37 becomes -12.3.
                                    aaaX(4) = Fix((B * F - E * C) / ss * 10) / 10
                                    aaaY(4) = Fix((D * C - A * F) / ss * 10) / 10

                                    ' A vertical edge is checked on y only. Any other edge must
                                    ' hold the crossing inside both its x and y range. An edge
                                    ' holds its lower end and not its upper one, so a corner level
                                    ' with WY counts once where the edges pass it and not at all
                                    ' where both edges rise or fall from it.
                                    If aaaX(k) = aaaX(k + 1) Then
                                        If aaaY(k) <= aaaY(k + 1) And aaaY(k) <= aaaY(4) And aaaY(4) < aaaY(k + 1) Then
                                            GoTo P12Line
                                        ElseIf aaaY(k) > aaaY(k + 1) And aaaY(k) > aaaY(4) And aaaY(4) >= aaaY(k + 1) Then
                                            GoTo P12Line
                                        Else
                                            GoTo GoNext
                                        End If
                                    ElseIf aaaX(k) <= aaaX(k + 1) And aaaX(k) <= aaaX(4) And aaaX(4) <= aaaX(k + 1) Then
                                        If aaaY(k) <= aaaY(k + 1) And aaaY(k) <= aaaY(4) And aaaY(4) < aaaY(k + 1) Then
                                            GoTo P12Line
                                        ElseIf aaaY(k) > aaaY(k + 1) And aaaY(k) > aaaY(4) And aaaY(4) >= aaaY(k + 1) Then
                                            GoTo P12Line
                                        Else
                                            GoTo GoNext
                                        End If
                                    ElseIf aaaX(k) > aaaX(k + 1) And aaaX(k) >= aaaX(4) And aaaX(4) >= aaaX(k + 1) Then
                                        If aaaY(k) <= aaaY(k + 1) And aaaY(k) <= aaaY(4) And aaaY(4) < aaaY(k + 1) Then
                                            GoTo P12Line
                                        ElseIf aaaY(k) > aaaY(k + 1) And aaaY(k) > aaaY(4) And aaaY(4) >= aaaY(k + 1) Then
                                            GoTo P12Line
                                        Else
                                            GoTo GoNext
                                        End If
                                    Else
                                        GoTo GoNext
                                    End If

P12Line:
                                    ' An accepted crossing is stored in the next free slot of
                                    ' bx/by.
                                    bx(i) = aaaX(4)
                                    by(i) = aaaY(4)
                                    i = i + 1
                                    ' The decision is made on the second crossing. Example: for
                                    ' the triangle (0,0), (10,0), (0,10) with WY = 5, edge 0-1 is
                                    ' horizontal and skipped, edge 1-2 crosses at (5,5) and edge
                                    ' 2-0 at (0,5). With WX = 2, the check 5 > 2 > 0 succeeds.
                                    If i = 2 Then

                                        ' WX must lie strictly between the crossings in either
                                        ' order, so a point exactly on a crossing counts as
                                        ' outside.
                                        If bx(0) <= bx(1) And bx(0) < WX And WX < bx(1) Then
                                        ElseIf bx(0) > bx(1) And bx(0) > WX And WX > bx(1) Then
                                        Else
                                            ' A miss abandons the remaining records of this
                                            ' triangle and continues with the next lower triangle
                                            ' number.
                                            GoTo GoNext3
                                        End If

                                        ' In WorkStyle 6 and 110 only the triangle number is
                                        ' recorded; the records stay in CadData.
                                        If WorkStyle = 6 Or WorkStyle = 110 Then

                                            SentakuKaku3Count = kakuNo

                                            ' For triangle 1 the records are searched for type 5
                                            ' or 51 on this Kaisu. If none is found, the selection
                                            ' falls back to the highest triangle number.
                                            If SentakuKaku3Count = 1 Then
                                                huk2 = 0
                                                For lineNo2 = 1 To LineCount
                                                    If CadData(lineNo2, 9) = 1 And CadData(lineNo2, 8) = Kaisu And (CadData(lineNo2, 0) = 5 Or CadData(lineNo2, 0) = 51) Then
                                                        huk2 = 1
                                                    End If
                                                Next
                                                If huk2 = 1 Then
                                                    SentakuKaku3Count = 1
                                                Else
                                                    SentakuKaku3Count = Kaku3Count
                                                End If
                                            End If

                                        Else

                                            ' The same triangle-1 fallback chooses which
                                            ' triangle's records are moved.
                                            kakuSel = kakuNo
                                            Select Case kakuSel
                                                Case 1
                                                    huk2 = 0
                                                    For lineNo2 = 1 To LineCount
                                                        If CadData(lineNo2, 9) = 1 And CadData(lineNo2, 8) = Kaisu And (CadData(lineNo2, 0) = 5 Or CadData(lineNo2, 0) = 51) Then
                                                            huk2 = 1
                                                        End If
                                                    Next
                                                    If huk2 = 1 Then
                                                        kakuSel = 1
                                                    Else
                                                        kakuSel = Kaku3Count
                                                    End If
                                            End Select

                                            huk2 = 0

                                            ' Every type 5 or 51 record of the chosen triangle on
                                            ' this Kaisu is copied into ItijiData from row 1
                                            ' upward, in CadData order.
                                            For lineNo2 = 1 To LineCount
                                                If CadData(lineNo2, 9) = kakuSel And CadData(lineNo2, 8) = Kaisu And (CadData(lineNo2, 0) = 5 Or CadData(lineNo2, 0) = 51) Then

                                                    huk2 = huk2 + 1

                                                    ' Columns 0 to 15 are copied, and the CadData row is
                                                    ' zeroed so that it no longer matches any triangle
                                                    ' or Kaisu filter. The vertices in aaaX/aaaY were
                                                    ' already read, so drawing below is unaffected.
                                                    For col = 0 To 15
                                                        ItijiData(huk2, col) = CadData(lineNo2, col)
                                                        CadData(lineNo2, col) = 0
                                                    Next

                                                End If
                                            Next

                                        End If

                                        ' In WorkStyle 1 the triangle is outlined in white on g
                                        ' instead of being painted.
                                        If WorkStyle = 1 Then
                                            ReDim Points(2)
                                            ' Int rounds toward negative infinity, so -2.5 becomes
                                            ' -3 and 2.5 becomes 2.
                                            P13.X = Int(Val(aaaX(0)))
                                            P13.Y = Int(Val(aaaY(0)))

                                            P23.X = Int(Val(aaaX(1)))
                                            P23.Y = Int(Val(aaaY(1)))

                                            P33.X = Int(Val(aaaX(2)))
                                            P33.Y = Int(Val(aaaY(2)))

                                            Points(0) = P13
                                            Points(1) = P23
                                            Points(2) = P33

                                            '初めの頂点と最後の頂点を結ぶ最終線のDraw
                                            g.DrawPolygon(Pens.White, Points)
                                        ElseIf WorkStyle = 4 Or WorkStyle = 5 Or WorkStyle = 6 Or WorkStyle = 110 Then
                                            ' SankakuPaint1 is given the closed four-point
                                            ' outline, with slot 3 equal to slot 0.
                                            SankakuX(0) = aaaX(0)
                                            SankakuY(0) = aaaY(0)
                                            SankakuX(1) = aaaX(1)
                                            SankakuY(1) = aaaY(1)
                                            SankakuX(2) = aaaX(2)
                                            SankakuY(2) = aaaY(2)
                                            SankakuX(3) = aaaX(3)
                                            SankakuY(3) = aaaY(3)

                                            ' The first edge, vertex 0 to vertex 1, is passed
                                            ' separately through wxx1, wyy1, wxx2 and wyy2.
                                            wxx1 = aaaX(0)
                                            wyy1 = aaaY(0)
                                            wxx2 = aaaX(1)
                                            wyy2 = aaaY(1)

                                            Call SankakuPaint1()

                                        End If


                                        ' Set to 3 on every hit, whatever the number of records
                                        ' moved into ItijiData, and read back at SentakuAlready.
                                        ItijiDataCount = 3

                                        ' Leaves both loops at once, so no lower-numbered triangle
                                        ' is tested after a hit.
                                        GoTo SentakuAlready

                                    End If
                                End If
' Reached after a skipped or rejected edge, and after the first accepted crossing, to move on to
' the next edge.
GoNext:
                                k = k + 1
                            Loop Until k > 2
                        End If

                    ElseIf WorkSentakuSyile = 10 And CadData(lineNo, 9) = kakuNo And CadData(lineNo, 8) = Kaisu And CadData(lineNo, 0) = 51 Then

                        ' Mode 10 repeats the mode 0 test on type-51 records only. It differs in
                        ' how Situmei2 is set and in the Situmei rewrite after a hit.
                        huk = huk + 1

                        If huk = 1 Then
                            aaaX(0) = Val(CadData(lineNo, 1))
                            aaaY(0) = Val(CadData(lineNo, 2))
                            aaaX(3) = Val(CadData(lineNo, 1))
                            aaaY(3) = Val(CadData(lineNo, 2))
                        ElseIf huk = 2 Then
                            aaaX(1) = Val(CadData(lineNo, 1))
                            aaaY(1) = Val(CadData(lineNo, 2))
                        Else
                            If huk = 3 Then
                                aaaX(2) = Val(CadData(lineNo, 1))
                                aaaY(2) = Val(CadData(lineNo, 2))
                            End If

                            Situmei = CadData(lineNo, 5)
                            SitumeiHyoji = CadData(lineNo, 14)
                            YukaZokuSei = CadData(lineNo, 15)


                            ' Situmei2 keeps a marker of whether column 5 was 1, because the move
                            ' below zeroes the record.
                            If CadData(lineNo, 5) = 1 Then
                                Situmei2 = "Bal"
                            Else
                                Situmei2 = ""
                            End If


                            ' Same scan line at height WY as in mode 0, giving A = 0, B = 200000
                            ' and C = -200000*WY.
                            minx = -100000
                            maxy = WY
                            maxx = 100000
                            miny = WY

                            yoko = maxx - minx
                            tate = maxy - miny

                            A = -tate
                            B = yoko
                            C = minx * maxy - maxx * miny

                            i = 0
                            k = 0

                            Do

                                p = aaaX(k)
                                q = aaaY(k)

                                fx = aaaX(k + 1)
                                fy = aaaY(k + 1)

                                yokoK = fx - p
                                tateK = fy - q

                                D = -tateK
                                E = yokoK
                                F = p * fy - fx * q

                                ss = A * E - B * D
                                If Math.Abs(ss) < 0.000001 Then
                                    '点はひとつくらいだろ
                                Else
                                    ' Same one-decimal truncation toward zero of the crossing as
                                    ' in mode 0.
                                    aaaX(4) = Fix((B * F - E * C) / ss * 10) / 10
                                    aaaY(4) = Fix((D * C - A * F) / ss * 10) / 10

                                    If aaaX(k) = aaaX(k + 1) Then
                                        If aaaY(k) <= aaaY(k + 1) And aaaY(k) <= aaaY(4) And aaaY(4) < aaaY(k + 1) Then
                                            GoTo P12Line7
                                        ElseIf aaaY(k) > aaaY(k + 1) And aaaY(k) > aaaY(4) And aaaY(4) >= aaaY(k + 1) Then
                                            GoTo P12Line7
                                        Else
                                            GoTo GoNext7
                                        End If
                                    ElseIf aaaX(k) <= aaaX(k + 1) And aaaX(k) <= aaaX(4) And aaaX(4) <= aaaX(k + 1) Then
                                        If aaaY(k) <= aaaY(k + 1) And aaaY(k) <= aaaY(4) And aaaY(4) < aaaY(k + 1) Then
                                            GoTo P12Line7
                                        ElseIf aaaY(k) > aaaY(k + 1) And aaaY(k) > aaaY(4) And aaaY(4) >= aaaY(k + 1) Then
                                            GoTo P12Line7
                                        Else
                                            GoTo GoNext7
                                        End If
                                    ElseIf aaaX(k) > aaaX(k + 1) And aaaX(k) >= aaaX(4) And aaaX(4) >= aaaX(k + 1) Then
                                        If aaaY(k) <= aaaY(k + 1) And aaaY(k) <= aaaY(4) And aaaY(4) < aaaY(k + 1) Then
                                            GoTo P12Line7
                                        ElseIf aaaY(k) > aaaY(k + 1) And aaaY(k) > aaaY(4) And aaaY(4) >= aaaY(k + 1) Then
                                            GoTo P12Line7
                                        Else
                                            GoTo GoNext7
                                        End If
                                    Else
                                        GoTo GoNext7
                                    End If

P12Line7:
                                    ' As in mode 0, the decision waits for the second accepted
                                    ' crossing.
                                    bx(i) = aaaX(4)
                                    by(i) = aaaY(4)
                                    i = i + 1
                                    If i = 2 Then

                                        If bx(0) <= bx(1) And bx(0) < WX And WX < bx(1) Then
                                        ElseIf bx(0) > bx(1) And bx(0) > WX And WX > bx(1) Then
                                        Else
                                            ' A miss in mode 10 likewise skips the rest of this
                                            ' triangle's records.
                                            GoTo GoNext69
                                        End If

                                        ' The selection and move logic below is identical to mode
                                        ' 0; the type test still accepts both 5 and 51, so the
                                        ' moved set is the same in either mode.
                                        If WorkStyle = 6 Or WorkStyle = 110 Then

                                            SentakuKaku3Count = kakuNo

                                            If SentakuKaku3Count = 1 Then
                                                huk2 = 0
                                                For lineNo2 = 1 To LineCount
                                                    If CadData(lineNo2, 9) = 1 And CadData(lineNo2, 8) = Kaisu And (CadData(lineNo2, 0) = 5 Or CadData(lineNo2, 0) = 51) Then
                                                        huk2 = 1
                                                    End If
                                                Next
                                                If huk2 = 1 Then
                                                    SentakuKaku3Count = 1
                                                Else
                                                    SentakuKaku3Count = Kaku3Count
                                                End If
                                            End If

                                        Else

                                            kakuSel = kakuNo
                                            Select Case kakuSel
                                                Case 1
                                                    huk2 = 0
                                                    For lineNo2 = 1 To LineCount
                                                        If CadData(lineNo2, 9) = 1 And CadData(lineNo2, 8) = Kaisu And (CadData(lineNo2, 0) = 5 Or CadData(lineNo2, 0) = 51) Then
                                                            huk2 = 1
                                                        End If
                                                    Next
                                                    If huk2 = 1 Then
                                                        kakuSel = 1
                                                    Else
                                                        kakuSel = Kaku3Count
                                                    End If
                                            End Select

                                            huk2 = 0

                                            ' Matching records are moved into ItijiData from row 1
                                            ' and zeroed in CadData, as in mode 0.
                                            For lineNo2 = 1 To LineCount
                                                If CadData(lineNo2, 9) = kakuSel And CadData(lineNo2, 8) = Kaisu And (CadData(lineNo2, 0) = 5 Or CadData(lineNo2, 0) = 51) Then

                                                    huk2 = huk2 + 1

                                                    For col = 0 To 15
                                                        ItijiData(huk2, col) = CadData(lineNo2, col)
                                                        CadData(lineNo2, col) = 0
                                                    Next

                                                End If
                                            Next

                                        End If

                                        ' WorkStyle 1 outlines the hit triangle in white, as in
                                        ' mode 0.
                                        If WorkStyle = 1 Then
                                            ReDim Points(2)
                                            P13.X = Int(Val(aaaX(0)))
                                            P13.Y = Int(Val(aaaY(0)))

                                            P23.X = Int(Val(aaaX(1)))
                                            P23.Y = Int(Val(aaaY(1)))

                                            P33.X = Int(Val(aaaX(2)))
                                            P33.Y = Int(Val(aaaY(2)))

                                            Points(0) = P13
                                            Points(1) = P23
                                            Points(2) = P33

                                            '初めの頂点と最後の頂点を結ぶ最終線のDraw
                                            g.DrawPolygon(Pens.White, Points)
                                        ElseIf WorkStyle = 4 Or WorkStyle = 5 Or WorkStyle = 6 Or WorkStyle = 110 Then
                                            ' Same closed four-point outline for SankakuPaint1 as
                                            ' in mode 0.
                                            SankakuX(0) = aaaX(0)
                                            SankakuY(0) = aaaY(0)
                                            SankakuX(1) = aaaX(1)
                                            SankakuY(1) = aaaY(1)
                                            SankakuX(2) = aaaX(2)
                                            SankakuY(2) = aaaY(2)
                                            SankakuX(3) = aaaX(3)
                                            SankakuY(3) = aaaY(3)

                                            wxx1 = aaaX(0)
                                            wyy1 = aaaY(0)
                                            wxx2 = aaaX(1)
                                            wyy2 = aaaY(1)

                                            Call SankakuPaint1()

                                        End If

                                        ' Set to 3 so that SentakuAlready reports a selection.
                                        ItijiDataCount = 3

                                        ' Situmei is replaced by "1" or an empty string, according
                                        ' to column 5 of the hit record as read before any move.
                                        If Situmei2 = "Bal" Then
                                            Situmei = "1"
                                        Else
                                            Situmei = ""
                                        End If

                                        ' Ends the search after the first hit, as in mode 0.
                                        GoTo SentakuAlready

                                    End If
                                End If
GoNext7:
                                k = k + 1
                            Loop Until k > 2
                        End If


                    End If
                Next lineNo
' Both labels sit just before Next kakuNo, so a rejected triangle ends its row scan and the next
' lower triangle number begins.
GoNext3:
GoNext69:
            Next kakuNo

        End If

        ' Reached only when no triangle contains the point. Both counters are cleared, and
        ' SentakuZumiChk is left as it was.
        SentakuKaku3Count = 0
        ItijiDataCount = 0
        Exit Sub

SentakuAlready:

        ' Reached only by the two jumps above, and each sets ItijiDataCount to 3 before jumping,
        ' so a hit marks SentakuZumiChk True.
        If ItijiDataCount = 3 Then
            SentakuZumiChk = True
        Else
            SentakuZumiChk = False
        End If

    End Sub

End Class
