' Finds building corners on the grid for each floor and checks whether wall lines leave them.
' SumibuKABE tests every crossing of the Y values in ListBox3 with the X values in ListBox4. At
' each crossing it probes the four diagonal points 300 units away against rectangle and triangle
' outlines in CadData, and stores crossings with exactly one or three inside probes in
' SumiKadoData. Each stored corner is then matched against the floor's type-4 line rows, and the
' results are tallied per floor in SumiKadoKasyo0 and SumiKadoKasyo1. ZahyoSantei1 is called once
' per floor and ZahyoSantei2 after each new YWY, before any probing.
Partial Public Class maincad
    Inherits Form

    ''' <summary>
    ''' Results are per floor. SumiKadoKasyo0(floor) counts corners with neither a horizontal nor a
    ''' vertical qualifying line, and SumiKadoKasyo1(floor) counts corners with exactly one of them.
    ''' Corners with both are not counted at all.
    ''' </summary>
    Private Sub SumibuKABE()
        '出隅・入り隅での耐力壁入力のチェック　　3/1　　ver4で使用

        Dim kx1, kx2, ky1, ky2
        Dim kx, bX1, by1, bpx, bpy As Double

        ' Two-slot store for the crossings of the horizontal probe line with one triangle's edges;
        ' r counts how many are filled.
        Dim bdx(1) As Double
        Dim bdy(1) As Double

        Dim tx1, ty1, tx2, ty2, det As Double
        Dim B, kariX, kariY As Integer
        Dim by As Integer

        Dim TureiX1, TureiX2 As Integer
        Dim INTERVAL As Double
        Dim str1 As String
        Dim str2 As String = ""
        Dim SW, ryouitenSW
        Dim aX1, aYj, aX2, aY2, bY2, sX1, sY1, sX2, sY2 As Double

        aX1 = 0
        sY1 = 0
        aX2 = 0
        bY2 = 0
        tx1 = 0
        ty1 = 0
        tx2 = 0
        ty2 = 0

        ' Tolerance for treating the determinant as zero, meaning the triangle edge is parallel to
        ' the horizontal probe line and has no single crossing.
        Dim BND As Double = 0.000001
        Dim nn As Integer
        Dim ii, r, t As Integer

        Dim kxx, p, q As Integer
        Dim kkk

        Dim x, y As Integer
        Dim uu, tosu As Integer

        ' With no CadData rows there is nothing to probe. The per-floor counters keep their
        ' earlier values, because they are reset only below this return.
        If LineCount = 0 Then Exit Sub


        ' The counters are indexed by floor number 1 to 3; index 0 is cleared but not used here.
        For B = 0 To 3
            SumiKadoKasyo0(B) = 0
            SumiKadoKasyo1(B) = 0
        Next


        SumiKMM = 0

        ' Floors 1 to 3 are processed in order. SumiKMM holds the current floor and filters every
        ' CadData lookup through column 8. The loop may end early at the bottom, depending on
        ' Kaidate.
        For nn = 1 To 3

            SumiKMM = nn

            ' Rows 1 to SumiKadoCount of SumiKadoData hold one corner each. Column 0 is X, column
            ' 1 is Y, column 2 is the number of inside probes (1 or 3), and columns 3 onward are
            ' the probe numbers in ascending order.
            For x = 0 To 101
                For y = 0 To 10
                    SumiKadoData(x, y) = 0
                Next
            Next

            SumiKadoCount = 0

            ' ZahyoSantei1 runs once per floor before the grid walk, and ZahyoSantei2 runs after
            ' each new YWY is set.
            ZahyoSantei1()

            For uu = 0 To ListBox3.Items.Count - 1
                ' List entries hold coordinates as text in the form value*10+500000. For example,
                ' "503000" gives (503000-500000)/10 = 300.
                YWY = (Val(ListBox3.Items(uu).ToString) - 500000) / 10
                ZahyoSantei2()


                For tosu = 0 To ListBox4.Items.Count - 1
                    XWX = (Val(ListBox4.Items(tosu).ToString) - 500000) / 10

                    str1 = ""

                    ' Probes the four diagonal neighbours 300 units from the crossing: 1 is (-,-),
                    ' 2 is (-,+), 3 is (+,+) and 4 is (+,-). Probes run in order, so str1 lists
                    ' the inside probes ascending, for example "124".
                    For kkk = 1 To 4
                        If kkk = 1 Then
                            kariX = XWX - 300
                            kariY = YWY - 300
                        ElseIf kkk = 2 Then
                            kariX = XWX - 300
                            kariY = YWY + 300
                        ElseIf kkk = 3 Then
                            kariX = XWX + 300
                            kariY = YWY + 300
                        ElseIf kkk = 4 Then
                            kariX = XWX + 300
                            kariY = YWY - 300
                        End If

                        kx1 = 0
                        kx2 = 0
                        ky1 = 0
                        ky2 = 0

                        ' Rectangle pass. Rectangle kxx is built from the first two type-2 rows
                        ' with that index on this floor: the first row gives X1, Y1 and Y2, and
                        ' the second gives X2. A rectangle with fewer than two such rows is
                        ' skipped by the Continue For.
                        For kxx = 1 To Kaku4Count
                            by = 0
                            For ii = 1 To LineCount
                                str2 = ""
                                ' str2 takes column 5 only when that text has no numeric value.
                                ' This lets the next test drop rows whose column 5 is "Bal", while
                                ' a numeric column 5 leaves str2 empty and the row is used.
                                If CadData(ii, 9) = kxx And CadData(ii, 8) = SumiKMM And CadData(ii, 0) = 2 And Val(CadData(ii, 5)) = 0 Then
                                    str2 = CadData(ii, 5)

                                End If

                                If CadData(ii, 9) = kxx And CadData(ii, 8) = SumiKMM And CadData(ii, 0) = 2 And Not str2 = "Bal" Then '20160508


                                    If by = 0 Then
                                        wxx1 = CadData(ii, 1)
                                        wyy1 = CadData(ii, 2)
                                        wyy2 = CadData(ii, 4)
                                        by = 1
                                    ElseIf by = 1 Then
                                        by = 2
                                        wxx2 = CadData(ii, 3)
                                        ' Two rows are enough to define the rectangle, so the row
                                        ' scan stops here and jumps to the containment test.
                                        GoTo h20100
                                    End If
                                End If
                            Next ii
                            Continue For

h20100:
                            ' Orders the bounds so that kx1 <= kx2 and ky1 <= ky2, whatever order
                            ' the rows were drawn in.
                            If (wxx1 < wxx2) Then
                                kx1 = wxx1
                                kx2 = wxx2
                            Else
                                kx2 = wxx1
                                kx1 = wxx2
                            End If

                            If wyy1 < wyy2 Then
                                ky1 = wyy1
                                ky2 = wyy2
                            Else
                                ky2 = wyy1
                                ky1 = wyy2
                            End If

                            ' Containment is strict, so a probe lying exactly on a rectangle edge
                            ' is not inside. One hit is enough for the probe, so the remaining
                            ' rectangles and all triangles are skipped.
                            If (kx1 < kariX) And (kariX < kx2) And (ky1 < kariY) And (kariY < ky2) Then

                                str1 = str1 & Trim(Str(kkk))

                                GoTo h20200

                            End If

                        Next kxx

                        ' Triangle pass, reached only when no rectangle contained the probe. A
                        ' horizontal segment at y = kariY is cut against each triangle, and the
                        ' probe is inside when its X lies strictly between the two crossings.
                        If Kaku3Count > 0 Then
                            ' The segment spans one board width in drawing units, shifted by
                            ' GentenX. For example, Width 800 and scaleFactor 0.5 give kx = 1600,
                            ' and with GentenX 0 the segment runs from X -800 to 800.
                            kx = Int(main_bord.Width / scaleFactor)
                            TureiX1 = Int(-kx / 2 - kx * GentenX)
                            TureiX2 = Int(kx / 2 - kx * GentenX)


                            For kxx = 1 To Kaku3Count
                                by = 0
                                For ii = 1 To LineCount
                                    ' Triangle vertices come from the first three type-5 rows for
                                    ' index kxx on this floor. Vertex 0 is copied into slot 3 so
                                    ' that edges 0-1, 1-2 and 2-3 close the outline.
                                    If CadData(ii, 9) = kxx And CadData(ii, 8) = SumiKMM And CadData(ii, 0) = 5 Then
                                        by = by + 1
                                        If by = 1 Then
                                            aaaX(0) = CadData(ii, 1)
                                            aaaY(0) = CadData(ii, 2)

                                            aaaX(3) = CadData(ii, 1)
                                            aaaY(3) = CadData(ii, 2)
                                        ElseIf by = 2 Then
                                            aaaX(1) = CadData(ii, 1)
                                            aaaY(1) = CadData(ii, 2)
                                        Else
                                            ' The crossing test below runs once the third vertex
                                            ' has been stored.
                                            If by = 3 Then
                                                aaaX(2) = CadData(ii, 1)
                                                aaaY(2) = CadData(ii, 2)
                                            End If

                                            aX1 = TureiX1
                                            sY1 = kariY

                                            aX2 = TureiX2
                                            bY2 = kariY

                                            ' Puts the probe line in normal form. Because the
                                            ' segment is horizontal (sY2 = 0), the normal (sX1,
                                            ' aYj) is (0, dx) and the constant INTERVAL is
                                            ' -dx*kariY.
                                            sX2 = aX2 - aX1
                                            sY2 = bY2 - sY1

                                            sX1 = -sY2

                                            aYj = sX2

                                            INTERVAL = aX1 * bY2 - aX2 * sY1

                                            r = 0

                                            For t = 0 To 2

                                                tx1 = aaaX(t)
                                                ty1 = aaaY(t)

                                                tx2 = aaaX(t + 1)
                                                ty2 = aaaY(t + 1)

                                                ' Puts the edge in the same form, with normal (bX1,
                                                ' by1) = (-dy, dx) and constant aY2 = tx1*ty2 -
                                                ' tx2*ty1.
                                                bpx = tx2 - tx1
                                                bpy = ty2 - ty1

                                                bX1 = -bpy
                                                by1 = bpx

                                                aY2 = tx1 * ty2 - tx2 * ty1

                                                ' Solves the two line equations by Cramer's rule. A
                                                ' horizontal edge gives det = 0 and is skipped.
                                                ' Example: edge (0,0)-(1000,1000) with kariY = 300
                                                ' gives det = 1000*dx and aY2 = 0, so the crossing
                                                ' is (300, 300).
                                                det = sX1 * by1 - bX1 * aYj
                                                If Math.Abs(det) < BND Then
                                                Else

                                                    ' The crossing is truncated toward zero to one
                                                    ' decimal place, so later comparisons work at 0.1
                                                    ' resolution.
                                                    aaaX(4) = Fix((aYj * aY2 - by1 * INTERVAL) / det * 10) / 10
                                                    aaaY(4) = Fix((bX1 * INTERVAL - sX1 * aY2) / det * 10) / 10

                                                    ' A vertical edge is checked on Y only; any other
                                                    ' edge needs the crossing inside both its X range
                                                    ' and its Y range. Ascending ranges include their
                                                    ' ends, while descending ranges exclude them.
                                                    If aaaX(t) = aaaX(t + 1) Then
                                                        If (aaaY(t) <= aaaY(t + 1) And aaaY(t) <= aaaY(4) And aaaY(4) <= aaaY(t + 1)) Then
                                                            GoTo omo5xx
                                                        ElseIf (aaaY(t) > aaaY(t + 1) And aaaY(t) > aaaY(4) And aaaY(4) > aaaY(t + 1)) Then
                                                            GoTo omo5xx
                                                        End If
                                                    Else
                                                        If (aaaX(t) <= aaaX(t + 1) And aaaX(t) <= aaaX(4) And aaaX(4) <= aaaX(t + 1)) Then

                                                            If (aaaY(t) <= aaaY(t + 1) And aaaY(t) <= aaaY(4) And aaaY(4) <= aaaY(t + 1)) Then
                                                                GoTo omo5xx
                                                            ElseIf (aaaY(t) > aaaY(t + 1) And aaaY(t) > aaaY(4) And aaaY(4) > aaaY(t + 1)) Then
                                                                GoTo omo5xx
                                                            End If

                                                        ElseIf (aaaX(t) > aaaX(t + 1) And aaaX(t) > aaaX(4) And aaaX(4) > aaaX(t + 1)) Then
                                                            If (aaaY(t) <= aaaY(t + 1) And aaaY(t) <= aaaY(4) And aaaY(4) <= aaaY(t + 1)) Then
                                                                GoTo omo5xx
                                                            ElseIf (aaaY(t) > aaaY(t + 1) And aaaY(t) > aaaY(4) And aaaY(4) > aaaY(t + 1)) Then
                                                                GoTo omo5xx
                                                            End If
                                                        End If
                                                    End If
                                                    GoTo goudou
omo5xx:
                                                    bdx(r) = aaaX(4)
                                                    bdy(r) = aaaY(4)
                                                    r = r + 1
                                                    ' With two crossings, the probe is inside when kariX
                                                    ' lies strictly between them, in either order. If
                                                    ' inside, the probe is marked and the remaining
                                                    ' triangles are skipped; if not, this triangle is
                                                    ' done and the next one is tried.
                                                    If r = 2 Then
                                                        If bdx(0) <= bdx(1) And bdx(0) < kariX And kariX < bdx(1) Then
                                                            str1 = str1 & Trim(Str(kkk))
                                                            GoTo h20200
                                                        ElseIf (bdx(0) > bdx(1) And bdx(0) > kariX And kariX > bdx(1)) Then
                                                            str1 = str1 & Trim(Str(kkk))
                                                            GoTo h20200

                                                        End If
                                                        GoTo h20150
                                                    End If
                                                End If
goudou:
                                            Next t
                                        End If
                                    End If
                                Next ii
h20150:
                            Next kxx
                        End If

h20200:

                    Next kkk
                    ' When the count passes 100 it is pulled back to 100 and a message is shown.
                    ' The rest of this floor's grid is skipped, but corner analysis still runs on
                    ' the kept corners.
                    If SumiKadoCount > 100 Then  '確認2016/06/08
                        SumiKadoCount = 100
                        MessageBox.Show("建物の出隅・入り隅部が、１００箇所を超えました。" + vbCr + vbCr + "自動認識した１００箇所で、計算します。", "許容値オーバー", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

                        GoTo h20300
                    End If
                    ' Only one or three inside probes make a corner; zero, two or four are
                    ' ignored. For example, str1 = "3" stores count 1 with digit 3 in column 3.
                    If Len(str1) = 1 Or Len(str1) = 3 Then
                        SumiKadoCount = SumiKadoCount + 1
                        SumiKadoData(SumiKadoCount, 0) = XWX
                        SumiKadoData(SumiKadoCount, 1) = YWY
                        SumiKadoData(SumiKadoCount, 2) = Len(str1)

                        For kxx = 1 To Len(str1)
                            ' Mid yields a one-character string, which is stored here and later
                            ' compared against numbers 2, 3 and 4.
                            SumiKadoData(SumiKadoCount, kxx + 2) = Mid(str1, kxx, 1)
                        Next kxx


                    End If
                Next tosu
            Next uu
h20300:
            ' Second phase: each stored corner is tested against this floor's type-4 line rows. SW
            ' becomes 1 for a mostly horizontal line and ryouitenSW for a mostly vertical one,
            ' each needing an endpoint at the corner and a length of at least 900.
            If SumiKadoCount > 0 Then
                For p = 1 To SumiKadoCount
                    SW = 0
                    ryouitenSW = 0

                    ' At a single-probe corner the line may leave in either direction.
                    ' Axis-aligned lines use their axis extent as length. A sloped line counts as
                    ' horizontal when its X extent exceeds its Y extent, as vertical in the
                    ' reverse case, and is measured by its Euclidean length.
                    If SumiKadoData(p, 2) = 1 Then

                        For ii = 1 To LineCount

                            If CadData(ii, 8) = SumiKMM And CadData(ii, 0) = 4 Then
                                If CadData(ii, 2) = CadData(ii, 4) And SumiKadoData(p, 1) = CadData(ii, 2) Then
                                    If SW = 0 And (SumiKadoData(p, 0) = CadData(ii, 1) Or SumiKadoData(p, 0) = CadData(ii, 3)) And Math.Abs(CadData(ii, 1) - CadData(ii, 3)) >= 900 Then
                                        SW = 1
                                    End If
                                ElseIf (SumiKadoData(p, 1) = CadData(ii, 2) Or SumiKadoData(p, 1) = CadData(ii, 4)) Then
                                    If SW = 0 And (SumiKadoData(p, 0) = CadData(ii, 1) Or SumiKadoData(p, 0) = CadData(ii, 3)) And Math.Abs(CadData(ii, 1) - CadData(ii, 3)) > Math.Abs(CadData(ii, 2) - CadData(ii, 4)) And Math.Sqrt((CadData(ii, 1) - CadData(ii, 3)) ^ 2 + (CadData(ii, 2) - CadData(ii, 4)) ^ 2) >= 900 Then
                                        SW = 1
                                    End If
                                End If

                                If CadData(ii, 1) = CadData(ii, 3) And SumiKadoData(p, 0) = CadData(ii, 1) Then
                                    If ryouitenSW = 0 And (SumiKadoData(p, 1) = CadData(ii, 2) Or SumiKadoData(p, 1) = CadData(ii, 4)) And Math.Abs(CadData(ii, 2) - CadData(ii, 4)) >= 900 Then
                                        ryouitenSW = 1
                                    End If
                                ElseIf (SumiKadoData(p, 0) = CadData(ii, 1) Or SumiKadoData(p, 0) = CadData(ii, 3)) Then
                                    If ryouitenSW = 0 And (SumiKadoData(p, 1) = CadData(ii, 2) Or SumiKadoData(p, 1) = CadData(ii, 4)) And Math.Abs(CadData(ii, 1) - CadData(ii, 3)) < Math.Abs(CadData(ii, 2) - CadData(ii, 4)) And Math.Sqrt((CadData(ii, 1) - CadData(ii, 3)) ^ 2 + (CadData(ii, 2) - CadData(ii, 4)) ^ 2) >= 900 Then
                                        ryouitenSW = 1
                                    End If
                                End If

                                ' Once both directions are found no further line can change the
                                ' outcome, so the scan stops and the tally below is skipped.
                                If SW = 1 And ryouitenSW = 1 Then GoTo h20400
                            End If

                        Next ii
                    ElseIf SumiKadoData(p, 2) = 3 Then

                        ' Finds the missing probe from the sorted digits in columns 3 to 5. "234"
                        ' gives 1, "134" gives 2, "124" gives 3, and "123" falls through to the
                        ' default of 4.
                        kkk = 4
                        For q = 3 To 5

                            If q = 3 And SumiKadoData(p, q) = 2 Then
                                kkk = 1
                                Exit For
                            ElseIf q = 4 And SumiKadoData(p, q) = 3 Then
                                kkk = 2
                                Exit For
                            ElseIf q = 5 And SumiKadoData(p, q) = 4 Then
                                kkk = 3
                                Exit For
                            End If
                        Next

                        ' At a three-probe corner each line must run from the corner along the
                        ' missing quadrant's side. For quadrant 1 (-,-), the horizontal line must
                        ' extend to smaller X (corner X greater than the far end) and the vertical
                        ' line to smaller Y.
                        If kkk = 1 Then
                            For ii = 1 To LineCount

                                If CadData(ii, 8) = SumiKMM And CadData(ii, 0) = 4 Then
                                    If CadData(ii, 2) = CadData(ii, 4) And SumiKadoData(p, 1) = CadData(ii, 2) Then
                                        If SW = 0 And ((SumiKadoData(p, 0) = CadData(ii, 1) And SumiKadoData(p, 0) > CadData(ii, 3)) Or (SumiKadoData(p, 0) = CadData(ii, 3) And SumiKadoData(p, 0) > CadData(ii, 1))) And Math.Abs(CadData(ii, 1) - CadData(ii, 3)) >= 900 Then
                                            SW = 1
                                        End If
                                    ElseIf (SumiKadoData(p, 1) = CadData(ii, 2) Or SumiKadoData(p, 1) = CadData(ii, 4)) Then
                                        If SW = 0 And ((SumiKadoData(p, 0) = CadData(ii, 1) And SumiKadoData(p, 0) > CadData(ii, 3)) Or (SumiKadoData(p, 0) = CadData(ii, 3) And SumiKadoData(p, 0) > CadData(ii, 1))) And Math.Abs(CadData(ii, 1) - CadData(ii, 3)) > Math.Abs(CadData(ii, 2) - CadData(ii, 4)) And Math.Sqrt((CadData(ii, 1) - CadData(ii, 3)) ^ 2 + (CadData(ii, 2) - CadData(ii, 4)) ^ 2) >= 900 Then
                                            SW = 1
                                        End If
                                    End If

                                    If CadData(ii, 1) = CadData(ii, 3) And SumiKadoData(p, 0) = CadData(ii, 1) Then
                                        If ryouitenSW = 0 And ((SumiKadoData(p, 1) = CadData(ii, 2) And SumiKadoData(p, 1) > CadData(ii, 4)) Or (SumiKadoData(p, 1) = CadData(ii, 4) And SumiKadoData(p, 1) > CadData(ii, 2))) And Math.Abs(CadData(ii, 2) - CadData(ii, 4)) >= 900 Then
                                            ryouitenSW = 1
                                        End If
                                    ElseIf (SumiKadoData(p, 0) = CadData(ii, 1) Or SumiKadoData(p, 0) = CadData(ii, 3)) Then
                                        If ryouitenSW = 0 And ((SumiKadoData(p, 1) = CadData(ii, 2) And SumiKadoData(p, 1) > CadData(ii, 4)) Or (SumiKadoData(p, 1) = CadData(ii, 4) And SumiKadoData(p, 1) > CadData(ii, 2))) And Math.Abs(CadData(ii, 1) - CadData(ii, 3)) < Math.Abs(CadData(ii, 2) - CadData(ii, 4)) And Math.Sqrt((CadData(ii, 1) - CadData(ii, 3)) ^ 2 + (CadData(ii, 2) - CadData(ii, 4)) ^ 2) >= 900 Then
                                            ryouitenSW = 1
                                        End If
                                    End If

                                    If SW = 1 And ryouitenSW = 1 Then GoTo h20400
                                End If

                            Next ii
                        ElseIf kkk = 2 Then
                            ' Quadrant 2 (-,+): the horizontal line must extend toward smaller X
                            ' and the vertical line toward larger Y.
                            For ii = 1 To LineCount

                                If CadData(ii, 8) = SumiKMM And CadData(ii, 0) = 4 Then
                                    If CadData(ii, 2) = CadData(ii, 4) And SumiKadoData(p, 1) = CadData(ii, 2) Then
                                        If SW = 0 And ((SumiKadoData(p, 0) = CadData(ii, 1) And SumiKadoData(p, 0) > CadData(ii, 3)) Or (SumiKadoData(p, 0) = CadData(ii, 3) And SumiKadoData(p, 0) > CadData(ii, 1))) And Math.Abs(CadData(ii, 1) - CadData(ii, 3)) >= 900 Then
                                            SW = 1
                                        End If
                                    ElseIf (SumiKadoData(p, 1) = CadData(ii, 2) Or SumiKadoData(p, 1) = CadData(ii, 4)) Then
                                        If SW = 0 And ((SumiKadoData(p, 0) = CadData(ii, 1) And SumiKadoData(p, 0) > CadData(ii, 3)) Or (SumiKadoData(p, 0) = CadData(ii, 3) And SumiKadoData(p, 0) > CadData(ii, 1))) And Math.Abs(CadData(ii, 1) - CadData(ii, 3)) > Math.Abs(CadData(ii, 2) - CadData(ii, 4)) And Math.Sqrt((CadData(ii, 1) - CadData(ii, 3)) ^ 2 + (CadData(ii, 2) - CadData(ii, 4)) ^ 2) >= 900 Then
                                            SW = 1
                                        End If
                                    End If

                                    If CadData(ii, 1) = CadData(ii, 3) And SumiKadoData(p, 0) = CadData(ii, 1) Then
                                        If ryouitenSW = 0 And ((SumiKadoData(p, 1) = CadData(ii, 2) And SumiKadoData(p, 1) < CadData(ii, 4)) Or (SumiKadoData(p, 1) = CadData(ii, 4) And SumiKadoData(p, 1) < CadData(ii, 2))) And Math.Abs(CadData(ii, 2) - CadData(ii, 4)) >= 900 Then
                                            ryouitenSW = 1
                                        End If
                                    ElseIf (SumiKadoData(p, 0) = CadData(ii, 1) Or SumiKadoData(p, 0) = CadData(ii, 3)) Then
                                        If ryouitenSW = 0 And ((SumiKadoData(p, 1) = CadData(ii, 2) And SumiKadoData(p, 1) < CadData(ii, 4)) Or (SumiKadoData(p, 1) = CadData(ii, 4) And SumiKadoData(p, 1) < CadData(ii, 2))) And Math.Abs(CadData(ii, 1) - CadData(ii, 3)) < Math.Abs(CadData(ii, 2) - CadData(ii, 4)) And Math.Sqrt((CadData(ii, 1) - CadData(ii, 3)) ^ 2 + (CadData(ii, 2) - CadData(ii, 4)) ^ 2) >= 900 Then
                                            ryouitenSW = 1
                                        End If
                                    End If

                                    If SW = 1 And ryouitenSW = 1 Then GoTo h20400
                                End If

                            Next ii
                        ElseIf kkk = 3 Then
                            ' Quadrant 3 (+,+): the horizontal line must extend toward larger X
                            ' and the vertical line toward larger Y.
                            For ii = 1 To LineCount

                                If CadData(ii, 8) = SumiKMM And CadData(ii, 0) = 4 Then
                                    If CadData(ii, 2) = CadData(ii, 4) And SumiKadoData(p, 1) = CadData(ii, 2) Then
                                        If SW = 0 And ((SumiKadoData(p, 0) = CadData(ii, 1) And SumiKadoData(p, 0) < CadData(ii, 3)) Or (SumiKadoData(p, 0) = CadData(ii, 3) And SumiKadoData(p, 0) < CadData(ii, 1))) And Math.Abs(CadData(ii, 1) - CadData(ii, 3)) >= 900 Then
                                            SW = 1
                                        End If
                                    ElseIf (SumiKadoData(p, 1) = CadData(ii, 2) Or SumiKadoData(p, 1) = CadData(ii, 4)) Then
                                        If SW = 0 And ((SumiKadoData(p, 0) = CadData(ii, 1) And SumiKadoData(p, 0) < CadData(ii, 3)) Or (SumiKadoData(p, 0) = CadData(ii, 3) And SumiKadoData(p, 0) < CadData(ii, 1))) And Math.Abs(CadData(ii, 1) - CadData(ii, 3)) > Math.Abs(CadData(ii, 2) - CadData(ii, 4)) And Math.Sqrt((CadData(ii, 1) - CadData(ii, 3)) ^ 2 + (CadData(ii, 2) - CadData(ii, 4)) ^ 2) >= 900 Then
                                            SW = 1
                                        End If
                                    End If

                                    If CadData(ii, 1) = CadData(ii, 3) And SumiKadoData(p, 0) = CadData(ii, 1) Then
                                        If ryouitenSW = 0 And ((SumiKadoData(p, 1) = CadData(ii, 2) And SumiKadoData(p, 1) < CadData(ii, 4)) Or (SumiKadoData(p, 1) = CadData(ii, 4) And SumiKadoData(p, 1) < CadData(ii, 2))) And Math.Abs(CadData(ii, 2) - CadData(ii, 4)) >= 900 Then
                                            ryouitenSW = 1
                                        End If
                                    ElseIf (SumiKadoData(p, 0) = CadData(ii, 1) Or SumiKadoData(p, 0) = CadData(ii, 3)) Then
                                        If ryouitenSW = 0 And ((SumiKadoData(p, 1) = CadData(ii, 2) And SumiKadoData(p, 1) < CadData(ii, 4)) Or (SumiKadoData(p, 1) = CadData(ii, 4) And SumiKadoData(p, 1) < CadData(ii, 2))) And Math.Abs(CadData(ii, 1) - CadData(ii, 3)) < Math.Abs(CadData(ii, 2) - CadData(ii, 4)) And Math.Sqrt((CadData(ii, 1) - CadData(ii, 3)) ^ 2 + (CadData(ii, 2) - CadData(ii, 4)) ^ 2) >= 900 Then
                                            ryouitenSW = 1
                                        End If
                                    End If

                                    If SW = 1 And ryouitenSW = 1 Then GoTo h20400
                                End If

                            Next ii

                        ElseIf kkk = 4 Then
                            ' Quadrant 4 (+,-): the horizontal line must extend toward larger X
                            ' and the vertical line toward smaller Y.
                            For ii = 1 To LineCount

                                If CadData(ii, 8) = SumiKMM And CadData(ii, 0) = 4 Then
                                    If CadData(ii, 2) = CadData(ii, 4) And SumiKadoData(p, 1) = CadData(ii, 2) Then
                                        If SW = 0 And ((SumiKadoData(p, 0) = CadData(ii, 1) And SumiKadoData(p, 0) < CadData(ii, 3)) Or (SumiKadoData(p, 0) = CadData(ii, 3) And SumiKadoData(p, 0) < CadData(ii, 1))) And Math.Abs(CadData(ii, 1) - CadData(ii, 3)) >= 900 Then
                                            SW = 1
                                        End If
                                    ElseIf (SumiKadoData(p, 1) = CadData(ii, 2) Or SumiKadoData(p, 1) = CadData(ii, 4)) Then
                                        If SW = 0 And ((SumiKadoData(p, 0) = CadData(ii, 1) And SumiKadoData(p, 0) < CadData(ii, 3)) Or (SumiKadoData(p, 0) = CadData(ii, 3) And SumiKadoData(p, 0) < CadData(ii, 1))) And Math.Abs(CadData(ii, 1) - CadData(ii, 3)) > Math.Abs(CadData(ii, 2) - CadData(ii, 4)) And Math.Sqrt((CadData(ii, 1) - CadData(ii, 3)) ^ 2 + (CadData(ii, 2) - CadData(ii, 4)) ^ 2) >= 900 Then
                                            SW = 1
                                        End If
                                    End If

                                    If CadData(ii, 1) = CadData(ii, 3) And SumiKadoData(p, 0) = CadData(ii, 1) Then
                                        If ryouitenSW = 0 And ((SumiKadoData(p, 1) = CadData(ii, 2) And SumiKadoData(p, 1) > CadData(ii, 4)) Or (SumiKadoData(p, 1) = CadData(ii, 4) And SumiKadoData(p, 1) > CadData(ii, 2))) And Math.Abs(CadData(ii, 2) - CadData(ii, 4)) >= 900 Then
                                            ryouitenSW = 1
                                        End If
                                    ElseIf (SumiKadoData(p, 0) = CadData(ii, 1) Or SumiKadoData(p, 0) = CadData(ii, 3)) Then
                                        If ryouitenSW = 0 And ((SumiKadoData(p, 1) = CadData(ii, 2) And SumiKadoData(p, 1) > CadData(ii, 4)) Or (SumiKadoData(p, 1) = CadData(ii, 4) And SumiKadoData(p, 1) > CadData(ii, 2))) And Math.Abs(CadData(ii, 1) - CadData(ii, 3)) < Math.Abs(CadData(ii, 2) - CadData(ii, 4)) And Math.Sqrt((CadData(ii, 1) - CadData(ii, 3)) ^ 2 + (CadData(ii, 2) - CadData(ii, 4)) ^ 2) >= 900 Then
                                            ryouitenSW = 1
                                        End If
                                    End If

                                    If SW = 1 And ryouitenSW = 1 Then GoTo h20400
                                End If

                            Next ii
                        End If

                    End If

                    ' Tally for this floor. Both directions found adds nothing, neither adds one
                    ' to SumiKadoKasyo0, and exactly one adds one to SumiKadoKasyo1.
                    If SW = 1 And ryouitenSW = 1 Then

                    ElseIf SW = 0 And ryouitenSW = 0 Then

                        SumiKadoKasyo0(SumiKMM) = SumiKadoKasyo0(SumiKMM) + 1

                    ElseIf SW = 1 Or ryouitenSW = 1 Then

                        SumiKadoKasyo1(SumiKMM) = SumiKadoKasyo1(SumiKMM) + 1
                    End If
h20400:

                Next p

            End If

            ' Kaidate limits the floors. A value of 0 stops after floor 1 and 1 stops after floor
            ' 2; any other value runs all three.
            If Kaidate = 0 Then Exit Sub
            If Kaidate = 1 And SumiKMM = 2 Then Exit Sub
        Next nn
    End Sub
End Class
