' Computes, for kaku 1 to 3, balcony areas that fall inside the outer quarter bands of the plan
' and accumulates them in JusikuBalMenseki: columns 0 and 1 hold the low and high X bands, columns
' 2 and 3 the low and high Y bands. The band limits sit a quarter of the MaxWidthX1/X2 or
' MaxWidthY1/Y2 span in from each end. Type-2 "Bal" segments of each group become a bounding box
' whose area inside a band counts at 0.4. Type-500 "Bal" vertices form a polygon that is clipped
' to each band and measured with the shoelace formula. After that JusokuKaitenBalconyMenseki runs,
' and then every cell is rounded to two decimals with an upward bias.
Imports System.runtime.InteropServices
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Menu
Partial Public Class maincad
    Inherits Form


    ''' <summary>
    ''' Takes its input from the shared fields CadData, LineCount, Kaku4Count, TakakuYukaCount and
    ''' the MaxWidth arrays. It also uses shared fields as scratch space (Jusoku1, jusoku2, wxx1,
    ''' wxx2, wyy1, wyy2, aaaX, aaaY, TakakuX, TakakuY, TakakuCount), so their old values are
    ''' overwritten.
    ''' </summary>
    Private Sub JusokuBalconyMenseki()
        Dim kaku As Integer
        Dim kaku4 As Integer
        Dim kaku1 As Integer
        Dim x1 As Single
        Dim x2 As Single
        Dim i As Integer
        Dim x3 As Single
        Dim dd As Single
        Dim s As Single
        Dim sx As String


        x2 = 0

        ' All 16 cells are cleared before the early exit, so a caller always sees zeros rather
        ' than stale totals. Row 0 is cleared here, but only rows 1 to 3 are added to in this
        ' method.
        For kaku4 = 0 To 3
            For kaku = 0 To 3
                JusikuBalMenseki(kaku, kaku4) = 0
            Next
        Next

        ' With neither kind of balcony group present, the method returns before
        ' JusokuKaitenBalconyMenseki runs and before the final rounding.
        If Kaku4Count = 0 And TakakuYukaCount = 0 Then Exit Sub


        For kaku = 1 To 3
            ' A zero extent gives no bands, so this kaku is skipped entirely.
            If MaxWidthX1(kaku) = MaxWidthX2(kaku) Then GoTo NextKaku

            ' Jusoku1 is a quarter of the span in from the low end and jusoku2 a quarter in from
            ' the high end. For example, X1 = 0 and X2 = 10000 give Jusoku1 = 2500 and jusoku2 =
            ' 7500, whichever of the two values is larger.
            If MaxWidthX1(kaku) < MaxWidthX2(kaku) Then
                Jusoku1 = (MaxWidthX2(kaku) - MaxWidthX1(kaku)) / 4 + MaxWidthX1(kaku)
                jusoku2 = MaxWidthX2(kaku) - (MaxWidthX2(kaku) - MaxWidthX1(kaku)) / 4
            Else
                Jusoku1 = (MaxWidthX1(kaku) - MaxWidthX2(kaku)) / 4 + MaxWidthX2(kaku)
                jusoku2 = MaxWidthX1(kaku) - (MaxWidthX1(kaku) - MaxWidthX2(kaku)) / 4
            End If


            For kaku4 = 1 To Kaku4Count
                ' kaku1 counts the matching segments of the current group, so it restarts at 0 for
                ' each group.
                kaku1 = 0

                For i = 1 To LineCount
                    sx = ""
                    ' Val is 0 for a non-numeric label, so only a text label in column 5 reaches
                    ' sx. A numeric label leaves sx empty and can never match "Bal".
                    If CadData(i, 9) = kaku4 And CadData(i, 0) = 2 And Val(CadData(i, 5)) = 0 Then
                        sx = CadData(i, 5)
                    End If

                    ' A segment counts only if it is type 2 in group kaku4, is labelled "Bal", has
                    ' column 11 equal to 0 and column 8 equal to the current kaku.
                    If CadData(i, 9) = kaku4 And CadData(i, 0) = 2 And sx = "Bal" And CadData(i, 11) = 0 And CadData(i, 8) = kaku Then

                        kaku1 = kaku1 + 1


                        If kaku1 = 1 Then
                            ' The first match seeds the bounding box from its two endpoints
                            ' (columns 1,2 and 3,4), ordered so that wxx1 <= wxx2 and wyy1 <=
                            ' wyy2.
                            If CadData(i, 1) <= CadData(i, 3) Then wxx1 = CadData(i, 1) : wxx2 = CadData(i, 3) Else wxx2 = CadData(i, 1) : wxx1 = CadData(i, 3)
                            If CadData(i, 2) <= CadData(i, 4) Then wyy1 = CadData(i, 2) : wyy2 = CadData(i, 4) Else wyy2 = CadData(i, 2) : wyy1 = CadData(i, 4)
                        ElseIf kaku1 = 2 Or kaku1 = 3 Or kaku1 = 4 Then
                            If CadData(i, 1) <= CadData(i, 3) Then
                                If wxx1 > CadData(i, 1) Then wxx1 = CadData(i, 1)
                                If wxx2 < CadData(i, 3) Then wxx2 = CadData(i, 3)
                            Else
                                If wxx1 > CadData(i, 3) Then wxx1 = CadData(i, 3)
                                If wxx2 < CadData(i, 1) Then wxx2 = CadData(i, 1)
                            End If

                            If CadData(i, 2) <= CadData(i, 4) Then
                                If wyy1 > CadData(i, 2) Then wyy1 = CadData(i, 2)
                                If wyy2 < CadData(i, 4) Then wyy2 = CadData(i, 4)
                            Else
                                If wyy1 > CadData(i, 4) Then wyy1 = CadData(i, 4)
                                If wyy2 < CadData(i, 2) Then wyy2 = CadData(i, 2)
                            End If

                            ' The box is judged only once its fourth segment arrives. A group with
                            ' fewer than four matches adds no area.
                            If kaku1 = 4 Then
                                ' A box lying wholly between the two band limits touches neither
                                ' band. Exit For leaves the line scan, so this group adds nothing
                                ' to column 0 or 1.
                                If Jusoku1 <= wxx1 And Jusoku1 <= wxx2 And jusoku2 >= wxx1 And jusoku2 >= wxx2 Then
                                    Exit For
                                ElseIf Jusoku1 > wxx1 And Jusoku1 >= wxx2 Then
                                    ' The box ends at or before Jusoku1, so its whole area counts.
                                    ' With Jusoku1 = 2500 and a box of X 1000..2000, Y 0..1000:
                                    ' 1,000,000 * 0.4 / 100 = 4000, Fix keeps 4000, and / 10000
                                    ' adds 0.4.
                                    JusikuBalMenseki(kaku, 0) = JusikuBalMenseki(kaku, 0) + Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - wyy1) * 0.4 / 100) / 10000
                                ElseIf Jusoku1 > wxx1 And Jusoku1 < wxx2 Then
                                    ' The box straddles Jusoku1, so only its width up to Jusoku1
                                    ' counts. X 2000..4000 with height 1000 gives 500 * 1000 * 0.4
                                    ' / 100 = 2000, which adds 0.2.
                                    JusikuBalMenseki(kaku, 0) = JusikuBalMenseki(kaku, 0) + Fix(Math.Abs(Jusoku1 - wxx1) * Math.Abs(wyy2 - wyy1) * 0.4 / 100) / 10000
                                End If

                                ' This mirrors the low band for the high band: a box starting at
                                ' or after jusoku2 counts in full, and one straddling it counts
                                ' from jusoku2 to wxx2. The result goes to column 1.
                                If jusoku2 <= wxx1 And jusoku2 < wxx2 Then
                                    JusikuBalMenseki(kaku, 1) = JusikuBalMenseki(kaku, 1) + Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - wyy1) * 0.4 / 100) / 10000
                                ElseIf jusoku2 > wxx1 And jusoku2 < wxx2 Then
                                    JusikuBalMenseki(kaku, 1) = JusikuBalMenseki(kaku, 1) + Fix(Math.Abs(wxx2 - jusoku2) * Math.Abs(wyy2 - wyy1) * 0.4 / 100) / 10000
                                End If
                            End If

                        End If
                    End If
                Next
            Next






NextKaku:
        Next


        ' This repeats the bounding-box pass against the Y bands. The box edges wyy1 and wyy2
        ' decide the band, the full box width is kept, and the results go to columns 2 and 3.
        For kaku = 1 To 3
            If MaxWidthY1(kaku) = MaxWidthY2(kaku) Then GoTo NextKaku2
            If MaxWidthY1(kaku) < MaxWidthY2(kaku) Then
                Jusoku1 = (MaxWidthY2(kaku) - MaxWidthY1(kaku)) / 4 + MaxWidthY1(kaku)
                jusoku2 = MaxWidthY2(kaku) - (MaxWidthY2(kaku) - MaxWidthY1(kaku)) / 4
            Else
                Jusoku1 = (MaxWidthY1(kaku) - MaxWidthY2(kaku)) / 4 + MaxWidthY2(kaku)
                jusoku2 = MaxWidthY1(kaku) - (MaxWidthY1(kaku) - MaxWidthY2(kaku)) / 4
            End If

            For kaku4 = 1 To Kaku4Count
                kaku1 = 0
                For i = 1 To LineCount
                    sx = ""
                    If CadData(i, 9) = kaku4 And CadData(i, 0) = 2 And Val(CadData(i, 5)) = 0 Then
                        sx = CadData(i, 5)
                    End If
                    If CadData(i, 9) = kaku4 And CadData(i, 0) = 2 And sx = "Bal" And CadData(i, 11) = 0 And CadData(i, 8) = kaku Then
                        kaku1 = kaku1 + 1


                        If kaku1 = 1 Then
                            If CadData(i, 1) <= CadData(i, 3) Then wxx1 = CadData(i, 1) : wxx2 = CadData(i, 3) Else wxx2 = CadData(i, 1) : wxx1 = CadData(i, 3)
                            If CadData(i, 2) <= CadData(i, 4) Then wyy1 = CadData(i, 2) : wyy2 = CadData(i, 4) Else wyy2 = CadData(i, 2) : wyy1 = CadData(i, 4)

                        ElseIf kaku1 = 2 Or kaku1 = 3 Or kaku1 = 4 Then
                            If CadData(i, 1) <= CadData(i, 3) Then
                                If wxx1 > CadData(i, 1) Then wxx1 = CadData(i, 1)
                                If wxx2 < CadData(i, 3) Then wxx2 = CadData(i, 3)
                            Else
                                If wxx1 > CadData(i, 3) Then wxx1 = CadData(i, 3)
                                If wxx2 < CadData(i, 1) Then wxx2 = CadData(i, 1)
                            End If

                            If CadData(i, 2) <= CadData(i, 4) Then
                                If wyy1 > CadData(i, 2) Then wyy1 = CadData(i, 2)
                                If wyy2 < CadData(i, 4) Then wyy2 = CadData(i, 4)
                            Else
                                If wyy1 > CadData(i, 4) Then wyy1 = CadData(i, 4)
                                If wyy2 < CadData(i, 2) Then wyy2 = CadData(i, 2)
                            End If

                            If kaku1 = 4 Then
                                ' A box wholly between the Y limits adds nothing, and Exit For
                                ' moves on to the next group.
                                If Jusoku1 <= wyy1 And Jusoku1 <= wyy2 And jusoku2 >= wyy1 And jusoku2 >= wyy2 Then
                                    Exit For
                                ElseIf Jusoku1 > wyy1 And Jusoku1 >= wyy2 Then
                                    JusikuBalMenseki(kaku, 2) = JusikuBalMenseki(kaku, 2) + Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - wyy1) * 0.4 / 100) / 10000
                                ElseIf Jusoku1 > wyy1 And Jusoku1 < wyy2 Then
                                    JusikuBalMenseki(kaku, 2) = JusikuBalMenseki(kaku, 2) + Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(Jusoku1 - wyy1) * 0.4 / 100) / 10000
                                End If

                                If jusoku2 <= wyy1 And jusoku2 < wyy2 Then
                                    JusikuBalMenseki(kaku, 3) = JusikuBalMenseki(kaku, 3) + Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - wyy1) * 0.4 / 100) / 10000
                                ElseIf jusoku2 > wyy1 And jusoku2 < wyy2 Then
                                    JusikuBalMenseki(kaku, 3) = JusikuBalMenseki(kaku, 3) + Fix(Math.Abs(wxx2 - wxx1) * Math.Abs(wyy2 - jusoku2) * 0.4 / 100) / 10000
                                End If
                            End If

                        End If
                    End If
                Next
            Next


NextKaku2:
        Next

        '鷹の巣バルコニー  ========================





        If TakakuYukaCount Then
            ' In the polygon pass, each type-500 group is clipped to a band and its exact area is
            ' added. Unlike the box pass, no 0.4 factor is applied.
            For kaku = 1 To 3
                If MaxWidthX1(kaku) = MaxWidthX2(kaku) Then GoTo NextKaku3
                If MaxWidthX1(kaku) < MaxWidthX2(kaku) Then
                    Jusoku1 = (MaxWidthX2(kaku) - MaxWidthX1(kaku)) / 4 + MaxWidthX1(kaku)
                    jusoku2 = MaxWidthX2(kaku) - (MaxWidthX2(kaku) - MaxWidthX1(kaku)) / 4
                Else
                    Jusoku1 = (MaxWidthX1(kaku) - MaxWidthX2(kaku)) / 4 + MaxWidthX2(kaku)
                    jusoku2 = MaxWidthX1(kaku) - (MaxWidthX1(kaku) - MaxWidthX2(kaku)) / 4
                End If

                For kaku4 = 1 To TakakuYukaCount
                    ' Vertices are stored from index 1, so after the scan kaku1 is the vertex
                    ' count plus one.
                    kaku1 = 1
                    For i = 1 To LineCount
                        sx = ""
                        If CadData(i, 9) = kaku4 And CadData(i, 0) = 500 And Val(CadData(i, 5)) = 0 Then
                            sx = CadData(i, 5)
                        End If

                        If CadData(i, 9) = kaku4 And CadData(i, 8) = kaku And CadData(i, 0) = 500 And sx = "Bal" Then
                            ' Only the first endpoint (columns 1,2) of each matching row becomes a
                            ' vertex, in line order. The polygon therefore depends on the rows
                            ' being stored in boundary order.
                            aaaX(kaku1) = CadData(i, 1) : aaaY(kaku1) = CadData(i, 2) : kaku1 = kaku1 + 1
                        End If
                    Next
                    ' Copying the first vertex to index kaku1 closes the ring, so the clipping
                    ' loop also sees the closing edge.
                    aaaX(kaku1) = aaaX(1) : aaaY(kaku1) = aaaY(1)


                    ' If any vertex lies at or left of Jusoku1, part of the polygon is in the low
                    ' band and it must be clipped.
                    For i = 1 To kaku1 - 1
                        If Not (Jusoku1 < aaaX(i)) Then
                            GoTo NextJ1
                        End If
                    Next

                    ' Every vertex is right of Jusoku1, so the low band gets nothing and the code
                    ' goes straight to the high-band test.
                    GoTo NextJ11

NextJ1:



                    ' This keeps the part of the polygon with X <= Jusoku1. Vertices on that side
                    ' are kept, and a point on X = Jusoku1 is inserted wherever an edge crosses
                    ' that line.
                    TakakuCount = 0
                    For i = 1 To kaku1
                        If Jusoku1 >= aaaX(i) Then
                            TakakuCount = TakakuCount + 1
                            TakakuX(TakakuCount) = aaaX(i)
                            TakakuY(TakakuCount) = aaaY(i)
                        ElseIf Jusoku1 < aaaX(i) And Jusoku1 > aaaX(i - 1) And i > 1 Then
                            TakakuCount = TakakuCount + 1
                            TakakuX(TakakuCount) = Jusoku1
                            If aaaY(i - 1) = aaaY(i) Then
                                TakakuY(TakakuCount) = aaaY(i)
                            Else
                                ' The Y value is interpolated from vertex i toward vertex i-1 and
                                ' truncated to 0.1. Example: vertex i at (3000, 0), previous
                                ' vertex at (1000, 1000) and Jusoku1 = 2500 give x3 = 500 / 2000 =
                                ' 0.25, so Y = 0 + Fix(2500) / 10 = 250.
                                x1 = Math.Abs(aaaX(i - 1) - aaaX(i)) 'x1==横幅、
                                x2 = Math.Abs(Jusoku1 - aaaX(i)) 'x2==左面からの幅
                                x3 = x2 / x1
                                dd = aaaY(i - 1) - aaaY(i) 'dd==縦幅
                                TakakuY(TakakuCount) = aaaY(i) + Fix(dd * x3 * 10) / 10
                            End If
                        End If
                        ' This If is separate from the one above, so an outside vertex whose
                        ' neighbours on both sides are inside yields two crossing points.
                        If Jusoku1 < aaaX(i) And Jusoku1 > aaaX(i + 1) And i < kaku1 Then
                            TakakuCount = TakakuCount + 1
                            TakakuX(TakakuCount) = Jusoku1
                            If aaaY(i + 1) = aaaY(i) Then
                                TakakuY(TakakuCount) = aaaY(i)
                            Else
                                x1 = Math.Abs(aaaX(i + 1) - aaaX(i)) 'x1==横幅、
                                x2 = Math.Abs(Jusoku1 - aaaX(i)) 'x2==左面からの幅
                                x3 = x2 / x1
                                dd = aaaY(i + 1) - aaaY(i) 'dd==縦幅
                                TakakuY(TakakuCount) = aaaY(i) + Fix(dd * x3 * 10) / 10
                            End If
                        End If
                    Next
                    ' This closes the clipped ring unless its last point already equals its first.
                    If TakakuX(TakakuCount) = TakakuX(1) And TakakuY(TakakuCount) = TakakuY(1) Then

                    Else
                        TakakuCount = TakakuCount + 1
                        TakakuX(TakakuCount) = TakakuX(1) : TakakuY(TakakuCount) = TakakuY(1)
                    End If

                    ' More than three points means at least three distinct corners plus the
                    ' closing copy. Anything smaller has no area.
                    If TakakuCount > 3 Then
                        s = 0
                        For i = 1 To TakakuCount - 1
                            ' This is the shoelace sum, scaled down by 1,000,000. For the square
                            ' (0,0) (1000,0) (1000,1000) (0,1000) (0,0), only the second edge
                            ' contributes: 2000 * 1000 = 2,000,000, so s = 2.
                            s = s + ((TakakuX(i + 1) + TakakuX(i)) * (TakakuY(i + 1) - TakakuY(i))) / 1000000
                        Next
                        ' Half of |s| is the area, truncated to four decimals. The square above
                        ' adds 1. The sign of s depends only on the vertex order.
                        JusikuBalMenseki(kaku, 0) = JusikuBalMenseki(kaku, 0) + (Fix(Math.Abs(s) * 10000 / 2) / 10000)

                    End If

NextJ11:
                    ' This tests whether any vertex lies at or right of jusoku2. The loop starts
                    ' at index 0 rather than 1.
                    For i = 0 To kaku1 - 1
                        If Not (jusoku2 > aaaX(i)) Then
                            GoTo NextJ2
                        End If
                    Next

                    GoTo NextJ22
NextJ2:
                    ' This mirrors the low-band clipping: it keeps the part with X >= jusoku2,
                    ' inserts crossing points on X = jusoku2, and adds the area to column 1.
                    TakakuCount = 0
                    For i = 1 To kaku1
                        If jusoku2 <= aaaX(i) Then
                            TakakuCount = TakakuCount + 1
                            TakakuX(TakakuCount) = aaaX(i)
                            TakakuY(TakakuCount) = aaaY(i)
                        ElseIf jusoku2 > aaaX(i) And jusoku2 < aaaX(i - 1) And i > 1 Then
                            TakakuCount = TakakuCount + 1
                            TakakuX(TakakuCount) = jusoku2
                            If aaaY(i - 1) = aaaY(i) Then
                                TakakuY(TakakuCount) = aaaY(i)
                            Else
                                x1 = Math.Abs(aaaX(i - 1) - aaaX(i)) 'x1==横幅、
                                x2 = Math.Abs(jusoku2 - aaaX(i)) 'x2==左面からの幅
                                x3 = x2 / x1
                                dd = aaaY(i - 1) - aaaY(i) 'dd==縦幅
                                TakakuY(TakakuCount) = aaaY(i) + Fix(dd * x3 * 10) / 10
                            End If
                        End If
                        If jusoku2 > aaaX(i) And jusoku2 < aaaX(i + 1) And i < kaku1 Then
                            TakakuCount = TakakuCount + 1
                            TakakuX(TakakuCount) = jusoku2
                            If aaaY(i + 1) = aaaY(i) Then
                                TakakuY(TakakuCount) = aaaY(i)
                            Else
                                x1 = Math.Abs(aaaX(i + 1) - aaaX(i)) 'x1==横幅、
                                x2 = Math.Abs(jusoku2 - aaaX(i)) 'x2==左面からの幅
                                x3 = x2 / x1
                                dd = aaaY(i + 1) - aaaY(i) 'dd==縦幅
                                TakakuY(TakakuCount) = aaaY(i) + Fix(dd * x3 * 10) / 10
                            End If
                        End If
                    Next
                    If TakakuX(TakakuCount) = TakakuX(1) And TakakuY(TakakuCount) = TakakuY(1) Then

                    Else
                        TakakuCount = TakakuCount + 1
                        TakakuX(TakakuCount) = TakakuX(1) : TakakuY(TakakuCount) = TakakuY(1)
                    End If

                    If TakakuCount > 3 Then
                        s = 0
                        For i = 1 To TakakuCount - 1
                            s = s + ((TakakuX(i + 1) + TakakuX(i)) * (TakakuY(i + 1) - TakakuY(i))) / 1000000
                        Next
                        JusikuBalMenseki(kaku, 1) = JusikuBalMenseki(kaku, 1) + (Fix(Math.Abs(s) * 10000 / 2) / 10000)
                    End If
NextJ22:
                Next
NextKaku3:
            Next

            ' This repeats the polygon clipping against the Y bands. Y now decides inside or
            ' outside, X is interpolated at each crossing, and the results go to columns 2 and 3.
            For kaku = 1 To 3
                If MaxWidthY1(kaku) = MaxWidthY2(kaku) Then GoTo NextKaku4

                If MaxWidthY1(kaku) < MaxWidthY2(kaku) Then
                    Jusoku1 = (MaxWidthY2(kaku) - MaxWidthY1(kaku)) / 4 + MaxWidthY1(kaku)
                    jusoku2 = MaxWidthY2(kaku) - (MaxWidthY2(kaku) - MaxWidthY1(kaku)) / 4
                Else
                    Jusoku1 = (MaxWidthY1(kaku) - MaxWidthY2(kaku)) / 4 + MaxWidthY2(kaku)
                    jusoku2 = MaxWidthY1(kaku) - (MaxWidthY1(kaku) - MaxWidthY2(kaku)) / 4
                End If


                For kaku4 = 1 To TakakuYukaCount
                    kaku1 = 1
                    For i = 1 To LineCount
                        sx = ""
                        If CadData(i, 9) = kaku4 And CadData(i, 0) = 500 And Val(CadData(i, 5)) = 0 Then
                            sx = CadData(i, 5)
                        End If
                        If CadData(i, 9) = kaku4 And CadData(i, 8) = kaku And CadData(i, 0) = 500 And sx = "Bal" Then
                            aaaX(kaku1) = CadData(i, 1) : aaaY(kaku1) = CadData(i, 2) : kaku1 = kaku1 + 1
                        End If
                    Next
                    aaaX(kaku1) = aaaX(1) : aaaY(kaku1) = aaaY(1)

                    For i = 1 To kaku1 - 1
                        ' If any vertex lies at or below Jusoku1, the polygon reaches into the low
                        ' Y band.
                        If Not (Jusoku1 < aaaY(i)) Then
                            GoTo NextJ3
                        End If
                    Next

                    GoTo NextJ33


NextJ3:
                    TakakuCount = 0
                    For i = 1 To kaku1
                        ' This keeps the vertices with Y <= Jusoku1.
                        If Jusoku1 >= aaaY(i) Then
                            TakakuCount = TakakuCount + 1
                            TakakuX(TakakuCount) = aaaX(i)
                            TakakuY(TakakuCount) = aaaY(i)
                        ElseIf Jusoku1 < aaaY(i) And Jusoku1 > aaaY(i - 1) And i > 1 Then
                            TakakuCount = TakakuCount + 1
                            TakakuY(TakakuCount) = Jusoku1
                            If aaaX(i - 1) = aaaX(i) Then
                                TakakuX(TakakuCount) = aaaX(i)
                            Else
                                ' At a crossing, X is interpolated along the edge at Y = Jusoku1
                                ' and truncated to 0.1, exactly as Y was interpolated in the X
                                ' pass.
                                x1 = Math.Abs(aaaY(i - 1) - aaaY(i)) 'x1==縦幅
                                x2 = Math.Abs(Jusoku1 - aaaY(i)) 'x2==下面からの幅
                                x3 = x2 / x1
                                dd = aaaX(i - 1) - aaaX(i) 'dd==横幅
                                TakakuX(TakakuCount) = aaaX(i) + Fix(dd * x3 * 10) / 10
                            End If
                        End If
                        If Jusoku1 < aaaY(i) And Jusoku1 > aaaY(i + 1) And i < kaku1 Then
                            TakakuCount = TakakuCount + 1
                            TakakuY(TakakuCount) = Jusoku1
                            If aaaX(i + 1) = aaaX(i) Then
                                TakakuX(TakakuCount) = aaaX(i)
                            Else
                                x1 = Math.Abs(aaaY(i + 1) - aaaY(i)) 'x1==縦幅
                                x2 = Math.Abs(Jusoku1 - aaaY(i)) 'x2==下面からの幅
                                x3 = x2 / x1
                                dd = aaaX(i + 1) - aaaX(i) 'dd==横幅
                                TakakuX(TakakuCount) = aaaX(i) + Fix(dd * x3 * 10) / 10
                            End If
                        End If
                    Next

                    If TakakuX(TakakuCount) = TakakuX(1) And TakakuY(TakakuCount) = TakakuY(1) Then
                    Else
                        TakakuCount = TakakuCount + 1
                        TakakuX(TakakuCount) = TakakuX(1) : TakakuY(TakakuCount) = TakakuY(1)
                    End If
                    If TakakuCount > 3 Then
                        s = 0
                        For i = 1 To TakakuCount - 1
                            s = s + ((TakakuX(i + 1) + TakakuX(i)) * (TakakuY(i + 1) - TakakuY(i))) / 1000000
                        Next
                        ' The clipped low-Y area accumulates in column 2.
                        JusikuBalMenseki(kaku, 2) = JusikuBalMenseki(kaku, 2) + (Fix(Math.Abs(s) * 10000 / 2) / 10000)
                    End If

NextJ33:

                    ' This tests whether any vertex lies at or above jusoku2. As in the X pass,
                    ' the loop starts at index 0.
                    For i = 0 To kaku1 - 1
                        If Not (jusoku2 > aaaY(i)) Then
                            GoTo NextJ4
                        End If
                    Next

                    GoTo NextJ44

NextJ4:
                    ' This keeps the part with Y >= jusoku2 and inserts crossing points on Y =
                    ' jusoku2.
                    TakakuCount = 0
                    For i = 1 To kaku1
                        If jusoku2 <= aaaY(i) Then
                            TakakuCount = TakakuCount + 1
                            TakakuX(TakakuCount) = aaaX(i)
                            TakakuY(TakakuCount) = aaaY(i)
                        ElseIf jusoku2 > aaaY(i) And jusoku2 < aaaY(i - 1) And i > 1 Then
                            TakakuCount = TakakuCount + 1
                            TakakuY(TakakuCount) = jusoku2
                            If aaaX(i - 1) = aaaX(i) Then
                                TakakuX(TakakuCount) = aaaX(i)
                            Else
                                x1 = Math.Abs(aaaY(i - 1) - aaaY(i)) 'x1==縦幅
                                x2 = Math.Abs(jusoku2 - aaaY(i)) 'x2==下面からの幅
                                x3 = x2 / x1
                                dd = aaaX(i - 1) - aaaX(i) 'dd==横幅
                                TakakuX(TakakuCount) = aaaX(i) + Fix(dd * x3 * 10) / 10
                            End If
                        End If
                        If jusoku2 > aaaY(i) And jusoku2 < aaaY(i + 1) And i < kaku1 Then
                            TakakuCount = TakakuCount + 1
                            TakakuY(TakakuCount) = jusoku2
                            If aaaX(i + 1) = aaaX(i) Then
                                TakakuX(TakakuCount) = aaaX(i)
                            Else
                                x1 = Math.Abs(aaaY(i + 1) - aaaY(i)) 'x1==縦幅
                                x2 = Math.Abs(jusoku2 - aaaY(i)) 'x2==下面からの幅
                                x3 = x2 / x1
                                dd = aaaX(i + 1) - aaaX(i) 'dd==横幅
                                TakakuX(TakakuCount) = aaaX(i) + Fix(dd * x3 * 10) / 10
                            End If
                        End If
                    Next
                    If TakakuX(TakakuCount) = TakakuX(1) And TakakuY(TakakuCount) = TakakuY(1) Then

                    Else
                        TakakuCount = TakakuCount + 1
                        TakakuX(TakakuCount) = TakakuX(1) : TakakuY(TakakuCount) = TakakuY(1)
                    End If

                    If TakakuCount > 3 Then
                        s = 0
                        For i = 1 To TakakuCount - 1
                            s = s + ((TakakuX(i + 1) + TakakuX(i)) * (TakakuY(i + 1) - TakakuY(i))) / 1000000
                        Next
                        ' The clipped high-Y area accumulates in column 3.
                        JusikuBalMenseki(kaku, 3) = JusikuBalMenseki(kaku, 3) + (Fix(Math.Abs(s) * 10000 / 2) / 10000)
                    End If
NextJ44:

                Next
NextKaku4:
            Next
        End If

        ' This runs after both passes and before rounding, so anything it adds to JusikuBalMenseki
        ' is rounded too.
        JusokuKaitenBalconyMenseki()


        For kaku = 0 To 3
            For kaku4 = 0 To 3
                ' Adding 0.9 before truncating to hundredths rounds up once the remainder reaches
                ' a tenth of a hundredth. For example, 0.8111 gives Fix(82.01) = 82, so 0.82,
                ' while 0.8100 gives Fix(81.9) = 81, so 0.81.
                JusikuBalMenseki(kaku, kaku4) = Fix(JusikuBalMenseki(kaku, kaku4) * 100 + 0.9) / 100
            Next
        Next


    End Sub
End Class
