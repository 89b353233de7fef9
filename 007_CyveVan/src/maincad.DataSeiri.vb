' DataSeiri tidies the drawing data that the form keeps in the shared arrays CadData (rows
' 1..LineCount, columns 0..15) and SinData (columns 0..29) before later processing uses it. A row
' is deleted by zeroing its columns so its type code in column 0 becomes 0. Such rows stay in
' place until a compaction pass copies the survivors through NewData and resets LineCount. The
' steps run in this order: drop collapsed groups of type 500, 13 and 14 and renumber them densely,
' remove duplicate SinData rows, run the per-type duplicate checks, discard incomplete 4- and
' 3-point opening groups, compact, and normalise and round coordinates. The group counters and
' LineCount are updated along the way, and control then passes to JusokuDATAseiri1 and ＤＡＴＡ整理.
Option Strict Off
Option Explicit On
Partial Public Class maincad
    Inherits Form

#Region "データ整理"
    ''' <summary>
    ''' Works entirely on the form's fields and returns nothing. Every step before the compaction
    ''' still sees cleared rows as type 0, so those rows match no type test and drop out of later
    ''' checks.
    ''' </summary>
    Private Sub DataSeiri()
        ' work serves as a yes/no flag in some passes and as a row counter in others. workcount is
        ' first a row index, then a new group number, then the number of rows kept.
        Dim i, j, ix, iy, workcount, work, MaxCount As Integer
        Dim ss As String
        ' NewData is a scratch buffer shared by the SinData pass (rows 0..100, columns 0..29) and
        ' the CadData pass (rows 0..1001, columns 0..15). Row 1001 lies past the 1000-row cap, so
        ' cell (1001,0) can serve as a swap temporary without overwriting a copied row.
        Dim NewData(1001, 29) As Object

        ss = ""

        ' Groups of type 500 rows share a group number in column 9, from 1 to TakakuYukaCount. A
        ' group is kept only if some member spreads away from the first member's start point.
        If TakakuYukaCount > 0 Then
            For ix = 1 To TakakuYukaCount
                workcount = 0
                work = 0
                For i = 1 To LineCount
                    ' The first matching row becomes the reference. Every later row of the group
                    ' is compared with that row's start point (columns 1,2).
                    If CadData(i, 0) = 500 And CadData(i, 9) = ix Then
                        If workcount = 0 Then
                            workcount = i
                        Else
                            ' The test is true when any endpoint coordinate of row i differs from
                            ' the reference x or y by more than GRID. For example, with GRID 10, a
                            ' reference at (0,0) and a row from (5,5) to (8,3), all four
                            ' differences are within 10, so that row does not count as spread.
                            If Math.Abs(CadData(workcount, 1) - CadData(i, 1)) > GRID _
                                Or Math.Abs(CadData(workcount, 1) - CadData(i, 3)) > GRID _
                                Or Math.Abs(CadData(workcount, 2) - CadData(i, 2)) > GRID _
                                Or Math.Abs(CadData(workcount, 2) - CadData(i, 4)) > GRID Then
                                ' A row lying exactly on the vertical line x = reference x, or the
                                ' horizontal line y = reference y, is also not counted as spread,
                                ' even when it is long.
                                If (CadData(workcount, 1) = CadData(i, 1) _
                                    And CadData(workcount, 1) = CadData(i, 3)) _
                                Or (CadData(workcount, 2) = CadData(i, 2) _
                                    And CadData(workcount, 2) = CadData(i, 4)) Then
                                Else
                                    work = 1
                                End If
                            End If
                        End If
                    End If
                Next
                ' When no member spread, every row of the group is cleared. This includes any
                ' group with a single row, because its loop never reaches the comparison.
                If work = 0 Then
                    For i = 1 To LineCount
                        If CadData(i, 0) = 500 And CadData(i, 9) = ix Then
                            For j = 0 To 15
                                CadData(i, j) = 0
                            Next
                        End If
                    Next
                End If
            Next

            '結果詰める
            workcount = 1
            ix = 1
            ' Renumbers the surviving groups densely. For example, if groups 1, 2 and 3 exist and
            ' group 2 was cleared, 1 stays 1, 3 becomes 2, and the count becomes 2. Rows numbered
            ' above the old count, up to 200, are cleared.
            Do
                work = 0
                For i = 1 To LineCount
                    If ix <= TakakuYukaCount Then
                        If CadData(i, 0) = 500 And CadData(i, 9) = ix Then
                            ' Renaming in place is safe because workcount never exceeds ix, so a
                            ' renamed row is never matched again by a later ix.
                            CadData(i, 9) = workcount
                            work = 1
                        End If
                    Else
                        If CadData(i, 0) = 500 And CadData(i, 9) = ix Then
                            For j = 0 To 15
                                CadData(i, j) = 0
                            Next
                        End If
                    End If
                Next
                If work = 1 Then
                    workcount = workcount + 1
                End If
                ix = ix + 1
            Loop While ix <= 200

            ' workcount was advanced once past the last group that still had rows, so the new
            ' count is one less.
            TakakuYukaCount = workcount - 1
        End If

        ' Applies the same collapse test and dense renumbering to type 13 groups and
        ' YukaGoseiCount.
        If YukaGoseiCount > 0 Then
            For ix = 1 To YukaGoseiCount
                workcount = 0
                work = 0
                For i = 1 To LineCount
                    If CadData(i, 0) = 13 And CadData(i, 9) = ix Then
                        If workcount = 0 Then
                            workcount = i
                        Else
                            If Math.Abs(CadData(workcount, 1) - CadData(i, 1)) > GRID _
                                Or Math.Abs(CadData(workcount, 1) - CadData(i, 3)) > GRID _
                                Or Math.Abs(CadData(workcount, 2) - CadData(i, 2)) > GRID _
                                Or Math.Abs(CadData(workcount, 2) - CadData(i, 4)) > GRID Then
                                If (CadData(workcount, 1) = CadData(i, 1) _
                                    And CadData(workcount, 1) = CadData(i, 3)) _
                                Or (CadData(workcount, 2) = CadData(i, 2) _
                                    And CadData(workcount, 2) = CadData(i, 4)) Then
                                Else
                                    work = 1
                                End If
                            End If
                        End If
                    End If
                Next
                If work = 0 Then
                    For i = 1 To LineCount
                        If CadData(i, 0) = 13 And CadData(i, 9) = ix Then
                            For j = 0 To 15
                                CadData(i, j) = 0
                            Next
                        End If
                    Next
                End If
            Next

            '結果詰める
            workcount = 1
            ix = 1
            Do
                work = 0
                For i = 1 To LineCount
                    If ix <= YukaGoseiCount Then
                        If CadData(i, 0) = 13 And CadData(i, 9) = ix Then
                            CadData(i, 9) = workcount
                            work = 1
                        End If
                    Else
                        If CadData(i, 0) = 13 And CadData(i, 9) = ix Then
                            For j = 0 To 15
                                CadData(i, j) = 0
                            Next
                        End If
                    End If
                Next
                If work = 1 Then
                    workcount = workcount + 1
                End If
                ix = ix + 1
            Loop While ix <= 200

            YukaGoseiCount = workcount - 1
        End If

        ' Applies the same collapse test and dense renumbering to type 14 groups and
        ' YukaKukakuCount.
        If YukaKukakuCount > 0 Then
            For ix = 1 To YukaKukakuCount
                workcount = 0
                work = 0
                For i = 1 To LineCount
                    If CadData(i, 0) = 14 And CadData(i, 9) = ix Then
                        If workcount = 0 Then
                            workcount = i
                        Else
                            If Math.Abs(CadData(workcount, 1) - CadData(i, 1)) > GRID _
                                Or Math.Abs(CadData(workcount, 1) - CadData(i, 3)) > GRID _
                                Or Math.Abs(CadData(workcount, 2) - CadData(i, 2)) > GRID _
                                Or Math.Abs(CadData(workcount, 2) - CadData(i, 4)) > GRID Then
                                If (CadData(workcount, 1) = CadData(i, 1) _
                                    And CadData(workcount, 1) = CadData(i, 3)) _
                                Or (CadData(workcount, 2) = CadData(i, 2) _
                                    And CadData(workcount, 2) = CadData(i, 4)) Then
                                Else
                                    work = 1
                                End If
                            End If
                        End If
                    End If
                Next
                If work = 0 Then
                    For i = 1 To LineCount
                        If CadData(i, 0) = 14 And CadData(i, 9) = ix Then
                            For j = 0 To 15
                                CadData(i, j) = 0
                            Next
                        End If
                    Next
                End If
            Next

            '結果詰める
            workcount = 1
            ix = 1
            Do
                work = 0
                For i = 1 To LineCount
                    If ix <= YukaKukakuCount Then
                        If CadData(i, 0) = 14 And CadData(i, 9) = ix Then
                            CadData(i, 9) = workcount
                            work = 1
                        End If
                    Else
                        If CadData(i, 0) = 14 And CadData(i, 9) = ix Then
                            For j = 0 To 15
                                CadData(i, j) = 0
                            Next
                        End If
                    End If
                Next
                If work = 1 Then
                    workcount = workcount + 1
                End If
                ix = ix + 1
            Loop While ix <= 200

            YukaKukakuCount = workcount - 1
        End If

        ' 2015/11/09 エンドレスで落ちるので対応
        ' Sinのデータ整理　　2007/08/14
        '2015/10/20 Sinのデータのkリアー凡想は要らないので削除と追加
        If SinCount > 0 Then
            ' Two SinData rows are duplicates when columns 0 to 4 all match. The later row is
            ' zeroed, so the first occurrence survives.
            For ix = 1 To SinCount - 1
                For iy = ix + 1 To SinCount
                    If SinData(ix, 0) = SinData(iy, 0) And SinData(ix, 1) = SinData(iy, 1) And SinData(ix, 2) = SinData(iy, 2) And SinData(ix, 3) = SinData(iy, 3) And SinData(ix, 4) = SinData(iy, 4) Then
                        For j = 0 To 29
                            SinData(iy, j) = 0
                        Next
                    End If
                Next
            Next

            ' Only rows 0..100 of NewData are cleared, which matches the 100 rows that are cleared
            ' again and refilled in SinData below.
            For i = 0 To 100
                For j = 0 To 29
                    NewData(i, j) = 0
                Next
            Next

            workcount = 0
            ' Copies non-empty rows to the front in their original order, so SinData ends up with
            ' no gaps from row 1.
            For ix = 1 To SinCount
                If SinData(ix, 0) <> 0 Then
                    workcount = workcount + 1
                    For j = 0 To 29
                        NewData(workcount, j) = SinData(ix, j)
                    Next
                End If
            Next
            For i = 0 To 100
                For j = 0 To 29
                    SinData(i, j) = 0
                Next
            Next

            ' The X and Y counts are rebuilt from the compacted rows, counting type 1 and type 2
            ' rows respectively.
            XSinCount = 0
            YSinCount = 0

            If workcount > 0 Then
                For ix = 1 To workcount
                    For j = 0 To 29
                        SinData(ix, j) = NewData(ix, j)
                    Next
                    If SinData(ix, 0) = 1 Then
                        XSinCount = XSinCount + 1
                    End If
                    If SinData(ix, 0) = 2 Then
                        YSinCount = YSinCount + 1
                    End If
                Next
            End If
            SinCount = workcount
        End If

        ' Caps the count at the 1000 rows that the compaction below clears and refills.
        If LineCount > 1000 Then
            LineCount = 1000
        End If

        ' 入力データ不正か否かの判定のしかた変更
        '壁種類別重複入力チェック 2007/07/29
        If (KabeJuhukuChk) Then

            ' These two wall passes run only when KabeJuhukuChk is set, and they run before the
            ' per-type checks below.
            KabeSeiri2() '重複種類別壁チェック&削除　2007/07/23
            KabeSeiri3() '重複壁チェック&削除　2009/0/21
        End If

        '重複内容チェック 2009/09/21
        For ix = 1 To LineCount
            ' A type 6 mark is removed when a type 4 or 41 line with the same column 8 has either
            ' endpoint within SakuzuGosa of the mark's point on both axes.
            If CadData(ix, 0) = 6 Then  '梁伏図
                For iy = 1 To LineCount
                    If (CadData(iy, 0) = 4 Or CadData(iy, 0) = 41) And CadData(iy, 8) = CadData(ix, 8) _
                        And (CadData(iy, 1) - SakuzuGosa <= CadData(ix, 1) And CadData(iy, 1) + SakuzuGosa >= CadData(ix, 1)) _
                        And (CadData(iy, 2) - SakuzuGosa <= CadData(ix, 2) And CadData(iy, 2) + SakuzuGosa >= CadData(ix, 2)) Then
                        For j = 0 To 15
                            CadData(ix, j) = 0
                        Next j
                    ElseIf (CadData(iy, 0) = 4 Or CadData(iy, 0) = 41) And CadData(iy, 8) = CadData(ix, 8) _
                        And (CadData(iy, 3) - SakuzuGosa <= CadData(ix, 1) And CadData(iy, 3) + SakuzuGosa >= CadData(ix, 1)) _
                        And (CadData(iy, 4) - SakuzuGosa <= CadData(ix, 2) And CadData(iy, 4) + SakuzuGosa >= CadData(ix, 2)) Then
                        For j = 0 To 15
                            CadData(ix, j) = 0
                        Next j
                    End If
                Next iy
                ' Later type 6 marks with the same column 8 at the same point, within tolerance,
                ' are cleared, so only the earliest one is kept.
                For iy = ix + 1 To LineCount
                    If CadData(iy, 0) = 6 And CadData(iy, 8) = CadData(ix, 8) _
                        And (CadData(iy, 1) - SakuzuGosa <= CadData(ix, 1) And CadData(iy, 1) + SakuzuGosa >= CadData(ix, 1)) _
                        And (CadData(iy, 2) - SakuzuGosa <= CadData(ix, 2) And CadData(iy, 2) + SakuzuGosa >= CadData(ix, 2)) Then
                        For j = 0 To 15
                            CadData(iy, j) = 0
                        Next j
                    End If
                Next iy
                ' A mark is a point, so its end coordinates are forced equal to its start.
                If CadData(ix, 1) <> CadData(ix, 3) Or CadData(ix, 2) <> CadData(ix, 4) Then
                    CadData(ix, 3) = CadData(ix, 1)
                    CadData(ix, 4) = CadData(ix, 2)
                End If
            ElseIf CadData(ix, 0) = 8 Then  '大梁符号
                ' Type 8 duplicates are matched by position alone; unlike types 6, 9 and 400,
                ' column 8 is not compared.
                For iy = ix + 1 To LineCount
                    If CadData(iy, 0) = 8 _
                        And (CadData(iy, 1) - SakuzuGosa <= CadData(ix, 1) And CadData(iy, 1) + SakuzuGosa >= CadData(ix, 1)) _
                        And (CadData(iy, 2) - SakuzuGosa <= CadData(ix, 2) And CadData(iy, 2) + SakuzuGosa >= CadData(ix, 2)) Then
                        For j = 0 To 15
                            CadData(iy, j) = 0
                        Next j
                    End If
                Next iy
                If CadData(ix, 1) <> CadData(ix, 3) Or CadData(ix, 2) <> CadData(ix, 4) Then
                    CadData(ix, 3) = CadData(ix, 1)
                    CadData(ix, 4) = CadData(ix, 2)
                End If
            ElseIf CadData(ix, 0) = 9 Then  '小梁符号
                ' Type 9 marks follow the same rule as types 6 and 400: a later mark with the same
                ' column 8 at the same point is cleared, then the mark is collapsed to a point.
                For iy = ix + 1 To LineCount
                    If CadData(iy, 0) = 9 And CadData(iy, 8) = CadData(ix, 8) _
                        And (CadData(iy, 1) - SakuzuGosa <= CadData(ix, 1) And CadData(iy, 1) + SakuzuGosa >= CadData(ix, 1)) _
                        And (CadData(iy, 2) - SakuzuGosa <= CadData(ix, 2) And CadData(iy, 2) + SakuzuGosa >= CadData(ix, 2)) Then
                        For j = 0 To 15
                            CadData(iy, j) = 0
                        Next j
                    End If
                Next iy
                If CadData(ix, 1) <> CadData(ix, 3) Or CadData(ix, 2) <> CadData(ix, 4) Then
                    CadData(ix, 3) = CadData(ix, 1)
                    CadData(ix, 4) = CadData(ix, 2)
                End If
            ElseIf CadData(ix, 0) = 400 Then
                For iy = ix + 1 To LineCount
                    If CadData(iy, 0) = 400 And CadData(iy, 8) = CadData(ix, 8) _
                        And (CadData(iy, 1) - SakuzuGosa <= CadData(ix, 1) And CadData(iy, 1) + SakuzuGosa >= CadData(ix, 1)) _
                        And (CadData(iy, 2) - SakuzuGosa <= CadData(ix, 2) And CadData(iy, 2) + SakuzuGosa >= CadData(ix, 2)) Then
                        For j = 0 To 15
                            CadData(iy, j) = 0
                        Next j
                    End If
                Next iy
                If CadData(ix, 1) <> CadData(ix, 3) Or CadData(ix, 2) <> CadData(ix, 4) Then
                    CadData(ix, 3) = CadData(ix, 1)
                    CadData(ix, 4) = CadData(ix, 2)
                End If
            ElseIf CadData(ix, 0) = 4 Or CadData(ix, 0) = 41 Then  'スラブ線＋開口表示
                ' Drops short type 4 or 41 lines. For example, (0,0)-(50,80) is cleared because
                ' both spans are under 100, while (0,0)-(150,0) is kept.
                If Math.Abs(CadData(ix, 1) - CadData(ix, 3)) < 100 And Math.Abs(CadData(ix, 2) - CadData(ix, 4)) < 100 Then
                    For j = 0 To 15
                        CadData(ix, j) = 0
                    Next j
                End If
            End If
        Next ix

        '開口表示の重複削除　2007/07/11
        For ix = 1 To LineCount - 1
            ' Type 12 rows are duplicates only when all four coordinates match within SakuzuGosa
            ' in the same order, so the same segment stored in reverse direction is not caught.
            If CadData(ix, 0) = 12 Then
                For iy = ix + 1 To LineCount
                    If (CadData(iy, 0) = 12 And CadData(iy, 8) = CadData(ix, 8)) _
                        And (CadData(iy, 1) - SakuzuGosa <= CadData(ix, 1) And CadData(iy, 1) + SakuzuGosa >= CadData(ix, 1)) _
                        And (CadData(iy, 2) - SakuzuGosa <= CadData(ix, 2) And CadData(iy, 2) + SakuzuGosa >= CadData(ix, 2)) _
                        And (CadData(iy, 3) - SakuzuGosa <= CadData(ix, 3) And CadData(iy, 3) + SakuzuGosa >= CadData(ix, 3)) _
                        And (CadData(iy, 4) - SakuzuGosa <= CadData(ix, 4) And CadData(iy, 4) + SakuzuGosa >= CadData(ix, 4)) Then
                        For j = 0 To 15
                            CadData(iy, j) = 0
                        Next j
                    End If
                Next iy
            End If
        Next ix

        '4角重複削除　2008/08/05
        If Kaku4Count > 0 Then
            For ix = 1 To Kaku4Count

                work = 0
                For iy = 1 To LineCount
                    If (CadData(iy, 0) = 2 Or CadData(iy, 0) = 10 Or CadData(iy, 0) = 21) And CadData(iy, 9) = ix Then
                        work = work + 1
                    End If
                Next iy

                ' A 4-corner opening group (types 2, 10 and 21, grouped by column 9) must have
                ' exactly four rows; otherwise every row of the group is cleared.
                If work <> 4 Then
                    For iy = 1 To LineCount
                        If (CadData(iy, 0) = 2 Or CadData(iy, 0) = 10 Or CadData(iy, 0) = 21) And CadData(iy, 9) = ix Then
                            For j = 0 To 15
                                CadData(iy, j) = 0
                            Next j
                        End If
                    Next iy
                End If
            Next ix
        End If

        '3角重複削除　2008/08/05
        If Kaku3Count > 0 Then
            For ix = 1 To Kaku3Count

                work = 0
                For iy = 1 To LineCount
                    If (CadData(iy, 0) = 5 Or CadData(iy, 0) = 51) And CadData(iy, 9) = ix Then
                        work = work + 1
                    End If
                Next iy

                ' A triangle group (types 5 and 51) must have exactly three rows; otherwise all of
                ' its rows are cleared.
                If work <> 3 Then
                    For iy = 1 To LineCount
                        If (CadData(iy, 0) = 5 Or CadData(iy, 0) = 51) And CadData(iy, 9) = ix Then
                            For j = 0 To 15
                                CadData(iy, j) = 0
                            Next j
                        End If
                    Next iy
                End If
            Next ix
        End If

        'データ整理
        For i = 0 To 1001
            ' Compaction: surviving rows are copied in their original order to NewData, CadData is
            ' wiped, and the rows are copied back from row 1.
            For j = 0 To 15
                NewData(i, j) = 0
            Next j
        Next i

        workcount = 0

        For ix = 1 To LineCount
            If CadData(ix, 0) <> 0 Then
                workcount = workcount + 1
                For j = 0 To 15
                    NewData(workcount, j) = CadData(ix, j)
                Next
            End If
        Next

        ' Row 0 is wiped as well, so it holds zeros after this step.
        For i = 0 To 1000
            For j = 0 To 15
                CadData(i, j) = 0
            Next j
        Next i

        If workcount > 0 Then
            For ix = 1 To workcount
                For j = 0 To 15
                    CadData(ix, j) = NewData(ix, j)
                Next
            Next
        End If
        ' From here LineCount equals the number of non-empty rows, and they occupy rows
        ' 1..LineCount without gaps.
        LineCount = workcount

        If LineCount > 0 Then

            For ix = 1 To LineCount
                '位置決め２
                If CadData(ix, 0) = 4 And CadData(ix, 1) = CadData(ix, 3) _
                            And CadData(ix, 2) > CadData(ix, 4) Then
                    ' Orders vertical and horizontal type 4 lines so that they run toward
                    ' increasing coordinates. For example, (100,500)-(100,200) becomes
                    ' (100,200)-(100,500).
                    NewData(1001, 0) = CadData(ix, 2)
                    CadData(ix, 2) = CadData(ix, 4)
                    CadData(ix, 4) = NewData(1001, 0)
                ElseIf CadData(ix, 0) = 4 And CadData(ix, 2) = CadData(ix, 4) _
            And CadData(ix, 1) > CadData(ix, 3) Then
                    NewData(1001, 0) = CadData(ix, 1)
                    CadData(ix, 1) = CadData(ix, 3)
                    CadData(ix, 3) = NewData(1001, 0)
                End If

                '情報が入っていなかったので追加　2007/11/28
                If CadData(ix, 0) = 4 AndAlso CadData(ix, 10) <> 30 Then
                    CadData(ix, 11) = 0
                    CadData(ix, 13) = 0
                    CadData(ix, 15) = 0
                End If

                ' Types 3, 6, 8 and 9 get the decimal adjustment on columns 1 and 2 only; all
                ' other types get it on columns 1 to 4.
                If CadData(ix, 0) = 3 Or CadData(ix, 0) = 6 Or CadData(ix, 0) = 8 Or CadData(ix, 0) = 9 Then
                    For iy = 1 To 2
                        If InStr(Str(CadData(ix, iy)), ".") > 0 Then
                            ' Str always uses "." as the decimal separator. Mid from the "." takes
                            ' two characters, and Right keeps the first decimal digit. A digit of
                            ' 9 moves the value 0.1 away from zero, and a digit of 1 moves it 0.1
                            ' toward zero.
                            If Strings.Right(Mid(Str(CadData(ix, iy)), InStr(Str(CadData(ix, iy)), "."), 2), 1) = "9" Then
                                If CadData(ix, iy) > 0 Then
                                    CadData(ix, iy) = CadData(ix, iy) + 0.1
                                ElseIf CadData(ix, iy) < 0 Then
                                    CadData(ix, iy) = CadData(ix, iy) - 0.1
                                End If
                            ElseIf Strings.Right(Mid(Str(CadData(ix, iy)), InStr(Str(CadData(ix, iy)), "."), 2), 1) = "1" Then
                                If CadData(ix, iy) > 0 Then
                                    CadData(ix, iy) = CadData(ix, iy) - 0.1
                                ElseIf CadData(ix, iy) < 0 Then
                                    CadData(ix, iy) = CadData(ix, iy) + 0.1
                                End If
                            End If
                        End If
                    Next iy
                Else
                    For iy = 1 To 4
                        If InStr(Str(CadData(ix, iy)), ".") > 0 Then
                            If Strings.Right(Mid(Str(CadData(ix, iy)), InStr(Str(CadData(ix, iy)), "."), 2), 1) = "9" Then
                                If CadData(ix, iy) > 0 Then
                                    CadData(ix, iy) = CadData(ix, iy) + 0.1
                                ElseIf CadData(ix, iy) < 0 Then
                                    CadData(ix, iy) = CadData(ix, iy) - 0.1
                                End If
                            ElseIf Strings.Right(Mid(Str(CadData(ix, iy)), InStr(Str(CadData(ix, iy)), "."), 2), 1) = "1" Then
                                If CadData(ix, iy) > 0 Then
                                    CadData(ix, iy) = CadData(ix, iy) - 0.1
                                ElseIf CadData(ix, iy) < 0 Then
                                    CadData(ix, iy) = CadData(ix, iy) + 0.1
                                End If
                            End If
                        End If
                    Next iy
                End If
                For iy = 1 To 4
                    ' Fix truncates toward zero to one decimal place. For example, 123.96 becomes
                    ' 124.06 after the adjustment and then 124.0; 123.14 becomes 123.04 and then
                    ' 123.0; 123.55 is not adjusted and becomes 123.5; -7.92 becomes -8.02 and
                    ' then -8.0.
                    CadData(ix, iy) = Fix(CadData(ix, iy) * 10) / 10
                Next
            Next ix
        End If

        ' When WorkSentakuSyile is 0, 6 or 10 and WorkStyle is 4 or 5, the opening counters are
        ' not reset and the opening groups are not renumbered.
        If (WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 10) And (WorkStyle = 4 Or WorkStyle = 5) Then
            'データーを整理しないで計算する場合
        Else
            'データ整理
            '開口データ整理 2007/04/18
            work = 0
            ' Rows of type 2, 10 or 21 keep Kaku4Count. With none of them, Kaku4Count becomes 0.
            For i = 1 To LineCount
                If CadData(i, 0) = 2 Or CadData(i, 0) = 10 Or CadData(i, 0) = 21 Then
                    work = 1
                    Exit For
                End If
            Next
            If work = 0 Then
                Kaku4Count = 0
            End If

            ' If no type 5 or 51 row survives, Kaku3Count is reset to 0.
            work = 0
            For i = 1 To LineCount
                If CadData(i, 0) = 5 Or CadData(i, 0) = 51 Then
                    work = 1
                    Exit For
                End If
            Next
            If work = 0 Then
                Kaku3Count = 0
            End If

            If Kaku4Count > 0 Then
                '開口データ整理４角
                workcount = 0
                work = 0
                ' The old count is held in MaxCount because Kaku4Count is rewritten inside the
                ' loop.
                MaxCount = Kaku4Count
                For j = 1 To MaxCount
                    For i = 1 To LineCount
                        If (CadData(i, 0) = 2 Or CadData(i, 0) = 10 Or CadData(i, 0) = 21) And CadData(i, 9) = j Then
                            ' Each group's rows receive the next dense number, and the count
                            ' advances after the fourth row. For example, if surviving groups are
                            ' numbered 1 and 3, they become 1 and 2, and Kaku4Count becomes 2.
                            If work = 0 And workcount = 0 Then workcount = 1
                            work = work + 1
                            CadData(i, 9) = workcount
                            Kaku4Count = workcount

                            If work = 4 Then
                                workcount = workcount + 1
                                work = 0
                                Exit For
                            End If
                        End If
                    Next i
                Next j
            End If

            If Kaku3Count > 0 Then
                '開口データ整理３角
                workcount = 0
                work = 0
                MaxCount = Kaku3Count
                For j = 1 To MaxCount
                    For i = 1 To LineCount
                        If (CadData(i, 0) = 5 Or CadData(i, 0) = 51) And CadData(i, 9) = j Then
                            If work = 0 And workcount = 0 Then workcount = 1
                            work = work + 1
                            CadData(i, 9) = workcount
                            Kaku3Count = workcount

                            ' The triangle groups advance after three rows, matching the
                            ' exactly-three rule enforced above.
                            If work = 3 Then
                                workcount = workcount + 1
                                work = 0
                                Exit For
                            End If
                        End If
                    Next i
                Next j
            End If
        End If

        ' The follow-up passes receive the compacted, renumbered and rounded data.
        JusokuDATAseiri1()

        ＤＡＴＡ整理()

    End Sub
#End Region
End Class
