Imports System.Data.OleDb
Imports System.Math
Imports System.Drawing.Printing

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    'Jusokuに基づいて算出面積を作成する
    Private Sub JusokuKoyauraMenseki()
        ' For floors 1 to 3, this sums the weighted area of each four-line rectangle that falls in
        ' the outer quarter strips of the floor's X and Y extent. Upper floors are also measured
        ' against lower floors' strips, into TA1 and TA2. ii and jj are reused as plain counters
        ' in every loop.
        Dim ii, jj, idd As Integer
        ' mnsk is a Single that starts at 0 and is set at most once per call, before any sweep
        ' runs. Every ratio-weighted rectangle is multiplied by this one value, on every floor, in
        ' all four sweeps and in both cross-floor arrays. So unlike the height weight, it does not
        ' vary from floor to floor.
        Dim mnsk As Single = 0

        ' mnsk is the weight for rectangles whose CadData(ii, 15) is 1. For example,
        ' TaiyoPanelRitu1 = 50 gives 0.5. For any YaneSyurui other than 0 or 1, mnsk stays 0 and
        ' those rectangles add nothing.
        If Module1.YaneSyurui = 0 Then
            ' The percentage becomes a fraction here. TaiyoPanelRitu1 = 100 gives a weight of 1,
            ' so a ratio-weighted rectangle counts at its full area, and 0 makes those rectangles
            ' add nothing.
            mnsk = Module1.TaiyoPanelRitu1 / 100
        ElseIf Module1.YaneSyurui = 1 Then
            ' Example for YaneSyurui 1: TaiyoPanelRitu2 = 25 gives 0.25. A 2000 × 1000 box then
            ' gives 2,000,000 × 0.25 = 500,000, then / 100 = 5000, then / 10000 = 0.5.
            mnsk = Module1.TaiyoPanelRitu2 / 100
        End If

        ' All three arrays are cleared on every call because every write below adds to the
        ' existing value. Columns 0 and 1 hold the low-X and high-X strips, and columns 2 and 3
        ' the low-Y and high-Y strips. Row 0 is cleared but never written below.
        For ii = 0 To 3
            ' The 0 to 3 bounds reach every cell the sweeps can write. Rows are floor numbers
            ' written as idd, idd + 1 or idd + 2, which never go past 3, and columns are the four
            ' strip slots.
            For jj = 0 To 3
                ' Index 3 is written in both dimensions, so each array must already be sized to at
                ' least 4 by 4 before this routine runs; otherwise this line raises an index
                ' error.
                Module1.JusikuKoyaMenseki(ii, jj) = 0
                Module1.JusikuKoyaMensekiTA1(ii, jj) = 0
                Module1.JusikuKoyaMensekiTA2(ii, jj) = 0
            Next
        Next

        ' With Kaku4Count = 0 the arrays keep the zeros set above. JusokuKaitenKoyauraMenseki and
        ' the final rounding are then not run.
        If Module1.Kaku4Count <> 0 Then
            ' In this sweep idd is both the floor matched against CadData(ii, 8) and the row
            ' written in JusikuKoyaMenseki. Each floor's own rectangles therefore land only in its
            ' own row.
            For idd = 1 To 3
                ' A floor with zero X span has no quarter strips and is skipped, leaving its X
                ' columns at 0.
                If Module1.MaxWidthX1(idd) = Module1.MaxWidthX2(idd) Then
                    ' Continue For goes straight to the next floor and leaves Jusoku1 and jusoku2
                    ' unchanged, but nothing in this iteration reads them. Example: MaxWidthX1(2)
                    ' = MaxWidthX2(2) = 5000 skips floor 2, while floors 1 and 3 are still
                    ' measured.
                    Continue For
                ElseIf Module1.MaxWidthX1(idd) < Module1.MaxWidthX2(idd) Then
                    ' Jusoku1 sits a quarter of the span in from the smaller end, and jusoku2 a
                    ' quarter in from the larger end, whichever of MaxWidthX1 and MaxWidthX2 is
                    ' smaller. Example: 0 and 8000 give 2000 and 6000, and 8000 and 0 give the
                    ' same. Jusoku1 and jusoku2 are not locals, so they keep the last values set
                    ' here after the routine ends.
                    Jusoku1 = ((Module1.MaxWidthX2(idd) - Module1.MaxWidthX1(idd)) / 4) + Module1.MaxWidthX1(idd)
                    ' Another example: MaxWidthX1 = 1000 and MaxWidthX2 = 9000 give a span of 8000
                    ' and a quarter of 2000, so Jusoku1 = 3000 and jusoku2 = 7000. Any part of a
                    ' box left of 3000 or right of 7000 is counted, even if it lies outside 1000
                    ' to 9000.
                    jusoku2 = Module1.MaxWidthX2(idd) - ((Module1.MaxWidthX2(idd) - Module1.MaxWidthX1(idd)) / 4)
                Else
                    ' For any nonzero span, this branch, like the one above, leaves Jusoku1
                    ' strictly below jusoku2. The strip tests below depend on that when they treat
                    ' Jusoku1 as the left line and jusoku2 as the right.
                    Jusoku1 = ((Module1.MaxWidthX1(idd) - Module1.MaxWidthX2(idd)) / 4) + Module1.MaxWidthX2(idd)
                    jusoku2 = Module1.MaxWidthX1(idd) - ((Module1.MaxWidthX1(idd) - Module1.MaxWidthX2(idd)) / 4)
                End If

                ' jj is compared with CadData(ii, 9). A group number with no lines on this floor
                ' never raises itz, so it adds nothing and costs only one pass over the lines.
                For jj = 1 To Module1.Kaku4Count
                    ' The = 0 initializer matters here. In VB, a local declared inside a loop body
                    ' without an initializer keeps its value from the previous iteration, so this
                    ' is what gives each group a fresh edge count.
                    Dim itz As Integer = 0

                    ' The whole line table is scanned again for every group on every floor, so the
                    ' work grows as floors × Kaku4Count × LineCount. The scan starts at 1, so row
                    ' 0 of CadData is never read.
                    For ii = 1 To Module1.LineCount
                        ' Only lines with CadData(ii, 0) = 10, CadData(ii, 11) = 0 and CadData(ii,
                        ' 8) equal to the floor idd are gathered into group jj. itz restarts at 0
                        ' for every group.
                        If Module1.CadData(ii, 9) = jj And Module1.CadData(ii, 0) = 10 And Module1.CadData(ii, 11) = 0 And Module1.CadData(ii, 8) = idd Then
                            ' itz numbers the matching lines in the order they are stored in
                            ' CadData. Which line counts as the first, the fourth or an ignored
                            ' fifth therefore depends on storage order, not on where the line sits
                            ' in the drawing.
                            itz = itz + 1

                            ' The first line sets the box with its endpoints ordered so that wxx1
                            ' <= wxx2 and wyy1 <= wyy2. Later lines only widen it, so after four
                            ' edges the box is the rectangle's extent whatever the drawing
                            ' direction. wxx1 to wyy2 are Module1 fields, so after this routine
                            ' they hold the last box processed.
                            If itz = 1 Then
                                ' Columns 1 and 3 hold the X ends of the line. Example: a line
                                ' stored from x 4000 to x 1000 gives wxx1 = 1000 and wxx2 = 4000.
                                If Module1.CadData(ii, 1) <= Module1.CadData(ii, 3) Then
                                    Module1.wxx1 = Module1.CadData(ii, 1)
                                    Module1.wxx2 = Module1.CadData(ii, 3)
                                Else
                                    Module1.wxx2 = Module1.CadData(ii, 1)
                                    Module1.wxx1 = Module1.CadData(ii, 3)
                                End If

                                ' Y is ordered separately from X, using columns 2 and 4, so a line
                                ' drawn down and to the left still leaves wyy1 <= wyy2. A
                                ' horizontal first edge gives wyy1 = wyy2 here, and the later
                                ' vertical edges supply the height.
                                If Module1.CadData(ii, 2) <= Module1.CadData(ii, 4) Then
                                    Module1.wyy1 = Module1.CadData(ii, 2)
                                    Module1.wyy2 = Module1.CadData(ii, 4)
                                Else
                                    Module1.wyy2 = Module1.CadData(ii, 2)
                                    Module1.wyy1 = Module1.CadData(ii, 4)
                                End If
                            ElseIf itz = 2 Or itz = 3 Or itz = 4 Then
                                ' Each later edge is ordered first. Its smaller end may then lower
                                ' wxx1 and its larger end may raise wxx2. Example: with the box at
                                ' X 1000 to 4000, an edge from 500 to 500 lowers wxx1 to 500 and
                                ' leaves wxx2 at 4000.
                                If Module1.CadData(ii, 1) <= Module1.CadData(ii, 3) Then
                                    If Module1.wxx1 > Module1.CadData(ii, 1) Then Module1.wxx1 = Module1.CadData(ii, 1)
                                    If Module1.wxx2 < Module1.CadData(ii, 3) Then Module1.wxx2 = Module1.CadData(ii, 3)
                                Else
                                    If Module1.wxx1 > Module1.CadData(ii, 3) Then Module1.wxx1 = Module1.CadData(ii, 3)
                                    If Module1.wxx2 < Module1.CadData(ii, 1) Then Module1.wxx2 = Module1.CadData(ii, 1)
                                End If

                                ' Y widens the same way. Example: a horizontal first edge at y 0
                                ' leaves wyy1 = wyy2 = 0. A vertical edge from y 0 to y 910 then
                                ' raises wyy2 to 910, giving the box its 910 height.
                                If Module1.CadData(ii, 2) <= Module1.CadData(ii, 4) Then
                                    If Module1.wyy1 > Module1.CadData(ii, 2) Then Module1.wyy1 = Module1.CadData(ii, 2)
                                    If Module1.wyy2 < Module1.CadData(ii, 4) Then Module1.wyy2 = Module1.CadData(ii, 4)
                                Else
                                    If Module1.wyy1 > Module1.CadData(ii, 4) Then Module1.wyy1 = Module1.CadData(ii, 4)
                                    If Module1.wyy2 < Module1.CadData(ii, 2) Then Module1.wyy2 = Module1.CadData(ii, 2)
                                End If

                                ' Area is added only when the fourth matching line arrives, once
                                ' the box is complete. A group with fewer than four matching lines
                                ' adds nothing. A fifth or later line reaches itz = 5, falls
                                ' through every branch and is ignored. The choice of weight is
                                ' read from CadData(ii, 15) of that fourth line only.
                                If itz = 4 Then
                                    ' Any value of column 15 other than 1, including 0, falls to
                                    ' the height-weighted branch below. Only a stored 1 uses mnsk.
                                    If Module1.CadData(ii, 15) = 1 Then
                                        ' Because wxx1 <= wxx2 is kept, these four tests reduce to
                                        ' Jusoku1 <= wxx1 and wxx2 <= jusoku2.
                                        If Jusoku1 <= Module1.wxx1 And Jusoku1 <= Module1.wxx2 And jusoku2 >= Module1.wxx1 And jusoku2 >= Module1.wxx2 Then
                                            ' The box lies wholly between Jusoku1 and jusoku2, so
                                            ' it is in neither outer strip. Leaving the ii loop
                                            ' only skips lines that can no longer add anything for
                                            ' this jj, since itz is already 4.
                                            Exit For
                                        ElseIf Jusoku1 > Module1.wxx1 And Jusoku1 >= Module1.wxx2 Then
                                            ' Area arithmetic: dividing by 100, truncating with
                                            ' Fix, then dividing by 10000 gives product /
                                            ' 1,000,000, cut to four decimals. Example: 1820 × 910
                                            ' = 1,656,200; × mnsk 0.5 = 828,100; / 100 = 8281; /
                                            ' 10000 = 0.8281. This branch covers a box lying
                                            ' wholly at or left of Jusoku1. A box whose right edge
                                            ' equals Jusoku1 lands here rather than in the partial
                                            ' branch.
                                            Module1.JusikuKoyaMenseki(idd, 0) = Module1.JusikuKoyaMenseki(idd, 0) + Fix(Abs((Module1.wxx2 - Module1.wxx1)) * Abs(Module1.wyy2 - Module1.wyy1) * mnsk / 100) / 10000
                                        ElseIf Jusoku1 > Module1.wxx1 And Jusoku1 < Module1.wxx2 Then
                                            ' The box straddles Jusoku1, so only the width from
                                            ' wxx1 up to Jusoku1 counts. Example with quarter
                                            ' lines at 2000 and 6000: a box from 1000 to 3000 adds
                                            ' a 1000-wide slice times its full height.
                                            Module1.JusikuKoyaMenseki(idd, 0) = Module1.JusikuKoyaMenseki(idd, 0) + Fix(Abs((Jusoku1 - Module1.wxx1)) * Abs((Module1.wyy2 - Module1.wyy1)) * mnsk / 100) / 10000
                                        End If

                                        ' The right strip is tested on its own, so a box reaching
                                        ' past both quarter lines adds to column 0 and column 1.
                                        ' Example: box 1000 to 7000 with lines at 2000 and 6000
                                        ' adds a 1000-wide slice to each. A box whose left edge
                                        ' equals jusoku2 counts in full.
                                        If jusoku2 <= Module1.wxx1 And jusoku2 < Module1.wxx2 Then
                                            ' Full right-strip case. Example with jusoku2 = 6000:
                                            ' a box from 6500 to 8000, 1000 high, with mnsk 0.5
                                            ' gives 1500 × 1000 × 0.5 = 750,000. Then / 100 = 7500
                                            ' and / 10000 = 0.75, which is added to column 1.
                                            Module1.JusikuKoyaMenseki(idd, 1) = Module1.JusikuKoyaMenseki(idd, 1) + Fix(Abs(Module1.wxx2 - Module1.wxx1) * Abs(Module1.wyy2 - Module1.wyy1) * mnsk / 100) / 10000
                                        ElseIf jusoku2 > Module1.wxx1 And jusoku2 < Module1.wxx2 Then
                                            ' The box straddles jusoku2, so only the width from
                                            ' jusoku2 to wxx2 counts.
                                            Module1.JusikuKoyaMenseki(idd, 1) = Module1.JusikuKoyaMenseki(idd, 1) + Fix(Abs(Module1.wxx2 - jusoku2) * Abs((Module1.wyy2 - Module1.wyy1)) * mnsk / 100) / 10000
                                        End If
                                    Else
                                        ' The height-weighted branch repeats the ratio branch's
                                        ' four strip tests and its Exit For; only the multiplier
                                        ' differs. A change to the strip rules has to be made in
                                        ' both branches and in each later sweep.
                                        If Jusoku1 <= Module1.wxx1 And Jusoku1 <= Module1.wxx2 And jusoku2 >= Module1.wxx1 And jusoku2 >= Module1.wxx2 Then
                                            ' Exit For ends only the innermost loop, the ii scan.
                                            ' The jj loop then goes on to the next group with a
                                            ' fresh itz.
                                            Exit For
                                        ElseIf Jusoku1 > Module1.wxx1 And Jusoku1 >= Module1.wxx2 Then
                                            ' Height weighting: the floor's MaxKoyaTakasa divided
                                            ' by 2.1. A height of 1.4 scales the area by about
                                            ' 0.667, and a height of 2.1 leaves it whole. The Fix
                                            ' step and the divisors are the same as in the ratio
                                            ' branch.
                                            Module1.JusikuKoyaMenseki(idd, 0) = Module1.JusikuKoyaMenseki(idd, 0) + Fix(Abs((Module1.wxx2 - Module1.wxx1)) * Abs(Module1.wyy2 - Module1.wyy1) * (Module1.MaxKoyaTakasa(idd) / 2.1) / 100) / 10000
                                        ElseIf Jusoku1 > Module1.wxx1 And Jusoku1 < Module1.wxx2 Then
                                            ' Partial left slice with the height weight. Example:
                                            ' Jusoku1 = 2000, a box from 1000 to 3000 that is 910
                                            ' high, and a height ratio of about 0.5 give roughly
                                            ' 1000 × 910 × 0.5 = 455,000. Then / 100 = 4550 and /
                                            ' 10000 = 0.455.
                                            Module1.JusikuKoyaMenseki(idd, 0) = Module1.JusikuKoyaMenseki(idd, 0) + Fix(Abs(Jusoku1 - Module1.wxx1) * Abs(Module1.wyy2 - Module1.wyy1) * (Module1.MaxKoyaTakasa(idd) / 2.1) / 100) / 10000
                                        End If

                                        ' The right strip is checked after whichever left case
                                        ' applied, so under the height weight too, one box can
                                        ' feed both column 0 and column 1.
                                        If jusoku2 <= Module1.wxx1 And jusoku2 < Module1.wxx2 Then
                                            ' A box wholly at or right of jusoku2 counts its whole
                                            ' width times its whole height times the height ratio.
                                            Module1.JusikuKoyaMenseki(idd, 1) = Module1.JusikuKoyaMenseki(idd, 1) + Fix(Abs(Module1.wxx2 - Module1.wxx1) * Abs(Module1.wyy2 - Module1.wyy1) * (Module1.MaxKoyaTakasa(idd) / 2.1) / 100) / 10000
                                        ElseIf jusoku2 > Module1.wxx1 And jusoku2 < Module1.wxx2 Then
                                            ' A box straddling jusoku2 counts only wxx2 - jusoku2.
                                            ' Example: with jusoku2 = 6000, a box from 5000 to
                                            ' 9000 counts 3000 of its 4000 width.
                                            Module1.JusikuKoyaMenseki(idd, 1) = Module1.JusikuKoyaMenseki(idd, 1) + Fix(Abs(Module1.wxx2 - jusoku2) * Abs((Module1.wyy2 - Module1.wyy1)) * (Module1.MaxKoyaTakasa(idd) / 2.1) / 100) / 10000
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next
                Next
            Next

            ' Second X sweep. The quarter lines come from the lower floor idd, but the rectangles
            ' come from the floors above it. For idd = 1, floor 2 goes into TA1 row 2 and floor 3
            ' into TA1 row 3. For idd = 2, floor 3 goes into TA2 row 3. If floor idd has zero X
            ' span, those upper-floor rows stay 0 even when the upper floors have rectangles.
            For idd = 1 To 2
                ' idd stops at 2 in this sweep because only floors 1 and 2 have a floor above
                ' them. Floor 3's own span is not read here at all.
                If Module1.MaxWidthX1(idd) = Module1.MaxWidthX2(idd) Then
                    Continue For
                ElseIf Module1.MaxWidthX1(idd) < Module1.MaxWidthX2(idd) Then
                    ' The quarter lines are recomputed from the lower floor's MaxWidthX, replacing
                    ' whatever the first sweep left in Jusoku1 and jusoku2. Example: floor 1 from
                    ' 0 to 10000 gives 2500 and 7500. Floor-2 boxes are then cut at those lines
                    ' even when floor 2 is narrower.
                    Jusoku1 = ((Module1.MaxWidthX2(idd) - Module1.MaxWidthX1(idd)) / 4) + Module1.MaxWidthX1(idd)
                    jusoku2 = Module1.MaxWidthX2(idd) - ((Module1.MaxWidthX2(idd) - Module1.MaxWidthX1(idd)) / 4)
                Else
                    ' Reversed ends give the same pair here too, so a floor recorded right to left
                    ' still has Jusoku1 below jusoku2.
                    Jusoku1 = ((Module1.MaxWidthX1(idd) - Module1.MaxWidthX2(idd)) / 4) + Module1.MaxWidthX2(idd)
                    jusoku2 = Module1.MaxWidthX1(idd) - ((Module1.MaxWidthX1(idd) - Module1.MaxWidthX2(idd)) / 4)
                End If

                ' For idd = 1, each group is checked for floor-2 and floor-3 lines in the same ii
                ' pass, not in one pass per upper floor.
                For jj = 1 To Module1.Kaku4Count
                    ' Both the floor-2 branch and the floor-3 branch below increase this one itz.
                    ' For idd = 1 it therefore counts a group's lines on either upper floor
                    ' together, and the fourth such line is the one that triggers the area step.
                    Dim itz As Integer = 0

                    ' Only lines whose CadData(ii, 8) is above idd can pass the filters in this
                    ' loop. Lines on floor idd itself match no branch and are passed over.
                    For ii = 1 To Module1.LineCount
                        ' For idd = 1, both upper floors are handled in one pass over the lines.
                        ' Each branch writes its own TA1 row.
                        If idd = 1 Then
                            ' Floor-2 rectangles are tested against floor 1's quarter lines. The
                            ' height weight below uses MaxKoyaTakasa(idd + 1), the rectangle's own
                            ' floor, not the floor that supplied the quarter lines.
                            If Module1.CadData(ii, 9) = jj And Module1.CadData(ii, 0) = 10 And Module1.CadData(ii, 11) = 0 And Module1.CadData(ii, 8) = idd + 1 Then
                                ' Edges of floor-2 rectangles build the same Module1 box, wxx1 to
                                ' wyy2, that every other sweep and branch reuses. At this point it
                                ' holds only what this group's matching lines have set since itz
                                ' was 1.
                                itz = itz + 1

                                ' The first matching edge resets the box outright, discarding
                                ' whatever the previous group or sweep left in wxx1 to wyy2.
                                If itz = 1 Then
                                    If Module1.CadData(ii, 1) <= Module1.CadData(ii, 3) Then
                                        Module1.wxx1 = Module1.CadData(ii, 1)
                                        Module1.wxx2 = Module1.CadData(ii, 3)
                                    Else
                                        Module1.wxx2 = Module1.CadData(ii, 1)
                                        Module1.wxx1 = Module1.CadData(ii, 3)
                                    End If

                                    If Module1.CadData(ii, 2) <= Module1.CadData(ii, 4) Then
                                        Module1.wyy1 = Module1.CadData(ii, 2)
                                        Module1.wyy2 = Module1.CadData(ii, 4)
                                    Else
                                        Module1.wyy2 = Module1.CadData(ii, 2)
                                        Module1.wyy1 = Module1.CadData(ii, 4)
                                    End If
                                ElseIf itz = 2 Or itz = 3 Or itz = 4 Then
                                    ' Later edges widen the box by the same min and max rule as in
                                    ' the single-floor sweep.
                                    If Module1.CadData(ii, 1) <= Module1.CadData(ii, 3) Then
                                        If Module1.wxx1 > Module1.CadData(ii, 1) Then Module1.wxx1 = Module1.CadData(ii, 1)
                                        If Module1.wxx2 < Module1.CadData(ii, 3) Then Module1.wxx2 = Module1.CadData(ii, 3)
                                    Else
                                        If Module1.wxx1 > Module1.CadData(ii, 3) Then Module1.wxx1 = Module1.CadData(ii, 3)
                                        If Module1.wxx2 < Module1.CadData(ii, 1) Then Module1.wxx2 = Module1.CadData(ii, 1)
                                    End If

                                    If Module1.CadData(ii, 2) <= Module1.CadData(ii, 4) Then
                                        If Module1.wyy1 > Module1.CadData(ii, 2) Then Module1.wyy1 = Module1.CadData(ii, 2)
                                        If Module1.wyy2 < Module1.CadData(ii, 4) Then Module1.wyy2 = Module1.CadData(ii, 4)
                                    Else
                                        If Module1.wyy1 > Module1.CadData(ii, 4) Then Module1.wyy1 = Module1.CadData(ii, 4)
                                        If Module1.wyy2 < Module1.CadData(ii, 2) Then Module1.wyy2 = Module1.CadData(ii, 2)
                                    End If

                                    ' The finished box is tested against floor 1's quarter lines,
                                    ' but its area goes to TA1 row idd + 1, which is row 2. This
                                    ' keeps it apart from floor 2's own totals in
                                    ' JusikuKoyaMenseki.
                                    If itz = 4 Then
                                        ' The ratio weight is the same mnsk used on every floor.
                                        ' The other branch below uses floor 2's height.
                                        If Module1.CadData(ii, 15) = 1 Then
                                            If Jusoku1 <= Module1.wxx1 And Jusoku1 <= Module1.wxx2 And jusoku2 >= Module1.wxx1 And jusoku2 >= Module1.wxx2 Then
                                                ' Leaving the ii loop here also stops this pass's
                                                ' scan for the group's floor-3 lines, because both
                                                ' branches share the one loop.
                                                Exit For
                                            ElseIf Jusoku1 > Module1.wxx1 And Jusoku1 >= Module1.wxx2 Then
                                                ' Floor-2 rectangle cut by floor 1's X strips, with
                                                ' the ratio weight. Same arithmetic as the
                                                ' single-floor sweep.
                                                Module1.JusikuKoyaMensekiTA1(idd + 1, 0) = Module1.JusikuKoyaMensekiTA1(idd + 1, 0) + Fix(Abs((Module1.wxx2 - Module1.wxx1)) * Abs(Module1.wyy2 - Module1.wyy1) * mnsk / 100) / 10000
                                            ElseIf Jusoku1 > Module1.wxx1 And Jusoku1 < Module1.wxx2 Then
                                                ' Example: Jusoku1 = 2500 from floor 1, and a
                                                ' floor-2 box from 2000 to 4000, 1000 high, with
                                                ' mnsk 0.5. That gives 500 × 1000 × 0.5 = 250,000,
                                                ' then / 100 = 2500 and / 10000 = 0.25, added to TA1
                                                ' row 2, column 0.
                                                Module1.JusikuKoyaMensekiTA1(idd + 1, 0) = Module1.JusikuKoyaMensekiTA1(idd + 1, 0) + Fix(Abs((Jusoku1 - Module1.wxx1)) * Abs((Module1.wyy2 - Module1.wyy1)) * mnsk / 100) / 10000
                                            End If

                                            ' As in the first sweep, the right strip is tested on
                                            ' its own after the left one.
                                            If jusoku2 <= Module1.wxx1 And jusoku2 < Module1.wxx2 Then
                                                ' Example: jusoku2 = 7500, and a floor-2 box from
                                                ' 8000 to 9000, 2000 high, with mnsk 0.5. That gives
                                                ' 1000 × 2000 × 0.5 = 1,000,000, then / 100 = 10,000
                                                ' and / 10000 = 1, added to TA1 row 2, column 1.
                                                Module1.JusikuKoyaMensekiTA1(idd + 1, 1) = Module1.JusikuKoyaMensekiTA1(idd + 1, 1) + Fix(Abs(Module1.wxx2 - Module1.wxx1) * Abs(Module1.wyy2 - Module1.wyy1) * mnsk / 100) / 10000
                                            ElseIf jusoku2 > Module1.wxx1 And jusoku2 < Module1.wxx2 Then
                                                Module1.JusikuKoyaMensekiTA1(idd + 1, 1) = Module1.JusikuKoyaMensekiTA1(idd + 1, 1) + Fix(Abs(Module1.wxx2 - jusoku2) * Abs((Module1.wyy2 - Module1.wyy1)) * mnsk / 100) / 10000
                                            End If
                                        Else
                                            ' These height-weighted tests mirror the ratio tests
                                            ' above, including leaving the ii loop when the box
                                            ' lies between the quarter lines.
                                            If Jusoku1 <= Module1.wxx1 And Jusoku1 <= Module1.wxx2 And jusoku2 >= Module1.wxx1 And jusoku2 >= Module1.wxx2 Then
                                                Exit For
                                            ElseIf Jusoku1 > Module1.wxx1 And Jusoku1 >= Module1.wxx2 Then
                                                ' The height weight comes from floor idd + 1, the
                                                ' rectangle's floor.
                                                Module1.JusikuKoyaMensekiTA1(idd + 1, 0) = Module1.JusikuKoyaMensekiTA1(idd + 1, 0) + Fix(Abs((Module1.wxx2 - Module1.wxx1)) * Abs(Module1.wyy2 - Module1.wyy1) * (Module1.MaxKoyaTakasa(idd + 1) / 2.1) / 100) / 10000
                                            ElseIf Jusoku1 > Module1.wxx1 And Jusoku1 < Module1.wxx2 Then
                                                ' For a floor-2 box straddling floor 1's left
                                                ' quarter line, only Jusoku1 - wxx1 of its width
                                                ' counts, scaled by floor 2's height over 2.1.
                                                Module1.JusikuKoyaMensekiTA1(idd + 1, 0) = Module1.JusikuKoyaMensekiTA1(idd + 1, 0) + Fix(Abs(Jusoku1 - Module1.wxx1) * Abs(Module1.wyy2 - Module1.wyy1) * (Module1.MaxKoyaTakasa(idd + 1) / 2.1) / 100) / 10000
                                            End If

                                            If jusoku2 <= Module1.wxx1 And jusoku2 < Module1.wxx2 Then
                                                ' A floor-2 box wholly right of floor 1's jusoku2
                                                ' counts in full, scaled by floor 2's height ratio.
                                                Module1.JusikuKoyaMensekiTA1(idd + 1, 1) = Module1.JusikuKoyaMensekiTA1(idd + 1, 1) + Fix(Abs(Module1.wxx2 - Module1.wxx1) * Abs(Module1.wyy2 - Module1.wyy1) * (Module1.MaxKoyaTakasa(idd + 1) / 2.1) / 100) / 10000
                                            ElseIf jusoku2 > Module1.wxx1 And jusoku2 < Module1.wxx2 Then
                                                ' A box straddling jusoku2 keeps only wxx2 - jusoku2
                                                ' of its width, with the same height ratio.
                                                Module1.JusikuKoyaMensekiTA1(idd + 1, 1) = Module1.JusikuKoyaMensekiTA1(idd + 1, 1) + Fix(Abs(Module1.wxx2 - jusoku2) * Abs((Module1.wyy2 - Module1.wyy1)) * (Module1.MaxKoyaTakasa(idd + 1) / 2.1) / 100) / 10000
                                            End If
                                        End If
                                    End If
                                End If
                            ElseIf Module1.CadData(ii, 9) = jj And Module1.CadData(ii, 0) = 10 And Module1.CadData(ii, 11) = 0 And Module1.CadData(ii, 8) = idd + 2 Then
                                ' Because of ElseIf, a line is tested for floor 3 only after it
                                ' fails the floor-2 test, so each line feeds at most one branch.
                                ' It still adds to the itz it shares with the floor-2 branch.
                                itz = itz + 1

                                ' As for floor 2, the first counted edge resets the shared box.
                                If itz = 1 Then
                                    If Module1.CadData(ii, 1) <= Module1.CadData(ii, 3) Then
                                        Module1.wxx1 = Module1.CadData(ii, 1)
                                        Module1.wxx2 = Module1.CadData(ii, 3)
                                    Else
                                        Module1.wxx2 = Module1.CadData(ii, 1)
                                        Module1.wxx1 = Module1.CadData(ii, 3)
                                    End If

                                    If Module1.CadData(ii, 2) <= Module1.CadData(ii, 4) Then
                                        Module1.wyy1 = Module1.CadData(ii, 2)
                                        Module1.wyy2 = Module1.CadData(ii, 4)
                                    Else
                                        Module1.wyy2 = Module1.CadData(ii, 2)
                                        Module1.wyy1 = Module1.CadData(ii, 4)
                                    End If
                                ElseIf itz = 2 Or itz = 3 Or itz = 4 Then
                                    ' Floor-3 edges widen the box by the same min and max rule.
                                    If Module1.CadData(ii, 1) <= Module1.CadData(ii, 3) Then
                                        If Module1.wxx1 > Module1.CadData(ii, 1) Then Module1.wxx1 = Module1.CadData(ii, 1)
                                        If Module1.wxx2 < Module1.CadData(ii, 3) Then Module1.wxx2 = Module1.CadData(ii, 3)
                                    Else
                                        If Module1.wxx1 > Module1.CadData(ii, 3) Then Module1.wxx1 = Module1.CadData(ii, 3)
                                        If Module1.wxx2 < Module1.CadData(ii, 1) Then Module1.wxx2 = Module1.CadData(ii, 1)
                                    End If

                                    If Module1.CadData(ii, 2) <= Module1.CadData(ii, 4) Then
                                        If Module1.wyy1 > Module1.CadData(ii, 2) Then Module1.wyy1 = Module1.CadData(ii, 2)
                                        If Module1.wyy2 < Module1.CadData(ii, 4) Then Module1.wyy2 = Module1.CadData(ii, 4)
                                    Else
                                        If Module1.wyy1 > Module1.CadData(ii, 4) Then Module1.wyy1 = Module1.CadData(ii, 4)
                                        If Module1.wyy2 < Module1.CadData(ii, 2) Then Module1.wyy2 = Module1.CadData(ii, 2)
                                    End If

                                    ' A completed floor-3 box in this pass is measured against
                                    ' floor 1's quarter lines and written to TA1 row idd + 2,
                                    ' which is row 3.
                                    If itz = 4 Then
                                        If Module1.CadData(ii, 15) = 1 Then
                                            ' A box between floor 1's quarter lines ends the ii
                                            ' scan for this group, which also ends this pass's
                                            ' search for the group's floor-2 lines.
                                            If Jusoku1 <= Module1.wxx1 And Jusoku1 <= Module1.wxx2 And jusoku2 >= Module1.wxx1 And jusoku2 >= Module1.wxx2 Then
                                                Exit For
                                            ElseIf Jusoku1 > Module1.wxx1 And Jusoku1 >= Module1.wxx2 Then
                                                ' Floor-3 rectangle cut by floor 1's X strips, added
                                                ' to TA1 row 3.
                                                Module1.JusikuKoyaMensekiTA1(idd + 2, 0) = Module1.JusikuKoyaMensekiTA1(idd + 2, 0) + Fix(Abs((Module1.wxx2 - Module1.wxx1)) * Abs(Module1.wyy2 - Module1.wyy1) * mnsk / 100) / 10000
                                            ElseIf Jusoku1 > Module1.wxx1 And Jusoku1 < Module1.wxx2 Then
                                                ' Example: Jusoku1 = 2500, and a floor-3 box from
                                                ' 1500 to 3500, 1000 high, with mnsk 0.5. Keeping
                                                ' 1000 of its width gives 500,000, then / 100 = 5000
                                                ' and / 10000 = 0.5, added to TA1 row 3, column 0.
                                                Module1.JusikuKoyaMensekiTA1(idd + 2, 0) = Module1.JusikuKoyaMensekiTA1(idd + 2, 0) + Fix(Abs((Jusoku1 - Module1.wxx1)) * Abs((Module1.wyy2 - Module1.wyy1)) * mnsk / 100) / 10000
                                            End If

                                            If jusoku2 <= Module1.wxx1 And jusoku2 < Module1.wxx2 Then
                                                ' A floor-3 box wholly right of floor 1's jusoku2
                                                ' counts at full width and height in TA1 row 3,
                                                ' column 1.
                                                Module1.JusikuKoyaMensekiTA1(idd + 2, 1) = Module1.JusikuKoyaMensekiTA1(idd + 2, 1) + Fix(Abs(Module1.wxx2 - Module1.wxx1) * Abs(Module1.wyy2 - Module1.wyy1) * mnsk / 100) / 10000
                                            ElseIf jusoku2 > Module1.wxx1 And jusoku2 < Module1.wxx2 Then
                                                Module1.JusikuKoyaMensekiTA1(idd + 2, 1) = Module1.JusikuKoyaMensekiTA1(idd + 2, 1) + Fix(Abs(Module1.wxx2 - jusoku2) * Abs((Module1.wyy2 - Module1.wyy1)) * mnsk / 100) / 10000
                                            End If
                                        Else
                                            ' The height-weighted tests match the ratio tests
                                            ' above, so the same box placement decides the columns
                                            ' whichever weight applies.
                                            If Jusoku1 <= Module1.wxx1 And Jusoku1 <= Module1.wxx2 And jusoku2 >= Module1.wxx1 And jusoku2 >= Module1.wxx2 Then
                                                Exit For
                                            ElseIf Jusoku1 > Module1.wxx1 And Jusoku1 >= Module1.wxx2 Then
                                                ' The height weight comes from floor idd + 2, the
                                                ' rectangle's floor.
                                                Module1.JusikuKoyaMensekiTA1(idd + 2, 0) = Module1.JusikuKoyaMensekiTA1(idd + 2, 0) + Fix(Abs((Module1.wxx2 - Module1.wxx1)) * Abs(Module1.wyy2 - Module1.wyy1) * (Module1.MaxKoyaTakasa(idd + 2) / 2.1) / 100) / 10000
                                            ElseIf Jusoku1 > Module1.wxx1 And Jusoku1 < Module1.wxx2 Then
                                                ' Here the height ratio is floor 3's, read from
                                                ' MaxKoyaTakasa(idd + 2). Floor 1 supplies only the
                                                ' quarter lines.
                                                Module1.JusikuKoyaMensekiTA1(idd + 2, 0) = Module1.JusikuKoyaMensekiTA1(idd + 2, 0) + Fix(Abs(Jusoku1 - Module1.wxx1) * Abs(Module1.wyy2 - Module1.wyy1) * (Module1.MaxKoyaTakasa(idd + 2) / 2.1) / 100) / 10000
                                            End If

                                            If jusoku2 <= Module1.wxx1 And jusoku2 < Module1.wxx2 Then
                                                ' A full-width floor-3 box right of jusoku2 is
                                                ' scaled by floor 3's height over 2.1.
                                                Module1.JusikuKoyaMensekiTA1(idd + 2, 1) = Module1.JusikuKoyaMensekiTA1(idd + 2, 1) + Fix(Abs(Module1.wxx2 - Module1.wxx1) * Abs(Module1.wyy2 - Module1.wyy1) * (Module1.MaxKoyaTakasa(idd + 2) / 2.1) / 100) / 10000
                                            ElseIf jusoku2 > Module1.wxx1 And jusoku2 < Module1.wxx2 Then
                                                ' For a floor-3 box straddling floor 1's jusoku2,
                                                ' only wxx2 - jusoku2 counts, scaled by floor 3's
                                                ' height ratio.
                                                Module1.JusikuKoyaMensekiTA1(idd + 2, 1) = Module1.JusikuKoyaMensekiTA1(idd + 2, 1) + Fix(Abs(Module1.wxx2 - jusoku2) * Abs((Module1.wyy2 - Module1.wyy1)) * (Module1.MaxKoyaTakasa(idd + 2) / 2.1) / 100) / 10000
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        ElseIf idd = 2 Then
                            ' For idd = 2 only floor 3 lies above, so only idd + 1 is matched. TA2
                            ' is written only in row 3 and TA1 only in rows 2 and 3, so every
                            ' other row of both arrays keeps its cleared 0.
                            If Module1.CadData(ii, 9) = jj And Module1.CadData(ii, 0) = 10 And Module1.CadData(ii, 11) = 0 And Module1.CadData(ii, 8) = idd + 1 Then
                                ' Here itz counts floor-3 lines alone, because no other branch
                                ' runs for idd = 2.
                                itz = itz + 1

                                ' The first floor-3 edge of the group resets the box, as in the
                                ' other passes.
                                If itz = 1 Then
                                    If Module1.CadData(ii, 1) <= Module1.CadData(ii, 3) Then
                                        Module1.wxx1 = Module1.CadData(ii, 1)
                                        Module1.wxx2 = Module1.CadData(ii, 3)
                                    Else
                                        Module1.wxx2 = Module1.CadData(ii, 1)
                                        Module1.wxx1 = Module1.CadData(ii, 3)
                                    End If

                                    If Module1.CadData(ii, 2) <= Module1.CadData(ii, 4) Then
                                        Module1.wyy1 = Module1.CadData(ii, 2)
                                        Module1.wyy2 = Module1.CadData(ii, 4)
                                    Else
                                        Module1.wyy2 = Module1.CadData(ii, 2)
                                        Module1.wyy1 = Module1.CadData(ii, 4)
                                    End If
                                ElseIf itz = 2 Or itz = 3 Or itz = 4 Then
                                    If Module1.CadData(ii, 1) <= Module1.CadData(ii, 3) Then
                                        If Module1.wxx1 > Module1.CadData(ii, 1) Then Module1.wxx1 = Module1.CadData(ii, 1)
                                        If Module1.wxx2 < Module1.CadData(ii, 3) Then Module1.wxx2 = Module1.CadData(ii, 3)
                                    Else
                                        If Module1.wxx1 > Module1.CadData(ii, 3) Then Module1.wxx1 = Module1.CadData(ii, 3)
                                        If Module1.wxx2 < Module1.CadData(ii, 1) Then Module1.wxx2 = Module1.CadData(ii, 1)
                                    End If

                                    If Module1.CadData(ii, 2) <= Module1.CadData(ii, 4) Then
                                        If Module1.wyy1 > Module1.CadData(ii, 2) Then Module1.wyy1 = Module1.CadData(ii, 2)
                                        If Module1.wyy2 < Module1.CadData(ii, 4) Then Module1.wyy2 = Module1.CadData(ii, 4)
                                    Else
                                        If Module1.wyy1 > Module1.CadData(ii, 4) Then Module1.wyy1 = Module1.CadData(ii, 4)
                                        If Module1.wyy2 < Module1.CadData(ii, 2) Then Module1.wyy2 = Module1.CadData(ii, 2)
                                    End If

                                    ' The completed floor-3 box is measured against floor 2's
                                    ' quarter lines, which were computed at the top of this idd =
                                    ' 2 iteration.
                                    If itz = 4 Then
                                        If Module1.CadData(ii, 15) = 1 Then
                                            If Jusoku1 <= Module1.wxx1 And Jusoku1 <= Module1.wxx2 And jusoku2 >= Module1.wxx1 And jusoku2 >= Module1.wxx2 Then
                                                ' A box lying between floor 2's quarter lines leaves
                                                ' the ii loop, so the rest of this group's lines are
                                                ' not scanned.
                                                Exit For
                                            ElseIf Jusoku1 > Module1.wxx1 And Jusoku1 >= Module1.wxx2 Then
                                                ' Floor-3 rectangle cut by floor 2's X strips, added
                                                ' to TA2 row 3.
                                                Module1.JusikuKoyaMensekiTA2(idd + 1, 0) = Module1.JusikuKoyaMensekiTA2(idd + 1, 0) + Fix(Abs((Module1.wxx2 - Module1.wxx1)) * Abs(Module1.wyy2 - Module1.wyy1) * mnsk / 100) / 10000
                                            ElseIf Jusoku1 > Module1.wxx1 And Jusoku1 < Module1.wxx2 Then
                                                ' Example: floor 2 from 1000 to 9000 gives Jusoku1 =
                                                ' 3000. A floor-3 box from 2000 to 5000, 1000 high,
                                                ' with mnsk 0.5 keeps 1000 of its width: 500,000,
                                                ' then / 100 = 5000 and / 10000 = 0.5, into TA2 row
                                                ' 3, column 0.
                                                Module1.JusikuKoyaMensekiTA2(idd + 1, 0) = Module1.JusikuKoyaMensekiTA2(idd + 1, 0) + Fix(Abs((Jusoku1 - Module1.wxx1)) * Abs((Module1.wyy2 - Module1.wyy1)) * mnsk / 100) / 10000
                                            End If

                                            If jusoku2 <= Module1.wxx1 And jusoku2 < Module1.wxx2 Then
                                                ' A floor-3 box wholly right of floor 2's jusoku2
                                                ' adds its full area times mnsk to TA2 row 3, column
                                                ' 1.
                                                Module1.JusikuKoyaMensekiTA2(idd + 1, 1) = Module1.JusikuKoyaMensekiTA2(idd + 1, 1) + Fix(Abs(Module1.wxx2 - Module1.wxx1) * Abs(Module1.wyy2 - Module1.wyy1) * mnsk / 100) / 10000
                                            ElseIf jusoku2 > Module1.wxx1 And jusoku2 < Module1.wxx2 Then
                                                Module1.JusikuKoyaMensekiTA2(idd + 1, 1) = Module1.JusikuKoyaMensekiTA2(idd + 1, 1) + Fix(Abs(Module1.wxx2 - jusoku2) * Abs((Module1.wyy2 - Module1.wyy1)) * mnsk / 100) / 10000
                                            End If
                                        Else
                                            ' The height-weighted branch uses the same strip tests
                                            ' and exit as the ratio branch just above.
                                            If Jusoku1 <= Module1.wxx1 And Jusoku1 <= Module1.wxx2 And jusoku2 >= Module1.wxx1 And jusoku2 >= Module1.wxx2 Then
                                                Exit For
                                            ElseIf Jusoku1 > Module1.wxx1 And Jusoku1 >= Module1.wxx2 Then
                                                ' The height weight comes from floor idd + 1, which
                                                ' is floor 3 here.
                                                Module1.JusikuKoyaMensekiTA2(idd + 1, 0) = Module1.JusikuKoyaMensekiTA2(idd + 1, 0) + Fix(Abs((Module1.wxx2 - Module1.wxx1)) * Abs(Module1.wyy2 - Module1.wyy1) * (Module1.MaxKoyaTakasa(idd + 1) / 2.1) / 100) / 10000
                                            ElseIf Jusoku1 > Module1.wxx1 And Jusoku1 < Module1.wxx2 Then
                                                ' For a floor-3 box straddling floor 2's Jusoku1,
                                                ' only Jusoku1 - wxx1 counts, scaled by floor 3's
                                                ' height ratio.
                                                Module1.JusikuKoyaMensekiTA2(idd + 1, 0) = Module1.JusikuKoyaMensekiTA2(idd + 1, 0) + Fix(Abs(Jusoku1 - Module1.wxx1) * Abs(Module1.wyy2 - Module1.wyy1) * (Module1.MaxKoyaTakasa(idd + 1) / 2.1) / 100) / 10000
                                            End If

                                            If jusoku2 <= Module1.wxx1 And jusoku2 < Module1.wxx2 Then
                                                ' A full floor-3 box right of jusoku2 counts whole,
                                                ' times floor 3's height over 2.1.
                                                Module1.JusikuKoyaMensekiTA2(idd + 1, 1) = Module1.JusikuKoyaMensekiTA2(idd + 1, 1) + Fix(Abs(Module1.wxx2 - Module1.wxx1) * Abs(Module1.wyy2 - Module1.wyy1) * (Module1.MaxKoyaTakasa(idd + 1) / 2.1) / 100) / 10000
                                            ElseIf jusoku2 > Module1.wxx1 And jusoku2 < Module1.wxx2 Then
                                                ' A floor-3 box straddling jusoku2 contributes wxx2
                                                ' - jusoku2 times its height, times the height
                                                ' ratio.
                                                Module1.JusikuKoyaMensekiTA2(idd + 1, 1) = Module1.JusikuKoyaMensekiTA2(idd + 1, 1) + Fix(Abs(Module1.wxx2 - jusoku2) * Abs((Module1.wyy2 - Module1.wyy1)) * (Module1.MaxKoyaTakasa(idd + 1) / 2.1) / 100) / 10000
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next
                Next
            Next

            ' The Y sweep mirrors the X sweep. The quarter lines come from MaxWidthY, strip depths
            ' are measured on wyy, and the other side is always the full box width wxx2 - wxx1.
            ' Results go to column 2 for the low-Y strip and column 3 for the high-Y strip.
            For idd = 1 To 3
                ' A floor with zero Y span is skipped, leaving its Y columns at 0.
                If Module1.MaxWidthY1(idd) = Module1.MaxWidthY2(idd) Then
                    ' A zero Y span skips only the Y columns. The X columns already filled for
                    ' this floor are kept, so a floor can have X results and no Y results.
                    Continue For
                ElseIf Module1.MaxWidthY1(idd) < Module1.MaxWidthY2(idd) Then
                    ' Example: MaxWidthY1 = 0 and MaxWidthY2 = 6000 give a quarter of 1500, so on
                    ' the Y axis Jusoku1 = 1500 and jusoku2 = 4500.
                    Jusoku1 = ((Module1.MaxWidthY2(idd) - Module1.MaxWidthY1(idd)) / 4) + Module1.MaxWidthY1(idd)
                    jusoku2 = Module1.MaxWidthY2(idd) - ((Module1.MaxWidthY2(idd) - Module1.MaxWidthY1(idd)) / 4)
                Else
                    ' With the ends reversed, 6000 and 0, the same 1500 and 4500 result.
                    Jusoku1 = ((Module1.MaxWidthY1(idd) - Module1.MaxWidthY2(idd)) / 4) + Module1.MaxWidthY2(idd)
                    jusoku2 = Module1.MaxWidthY1(idd) - ((Module1.MaxWidthY1(idd) - Module1.MaxWidthY2(idd)) / 4)
                End If

                ' Each group's box is rebuilt from CadData rather than reused from the X sweep,
                ' since wxx1 to wyy2 keep only the last box built.
                For jj = 1 To Module1.Kaku4Count
                    ' The same in-loop initializer gives each group a fresh count in the Y sweep.
                    Dim itz As Integer = 0

                    For ii = 1 To Module1.LineCount
                        ' This is the same filter as the first X sweep, so each group's same edges
                        ' are found again in the same order.
                        If Module1.CadData(ii, 9) = jj And Module1.CadData(ii, 0) = 10 And Module1.CadData(ii, 11) = 0 And Module1.CadData(ii, 8) = idd Then
                            itz = itz + 1

                            If itz = 1 Then
                                ' The box is built exactly as in the X sweep. Both axes are
                                ' needed, because Y strips use the depth in Y times the width in
                                ' X.
                                If Module1.CadData(ii, 1) <= Module1.CadData(ii, 3) Then
                                    Module1.wxx1 = Module1.CadData(ii, 1)
                                    Module1.wxx2 = Module1.CadData(ii, 3)
                                Else
                                    Module1.wxx2 = Module1.CadData(ii, 1)
                                    Module1.wxx1 = Module1.CadData(ii, 3)
                                End If

                                If Module1.CadData(ii, 2) <= Module1.CadData(ii, 4) Then
                                    Module1.wyy1 = Module1.CadData(ii, 2)
                                    Module1.wyy2 = Module1.CadData(ii, 4)
                                Else
                                    Module1.wyy2 = Module1.CadData(ii, 2)
                                    Module1.wyy1 = Module1.CadData(ii, 4)
                                End If
                            ElseIf itz = 2 Or itz = 3 Or itz = 4 Then
                                If Module1.CadData(ii, 1) <= Module1.CadData(ii, 3) Then
                                    If Module1.wxx1 > Module1.CadData(ii, 1) Then Module1.wxx1 = Module1.CadData(ii, 1)
                                    If Module1.wxx2 < Module1.CadData(ii, 3) Then Module1.wxx2 = Module1.CadData(ii, 3)
                                Else
                                    If Module1.wxx1 > Module1.CadData(ii, 3) Then Module1.wxx1 = Module1.CadData(ii, 3)
                                    If Module1.wxx2 < Module1.CadData(ii, 1) Then Module1.wxx2 = Module1.CadData(ii, 1)
                                End If

                                If Module1.CadData(ii, 2) <= Module1.CadData(ii, 4) Then
                                    If Module1.wyy1 > Module1.CadData(ii, 2) Then Module1.wyy1 = Module1.CadData(ii, 2)
                                    If Module1.wyy2 < Module1.CadData(ii, 4) Then Module1.wyy2 = Module1.CadData(ii, 4)
                                Else
                                    If Module1.wyy1 > Module1.CadData(ii, 4) Then Module1.wyy1 = Module1.CadData(ii, 4)
                                    If Module1.wyy2 < Module1.CadData(ii, 2) Then Module1.wyy2 = Module1.CadData(ii, 2)
                                End If

                                ' From here on, the strip tests compare the quarter lines with
                                ' wyy1 and wyy2 in place of wxx1 and wxx2.
                                If itz = 4 Then
                                    ' As in the X sweep, column 15 of the fourth edge selects mnsk
                                    ' when it is 1 and the height ratio otherwise.
                                    If Module1.CadData(ii, 15) = 1 Then
                                        ' This test reduces to Jusoku1 <= wyy1 and wyy2 <=
                                        ' jusoku2. The box is then outside both Y strips.
                                        If Jusoku1 <= Module1.wyy1 And Jusoku1 <= Module1.wyy2 And jusoku2 >= Module1.wyy1 And jusoku2 >= Module1.wyy2 Then
                                            ' A box lying between the Y quarter lines ends the ii
                                            ' scan for this group.
                                            Exit For
                                        ElseIf Jusoku1 > Module1.wyy1 And Jusoku1 >= Module1.wyy2 Then
                                            ' Example: Jusoku1 = 1500, and a box from y 0 to y
                                            ' 1000 and x 0 to 2000, with mnsk 0.5. That gives
                                            ' 2,000,000 × 0.5 = 1,000,000, then / 100 = 10,000 and
                                            ' / 10000 = 1, into column 2.
                                            Module1.JusikuKoyaMenseki(idd, 2) = Module1.JusikuKoyaMenseki(idd, 2) + Fix(Abs((Module1.wxx2 - Module1.wxx1)) * Abs(Module1.wyy2 - Module1.wyy1) * mnsk / 100) / 10000
                                        ElseIf Jusoku1 > Module1.wyy1 And Jusoku1 < Module1.wyy2 Then
                                            ' The box straddles the lower Y quarter line, so its
                                            ' depth Jusoku1 - wyy1 is multiplied by the full
                                            ' width.
                                            Module1.JusikuKoyaMenseki(idd, 2) = Module1.JusikuKoyaMenseki(idd, 2) + Fix(Abs((Module1.wxx2 - Module1.wxx1)) * Abs((Jusoku1 - Module1.wyy1)) * mnsk / 100) / 10000
                                        End If

                                        ' Tested independently of the lower strip, so a tall box
                                        ' can add to both column 2 and column 3.
                                        If jusoku2 <= Module1.wyy1 And jusoku2 < Module1.wyy2 Then
                                            ' Example: jusoku2 = 4500, and a box from y 5000 to
                                            ' 6000 and 2000 wide, with mnsk 0.5, adds 1 to column
                                            ' 3 by the same arithmetic.
                                            Module1.JusikuKoyaMenseki(idd, 3) = Module1.JusikuKoyaMenseki(idd, 3) + Fix(Abs(Module1.wxx2 - Module1.wxx1) * Abs(Module1.wyy2 - Module1.wyy1) * mnsk / 100) / 10000
                                        ElseIf jusoku2 > Module1.wyy1 And jusoku2 < Module1.wyy2 Then
                                            ' The box straddles the upper Y quarter line, so wyy2
                                            ' - jusoku2 is multiplied by the full width.
                                            Module1.JusikuKoyaMenseki(idd, 3) = Module1.JusikuKoyaMenseki(idd, 3) + Fix(Abs(Module1.wxx2 - Module1.wxx1) * Abs(Module1.wyy2 - jusoku2) * mnsk / 100) / 10000
                                        End If
                                    Else
                                        ' The height-weighted Y tests mirror the ratio Y tests
                                        ' just above.
                                        If Jusoku1 <= Module1.wyy1 And Jusoku1 <= Module1.wyy2 And jusoku2 >= Module1.wyy1 And jusoku2 >= Module1.wyy2 Then
                                            Exit For
                                        ElseIf Jusoku1 > Module1.wyy1 And Jusoku1 >= Module1.wyy2 Then
                                            ' A box wholly in the low-Y strip counts in full,
                                            ' times the floor's height over 2.1.
                                            Module1.JusikuKoyaMenseki(idd, 2) = Module1.JusikuKoyaMenseki(idd, 2) + Fix(Abs((Module1.wxx2 - Module1.wxx1)) * Abs(Module1.wyy2 - Module1.wyy1) * (Module1.MaxKoyaTakasa(idd) / 2.1) / 100) / 10000
                                        ElseIf Jusoku1 > Module1.wyy1 And Jusoku1 < Module1.wyy2 Then
                                            ' For a box straddling the low-Y line, only Jusoku1 -
                                            ' wyy1 of its depth counts, times the full width and
                                            ' the height ratio.
                                            Module1.JusikuKoyaMenseki(idd, 2) = Module1.JusikuKoyaMenseki(idd, 2) + Fix(Abs((Module1.wxx2 - Module1.wxx1)) * Abs((Jusoku1 - Module1.wyy1)) * (Module1.MaxKoyaTakasa(idd) / 2.1) / 100) / 10000
                                        End If

                                        If jusoku2 <= Module1.wyy1 And jusoku2 < Module1.wyy2 Then
                                            ' A box wholly in the high-Y strip counts its full
                                            ' area, times the height ratio.
                                            Module1.JusikuKoyaMenseki(idd, 3) = Module1.JusikuKoyaMenseki(idd, 3) + Fix(Abs(Module1.wxx2 - Module1.wxx1) * Abs(Module1.wyy2 - Module1.wyy1) * (Module1.MaxKoyaTakasa(idd) / 2.1) / 100) / 10000
                                        ElseIf jusoku2 > Module1.wyy1 And jusoku2 < Module1.wyy2 Then
                                            ' For a box straddling the high-Y line, only wyy2 -
                                            ' jusoku2 of its depth counts.
                                            Module1.JusikuKoyaMenseki(idd, 3) = Module1.JusikuKoyaMenseki(idd, 3) + Fix(Abs(Module1.wxx2 - Module1.wxx1) * Abs(Module1.wyy2 - jusoku2) * (Module1.MaxKoyaTakasa(idd) / 2.1) / 100) / 10000
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next
                Next
            Next

            ' Second Y sweep, with the same floor pairing as the second X sweep. Floor 1's Y
            ' quarter lines apply to floors 2 and 3 into TA1, and floor 2's lines apply to floor 3
            ' into TA2, in columns 2 and 3.
            For idd = 1 To 2
                ' As in the second X sweep, idd stops at 2 and floor 3's own Y span is not read.
                If Module1.MaxWidthY1(idd) = Module1.MaxWidthY2(idd) Then
                    Continue For
                ElseIf Module1.MaxWidthY1(idd) < Module1.MaxWidthY2(idd) Then
                    ' The lower floor's Y span supplies the lines. Example: floor 1 from 0 to 8000
                    ' gives 2000 and 6000, and every floor-2 and floor-3 box in this pass is cut
                    ' at those lines.
                    Jusoku1 = ((Module1.MaxWidthY2(idd) - Module1.MaxWidthY1(idd)) / 4) + Module1.MaxWidthY1(idd)
                    jusoku2 = Module1.MaxWidthY2(idd) - ((Module1.MaxWidthY2(idd) - Module1.MaxWidthY1(idd)) / 4)
                Else
                    Jusoku1 = ((Module1.MaxWidthY1(idd) - Module1.MaxWidthY2(idd)) / 4) + Module1.MaxWidthY2(idd)
                    jusoku2 = Module1.MaxWidthY1(idd) - ((Module1.MaxWidthY1(idd) - Module1.MaxWidthY2(idd)) / 4)
                End If

                For jj = 1 To Module1.Kaku4Count
                    ' Fresh count per group. For idd = 1 it is shared by the floor-2 and floor-3
                    ' branches below, as in the second X sweep.
                    Dim itz As Integer = 0

                    For ii = 1 To Module1.LineCount
                        ' For idd = 1, both upper floors are handled in one pass over the lines.
                        If idd = 1 Then
                            ' Floor-2 lines are measured against floor 1's Y quarter lines in this
                            ' branch.
                            If Module1.CadData(ii, 9) = jj And Module1.CadData(ii, 0) = 10 And Module1.CadData(ii, 11) = 0 And Module1.CadData(ii, 8) = idd + 1 Then
                                itz = itz + 1

                                ' The first counted edge resets the shared box.
                                If itz = 1 Then
                                    If Module1.CadData(ii, 1) <= Module1.CadData(ii, 3) Then
                                        Module1.wxx1 = Module1.CadData(ii, 1)
                                        Module1.wxx2 = Module1.CadData(ii, 3)
                                    Else
                                        Module1.wxx2 = Module1.CadData(ii, 1)
                                        Module1.wxx1 = Module1.CadData(ii, 3)
                                    End If

                                    If Module1.CadData(ii, 2) <= Module1.CadData(ii, 4) Then
                                        Module1.wyy1 = Module1.CadData(ii, 2)
                                        Module1.wyy2 = Module1.CadData(ii, 4)
                                    Else
                                        Module1.wyy2 = Module1.CadData(ii, 2)
                                        Module1.wyy1 = Module1.CadData(ii, 4)
                                    End If
                                ElseIf itz = 2 Or itz = 3 Or itz = 4 Then
                                    If Module1.CadData(ii, 1) <= Module1.CadData(ii, 3) Then
                                        If Module1.wxx1 > Module1.CadData(ii, 1) Then Module1.wxx1 = Module1.CadData(ii, 1)
                                        If Module1.wxx2 < Module1.CadData(ii, 3) Then Module1.wxx2 = Module1.CadData(ii, 3)
                                    Else
                                        If Module1.wxx1 > Module1.CadData(ii, 3) Then Module1.wxx1 = Module1.CadData(ii, 3)
                                        If Module1.wxx2 < Module1.CadData(ii, 1) Then Module1.wxx2 = Module1.CadData(ii, 1)
                                    End If

                                    If Module1.CadData(ii, 2) <= Module1.CadData(ii, 4) Then
                                        If Module1.wyy1 > Module1.CadData(ii, 2) Then Module1.wyy1 = Module1.CadData(ii, 2)
                                        If Module1.wyy2 < Module1.CadData(ii, 4) Then Module1.wyy2 = Module1.CadData(ii, 4)
                                    Else
                                        If Module1.wyy1 > Module1.CadData(ii, 4) Then Module1.wyy1 = Module1.CadData(ii, 4)
                                        If Module1.wyy2 < Module1.CadData(ii, 2) Then Module1.wyy2 = Module1.CadData(ii, 2)
                                    End If

                                    ' A finished floor-2 box adds to TA1 row 2, columns 2 and 3.
                                    If itz = 4 Then
                                        If Module1.CadData(ii, 15) = 1 Then
                                            ' A box lying between floor 1's Y lines leaves the ii
                                            ' loop, which also ends this group's floor-3 search in
                                            ' this pass.
                                            If Jusoku1 <= Module1.wyy1 And Jusoku1 <= Module1.wyy2 And jusoku2 >= Module1.wyy1 And jusoku2 >= Module1.wyy2 Then
                                                Exit For
                                            ElseIf Jusoku1 > Module1.wyy1 And Jusoku1 >= Module1.wyy2 Then
                                                ' Floor-2 rectangle cut by floor 1's Y strips, added
                                                ' to TA1 row 2.
                                                Module1.JusikuKoyaMensekiTA1(idd + 1, 2) = Module1.JusikuKoyaMensekiTA1(idd + 1, 2) + Fix(Abs((Module1.wxx2 - Module1.wxx1)) * Abs(Module1.wyy2 - Module1.wyy1) * mnsk / 100) / 10000
                                            ElseIf Jusoku1 > Module1.wyy1 And Jusoku1 < Module1.wyy2 Then
                                                ' Example: Jusoku1 = 2000, and a floor-2 box from y
                                                ' 1000 to 3000 and 1000 wide, with mnsk 0.5. Its
                                                ' 1000 depth below the line gives 500,000, then /
                                                ' 100 = 5000 and / 10000 = 0.5, into TA1 row 2,
                                                ' column 2.
                                                Module1.JusikuKoyaMensekiTA1(idd + 1, 2) = Module1.JusikuKoyaMensekiTA1(idd + 1, 2) + Fix(Abs((Module1.wxx2 - Module1.wxx1)) * Abs((Jusoku1 - Module1.wyy1)) * mnsk / 100) / 10000
                                            End If

                                            If jusoku2 <= Module1.wyy1 And jusoku2 < Module1.wyy2 Then
                                                ' A floor-2 box wholly above floor 1's jusoku2 adds
                                                ' its full area times mnsk to TA1 row 2, column 3.
                                                Module1.JusikuKoyaMensekiTA1(idd + 1, 3) = Module1.JusikuKoyaMensekiTA1(idd + 1, 3) + Fix(Abs(Module1.wxx2 - Module1.wxx1) * Abs(Module1.wyy2 - Module1.wyy1) * mnsk / 100) / 10000
                                            ElseIf jusoku2 > Module1.wyy1 And jusoku2 < Module1.wyy2 Then
                                                Module1.JusikuKoyaMensekiTA1(idd + 1, 3) = Module1.JusikuKoyaMensekiTA1(idd + 1, 3) + Fix(Abs(Module1.wxx2 - Module1.wxx1) * Abs(Module1.wyy2 - jusoku2) * mnsk / 100) / 10000
                                            End If
                                        Else
                                            If Jusoku1 <= Module1.wyy1 And Jusoku1 <= Module1.wyy2 And jusoku2 >= Module1.wyy1 And jusoku2 >= Module1.wyy2 Then
                                                Exit For
                                            ElseIf Jusoku1 > Module1.wyy1 And Jusoku1 >= Module1.wyy2 Then
                                                ' The height ratio here comes from floor 2, the
                                                ' rectangle's floor.
                                                Module1.JusikuKoyaMensekiTA1(idd + 1, 2) = Module1.JusikuKoyaMensekiTA1(idd + 1, 2) + Fix(Abs((Module1.wxx2 - Module1.wxx1)) * Abs(Module1.wyy2 - Module1.wyy1) * (Module1.MaxKoyaTakasa(idd + 1) / 2.1) / 100) / 10000
                                            ElseIf Jusoku1 > Module1.wyy1 And Jusoku1 < Module1.wyy2 Then
                                                Module1.JusikuKoyaMensekiTA1(idd + 1, 2) = Module1.JusikuKoyaMensekiTA1(idd + 1, 2) + Fix(Abs((Module1.wxx2 - Module1.wxx1)) * Abs((Jusoku1 - Module1.wyy1)) * (Module1.MaxKoyaTakasa(idd + 1) / 2.1) / 100) / 10000
                                            End If

                                            If jusoku2 <= Module1.wyy1 And jusoku2 < Module1.wyy2 Then
                                                ' A full high-Y floor-2 box counts whole, times
                                                ' floor 2's height over 2.1.
                                                Module1.JusikuKoyaMensekiTA1(idd + 1, 3) = Module1.JusikuKoyaMensekiTA1(idd + 1, 3) + Fix(Abs(Module1.wxx2 - Module1.wxx1) * Abs(Module1.wyy2 - Module1.wyy1) * (Module1.MaxKoyaTakasa(idd + 1) / 2.1) / 100) / 10000
                                            ElseIf jusoku2 > Module1.wyy1 And jusoku2 < Module1.wyy2 Then
                                                ' For a floor-2 box straddling jusoku2, only the
                                                ' part above the line counts.
                                                Module1.JusikuKoyaMensekiTA1(idd + 1, 3) = Module1.JusikuKoyaMensekiTA1(idd + 1, 3) + Fix(Abs(Module1.wxx2 - Module1.wxx1) * Abs(Module1.wyy2 - jusoku2) * (Module1.MaxKoyaTakasa(idd + 1) / 2.1) / 100) / 10000
                                            End If
                                        End If
                                    End If
                                End If
                            ElseIf Module1.CadData(ii, 9) = jj And Module1.CadData(ii, 0) = 10 And Module1.CadData(ii, 11) = 0 And Module1.CadData(ii, 8) = idd + 2 Then
                                ' Floor-3 edges add to the same itz as the floor-2 branch in this
                                ' idd = 1 pass.
                                itz = itz + 1

                                ' The first counted floor-3 edge resets the box.
                                If itz = 1 Then
                                    If Module1.CadData(ii, 1) <= Module1.CadData(ii, 3) Then
                                        Module1.wxx1 = Module1.CadData(ii, 1)
                                        Module1.wxx2 = Module1.CadData(ii, 3)
                                    Else
                                        Module1.wxx2 = Module1.CadData(ii, 1)
                                        Module1.wxx1 = Module1.CadData(ii, 3)
                                    End If

                                    If Module1.CadData(ii, 2) <= Module1.CadData(ii, 4) Then
                                        Module1.wyy1 = Module1.CadData(ii, 2)
                                        Module1.wyy2 = Module1.CadData(ii, 4)
                                    Else
                                        Module1.wyy2 = Module1.CadData(ii, 2)
                                        Module1.wyy1 = Module1.CadData(ii, 4)
                                    End If
                                ElseIf itz = 2 Or itz = 3 Or itz = 4 Then
                                    If Module1.CadData(ii, 1) <= Module1.CadData(ii, 3) Then
                                        If Module1.wxx1 > Module1.CadData(ii, 1) Then Module1.wxx1 = Module1.CadData(ii, 1)
                                        If Module1.wxx2 < Module1.CadData(ii, 3) Then Module1.wxx2 = Module1.CadData(ii, 3)
                                    Else
                                        If Module1.wxx1 > Module1.CadData(ii, 3) Then Module1.wxx1 = Module1.CadData(ii, 3)
                                        If Module1.wxx2 < Module1.CadData(ii, 1) Then Module1.wxx2 = Module1.CadData(ii, 1)
                                    End If

                                    If Module1.CadData(ii, 2) <= Module1.CadData(ii, 4) Then
                                        If Module1.wyy1 > Module1.CadData(ii, 2) Then Module1.wyy1 = Module1.CadData(ii, 2)
                                        If Module1.wyy2 < Module1.CadData(ii, 4) Then Module1.wyy2 = Module1.CadData(ii, 4)
                                    Else
                                        If Module1.wyy1 > Module1.CadData(ii, 4) Then Module1.wyy1 = Module1.CadData(ii, 4)
                                        If Module1.wyy2 < Module1.CadData(ii, 2) Then Module1.wyy2 = Module1.CadData(ii, 2)
                                    End If

                                    ' A finished floor-3 box adds to TA1 row 3, Y columns, cut by
                                    ' floor 1's Y lines.
                                    If itz = 4 Then
                                        If Module1.CadData(ii, 15) = 1 Then
                                            If Jusoku1 <= Module1.wyy1 And Jusoku1 <= Module1.wyy2 And jusoku2 >= Module1.wyy1 And jusoku2 >= Module1.wyy2 Then
                                                Exit For
                                            ElseIf Jusoku1 > Module1.wyy1 And Jusoku1 >= Module1.wyy2 Then
                                                ' Floor-3 rectangle cut by floor 1's Y strips, added
                                                ' to TA1 row 3.
                                                Module1.JusikuKoyaMensekiTA1(idd + 2, 2) = Module1.JusikuKoyaMensekiTA1(idd + 2, 2) + Fix(Abs((Module1.wxx2 - Module1.wxx1)) * Abs(Module1.wyy2 - Module1.wyy1) * mnsk / 100) / 10000
                                            ElseIf Jusoku1 > Module1.wyy1 And Jusoku1 < Module1.wyy2 Then
                                                ' Example: Jusoku1 = 2000, and a floor-3 box from y
                                                ' 1500 to 2500 and 2000 wide, with mnsk 0.5. Its 500
                                                ' depth gives 500,000, then / 100 = 5000 and / 10000
                                                ' = 0.5, into TA1 row 3, column 2.
                                                Module1.JusikuKoyaMensekiTA1(idd + 2, 2) = Module1.JusikuKoyaMensekiTA1(idd + 2, 2) + Fix(Abs((Module1.wxx2 - Module1.wxx1)) * Abs((Jusoku1 - Module1.wyy1)) * mnsk / 100) / 10000
                                            End If

                                            If jusoku2 <= Module1.wyy1 And jusoku2 < Module1.wyy2 Then
                                                ' A floor-3 box wholly above floor 1's jusoku2
                                                ' counts in full in TA1 row 3, column 3.
                                                Module1.JusikuKoyaMensekiTA1(idd + 2, 3) = Module1.JusikuKoyaMensekiTA1(idd + 2, 3) + Fix(Abs(Module1.wxx2 - Module1.wxx1) * Abs(Module1.wyy2 - Module1.wyy1) * mnsk / 100) / 10000
                                            ElseIf jusoku2 > Module1.wyy1 And jusoku2 < Module1.wyy2 Then
                                                Module1.JusikuKoyaMensekiTA1(idd + 2, 3) = Module1.JusikuKoyaMensekiTA1(idd + 2, 3) + Fix(Abs(Module1.wxx2 - Module1.wxx1) * Abs(Module1.wyy2 - jusoku2) * mnsk / 100) / 10000
                                            End If
                                        Else
                                            If Jusoku1 <= Module1.wyy1 And Jusoku1 <= Module1.wyy2 And jusoku2 >= Module1.wyy1 And jusoku2 >= Module1.wyy2 Then
                                                Exit For
                                            ElseIf Jusoku1 > Module1.wyy1 And Jusoku1 >= Module1.wyy2 Then
                                                ' The height ratio comes from floor 3, via
                                                ' MaxKoyaTakasa(idd + 2).
                                                Module1.JusikuKoyaMensekiTA1(idd + 2, 2) = Module1.JusikuKoyaMensekiTA1(idd + 2, 2) + Fix(Abs((Module1.wxx2 - Module1.wxx1)) * Abs(Module1.wyy2 - Module1.wyy1) * (Module1.MaxKoyaTakasa(idd + 2) / 2.1) / 100) / 10000
                                            ElseIf Jusoku1 > Module1.wyy1 And Jusoku1 < Module1.wyy2 Then
                                                Module1.JusikuKoyaMensekiTA1(idd + 2, 2) = Module1.JusikuKoyaMensekiTA1(idd + 2, 2) + Fix(Abs((Module1.wxx2 - Module1.wxx1)) * Abs((Jusoku1 - Module1.wyy1)) * (Module1.MaxKoyaTakasa(idd + 2) / 2.1) / 100) / 10000
                                            End If

                                            If jusoku2 <= Module1.wyy1 And jusoku2 < Module1.wyy2 Then
                                                Module1.JusikuKoyaMensekiTA1(idd + 2, 3) = Module1.JusikuKoyaMensekiTA1(idd + 2, 3) + Fix(Abs(Module1.wxx2 - Module1.wxx1) * Abs(Module1.wyy2 - Module1.wyy1) * (Module1.MaxKoyaTakasa(idd + 2) / 2.1) / 100) / 10000
                                            ElseIf jusoku2 > Module1.wyy1 And jusoku2 < Module1.wyy2 Then
                                                ' For a floor-3 box straddling jusoku2, only wyy2 -
                                                ' jusoku2 of its depth counts, times floor 3's
                                                ' height ratio.
                                                Module1.JusikuKoyaMensekiTA1(idd + 2, 3) = Module1.JusikuKoyaMensekiTA1(idd + 2, 3) + Fix(Abs(Module1.wxx2 - Module1.wxx1) * Abs(Module1.wyy2 - jusoku2) * (Module1.MaxKoyaTakasa(idd + 2) / 2.1) / 100) / 10000
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        ElseIf idd = 2 Then
                            ' For idd = 2 only floor-3 lines are gathered, and they are measured
                            ' against floor 2's Y quarter lines.
                            If Module1.CadData(ii, 9) = jj And Module1.CadData(ii, 0) = 10 And Module1.CadData(ii, 11) = 0 And Module1.CadData(ii, 8) = idd + 1 Then
                                itz = itz + 1

                                ' The first floor-3 edge resets the box.
                                If itz = 1 Then
                                    If Module1.CadData(ii, 1) <= Module1.CadData(ii, 3) Then
                                        Module1.wxx1 = Module1.CadData(ii, 1)
                                        Module1.wxx2 = Module1.CadData(ii, 3)
                                    Else
                                        Module1.wxx2 = Module1.CadData(ii, 1)
                                        Module1.wxx1 = Module1.CadData(ii, 3)
                                    End If

                                    If Module1.CadData(ii, 2) <= Module1.CadData(ii, 4) Then
                                        Module1.wyy1 = Module1.CadData(ii, 2)
                                        Module1.wyy2 = Module1.CadData(ii, 4)
                                    Else
                                        Module1.wyy2 = Module1.CadData(ii, 2)
                                        Module1.wyy1 = Module1.CadData(ii, 4)
                                    End If
                                ElseIf itz = 2 Or itz = 3 Or itz = 4 Then
                                    If Module1.CadData(ii, 1) <= Module1.CadData(ii, 3) Then
                                        If Module1.wxx1 > Module1.CadData(ii, 1) Then Module1.wxx1 = Module1.CadData(ii, 1)
                                        If Module1.wxx2 < Module1.CadData(ii, 3) Then Module1.wxx2 = Module1.CadData(ii, 3)
                                    Else
                                        If Module1.wxx1 > Module1.CadData(ii, 3) Then Module1.wxx1 = Module1.CadData(ii, 3)
                                        If Module1.wxx2 < Module1.CadData(ii, 1) Then Module1.wxx2 = Module1.CadData(ii, 1)
                                    End If

                                    If Module1.CadData(ii, 2) <= Module1.CadData(ii, 4) Then
                                        If Module1.wyy1 > Module1.CadData(ii, 2) Then Module1.wyy1 = Module1.CadData(ii, 2)
                                        If Module1.wyy2 < Module1.CadData(ii, 4) Then Module1.wyy2 = Module1.CadData(ii, 4)
                                    Else
                                        If Module1.wyy1 > Module1.CadData(ii, 4) Then Module1.wyy1 = Module1.CadData(ii, 4)
                                        If Module1.wyy2 < Module1.CadData(ii, 2) Then Module1.wyy2 = Module1.CadData(ii, 2)
                                    End If

                                    ' A finished floor-3 box adds to TA2 row 3, columns 2 and 3.
                                    If itz = 4 Then
                                        If Module1.CadData(ii, 15) = 1 Then
                                            If Jusoku1 <= Module1.wyy1 And Jusoku1 <= Module1.wyy2 And jusoku2 >= Module1.wyy1 And jusoku2 >= Module1.wyy2 Then
                                                Exit For
                                            ElseIf Jusoku1 > Module1.wyy1 And Jusoku1 >= Module1.wyy2 Then
                                                ' Floor-3 rectangle cut by floor 2's Y strips, added
                                                ' to TA2 row 3.
                                                Module1.JusikuKoyaMensekiTA2(idd + 1, 2) = Module1.JusikuKoyaMensekiTA2(idd + 1, 2) + Fix(Abs((Module1.wxx2 - Module1.wxx1)) * Abs(Module1.wyy2 - Module1.wyy1) * mnsk / 100) / 10000
                                            ElseIf Jusoku1 > Module1.wyy1 And Jusoku1 < Module1.wyy2 Then
                                                ' For a floor-3 box straddling floor 2's low-Y line,
                                                ' only Jusoku1 - wyy1 of its depth counts, times
                                                ' mnsk.
                                                Module1.JusikuKoyaMensekiTA2(idd + 1, 2) = Module1.JusikuKoyaMensekiTA2(idd + 1, 2) + Fix(Abs((Module1.wxx2 - Module1.wxx1)) * Abs((Jusoku1 - Module1.wyy1)) * mnsk / 100) / 10000
                                            End If

                                            If jusoku2 <= Module1.wyy1 And jusoku2 < Module1.wyy2 Then
                                                ' A floor-3 box wholly above floor 2's jusoku2
                                                ' counts its full area times mnsk.
                                                Module1.JusikuKoyaMensekiTA2(idd + 1, 3) = Module1.JusikuKoyaMensekiTA2(idd + 1, 3) + Fix(Abs(Module1.wxx2 - Module1.wxx1) * Abs(Module1.wyy2 - Module1.wyy1) * mnsk / 100) / 10000
                                            ElseIf jusoku2 > Module1.wyy1 And jusoku2 < Module1.wyy2 Then
                                                Module1.JusikuKoyaMensekiTA2(idd + 1, 3) = Module1.JusikuKoyaMensekiTA2(idd + 1, 3) + Fix(Abs(Module1.wxx2 - Module1.wxx1) * Abs(Module1.wyy2 - jusoku2) * mnsk / 100) / 10000
                                            End If
                                        Else
                                            If Jusoku1 <= Module1.wyy1 And Jusoku1 <= Module1.wyy2 And jusoku2 >= Module1.wyy1 And jusoku2 >= Module1.wyy2 Then
                                                Exit For
                                            ElseIf Jusoku1 > Module1.wyy1 And Jusoku1 >= Module1.wyy2 Then
                                                ' The height ratio here is floor 3's, as
                                                ' MaxKoyaTakasa(idd + 1) with idd = 2.
                                                Module1.JusikuKoyaMensekiTA2(idd + 1, 2) = Module1.JusikuKoyaMensekiTA2(idd + 1, 2) + Fix(Abs((Module1.wxx2 - Module1.wxx1)) * Abs(Module1.wyy2 - Module1.wyy1) * (Module1.MaxKoyaTakasa(idd + 1) / 2.1) / 100) / 10000
                                            ElseIf Jusoku1 > Module1.wyy1 And Jusoku1 < Module1.wyy2 Then
                                                Module1.JusikuKoyaMensekiTA2(idd + 1, 2) = Module1.JusikuKoyaMensekiTA2(idd + 1, 2) + Fix(Abs((Module1.wxx2 - Module1.wxx1)) * Abs((Jusoku1 - Module1.wyy1)) * (Module1.MaxKoyaTakasa(idd + 1) / 2.1) / 100) / 10000
                                            End If

                                            If jusoku2 <= Module1.wyy1 And jusoku2 < Module1.wyy2 Then
                                                Module1.JusikuKoyaMensekiTA2(idd + 1, 3) = Module1.JusikuKoyaMensekiTA2(idd + 1, 3) + Fix(Abs(Module1.wxx2 - Module1.wxx1) * Abs(Module1.wyy2 - Module1.wyy1) * (Module1.MaxKoyaTakasa(idd + 1) / 2.1) / 100) / 10000
                                            ElseIf jusoku2 > Module1.wyy1 And jusoku2 < Module1.wyy2 Then
                                                ' For a floor-3 box straddling jusoku2, only wyy2 -
                                                ' jusoku2 of its depth counts, times floor 3's
                                                ' height ratio.
                                                Module1.JusikuKoyaMensekiTA2(idd + 1, 3) = Module1.JusikuKoyaMensekiTA2(idd + 1, 3) + Fix(Abs(Module1.wxx2 - Module1.wxx1) * Abs(Module1.wyy2 - jusoku2) * (Module1.MaxKoyaTakasa(idd + 1) / 2.1) / 100) / 10000
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next
                Next
            Next

            ' This runs after all four sweeps and before the rounding, so whatever it adds to
            ' these arrays is rounded together with the rest.
            Call JusokuKaitenKoyauraMenseki()

            ' All 16 cells of each array are rounded, including row 0 and any skipped floor. A
            ' cell holding 0 gives Fix(0 + 0.9) = 0, so untouched cells stay 0.
            For ii = 0 To 3
                ' A cell usually holds the sum of several four-decimal amounts. Example: 0.8281 +
                ' 0.8281 = 1.6562 becomes 165.62 + 0.9 = 166.52, Fix gives 166, and the result is
                ' 1.66.
                For jj = 0 To 3
                    ' This is not a true ceiling. Adding 0.9 before Fix drops any remainder up to
                    ' a tenth of a hundredth. For example, 0.8281 becomes 82.81 + 0.9 = 83.71, Fix
                    ' gives 83, and the result is 0.83. But 0.8205 becomes 82.95, Fix gives 82,
                    ' and the result is 0.82.
                    Module1.JusikuKoyaMenseki(ii, jj) = Fix(Module1.JusikuKoyaMenseki(ii, jj) * 100 + 0.9) / 100
                    ' The same near-ceiling rounding is applied to TA1 and TA2, so the per-floor
                    ' and cross-floor totals compare at equal precision.
                    Module1.JusikuKoyaMensekiTA1(ii, jj) = Fix(Module1.JusikuKoyaMensekiTA1(ii, jj) * 100 + 0.9) / 100
                    ' Example: a TA2 cell holding a single 0.25 slice gives 25 + 0.9 = 25.9, Fix
                    ' gives 25, and 0.25 is kept unchanged.
                    Module1.JusikuKoyaMensekiTA2(ii, jj) = Fix(Module1.JusikuKoyaMensekiTA2(ii, jj) * 100 + 0.9) / 100
                Next
            Next
        End If
    End Sub
End Class
