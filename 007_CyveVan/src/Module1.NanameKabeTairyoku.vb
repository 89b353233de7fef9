' For each diagonal core line in NanameSinData, adds up the column-14 values of the CadData wall
' lines that lie along it and stores four totals in columns 6 to 9 of that core's row. Core rows
' with column 0 = 3 are handled as y depending on x, and rows with column 0 = 4 as x depending on
' y. Each core gets a slope, then a coarse range filter on the wall endpoints, then a check that
' both endpoints lie within SakuzuGosa of the core line. Matching walls are sorted into the four
' totals by wall type (4 or 41) and by CadData column 8 (1 or 2). Short walls first pass a length
' screen that depends on Miman900Chk and DFRenkabe and may call RenkabeChk or RenkabeChk2, which
' get the wall in RenkabeDATAChk and answer through Renkabe.
Partial Module Module1
    '斜め壁判定メイン
    Public Sub NanameKabeTairyoku()
        Dim j As Integer
        ' Because i is Object, the For loop and every NanameSinData(i, …) index are resolved
        ' late-bound at run time.
        Dim i As Object    ' 複雑なため汎用性を使用（データには影響なし）
        ' sc holds the slope of the current core line, so every expected coordinate computed from
        ' it is also evaluated late-bound.
        Dim sc As Object    ' 複雑なため汎用性を使用（データには影響なし）

        ' Rows are used from 1 to NanameSinCount, so row 0 is never read or written here.
        For i = 1 To NanameSinCount
            ' The four totals only grow with += inside the wall loop, so they must be zeroed for
            ' every core on every call; otherwise a repeated call would add the same walls twice.
            NanameSinData(i, 6) = 0
            NanameSinData(i, 7) = 0
            NanameSinData(i, 8) = 0
            NanameSinData(i, 9) = 0

            ' Core rows whose column 0 is neither 3 nor 4 skip both branches and keep all four
            ' totals at zero.
            If NanameSinData(i, 0) = 3 Then
                ' The slope is dy/dx, taken from endpoints (col1,col2) and (col3,col4). For a core
                ' from (0,0) to (4000,2000), sc = 2000 / 4000 = 0.5, so the line's y at any x is
                ' (x − 0) × 0.5 + 0.
                sc = (NanameSinData(i, 4) - NanameSinData(i, 2)) / (NanameSinData(i, 3) - NanameSinData(i, 1)) '勾配算出
                '壁データのチェック
                For j = 1 To LineCount
                    ' Coarse filter on x only. By the And/Or grouping, a wall passes if it is type
                    ' 4 or 41 with its start x in [col1 − SakuzuGosa, col3 + SakuzuGosa], or if
                    ' its end x alone is in that window, whatever its type. The branches below
                    ' still test for type 4 or 41. The window is empty unless core col1 ≤ col3 + 2
                    ' × SakuzuGosa.
                    If (((CadData(j, 0) = 4) Or (CadData(j, 0) = 41)) And (CadData(j, 1) >= NanameSinData(i, 1) - SakuzuGosa) And (CadData(j, 1) <= NanameSinData(i, 3) + SakuzuGosa)) Or ((CadData(j, 3) >= NanameSinData(i, 1) - SakuzuGosa) And (CadData(j, 3) <= NanameSinData(i, 3) + SakuzuGosa)) Then

                        ' Column 8 picks the pair of totals: 1 goes to columns 6/7 and 2 goes to
                        ' columns 8/9; any other value adds nothing. The test that follows takes a
                        ' type-4 wall only if both endpoints' y lie within SakuzuGosa of the core
                        ' line's y at their x. With sc = 0.5, a wall from (1000,500) to
                        ' (3000,1500) matches exactly.
                        If CadData(j, 8) = 1 Then
                            '壁データ方向：端点長さの判定
                            If (CadData(j, 0) = 4) And (CadData(j, 2) >= (CadData(j, 1) - NanameSinData(i, 1)) * sc + NanameSinData(i, 2) - SakuzuGosa) And (CadData(j, 2) <= (CadData(j, 1) - NanameSinData(i, 1)) * sc + NanameSinData(i, 2) + SakuzuGosa) And (CadData(j, 4) >= (CadData(j, 3) - NanameSinData(i, 1)) * sc + NanameSinData(i, 2) - SakuzuGosa) And (CadData(j, 4) <= (CadData(j, 3) - NanameSinData(i, 1)) * sc + NanameSinData(i, 2) + SakuzuGosa) Then
                                ' When Miman900Chk is True the length screen is skipped entirely
                                ' and every type-4 wall on the line is counted.
                                If Miman900Chk = False Then
                                    ' Fix truncates the Euclidean length toward zero. For the wall
                                    ' (1000,500)–(3000,1500): √(2000² + 1000²) = 2236.07, which
                                    ' becomes 2236.
                                    SumSyahen = Fix(Math.Sqrt((CadData(j, 3) - CadData(j, 1)) ^ 2 + (CadData(j, 4) - CadData(j, 2)) ^ 2)) '距離算出
                                    ' Because of truncation, a length of 898.9 becomes 898 and is
                                    ' screened, while 899.2 becomes 899 and is counted directly.
                                    If SumSyahen < 899 Then
                                        ' Without DFRenkabe a short wall is dropped outright; with
                                        ' it, the wall still counts if the connected-wall check
                                        ' accepts it.
                                        If DFRenkabe = False Then
                                            ' Continue For here advances the innermost loop, the
                                            ' wall loop over j, so only this wall is skipped and
                                            ' the current core keeps being processed.
                                            Continue For
                                        Else
                                            ' The wall is handed over in RenkabeDATAChk: slots 0–4
                                            ' take type and both endpoints, slot 5 column 8 and
                                            ' slot 6 column 12. Every call site in this procedure
                                            ' uses the same layout.
                                            RenkabeDATAChk(0) = CadData(j, 0)
                                            RenkabeDATAChk(1) = CadData(j, 1)
                                            RenkabeDATAChk(2) = CadData(j, 2)
                                            RenkabeDATAChk(3) = CadData(j, 3)
                                            RenkabeDATAChk(4) = CadData(j, 4)
                                            RenkabeDATAChk(5) = CadData(j, 8)
                                            RenkabeDATAChk(6) = CadData(j, 12)
                                            Call RenkabeChk()
                                            ' Renkabe is read right after the call as its verdict;
                                            ' False drops this short wall.
                                            If Renkabe = False Then
                                                Continue For
                                            End If
                                        End If
                                    End If
                                End If
                                ' The total adds the wall's column 14, not the computed length
                                ' SumSyahen.
                                NanameSinData(i, 6) = NanameSinData(i, 6) + CadData(j, 14)
                                '限界長による判定
                            ElseIf ((CadData(j, 0) = 41) And (CadData(j, 2) >= (CadData(j, 1) - NanameSinData(i, 1)) * sc + NanameSinData(i, 2) - SakuzuGosa) And (CadData(j, 2) <= (CadData(j, 1) - NanameSinData(i, 1)) * sc + NanameSinData(i, 2) + SakuzuGosa) And (CadData(j, 4) >= (CadData(j, 3) - NanameSinData(i, 1)) * sc + NanameSinData(i, 2) - SakuzuGosa) And (CadData(j, 4) <= (CadData(j, 3) - NanameSinData(i, 1)) * sc + NanameSinData(i, 2) + SakuzuGosa)) Then
                                ' For type-41 walls the length is always computed, whatever
                                ' Miman900Chk is, because the column-9 window below needs it.
                                SumSyahen = Fix(Math.Sqrt((CadData(j, 3) - CadData(j, 1)) ^ 2 + (CadData(j, 4) - CadData(j, 2)) ^ 2)) '距離算出
                                ' Column 9 above 1 selects a fixed length window. Only walls whose
                                ' truncated length is 899 to 2001 inclusive are counted, and
                                ' Miman900Chk and DFRenkabe are ignored. A length of 2236 is
                                ' dropped; 1500 is kept.
                                If CadData(j, 9) > 1 Then   '20131030追加（限界長による判定を行う）
                                    If SumSyahen < 899 Then
                                        GoTo Lbl_PointInsert7
                                    ElseIf SumSyahen > 2001 Then
                                        GoTo Lbl_PointInsert7
                                    End If
                                Else    ' 2017/01/24追加
                                    ' With column 9 at 1 or below, the type-41 wall gets the same
                                    ' short-wall screen as type 4, but the connection check is
                                    ' RenkabeChk2.
                                    If Miman900Chk = False Then
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = False Then
                                                ' Jumping to Lbl_PointInsert7 has the same effect as
                                                ' Continue For: nothing runs after the label in this
                                                ' iteration, so the wall only misses the column-7
                                                ' sum.
                                                GoTo Lbl_PointInsert7
                                            Else
                                                RenkabeDATAChk(0) = CadData(j, 0)
                                                RenkabeDATAChk(1) = CadData(j, 1)
                                                RenkabeDATAChk(2) = CadData(j, 2)
                                                RenkabeDATAChk(3) = CadData(j, 3)
                                                RenkabeDATAChk(4) = CadData(j, 4)
                                                RenkabeDATAChk(5) = CadData(j, 8)
                                                RenkabeDATAChk(6) = CadData(j, 12)
                                                ' As above, Renkabe is read after this call as the
                                                ' verdict, with the wall given in the same
                                                ' RenkabeDATAChk layout.
                                                Call RenkabeChk2()
                                                If Renkabe = False Then
                                                    GoTo Lbl_PointInsert7
                                                End If
                                            End If
                                        End If
                                    End If
                                End If  ' 2017/01/24追加
                                ' Column 7 collects the column-14 values of type-41 walls with
                                ' direction 1 that passed the screen or window.
                                NanameSinData(i, 7) = NanameSinData(i, 7) + CadData(j, 14)
' The label sits just before End If, so reaching it only bypasses the column-7 addition.
Lbl_PointInsert7:
                            End If
                        ElseIf CadData(j, 8) = 2 Then
                            ' Direction 2 repeats the direction-1 on-line test exactly; only the
                            ' target columns change, to 8 for type 4 and 9 for type 41.
                            If ((CadData(j, 0) = 4) And (CadData(j, 2) >= (CadData(j, 1) - NanameSinData(i, 1)) * sc + NanameSinData(i, 2) - SakuzuGosa) And (CadData(j, 2) <= (CadData(j, 1) - NanameSinData(i, 1)) * sc + NanameSinData(i, 2) + SakuzuGosa) And (CadData(j, 4) >= (CadData(j, 3) - NanameSinData(i, 1)) * sc + NanameSinData(i, 2) - SakuzuGosa) And (CadData(j, 4) <= (CadData(j, 3) - NanameSinData(i, 1)) * sc + NanameSinData(i, 2) + SakuzuGosa)) Then
                                If Miman900Chk = False Then
                                    SumSyahen = Fix(Math.Sqrt((CadData(j, 3) - CadData(j, 1)) ^ 2 + (CadData(j, 4) - CadData(j, 2)) ^ 2)) '距離算出
                                    ' Same 899 threshold and DFRenkabe/RenkabeChk path as the
                                    ' direction-1 type-4 case.
                                    If SumSyahen < 899 Then
                                        If DFRenkabe = False Then
                                            Continue For
                                        Else
                                            RenkabeDATAChk(0) = CadData(j, 0)
                                            RenkabeDATAChk(1) = CadData(j, 1)
                                            RenkabeDATAChk(2) = CadData(j, 2)
                                            RenkabeDATAChk(3) = CadData(j, 3)
                                            RenkabeDATAChk(4) = CadData(j, 4)
                                            RenkabeDATAChk(5) = CadData(j, 8)
                                            RenkabeDATAChk(6) = CadData(j, 12)
                                            Call RenkabeChk()
                                            If Renkabe = False Then
                                                Continue For
                                            End If
                                        End If
                                    End If
                                End If
                                ' Column 8 collects the column-14 values of type-4 walls with
                                ' direction 2.
                                NanameSinData(i, 8) = NanameSinData(i, 8) + CadData(j, 14)
                                '限界長による判定
                            ElseIf ((CadData(j, 0) = 41) And (CadData(j, 2) >= (CadData(j, 1) - NanameSinData(i, 1)) * sc + NanameSinData(i, 2) - SakuzuGosa) And (CadData(j, 2) <= (CadData(j, 1) - NanameSinData(i, 1)) * sc + NanameSinData(i, 2) + SakuzuGosa) And (CadData(j, 4) >= (CadData(j, 3) - NanameSinData(i, 1)) * sc + NanameSinData(i, 2) - SakuzuGosa) And (CadData(j, 4) <= (CadData(j, 3) - NanameSinData(i, 1)) * sc + NanameSinData(i, 2) + SakuzuGosa)) Then
                                SumSyahen = Fix(Math.Sqrt((CadData(j, 3) - CadData(j, 1)) ^ 2 + (CadData(j, 4) - CadData(j, 2)) ^ 2)) '距離算出
                                ' Same 899–2001 window for type-41 walls whose column 9 is above
                                ' 1.
                                If CadData(j, 9) > 1 Then   '20131030追加（限界長による判定を行う）
                                    If SumSyahen < 899 Then
                                        GoTo Lbl_PointInsert9
                                    ElseIf SumSyahen > 2001 Then
                                        GoTo Lbl_PointInsert9
                                    End If
                                Else    ' 2017/01/24追加
                                    ' Same short-wall screen as direction 1, using RenkabeChk2.
                                    If Miman900Chk = False Then
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = False Then
                                                GoTo Lbl_PointInsert9
                                            Else
                                                RenkabeDATAChk(0) = CadData(j, 0)
                                                RenkabeDATAChk(1) = CadData(j, 1)
                                                RenkabeDATAChk(2) = CadData(j, 2)
                                                RenkabeDATAChk(3) = CadData(j, 3)
                                                RenkabeDATAChk(4) = CadData(j, 4)
                                                RenkabeDATAChk(5) = CadData(j, 8)
                                                RenkabeDATAChk(6) = CadData(j, 12)
                                                Call RenkabeChk2()
                                                If Renkabe = False Then
                                                    GoTo Lbl_PointInsert9
                                                End If
                                            End If
                                        End If
                                    End If
                                End If  ' 2017/01/24追加
                                ' Column 9 collects the column-14 values of type-41 walls with
                                ' direction 2.
                                NanameSinData(i, 9) = NanameSinData(i, 9) + CadData(j, 14)
' Reaching the label skips only the column-9 addition for this wall.
Lbl_PointInsert9:
                            End If
                        End If
                    End If
                Next
            ElseIf NanameSinData(i, 0) = 4 Then
                ' For column-0 = 4 cores the slope is dx/dy, so x is predicted from y. For a core
                ' from (0,0) to (1000,3000), sc = 1000 / 3000 ≈ 0.333, and a point at y = 1500 is
                ' expected at x = 500.
                sc = (NanameSinData(i, 3) - NanameSinData(i, 1)) / (NanameSinData(i, 4) - NanameSinData(i, 2)) '勾配算出
                '壁データのチェック
                For j = 1 To LineCount
                    ' Same coarse filter as the x-driven branch but on y: the start y (type 4 or
                    ' 41) or the end y must fall in [col2 − SakuzuGosa, col4 + SakuzuGosa]. This
                    ' is empty unless core col2 ≤ col4 + 2 × SakuzuGosa.
                    If (((CadData(j, 0) = 4) Or (CadData(j, 0) = 41)) And (CadData(j, 2) >= NanameSinData(i, 2) - SakuzuGosa) And (CadData(j, 2) <= NanameSinData(i, 4) + SakuzuGosa)) Or ((CadData(j, 4) >= NanameSinData(i, 2) - SakuzuGosa) And (CadData(j, 4) <= NanameSinData(i, 4) + SakuzuGosa)) Then
                        '壁データ方向：端点長さの判定
                        '長さ以外の条件の判定は既にやっている
                        If CadData(j, 8) = 1 Then
                            ' Both endpoints' x must lie within SakuzuGosa of the x the core line
                            ' predicts at their y. The length screen that follows is identical to
                            ' the x-driven branch.
                            If (CadData(j, 0) = 4) And (CadData(j, 1) >= (CadData(j, 2) - NanameSinData(i, 2)) * sc + NanameSinData(i, 1) - SakuzuGosa) And (CadData(j, 1) <= (CadData(j, 2) - NanameSinData(i, 2)) * sc + NanameSinData(i, 1) + SakuzuGosa) And (CadData(j, 3) >= (CadData(j, 4) - NanameSinData(i, 2)) * sc + NanameSinData(i, 1) - SakuzuGosa) And (CadData(j, 3) <= (CadData(j, 4) - NanameSinData(i, 2)) * sc + NanameSinData(i, 1) + SakuzuGosa) Then
                                If Miman900Chk = False Then
                                    SumSyahen = Fix(Math.Sqrt((CadData(j, 3) - CadData(j, 1)) ^ 2 + (CadData(j, 4) - CadData(j, 2)) ^ 2)) '距離算出
                                    If SumSyahen < 899 Then
                                        If DFRenkabe = False Then
                                            ' As in the x-driven branch, this skips just the
                                            ' current wall in the j loop.
                                            Continue For
                                        Else
                                            RenkabeDATAChk(0) = CadData(j, 0)
                                            RenkabeDATAChk(1) = CadData(j, 1)
                                            RenkabeDATAChk(2) = CadData(j, 2)
                                            RenkabeDATAChk(3) = CadData(j, 3)
                                            RenkabeDATAChk(4) = CadData(j, 4)
                                            RenkabeDATAChk(5) = CadData(j, 8)
                                            RenkabeDATAChk(6) = CadData(j, 12)
                                            Call RenkabeChk()
                                            If Renkabe = False Then
                                                Continue For
                                            End If
                                        End If
                                    End If
                                End If
                                ' Totals use the same columns as for type-3 cores, so a caller
                                ' reads columns 6–9 the same way whatever the core's orientation.
                                NanameSinData(i, 6) = NanameSinData(i, 6) + CadData(j, 14)
                                '限界長による判定
                            ElseIf ((CadData(j, 0) = 41) And (CadData(j, 1) >= (CadData(j, 2) - NanameSinData(i, 2)) * sc + NanameSinData(i, 1) - SakuzuGosa) And (CadData(j, 1) <= (CadData(j, 2) - NanameSinData(i, 2)) * sc + NanameSinData(i, 1) + SakuzuGosa) And (CadData(j, 3) >= (CadData(j, 4) - NanameSinData(i, 2)) * sc + NanameSinData(i, 1) - SakuzuGosa) And (CadData(j, 3) <= (CadData(j, 4) - NanameSinData(i, 2)) * sc + NanameSinData(i, 1) + SakuzuGosa)) Then
                                SumSyahen = Fix(Math.Sqrt((CadData(j, 3) - CadData(j, 1)) ^ 2 + (CadData(j, 4) - CadData(j, 2)) ^ 2)) '距離算出
                                ' Length is measured the same way regardless of orientation, so
                                ' the 899–2001 window means the same here.
                                If CadData(j, 9) > 1 Then   '20131030追加（限界長による判定を行う）
                                    If SumSyahen < 899 Then
                                        GoTo Lbl_PointInsert10
                                    ElseIf SumSyahen > 2001 Then
                                        GoTo Lbl_PointInsert10
                                    End If
                                Else    ' 2017/01/24追加
                                    If Miman900Chk = False Then
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = False Then
                                                GoTo Lbl_PointInsert10
                                            Else
                                                RenkabeDATAChk(0) = CadData(j, 0)
                                                RenkabeDATAChk(1) = CadData(j, 1)
                                                RenkabeDATAChk(2) = CadData(j, 2)
                                                RenkabeDATAChk(3) = CadData(j, 3)
                                                RenkabeDATAChk(4) = CadData(j, 4)
                                                RenkabeDATAChk(5) = CadData(j, 8)
                                                RenkabeDATAChk(6) = CadData(j, 12)
                                                ' RenkabeChk2 again serves only the type-41 path
                                                ' with column 9 at 1 or below.
                                                Call RenkabeChk2()
                                                If Renkabe = False Then
                                                    GoTo Lbl_PointInsert10
                                                End If
                                            End If
                                        End If
                                    End If
                                End If  ' 2017/01/24追加
                                ' Column 7 again: type-41 walls with direction 1.
                                NanameSinData(i, 7) = NanameSinData(i, 7) + CadData(j, 14)
Lbl_PointInsert10:
                            End If
                        ElseIf CadData(j, 8) = 2 Then
                            If ((CadData(j, 0) = 4) And (CadData(j, 1) >= (CadData(j, 2) - NanameSinData(i, 2)) * sc + NanameSinData(i, 1) - SakuzuGosa) And (CadData(j, 1) <= (CadData(j, 2) - NanameSinData(i, 2)) * sc + NanameSinData(i, 1) + SakuzuGosa) And (CadData(j, 3) >= (CadData(j, 4) - NanameSinData(i, 2)) * sc + NanameSinData(i, 1) - SakuzuGosa) And (CadData(j, 3) <= (CadData(j, 4) - NanameSinData(i, 2)) * sc + NanameSinData(i, 1) + SakuzuGosa)) Then
                                If Miman900Chk = False Then
                                    SumSyahen = Fix(Math.Sqrt((CadData(j, 3) - CadData(j, 1)) ^ 2 + (CadData(j, 4) - CadData(j, 2)) ^ 2)) '距離算出
                                    If SumSyahen < 899 Then
                                        If DFRenkabe = False Then
                                            Continue For
                                        Else
                                            RenkabeDATAChk(0) = CadData(j, 0)
                                            RenkabeDATAChk(1) = CadData(j, 1)
                                            RenkabeDATAChk(2) = CadData(j, 2)
                                            RenkabeDATAChk(3) = CadData(j, 3)
                                            RenkabeDATAChk(4) = CadData(j, 4)
                                            RenkabeDATAChk(5) = CadData(j, 8)
                                            RenkabeDATAChk(6) = CadData(j, 12)
                                            Call RenkabeChk()
                                            If Renkabe = False Then
                                                Continue For
                                            End If
                                        End If
                                    End If
                                End If
                                ' Column 8: type-4 walls with direction 2 on a y-driven core.
                                NanameSinData(i, 8) = NanameSinData(i, 8) + CadData(j, 14)
                                '限界長による判定
                            ElseIf ((CadData(j, 0) = 41) And (CadData(j, 1) >= (CadData(j, 2) - NanameSinData(i, 2)) * sc + NanameSinData(i, 1) - SakuzuGosa) And (CadData(j, 1) <= (CadData(j, 2) - NanameSinData(i, 2)) * sc + NanameSinData(i, 1) + SakuzuGosa) And (CadData(j, 3) >= (CadData(j, 4) - NanameSinData(i, 2)) * sc + NanameSinData(i, 1) - SakuzuGosa) And (CadData(j, 3) <= (CadData(j, 4) - NanameSinData(i, 2)) * sc + NanameSinData(i, 1) + SakuzuGosa)) Then
                                SumSyahen = Fix(Math.Sqrt((CadData(j, 3) - CadData(j, 1)) ^ 2 + (CadData(j, 4) - CadData(j, 2)) ^ 2)) '距離算出
                                ' Same fixed length window for type-41 walls with column 9 above
                                ' 1.
                                If CadData(j, 9) > 1 Then   '20131030追加（限界長による判定を行う）
                                    If SumSyahen < 899 Then
                                        GoTo Lbl_PointInsert12
                                    ElseIf SumSyahen > 2001 Then
                                        GoTo Lbl_PointInsert12
                                    End If
                                Else    ' 2017/01/24追加
                                    If Miman900Chk = False Then
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = False Then
                                                GoTo Lbl_PointInsert12
                                            Else
                                                RenkabeDATAChk(0) = CadData(j, 0)
                                                RenkabeDATAChk(1) = CadData(j, 1)
                                                RenkabeDATAChk(2) = CadData(j, 2)
                                                RenkabeDATAChk(3) = CadData(j, 3)
                                                RenkabeDATAChk(4) = CadData(j, 4)
                                                RenkabeDATAChk(5) = CadData(j, 8)
                                                RenkabeDATAChk(6) = CadData(j, 12)
                                                ' Same RenkabeDATAChk hand-off and Renkabe verdict
                                                ' as every other call site.
                                                Call RenkabeChk2()
                                                If Renkabe = False Then
                                                    GoTo Lbl_PointInsert12
                                                End If
                                            End If
                                        End If
                                    End If
                                End If  ' 2017/01/24追加
                                ' Column 9: type-41 walls with direction 2. After the loops,
                                ' SumSyahen keeps the length of the last wall measured.
                                NanameSinData(i, 9) = NanameSinData(i, 9) + CadData(j, 14)
Lbl_PointInsert12:
                            End If
                        End If
                    End If
                Next
            End If
        Next

    End Sub
End Module
