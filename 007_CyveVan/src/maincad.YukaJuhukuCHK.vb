Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Callers read YukaJuhukuUMU afterwards. JuhukuYukaSeiri picks the mode: 0 derives the
    ''' candidate from WorkStyle, while 30, 41 and 42 reuse the shared coordinates and select the
    ''' triangle, axis-aligned rectangle or four-corner rectangle tests respectively.
    ''' </summary>
    Private Sub YukaJuhukuCHK()
        Dim i As Integer                            'カウンター
        Dim j As Integer                            'カウンター
        Dim k As Integer                            'カウンター

        ' Declared Object, so arithmetic and comparisons on this midpoint are resolved at run
        ' time.
        Dim SankakuZ As Object                      '三角・四角用重複時用

        ' In the first loop Xc1/Xc2 and Yc1/Yc2 hold the min and max of a stored rectangle; in the
        ' later containment loops they hold single vertices. Being Integer, a CadData value with a
        ' fraction is converted to a whole number when assigned.
        Dim Xc1 As Integer                          'Ｘ座標記憶用
        Dim Xc2 As Integer                          'Ｘ座標記憶用
        Dim Yc1 As Integer                          'Ｙ座標記憶用
        Dim Yc2 As Integer                          'Ｙ座標記憶用

        ' Used only by the containment loops to hold the third and fourth vertices.
        Dim Xc3 As Integer                          'Ｘ座標記憶用
        Dim Xc4 As Integer                          'Ｘ座標記憶用
        Dim Yc3 As Integer                          'Ｙ座標記憶用
        Dim Yc4 As Integer                          'Ｙ座標記憶用

        ' Most tests shrink one box by this much on each side, so shapes that only touch or
        ' overlap by up to 1 are not counted. For a stored box spanning X 0 to 100, a candidate
        ' corner at x=0.5 or x=100 misses, while x=1.5 hits (given the y test also passes).
        JuhukuGosa = 1                               '重複移動値１ミリ

        ' Stays 0 when mode is 0 and WorkStyle is not 3, 7 or 35, or SutiNyurokuData(16) is
        ' outside 0 to 4; the first loop then runs no iterations.
        Dim YukaJCnt As Integer

        ' Reset first so a run that finds nothing leaves False; every hit below sets True and
        ' leaves at once.
        YukaJuhukuUMU = False

        ' Only mode 0 derives the candidate here; other modes rely on the VW, Sankaku and J_Zahyo
        ' values already set.
        If JuhukuYukaSeiri = 0 Then

            ' Rectangle given by two opposite corners PX1,PY1 and PX3,PY3.
            If WorkStyle = 3 Then

                ' One short of Kaku4Count, so the highest-numbered stored rectangle is not
                ' compared in the first loop.
                YukaJCnt = Module1.Kaku4Count - 1

                ' Sorted so VWxx1<=VWxx3, and later VWyy1<=VWyy3, which every range test below
                ' relies on. Fix(v*10)/10 truncates toward zero to one decimal, e.g. 12.37 becomes
                ' 12.3 and -12.37 becomes -12.3.
                If PX1 < PX3 Then

                    VWxx1 = Fix(PX1 * 10) / 10
                    VWxx3 = Fix(PX3 * 10) / 10

                Else
                    VWxx3 = Fix(PX1 * 10) / 10
                    VWxx1 = Fix(PX3 * 10) / 10

                End If
                If PY1 < PY3 Then

                    VWyy1 = Fix(PY1 * 10) / 10
                    VWyy3 = Fix(PY3 * 10) / 10

                Else
                    VWyy3 = Fix(PY1 * 10) / 10
                    VWyy1 = Fix(PY3 * 10) / 10

                End If

                ' Midpoint truncated to 0.1: VWxx1=10.0 and VWxx3=25.5 give 35.5*10/2=177.5, Fix
                ' gives 177, so J_ZahyoX is 17.7.
                J_ZahyoX = Fix(((VWxx1 + VWxx3) * 10) / 2) / 10
                J_ZahyoY = Fix(((VWyy1 + VWyy3) * 10) / 2) / 10

            ElseIf WorkStyle = 7 Then

                ' Triangle taken from SankakuX/SankakuY as already set; every stored rectangle up
                ' to Kaku4Count is compared.
                YukaJCnt = Kaku4Count

                ' Truncated in place, so the shared arrays keep the 0.1 values after this call
                ' returns.
                SankakuX(0) = Fix(SankakuX(0) * 10) / 10
                SankakuX(1) = Fix(SankakuX(1) * 10) / 10
                SankakuX(2) = Fix(SankakuX(2) * 10) / 10
                SankakuY(0) = Fix(SankakuY(0) * 10) / 10
                SankakuY(1) = Fix(SankakuY(1) * 10) / 10
                SankakuY(2) = Fix(SankakuY(2) * 10) / 10

                ' Centroid built by moving from the midpoint of vertices 1 and 2 a third of the
                ' way toward vertex 0; both branches give that same point. Example: X 0, 30, 0
                ' gives Z=15 and 15-(15-0)/3=10; Y 0, 0, 30 also gives 10, so the centroid is
                ' (10,10).
                SankakuZ = (SankakuX(1) + SankakuX(2)) / 2

                If SankakuX(0) < SankakuZ Then
                    J_ZahyoX = Fix(((SankakuZ - ((SankakuZ - SankakuX(0)) / 3)) * 10)) / 10
                Else
                    J_ZahyoX = Fix(((SankakuZ + ((SankakuX(0) - SankakuZ) / 3)) * 10)) / 10
                End If


                ' Same construction on the Y values.
                SankakuZ = (SankakuY(1) + SankakuY(2)) / 2

                If SankakuY(0) < SankakuZ Then
                    J_ZahyoY = Fix(((SankakuZ - ((SankakuZ - SankakuY(0)) / 3)) * 10)) / 10
                Else
                    J_ZahyoY = Fix(((SankakuZ + ((SankakuY(0) - SankakuZ) / 3)) * 10)) / 10
                End If

            ElseIf WorkStyle = 35 Then


                ' Numeric entry relative to WX,WY. SutiNyurokuData(16)=0 means a rectangle, and 1
                ' to 4 choose which three corners form a triangle. A nonzero SutiNyurokuData(17)
                ' takes corner offsets from SutiNyurokuZahyo; otherwise the opposite-corner pair
                ' WWxx1,WWyy1 / WWxx2,WWyy2 is used.
                If SutiNyurokuData(16) = 0 Then

                    ' As with WorkStyle 3, the last-numbered rectangle is left out.
                    YukaJCnt = Kaku4Count - 1

                    If SutiNyurokuData(17) <> 0 Then

                        ' Four corners in entry order, not sorted; Val reads each entry's leading
                        ' number. The centre uses corners 0 and 2 as a diagonal, and the
                        ' four-corner tests check each corner on its own instead of treating them
                        ' as a range.
                        VWxx1 = (Fix((WX + Val(SutiNyurokuZahyo(0, 0))) * 10)) / 10
                        VWyy1 = (Fix((WY + Val(SutiNyurokuZahyo(0, 1))) * 10)) / 10
                        VWxx2 = (Fix((WX + Val(SutiNyurokuZahyo(1, 0))) * 10)) / 10
                        VWyy2 = (Fix((WY + Val(SutiNyurokuZahyo(1, 1))) * 10)) / 10
                        VWxx3 = (Fix((WX + Val(SutiNyurokuZahyo(2, 0))) * 10)) / 10
                        VWyy3 = (Fix((WY + Val(SutiNyurokuZahyo(2, 1))) * 10)) / 10
                        VWxx4 = (Fix((WX + Val(SutiNyurokuZahyo(3, 0))) * 10)) / 10
                        VWyy4 = (Fix((WY + Val(SutiNyurokuZahyo(3, 1))) * 10)) / 10

                        J_ZahyoX = Fix(((VWxx1 + VWxx3) * 10) / 2) / 10
                        J_ZahyoY = Fix(((VWyy1 + VWyy3) * 10) / 2) / 10
                    Else

                        ' Sorted so VWxx1..VWxx3 and VWyy1..VWyy3 are min..max ranges for the
                        ' axis-aligned tests; VWxx2/VWxx4 are not set on this path.
                        If (WX + WWxx1) < (WX + WWxx2) Then
                            VWxx1 = (Fix((WX + WWxx1) * 10)) / 10
                            VWxx3 = (Fix((WX + WWxx2) * 10)) / 10
                        Else
                            VWxx3 = (Fix((WX + WWxx1) * 10)) / 10
                            VWxx1 = (Fix((WX + WWxx2) * 10)) / 10
                        End If

                        If (WY + WWyy1) < (WY + WWyy2) Then
                            VWyy1 = (Fix((WY + WWyy1) * 10)) / 10
                            VWyy3 = (Fix((WY + WWyy2) * 10)) / 10
                        Else
                            VWyy3 = (Fix((WY + WWyy1) * 10)) / 10
                            VWyy1 = (Fix((WY + WWyy2) * 10)) / 10
                        End If

                    End If

                    ' Runs for both sub-branches, so the sorted-pair case also gets its centre.
                    J_ZahyoX = Fix(((VWxx1 + VWxx3) * 10) / 2) / 10
                    J_ZahyoY = Fix(((VWyy1 + VWyy3) * 10) / 2) / 10

                Else

                    ' Each orientation keeps three of four corners. With entered offsets, 1 drops
                    ' corner 2, 2 drops corner 1, 3 drops corner 3 and 4 drops corner 0. From the
                    ' WW pair (x1=WX+WWxx1 and so on) they drop (x2,y1), (x2,y2), (x1,y1) and
                    ' (x1,y2) respectively.
                    If SutiNyurokuData(16) = 1 Then

                        YukaJCnt = Kaku4Count

                        If SutiNyurokuData(17) <> 0 Then

                            SankakuX(0) = Fix((WX + SutiNyurokuZahyo(0, 0)) * 10) / 10
                            SankakuX(1) = Fix((WX + SutiNyurokuZahyo(1, 0)) * 10) / 10
                            SankakuX(2) = Fix((WX + SutiNyurokuZahyo(3, 0)) * 10) / 10
                            SankakuY(0) = Fix((WY + SutiNyurokuZahyo(0, 1)) * 10) / 10
                            SankakuY(1) = Fix((WY + SutiNyurokuZahyo(1, 1)) * 10) / 10
                            SankakuY(2) = Fix((WY + SutiNyurokuZahyo(3, 1)) * 10) / 10

                        Else

                            ' Vertex 0 is (x1,y2), sharing y with vertex 1 and x with vertex 2.
                            SankakuX(0) = Fix((WX + WWxx1) * 10) / 10
                            SankakuX(1) = Fix((WX + WWxx2) * 10) / 10
                            SankakuX(2) = Fix((WX + WWxx1) * 10) / 10
                            SankakuY(0) = Fix((WY + WWyy2) * 10) / 10
                            SankakuY(1) = Fix((WY + WWyy2) * 10) / 10
                            SankakuY(2) = Fix((WY + WWyy1) * 10) / 10
                        End If

                    ElseIf SutiNyurokuData(16) = 2 Then

                        YukaJCnt = Kaku4Count

                        If SutiNyurokuData(17) <> 0 Then

                            SankakuX(0) = Fix((WX + SutiNyurokuZahyo(0, 0)) * 10) / 10
                            SankakuX(1) = Fix((WX + SutiNyurokuZahyo(2, 0)) * 10) / 10
                            SankakuX(2) = Fix((WX + SutiNyurokuZahyo(3, 0)) * 10) / 10
                            SankakuY(0) = Fix((WY + SutiNyurokuZahyo(0, 1)) * 10) / 10
                            SankakuY(1) = Fix((WY + SutiNyurokuZahyo(2, 1)) * 10) / 10
                            SankakuY(2) = Fix((WY + SutiNyurokuZahyo(3, 1)) * 10) / 10

                        Else

                            SankakuX(0) = Fix((WX + WWxx1) * 10) / 10
                            SankakuX(1) = Fix((WX + WWxx2) * 10) / 10
                            SankakuX(2) = Fix((WX + WWxx1) * 10) / 10
                            SankakuY(0) = Fix((WY + WWyy1) * 10) / 10
                            SankakuY(1) = Fix((WY + WWyy1) * 10) / 10
                            SankakuY(2) = Fix((WY + WWyy2) * 10) / 10
                        End If


                    ElseIf SutiNyurokuData(16) = 3 Then

                        YukaJCnt = Kaku4Count

                        If SutiNyurokuData(17) <> 0 Then

                            SankakuX(0) = Fix((WX + SutiNyurokuZahyo(0, 0)) * 10) / 10
                            SankakuX(1) = Fix((WX + SutiNyurokuZahyo(1, 0)) * 10) / 10
                            SankakuX(2) = Fix((WX + SutiNyurokuZahyo(2, 0)) * 10) / 10
                            SankakuY(0) = Fix((WY + SutiNyurokuZahyo(0, 1)) * 10) / 10
                            SankakuY(1) = Fix((WY + SutiNyurokuZahyo(1, 1)) * 10) / 10
                            SankakuY(2) = Fix((WY + SutiNyurokuZahyo(2, 1)) * 10) / 10

                        Else

                            SankakuX(0) = Fix((WX + WWxx1) * 10) / 10
                            SankakuX(1) = Fix((WX + WWxx2) * 10) / 10
                            SankakuX(2) = Fix((WX + WWxx2) * 10) / 10
                            SankakuY(0) = Fix((WY + WWyy2) * 10) / 10
                            SankakuY(1) = Fix((WY + WWyy2) * 10) / 10
                            SankakuY(2) = Fix((WY + WWyy1) * 10) / 10
                        End If

                    ElseIf SutiNyurokuData(16) = 4 Then

                        YukaJCnt = Kaku4Count

                        If SutiNyurokuData(17) <> 0 Then

                            SankakuX(0) = Fix((WX + SutiNyurokuZahyo(1, 0)) * 10) / 10
                            SankakuX(1) = Fix((WX + SutiNyurokuZahyo(2, 0)) * 10) / 10
                            SankakuX(2) = Fix((WX + SutiNyurokuZahyo(3, 0)) * 10) / 10
                            SankakuY(0) = Fix((WY + SutiNyurokuZahyo(1, 1)) * 10) / 10
                            SankakuY(1) = Fix((WY + SutiNyurokuZahyo(2, 1)) * 10) / 10
                            SankakuY(2) = Fix((WY + SutiNyurokuZahyo(3, 1)) * 10) / 10

                        Else

                            SankakuX(0) = Fix((WX + WWxx1) * 10) / 10
                            SankakuX(1) = Fix((WX + WWxx2) * 10) / 10
                            SankakuX(2) = Fix((WX + WWxx2) * 10) / 10
                            SankakuY(0) = Fix((WY + WWyy1) * 10) / 10
                            SankakuY(1) = Fix((WY + WWyy1) * 10) / 10
                            SankakuY(2) = Fix((WY + WWyy2) * 10) / 10
                        End If

                    End If

                    ' Centroid of whichever triangle was chosen, built as for WorkStyle 7. For an
                    ' orientation above 4, SankakuX/Y keep their earlier values and YukaJCnt stays
                    ' 0.
                    SankakuZ = (SankakuX(1) + SankakuX(2)) / 2

                    If SankakuX(0) < SankakuZ Then
                        J_ZahyoX = Fix(((SankakuZ - ((SankakuZ - SankakuX(0)) / 3)) * 10)) / 10
                    Else
                        J_ZahyoX = Fix(((SankakuZ + ((SankakuX(0) - SankakuZ) / 3)) * 10)) / 10
                    End If


                    SankakuZ = (SankakuY(1) + SankakuY(2)) / 2

                    If SankakuY(0) < SankakuZ Then
                        J_ZahyoY = Fix(((SankakuZ - ((SankakuZ - SankakuY(0)) / 3)) * 10)) / 10
                    Else
                        J_ZahyoY = Fix(((SankakuZ + ((SankakuY(0) - SankakuZ) / 3)) * 10)) / 10
                    End If

                End If

            End If

        Else
            ' Non-zero modes count every stored rectangle; modes 41 and 42 still skip
            ' JuhukuKobetuNo below.
            YukaJCnt = Kaku4Count
        End If


        ' The whole CadData scan, containment checks included, needs at least one line and one
        ' rectangle; otherwise control goes straight to the further checks.
        If LineCount > 0 And Kaku4Count > 0 Then

            ' For each stored rectangle number j, its bounding box is rebuilt from the CadData
            ' rows that belong to it.
            For j = 1 To YukaJCnt

                k = 0
                ' A row belongs when column 9 equals j, column 8 equals Kaisu, column 0 is 2 or 21
                ' and column 11 is 0. Columns 1 to 4 are read as X1, Y1, X2, Y2 of one edge.
                For i = 1 To LineCount
                    If CadData(i, 9) = j And CadData(i, 8) = Kaisu And (CadData(i, 0) = 2 Or CadData(i, 0) = 21) And CadData(i, 11) = 0 Then

                        ' Modes 41 and 42 leave out the rectangle numbered JuhukuKobetuNo. Exit
                        ' For ends its row scan with k still 0, so no test runs for it.
                        If (JuhukuYukaSeiri = 41 Or JuhukuYukaSeiri = 42) And JuhukuKobetuNo = j Then
                            Exit For
                        End If

                        k = k + 1

                        ' The first matching row starts the box. Only the first four matching rows
                        ' count, and a rectangle with fewer than four never reaches the tests.
                        If k = 1 Then

                            If CadData(i, 1) <= CadData(i, 3) Then
                                Xc1 = CadData(i, 1)
                                Xc2 = CadData(i, 3)
                            Else
                                Xc2 = CadData(i, 1)
                                Xc1 = CadData(i, 3)
                            End If

                            If CadData(i, 2) <= CadData(i, 4) Then
                                Yc1 = CadData(i, 2)
                                Yc2 = CadData(i, 4)
                            Else
                                Yc2 = CadData(i, 2)
                                Yc1 = CadData(i, 4)
                            End If

                        ElseIf k = 2 Or k = 3 Or k = 4 Then
                            ' Each later row's smaller end can lower Xc1/Yc1 and its larger end
                            ' can raise Xc2/Yc2, so the box spans all four edges whatever order
                            ' they come in.
                            If CadData(i, 1) <= CadData(i, 3) Then
                                If Xc1 > CadData(i, 1) Then Xc1 = CadData(i, 1)
                                If Xc2 < CadData(i, 3) Then Xc2 = CadData(i, 3)
                            Else
                                If Xc1 > CadData(i, 3) Then Xc1 = CadData(i, 3)
                                If Xc2 < CadData(i, 1) Then Xc2 = CadData(i, 1)
                            End If

                            If CadData(i, 2) <= CadData(i, 4) Then
                                If Yc1 > CadData(i, 2) Then Yc1 = CadData(i, 2)
                                If Yc2 < CadData(i, 4) Then Yc2 = CadData(i, 4)
                            Else
                                If Yc1 > CadData(i, 4) Then Yc1 = CadData(i, 4)
                                If Yc2 < CadData(i, 2) Then Yc2 = CadData(i, 2)
                            End If


                            ' With the fourth row the box is complete; the test set is chosen from
                            ' the candidate's mode.
                            If k = 4 Then

                                ' Axis-aligned candidate spanning VWxx1..VWxx3 by VWyy1..VWyy3,
                                ' checked in both directions.
                                If (JuhukuYukaSeiri = 0 And (WorkStyle = 3 Or (WorkStyle = 35 And SutiNyurokuData(16) = 0 And SutiNyurokuData(17) = 0))) Or JuhukuYukaSeiri = 41 Then

                                    ' Candidate wholly inside the stored box shrunk by JuhukuGosa
                                    ' on every side.
                                    If (VWxx1 > Xc1 + JuhukuGosa And VWxx1 < Xc2 - JuhukuGosa) And _
                                    (VWxx3 > Xc1 + JuhukuGosa And VWxx3 < Xc2 - JuhukuGosa) And _
                                    (VWyy1 > Yc1 + JuhukuGosa And VWyy1 < Yc2 - JuhukuGosa) And _
                                    (VWyy3 > Yc1 + JuhukuGosa And VWyy3 < Yc2 - JuhukuGosa) Then
                                        YukaJuhukuUMU = True
                                        Exit Sub
                                    End If

                                    ' No tolerance, but strict, so a centre lying exactly on an
                                    ' edge is not a hit.
                                    If (J_ZahyoX > Xc1 And J_ZahyoX < Xc2) And _
                                    (J_ZahyoY > Yc1 And J_ZahyoY < Yc2) Then
                                        YukaJuhukuUMU = True
                                        Exit Sub
                                    End If

                                    ' Each candidate corner is tested alone against the shrunk
                                    ' box; the four blocks pair VWxx1/VWxx3 with VWyy1/VWyy3.
                                    If (VWxx1 > Xc1 + JuhukuGosa And VWxx1 < Xc2 - JuhukuGosa) And _
                                   (VWyy1 > Yc1 + JuhukuGosa And VWyy1 < Yc2 - JuhukuGosa) Then
                                        YukaJuhukuUMU = True
                                        Exit Sub
                                    End If

                                    If (VWxx1 > Xc1 + JuhukuGosa And VWxx1 < Xc2 - JuhukuGosa) And _
                                   (VWyy3 > Yc1 + JuhukuGosa And VWyy3 < Yc2 - JuhukuGosa) Then
                                        YukaJuhukuUMU = True
                                        Exit Sub
                                    End If


                                    If (VWxx3 > Xc1 + JuhukuGosa And VWxx3 < Xc2 - JuhukuGosa) And _
                                   (VWyy1 > Yc1 + JuhukuGosa And VWyy1 < Yc2 - JuhukuGosa) Then
                                        YukaJuhukuUMU = True
                                        Exit Sub
                                    End If

                                    If (VWxx3 > Xc1 + JuhukuGosa And VWxx3 < Xc2 - JuhukuGosa) And _
                                   (VWyy3 > Yc1 + JuhukuGosa And VWyy3 < Yc2 - JuhukuGosa) Then
                                        YukaJuhukuUMU = True
                                        Exit Sub
                                    End If


                                    ' Reverse direction with inclusive bounds and no tolerance, so
                                    ' a stored box equal to the candidate counts as overlap.
                                    If (Xc1 >= VWxx1 And Xc1 <= VWxx3) And _
                                    (Xc2 >= VWxx1 And Xc2 <= VWxx3) And _
                                    (Yc1 >= VWyy1 And Yc1 <= VWyy3) And _
                                    (Yc2 >= VWyy1 And Yc2 <= VWyy3) Then
                                        YukaJuhukuUMU = True
                                        Exit Sub
                                    End If

                                    ' Any stored corner strictly inside the candidate shrunk by
                                    ' JuhukuGosa.
                                    If (Xc1 > VWxx1 + JuhukuGosa And Xc1 < VWxx3 - JuhukuGosa) And _
                                       (Yc1 > VWyy1 + JuhukuGosa And Yc1 < VWyy3 - JuhukuGosa) Then
                                        YukaJuhukuUMU = True
                                        Exit Sub
                                    End If


                                    If (Xc1 > VWxx1 + JuhukuGosa And Xc1 < VWxx3 - JuhukuGosa) And _
                                       (Yc2 > VWyy1 + JuhukuGosa And Yc2 < VWyy3 - JuhukuGosa) Then
                                        YukaJuhukuUMU = True
                                        Exit Sub
                                    End If

                                    If (Xc2 > VWxx1 + JuhukuGosa And Xc2 < VWxx3 - JuhukuGosa) And _
                                       (Yc1 > VWyy1 + JuhukuGosa And Yc1 < VWyy3 - JuhukuGosa) Then
                                        YukaJuhukuUMU = True
                                        Exit Sub
                                    End If

                                    If (Xc2 > VWxx1 + JuhukuGosa And Xc2 < VWxx3 - JuhukuGosa) And _
                                       (Yc2 > VWyy1 + JuhukuGosa And Yc2 < VWyy3 - JuhukuGosa) Then
                                        YukaJuhukuUMU = True
                                        Exit Sub
                                    End If

                                End If

                                ' Four independent corners VWxx1..VWxx4 against the shrunk box,
                                ' but inclusive. For a box spanning 0 to 100, a corner at x=1 hits
                                ' here, though not in the axis-aligned tests. This set checks only
                                ' candidate corners and the centre.
                                If (JuhukuYukaSeiri = 0 And WorkStyle = 35 And SutiNyurokuData(16) = 0 And SutiNyurokuData(17) <> 0) Or JuhukuYukaSeiri = 42 Then

                                    If (VWxx1 >= Xc1 + JuhukuGosa And VWxx1 <= Xc2 - JuhukuGosa) And _
                                    (VWyy1 >= Yc1 + JuhukuGosa And VWyy1 <= Yc2 - JuhukuGosa) Then
                                        YukaJuhukuUMU = True
                                        Exit Sub
                                    End If


                                    If (J_ZahyoX > Xc1 And J_ZahyoX < Xc2) And _
                                    (J_ZahyoY > Yc1 And J_ZahyoY < Yc2) Then
                                        YukaJuhukuUMU = True
                                        Exit Sub
                                    End If


                                    If (VWxx2 >= Xc1 + JuhukuGosa And VWxx2 <= Xc2 - JuhukuGosa) And _
                                    (VWyy2 >= Yc1 + JuhukuGosa And VWyy2 <= Yc2 - JuhukuGosa) Then
                                        YukaJuhukuUMU = True
                                        Exit Sub
                                    End If


                                    If (VWxx3 >= Xc1 + JuhukuGosa And VWxx3 <= Xc2 - JuhukuGosa) And _
                                    (VWyy3 >= Yc1 + JuhukuGosa And VWyy3 <= Yc2 - JuhukuGosa) Then
                                        YukaJuhukuUMU = True
                                        Exit Sub
                                    End If


                                    If (VWxx4 >= Xc1 + JuhukuGosa And VWxx4 <= Xc2 - JuhukuGosa) And _
                                    (VWyy4 >= Yc1 + JuhukuGosa And VWyy4 <= Yc2 - JuhukuGosa) Then
                                        YukaJuhukuUMU = True
                                        Exit Sub
                                    End If

                                End If

                                ' Triangle tests: all three vertices inside the unshrunk box
                                ' inclusively, the centroid strictly inside it, or any single
                                ' vertex strictly inside the shrunk box.
                                If (JuhukuYukaSeiri = 0 And (WorkStyle = 7 Or (WorkStyle = 35 And SutiNyurokuData(16) > 0))) Or JuhukuYukaSeiri = 30 Then


                                    If (SankakuX(0) >= Xc1 And SankakuX(0) <= Xc2) And _
                                        (SankakuX(1) >= Xc1 And SankakuX(1) <= Xc2) And _
                                        (SankakuX(2) >= Xc1 And SankakuX(2) <= Xc2) And _
                                        (SankakuY(0) >= Yc1 And SankakuY(0) <= Yc2) And _
                                        (SankakuY(1) >= Yc1 And SankakuY(1) <= Yc2) And _
                                        (SankakuY(2) >= Yc1 And SankakuY(2) <= Yc2) Then
                                        YukaJuhukuUMU = True
                                        Exit Sub
                                    End If


                                    If (J_ZahyoX > Xc1 And J_ZahyoX < Xc2) And _
                                    (J_ZahyoY > Yc1 And J_ZahyoY < Yc2) Then
                                        YukaJuhukuUMU = True
                                        Exit Sub
                                    End If


                                    If (SankakuX(0) > Xc1 + JuhukuGosa And SankakuX(0) < Xc2 - JuhukuGosa) And _
                                    (SankakuY(0) > Yc1 + JuhukuGosa And SankakuY(0) < Yc2 - JuhukuGosa) Then
                                        YukaJuhukuUMU = True
                                        Exit Sub
                                    End If


                                    If (SankakuX(1) > Xc1 + JuhukuGosa And SankakuX(1) < Xc2 - JuhukuGosa) And _
                                    (SankakuY(1) > Yc1 + JuhukuGosa And SankakuY(1) < Yc2 - JuhukuGosa) Then
                                        YukaJuhukuUMU = True
                                        Exit Sub
                                    End If


                                    If (SankakuX(2) > Xc1 + JuhukuGosa And SankakuX(2) < Xc2 - JuhukuGosa) And _
                                    (SankakuY(2) > Yc1 + JuhukuGosa And SankakuY(2) < Yc2 - JuhukuGosa) Then
                                        YukaJuhukuUMU = True
                                        Exit Sub
                                    End If

                                End If

                            End If

                        End If

                    End If

                Next

            Next


            ' Second phase, for axis-aligned rectangle candidates only. A stored triangle, or a
            ' stored rectangle whose column 11 is non-zero, counts as overlap when it lies wholly
            ' inside the candidate, inclusive on every edge and without tolerance.
            If (JuhukuYukaSeiri = 0 And WorkStyle = 3) Or JuhukuYukaSeiri = 41 Then

                ' Triangles are rows whose column 0 is 5 or 51; no shape is skipped for
                ' JuhukuKobetuNo in this phase.
                If Kaku3Count > 0 Then

                    For j = 1 To Kaku3Count

                        k = 0
                        For i = 1 To LineCount
                            If CadData(i, 9) = j And CadData(i, 8) = Kaisu And (CadData(i, 0) = 5 Or CadData(i, 0) = 51) Then

                                k = k + 1

                                ' k numbers matching rows. The start point (columns 1 and 2) of
                                ' each of the first three gives a vertex, and any further rows are
                                ' ignored.
                                If k = 1 Then

                                    Xc1 = CadData(i, 1)
                                    Yc1 = CadData(i, 2)

                                ElseIf k = 2 Then

                                    Xc2 = CadData(i, 1)
                                    Yc2 = CadData(i, 2)

                                ElseIf k = 3 Then

                                    Xc3 = CadData(i, 1)
                                    Yc3 = CadData(i, 2)

                                    ' Inclusive bounds: a 0 to 50 square candidate with vertices
                                    ' (0,0), (50,0) and (0,50) is a hit.
                                    If (VWxx1 <= Xc1 And VWxx3 >= Xc1) And _
                                       (VWyy1 <= Yc1 And VWyy3 >= Yc1) And _
                                       (VWxx1 <= Xc2 And VWxx3 >= Xc2) And _
                                       (VWyy1 <= Yc2 And VWyy3 >= Yc2) And _
                                       (VWxx1 <= Xc3 And VWxx3 >= Xc3) And _
                                       (VWyy1 <= Yc3 And VWyy3 >= Yc3) Then
                                        YukaJuhukuUMU = True
                                        Exit Sub
                                    End If

                                End If

                            End If

                        Next

                    Next

                End If


                ' Same containment test for rectangles whose column 11 is non-zero, the rows the
                ' first loop leaves out; only the start point of each of the first four rows is
                ' used.
                For j = 1 To Kaku4Count

                    k = 0
                    For i = 1 To LineCount
                        If CadData(i, 9) = j And CadData(i, 8) = Kaisu And (CadData(i, 0) = 2 Or CadData(i, 0) = 21) And CadData(i, 11) <> 0 Then

                            k = k + 1

                            If k = 1 Then

                                Xc1 = CadData(i, 1)
                                Yc1 = CadData(i, 2)

                            ElseIf k = 2 Then

                                Xc2 = CadData(i, 1)
                                Yc2 = CadData(i, 2)

                            ElseIf k = 3 Then

                                Xc3 = CadData(i, 1)
                                Yc3 = CadData(i, 2)

                            ElseIf k = 4 Then

                                Xc4 = CadData(i, 1)
                                Yc4 = CadData(i, 2)

                                ' All four start points must lie inside the candidate; only a
                                ' shape wholly inside counts here.
                                If (VWxx1 <= Xc1 And VWxx3 >= Xc1) And _
                                   (VWyy1 <= Yc1 And VWyy3 >= Yc1) And _
                                   (VWxx1 <= Xc2 And VWxx3 >= Xc2) And _
                                   (VWyy1 <= Yc2 And VWyy3 >= Yc2) And _
                                   (VWxx1 <= Xc3 And VWxx3 >= Xc3) And _
                                   (VWyy1 <= Yc3 And VWyy3 >= Yc3) And _
                                   (VWxx1 <= Xc4 And VWxx3 >= Xc4) And _
                                   (VWyy1 <= Yc4 And VWyy3 >= Yc4) Then
                                    YukaJuhukuUMU = True
                                    Exit Sub
                                End If

                            End If

                        End If

                    Next

                Next

            End If

        End If
        ' Reached only when nothing above hit. The further checks run in a fixed order, each only
        ' while YukaJuhukuUMU is still False, so the first to set it ends the sequence.
        Call YukaJuhukuCHK1()

        If YukaJuhukuUMU = True Then
            Exit Sub
        End If

        Call YukaJuhukuCHK2()

        If YukaJuhukuUMU = True Then
            Exit Sub
        End If

        Call YukaJuhukuCHK3()

        If YukaJuhukuUMU = True Then
            Exit Sub
        End If

        Call YukaJuhukuCHK4()

        If YukaJuhukuUMU = True Then
            Exit Sub
        End If

        Call YukaJuhukuCHK5()

        If YukaJuhukuUMU = True Then
            Exit Sub
        End If


        ' Last check; whatever it leaves in YukaJuhukuUMU is the final result.
        Call YukaJuhukuCHK6()

    End Sub


End Class
